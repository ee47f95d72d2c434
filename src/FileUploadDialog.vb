' Uploads new files to the server, with an optional check for earlier versions first. When the
' filename-identification settings are on, GetOldFileVersionIfExists searches the file's project
' and tree with a pattern built from the file name, then lets the user choose matches in a
' FileSearchResultDialog. UploadClicked reads that dialog afterwards. Files the user marked take
' over the identity of the chosen server file and go up as new versions; all others go up as new
' files.
Imports System.IO
Imports log4net

Public Class FileUploadDialog
    Inherits UploadDialogBase

    Private _uploadService As UploadService
    Private _projectService As IProjectService
    Private _fileService As IFileService
    Private _settingsService As ISettingsService


    Public Sub New(ByRef userService As IUserService, ByRef fileService As IFileService, ByRef projectService As IProjectService, ByRef uploadService As IUploadService, ByRef settingsService As ISettingsService)

        MyBase.New(userService, fileService, projectService, uploadService, settingsService)
        _uploadService = uploadService
        _projectService = projectService
        _fileService = fileService
        _settingsService = settingsService

        ListView.setViewsVisible(True, False)
        Title = Application.Current.FindResource("FileUploadDialogTitle")
        setNewVersionCheckBoxVisible(False)
        setDeleteLocalCheckBoxVisible(False)
        ' The box is hidden and cleared, so updateFile and uploadFile pass False for removing the
        ' local copy.
        CheckBoxRemoveLocalFile.IsChecked = False

    End Sub

    Public Sub AddFile(ByRef file As File)

        ' The check runs before adding, so the list can reach 101 files; adding to a list that
        ' already holds 101 throws.
        If (_files.Count > 100) Then
            Throw New SystemException(ErrorCode.TooManyFiles)
        End If
        _files.Add(file)
    End Sub


    Protected Overrides Sub UploadClicked(ByRef files As List(Of File))

        Dim dialog As New FileSearchResultDialog
        ' The search dialog must be filled before the loop asks it about each file; a False result
        ' cancels the whole upload.
        If GetOldFileVersionIfExists(dialog, files) Then
            Dim item As FileViewModel
            For Each flf As File In files
                item = ListView.Items.GetItem(flf)
                If item.State <> FileViewModel.ProcessingState.Success Then
                    Try
                        If dialog.UpdateFile(flf) Then
                            updateFile(flf, dialog.GetSelectedVersion(flf))
                        Else
                            uploadFile(flf)
                        End If
                    Catch ex As SystemException
                        item.State = FileViewModel.ProcessingState.Failure
                        item.ToolTip = ex.Message
                    End Try
                End If
            Next
        End If

    End Sub

    Private Sub updateFile(ByRef newVersion As File, ByRef oldVersion As File)

        ' Copying ID, version and creation date means uploadNewFileVersion receives the identity
        ' of the server file the user picked.
        newVersion.FileID = oldVersion.FileID
        newVersion.FileVersion = oldVersion.FileVersion
        newVersion.CreateDate = oldVersion.CreateDate
        _uploadService.uploadNewFileVersion(newVersion, CheckBoxRemoveLocalFile.IsChecked)

    End Sub


    Private Sub uploadFile(ByRef file As File)
        _uploadService.uploadNewFile(file, CheckBoxRemoveLocalFile.IsChecked)
    End Sub


    Private Function GetOldFileVersionIfExists(ByRef dialog As FileSearchResultDialog, ByRef files As List(Of File)) As Boolean

        Dim identifyVersionByFilename = _settingsService.GetIdentifyVersionByFilename()
        Dim identifyVersionByFilenameUntilIdentifier = _settingsService.GetIdentifyVersionByFilenameUntilIdentifier()
        Dim identifyVersionIdentifier = _settingsService.GetIdentifyVersionIdentifier()

        ' With both identification settings off, no search runs, and the loop asks an empty dialog
        ' about each file.
        If Not identifyVersionByFilename And Not identifyVersionByFilenameUntilIdentifier Then
            Return True
        End If

        Try

            For Each file In files
                Dim pattern = _settingsService.GetIdentifyVersionRegex(file.ClientFilePath.GetFilename)
                ' An empty pattern would match every document, so such a file is not searched.
                If pattern = "" Then
                    Continue For
                End If
                ' The search is limited to the file's own project and destination tree, matching
                ' on the filename field.
                Dim foundFiles = _fileService.findFiles(file.ProjectID, file.DestinationTreeID, IFileWebService.MatchingField.Filename, pattern)
                If (foundFiles.Count > 0) Then
                    dialog.AddFile(file, foundFiles)
                End If
            Next

            ' The dialog is shown only when at least one file had matches; otherwise the upload
            ' proceeds directly.
            If (dialog.items.Count > 0) Then
                Return dialog.ShowDialog
            End If

        Catch ex As SystemException
            ' After the error is shown, execution falls through to Return True, so the upload
            ' still continues.
            ErrorDialog.Show(ex.ErrorCode)
        End Try

        Return True
    End Function


    Protected Overrides Sub UpdateUI()

        MyBase.UpdateUI()
        Dim enableUploadButton = (ListView.SelectedFiles.Find(Function(x As File) x.ProjectID < 0) Is Nothing)
        Dim enableUploadButton2 = (ListView.SelectedFiles.Find(Function(x As File) x.DestinationTreeID < 0) Is Nothing)
        BtnUpload.IsEnabled = BtnUpload.IsEnabled And enableUploadButton And enableUploadButton2

    End Sub
End Class
