Imports log4net

''' <summary>
''' Uploads changed content of an imported file: a new version of its document, or the stored
''' version replaced in place, as the setting CreateNewVersion says. Then stores the new hash
''' and version.
''' </summary>
Public Class UpdateTask
    Inherits Task

    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(UpdateTask))

    Public Sub New(ifile As ImportFile)
        MyBase.New(ifile)
    End Sub

    Protected Overrides Function RunImpl(uploadService As IUploadService, settingsService As ISettingsService, fileWebService As IFileWebService, fileshareWebService As IFileshareWebService, taskDAO As IImportFileDAO) As Boolean
        ' A file with no row is not imported yet: its CreateTask uploads it.
        Dim stored = StoredFile(taskDAO)
        If stored Is Nothing OrElse Not System.IO.File.Exists(_ifile.Path.GetPath()) Then
            Return True
        End If
        If IsLocked(_ifile.Path) Then
            Return False
        End If
        ' Changed fires several times per write, and on access times too: only another hash
        ' than the stored one is uploaded.
        Dim hash = MD5.GetHash(_ifile.Path)
        If MD5.CheckHash(stored.Hash, hash) Then
            Return True
        End If

        ' The stored version as the server has it, since the upload checks its create date.
        Dim doc = fileWebService.getFile(stored.RemoteID, _ifile.Folder.ProjectID, stored.RemoteVersion)
        If doc.FileState = File.RemoteFileState.VersionDeleted Then
            Log.Warn("the document is gone on the server, not updated: " & ToString())
            Return True
        End If
        doc.ClientFilePath = _ifile.Path
        doc.Size = LocalSize(_ifile.Path)
        doc.FileState = File.RemoteFileState.Ok
        Dim start As Action
        If settingsService.GetCreateNewVersion() Then
            start = Sub() uploadService.uploadNewFileVersion(doc, False)
        Else
            start = Sub() uploadService.updateFile(doc, False)
        End If
        If Not Upload(uploadService, doc, start) Then
            Return False
        End If
        Log.Info("uploaded " & doc.ToString())

        stored.Hash = hash
        stored.RemoteVersion = doc.FileVersion
        taskDAO.SaveFile(stored)
        Return True
    End Function
End Class
