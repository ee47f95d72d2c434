' Runs queued tasks in arrival order, one at a time, on a BackgroundWorker. Enqueue adds a task
' under the lock and starts the worker if it is idle. Each worker run dequeues and runs exactly
' one task, and on completion Done starts another run while tasks remain. A task whose Run returns
' False is enqueued again at the back after its own delay.
Imports System
Imports System.Collections.Generic
Imports log4net
Imports System.ComponentModel
Imports System.Threading

''' <summary>
''' Queues tasks and processes them on background thread one by one
''' </summary>
Public Class ImportTaskQueue
    Private ReadOnly Log As ILog =
            LogManager.GetLogger(GetType(ImportTaskQueue))

    Private _uploadService As IUploadService
    Private _settingsService As ISettingsService
    Private _fileWebService As IFileWebService
    Private _fileshareWebService As IFileshareWebService
    Private _taskDAO As IImportFileDAO
    Private _queue As New Queue(Of Task)()
    Private _worker As BackgroundWorker
    Private CurrentTask As Task
    Private SyncLockObject As Object = New Object

    Public Sub New(UploadService As IUploadService, SettingsService As ISettingsService, FileWebService As IFileWebService, FileshareWebService As IFileshareWebService, TaskDAO As IImportFileDAO)
        _uploadService = UploadService
        _settingsService = SettingsService
        _fileWebService = FileWebService
        _fileshareWebService = FileshareWebService
        _taskDAO = TaskDAO

        _worker = New BackgroundWorker()
        AddHandler _worker.RunWorkerCompleted, Sub()
                                                   Done()
                                               End Sub
        AddHandler _worker.DoWork, Sub()
                                       ProcessTask()
                                   End Sub
    End Sub

    ''' <summary>
    ''' Folder sync skips its scan while this is above zero.
    ''' </summary>
    Public Function Count() As Integer
        Dim result As Integer
        SyncLock (SyncLockObject)
            result = _queue.Count
        End SyncLock
        Return result
    End Function

    Public Sub Enqueue(Task As Task)
        SyncLock (SyncLockObject)
            Log.Info("Enqueue Task " & Task.ToString())

            _queue.Enqueue(Task)
            ' A busy worker is not restarted; Done picks up whatever was added in the meantime.
            If (Not _worker.IsBusy) Then
                _worker.RunWorkerAsync()
            End If
        End SyncLock
    End Sub

    Private Sub Done()
        SyncLock (SyncLockObject)
            If (_queue.Count <> 0) Then
                If (Not _worker.IsBusy) Then
                    _worker.RunWorkerAsync()
                End If
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Being an Async Sub, it returns to the worker at the first Await, so the worker completes and
    ''' later tasks proceed while a failed task waits.
    ''' </summary>
    Private Async Sub ProcessTask()
        Dim task As Task
        SyncLock (SyncLockObject)
            task = _queue.Dequeue()
        End SyncLock
        Dim success As Boolean = task.Run(_uploadService, _settingsService, _fileWebService, _fileshareWebService, _taskDAO)
        If Not success Then
            'reschedule if not succeeded
            Await RescheduleTask(task)
        End If
    End Sub

    Private Async Function RescheduleTask(Task As Task) As System.Threading.Tasks.Task
        ' After the wait the task goes through Enqueue, which starts the worker again if it has
        ' gone idle.
        Await System.Threading.Tasks.Task.Delay(Task.Delay)
        Enqueue(Task)
    End Function

End Class
