''' <summary>
''' A document version, on the server and as a local copy. Equality stays by reference: new files
''' all have FileID 0 until they are uploaded.
''' </summary>
Public Class File
    ''' <summary>
    ''' The server's view of the local copy. Ok must stay 0: new files start Ok, and the code
    ''' compares the state with 0.
    ''' </summary>
    Public Enum RemoteFileState
        Ok = 0
        NewerVersionAvailable = 1
        VersionDeleted = 2
        Edited = 3
        Locked = 4
    End Enum

    Public Property FileID As Integer
    Public Property ProjectID As Integer
    Public Property FileVersion As Integer
    ''' <summary>-1 means no target folder yet.</summary>
    Public Property DestinationTreeID As Integer = -1
    Public Property DisplayName As String
    Public Property Description As String
    Public Property Info1 As String
    Public Property Info2 As String
    Public Property Info3 As String
    Public Property Info4 As String
    Public Property Size As New FileSize()
    Public Property CreateDate As Date
    Public Property InsertDate As Date
    Public Property ClientFilePath As New FilePath()
    Public Property ServerFilePath As New FilePath()
    Public Property VirtualFilePath As New FilePath()
    Public Property FileState As RemoteFileState
    Public Property Edited As Boolean
    Public Property Permissions As New Permissions()
    Public Property Notifications As New Notifications()

    Public Overrides Function ToString() As String
        Return DisplayName & " (" & FileID & ", project " & ProjectID & ", version " & FileVersion & ", " & If(ClientFilePath Is Nothing, "", ClientFilePath.GetPath()) & ")"
    End Function
End Class
