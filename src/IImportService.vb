''' <summary>
''' Per-user import folders: listed per user, created, and deleted by folder ID.
''' </summary>
Public Interface IImportService
    Function GetFoldersOfUser(User As User) As List(Of ImportFolder)
    Function CreateFolder(Folder As ImportFolder) As ImportFolder
    Sub DeleteFolder(FolderID As Integer)
End Interface
