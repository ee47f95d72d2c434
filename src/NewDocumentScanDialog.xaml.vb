' Uploads a scanned file as a new document, with the project and tree IDs handed to the base
' dialog. UploadClicked reports True when the upload service accepts the file.
Imports Obvidor.UserSettings

Public Class NewDocumentScanDialog
    Inherits ScanDialogBase
    Private _uploadService As IUploadService

    Sub New(
           ByRef userService As IUserService,
           ByRef fileService As IFileService,
           ByRef projectService As ProjectService,
           ByRef uploadService As IUploadService,
           ByRef settingsService As ISettingsService,
           ProjectID As Integer, TreeID As Integer)
        MyBase.New(userService, fileService, projectService, uploadService, settingsService, ProjectID, TreeID)
        _uploadService = uploadService
    End Sub
    Protected Overrides Function UploadClicked(ByRef file As File) As Boolean
        Try
            ' A SystemException from the upload becomes False, and any other exception propagates.
            _uploadService.uploadNewFile(file, True)
        Catch ex As SystemException
            Return False
        End Try
        Return True
    End Function
End Class
