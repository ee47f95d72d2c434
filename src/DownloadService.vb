Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Windows
Imports System.Windows.Threading
Imports log4net

Public Class DownloadService
    Implements IDownloadService

    'Sync Timer
    Private Const SYNC_INTERVALL As Integer = 60000 '60sec

    'Loginkeys
    Private Const DEFAULT_KEY As String = "<DEFAULT_KEY>"

    'Webclient
    Private WithEvents _webClient As New WebClient

    'File watcher
    Private _watcher As New FileSystemWatcher

    Private _encryption = New Encryption64
    Private _fileWebService As IFileWebService
    Private _fileValidator As FileValidator
    Private _userValidator As UserValidator
    Private _dao As IFileDAO
    Private _currentFile As File
    Private _cancelFlag = False
    Private _currentUser As User

    'Sync
    Private _syncWorker As New BackgroundWorker
    Private _syncTimer As Timers.Timer
    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(DownloadService))

    Private Delegate Sub DataChangedDelegate()

    Public Event DownloadDataSourceChanged() Implements IDownloadService.DownloadDataSourceChanged
    Public Event ProgressChanged(ByVal percentage As Integer, ByRef file As File) Implements IDownloadService.ProgressChanged
    Public Event Completed(ByRef file As File) Implements IDownloadService.Completed

    Public Sub New(ByRef fileWebService As IFileWebService, ByRef fileDAO As IFileDAO, ByRef userValidator As UserValidator, ByRef fileValidator As FileValidator)
        _fileWebService = fileWebService
        _dao = fileDAO
        _userValidator = userValidator
        _fileValidator = fileValidator

        _syncTimer = New Timers.Timer(SYNC_INTERVALL)
        AddHandler _syncTimer.Elapsed, (Sub() SyncDownloads())
        _syncTimer.AutoReset = True

        AddHandler _syncWorker.DoWork, (Sub() ExecuteSynchronization())
        AddHandler _syncWorker.RunWorkerCompleted, (Sub() SynchronizationDone())

        AddHandler _dao.DataChanged, AddressOf DataSourceChanged
    End Sub

    'Setters
    Public Sub DataSourceChanged() Implements IDownloadService.DataSourceChanged
        RaiseEvent DownloadDataSourceChanged()
    End Sub

    Public Sub setCurrentUser(ByRef user As User) Implements IDownloadService.setCurrentUser
        Log.Info("setCurrentUser")
        _currentUser = user
        _syncTimer.Enabled = _currentUser IsNot Nothing
        DataSourceChanged()
    End Sub

    'Getter
    Public Function getAllDownloads() As System.Collections.Generic.List(Of File) Implements IDownloadService.getAllDownloads
        Log.Info("getAllDownloads")
        getAllDownloads = Nothing
        If _currentUser Is Nothing Then
            getAllDownloads = New List(Of File)
        Else
            'Get files from DB
            Try
                getAllDownloads = _dao.getLocalFiles(_currentUser)
            Catch ex As Exception
                Throw ex
            End Try
        End If
    End Function

    'Synchronization
    Public Sub SyncDownloads() Implements IDownloadService.SyncDownloads
        If _currentUser IsNot Nothing Then
            If Not _syncWorker.IsBusy Then _syncWorker.RunWorkerAsync()
        End If
    End Sub

    Public Sub removeFile(ByRef file As File) Implements IDownloadService.removeFile
        Log.Info("removeFile: " + file.ToString)
        'Validate user and file
        _userValidator.validateID(_currentUser)
        _fileValidator.validateID(file)

        'Remove file (don't remove physical file) 
        Try
            _dao.removeLocalFile(_currentUser, file)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub downloadFile(ByRef file As File) Implements IDownloadService.downloadFile
        Log.Info("downloadFile: " + file.ToString)

        'File to be added to DB after download
        Dim localFile As File = Nothing

        Try
            'Set download path: Use dir path and filename
            file.ClientFilePath = New FilePath(_dao.getDirectory(), file.ClientFilePath.GetFilename())

            'Validate user and file
            _userValidator.validateID(_currentUser)
            _fileValidator.validateForDownload(file)

            'Check DB if local file exists
            localFile = _dao.getLocalFile(_currentUser, file.FileID)
        Catch ex As Exception
            Throw ex
        End Try

        'File with same id already exists (Info: VersionDeleted also counts as existing in FileId check)
        If localFile IsNot Nothing Then
            Log.Info("file already exists")
            Throw New FileAlreadyExistsException(file, localFile)
        End If

        'Check old file with same filename
        'Hint: Old implementation checked only for a file with same filename and filecontent, but maybe the encryption algortihm produced different
        'encryption results on old versions of .net resulting in a file with same name but different content and nothing gets downloaded.
        If My.Computer.FileSystem.FileExists(file.ClientFilePath.GetPath()) Then
            Log.Info("file with same name exists")
            Throw New FileWithSameNameExists()
        End If

        'Start download
        Try
            If (Not _webClient.IsBusy) Then
                'Set data
                _cancelFlag = False
                _currentFile = file

                'Download file
                _webClient.DownloadFileAsync(getDownloadUrl(_currentUser, file), file.ClientFilePath.GetPath())
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub cancelDownload() Implements IDownloadService.cancelDownload
        Log.Info("cancelDownload")
        If (_webClient.IsBusy) Then
            _cancelFlag = True
            _webClient.CancelAsync()
        End If
    End Sub

    Public Sub downloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs) Handles _webClient.DownloadProgressChanged
        'We have the right to cancel a download which stops fileDownload. If we have no current file or canceled the current download don't fire add events
        If (_currentFile Is Nothing Or _cancelFlag) Then
            Exit Sub
        End If

        RaiseEvent ProgressChanged(e.ProgressPercentage, _currentFile)
    End Sub

    Public Sub downloadCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles _webClient.DownloadFileCompleted
        Log.Info("downloadCompleted: " + _currentFile.ToString)

        'If file is canceled or failed, remove file from disk and task is done
        If (_cancelFlag Or e.Cancelled Or e.Error IsNot Nothing) Then
            If e.Error IsNot Nothing Then Log.Error("downloadCompleted failed", e.Error)

            'Remove not completed file from disk
            If My.Computer.FileSystem.FileExists(_currentFile.ClientFilePath.GetPath()) Then
                My.Computer.FileSystem.DeleteFile(_currentFile.ClientFilePath.GetPath())
            End If

            'Reset user canceled flag
            _cancelFlag = False
        Else
            'Add file to local file DB
            addFile(_currentFile)

            'Notify observers
            RaiseEvent Completed(_currentFile)
        End If

        'Reset current file
        _currentFile = Nothing
    End Sub

