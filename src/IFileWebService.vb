''' <summary>
''' File operations against the web service for the user passed to the inherited setCurrentUser:
''' adding files and versions, updating, removing or trashing files, creating and removing folders,
''' permission and search queries, and building FilePath values for document upload, defect image
''' upload and download. setLanguage takes the settings Language. findFiles, createFolder,
''' GetPermissionsOfFolder, getFile and getRemoteFileState have the same signatures as in
''' IFileService.
''' </summary>
Public Interface IFileWebService
    Inherits IServiceBase

    ''' <summary>
    ''' The document field that findFiles matches; sent to the server as its number.
    ''' </summary>
    Enum MatchingField
        ''' <summary>
        ''' As the only member, every MatchingField passed today is 0.
        ''' </summary>
        Filename = 0
    End Enum

    Sub setLanguage(language As ISettingsService.Language)
    Function addFile(ByRef file As File) As Integer
    Function addFileVersion(ByRef file As File) As Integer
    Sub updateFile(ByRef file As File)
    Sub addDefectsImage(defectID As Integer, ByRef file As File)
    Function GetPermissionsOfFolder(ProjectID As Integer, treeID As Integer) As Permissions
    Function createFolder(ProjectID As Integer, treeID As Integer, name As String) As Integer
    Function getFile(fileID As Integer, projectID As Integer, version As Integer) As File
    Sub removeFile(ByRef file As File)
    Sub moveToTrash(ByRef file As File)
    Function getDocumentUploadFilePath(ByRef file As File) As FilePath
    Function getDefectsImageUploadFilePath(ByRef file As File) As FilePath
    Function getDownloadFilePath(ByRef file As File) As FilePath
    Function findFiles(projectID As Integer, treeID As Integer, field As IFileWebService.MatchingField, regex As String) As List(Of File)
    Function getRemoteFileState(ByRef file As File) As File.RemoteFileState
    Sub removeFileFromFileSystem(ByRef remotePath As String)
    Sub removeFolder(ProjectID As Integer, TreeID As Integer)
    Function getFileSize(ByRef file As File) As FileSize
End Interface
