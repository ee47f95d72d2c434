Imports System.Windows

''' <summary>
''' Tree node that shows a text and a folder icon; font and size come from TreeItem.
''' </summary>
Public Class VirtualFolderTreeItem
    Inherits TreeItem

    Public Sub New(Text As String, ByRef parent As TreeItem, ByRef selectionHandler As TreeViewItemSelectedHandler(Of TreeItem))
        MyBase.New(parent, selectionHandler)
        Me.Text = Text
    End Sub

    Public Overrides ReadOnly Property Image As Object
        Get
            ' FindResource throws if "ImageFolder" is missing.
            Return Application.Current.FindResource("ImageFolder")
        End Get
    End Property
End Class
