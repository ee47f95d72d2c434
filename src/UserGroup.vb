''' <summary>
''' Plain data holder for a user group: an ID, a name, a fixed-permissions flag and a list of
''' integers for its users, each exposed as a read-write property over a private field.
''' </summary>
Public Class UserGroup
    Private _ID As Integer
    Private _Name As String
    Private _FixedPermissions As Boolean
    Private _Users As List(Of Integer)

    ''' <summary>
    ''' Users starts as an empty list, so callers can add to it at once; the setter can still
    ''' replace it with Nothing.
    ''' </summary>
    Public Sub New()
        Me.Users = New List(Of Integer)
    End Sub

    Public Property ID As Integer
        Get
            Return _ID
        End Get
        Set(v As Integer)
            _ID = v
        End Set
    End Property

    Public Property Name As String
        Get
            Return _Name
        End Get
        Set(v As String)
            _Name = v
        End Set
    End Property

    Public Property FixedPermissions As Boolean
        Get
            Return _FixedPermissions
        End Get
        Set(v As Boolean)
            _FixedPermissions = v
        End Set
    End Property

    Public Property Users As List(Of Integer)
        Get
            Return _Users
        End Get
        Set(v As List(Of Integer))
            _Users = v
        End Set
    End Property


End Class
