' Runs uploads one at a time. Each public request validates the current user, wraps the work in an
' UploadTask, appends it to a queue and tries to start the queue head on the single Uploader. The
' head is the task in flight. The Uploader's events report progress against it. On completion,
' failure or cancellation, the handlers dequeue it, commit or clean up, and raise the matching
' event. Completed is raised once the uploader is idle and the queue is empty. setCurrentUser must
' be called first.
Imports log4net

Public Class UploadService
    Implements IUploadService

    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(UploadService))

    Private WithEvents _uploader As New Uploader
    Private _downloadFileDAO As IFileDAO
    Private _projectService As IProjectService
    Private _fileWebService As IFileWebService
    Private _fileValidator As FileValidator
    Private _userValidator As UserValidator
    ''' <summary>
    ''' Pending tasks in order. The head stays queued while it uploads so the handlers can read it.
    ''' It is removed only when it finishes, fails or is cancelled.
    ''' </summary>
    Private _taskQueue As Queue(Of UploadTask) = New Queue(Of UploadTask)
    Private _currentUser As User

    Public Event ProgressChanged As IUploadService.ProgressChangedEventHandler Implements IUploadService.ProgressChanged
    Public Event FileCompleted As IUploadService.FileCompletedEventHandler Implements IUploadService.FileCompleted
    Public Event Completed As IUploadService.CompletedEventHandler Implements IUploadService.Completed
    Public Event UploadFailed As IUploadService.UploadFailedEventHandler Implements IUploadService.UploadFailed

    Public Sub New(ByRef fileWebService As IFileWebService, ByRef downloadFileDAO As IFileDAO, ByRef projectService As IProjectService, ByRef userValidator As UserValidator, ByRef fileValidator As FileValidator)
        _fileWebService = fileWebService
        _downloadFileDAO = downloadFileDAO
        _projectService = projectService
        _userValidator = userValidator
        _fileValidator = fileValidator
    End Sub

    ''' <summary>
    ''' The web and project services get the same user, so they stay in step with the user tasks are
    ''' built with.
    ''' </summary>
    Public Sub setCurrentUser(ByRef user As User) Implements IUploadService.setCurrentUser
        Log.Info("setCurrentUser")
        _currentUser = user
        _fileWebService.setCurrentUser(user)
        _projectService.setCurrentUser(user)
    End Sub

    Public Sub uploadNewFileVersion(ByRef file As File, ByVal deleteLocal As Boolean) Implements IUploadService.uploadNewFileVersion
        Log.Info("uploadNewFileVersion:" + file.ToString)
        _userValidator.validateID(_currentUser)
        _fileValidator.validateForUpdate(file)
        _taskQueue.Enqueue(New UploadNewVersionTask(_fileWebService, _downloadFileDAO, _currentUser, file, deleteLocal))
        Me.ProcessNextTaskInQueue()
    End Sub

    Public Sub updateFile(ByRef file As File, ByVal deleteLocal As Boolean) Implements IUploadService.updateFile
        Log.Info("updateFile:" + file.ToString)
        _userValidator.validateID(_currentUser)
        _fileValidator.validateForUpdate(file)
        _taskQueue.Enqueue(New UpdateDocumentTask(_fileWebService, _downloadFileDAO, _currentUser, file, deleteLocal))
        Me.ProcessNextTaskInQueue()
    End Sub

    Public Sub uploadNewFile(ByRef file As File, ByVal deleteLocal As Boolean) Implements IUploadService.uploadNewFile
        Log.Info("uploadNewFile:" + file.ToString)
        _userValidator.validateID(_currentUser)
        _fileValidator.validateForAdd(file)
        Try
            ' A DestinationTreeID of -1 means no target folder was chosen, so one is resolved from
            ' the virtual path and any missing server folders are created. Validation runs outside
            ' the Try, so its exceptions reach the caller unwrapped.
            If file.DestinationTreeID = -1 Then
                file.DestinationTreeID = Me.GetFolderID(file)
            End If
            _taskQueue.Enqueue(New UploadNewDocumentTask(_fileWebService, _currentUser, file, deleteLocal))
            Me.ProcessNextTaskInQueue()
        Catch ex As Exception
            Throw SystemException.Wrap(ex)
        End Try
    End Sub

    Public Sub addDefectsImage(defectID As Integer, ByRef file As File) Implements IUploadService.addDefectsImage
        Log.Info("addDefectsImage:" + CStr(defectID))
        _userValidator.validateID(_currentUser)
        ' No file validation happens here; the file goes into the task as given.
        _taskQueue.Enqueue(New UploadDefectsImageTask(_fileWebService, _currentUser, file, defectID))
        Me.ProcessNextTaskInQueue()
    End Sub

    Public Sub Uploader_UploadProgressChanged(progressPercentage As Integer) Handles _uploader.UploadProgressChanged
        If Not (_taskQueue.Count = 0) Then
            Dim task As UploadTask = _taskQueue.Peek
            RaiseEvent ProgressChanged(progressPercentage, task.File)
        End If
    End Sub

    Public Sub Uploader_UploadCancelled() Handles _uploader.UploadCancelled
        If Not (_taskQueue.Count = 0) Then
            ' Cancelling drops the head and every pending task. The queue is not restarted, so
            ' Completed is not raised afterwards.
            Dim task As UploadTask = _taskQueue.Dequeue
            Log.Error("upload cancelled " + task.File.ToString())
            _taskQueue.Clear()
            _fileWebService.removeFileFromFileSystem(task.UploadDestination.GetPath)
            RaiseEvent UploadFailed(task.File, ErrorCode.ArbitraryError)
        End If
    End Sub

    Public Sub Uploader_UploadFailed(ex As Exception) Handles _uploader.UploadFailed
        If Not (_taskQueue.Count = 0) Then
            Dim task As UploadTask = _taskQueue.Dequeue
            Log.Error("upload failed " + task.File.ToString)
            _fileWebService.removeFileFromFileSystem(task.UploadDestination.GetPath)
            ' A SystemException passes on its ErrorCode, and any other exception becomes
            ' ArbitraryError. The next queued task is then started.
            RaiseEvent UploadFailed(task.File, If(TypeOf ex Is SystemException, CType(ex, SystemException).ErrorCode, ErrorCode.ArbitraryError))
            Me.ProcessNextTaskInQueue()
        End If
    End Sub

    Public Sub Uploader_UploadCompleted() Handles _uploader.UploadCompleted
        If Not (_taskQueue.Count = 0) Then
            Dim task As UploadTask = _taskQueue.Dequeue
            Log.Info("uploadCompleted " + task.File.ToString)
            Try
                ' The upload only counts once Commit succeeds. If Commit throws, the destination
                ' is removed and UploadFailed replaces FileCompleted. Either way the next task
                ' starts.
                task.Commit()
                RaiseEvent FileCompleted(task.File)
            Catch ex As Exception
                Me._fileWebService.removeFileFromFileSystem(task.UploadDestination.GetPath)
                RaiseEvent UploadFailed(task.File, If(TypeOf ex Is SystemException, CType(ex, SystemException).ErrorCode, ErrorCode.ArbitraryError))
            End Try
            Me.ProcessNextTaskInQueue()
        End If
    End Sub

    Private Sub ProcessNextTaskInQueue()
        Log.Info("ProcessNextTaskInQueue")
        ' IsUploading is false only when the uploader is idle and the queue is empty, which ends
        ' the run. If it is true while the uploader is idle, the queue cannot be empty, so Peek is
        ' safe.
        If Not Me.IsUploading() Then
            RaiseEvent Completed()
        ElseIf Not _uploader.IsBusy() Then
            Dim task As UploadTask = _taskQueue.Peek
            _uploader.UploadFileAsync(task.getUploadUrl, task.File.ClientFilePath)
        End If
    End Sub

    Public Sub cancelUpload() Implements IUploadService.cancelUpload
        Log.Info("cancelUpload")
        If Me.IsUploading Then
            _uploader.Cancel()
        End If
    End Sub

    Public Function IsUploading() As Boolean Implements IUploadService.IsUploading
        Log.Info("IsUploading")
        Return _uploader.IsBusy Or Not (_taskQueue.Count = 0)
    End Function

    Private Function GetFolderID(ByRef file As File) As Integer
        Log.Info("GetFolderID: " + file.ToString)
        ' Example: \Proj\Docs\Specs gives [Proj, Docs, Specs] once empty parts are removed. Index
        ' 0 is skipped, so Proj stands for the project root. Docs, then Specs, is matched by exact
        ' name among the current node's children. The first missing name is passed, with every
        ' later name, to CreateFolders. Otherwise the deepest node's ID is returned, or the root
        ' ID when there are fewer than two segments.
        Dim folders As List(Of String) = CType(file.VirtualFilePath.GetDir.Split("\"c), String()).ToList
        folders.RemoveAll(Function(x As String) String.IsNullOrEmpty(x))
        Dim root As DirTreeNode = _projectService.getProject(file.ProjectID).DirRootNode
        For i As Integer = 1 To folders.Count - 1
            Dim parent As DirTreeNode = root.Children.ToList.Find(Function(x As DirTreeNode) x.Text.Equals(folders.ElementAt(i)))
            If parent Is Nothing Then
                Return Me.CreateFolders(file, root, folders.GetRange(i, (folders.Count - i)))
            Else
                root = parent
            End If
        Next
        Return root.ID
    End Function

    Private Function CreateFolders(ByRef file As File, ByRef root As DirTreeNode, ByRef folders As List(Of String)) As Integer
        Log.Info("CreateFolders: " + file.ToString)
        ' Each folder is created under the ID returned for the previous one. For example, root 7
        ' with [A, B] creates A under 7, then B under A's new ID, and B's ID is returned.
        Dim parentID As Integer = root.ID
        For Each folder As String In folders
            parentID = _fileWebService.createFolder(file.ProjectID, parentID, folder)
        Next
        Return parentID
    End Function

End Class
