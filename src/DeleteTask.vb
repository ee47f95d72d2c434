Imports log4net

''' <summary>
''' Follows a deleted file: removes its row and, when the user deleted it, moves its document to
''' the server's trash. With delete-after-upload the local delete was the import's own
''' DeleteLocalTask, and the document stays.
''' </summary>
Public Class DeleteTask
    Inherits Task

    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(DeleteTask))
    Private _deleteAfterUpload As Boolean

    Public Sub New(ifile As ImportFile, deleteAfterUpload As Boolean)
        MyBase.New(ifile)
        _deleteAfterUpload = deleteAfterUpload
    End Sub

    Protected Overrides Function RunImpl(uploadService As IUploadService, settingsService As ISettingsService, fileWebService As IFileWebService, fileshareWebService As IFileshareWebService, taskDAO As IImportFileDAO) As Boolean
        ' A path that exists again was replaced (editors save by delete and rename): the rename
        ' and change tasks follow it, and the document stays.
        Dim stored = StoredFile(taskDAO)
        If stored Is Nothing OrElse System.IO.File.Exists(_ifile.Path.GetPath()) Then
            Return True
        End If
        If Not _deleteAfterUpload Then
            Dim doc As New File With {.ProjectID = stored.Folder.ProjectID, .FileID = stored.RemoteID, .FileVersion = stored.RemoteVersion}
            fileWebService.moveToTrash(doc)
            Log.Info("moved to trash: " & doc.ToString())
        End If
        taskDAO.DeleteFile(stored)
        Return True
    End Function
End Class
