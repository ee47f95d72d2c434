' Shows a file-system folder as a tree node that fills itself only when needed. Each constructor
' adds a Nothing placeholder and hooks the Expanded event, and disk is read only on expansion or
' Reload. Each pass lists subfolders and files and sorts them. It reuses any child GetChild
' already returns and builds DirectoryTreeItem or FileTreeItem nodes for the rest, skipping those
' whose isReady is False. It then removes items no longer on disk and appends the missing ones.
' New nodes get this node as Parent and share its selection handler.
Imports System.IO
Imports System.Windows
Imports System.Windows.Media.Imaging

Public Class DirectoryTreeItem
    Inherits Obvidor.ExplorerTreeItem

    Property Image As BitmapImage

    Public Sub New(path As String, ByRef parent As ExplorerTreeItem, ByRef selectionHandler As TreeViewItemSelectedHandler(Of ExplorerTreeItem))
        MyBase.New(path, selectionHandler)
        Me.Parent = parent
        ' The display name is the last path segment, e.g. "C:\Data\Docs" gives "Docs".
        Me.Name = New DirectoryInfo(path).Name

        ' The placeholder gives the node an expander before any children exist; the first
        ' expansion removes it.
        Items.Add(Nothing)
        AddHandler Expanded, AddressOf ExpandedEventHandler
        ' FindResource throws if no "ImageFolder" resource is reachable from the application.
        Image = Application.Current.FindResource("ImageFolder")
    End Sub

    ''' <summary>
    ''' Same as the other constructor, except the caller supplies the display name instead of
    ''' deriving it from the path.
    ''' </summary>
    Public Sub New(path As String, name As String, ByRef parent As ExplorerTreeItem, ByRef selectionHandler As TreeViewItemSelectedHandler(Of ExplorerTreeItem))
        MyBase.New(path, name, selectionHandler)
        Me.Parent = parent
        Items.Add(Nothing)
        AddHandler Expanded, AddressOf ExpandedEventHandler
        Image = Application.Current.FindResource("ImageFolder")
    End Sub

    Private Sub ExpandedEventHandler()
        If Not String.IsNullOrEmpty(Path) Then

            Dim dirinf As New DirectoryInfo(Path)

            Dim treeitems As New List(Of ExplorerTreeItem)

            ' A directory that has vanished or cannot be listed shows no entries.
            Dim childDirs As New List(Of DirectoryInfo)
            Dim childFiles As New List(Of FileInfo)
            Try
                ' If GetDirectories throws, both lists stay empty; if only GetFiles throws, the
                ' folders already read are still shown.
                childDirs = dirinf.GetDirectories.ToList
                childFiles = dirinf.GetFiles.ToList
            Catch ex As IOException
            Catch ex As UnauthorizedAccessException
            End Try

            ' The sort compares full paths with the culture-aware String.CompareTo. Because all
            ' entries share this parent, this amounts to ordering by name, with folders before
            ' files.
            childDirs.Sort(Function(x, y) x.FullName.CompareTo(y.FullName))
            childFiles.Sort(Function(x, y) x.FullName.CompareTo(y.FullName))

            For Each child As DirectoryInfo In childDirs
                Dim c As ExplorerTreeItem = GetChild(child.FullName)
                If c Is Nothing Then
                    c = New DirectoryTreeItem(child.FullName, child.Name, Me, _selectionHandler)
                End If
                ' Folders that cannot be listed are left out of the tree.
                If c.isReady Then
                    treeitems.Add(c)
                End If
            Next

            For Each child As FileInfo In childFiles
                Dim c As ExplorerTreeItem = GetChild(child.FullName)
                If c Is Nothing Then
                    c = New FileTreeItem(child.FullName, child.Name, Me, _selectionHandler)
                End If
                If c.isReady Then
                    treeitems.Add(c)
                End If
            Next

            Items.Remove(Nothing)

            ' The loop runs backwards so that a removal does not shift the indexes still to be
            ' visited.
            For i As Integer = Items.Count - 1 To 0 Step -1

                Dim item As ExplorerTreeItem = Items.ElementAt(i)
                If childFiles.Find(Function(x) x.FullName = item.Path) Is Nothing AndAlso childDirs.Find(Function(x) x.FullName = item.Path) Is Nothing Then
                    Items.Remove(item)
                End If

            Next

            'property Items soll erste Indexe behalten, das funktioniert aber nicht
            For Each item As ExplorerTreeItem In treeitems
                ' Only paths not already present are added, so new entries go after the kept ones.
                If GetChild(item.Path) Is Nothing Then
                    Items.Add(item)
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Ready means the folder's subfolders can be listed right now; any exception, such as a
    ''' missing path or denied access, gives False.
    ''' </summary>
    Public Overrides Function isReady() As Boolean
        Try
            System.IO.Directory.GetDirectories(Path)
            Return True
        Catch ex As System.Exception
            Return False
        End Try
    End Function

    Public Overrides Sub Reload()
        ' Refreshes by running the same sync pass as an expansion.
        ExpandedEventHandler()
    End Sub

End Class
