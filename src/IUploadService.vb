''' <summary>
''' Uploads of new files, new file versions, file updates and defect images. Progress is reported
''' per file through ProgressChanged, FileCompleted and UploadFailed with an ErrorCode, plus a
''' Completed event; IsUploading tells whether an upload is running.
''' </summary>
Public Interface IUploadService
    Event ProgressChanged(value As Integer, ByRef file As File)
    Event FileCompleted(ByRef file As File)
    Event Completed()
    Event UploadFailed(ByRef file As File, e As ErrorCode)
    Sub setCurrentUser(ByRef user As User)
    Sub uploadNewFileVersion(ByRef file As File, ByVal deleteLocal As Boolean)
    Sub updateFile(ByRef file As File, ByVal deleteLocal As Boolean)
    Sub uploadNewFile(ByRef file As File, ByVal deleteLocal As Boolean)
    Sub addDefectsImage(defectID As Integer, ByRef file As File)
    Sub cancelUpload()
    Function IsUploading() As Boolean
End Interface
