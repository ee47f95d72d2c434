''' <summary>
''' file posted for upload, also used as task
''' </summary>
Public Class ImportFile
    ''' <summary>
    ''' Starts at -1; the two-argument constructor leaves it there, while the full constructor sets
    ''' it.
    ''' </summary>
    Private _ID As Integer = -1
    Private _Path As FilePath
    Private _Folder As ImportFolder
    ''' <summary>
    ''' Folder sync compares this stored hash with the file's current MD5 hash and queues an update
    ''' when they differ.
    ''' </summary>
    Private _Hash As String
    ''' <summary>
    ''' Folder sync queues a local delete when the records found by name and by hash share this
    ''' value and the folder deletes after upload.
    ''' </summary>
    Private _RemoteID As Integer
    Private _RemoteVersion As Integer

    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(value As Integer)
            _ID = value
        End Set
    End Property
    Public Property Path() As FilePath
        Get
            Return _Path
        End Get
        Set(value As FilePath)
            _Path = value
        End Set
    End Property
    Public Property Folder() As ImportFolder
        Get
            Return _Folder
        End Get
        Set(value As ImportFolder)
            _Folder = value
        End Set
    End Property
    Public Property Hash() As String
        Get
            Return _Hash
        End Get
        Set(value As String)
            _Hash = value
        End Set
    End Property
    Public Property RemoteID() As Integer
        Get
            Return _RemoteID
        End Get
        Set(value As Integer)
            _RemoteID = value
        End Set
    End Property
    Public Property RemoteVersion() As Integer
        Get
            Return _RemoteVersion
        End Get
        Set(value As Integer)
            _RemoteVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Sets only the folder and the path, leaving Hash as Nothing and both remote numbers at 0.
    ''' </summary>
    Public Sub New(Folder As ImportFolder, Path As FilePath)
        Me.Folder = Folder
        Me.Path = Path
    End Sub

    Public Sub New(id As Integer, path As FilePath, folder As ImportFolder, hash As String, remoteID As Integer, remoteVersion As Integer)
        Me.ID = id
        Me.Path = path
        Me.Folder = folder
        Me.Hash = hash
        Me.RemoteID = remoteID
        Me.RemoteVersion = remoteVersion
    End Sub

    Public Overrides Function ToString() As String
        ' Needs Path to be set, since GetPath is called on it.
        Return "{ID=" & ID & ", File=" & Path.GetPath() & "}"
    End Function
End Class