#Region "Update Workflow"
    Private Sub ExecuteSynchronization()
        For Each item In _dao.getLocalFiles(_currentUser)
            Try
                If _fileWebService.getRemoteFileState(item) = File.RemoteFileState.VersionDeleted Then
                    'No longer available on remote, set state to VersionDeleted to make sure it wont be resynchronized everytime.
                    item.FileState = File.RemoteFileState.VersionDeleted
                    _dao.updateLocalFile(_currentUser, item)
                Else
                    'Available on remote update file
                    Dim remoteFile = _fileWebService.getFile(item.FileID, item.ProjectID, item.FileVersion)

                    'Keep local data
                    remoteFile.ClientFilePath = item.ClientFilePath
                    remoteFile.InsertDate = item.InsertDate

                    'Update database
                    _dao.updateLocalFile(_currentUser, remoteFile)
                End If
            Catch
                'Skip current file in case of any error
            End Try
        Next
    End Sub

    Private Sub SynchronizationDone()
        If Application.Current.Dispatcher.CheckAccess() Then
            RaiseEvent DownloadDataSourceChanged()
        Else
            Application.Current.Dispatcher.Invoke(DispatcherPriority.Normal, New DataChangedDelegate(AddressOf SynchronizationDone))
        End If
    End Sub
#End Region

#Region "Helper"
    Private Sub addFile(ByRef file As File)
        Log.Info("addFile: " + file.ToString)
        'Validate user
        _userValidator.validateID(_currentUser)

        'Add file to DB
        Try
            _dao.addLocalFile(_currentUser, file)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Function getDownloadUrl(ByRef user As User, ByRef file As File) As Uri
        Log.Info("getDownloadUrl: " + file.ToString)

        'Create key
        Dim key As String = RandomKey.gen()

        'Get download path
        Dim downloadPath = _fileWebService.getDownloadFilePath(file)

        'Generate url -> (key length unsigned min. 24, ANSI: numbers, lower/upper case letters, special chars)
        Dim url As String = user.DownloadUrl().AbsoluteUri & "?a=" & _encryption.Encrypt("<SECRET_A>", key) & "&c=" & _encryption.Encrypt(downloadPath.GetPath(), DEFAULT_KEY) & "&f=" & _encryption.Encrypt("<SECRET_F>", key) & "&g=" & _encryption.Encrypt("<SECRET_G>", key) & "&p=" & _encryption.Encrypt(key, DEFAULT_KEY) & "&z=" & _encryption.Encrypt(file.ClientFilePath.GetFilename(), DEFAULT_KEY)

        'Return url
        Return New Uri(url)
    End Function
#End Region

End Class
