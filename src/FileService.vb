Imports log4net

''' <summary>
''' The windows' calls on server documents, passed to the file web service that the upload
''' service shares, so it has the same user.
''' </summary>
Public Class FileService
    Implements IFileService

    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(FileService))

    ''' <summary>
    ''' Because this instance is shared, the language App sets on it at each login applies to these
    ''' calls too.
    ''' </summary>
    Private _fileWebService As IFileWebService

    Public Sub New(ByRef fileWebService As IFileWebService)
        _fileWebService = fileWebService
    End Sub

    ''' <summary>
    ''' Every method here has the same shape. It logs its arguments before the Try, forwards the
    ''' call, and rethrows any failure through SystemException.Wrap, so callers handle the wrapped
    ''' form and not the web service's own exception.
    ''' </summary>
    Public Function findFiles(projectID As Integer, treeID As Integer, field As IFileWebService.MatchingField, regex As String) As List(Of File) Implements IFileService.findFiles
        Log.Info("findFiles: " & projectID & " - " & treeID & " - " & regex)
        Try
            Return _fileWebService.findFiles(projectID, treeID, field, regex)
        Catch ex As Exception
            Throw SystemException.Wrap(ex)
        End Try
    End Function

    Public Function createFolder(ProjectID As Integer, treeID As Integer, name As String) As Integer Implements IFileService.createFolder
        Log.Info("createFolder: " & ProjectID & " - " & treeID & " - " & name)
        Try
            ' The web service's integer result is returned unchanged.
            Return _fileWebService.createFolder(ProjectID, treeID, name)
        Catch ex As Exception
            Throw SystemException.Wrap(ex)
        End Try
    End Function

    Public Function GetPermissionsOfFolder(ProjectID As Integer, treeID As Integer) As Permissions Implements IFileService.GetPermissionsOfFolder
        Log.Info("GetPermissionsOfFolder: " & ProjectID & " - " & treeID)
        Try
            Return _fileWebService.GetPermissionsOfFolder(ProjectID, treeID)
        Catch ex As Exception
            Throw SystemException.Wrap(ex)
        End Try
    End Function

    Public Function getFile(fileID As Integer, projectID As Integer, version As Integer) As File Implements IFileService.getFile
        Log.Info("getFile: " & fileID & " - " & projectID & " - " & version)
        Try
            Return _fileWebService.getFile(fileID, projectID, version)
        Catch ex As Exception
            Throw SystemException.Wrap(ex)
        End Try
    End Function

    ''' <summary>
    ''' file.ToString runs before the Try, so a Nothing file fails there with a
    ''' NullReferenceException that SystemException.Wrap never wraps.
    ''' </summary>
    Public Function getRemoteFileState(ByRef file As File) As File.RemoteFileState Implements IFileService.getRemoteFileState
        Log.Info("getRemoteFileState: " & file.ToString)
        Try
            Return _fileWebService.getRemoteFileState(file)
        Catch ex As Exception
            Throw SystemException.Wrap(ex)
        End Try
    End Function
End Class
