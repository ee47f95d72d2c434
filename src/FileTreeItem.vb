''' <summary>
''' A file in the local file tree, shown with the icon of its type.
''' </summary>
Public Class FileTreeItem
    Inherits ExplorerTreeItem

    Public Sub New(path As String, name As String, ByRef parent As ExplorerTreeItem, ByRef selectionHandler As TreeViewItemSelectedHandler(Of ExplorerTreeItem))
        MyBase.New(path, name, selectionHandler)
        Me.Parent = parent
    End Sub

    Public ReadOnly Property Image As Object
        Get
            Return FileViewModel.ImageOf(System.IO.Path.GetExtension(Path).TrimStart("."c))
        End Get
    End Property

    ''' <summary>
    ''' Hidden and system files (desktop.ini, Office's ~$ lock files) and files that are gone are
    ''' left out of the tree.
    ''' </summary>
    Public Overrides Function isReady() As Boolean
        Try
            Return (System.IO.File.GetAttributes(Path) And (System.IO.FileAttributes.Hidden Or System.IO.FileAttributes.System)) = 0
        Catch ex As System.Exception
            Return False
        End Try
    End Function
End Class
