Imports System
Imports System.IO

Imports log4net

''' <summary>
''' Watches a local directory for changes and creates the necessary import process.
''' </summary>
Public Class FolderWatcher
    Implements IDisposable
    Private ReadOnly Log As ILog =
            LogManager.GetLogger(GetType(FolderWatcher))

    Private _watcher As FileSystemWatcher
    Private _folder As ImportFolder
    Private _queue As ImportTaskQueue
    Private _taskDAO As IImportFileDAO
    ''' <summary>
    ''' One lock serializes the event handlers and Sync, since FileSystemWatcher raises events on
    ''' thread-pool threads.
    ''' </summary>
    Private SyncLockObject As Object = New Object

    Public Sub New(folder As ImportFolder, queue As ImportTaskQueue, taskDAO As IImportFileDAO)
        _folder = folder
        _queue = queue
        _taskDAO = taskDAO

        ' The folder is scanned before watching starts, so changes made while the client was not
        ' running get queued.
        Sync()
        StartFileSystemWatcher()
    End Sub

    Private Sub StartFileSystemWatcher()
        ' With no folder, _watcher stays Nothing; Dispose checks for that.
        If (Not Directory.Exists(_folder.LocalPath)) Then
            Return
        End If
        _watcher = New FileSystemWatcher(_folder.LocalPath)

        ' Watch for changes in LastAccess and LastWrite times, and
        ' the renaming of files.
        _watcher.NotifyFilter = (NotifyFilters.FileName Or (NotifyFilters.LastWrite Or NotifyFilters.LastAccess))

        'Add event handler
        AddHandler _watcher.Created, AddressOf OnFileCreated
        AddHandler _watcher.Changed, AddressOf OnFileChanged
        AddHandler _watcher.Renamed, AddressOf OnFileRenamed
        AddHandler _watcher.Deleted, AddressOf OnFileDeleted

        _watcher.EnableRaisingEvents = True
    End Sub

    Private Sub OnFileCreated(source As Object, e As FileSystemEventArgs)
        SyncLock (SyncLockObject)
            If Not IsHiddenOrGone(e.FullPath) Then
                Log.Info("OnFileCreated: " & e.FullPath)
                Dim ifile = New ImportFile(_folder, New FilePath(e.FullPath))
                _queue.Enqueue(New CreateTask(ifile))
                ' Queued behind the create task, so it runs after the upload's first attempt.
                If _folder.DeleteAfterUpload Then
                    _queue.Enqueue(New DeleteLocalTask(ifile))
                End If
            End If
        End SyncLock
    End Sub

    Private Sub OnFileChanged(source As Object, e As FileSystemEventArgs)
        SyncLock (SyncLockObject)
            If Not IsHiddenOrGone(e.FullPath) Then
                Log.Info("OnFileChanged: " & e.FullPath)
                _queue.Enqueue(New UpdateTask(New ImportFile(_folder, New FilePath(e.FullPath))))
            End If
        End SyncLock
    End Sub

    Private Sub OnFileDeleted(source As Object, e As FileSystemEventArgs)
        SyncLock (SyncLockObject)
            ' A deleted path can no longer be inspected, so no hidden check is made here.
            Log.Info("OnFileDeleted: " & e.FullPath)
            _queue.Enqueue(New DeleteTask(New ImportFile(_folder, New FilePath(e.FullPath)), _folder.DeleteAfterUpload))
        End SyncLock
    End Sub

    Private Sub OnFileRenamed(source As Object, e As RenamedEventArgs)
        SyncLock (SyncLockObject)
            ' The hidden check uses the new name; the task holds the old path as the file and the
            ' new path as the target.
            If Not IsHiddenOrGone(e.FullPath) Then
                Log.Info("OnFileRenamed: " & e.OldFullPath)
                _queue.Enqueue(New RenameTask(New ImportFile(_folder, New FilePath(e.OldFullPath)), New FilePath(e.FullPath)))
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' True for a hidden file, and for one that is gone before its event is handled, where reading
    ''' its attributes throws on the watcher's thread. The handlers queue neither.
    ''' </summary>
    Private Function IsHiddenOrGone(path As String) As Boolean
        Try
            Return (New FileInfo(path).Attributes And FileAttributes.Hidden) = FileAttributes.Hidden
        Catch ex As IOException
            Log.Warn("file no longer accessible: " & path, ex)
            Return True
        End Try
    End Function

    Sub Sync()
        ' The scan is skipped while any task is waiting, so it never queues tasks alongside
        ' pending ones.
        If _queue.Count > 0 Then
            Return
        End If
        Try
            SyncLock (SyncLockObject)
                Log.Info("Sync")
                'get all files
                For Each f As String In My.Computer.FileSystem.GetFiles(_folder.LocalPath)
                    ' Files another process holds open are skipped in this pass.
                    If IsFileLocked(f) Then
                        Continue For
                    End If
                    If (New FileInfo(f).Attributes And FileAttributes.Hidden) = FileAttributes.Hidden Then
                        Continue For
                    End If
                    Dim path = New FilePath(f)
                    Dim hash = MD5.GetHash(path)

                    'Load ImportFile from Database for given Filename (ImportFile)
                    Dim fileByFilename = _taskDAO.GetFile(_folder, path)
                    'Load ImportFile from Database for given Filehash (ImportFile)
                    Dim OrphIFileByHash = _taskDAO.GetFile(_folder, hash)

                    ' Neither name nor hash stored means a new file; a stored name with another
                    ' hash means changed content; a stored hash under another name means a rename;
                    ' both stored with the same remote ID means it is uploaded and, with
                    ' delete-after-upload, is removed locally. Other cases queue nothing.
                    If fileByFilename Is Nothing AndAlso OrphIFileByHash Is Nothing Then
                        'no file with the same name and the same hash in DB
                        _queue.Enqueue(New CreateTask(New ImportFile(_folder, path)))
                    ElseIf fileByFilename IsNot Nothing AndAlso Not MD5.CheckHash(fileByFilename.Hash, hash) Then
                        '-> File content changed
                        _queue.Enqueue(New UpdateTask(fileByFilename))
                    ElseIf OrphIFileByHash IsNot Nothing AndAlso fileByFilename Is Nothing Then
                        '-> orphaned EVA file
                        _queue.Enqueue(New RenameTask(OrphIFileByHash, path))
                    ElseIf _folder.DeleteAfterUpload AndAlso OrphIFileByHash IsNot Nothing AndAlso fileByFilename IsNot Nothing AndAlso OrphIFileByHash.RemoteID = fileByFilename.RemoteID Then
                        _queue.Enqueue(New DeleteLocalTask(OrphIFileByHash))
                    End If

                Next

                'delete db entries of files that don't exist anymore
                For Each f As ImportFile In _taskDAO.GetFiles(_folder)
                    ' Second pass: every stored file whose path is gone gets a DeleteTask.
                    If (Not My.Computer.FileSystem.FileExists(f.Path.GetPath())) Then
                        _queue.Enqueue(New DeleteTask(f, _folder.DeleteAfterUpload))
                    End If
                Next
            End SyncLock
        Catch ex As Exception
            ' Any exception ends the whole scan; tasks queued before it stay queued.
            Log.Error("importing all files failed", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Tries an exclusive read-write open; any failure, including a read-only or missing file,
    ''' counts as locked.
    ''' </summary>
    Protected Function IsFileLocked(Path As String) As Boolean
        Dim stream As FileStream = Nothing

        Try
            Dim file = New FileInfo(Path)
            stream = file.Open(FileMode.Open, FileAccess.ReadWrite, FileShare.None)
        Catch ex As Exception
            'file is not accessible
            Return True
        Finally
            If Not stream Is Nothing Then
                stream.Close()
            End If
        End Try

        Return False
    End Function


#Region "IDisposable Support"
    Private disposedValue As Boolean ' Dient zur Erkennung überflüssiger Aufrufe.

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If _watcher IsNot Nothing Then
                    ' Events are switched off before the watcher is disposed.
                    _watcher.EnableRaisingEvents = False
                    _watcher.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' Dieser Code wird von Visual Basic hinzugefügt, um das Dispose-Muster richtig zu implementieren.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ändern Sie diesen Code nicht. Fügen Sie oben in Dispose(disposing As Boolean) Bereinigungscode ein.
        Dispose(True)
    End Sub
#End Region
End Class
