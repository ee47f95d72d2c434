Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

''' <summary>
''' Import folders against the server stand-in: FolderWatcher, its ImportTaskQueue and
''' the tasks over an in-memory DAO, with user anna and folder "Floor 1" (project 1, tree 3).
''' Mono's FileSystemWatcher reports Unix paths, which the client's FilePath does not take, so the
''' tests raise the watcher's events themselves, with the backslash paths Windows reports.
''' </summary>
<Collection("Server")>
Public Class ImportTests
    Implements IDisposable

    ''' <summary>
    ''' The settings service keeps its values under this key; the constructor creates it and Dispose
    ''' removes the whole tree.
    ''' </summary>
    Private Const SETTINGS_KEY As String = "Software\RenriRen\Obvidor"
    ''' <summary>
    ''' Slashes become backslashes because FilePath takes only Windows-style paths; the GUID gives
    ''' each test instance its own watched folder.
    ''' </summary>
    Private _dir As String = IO.Path.GetTempPath().Replace("/", "\") & "obvidor-import-" & Guid.NewGuid().ToString("N")
    Private _user As User = ServerFixture.LogIn("anna", "anna-pw")
    Private _fileWebService As New FileWebService(New RijndaelManagedEncryption())
    Private _fileshare As New FileshareWebService(New RijndaelManagedEncryption())
    Private _uploadService As UploadService
    Private _settings As SettingsService
    ''' <summary>
    ''' Every task and the tests share this DAO, and Find by file name is what the waits poll.
    ''' </summary>
    Private _dao As New MemoryImportFileDAO()
    Private _watcher As FolderWatcher

    ''' <summary>
    ''' The settings key is made before the settings service, and both the upload service and the
    ''' fileshare service are given the logged-in user.
    ''' </summary>
    Public Sub New()
        Registry.CurrentUser.CreateSubKey(SETTINGS_KEY).Close()
        _settings = SettingsTests.NewSettingsService()
        IO.Directory.CreateDirectory(_dir)
        _uploadService = New UploadService(_fileWebService, Nothing, New ProjectService(New ProjectWebService(New RijndaelManagedEncryption())), New UserValidator(), New FileValidator())
        _uploadService.setCurrentUser(_user)
        CType(_fileshare, IFileshareWebService).setCurrentUser(_user)
    End Sub

    ''' <summary>
    ''' The watcher is disposed before its folder is deleted; passing False lets a missing registry
    ''' key pass without an error.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _watcher?.Dispose()
        Registry.CurrentUser.DeleteSubKeyTree(SETTINGS_KEY, False)
        IO.Directory.Delete(_dir, True)
    End Sub

    ''' <summary>
    ''' Folder 1 of the user points at project 1, tree 3, and the queue records into the same DAO
    ''' the tests inspect.
    ''' </summary>
    Private Sub Watch(deleteAfterUpload As Boolean)
        Dim folder As New ImportFolder(1, _user, _dir, 1, 3, deleteAfterUpload)
        _watcher = New FolderWatcher(folder, New ImportTaskQueue(_uploadService, _settings, _fileWebService, _fileshare, _dao), _dao)
    End Sub

    ''' <summary>Raises a FolderWatcher event as Windows would, for a file in the folder.</summary>
    Private Sub Raise(handler As String, args As IO.FileSystemEventArgs)
        ' The private handler is called by reflection with the test as sender, just as the
        ' watcher's event would call it.
        GetType(FolderWatcher).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(_watcher, {Me, args})
    End Sub

    Private Sub Raise(handler As String, type As IO.WatcherChangeTypes, name As String)
        ' The folder is passed with a trailing backslash, in the form Windows reports.
        Raise(handler, New IO.FileSystemEventArgs(type, _dir & "\", name))
    End Sub

    Private Shared Sub WaitFor(condition As Func(Of Boolean))
        ' Polls 300 times at 100 ms, about 30 seconds, then checks once more so that a timeout
        ' fails with "timed out".
        For i = 1 To 300
            If condition() Then Return
            Threading.Thread.Sleep(100)
        Next
        Assert.True(condition(), "timed out")
    End Sub

    ''' <summary>
    ''' Eight hex digits of a GUID keep names apart on the shared server, e.g. "drop-1a2b3c4d.txt".
    ''' </summary>
    Private Shared Function Unique(prefix As String) As String
        Return prefix & "-" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".txt"
    End Function

    ''' <summary>Writes a file into the watched folder and waits until it is imported.</summary>
    Private Function Drop(name As String, text As String) As ImportFile
        ' The queue imports asynchronously, so the entry must be waited for after the Created
        ' event.
        System.IO.File.WriteAllText(_dir & "\" & name, text)
        Raise("OnFileCreated", IO.WatcherChangeTypes.Created, name)
        WaitFor(Function() _dao.Find(name) IsNot Nothing)
        Return _dao.Find(name)
    End Function

    ''' <summary>The documents of "Floor 1" on the stand-in named so, outside the trash.</summary>
    Private Function OnServer(name As String) As List(Of File)
        ' An anchored, escaped pattern matches only this exact file name in project 1, tree 3.
        Return _fileWebService.findFiles(1, 3, IFileWebService.MatchingField.Filename, "^" & Regex.Escape(name) & "$")
    End Function

    Private Function Run(task As Task) As Boolean
        ' Runs one task synchronously with the queue's services; False means it has not finished
        ' and must be run again later.
        Return task.Run(_uploadService, _settings, _fileWebService, _fileshare, _dao)
    End Function

    <Fact>
    Public Sub ADroppedFileBecomesADocument()
        Watch(False)
        Dim name = Unique("drop")
        Dim ifile = Drop(name, "first")
        Dim doc = OnServer(name).Single()
        ' The DAO's remote ID is the server's document ID, and both sides are at version 1.
        Assert.Equal({ifile.RemoteID, 1, 1}, {doc.FileID, doc.FileVersion, ifile.RemoteVersion})
        ' "first" is 5 bytes.
        Assert.Equal(5D, doc.Size.ToByte())
        Assert.Equal(MD5.GetHash(ifile.Path), ifile.Hash)
    End Sub

    <Theory>
    <InlineData(True, 2)>
    <InlineData(False, 1)>
    Public Sub AChangedFileBecomesTheNextVersionOrReplacesItsOwn(createNewVersion As Boolean, version As Integer)
        ' The setting decides whether the change becomes version 2 or overwrites version 1.
        _settings.SetCreateNewVersion(createNewVersion)
        Watch(False)
        Dim name = Unique("change")
        Dim firstHash = Drop(name, "first").Hash
        System.IO.File.WriteAllText(_dir & "\" & name, "second, longer")
        Raise("OnFileChanged", IO.WatcherChangeTypes.Changed, name)
        ' The entry already exists, so the wait is for its hash to change.
        WaitFor(Function() _dao.Find(name).Hash <> firstHash)
        Dim doc = OnServer(name).Single()
        Assert.Equal({version, version}, {doc.FileVersion, _dao.Find(name).RemoteVersion})
        ' "second, longer" is 14 bytes.
        Assert.Equal(14D, doc.Size.ToByte())
    End Sub

    <Fact>
    Public Sub ADeletedFileIsRemovedFromTheServer()
        Watch(False)
        Dim name = Unique("delete")
        Drop(name, "to delete")
        System.IO.File.Delete(_dir & "\" & name)
        Raise("OnFileDeleted", IO.WatcherChangeTypes.Deleted, name)
        WaitFor(Function() _dao.Find(name) Is Nothing)
        Assert.Empty(OnServer(name))
    End Sub

    <Fact>
    Public Sub ARenamedFileKeepsItsDocument()
        Watch(False)
        Dim name = Unique("old"), newName = Unique("new")
        Dim ifile = Drop(name, "renamed")
        System.IO.File.Move(_dir & "\" & name, _dir & "\" & newName)
        Raise("OnFileRenamed", New IO.RenamedEventArgs(IO.WatcherChangeTypes.Renamed, _dir & "\", newName, name))
        WaitFor(Function() _dao.Find(newName) IsNot Nothing)
        Assert.Equal(ifile.RemoteID, _dao.Find(newName).RemoteID)
        Assert.Null(_dao.Find(name))
        ' The server document still carries the old name; only the local entry moves to the new
        ' one.
        Assert.Single(OnServer(name))
    End Sub

    <Fact>
    Public Sub WithDeleteAfterUploadTheFileGoesOnceUploadedAndTheDocumentStays()
        Watch(True)
        Dim name = Unique("move")
        Dim ifile = Drop(name, "moved")
        ' The queue removes the local file after uploading it; the test then raises the Deleted
        ' event itself, which must leave the document on the server.
        WaitFor(Function() Not System.IO.File.Exists(_dir & "\" & name))
        Raise("OnFileDeleted", IO.WatcherChangeTypes.Deleted, name)
        WaitFor(Function() _dao.Find(name) Is Nothing)
        Assert.Equal(ifile.RemoteID, OnServer(name).Single().FileID)
    End Sub

    <Fact>
    Public Sub DeleteLocalTaskWaitsUntilTheFileIsUploaded()
        Dim path = _dir & "\wait.txt"
        System.IO.File.WriteAllText(path, "wait")
        Dim ifile As New ImportFile(New ImportFolder(1, _user, _dir, 1, 3, True), New FilePath(path))
        Dim task As New DeleteLocalTask(ifile)
        ' Before the upload the file has no remote ID; next the stored hash does not match the
        ' file; only once the hash is the file's MD5 does the task delete it.
        Assert.False(Run(task))
        ifile.RemoteID = 7
        ifile.Hash = "another content"
        _dao.SaveFile(ifile)
        Assert.False(Run(task))
        ifile.Hash = MD5.GetHash(ifile.Path)
        _dao.SaveFile(ifile)
        Assert.True(System.IO.File.Exists(path))
        Assert.True(Run(task))
        Assert.False(System.IO.File.Exists(path))
    End Sub

    <Fact>
    Public Sub AFailedUploadIsRetriedLaterAndStoresNothing()
        ' The stand-in takes at most 0.5 MB per upload.
        Dim path = _dir & "\big.txt"
        ' The array's upper bound is 614400, so the file has 614401 bytes, above the upload limit.
        System.IO.File.WriteAllBytes(path, New Byte(600 * 1024) {})
        Assert.False(Run(New CreateTask(New ImportFile(New ImportFolder(1, _user, _dir, 1, 3, False), New FilePath(path)))))
        Assert.Null(_dao.Find("big.txt"))
    End Sub

    <Fact>
    Public Sub TheServiceWatchesTheFoldersOfTheLoggedInUser()
        Dim service As New ImportService(_dao, _uploadService, _settings, _fileWebService, _fileshare)
        ' The service's private map from folder ID to its running watcher.
        Dim watchers = CType(GetType(ImportService).GetField("_watchers", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(service), Dictionary(Of Integer, FolderWatcher))
        ' ID -1 marks a new folder; CreateFolder returns it with its assigned ID, and with no
        ' current user it is not watched yet.
        Dim first = service.CreateFolder(New ImportFolder(-1, _user, _dir, 1, 3, False))
        Assert.Empty(watchers)
        service.setCurrentUser(_user)
        ' Setting the user starts watchers for all of his folders.
        Assert.Equal({first.ID}, watchers.Keys)
        Dim second = service.CreateFolder(New ImportFolder(-1, _user, _dir, 1, 4, False))
        Assert.Equal(2, watchers.Count)
        service.DeleteFolder(first.ID)
        Assert.Equal({second.ID}, watchers.Keys)
        Assert.Equal({second}, service.GetFoldersOfUser(_user))
        ' Clearing the user stops every watcher.
        service.setCurrentUser(Nothing)
        Assert.Empty(watchers)
    End Sub
End Class
