''' <summary>
''' A node of the local file tree (FileSystemExplorerWidget). Items may hold a Nothing placeholder,
''' which shows the expander before a folder has been read.
''' </summary>
Public Class ExplorerTreeItem
    Implements INotifyPropertyChanged

    Protected _selectionHandler As TreeViewItemSelectedHandler(Of ExplorerTreeItem)
    Private _isExpanded As Boolean
    Private _isSelected As Boolean

    ''' <summary>
    ''' Raised each time IsExpanded becomes True.
    ''' </summary>
    Public Event Expanded As EventHandler

    Public Sub New(path As String, ByRef selectionHandler As TreeViewItemSelectedHandler(Of ExplorerTreeItem))
        Me.Path = path
        _selectionHandler = selectionHandler
    End Sub

    Public Sub New(path As String, name As String, ByRef selectionHandler As TreeViewItemSelectedHandler(Of ExplorerTreeItem))
        Me.New(path, selectionHandler)
        Me.Name = name
    End Sub

    Public ReadOnly Property Path As String
    Public Property Name As String
    Public Property Parent As ExplorerTreeItem
    Public Property IsSelectable As Boolean = True
    Public ReadOnly Property Items As New ObservableCollection(Of ExplorerTreeItem)

    Public Property IsExpanded As Boolean
        Get
            Return _isExpanded
        End Get
        Set(value As Boolean)
            If value = _isExpanded Then Return
            _isExpanded = value
            NotifyPropertyChanged()
            If value Then RaiseEvent Expanded(Me, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' A node that is not selectable refuses True. A change is passed to the selection handler,
    ''' which then tells its listeners.
    ''' </summary>
    Public Property IsSelected As Boolean
        Get
            Return _isSelected
        End Get
        Set(value As Boolean)
            If value = _isSelected OrElse (value AndAlso Not IsSelectable) Then Return
            _isSelected = value
            _selectionHandler.Update(Me, value)
            NotifyPropertyChanged()
            _selectionHandler.Notify()
        End Set
    End Property

    ''' <summary>
    ''' The direct child with this path, or Nothing.
    ''' </summary>
    Public Function GetChild(path As String) As ExplorerTreeItem
        Return Items.FirstOrDefault(Function(x) x IsNot Nothing AndAlso x.Path = path)
    End Function

    Public Overridable Function isReady() As Boolean
        Return True
    End Function

    Public Overridable Sub Reload()
    End Sub

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Protected Sub NotifyPropertyChanged(<CallerMemberName> Optional propertyName As String = Nothing)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub
End Class
