' Modal dialog that shows a project's directory tree and lets the user pick a folder or create a
' new one under the selected node. The constructor puts the project's root node into the tree's
' item source. Each selection change enables or disables the buttons from the node's Writeable and
' CreateFolder flags. Creating a folder goes through the file service, then attaches the new node
' and expands its parent. OK sets DialogResult to True, and the chosen node is read through
' SelectedDirNode.
Imports System.Collections.ObjectModel
Imports System.Windows
Imports System.Windows.Controls

Public Class DirectorySelectionDialog

    Dim _fileService As IFileService
    Dim _projectService As IProjectService
    Dim _project As Project
    ''' <summary>
    ''' When True, OK also requires CreateFolder permission on the selected node, not only
    ''' Writeable.
    ''' </summary>
    Dim _showOnlyWithCreateFolder As Boolean
    ''' <summary>
    ''' Holds one element, the project's root node; GetContainer relies on index 0 being that root.
    ''' </summary>
    Dim _root As ObservableCollection(Of DirTreeNode) = New ObservableCollection(Of DirTreeNode)

    Public Sub New(ByRef fileService As IFileService, ByRef projectService As IProjectService, project As Project, Optional showOnlyWithCreateFolder As Boolean = False)
        InitializeComponent()
        _fileService = fileService
        _projectService = projectService
        _project = project
        _showOnlyWithCreateFolder = showOnlyWithCreateFolder
        TreeView.ItemsSource = _root
        _root.Add(_projectService.getProject(project.ID).DirRootNode())
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As RoutedEventArgs) Handles BtnOk.Click
        DialogResult = True
        Close()
    End Sub

    Public Function SelectedDirNode() As DirTreeNode
        Return TreeView.SelectedItem
    End Function

    Private Sub TreeView_SelectedItemChanged(sender As Object, e As RoutedPropertyChangedEventArgs(Of Object)) Handles TreeView.SelectedItemChanged
        BtnNewFolder.ToolTip = Nothing
        BtnOk.ToolTip = Nothing
        If (TreeView.SelectedItem Is Nothing) Then
            BtnOk.IsEnabled = False
            BtnNewFolder.IsEnabled = False
            Return
        End If
        ' For example, a writeable node without CreateFolder is accepted only when the
        ' create-folder mode is off.
        BtnOk.IsEnabled = TreeView.SelectedItem.Writeable AndAlso (Not _showOnlyWithCreateFolder Or TreeView.SelectedItem.CreateFolder)
        If Not BtnOk.IsEnabled Then
            ' The tooltip names the permission that the current mode was checking.
            BtnOk.ToolTip = If(_showOnlyWithCreateFolder, Application.Current.FindResource("MsgNoCreateFolderPermission"), Application.Current.FindResource("MsgNoCreateDocumentPermission"))
        End If
        BtnNewFolder.IsEnabled = TreeView.SelectedItem.CreateFolder
        If Not BtnNewFolder.IsEnabled Then
            BtnNewFolder.ToolTip = Application.Current.FindResource("MsgNoCreateFolderPermission")
        End If
    End Sub

    Private Sub BtnNewFolder_Click(sender As Object, e As RoutedEventArgs) Handles BtnNewFolder.Click
        Dim treeViewItem As DirTreeNode = SelectedDirNode()
        Dim text As String

        If (treeViewItem Is Nothing) Then
            Return
        End If
        Dim d = New TextInputDialog(Application.Current.FindResource("SetFolderName"))
        If Not d.ShowDialog() Then
            Return
        End If
        text = d.getText
        Try
            ' An id of -1 is treated as no folder created; otherwise the new node is looked up
            ' from a freshly fetched project tree and added under the selection.
            Dim id = _fileService.createFolder(_project.ID, treeViewItem.ID, text)
            If (id <> -1) Then
                treeViewItem.AddChild(_projectService.getProject(_project.ID).DirRootNode().GetChild(id))
                ' The parent is expanded so the new child is visible; if its container is not
                ' found, nothing expands.
                Dim res = GetContainer(treeViewItem)
                If res IsNot Nothing Then
                    res.IsExpanded = True
                End If
            End If
        Catch ex As SystemException
            ErrorDialog.Show(ex.ErrorCode)
        End Try
    End Sub

    ''' <summary>
    ''' Recurses up through Parent links, then resolves each level's TreeViewItem from the root
    ''' downward. It returns Nothing as soon as any ancestor has no generated container, such as a
    ''' collapsed grandparent.
    ''' </summary>
    Private Function GetContainer(ByRef item As DirTreeNode) As TreeViewItem
        If item.Parent Is Nothing Then
            Return TreeView.ItemContainerGenerator.ContainerFromItem(_root(0))
        End If
        Dim parentContainer As TreeViewItem = GetContainer(item.Parent)
        If (parentContainer Is Nothing) Then
            Return Nothing
        End If
        Return parentContainer.ItemContainerGenerator.ContainerFromItem(item)
    End Function

End Class
