Imports log4net

''' <summary>
''' Follows a renamed file: its row takes the new path (the server has no rename). A file
''' renamed into place without a row of its own (editors save through temporary files) is taken
''' as a new or changed file at the new path.
''' </summary>
Public Class RenameTask
    Inherits Task

    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(RenameTask))
    Private _newPath As FilePath

    Public Sub New(ifile As ImportFile, newPath As FilePath)
        MyBase.New(ifile)
        _newPath = newPath
    End Sub

    Protected Overrides Function RunImpl(uploadService As IUploadService, settingsService As ISettingsService, fileWebService As IFileWebService, fileshareWebService As IFileshareWebService, taskDAO As IImportFileDAO) As Boolean
        Dim stored = StoredFile(taskDAO)
        If stored Is Nothing Then
            Dim target As New ImportFile(_ifile.Folder, _newPath)
            Dim follow As Task = If(taskDAO.GetFile(_ifile.Folder, _newPath) Is Nothing, New CreateTask(target), New UpdateTask(target))
            Return follow.Run(uploadService, settingsService, fileWebService, fileshareWebService, taskDAO)
        End If
        stored.Path = _newPath
        taskDAO.SaveFile(stored)
        Log.Info("renamed: " & stored.ToString())
        Return True
    End Function

    Public Overrides Function ToString() As String
        Return MyBase.ToString() & " -> " & _newPath.GetPath()
    End Function
End Class
