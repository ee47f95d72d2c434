Imports System.Reflection

''' <summary>
''' Document jobs and document packages through the client's own classes against the
''' server stand-in: UploadService and FileService share one FileWebService, logged in as anna.
''' Uploads go to the folder "Plans" (ID 2) of project 1.
''' </summary>
<Collection("Server")>
Public Class ServerFileTests
    Implements IDisposable

    ''' <summary>
    ''' Each test writes its local files under this one temp folder; the constructor creates it and
    ''' Dispose deletes it with everything in it.
    ''' </summary>
    Private ReadOnly _dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "obvidor-server-tests")
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test logs in again here, and this user
    ''' is the one the upload service works as.
    ''' </summary>
    Private ReadOnly _user As User = ServerFixture.LogIn("anna", "anna-pw")
    Private ReadOnly _web As New FileWebService(New RijndaelManagedEncryption())
    Private ReadOnly _projects As New ProjectService(New ProjectWebService(New RijndaelManagedEncryption()))
    Private ReadOnly _files As New FileService(_web)
    Private WithEvents _uploads As New UploadService(_web, Nothing, _projects, New UserValidator(), New FileValidator())
    ''' <summary>
    ''' Starts unset; Idle sets it once per finished upload and WaitOne resets it on release, so
    ''' each Upload call waits for its own Completed event.
    ''' </summary>
    Private ReadOnly _done As New Threading.AutoResetEvent(False)
    ''' <summary>
    ''' Outcome of the latest upload: Failed stores the error code, Uploaded clears it, and Upload
    ''' reads it after Completed.
    ''' </summary>
    Private _error As ErrorCode?

    Public Sub New()
        IO.Directory.CreateDirectory(_dir)
        ' The upload service gets the logged-in user before any test starts an upload.
        _uploads.setCurrentUser(_user)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The recursive delete also removes files that a test left on disk.
        IO.Directory.Delete(_dir, True)
    End Sub

    ''' <summary>A local file of the given number of bytes, to go into "Plans".</summary>
    Private Function LocalFile(name As String, size As Integer) As File
        Dim path As New FilePath(_dir, name)
        ' Byte i holds i Mod 251, giving exactly size bytes of a repeating pattern; for 3000 bytes
        ' the run 0 to 250 appears eleven times, then 0 to 238.
        IO.File.WriteAllBytes(path.GetPath(), Enumerable.Range(0, size).Select(Function(i) CByte(i Mod 251)).ToArray())
        ' ProjectID 1 and DestinationTreeID 2 aim the upload at folder 2 of project 1; the display
        ' name is the file name without its suffix, as "Plan-01" for "Plan-01.pdf".
        Return New File With {.ProjectID = 1, .DestinationTreeID = 2, .ClientFilePath = path,
                              .DisplayName = path.GetFilenameWithoutSuffix(), .Size = New FileSize(size, FileSize.Format.B)}
    End Function

    Private Sub Rewrite(file As File, size As Integer)
        ' The local content becomes size bytes of value 7 and the declared size is updated to
        ' match, so the next upload sends the new length.
        IO.File.WriteAllBytes(file.ClientFilePath.GetPath(), Enumerable.Repeat(CByte(7), size).ToArray())
        file.Size = New FileSize(size, FileSize.Format.B)
    End Sub

    ''' <summary>
    ''' Starts an upload and waits until the service is idle again: Nothing when it went up, else
    ''' its error. Without a WPF dispatcher the service finishes a task on a worker thread, after
    ''' FileCompleted or UploadFailed, so the next upload waits for Completed.
    ''' </summary>
    Private Function Upload(start As Action) As ErrorCode?
        ' start only begins the upload; the wait fails the test after 30 seconds instead of
        ' hanging, and _error is read only after Completed.
        start()
        Assert.True(_done.WaitOne(30000), "the upload did not end")
        Return _error
    End Function

    Private Sub Uploaded(ByRef file As File) Handles _uploads.FileCompleted
        ' A completed upload clears any error left over from an earlier upload in the same test.
        _error = Nothing
    End Sub

    Private Sub Failed(ByRef file As File, e As ErrorCode) Handles _uploads.UploadFailed
        _error = e
    End Sub

    Private Sub Idle() Handles _uploads.Completed
        _done.Set()
    End Sub

    <Fact>
    Public Sub ANewDocumentGoesUpAndIsReadBack()
        Dim file = LocalFile("Plan-01.pdf", 3000)
        file.Description = "ground floor"
        file.Info2 = "level 0"
        file.Permissions.AddUserPermission(2, Permissions.Permission.Read)
        file.Permissions.AddGroupPermission(1, Permissions.Permission.Read_Write)
        file.Notifications.Add(2)
        ' Nothing from Upload means FileCompleted fired; file.FileID is read after this point to
        ' fetch the server's record.
        Assert.Null(Upload(Sub() _uploads.uploadNewFile(file, False)))

        ' The last argument is the version number: 1 here, and 2 where the second version is read
        ' below.
        Dim read = _files.getFile(file.FileID, 1, 1)
        Assert.Equal({"Plan-01", "ground floor", "level 0", "Plan-01.pdf", "Office North\Plans\"},
                     {read.DisplayName, read.Description, read.Info2, read.ClientFilePath.GetFilename(), read.VirtualFilePath.GetDir()})
        Assert.Equal(3000D, read.Size.ToByte())
        Assert.Equal(File.RemoteFileState.Ok, read.FileState)
        ' The permission text lists user entries, then "&", then group entries: user 2 with L for
        ' Read and group 1 with S for Read_Write, as set above.
        Assert.Equal("2|L&1|S", read.Permissions.ToString())
        Assert.Equal({2}, read.Notifications.UserNotifications)
    End Sub

    <Fact>
    Public Sub ANewVersionThenAnUpdateInPlace()
        Dim file = LocalFile("Report.txt", 100)
        Assert.Null(Upload(Sub() _uploads.uploadNewFile(file, False)))
        Dim first = _files.getFile(file.FileID, 1, 1)
        ' As a downloaded copy does, the file carries the server's date of its version.
        file.CreateDate = first.CreateDate

        Rewrite(file, 200)
        file.Description = "second"
        Assert.Null(Upload(Sub() _uploads.uploadNewFileVersion(file, False)))
        Assert.Equal(2, file.FileVersion)
        ' Asked with the first version's record, the server reports that a newer version now
        ' exists.
        Assert.Equal(File.RemoteFileState.NewerVersionAvailable, _files.getRemoteFileState(first))
        Dim second = _files.getFile(file.FileID, 1, 2)
        Assert.Equal({"second", "200 B"}, {second.Description, second.Size.ToString()})

        Rewrite(file, 300)
        ' updateFile replaces version 2 in place: the version stays 2, the size becomes 300, and
        ' the record read earlier as version 2 now reports Edited.
        Assert.Null(Upload(Sub() _uploads.updateFile(file, False)))
        Assert.Equal(300D, _files.getFile(file.FileID, 1, 2).Size.ToByte())
        Assert.Equal(File.RemoteFileState.Edited, _files.getRemoteFileState(second))
    End Sub

    <Fact>
    Public Sub AScanGoesUpAsANewVersionWithoutABaseVersion()
        Dim file = LocalFile("Scanned.pdf", 100)
        Assert.Null(Upload(Sub() _uploads.uploadNewFile(file, False)))
        ' As UpdateDocumentScanDialog does: the scan knows the document, not a version of it.
        Dim scan = LocalFile("Scan.pdf", 150)
        scan.FileID = file.FileID
        ' The scan carries the document's FileID but version 0, so it names no base version; the
        ' upload still becomes version 2 of the document.
        scan.FileVersion = 0
        Assert.Null(Upload(Sub() _uploads.uploadNewFileVersion(scan, True)))
        Assert.Equal(150D, _files.getFile(file.FileID, 1, 2).Size.ToByte())
    End Sub

    <Fact>
    Public Sub AFileOverTheMaximumUploadSizeIsRefused()
        ' The data file allows 0.5 MB per upload.
        Dim file = LocalFile("Big.bin", 512 * 1024 + 1)
        ' 512 * 1024 + 1 is 524289 bytes, one byte over 0.5 MB, so the upload ends through
        ' UploadFailed with the size code rather than FileCompleted.
        Assert.Equal(ErrorCode.MaximumUploadSizeExceeded, Upload(Sub() _uploads.uploadNewFile(file, False)))
    End Sub

    <Fact>
    Public Sub UploadsAreRefusedOnceTheQuotaIsUsedUp()
        ' The client's quota is 1 MB: two uploads of 0.5 MB use it up, whatever the other tests left.
        Dim uploaded As New List(Of File)
        Dim result As ErrorCode?
        ' Each pass uploads 524288 bytes; the loop stops at the first failure or after three
        ' successes, so a 1 MB quota lets exactly two through and the third fails.
        Do
            Dim file = LocalFile("Fill" & uploaded.Count & ".bin", 512 * 1024)
            result = Upload(Sub() _uploads.uploadNewFile(file, False))
            If result Is Nothing Then uploaded.Add(file)
        Loop While result Is Nothing AndAlso uploaded.Count < 3
        ' The uploads are removed before the assertions, so the quota is freed for the other tests
        ' of the collection even when an assertion fails.
        uploaded.ForEach(Sub(f) _web.removeFile(f))
        Assert.Equal(ErrorCode.InsufficientStorageSpace, result)
        Assert.Equal(2, uploaded.Count)
    End Sub

    <Fact>
    Public Sub FindFilesByTheSettingsVersionRule()
        Const KEY_PATH As String = "Software\RenriRen\Obvidor"
        ' The settings key has to exist while the service reads and writes it; it is deleted again
        ' once the pattern string has been built.
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(KEY_PATH).Close()
        Dim settings = SettingsTests.NewSettingsService()
        settings.SetIdentifyVersionByFilenameUntilIdentifier(True)
        settings.SetIdentifyVersionIdentifier("-")
        ' With matching up to the identifier "-", the pattern for "Find-02.txt" covers names
        ' starting with "Find", so it matches the uploaded "Find-01.txt".
        Dim regex = settings.GetIdentifyVersionRegex("Find-02.txt")
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(KEY_PATH, False)

        Dim file = LocalFile("Find-01.txt", 10)
        Assert.Null(Upload(Sub() _uploads.uploadNewFile(file, False)))
        Assert.Equal({"Find-01"}, _files.findFiles(1, 2, IFileWebService.MatchingField.Filename, regex).Select(Function(f) f.DisplayName))
        ' Folder 3 holds no such upload, so the same pattern finds nothing there.
        Assert.Empty(_files.findFiles(1, 3, IFileWebService.MatchingField.Filename, regex))
    End Sub

    <Fact>
    Public Sub PermissionsOfAFolder()
        Assert.Equal("2|L&1|S,2|L", _files.GetPermissionsOfFolder(1, 2).ToString())
    End Sub

    <Fact>
    Public Sub AFolderIsCreatedAndRemoved()
        ' Only _uploads received the user in the constructor, so the project service is given it
        ' here before the tree is read.
        _projects.setCurrentUser(_user)
        ' createFolder under folder 4 returns the new folder's ID, which a freshly read tree
        ' places at "\Minutes\Week 1\".
        Dim id = _files.createFolder(1, 4, "Week 1")
        Assert.Equal("\Minutes\Week 1\", _projects.getDirectoryTree(1).GetChild(id).getPath())
        ' The folder is removed through the web service, and a tree read afterwards no longer
        ' holds that ID.
        _web.removeFolder(1, id)
        Assert.Null(_projects.getDirectoryTree(1).GetChild(id))
        ' anna may not create folders in "Floor 1".
        Dim ex = Assert.Throws(Of Obvidor.SystemException)(Sub() _files.createFolder(1, 3, "Nope"))
        Assert.Equal(ErrorCode.InsufficientPermissions, ex.ErrorCode)
    End Sub

    <Fact>
    Public Sub TheDownloadUrlGivesTheUploadedBytes()
        Dim file = LocalFile("Download.txt", 1234)
        Assert.Null(Upload(Sub() _uploads.uploadNewFile(file, False)))
        ' getDownloadUrl is private, and the constructor wants a local file DAO (Jet): the
        ' service is made without it, with the fields getDownloadUrl uses.
        Dim download = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(DownloadService)), DownloadService)
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        GetType(DownloadService).GetField("Log", flags).SetValue(download, log4net.LogManager.GetLogger(GetType(DownloadService)))
        GetType(DownloadService).GetField("_encryption", flags).SetValue(download, New Encryption64())
        GetType(DownloadService).GetField("_fileWebService", flags).SetValue(download, _web)
        ' The private method is called with the user and the server's version 1 record, and the
        ' URL it returns is fetched with WebClient.
        Dim url As Uri = GetType(DownloadService).GetMethod("getDownloadUrl", flags).Invoke(download, {_user, _files.getFile(file.FileID, 1, 1)})
        ' The local file is still on disk after the upload and serves as the expected content.
        Assert.Equal(IO.File.ReadAllBytes(file.ClientFilePath.GetPath()), New Net.WebClient().DownloadData(url))
        ' A download that fails leaves no partial file and records nothing.
        Dim part = LocalFile("Failed.txt", 10)
        ' _currentFile points at a file that exists; downloadCompleted with a WebException as its
        ' error has to leave that path gone.
        GetType(DownloadService).GetField("_currentFile", flags).SetValue(download, part)
        download.downloadCompleted(Nothing, New ComponentModel.AsyncCompletedEventArgs(New Net.WebException("404"), False, Nothing))
        Assert.False(IO.File.Exists(part.ClientFilePath.GetPath()))
    End Sub

    <Fact>
    Public Sub ADocumentMovedToTheTrashIsGone()
        Dim file = LocalFile("Trash.txt", 10)
        Assert.Null(Upload(Sub() _uploads.uploadNewFile(file, False)))
        ' After the move, both the state query on the same File and a fresh read of version 1
        ' report VersionDeleted.
        _web.moveToTrash(file)
        Assert.Equal(File.RemoteFileState.VersionDeleted, _files.getRemoteFileState(file))
        Assert.Equal(File.RemoteFileState.VersionDeleted, _files.getFile(file.FileID, 1, 1).FileState)
    End Sub

    <Fact>
    Public Sub ADefectPhotoGoesUpAndItsLocalCopyIsDeleted()
        Dim file = LocalFile("Crack.jpg", 500)
        ' After addDefectsImage the local file no longer exists, while the server reports its size
        ' as 500 bytes.
        Assert.Null(Upload(Sub() _uploads.addDefectsImage(1, file)))
        Assert.False(IO.File.Exists(file.ClientFilePath.GetPath()))
        Assert.Equal(500D, _web.getFileSize(file).ToByte())
    End Sub

    <Fact>
    Public Sub ADocumentGoesIntoAPackage()
        Dim file = LocalFile("Packed.txt", 10)
        Assert.Null(Upload(Sub() _uploads.uploadNewFile(file, False)))
        ' The package service is separate from _web, so it needs the user set on it as well.
        Dim share As IFileshareWebService = New FileshareWebService(New RijndaelManagedEncryption())
        share.setCurrentUser(_user)
        Dim packages = share.getDocumentPackages(1)
        Assert.Equal({"Approval", "Tender"}, packages.Select(Function(p) p.Title))
        ' The packages come back as "Approval", then "Tender", so packages(1) is "Tender".
        Assert.True(share.addToDocumentPackage(file, packages(1)))
        ' A File whose ID 999 the server does not know is refused by returning False, not by
        ' throwing.
        Assert.False(share.addToDocumentPackage(New File With {.FileID = 999}, packages(1)))
    End Sub
End Class
