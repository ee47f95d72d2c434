''' <summary>
''' The import tables in memory, in place of the Jet ImportFileDAO that cannot run here. Rows are
''' stored and read as copies, as a database would; the queue's worker and the test both use it.
''' </summary>
Public Class MemoryImportFileDAO
    Implements IImportFileDAO

    ''' <summary>
    ''' Folders are kept as the very objects handed to CreateFolder, while each file row is a
    ''' separate ImportFile built by Copy.
    ''' </summary>
    Private _folders As New List(Of ImportFolder)
    Private _files As New List(Of ImportFile)
    ''' <summary>
    ''' One counter numbers both folders and files, so IDs are unique across the two lists: a first
    ''' folder gets 1 and the file inserted after it gets 2.
    ''' </summary>
    Private _nextID As Integer = 1
    ''' <summary>
    ''' Every method that reads or changes the lists takes this lock, because the queue's worker and
    ''' the test reach them from different threads.
    ''' </summary>
    Private _lock As New Object

    ''' <summary>The stored row of a file name, or Nothing.</summary>
    Public Function Find(name As String) As ImportFile
        SyncLock _lock
            ' Only the file name part of the stored path is compared, so the first row in
            ' insertion order with that name wins, whatever its folder.
            Return Copy(_files.FirstOrDefault(Function(f) f.Path.GetFilename() = name))
        End SyncLock
    End Function

    Private Shared Function Copy(f As ImportFile) As ImportFile
        ' The path is rebuilt from its string so the copy holds its own FilePath object; Folder
        ' stays the same reference, and Nothing passes through as Nothing.
        Return If(f Is Nothing, Nothing, New ImportFile(f.ID, New FilePath(f.Path.GetPath()), f.Folder, f.Hash, f.RemoteID, f.RemoteVersion))
    End Function

    Public Sub DeleteFolder(FolderID As Integer) Implements IImportFileDAO.DeleteFolder
        SyncLock _lock
            _folders.RemoveAll(Function(f) f.ID = FolderID)
        End SyncLock
    End Sub

    Public Sub DeleteFile(File As ImportFile) Implements IImportFileDAO.DeleteFile
        SyncLock _lock
            _files.RemoveAll(Function(f) f.ID = File.ID)
        End SyncLock
    End Sub

    Public Function GetFoldersOfUser(User As User) As List(Of ImportFolder) Implements IImportFileDAO.GetFoldersOfUser
        SyncLock _lock
            Return _folders.Where(Function(f) f.User.Equals(User)).ToList()
        End SyncLock
    End Function

    Public Function GetFolders() As List(Of ImportFolder) Implements IImportFileDAO.GetFolders
        SyncLock _lock
            Return _folders.ToList()
        End SyncLock
    End Function

    Public Function CreateFolder(Folder As ImportFolder) As ImportFolder Implements IImportFileDAO.CreateFolder
        SyncLock _lock
            Folder.ID = _nextID
            _nextID += 1
            _folders.Add(Folder)
            Return Folder
        End SyncLock
    End Function

    Public Function GetFile(Folder As ImportFolder, File As FilePath) As ImportFile Implements IImportFileDAO.GetFile
        SyncLock _lock
            ' Folders are matched by ID rather than by reference, so any ImportFolder object
            ' carrying the stored folder's ID finds its files.
            Return Copy(_files.FirstOrDefault(Function(f) f.Folder.ID = Folder.ID AndAlso f.Path.Equals(File)))
        End SyncLock
    End Function

    Public Function GetFile(Folder As ImportFolder, Hash As String) As ImportFile Implements IImportFileDAO.GetFile
        SyncLock _lock
            Return Copy(_files.FirstOrDefault(Function(f) f.Folder.ID = Folder.ID AndAlso f.Hash = Hash))
        End SyncLock
    End Function

    Public Function SaveFile(Task As ImportFile) As ImportFile Implements IImportFileDAO.SaveFile
        ' A negative ID marks a row never stored: an ImportFile with ID -1 is inserted and takes
        ' the next counter value, while any other ID goes to UpdateFile.
        Return If(Task.ID < 0, InsertFile(Task), UpdateFile(Task))
    End Function

    Public Function InsertFile(File As ImportFile) As ImportFile Implements IImportFileDAO.InsertFile
        SyncLock _lock
            ' The caller's object receives the new ID, but the list keeps a copy, so later changes
            ' to that object reach the store only through UpdateFile or SaveFile.
            File.ID = _nextID
            _nextID += 1
            _files.Add(Copy(File))
            Return File
        End SyncLock
    End Function

    Public Function UpdateFile(File As ImportFile) As ImportFile Implements IImportFileDAO.UpdateFile
        SyncLock _lock
            Dim index = _files.FindIndex(Function(f) f.ID = File.ID)
            ' An ID with no stored row changes nothing; the argument is returned in either case.
            If index >= 0 Then _files(index) = Copy(File)
            Return File
        End SyncLock
    End Function

    Public Function GetFiles(Folder As ImportFolder) As List(Of ImportFile) Implements IImportFileDAO.GetFiles
        SyncLock _lock
            ' Each returned row is a fresh copy, so callers can change the list's items without
            ' touching what is stored.
            Return _files.Where(Function(f) f.Folder.ID = Folder.ID).Select(AddressOf Copy).ToList()
        End SyncLock
    End Function
End Class
