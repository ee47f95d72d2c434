Imports System.Collections.ObjectModel
Imports System.Windows
Imports System.Windows.Controls
Imports Obvidor.TreeItemProvider

''' <summary>
''' Side panel with a downloads tab and a local folder tab. Apart from deleting, it acts on
''' nothing itself; it raises events for the host.
''' </summary>
Public Class FileWidget
    Inherits UserControl

#Region "m_"
    Private _uploads As New ObservableCollection(Of File)
    Private _downloads As New ObservableCollection(Of File)
    Private _downloadService As IDownloadService
    Private _uploadService As IUploadService
    Private _projectService As IProjectService
    Private _fileService As IFileService
    Private _settingsService As ISettingsService
    Private _userService As IUserService
#End Region


    ''' <summary>
    ''' Call once: each call adds the handlers again, doubling every event.
    ''' </summary>
    Public Sub init(ByRef userService As IUserService, ByRef fileService As IFileService, ByRef downloadService As IDownloadService, ByRef uploadService As IUploadService, ByRef projectService As IProjectService, ByRef settingsService As ISettingsService)
        _userService = userService
        _downloadService = downloadService
        _uploadService = uploadService
        _projectService = projectService
        _fileService = fileService
        _settingsService = settingsService

        ' The view keeps this instance, so refreshes refill it in place rather than replacing
        ' it.
        ListViewDownloads.SetItemsSource(_downloads)
        ListViewDownloads.setTreeViewDisplayMode(Mode.ServerPath)

        FileSystemExplorer.InitTreeView(_settingsService)
        AddHandler FileSystemExplorer.UploadFiles, AddressOf FileSystemExplorer_UploadFilesClicked
        AddHandler FileSystemExplorer.UploadDirectory, AddressOf FileSystemExplorer_UploadDirectoryClicked
        AddHandler FileSystemExplorer.OpenWindowsExplorer, AddressOf OnOpenFileExplorer
        AddHandler _downloadService.DownloadDataSourceChanged, AddressOf updateDownloadsListView
    End Sub

    ''' <summary>
    ''' Rebuilds the list on each change notification. On a SystemException midway, it keeps
    ''' only the files added before it.
    ''' </summary>
    Private Sub updateDownloadsListView()
        _downloads.Clear()
        Try
            For Each downloadFile As File In _downloadService.getAllDownloads
                _downloads.Add(downloadFile)
            Next
        Catch error_exc As SystemException
            ErrorDialog.Show(error_exc.ErrorCode)
        End Try
    End Sub

#Region "eventhandler"
    Private Sub OnOpenFileExplorer()
        RaiseEvent OpenWindowsExplorer()
    End Sub

    Private Sub FileSystemExplorer_UploadFilesClicked(ByVal paths As String())
        RaiseEvent UploadFiles(paths)
    End Sub

    Private Sub FileSystemExplorer_UploadDirectoryClicked(ByVal path As String)
        RaiseEvent UploadDirectory(path)
    End Sub

    Private Sub ListViewDownloads_BtnDeleteClicked() Handles ListViewDownloads.BtnDeleteClicked
        ' Any answer but Yes deletes nothing.
        Dim res = MessageBox.Show(CType(Application.Current.FindResource("ConfirmDeleteMsg"), String), CType(Application.Current.FindResource("ConfirmDeleteTitle"), String), MessageBoxButton.YesNo, MessageBoxImage.Question)
        If res = MessageBoxResult.Yes Then
            For Each selectedFile In ListViewDownloads.SelectedFiles()
                _downloadService.removeFile(selectedFile)
            Next
        End If
    End Sub

    Private Sub ListViewDownloads_BtnUploadClicked() Handles ListViewDownloads.BtnUploadClicked
        ' Re-uploads the selected downloads; UploadFiles instead carries local paths.
        RaiseEvent UpdateFiles(ListViewDownloads.SelectedFiles)
    End Sub

    Private Sub ListViewDownloads_FileDoubleClicked(ByRef doubleClickedFile As File) Handles ListViewDownloads.FileDoubleClicked
        RaiseEvent OpenDocument(doubleClickedFile)
    End Sub

#End Region


#Region "events"
    Public Event OpenWindowsExplorer()
    Public Event UpdateFiles(ByRef files As List(Of File))
    Public Event UploadFiles(ByVal paths As String())
    Public Event UploadDirectory(ByVal paths As String)
    Public Event OpenDocument(ByRef file As File)

#End Region

End Class

''' <summary>
''' After SetDirectory the directory always ends in "\", so GetPath just joins it with the name.
''' </summary>
Public Class FilePath
    Private _dir As String = ""
    Private _fileName As String = ""

    Public Sub New()

    End Sub

    ''' <summary>
    ''' "C:\docs\a.txt" gives dir "C:\docs\" and name "a.txt". Without a backslash the text
    ''' needs a dot and the directory stays empty. Null or empty leaves both empty; a trailing
    ''' backslash throws.
    ''' </summary>
    Public Sub New(ByVal path As String)
        If Not String.IsNullOrEmpty(path) Then
            If path.Contains("\") Then
                Dim index = path.LastIndexOf("\")
                SetDirectory(path.Substring(0, index + 1))
                SetFilename(path.Substring(index + 1, path.Length - index - 1))
            ElseIf path.Contains(".") Then
                SetFilename(path)
            Else
                Throw New SystemException(ErrorCode.InvalidParameters)
            End If

        End If
    End Sub

    Public Sub New(ByVal dir As String, ByVal filename As String)
        SetDirectory(dir)
        SetFilename(filename)
    End Sub

    Public Sub New(ByVal dir As String, ByVal filename As String, ByVal suffix As String)
        SetDirectory(dir)
        SetFilename(filename, suffix)
    End Sub

    ''' <summary>
    ''' "C:\docs\a.txt" gives "C:", "docs", "a.txt"; empty segments are dropped.
    ''' </summary>
    Public Function getParts() As List(Of String)
        Dim splitted = _dir.Split("\").ToList
        splitted.RemoveAll(Function(x) String.IsNullOrEmpty(x))
        splitted.Add(_fileName)
        Return splitted

    End Function

    Public Function GetDrive() As String
        ' With no colon the result is empty.
        Return _dir.Substring(0, _dir.IndexOf(":") + 1)
    End Function

    Public Function GetDir() As String
        Return _dir
    End Function

    Public Function GetPath() As String
        Return _dir + _fileName
    End Function

    Public Function GetFilename() As String
        Return _fileName
    End Function

    Public Function GetFilenameWithoutSuffix() As String
        ' "report.v2.pdf" gives "report.v2"; a name without a dot throws
        ' ArgumentOutOfRangeException.
        Return _fileName.Substring(0, _fileName.LastIndexOf("."))
    End Function

    Public Function GetSuffix() As String
        ' With no dot the whole name is returned.
        Return _fileName.Substring(_fileName.LastIndexOf(".") + 1)
    End Function

    Public Sub SetDirectory(ByVal dir As String)
        ' An empty directory becomes "\".
        If Not dir.EndsWith("\") Then
            dir = dir & "\"
        End If

        Dim regexSearch = New String(System.IO.Path.GetInvalidPathChars())
        Dim r = New System.Text.RegularExpressions.Regex("[" + System.Text.RegularExpressions.Regex.Escape(regexSearch) + "?]")
        If r.IsMatch(dir) Then
            Throw New SystemException(ErrorCode.InvalidParameters)
        Else
            _dir = dir
        End If
    End Sub

    Public Sub SetFilename(ByVal filename As String)
        Dim regexSearch = New String(System.IO.Path.GetInvalidPathChars())
        ' Backslash, slash and "?" are rejected too, so a name carries no directory part.
        Dim r = New System.Text.RegularExpressions.Regex("[" + System.Text.RegularExpressions.Regex.Escape(regexSearch) + "\\/?]")
        If r.IsMatch(filename) Then
            Throw New SystemException(ErrorCode.InvalidParameters, "invalid filename")
        ElseIf filename.Split(".").Last.Count = 0 Then
            Throw New SystemException(ErrorCode.InvalidParameters, "invalid filename")
        Else
            _fileName = filename
        End If
    End Sub

    Private Sub SetFilename(ByVal filename As String, ByVal suffix As String)
        ' "pdf" and ".pdf" both give "name.pdf".
        If Not suffix.StartsWith(".") Then
            suffix = "." & suffix
        End If

        SetFilename(filename & suffix)

    End Sub

    ''' <summary>
    ''' The exact runtime type is required; both parts compare case-sensitively.
    ''' </summary>
    Public Overrides Function Equals(obj As Object) As Boolean
        If obj Is Nothing OrElse Not Me.GetType() Is obj.GetType() Then
            Return False
        Else
            Dim b As FilePath = obj
            Return (_fileName = b._fileName) And (_dir = b._dir)
        End If
    End Function
End Class
