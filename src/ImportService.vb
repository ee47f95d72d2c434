Imports log4net

''' <summary>
''' The import folders of the settings dialog, kept by the DAO, and what makes them live: while a
''' user is logged in, each of his folders has a FolderWatcher with its own ImportTaskQueue.
''' The queues are per folder because FolderWatcher.Sync skips its scan while its queue holds
''' tasks, so one shared queue would skip the scan of every folder after the first.
''' </summary>
Public Class ImportService
    Implements IImportService

    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(ImportService))

    Private _importFileDAO As IImportFileDAO
    Private _uploadService As IUploadService
    Private _settingsService As ISettingsService
    Private _fileWebService As IFileWebService
    Private _fileshareWebService As IFileshareWebService
    Private _currentUser As User
    ''' <summary>
    ''' The watchers of the current user's folders, by folder ID.
    ''' </summary>
    Private _watchers As New Dictionary(Of Integer, FolderWatcher)
    Private SyncLockObject As New Object

    ''' <summary>
    ''' fileWebService and fileshareWebService must be the instances the start gives the current
    ''' user, the same fileWebService as UploadService's.
    ''' </summary>
    Public Sub New(importFileDAO As IImportFileDAO, uploadService As IUploadService, settingsService As ISettingsService, fileWebService As IFileWebService, fileshareWebService As IFileshareWebService)
        _importFileDAO = importFileDAO
        _uploadService = uploadService
        _settingsService = settingsService
        _fileWebService = fileWebService
        _fileshareWebService = fileshareWebService
    End Sub

    ''' <summary>
    ''' Nothing logs out: the watchers stop. A user starts the watchers of his folders, each of
    ''' which first scans its folder.
    ''' </summary>
    Public Sub setCurrentUser(ByRef user As User)
        Log.Info("setCurrentUser")
        SyncLock SyncLockObject
            For Each watcher In _watchers.Values
                watcher.Dispose()
            Next
            _watchers.Clear()
            _currentUser = user
            If user IsNot Nothing Then
                ' A login does not fail for its import folders; they are logged.
                Try
                    For Each folder In GetFoldersOfUser(user)
                        StartWatcher(folder)
                    Next
                Catch ex As Exception
                    Log.Error("import folders not started", ex)
                End Try
            End If
        End SyncLock
    End Sub

    Public Function GetFoldersOfUser(User As User) As List(Of ImportFolder) Implements IImportService.GetFoldersOfUser
        Log.Info("GetFoldersOfUser")
        Try
            Return _importFileDAO.GetFoldersOfUser(User)
        Catch ex As Exception
            Throw SystemException.Wrap(ex)
        End Try
    End Function

    ''' <summary>
    ''' A folder of the logged-in user is watched at once.
    ''' </summary>
    Public Function CreateFolder(Folder As ImportFolder) As ImportFolder Implements IImportService.CreateFolder
        Log.Info("CreateFolder: " & Folder.LocalPath)
        Try
            Dim created = _importFileDAO.CreateFolder(Folder)
            SyncLock SyncLockObject
                If _currentUser IsNot Nothing AndAlso _currentUser.Equals(created.User) Then
                    StartWatcher(created)
                End If
            End SyncLock
            Return created
        Catch ex As Exception
            Throw SystemException.Wrap(ex)
        End Try
    End Function

    Public Sub DeleteFolder(FolderID As Integer) Implements IImportService.DeleteFolder
        Log.Info("DeleteFolder: " & FolderID)
        Try
            SyncLock SyncLockObject
                If _watchers.ContainsKey(FolderID) Then
                    _watchers(FolderID).Dispose()
                    _watchers.Remove(FolderID)
                End If
            End SyncLock
            _importFileDAO.DeleteFolder(FolderID)
        Catch ex As Exception
            Throw SystemException.Wrap(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The watcher scans the folder first. A folder that cannot be watched is logged and left.
    ''' </summary>
    Private Sub StartWatcher(folder As ImportFolder)
        Try
            Dim queue As New ImportTaskQueue(_uploadService, _settingsService, _fileWebService, _fileshareWebService, _importFileDAO)
            _watchers(folder.ID) = New FolderWatcher(folder, queue, _importFileDAO)
        Catch ex As Exception
            Log.Error("import folder not watched: " & folder.LocalPath, ex)
        End Try
    End Sub
End Class
