' Progress window for a download: callers push percentages into its bar through setProgress, and
' any close, whether by the cancel button or the window frame, asks the download service to cancel
' and sets Cancelled.
Imports System.ComponentModel
Imports System.Threading
Imports System.Windows

''' <summary>
''' Interaktionslogik für ProgressDialog.xaml
''' </summary>
Public Class ProgressDialog
    Inherits Window

    Public Shared Mutex As New Mutex()
    Public Property Cancelled As Boolean = False
    Private _downloadService As IDownloadService

    Public Sub New(windowTitle As String, ByRef downloadService As IDownloadService)
        InitializeComponent()
        _downloadService = downloadService
        ProgressBar.Value = 0
        Me.Title = windowTitle
    End Sub

    Public Sub setProgress(percentage As Integer)
        ProgressBar.Value = percentage
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As RoutedEventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also runs when code closes the window after a successful download.
    ''' </summary>
    Private Sub Window_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        _downloadService.cancelDownload()
        Cancelled = True
    End Sub
End Class
