Imports log4net
Imports System.ComponentModel
Imports System.IO

Public Class Uploader
    ' Logging
    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(Uploader))

    Public Event UploadCompleted()
    Public Event UploadCancelled()
    Public Event UploadFailed(e As Exception)
    Public Event UploadProgressChanged(ProgressPercentage As Integer)

    Private destination As Uri
    Private filePath As FilePath
    Private worker As BackgroundWorker

    ''' <summary>
    ''' Initializes a new upload worker. Handles file upload in the background without freezing the UI
    ''' </summary>
    Public Sub New()
        ' backgroundworker setup
        worker = New BackgroundWorker()
        worker.WorkerReportsProgress = True
        worker.WorkerSupportsCancellation = True
        AddHandler worker.ProgressChanged, AddressOf Worker_ProgressChanged
        AddHandler worker.RunWorkerCompleted, AddressOf Worker_RunWorkerCompleted
        AddHandler worker.DoWork, AddressOf Worker_DoWork
    End Sub

    ''' <summary>
    ''' Returns whether or not the uploader is currently busy
    ''' </summary>
    Public Function IsBusy() As Boolean
        Return worker IsNot Nothing AndAlso worker.IsBusy
    End Function

    ''' <summary>
    ''' Uploads a file
    ''' </summary>
    ''' <param name="destination">URL to upload the file to</param>
    ''' <param name="filePath">Path to the file to upload</param>
    Public Sub UploadFileAsync(destination As Uri, filePath As FilePath)
        Me.destination = destination
        Me.filePath = filePath
        ' RunWorkerAsync throws InvalidOperationException while an upload is running; check IsBusy
        ' first.
        worker.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Cancels any upload in progress
    ''' </summary>
    Public Sub Cancel()
        worker.CancelAsync()
    End Sub

    ''' <summary>
    ''' Reports progress when the background worker reports progress
    ''' </summary>
    Private Sub Worker_ProgressChanged(sender As Object, e As ProgressChangedEventArgs)
        RaiseEvent UploadProgressChanged(e.ProgressPercentage)
    End Sub

    ''' <summary>
    ''' Handles whatever needs to be done when the background worker has completed doing all long-term calculations
    ''' </summary>
    Private Sub Worker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        ' Cancelled is checked first so a cancelled run never raises UploadFailed.
        If e.Cancelled Then
            Log.Debug("upload cancelled")
            RaiseEvent UploadCancelled()
        ElseIf e.Error IsNot Nothing Then
            Log.Error("upload faled", e.Error)
            RaiseEvent UploadFailed(e.Error)
        Else
            Log.Debug("upload completed")
            RaiseEvent UploadCompleted()
        End If
    End Sub

    ''' <summary>
    ''' Uploads the file. Run in the background by the worker
    ''' </summary>
    Private Sub Worker_DoWork(sender As Object, e As DoWorkEventArgs)
        Log.Info("UploadFile: " & filePath.GetPath())

        Try
            Using stream As New FileStream(filePath.GetPath(), FileMode.Open, FileAccess.Read)
                ' generate delimiter
                Dim boundary As String = "----------" & DateTime.Now.Ticks.ToString("x")

                Dim bytes1() As Byte = System.Text.Encoding.ASCII.GetBytes(vbCrLf & "--" & boundary & vbCrLf)
                Dim bytes3() As Byte = System.Text.Encoding.ASCII.GetBytes(vbCrLf & "--" & boundary & "--" & vbCrLf)

                ' header that refers to file content boundary
                Dim headerTemplate As String = "Content-Disposition: form-data; name=""{0}""; filename=""{1}""" & vbCrLf & "Content-Type: {2}" & vbCrLf & vbCrLf
                Dim bytes2() As Byte = System.Text.Encoding.UTF8.GetBytes(String.Format(headerTemplate, "file", filePath.GetFilename(), "application/octet-stream"))

                ' prepare web request
                Dim request As Net.HttpWebRequest = Net.WebRequest.Create(destination)
                request.ContentType = "multipart/form-data; boundary=" & boundary
                request.Method = "POST"
                request.KeepAlive = False
                ' Without write buffering the body streams straight to the socket, so
                ' ContentLength must be set before GetRequestStream.
                request.AllowWriteStreamBuffering = False
                ' No time limit. Cancel is only checked between chunks, so a stalled server keeps
                ' the worker busy.
                request.Timeout = Threading.Timeout.Infinite
                ' HTTP/1.0 with KeepAlive off gives each upload its own connection.
                request.ProtocolVersion = Net.HttpVersion.Version10
                ' The delimiter line goes before the header and the closing delimiter, two bytes
                ' longer, after the file. For example, a 150-byte header, a 10000-byte file and a
                ' 36-byte delimiter give 150 + 10000 + 36 + 38 = 10224.
                request.ContentLength = bytes2.Length + stream.Length + bytes1.Length + bytes3.Length

                ' dump your file content here
                Using requestStream As IO.Stream = request.GetRequestStream()
                    requestStream.Write(bytes1, 0, bytes1.Length)
                    requestStream.Write(bytes2, 0, bytes2.Length)

                    ' VB upper bounds are inclusive, so this holds Min(4096, length) + 1 bytes. An
                    ' empty file skips the loop, so the division below never sees zero.
                    Dim buffer(0 To CInt(Math.Min(4096, stream.Length))) As Byte
                    Dim bytesRead As Integer = stream.Read(buffer, 0, buffer.Length)
                    Dim totalbytesRead As Integer = 0
                    ' A nonzero count is True; the loop ends when Read returns 0.
                    While bytesRead
                        requestStream.Write(buffer, 0, bytesRead)
                        ' Floating division rounded to Integer, e.g. 2048 of 8192 is 25. The total
                        ' is added after reporting, so the first report is 0. ProgressChanged runs
                        ' on the thread that started the worker.
                        worker.ReportProgress(totalbytesRead / stream.Length * 100)

                        ' do we need to cancel the file upload
                        If (worker.CancellationPending) Then
                            requestStream.Flush() ' release the data
                            ' Marks the run as cancelled. The closing delimiter and the response
                            ' are skipped.
                            e.Cancel = True
                            Return
                        Else
                            ' continue reading
                            bytesRead = stream.Read(buffer, 0, buffer.Length)
                            totalbytesRead += bytesRead
                        End If

                    End While

                    ' get request response
                    requestStream.Write(bytes3, 0, bytes3.Length)
                    ' GetResponse throws WebException on error status codes, which then reach
                    ' UploadFailed.
                    Using response As Net.HttpWebResponse = request.GetResponse
                        Log.Debug("response Status Code: " & response.StatusCode.ToString())
                    End Using
                End Using
            End Using

        ' Rethrow any exception unless we cancelled ourselves
        Catch ex As Exception
            ' Once e.Cancel is set, exceptions are swallowed so the outcome stays Cancelled.
            If e.Cancel = False Then
                Throw ex
            End If
        End Try
    End Sub

End Class
