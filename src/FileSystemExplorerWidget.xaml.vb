' A WPF user control that shows a tree of library folders and ready drives, tracks a multi-item
' selection, and turns button clicks into file deletion or into events for the host to handle
' uploads. InitTreeView fills _rootNodes, which the Loaded handler binds as the TreeView source.
' Selection flows from the TreeView's SelectedItemChanged into each item's IsSelected flag. The
' shared TreeViewItemSelectedHandler then raises SelectionChanged, which rebuilds SelectedItems.
' SelectedItems drives which buttons are enabled and what the upload and delete handlers act on.
Imports System.Collections.ObjectModel
Imports Obvidor.ErrorDialog
Imports System.Windows.Markup
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Imaging
Imports System.IO
Public Class FileSystemExplorerWidget
    Public Event UploadFiles(paths As String())
    Public Event UploadDirectory(paths As String)
    Public Event OpenWindowsExplorer()

    ''' <summary>
    ''' The same instance is passed to every tree item, so GetSelected can report selections across
    ''' the whole tree. WithEvents lets its SelectionChanged be handled below.
    ''' </summary>
    Private WithEvents TreeViewItemSelectedHandler As New TreeViewItemSelectedHandler(Of ExplorerTreeItem)
    Private _rootNodes As New ObservableCollection(Of ExplorerTreeItem)
    ''' <summary>
    ''' Holds only file and directory items from the last selection change. It is replaced, not
    ''' edited in place, by TreeView_SelectionChanged.
    ''' </summary>
    Private SelectedItems As New List(Of ExplorerTreeItem)

    Private Sub UserControl_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        TreeView.ItemsSource = _rootNodes
    End Sub

    ''' <summary>
    ''' Each call clears and rebuilds both roots. Labels and images come from application resources
    ''' by key, so FindResource throws if a key is absent.
    ''' </summary>
    Public Sub InitTreeView(ByRef settingsService As ISettingsService)
        _rootNodes.Clear()

        Dim libsLabel As String = Application.Current.FindResource("Libraries")
        Dim libsImage As BitmapImage = Application.Current.FindResource("ImageLibraryFolder")
        Dim libsRoot As New RootTreeItem(libsLabel, libsImage, TreeViewItemSelectedHandler)
        libsRoot.IsExpanded = True ' So not so bad for first loading
        _rootNodes.Add(libsRoot)

        Dim computerLabel As String = Application.Current.FindResource("Computer")
        Dim computerImage As BitmapImage = Application.Current.FindResource("ImageComputer")
        Dim computerRoot As New RootTreeItem(computerLabel, computerImage, TreeViewItemSelectedHandler)
        computerRoot.IsExpanded = True ' So not so bad for first loading
        _rootNodes.Add(computerRoot)
        ' Drives that are not ready are skipped. Drive nodes are not selectable, so a whole drive
        ' cannot be chosen for upload.
        For Each drive As System.IO.DriveInfo In My.Computer.FileSystem.Drives
            If (drive.IsReady) Then
                Dim item As New DirectoryTreeItem(drive.RootDirectory.FullName, computerRoot, TreeViewItemSelectedHandler)
                item.IsSelectable = False
                item.Image = Application.Current.FindResource("ImagePCDrive")
                If item IsNot Nothing Then computerRoot.Items.Add(item)
            End If
        Next

        ' Library entries point at special folders but show resource-supplied names and icons in
        ' place of the folder names.
        Dim item1 As New DirectoryTreeItem(My.Computer.FileSystem.SpecialDirectories.MyPictures, libsRoot, TreeViewItemSelectedHandler)
        item1.Image = Application.Current.FindResource("ImageImage")
        item1.Name = Application.Current.FindResource("Pictures")
        item1.IsSelectable = False
        libsRoot.Items.Add(item1)

        Dim item2 As New DirectoryTreeItem(My.Computer.FileSystem.SpecialDirectories.MyDocuments, libsRoot, TreeViewItemSelectedHandler)
        item2.Image = Application.Current.FindResource("ImageDocuments")
        item2.Name = Application.Current.FindResource("Documents")
        item2.IsSelectable = False
        libsRoot.Items.Add(item2)

        UpdateUI()
    End Sub

    Private Sub UpdateUI()
        DeleteButton.IsEnabled = SelectedItems.Count > 0
        UploadButton.IsEnabled = SelectedItems.Count > 0
    End Sub

    Private Sub UploadButton_Click(sender As Object, e As RoutedEventArgs) Handles UploadButton.Click
        If SelectedItems.Count = 0 Then Exit Sub
        ' A directory takes precedence: if the first selected item is a directory, only its path
        ' is raised, even when more items are selected. Otherwise only the file items are
        ' collected.
        If TypeOf SelectedItems.First Is DirectoryTreeItem Then
            RaiseEvent UploadDirectory(SelectedItems.First.Path)
        Else
            Dim files As New List(Of String)
            For Each item As ExplorerTreeItem In SelectedItems
                If TypeOf item Is FileTreeItem Then
                    files.Add(item.Path)
                End If
            Next
            RaiseEvent UploadFiles(files.ToArray)
        End If
        ' Each selected item's parent is reloaded after the events return.
        For Each item As ExplorerTreeItem In SelectedItems
            item.Parent.Reload()
        Next
    End Sub

    Private Sub DeleteButton_Click(sender As Object, e As RoutedEventArgs) Handles DeleteButton.Click
        ' Only file items whose file still exists are deleted, and directories are skipped. An
        ' error is shown by its HResult and the loop moves on, still reloading the parent.
        If MessageBox.Show(CStr(Application.Current.FindResource("ConfirmDeleteMsg")), CStr(Application.Current.FindResource("ConfirmDeleteTitle")), MessageBoxButton.YesNo, MessageBoxImage.Question) = MessageBoxResult.Yes Then
            For Each item As ExplorerTreeItem In SelectedItems
                Try
                    If TypeOf item Is FileTreeItem AndAlso My.Computer.FileSystem.FileExists(item.Path) Then
                        My.Computer.FileSystem.DeleteFile(item.Path)
                    End If
                Catch ex As System.SystemException
                    Show(ex.HResult)
                End Try
                If item.Parent IsNot Nothing Then item.Parent.Reload()
            Next
        End If
    End Sub

    Private Sub TreeView_SelectedItemChanged(sender As Object, e As RoutedPropertyChangedEventArgs(Of Object)) Handles TreeView.SelectedItemChanged
        ' Both handlers are detached while IsSelected flags change, so those changes neither
        ' re-enter this method nor raise SelectionChanged once per item. Holding Ctrl adds to the
        ' selection; otherwise the earlier selection is cleared first.
        RemoveHandler TreeView.SelectedItemChanged, AddressOf TreeView_SelectedItemChanged
        RemoveHandler TreeViewItemSelectedHandler.SelectionChanged, AddressOf TreeView_SelectionChanged

        Dim item As ExplorerTreeItem = TreeView.SelectedItem
        If item IsNot Nothing Then
            If My.Computer.Keyboard.CtrlKeyDown = False Then
                For Each selected As ExplorerTreeItem In TreeViewItemSelectedHandler.GetSelected
                    selected.IsSelected = False
                Next
            End If
            item.IsSelected = True
        End If

        ' Called directly once because its event handler is detached at this point.
        TreeView_SelectionChanged()

        AddHandler TreeViewItemSelectedHandler.SelectionChanged, AddressOf TreeView_SelectionChanged
        AddHandler TreeView.SelectedItemChanged, AddressOf TreeView_SelectedItemChanged
    End Sub

    Private Sub TreeView_SelectionChanged() Handles TreeViewItemSelectedHandler.SelectionChanged
        ' Root items are filtered out, so selecting only a root leaves the list empty and clears
        ' the TreeView's own highlight.
        Me.SelectedItems = TreeViewItemSelectedHandler.GetSelected().FindAll(Function(x) TypeOf x Is FileTreeItem Or TypeOf x Is DirectoryTreeItem)
        If Me.SelectedItems.Count = 0 Then
            ClearTreeViewSelection(TreeView.Items, TreeView.ItemContainerGenerator)
        End If
        UpdateUI()
    End Sub

    ''' <summary>
    ''' Only realized containers are visited, because ContainerFromItem returns Nothing for items
    ''' without a generated container. Children are cleared before their parent item.
    ''' </summary>
    Private Sub ClearTreeViewSelection(items As ItemCollection, gen As ItemContainerGenerator)
        If items Is Nothing Or gen Is Nothing Then Exit Sub
        For Each root In items
            Dim item As TreeViewItem = gen.ContainerFromItem(root)
            If item IsNot Nothing Then
                item.InvalidateVisual()
                ClearTreeViewSelection(item.Items, item.ItemContainerGenerator)
                item.IsSelected = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only raises OpenWindowsExplorer; what opens is left to the host.
    ''' </summary>
    Private Sub NewFileButton_Click(sender As Object, e As RoutedEventArgs) Handles NewFileButton.Click
        RaiseEvent OpenWindowsExplorer()
    End Sub

End Class
