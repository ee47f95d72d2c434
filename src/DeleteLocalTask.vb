Imports log4net

''' <summary>
''' Deletes a local file of a delete-after-upload folder once it is uploaded: stored with a remote
''' ID and the hash it has now. Until then Run returns False and is retried.
''' </summary>
Public Class DeleteLocalTask
    Inherits Task

    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(DeleteLocalTask))

    Public Sub New(ifile As ImportFile)
        MyBase.New(ifile)
    End Sub

    Protected Overrides Function RunImpl(uploadService As IUploadService, settingsService As ISettingsService, fileWebService As IFileWebService, fileshareWebService As IFileshareWebService, taskDAO As IImportFileDAO) As Boolean
        If Not System.IO.File.Exists(_ifile.Path.GetPath()) Then
            Return True
        End If
        Dim stored = StoredFile(taskDAO)
        If stored Is Nothing OrElse stored.RemoteID <= 0 OrElse IsLocked(_ifile.Path) OrElse Not MD5.CheckHash(stored.Hash, MD5.GetHash(_ifile.Path)) Then
            Log.Info("not uploaded yet: " & ToString())
            Return False
        End If
        System.IO.File.Delete(_ifile.Path.GetPath())
        Return True
    End Function
End Class
