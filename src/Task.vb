Imports log4net

''' <summary>
''' One step of an import, run by ImportTaskQueue on its worker thread, one task at a time per
''' queue. Run returns False to be queued again after Delay; it catches its own exceptions, since
''' one thrown out of the worker would drop the task.
''' </summary>
Public MustInherit Class Task
    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(Task))

    ''' <summary>
    ''' How long Run waits for its own upload: a cancel in UploadService drops every queued upload
    ''' without an event for the others.
    ''' </summary>
    Public Shared Property UploadTimeout As TimeSpan = TimeSpan.FromMinutes(30)

    Protected _ifile As ImportFile

    ''' <summary>
    ''' Milliseconds the queue waits before a failed task goes to its tail again.
    ''' </summary>
    Public Property Delay As Integer = 10000

    Public Sub New(ifile As ImportFile)
        _ifile = ifile
    End Sub

    Public Function Run(uploadService As IUploadService, settingsService As ISettingsService, fileWebService As IFileWebService, fileshareWebService As IFileshareWebService, taskDAO As IImportFileDAO) As Boolean
        Try
            Return RunImpl(uploadService, settingsService, fileWebService, fileshareWebService, taskDAO)
        Catch ex As Exception
            Log.Error("task failed, retried after " & Delay & " ms: " & ToString(), ex)
            Return False
        End Try
    End Function

    Protected MustOverride Function RunImpl(uploadService As IUploadService, settingsService As ISettingsService, fileWebService As IFileWebService, fileshareWebService As IFileshareWebService, taskDAO As IImportFileDAO) As Boolean

    Public Overrides Function ToString() As String
        Return [GetType]().Name & " " & _ifile.ToString()
    End Function

    ''' <summary>
    ''' The stored row of the file: the ImportFile itself when it came from the DAO, else the row
    ''' of its path, or Nothing. Files built from watcher events carry ID -1.
    ''' </summary>
    Protected Function StoredFile(taskDAO As IImportFileDAO) As ImportFile
        Return If(_ifile.ID < 0, taskDAO.GetFile(_ifile.Folder, _ifile.Path), _ifile)
    End Function

    ''' <summary>
    ''' A file another process holds open, or a missing one, counts as locked.
    ''' </summary>
    Protected Shared Function IsLocked(path As FilePath) As Boolean
        Try
            Using stream As New System.IO.FileStream(path.GetPath(), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
            End Using
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

    Protected Shared Function LocalSize(path As FilePath) As FileSize
        Return New FileSize(New System.IO.FileInfo(path.GetPath()).Length, FileSize.Format.B)
    End Function

    ''' <summary>
    ''' Runs start (a call on uploadService for file) on the UI thread, then waits until
    ''' UploadService reports this very File instance completed or failed, or UploadTimeout ends.
    ''' True when it completed.
    ''' </summary>
    Protected Function Upload(uploadService As IUploadService, file As File, start As Action) As Boolean
        Dim ended As New System.Threading.ManualResetEvent(False)
        Dim completed = False
        Dim onCompleted As IUploadService.FileCompletedEventHandler =
            Sub(ByRef f As File)
                If f Is file Then
                    completed = True
                    ended.Set()
                End If
            End Sub
        Dim onFailed As IUploadService.UploadFailedEventHandler =
            Sub(ByRef f As File, e As ErrorCode)
                If f Is file Then
                    Log.Error("upload failed (" & e.ToString() & "): " & ToString())
                    ended.Set()
                End If
            End Sub
        AddHandler uploadService.FileCompleted, onCompleted
        AddHandler uploadService.UploadFailed, onFailed
        Try
            OnUIThread(start)
            Return ended.WaitOne(UploadTimeout) AndAlso completed
        Finally
            RemoveHandler uploadService.FileCompleted, onCompleted
            RemoveHandler uploadService.UploadFailed, onFailed
        End Try
    End Function

    ''' <summary>
    ''' UploadService is not thread-safe and open dialogs handle its events, so calls go through
    ''' the WPF dispatcher when there is an application. Without one (the tests, where Mono has no
    ''' WPF) they run on this thread. An exception of the call is thrown here, not on the UI thread.
    ''' </summary>
    Private Shared Sub OnUIThread(action As Action)
        Dim failure As Exception = Nothing
        Dim guarded As Action = Sub()
                                    Try
                                        action()
                                    Catch ex As Exception
                                        failure = ex
                                    End Try
                                End Sub
        Dim dispatcher As Object = Nothing
        Try
            dispatcher = CurrentDispatcher()
        Catch ex As Exception
            ' PresentationFramework cannot be loaded: no WPF here.
        End Try
        If dispatcher Is Nothing Then
            guarded()
        Else
            InvokeOn(dispatcher, guarded)
        End If
        If failure IsNot Nothing Then
            Throw failure
        End If
    End Sub

    ''' <summary>
    ''' Kept apart, so only these two methods need WPF when they are compiled.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining)>
    Private Shared Function CurrentDispatcher() As Object
        Return If(Application.Current Is Nothing, Nothing, Application.Current.Dispatcher)
    End Function

    <MethodImpl(MethodImplOptions.NoInlining)>
    Private Shared Sub InvokeOn(dispatcher As Object, action As Action)
        CType(dispatcher, System.Windows.Threading.Dispatcher).Invoke(action)
    End Sub
End Class
