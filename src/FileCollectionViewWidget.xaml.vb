' A WPF user control that shows one collection of files either as a filterable, sorted list or as
' a tree, and reports selection, double-click, delete and upload actions to its host through
' events. SetItemsSource must run before the tree methods, ClearSelection, SelectAll or the filter
' are used, because it builds the view-model collection, the tree provider and the list's filter
' and sort. Selection is read from whichever view is visible: the list's own SelectedItems, or
' SelectedTreeItems, which is rebuilt from the shared selection handler whenever tree selection
' changes. After each change the delete and upload buttons are enabled only while at least one
' file is selected.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Data
Imports System.Windows.Input

Partial Public Class FileCollectionView
    Inherits UserControl
    Public Event SelectionChanged()
    Public Event FileDoubleClicked(ByRef file As File)
    Public Event BtnDeleteClicked()
    Public Event BtnUploadClicked()

    ''' <summary>
    ''' Set by SetItemsSource; the list view binds to it directly and the tree provider builds its
    ''' items from it.
    ''' </summary>
    Public Items As FileViewModelCollection
    Private TreeItemProvider As TreeItemProvider
    ''' <summary>
    ''' Declared WithEvents so TreeView_SelectionChanged handles its SelectionChanged; the same
    ''' instance is handed to the tree provider, so both share one record of selected tree items.
    ''' </summary>
    Private WithEvents TreeViewItemSelectedHandler As New TreeViewItemSelectedHandler(Of TreeItem)
    ''' <summary>
    ''' Holds only DocumentTreeItem entries, filtered in TreeView_SelectionChanged, and is what
    ''' SelectedFiles and SelectedFile read while the tree is shown.
    ''' </summary>
    Private SelectedTreeItems As New List(Of TreeItem)

    Public Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Needs SetItemsSource to have run first; until then TreeItemProvider is Nothing.
    ''' </summary>
    Public Sub setTreeViewDisplayMode(mode As TreeItemProvider.Mode)
        Me.TreeItemProvider.SetDisplayMode(mode)
    End Sub
    Public Sub SetTreeViewRootPath(root As String)
        Me.TreeItemProvider.SetRootPath(root)
    End Sub
    Public Function getTreeViewRoot() As TreeItem
        Return Me.TreeItemProvider.Root
    End Function


    ''' <summary>
    ''' Everything starts collapsed, then the list wins when both are allowed. (True, True) shows
    ''' the list, the filter and the switch-to-tree button; (False, True) shows the tree alone with
    ''' the filter collapsed; (False, False) leaves both views collapsed and the filter panel as it
    ''' was.
    ''' </summary>
    Public Sub setViewsVisible(listViewVisible As Boolean, treeViewVisible As Boolean)
        Me.ListView.Visibility = Visibility.Collapsed
        Me.BtnListView.Visibility = Visibility.Collapsed
        Me.TreeView.Visibility = Visibility.Collapsed
        Me.BtnTreeView.Visibility = Visibility.Collapsed
        If listViewVisible And treeViewVisible Then
            Me.BtnTreeView.Visibility = Visibility.Visible
        End If
        If listViewVisible Then
            Me.ListView.Visibility = Visibility.Visible
            Me.FilterStackPanel.Visibility = Visibility.Visible
        ElseIf treeViewVisible Then
            Me.TreeView.Visibility = Visibility.Visible
            Me.FilterStackPanel.Visibility = Visibility.Collapsed
        End If
    End Sub
    Public Sub SetDeleteButtonVisible(visible As Boolean)
        ' Hidden rather than Collapsed, so the button keeps its layout space.
        Me.DeleteButton.Visibility = If(visible, Visibility.Visible, Visibility.Hidden)
    End Sub
    Public Sub SetUploadButtonVisible(visible As Boolean)
        Me.UpdateButton.Visibility = If(visible, Visibility.Visible, Visibility.Hidden)
    End Sub
    ''' <summary>
    ''' Order matters: the view models come before the provider that reads them, and
    ''' ListView.ItemsSource must be set before initFilter, which takes the default view of that
    ''' source.
    ''' </summary>
    Public Sub SetItemsSource(ByRef collection As ObservableCollection(Of File))
        Me.Items = New FileViewModelCollection(collection)
        Me.TreeItemProvider = New TreeItemProvider(Me.Items, TreeItemProvider.Mode.ClientPath, Me.TreeViewItemSelectedHandler)
        Me.TreeView.ItemsSource = Me.TreeItemProvider.Root.Children
        Me.ListView.ItemsSource = Items
        initFilter()
    End Sub

    ''' <summary>
    ''' Each visible view contributes its selection; tree items that are not DocumentTreeItem add
    ''' nothing.
    ''' </summary>
    Public Function SelectedFiles() As List(Of File)
        Dim result As New List(Of File)
        If ListView.IsVisible Then
            For Each item In Me.ListView.SelectedItems
                result.Add(item.File)
            Next
        End If
        If TreeView.IsVisible Then
            For Each item In Me.SelectedTreeItems
                If TypeOf (item) Is DocumentTreeItem Then
                    result.Add(item.ViewModel().File)
                End If
            Next
        End If
        Return result
    End Function
    Public Function SelectedFile() As File
        ' Count is used as a Boolean, so any nonzero count takes this branch and the first
        ' selected item is returned.
        If ListView.IsVisible AndAlso ListView.SelectedItems.Count Then
            Return ListView.SelectedItems(0).File
        ElseIf TreeView.IsVisible AndAlso SelectedTreeItems.Count Then
            Return SelectedTreeItems.First.ViewModel().File
        Else
            Return Nothing
        End If
    End Function
    Public Sub ClearSelection()
        Me.ListView.SelectedItems.Clear()
        Me.TreeItemProvider.Root.IsSelected = False
    End Sub
    Public Sub SelectAll()
        Me.ListView.SelectAll()
        Me.TreeItemProvider.Root.IsSelected = True
    End Sub

    Private Sub ListView_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles ListView.SelectionChanged
        RaiseEvent SelectionChanged()
        Dim selectedCount = Me.SelectedFiles.Count
        DeleteButton.IsEnabled = selectedCount > 0
        UpdateButton.IsEnabled = selectedCount > 0
    End Sub
    Private Sub TreeView_SelectedItemChanged(sender As Object, e As RoutedPropertyChangedEventArgs(Of Object)) Handles TreeView.SelectedItemChanged
        ' Both handlers are detached while IsSelected is changed on tree items, so those changes
        ' do not re-enter this method or TreeView_SelectionChanged once per item; one explicit
        ' refresh runs before they are reattached. Without Ctrl the old selection is cleared so a
        ' click replaces it; with Ctrl the clicked item is added to it.
        RemoveHandler TreeView.SelectedItemChanged, AddressOf TreeView_SelectedItemChanged
        RemoveHandler Me.TreeViewItemSelectedHandler.SelectionChanged, AddressOf TreeView_SelectionChanged
        Dim selectedItem As TreeItem = Me.TreeView.SelectedItem
        If selectedItem IsNot Nothing Then
            If (Not My.Computer.Keyboard.CtrlKeyDown) Then
                For Each item In Me.TreeViewItemSelectedHandler.GetSelected
                    item.IsSelected = False
                Next
            End If
            selectedItem.IsSelected = True
        End If
        TreeView_SelectionChanged()
        AddHandler Me.TreeViewItemSelectedHandler.SelectionChanged, AddressOf TreeView_SelectionChanged
        AddHandler TreeView.SelectedItemChanged, AddressOf TreeView_SelectedItemChanged
    End Sub
    Private Sub TreeView_SelectionChanged() Handles TreeViewItemSelectedHandler.SelectionChanged
        Me.SelectedTreeItems = Me.TreeViewItemSelectedHandler.GetSelected.FindAll(Function(x) TypeOf (x) Is DocumentTreeItem)
        ' With no documents selected, the realized containers are walked so WPF's own selection
        ' highlight is cleared as well.
        If Me.SelectedTreeItems.Count = 0 Then ClearTreeViewSelection(TreeView.Items, TreeView.ItemContainerGenerator)
        RaiseEvent SelectionChanged()
        DeleteButton.IsEnabled = SelectedFiles.Count > 0
        UpdateButton.IsEnabled = SelectedFiles.Count > 0
    End Sub
    ''' <summary>
    ''' Recurses only into containers already generated; ContainerFromItem gives Nothing for
    ''' unrealized items, which are skipped. Children are cleared before their parent.
    ''' </summary>
    Private Sub ClearTreeViewSelection(items As ItemCollection, gen As ItemContainerGenerator)
        If items Is Nothing Or gen Is Nothing Then Return

        For Each item In items
            Dim container As TreeViewItem = gen.ContainerFromItem(item)
            If container Is Nothing Then Continue For
            container.InvalidateVisual()
            ClearTreeViewSelection(container.Items, container.ItemContainerGenerator)
            container.IsSelected = False
        Next
    End Sub

    Private Sub FilterTextBox_TextChanged(sender As Object, e As TextChangedEventArgs) Handles FilterTextBox.TextChanged
        ' The filter predicate reads FilterTextBox.Text when evaluated, so a refresh reapplies it
        ' on each keystroke.
        Dim view As ICollectionView = CollectionViewSource.GetDefaultView(ListView.ItemsSource)
        view.Refresh()
    End Sub
    Private Sub CheckBoxSelectAll_Checked(sender As Object, e As RoutedEventArgs) Handles CheckBoxSelectAll.Checked
        Me.ListView.SelectAll()
        Me.getTreeViewRoot.IsSelected = True
        RaiseEvent SelectionChanged()
        DeleteButton.IsEnabled = SelectedFiles.Count > 0
        UpdateButton.IsEnabled = SelectedFiles.Count > 0
    End Sub
    Private Sub CheckBoxSelectAll_Unchecked(sender As Object, e As RoutedEventArgs) Handles CheckBoxSelectAll.Unchecked
        Me.ListView.SelectedItems.Clear()
        Me.getTreeViewRoot.IsSelected = False
        RaiseEvent SelectionChanged()
        DeleteButton.IsEnabled = SelectedFiles.Count > 0
        UpdateButton.IsEnabled = SelectedFiles.Count > 0
    End Sub
    ''' <summary>
    ''' Both views share this handler; the file comes from the current selection, not necessarily
    ''' the row under the pointer.
    ''' </summary>
    Private Sub ListView_MouseDoubleClick(sender As Object, e As MouseButtonEventArgs) Handles ListView.MouseDoubleClick, TreeView.MouseDoubleClick
        Dim doubleClickedFile As File = Me.SelectedFile
        If doubleClickedFile IsNot Nothing Then
            RaiseEvent FileDoubleClicked(doubleClickedFile)
        End If
    End Sub


    Private Sub initFilter()
        Dim view As CollectionView = CollectionViewSource.GetDefaultView(ListView.ItemsSource)
        ' Case-insensitive substring match: text "rep" keeps a file named "Report.pdf"; empty text
        ' keeps every item.
        view.Filter = Function(viewModel As FileViewModel) (If(String.IsNullOrEmpty(FilterTextBox.Text), True, viewModel.File.DisplayName.ToLower.Contains(FilterTextBox.Text.ToLower)))

        ' Sorted newest Edited first, ties broken by newest InsertDate, then by name A to Z; the
        ' paths go through FileViewModel.File.
        view.SortDescriptions.Add(New SortDescription("File.Edited", ListSortDirection.Descending))
        view.SortDescriptions.Add(New SortDescription("File.InsertDate", ListSortDirection.Descending))
        view.SortDescriptions.Add(New SortDescription("File.DisplayName", ListSortDirection.Ascending))
    End Sub

    Private Sub BtnListView_Click(sender As Object, e As RoutedEventArgs) Handles BtnListView.Click
        Me.BtnListView.Visibility = Visibility.Collapsed
        Me.BtnTreeView.Visibility = Visibility.Visible
        Me.ListView.Visibility = Visibility.Visible
        Me.TreeView.Visibility = Visibility.Collapsed
        ' Buttons are recomputed because SelectedFiles depends on which view is now visible.
        Me.DeleteButton.IsEnabled = SelectedFiles.Count > 0
        Me.UpdateButton.IsEnabled = SelectedFiles.Count > 0
        Me.FilterStackPanel.Visibility = Visibility.Visible
        RaiseEvent SelectionChanged()
    End Sub
    Private Sub BtnTreeView_Click(sender As Object, e As RoutedEventArgs) Handles BtnTreeView.Click
        Me.BtnListView.Visibility = Visibility.Visible
        Me.BtnTreeView.Visibility = Visibility.Collapsed
        Me.ListView.Visibility = Visibility.Collapsed
        Me.TreeView.Visibility = Visibility.Visible
        ' Same recomputation for the tree, whose selection is kept separately from the list's.
        Me.DeleteButton.IsEnabled = SelectedFiles.Count > 0
        Me.UpdateButton.IsEnabled = SelectedFiles.Count > 0
        Me.FilterStackPanel.Visibility = Visibility.Collapsed
        RaiseEvent SelectionChanged()
    End Sub
    Private Sub UpdateButton_Click(sender As Object, e As RoutedEventArgs) Handles UpdateButton.Click
        RaiseEvent BtnUploadClicked()
    End Sub

    Private Sub DeleteButton_Click(sender As Object, e As RoutedEventArgs) Handles DeleteButton.Click
        RaiseEvent BtnDeleteClicked()
    End Sub

    Private Sub BtnClearFilter_Click(sender As Object, e As RoutedEventArgs) Handles BtnClearFilter.Click
        ' Clearing raises TextChanged, which refreshes the list so the full collection shows
        ' again.
        Me.FilterTextBox.Clear()
    End Sub
End Class
