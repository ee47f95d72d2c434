Imports log4net

''' <summary>
''' Uploads a new file of an import folder as a new document into the folder's project and tree
''' node (and the folder's document package), then stores it with its hash, remote ID and
''' version. A DeleteLocalTask may hold the same ImportFile and waits for these values.
''' </summary>
Public Class CreateTask
    Inherits Task

    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(CreateTask))

    Public Sub New(ifile As ImportFile)
        MyBase.New(ifile)
    End Sub

    Protected Overrides Function RunImpl(uploadService As IUploadService, settingsService As ISettingsService, fileWebService As IFileWebService, fileshareWebService As IFileshareWebService, taskDAO As IImportFileDAO) As Boolean
        ' A file gone meanwhile leaves nothing to upload; a stored one is imported already, and
        ' its changes go through UpdateTask.
        If Not System.IO.File.Exists(_ifile.Path.GetPath()) OrElse StoredFile(taskDAO) IsNot Nothing Then
            Return True
        End If
        If IsLocked(_ifile.Path) Then
            Return False
        End If
        Dim folder = _ifile.Folder
        Dim hash = MD5.GetHash(_ifile.Path)
        Dim doc As New File With {
            .ClientFilePath = _ifile.Path,
            .ProjectID = folder.ProjectID,
            .DestinationTreeID = folder.TreeID,
            .DisplayName = System.IO.Path.GetFileNameWithoutExtension(_ifile.Path.GetFilename()),
            .Size = LocalSize(_ifile.Path),
            .CreateDate = Date.Now
        }
        If Not Upload(uploadService, doc, Sub() uploadService.uploadNewFile(doc, False)) Then
            Return False
        End If
        Log.Info("uploaded " & doc.ToString())

        _ifile.Hash = hash
        _ifile.RemoteID = doc.FileID
        _ifile.RemoteVersion = doc.FileVersion
        taskDAO.SaveFile(_ifile)
        If folder.PackageID <> -1 Then
            fileshareWebService.addToDocumentPackage(doc, New DocumentPackage(folder.User.ClientID, folder.PackageID, folder.ProjectID, ""))
        End If
        Return True
    End Function
End Class
