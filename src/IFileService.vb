''' <summary>
''' File operations addressed by project and tree IDs: finding files by a MatchingField and regex,
''' creating folders, reading folder permissions, fetching one file version and checking its remote
''' state.
''' </summary>
Public Interface IFileService
    Function findFiles(projectID As Integer, treeID As Integer, field As IFileWebService.MatchingField, regex As String) As List(Of File)
    Function createFolder(ProjectID As Integer, treeID As Integer, name As String) As Integer
    Function GetPermissionsOfFolder(ProjectID As Integer, treeID As Integer) As Permissions
    Function getFile(fileID As Integer, projectID As Integer, version As Integer) As File
    Function getRemoteFileState(ByRef file As File) As File.RemoteFileState
End Interface
