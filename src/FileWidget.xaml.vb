' Hosts a file-system explorer and a downloads list, and passes their user actions to the host as
' the control's own events. init must run before use. It stores the services, binds the list to
' the downloads collection and subscribes to explorer and download-service events. When the
' download service reports a changed data source, the collection is rebuilt from the service and
' the bound list follows. Deletion goes through the download service after the user confirms.
' Uploads, updates and document opens are only raised for the host to handle.
Imports System.Collections.ObjectModel
Imports System.Windows
Imports System.Windows.Controls
Imports Obvidor.TreeItemProvider

Public Class FileWidget
    Inherits UserControl

#Region "m_"
    Private _uploads As New ObservableCollection(Of File)
    ''' <summary>
    ''' Items source of the downloads list; it is set in init and refilled by
    ''' updateDownloadsListView.
    ''' </summary>
    Private _downloads As New ObservableCollection(Of File)
    Private _downloadService As IDownloadService
    Private _uploadService As IUploadService
    Private _projectService As IProjectService
    Private _fileService As IFileService
    Private _settingsService As ISettingsService
    Private _userService As IUserService
#End Region


    ''' <summary>
    ''' Calling this a second time adds every handler again, so each event would then be passed on
    ''' twice.
    ''' </summary>
    Public Sub init(ByRef userService As IUserService, ByRef fileService As IFileService, ByRef downloadService As IDownloadService, ByRef uploadService As IUploadService, ByRef projectService As IProjectService, ByRef settingsService As ISettingsService)
        _userService = userService
        _downloadService = downloadService
        _uploadService = uploadService
        _projectService = projectService
        _fileService = fileService
        _settingsService = settingsService

        ' The list is bound to the same collection instance that is later refilled in place, so it
        ' updates without rebinding.
        ListViewDownloads.SetItemsSource(_downloads)
        ListViewDownloads.setTreeViewDisplayMode(Mode.ServerPath)
        ListViewDownloads.setViewsVisible(True, True)

        FileSystemExplorer.InitTreeView(_settingsService)
        AddHandler FileSystemExplorer.UploadFiles, AddressOf FileSystemExplorer_UploadFilesClicked
        AddHandler FileSystemExplorer.UploadDirectory, AddressOf FileSystemExplorer_UploadDirectoryClicked
        AddHandler FileSystemExplorer.OpenWindowsExplorer, AddressOf OnOpenFileExplorer
        AddHandler _downloadService.DownloadDataSourceChanged, AddressOf updateDownloadsListView
    End Sub

    ''' <summary>
    ''' Clears everything and re-adds each download from the service. If a SystemException occurs
    ''' partway, the list keeps only the files added before it and an error dialog is shown.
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
        ' The dialog texts come from application resources, so both keys must exist.
        Dim res = MessageBox.Show(CType(Application.Current.FindResource("ConfirmDeleteMsg"), String), CType(Application.Current.FindResource("ConfirmDeleteTitle"), String), MessageBoxButton.YesNo, MessageBoxImage.Question)
        ' Only Yes deletes; No leaves the selection untouched.
        If res = MessageBoxResult.Yes Then
            ' Each selected file is removed one at a time through the download service.
            For Each selectedFile In ListViewDownloads.SelectedFiles()
                _downloadService.removeFile(selectedFile)
            Next
        End If
    End Sub

    Private Sub ListViewDownloads_BtnUploadClicked() Handles ListViewDownloads.BtnUploadClicked
        ' The host receives the current selection of the downloads list and decides how to update
        ' those files.
        RaiseEvent UpdateFiles(ListViewDownloads.SelectedFiles)
    End Sub

    Private Sub ListViewDownloads_FileDoubleClicked(ByRef doubleClickedFile As File) Handles ListViewDownloads.FileDoubleClicked
        RaiseEvent OpenDocument(doubleClickedFile)
    End Sub

#End Region


#Region "events"
    ''' <summary>
    ''' These events are raised only by the relay handlers above; the widget itself acts on none of
    ''' them.
    ''' </summary>
    Public Event OpenWindowsExplorer()
    Public Event UpdateFiles(ByRef files As List(Of File))
    Public Event UploadFiles(ByVal paths As String())
    Public Event UploadDirectory(ByVal paths As String)
    Public Event OpenDocument(ByRef file As File)

#End Region

End Class
