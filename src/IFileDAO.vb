''' <summary>
''' Local per-user store of File records; every method except getDirectory takes the user, and
''' DataChanged lets listeners react to changes.
''' </summary>
Public Interface IFileDAO
    Event DataChanged()
    Function getLocalFiles(ByRef user As User) As List(Of File)
    Function getLocalFile(ByRef user As User, fileID As Integer) As File
    Sub addLocalFile(ByRef user As User, ByRef file As File)
    Sub updateLocalFile(ByRef user As User, ByRef file As File)
    Sub removeLocalFile(ByRef user As User, ByRef file As File)
    Function getDirectory() As String
End Interface
