''' <summary>
''' Store of import folders and the files found in them. A file is looked up within a folder either
''' by its FilePath or by a hash string. SaveFile, InsertFile and UpdateFile each return an
''' ImportFile. ImportService reads the ID and User of the folder that CreateFolder returns.
''' </summary>
Public Interface IImportFileDAO
    Sub DeleteFolder(FolderID As Integer)
    Sub DeleteFile(File As ImportFile)
    Function GetFoldersOfUser(User As User) As List(Of ImportFolder)
    Function GetFolders() As List(Of ImportFolder)
    Function CreateFolder(Folder As ImportFolder) As ImportFolder
    Function GetFile(Folder As ImportFolder, File As FilePath) As ImportFile
    Function GetFile(Folder As ImportFolder, Hash As String) As ImportFile
    Function SaveFile(Task As ImportFile) As ImportFile
    Function InsertFile(File As ImportFile) As ImportFile
    Function UpdateFile(File As ImportFile) As ImportFile
    Function GetFiles(Folder As ImportFolder) As List(Of ImportFile)
End Interface
