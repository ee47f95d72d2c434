''' <summary>
''' Download handling tied to a user through setCurrentUser: files are listed, synced, downloaded,
''' removed or cancelled, with per-file ProgressChanged percentages and Completed events.
''' </summary>
Public Interface IDownloadService
    Event DownloadDataSourceChanged()
    Event ProgressChanged(ByVal percentage As Integer, ByRef file As File)
    Event Completed(ByRef file As File)
    Sub DataSourceChanged()
    Sub setCurrentUser(ByRef user As User)
    Function getAllDownloads() As List(Of File)
    Sub SyncDownloads()
    Sub removeFile(ByRef file As File)
    Sub downloadFile(ByRef file As File)
    Sub cancelDownload()
End Interface
