''' <summary>
''' A top node of the local file tree (Libraries, Computer): a label with no path, never selected.
''' </summary>
Public Class RootTreeItem
    Inherits ExplorerTreeItem

    Public ReadOnly Property Image As BitmapImage

    Public Sub New(label As String, image As BitmapImage, ByRef selectionHandler As TreeViewItemSelectedHandler(Of ExplorerTreeItem))
        MyBase.New(Nothing, label, selectionHandler)
        Me.Image = image
        IsSelectable = False
    End Sub
End Class
