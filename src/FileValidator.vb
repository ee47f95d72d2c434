' Checks File objects before they are added, updated or downloaded, logging an error and throwing
' the project's SystemException with an ErrorCode on the first rule that fails. validateForUpdate
' runs the add checks and then the ID checks. validateForDownload also ends with the ID checks. So
' an update needs an existing local file in the Clean state as well as server IDs.
Imports log4net

Public Class FileValidator

    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(FileValidator))

    Public Sub validateForDownload(ByRef file As File)
        If file Is Nothing Then
            Log.Error("file is null")
            Throw New SystemException(ErrorCode.InvalidParameters, "file must not be null")
        End If
        If String.IsNullOrEmpty(file.ClientFilePath.GetFilename) Then
            Log.Error("filename not set")
            Throw New SystemException(ErrorCode.InvalidParameters, "filename has to be set")
        End If
        If String.IsNullOrEmpty(file.ClientFilePath.GetDir) Then
            Log.Error("Directory not set")
            Throw New SystemException(ErrorCode.InvalidParameters, "Directory has to be set")
        End If
        ' Free space is read from the drive of the client path and wrapped as a byte size so it
        ' can be compared with file.Size. The drive is looked up before the ID check at the end
        ' runs.
        Dim FreeSpace As FileSize = New FileSize(My.Computer.FileSystem.GetDriveInfo(file.ClientFilePath.GetDrive).AvailableFreeSpace, FileSize.Format.B)
        If file.Size > FreeSpace Then
            Log.Error("Insufficient Disk Space")
            Throw New SystemException(ErrorCode.DiskFull, "Insufficient Disk Space")
        End If
        Me.validateID(file)
    End Sub

    Public Sub validateForUpdate(ByRef file As File)
        Me.validateForAdd(file)
        Me.validateID(file)
    End Sub

    Public Sub validateForAdd(ByRef file As File)
        If file Is Nothing Then
            Log.Error("file is null")
            Throw New SystemException(ErrorCode.InvalidParameters, "file must not be null")
        End If
        If String.IsNullOrEmpty(file.ClientFilePath.GetFilename) Then
            Log.Error("filename not set")
            Throw New SystemException(ErrorCode.InvalidParameters, "filename has to be set")
        End If
        If String.IsNullOrEmpty(file.ClientFilePath.GetDir) Then
            Log.Error("Directory not set")
            Throw New SystemException(ErrorCode.InvalidParameters, "Directory has to be set")
        End If
        ' The file must already exist on disk at the full client path, because uploads are started
        ' from that path.
        If Not My.Computer.FileSystem.FileExists(file.ClientFilePath.GetPath) Then
            Log.Error("file not found")
            Throw New SystemException(ErrorCode.FileNotFound, "file not found")
        End If
        If Not (file.FileState = FileState.Clean) Then
            Log.Error("invalid file state")
            Throw New SystemException(ErrorCode.InvalidParameters, "Invalid State")
        End If
    End Sub

    Public Sub validateID(ByRef file As File)
        If file Is Nothing Then
            Log.Error("file is null")
            Throw New SystemException(ErrorCode.InvalidParameters, "file must not be null")
        End If
        ' ProjectID and FileID must be positive, while FileVersion may be zero. For example,
        ' ProjectID 3 with FileID 0 fails with FileNotFound rather than InvalidParameters.
        If file.ProjectID <= 0 Or file.FileID <= 0 Or file.FileVersion < 0 Then
            Log.Error("file not found")
            Throw New SystemException(ErrorCode.FileNotFound, "file not found")
        End If
    End Sub

End Class
