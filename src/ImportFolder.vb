''' <summary>
''' folder for import
''' </summary>
Public Class ImportFolder
    Private _ID As Integer
    Private _User As User
    ''' <summary>
    ''' The watcher does not start when this directory is missing, and sync lists only the files
    ''' directly inside it.
    ''' </summary>
    Private _LocalPath As String
    Private _ProjectID As Integer
    Private _TreeID As Integer
    ''' <summary>
    ''' When true, each created file gets a local delete task queued right after its create task,
    ''' and the flag is passed on to every delete task.
    ''' </summary>
    Private _DeleteAfterUpload As Boolean
    ''' <summary>
    ''' Defaults to -1; only the seven-argument constructor sets it.
    ''' </summary>
    Private _PackageID As Integer = -1

    ''' <summary>
    ''' id in importdatabase
    ''' </summary>
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(value As Integer)
            _ID = value
        End Set
    End Property
    Public Property User() As User
        Get
            Return _User
        End Get
        Set(value As User)
            _User = value
        End Set
    End Property
    Public Property LocalPath() As String
        Get
            Return _LocalPath
        End Get
        Set(value As String)
            _LocalPath = value
        End Set
    End Property
    Public Property ProjectID() As Integer
        Get
            Return _ProjectID
        End Get
        Set(value As Integer)
            _ProjectID = value
        End Set
    End Property
    Public Property TreeID() As Integer
        Get
            Return _TreeID
        End Get
        Set(value As Integer)
            _TreeID = value
        End Set
    End Property
    Public Property DeleteAfterUpload() As Boolean
        Get
            Return _DeleteAfterUpload
        End Get
        Set(value As Boolean)
            _DeleteAfterUpload = value
        End Set
    End Property
    Public Property PackageID() As Integer
        Get
            Return _PackageID
        End Get
        Set(value As Integer)
            _PackageID = value
        End Set
    End Property

    ''' <summary>
    ''' Sets every field except PackageID.
    ''' </summary>
    Public Sub New(ByVal iD As Integer, ByVal user As User, ByVal localPath As String, ByVal projectID As Integer, ByVal treeID As Integer, ByVal deleteAfterUpload As Boolean)
        MyBase.New()
        Me.ID = iD
        Me.User = user
        Me.LocalPath = localPath
        Me.ProjectID = projectID
        Me.TreeID = treeID
        Me.DeleteAfterUpload = deleteAfterUpload
    End Sub

    ''' <summary>
    ''' Same as the six-argument constructor, plus the package id.
    ''' </summary>
    Public Sub New(ByVal iD As Integer, ByVal user As User, ByVal localPath As String, ByVal projectID As Integer, ByVal treeID As Integer, ByVal deleteAfterUpload As Boolean, PackageID As Integer)
        MyBase.New()
        Me.ID = iD
        Me.User = user
        Me.LocalPath = localPath
        Me.ProjectID = projectID
        Me.TreeID = treeID
        Me.DeleteAfterUpload = deleteAfterUpload
        ' Me is what makes this write the property; the bare name is the parameter, since Visual
        ' Basic names ignore case.
        Me.PackageID = PackageID
    End Sub

End Class
