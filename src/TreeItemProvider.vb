' Builds and maintains a tree of folder and document nodes with tri-state tick boxes, fed by a
' collection of file view models. TreeItemProvider listens to the collection and splits each
' file's client or server path into parts. It then walks down from the root, creating any missing
' node, and the last part becomes a DocumentTreeItem. Each TreeItem pushes a new tick down to its
' children and recomputes its parent from its children. Every change is reported to a shared
' selection handler, which is also used to cap how many items may be ticked.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Windows
Imports System.Windows.Media.Imaging

Public Class TreeItem
    Implements INotifyPropertyChanged

    Private _Text As String
    Private _Children As ObservableCollection(Of TreeItem) = New ObservableCollection(Of TreeItem)
    Private _Parent As TreeItem
    ''' <summary>
    ''' Tri-state tick: True, False, or Nothing when the children differ or a tick was refused.
    ''' </summary>
    Private _isSelected As Boolean? = False
    Protected _viewModel As FileViewModel
    Private _image As BitmapImage
    Private _selectionHandler As TreeViewItemSelectedHandler(Of TreeItem)
    Private _TreeNodeID As Integer = -1

    Public Property Text As String
        Get
            Return _Text
        End Get
        Set(value As String)
            _Text = value
        End Set
    End Property

    Public Property Children As ObservableCollection(Of TreeItem)
        Get
            Return _Children
        End Get
        Set(value As ObservableCollection(Of TreeItem))
            _Children = value
        End Set
    End Property

    Public Property Parent As TreeItem
        Get
            Return _Parent
        End Get
        Set(value As TreeItem)
            _Parent = value
        End Set
    End Property

    Public Property TreeNodeID As Integer
        Get
            Return _TreeNodeID
        End Get
        Set(value As Integer)
            _TreeNodeID = value
        End Set
    End Property

    Public Sub New(ByRef selectionHandler As TreeViewItemSelectedHandler(Of TreeItem))
        _selectionHandler = selectionHandler
    End Sub

    ''' <summary>
    ''' Attaches the node to its parent's Children during construction, so a node built with a
    ''' parent is in the tree at once. A node given Nothing stays detached, like the root.
    ''' </summary>
    Public Sub New(ByRef parent As TreeItem, ByRef selectionHandler As TreeViewItemSelectedHandler(Of TreeItem))
        _selectionHandler = selectionHandler
        If parent IsNot Nothing Then
            Me.Parent = parent
            parent.Children.Add(Me)
        End If
    End Sub

    Public Function ViewModel() As FileViewModel
        Return _viewModel
    End Function

    Public Property IsSelected As Boolean?
        Get
            Return _isSelected
        End Get
        Set(value As Boolean?)
            ' Pushes the tick down to every descendant and up through the ancestors, and only then
            ' notifies the handler once for the whole change.
            SetSelected(value, True, True)
            _selectionHandler.Notify()
        End Set
    End Property

    Public ReadOnly Property RemoteFileState As File.RemoteFileState
        Get
            ' Folder and root nodes have no view model, so they report neutral values: Ok, None
            ' and not edited.
            If _viewModel Is Nothing Then
                Return File.RemoteFileState.Ok
            Else
                Return _viewModel.File.FileState
            End If
        End Get
    End Property
    Public ReadOnly Property State As FileViewModel.ProcessingState
        Get
            If _viewModel Is Nothing Then
                Return FileViewModel.ProcessingState.None
            Else
                Return _viewModel.State
            End If
        End Get
    End Property
    Public ReadOnly Property Edited
        Get
            If _viewModel Is Nothing Then
                Return False
            Else
                Return _viewModel.File.Edited
            End If
        End Get
    End Property
    Public Overridable ReadOnly Property FontWeight
        Get
            Return FontWeights.Normal
        End Get
    End Property
    Public Overridable ReadOnly Property FontSize
        Get
            Return 12.0
        End Get
    End Property
    Public Overridable ReadOnly Property ImageSize
        Get
            Return 18.0
        End Get
    End Property

    Public ReadOnly Property Depth
        Get
            ' Counts parent links up to the root, which has depth 0; a document under two folders
            ' has depth 3.
            If Parent Is Nothing Then Return 0
            Return Parent.Depth + 1
        End Get
    End Property
    Public Overridable ReadOnly Property Image
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Searches depth first for the node holding this view model and detaches it from its direct
    ''' parent. Matching uses the view model's Equals, and the first match wins.
    ''' </summary>
    Public Function RemoveChild(ViewModel As FileViewModel) As Boolean
        If ViewModel Is Nothing Then Return False
        Dim child = Children.ToList.Find(Function(x As TreeItem) ViewModel.Equals(x.ViewModel))
        If child IsNot Nothing Then
            Children.Remove(child)
            ' The removed branch is unticked without updating parents, since it is already
            ' detached. The former parent then recomputes its own tick from the children that are
            ' left, and this climbs to the root through SetSelected.
            child.SetSelected(False, False, True)
            verifySelectedState()
            _selectionHandler.Notify()
            Return True
        Else
            For Each item In Children
                If item.RemoveChild(ViewModel) Then Return True
            Next
            Return False
        End If
    End Function

    Public Function GetChild(ViewModel As FileViewModel) As TreeItem
        If ViewModel Is Nothing Then Return Nothing
        Dim child = Children.ToList.Find(Function(x As TreeItem) ViewModel.Equals(x.ViewModel))
        If child IsNot Nothing Then
            Return child
        Else
            For Each item In Children
                child = item.GetChild(ViewModel)
                If child IsNot Nothing Then
                    Return child
                End If
            Next
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns False when a tick was refused. When either value is Nothing, the equality test
    ''' yields Nothing, which If treats as false, so a move to or from the indeterminate state is
    ''' not skipped here.
    ''' </summary>
    Private Function SetSelected(selected As Boolean?, updateParent As Boolean, updateChildren As Boolean) As Boolean
        If _isSelected = selected Then Return True
        ' Only an explicit True is blocked, once the handler already holds more than 500 selected
        ' items. Unticking and the indeterminate state pass, because their comparison with True is
        ' False or Nothing.
        If _selectionHandler.GetSelected.Count > 500 AndAlso selected = True Then Return False
        _isSelected = selected
        _selectionHandler.Update(Me, _isSelected)
        If updateChildren Then
            For Each child In Children
                ' A child that refuses the tick leaves this node indeterminate and ends the loop,
                ' so later siblings keep their old state and False is returned to the caller.
                If Not child.SetSelected(_isSelected, False, True) Then
                    _isSelected = Nothing
                    _selectionHandler.Update(Me, _isSelected)
                    NotifyPropertyChanged(Nothing)
                    Return False
                End If
            Next
        End If
        If updateParent Then
            If Parent IsNot Nothing Then
                Parent.verifySelectedState()
            End If
        End If
        NotifyPropertyChanged(Nothing)
        Return True
    End Function

    ''' <summary>
    ''' Derives this node's tick from its children. All True gives True, all False gives False, any
    ''' difference gives Nothing. Once the result is Nothing it stays Nothing.
    ''' </summary>
    Private Sub verifySelectedState()
        If Children.Count Then
            Dim last = Children(0).IsSelected
            For Each child In Children
                If Not Nullable.Equals(last, child.IsSelected) Then
                    last = Nothing
                End If
            Next
            ' Pushes the derived tick upward only, because updating the children here would
            ' overwrite their mixed states. For children ticked True, False, True, last becomes
            ' Nothing and this node shows indeterminate.
            SetSelected(last, True, False)
        End If
    End Sub

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Protected Sub NotifyPropertyChanged(<CallerMemberName> Optional propertyName As String = Nothing)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub
End Class
Public Class TreeItemProvider
    Public Enum Mode
        ClientPath
        ServerPath
    End Enum

    Private WithEvents _base As FileViewModelCollection
    Private _root As TreeItem
    Private _rootPath As String
    Private _displayMode As Mode
    Private _selectionHandler As TreeViewItemSelectedHandler(Of TreeItem)

    Public Sub New(ByRef base As FileViewModelCollection, ByRef selectionHandler As TreeViewItemSelectedHandler(Of TreeItem))
        Me.New(base, Mode.ClientPath, selectionHandler)
    End Sub

    Public Sub New(ByRef base As FileViewModelCollection, mode As Mode, ByRef selectionHandler As TreeViewItemSelectedHandler(Of TreeItem))
        _base = base
        _displayMode = mode
        _selectionHandler = selectionHandler
        ' The root node has no text and no parent, and the top-level path parts become its
        ' children. The root path is still unset here, so files present at construction are placed
        ' by their full path.
        _root = New TreeItem(_selectionHandler)
        If _base IsNot Nothing Then
            For Each file In _base
                addItem(file)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only affects files added afterwards; existing nodes are not rebuilt.
    ''' </summary>
    Public Sub SetDisplayMode(mode As Mode)
        _displayMode = mode
    End Sub

    Public Sub SetRootPath(root As String)
        _rootPath = root
    End Sub

    Public ReadOnly Property Root As TreeItem
        Get
            Return _root
        End Get
    End Property

    Private Sub BaseList_CollectionChanged(sender As Object, e As Specialized.NotifyCollectionChangedEventArgs) Handles _base.CollectionChanged
        ' A reset carries no item lists, so the tree is emptied directly, and the removed nodes
        ' are not unticked through the selection handler.
        If (e.Action = Specialized.NotifyCollectionChangedAction.Reset) Then
            _root.Children.Clear()
            Return
        End If
        If e.OldItems IsNot Nothing Then
            For Each obj In e.OldItems
                _root.RemoveChild(CType(obj, FileViewModel))
            Next
        End If
        If e.NewItems IsNot Nothing Then
            For Each obj In e.NewItems
                Dim file = CType(obj, FileViewModel)
                addItem(file)
            Next
        End If
    End Sub

    Private Sub addItem(ByRef ViewModel As FileViewModel)
        Dim path As String
        If _displayMode = Mode.ClientPath Then
            path = ViewModel.File.ClientFilePath.GetPath()
        Else
            path = ViewModel.File.VirtualFilePath.GetPath()
        End If
        ' Remove base path for server tree display
        If _rootPath IsNot Nothing AndAlso path.StartsWith(_rootPath, StringComparison.Ordinal) Then path = path.Substring(_rootPath.Length)
        Dim parts As List(Of String) = New FilePath(path).getParts()
        Dim parent = _root
        ' Each level is looked up again from the root by its leading parts, and a missing level is
        ' created under the last node found. For three parts, index 0 and index 1 become folder
        ' nodes and index 2 becomes the document.
        For i = 0 To parts.Count - 1
            Dim node = getItem(parts.GetRange(0, i + 1))
            If node Is Nothing Then
                node = createTreeItem(parent, ViewModel, i, parts.Count - 1, parts.ElementAt(i))
            End If
            parent = node
        Next
    End Sub

    Private Overloads Function getItem(parts As List(Of String)) As TreeItem
        Dim current = _root
        For Each part In parts
            ' Children match on exact, case-sensitive Text; if a name occurs twice, the first
            ' child with that name is used.
            current = current.Children.ToList.Find(Function(x As TreeItem) x.Text.Equals(part))
            If current Is Nothing Then Return Nothing
        Next
        Return current
    End Function

    Private Function createTreeItem(ByRef parent As TreeItem, ByRef ViewModel As FileViewModel, depth As Integer, maxDepth As Integer, text As String) As TreeItem
        ' depth is the part index and maxDepth is the last index, so the final part always becomes
        ' the document node. In server mode, the first part of a longer path becomes a project
        ' node instead of a folder.
        If depth = maxDepth Then
            Return New DocumentTreeItem(ViewModel, parent, _selectionHandler)
        Else
            If depth = 0 AndAlso _displayMode = Mode.ServerPath Then
                Return New ProjectTreeItem(text, parent, _selectionHandler)
            Else
                Return New VirtualFolderTreeItem(text, parent, _selectionHandler)
            End If
        End If
    End Function
End Class
