' Attaches a scanned file to one defect as an image rather than filing it into a project tree,
' with the file info widget hidden. The UploadClicked override hands the file to the upload
' service together with the defect ID kept from the constructor, and reports success as True.
Imports Obvidor.UserSettings

Public Class DefectsImageScanDialog
    Inherits ScanDialogBase
    Private _uploadService As IUploadService
    Private _defectID As Integer

    Sub New(
           ByRef userService As IUserService,
           ByRef fileService As IFileService,
           ByRef projectService As ProjectService,
           ByRef uploadService As IUploadService,
           ByRef settingsService As ISettingsService,
           ProjectID As Integer, DefectID As Integer)
        ' The base receives a fixed 1 where the document scan dialog passes a tree ID.
        MyBase.New(userService, fileService, projectService, uploadService, settingsService, ProjectID, 1)
        _uploadService = uploadService
        _defectID = DefectID
        SetFileInfoWidgetVisible(False)
    End Sub
    Protected Overrides Function UploadClicked(ByRef file As File) As Boolean
        Try
            ' Only a SystemException is turned into False; other exception types propagate to the
            ' caller.
            _uploadService.addDefectsImage(_defectID, file)
        Catch ex As SystemException
            Return False
        End Try
        Return True
    End Function
End Class
