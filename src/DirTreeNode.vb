''' <summary>
''' Holds one node of a directory tree with its ID, name, write and create-folder flags, parent link
''' and children. AddChild(node, parentID) and GetChild(id) both search the subtree depth first,
''' checking the node itself before its children in collection order, so with duplicate IDs the
''' first match wins. getPath walks the parent links up to the root. Every setter, including
''' SetParent and AddChild, raises PropertyChanged with Nothing, which tells bindings that all
''' properties may have changed.
''' </summary>
Public Class DirTreeNode
    Implements INotifyPropertyChanged

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private _id As Integer
    Private _text As String
    Private _writable As Boolean
    Private _createFolderPermission As Boolean
    Private _parent As DirTreeNode
    ''' <summary>
    ''' Declared without a type, so this field is Object holding the collection; AddChild calls Add
    ''' late-bound through it.
    ''' </summary>
    Private _children = New ObservableCollection(Of DirTreeNode)

    Public Sub New()
        _id = 0
        _writable = False
    End Sub

    Public Sub New(ByVal text As String)
        _text = text
    End Sub

    Public Sub New(ByVal id As Integer, ByVal text As String, ByVal writeable As Boolean)
        _id = id
        _text = text
        _writable = writeable
    End Sub

    Public Property ID As Integer
        Get
            Return _id
        End Get
        Set(value As Integer)
            _id = value
            NotifyPropertyChanged(Nothing)
        End Set
    End Property
    Public Property Text As String
        Get
            Return _text
        End Get
        Set(value As String)
            _text = value
            NotifyPropertyChanged(Nothing)
        End Set
    End Property
    Public Property Writeable As Boolean
        Get
            Return _writable
        End Get
        Set(value As Boolean)
            _writable = value
            NotifyPropertyChanged(Nothing)
        End Set
    End Property
    Public Property CreateFolder As Boolean
        Get
            Return _createFolderPermission
        End Get
        Set(value As Boolean)
            _createFolderPermission = value
            NotifyPropertyChanged(Nothing)
        End Set
    End Property

    Public Sub SetParent(ByRef parent As DirTreeNode)
        _parent = parent
        NotifyPropertyChanged(Nothing)
    End Sub

    Public Function Parent() As DirTreeNode
        Return _parent
    End Function

    Public Sub AddChild(ByRef child As DirTreeNode)
        ' The child's parent is set before it is added, so its getPath is already right when the
        ' collection announces it.
        child.SetParent(Me)
        CType(_children, Object).Add(child)
        NotifyPropertyChanged(Nothing)
    End Sub

    ''' <summary>
    ''' The root yields "\" and its own Text is left out; under it, nodes A and then B give "\A\B\".
    ''' </summary>
    Public Function getPath() As String
        If _parent Is Nothing Then
            Return "\"
        Else
            Return _parent.getPath + _text + "\"
        End If
    End Function

    Public Function AddChild(ByRef node As DirTreeNode, parentID As Integer) As Boolean
        ' A root built with New() or New(text) has ID 0, so parentID 0 attaches the node directly
        ' to it.
        If parentID = _id Then
            AddChild(node)
            Return True
        Else
            For Each child As DirTreeNode In _children
                If child.AddChild(node, parentID) Then
                    Return True
                End If
            Next
            ' False means no node in this subtree has the ID, and the node stays unattached.
            Return False
        End If
    End Function

    Public Function GetChild(id As Integer) As DirTreeNode
        If id = _id Then
            Return Me
        Else
            For Each child As DirTreeNode In _children
                Dim res = child.GetChild(id)
                If res IsNot Nothing Then
                    Return res
                End If
            Next
            Return Nothing
        End If
    End Function

    Public ReadOnly Property Children() As ObservableCollection(Of DirTreeNode)
        Get
            Return _children
        End Get
    End Property

    Private Sub NotifyPropertyChanged(<CallerMemberName> Optional ByVal propertyName As String = Nothing)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

End Class
