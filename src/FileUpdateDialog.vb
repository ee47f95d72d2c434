' Re-uploads files that already exist on the server. The constructor sets up the shared upload
' dialog for this: it shows the new-version and delete-local boxes, hides project and directory,
' locks permissions and lists files by server path. Callers queue files with AddFile.
' UploadClicked then sends each file either as a new version or as an in-place update.
Imports System.IO
Imports log4net

Public Class FileUpdateDialog
    Inherits UploadDialogBase

    Private _uploadService As UploadService

    Public Sub New(ByRef userService As IUserService, ByRef fileService As IFileService, ByRef projectService As IProjectService, ByRef uploadService As IUploadService, ByRef settingsService As ISettingsService)

        MyBase.New(userService, fileService, projectService, uploadService, settingsService)
        _uploadService = uploadService
        setNewVersionCheckBoxVisible(True)
        setDeleteLocalCheckBoxVisible(True)
        FileInfoWidget.SetProjectVisible(False)
        FileInfoWidget.SetDirectoryVisible(False)
        FileInfoWidget.SetPermissionsEditable(False)
        Title = Application.Current.FindResource("FileUpdateDialogTitle")
        ListView.setTreeViewDisplayMode(TreeItemProvider.Mode.ServerPath)
        ListView.setViewsVisible(True, True)
    End Sub

    Public Sub AddFile(ByRef file As File)
        _files.Add(file)
    End Sub


    Protected Overrides Sub UploadClicked(ByRef files As List(Of File))

        Dim item As FileViewModel
        For Each flf As File In files
            item = ListView.Items.GetItem(flf)
            ' Files already in the Success state are skipped, so pressing upload again sends only
            ' the rest.
            If item.State <> FileViewModel.ProcessingState.Success Then
                Try
                    ' IsChecked is nullable, and comparing it with True treats an undetermined box
                    ' as unchecked.
                    If CheckBoxCreateNewVersion.IsChecked = True Then
                        _uploadService.uploadNewFileVersion(flf, CheckBoxRemoveLocalFile.IsChecked)
                    Else
                        _uploadService.updateFile(flf, CheckBoxRemoveLocalFile.IsChecked)
                    End If
                Catch ex As SystemException
                    item.State = FileViewModel.ProcessingState.Failure
                    item.ToolTip = ex.Message
                End Try
            End If
        Next
    End Sub


    Protected Overrides Sub UpdateUI()

        MyBase.UpdateUI()

        ' Find returns Nothing when no selected file has a negative project ID. Upload therefore
        ' stays enabled only if the base allowed it and both IDs are non-negative for every
        ' selected file; one file with ProjectID -1 disables it.
        Dim enableUploadButton = (ListView.SelectedFiles.Find(Function(x As File) x.ProjectID < 0) Is Nothing)
        Dim enableUploadButton2 = (ListView.SelectedFiles.Find(Function(x As File) x.DestinationTreeID < 0) Is Nothing)

        BtnUpload.IsEnabled = BtnUpload.IsEnabled And enableUploadButton And enableUploadButton2

    End Sub

End Class
