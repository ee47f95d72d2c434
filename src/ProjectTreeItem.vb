Imports System.Windows

''' <summary>
''' Top-level tree node for a project; it is drawn bold, with a larger font and a larger project
''' icon than other items.
''' </summary>
Public Class ProjectTreeItem
    Inherits TreeItem

    Public Sub New(Text As String, ByRef parent As TreeItem, ByRef selectionHandler As TreeViewItemSelectedHandler(Of TreeItem))
        MyBase.New(parent, selectionHandler)
        Me.Text = Text
    End Sub

    Public Overrides ReadOnly Property FontWeight As Object
        Get
            Return FontWeights.Bold
        End Get
    End Property

    Public Overrides ReadOnly Property FontSize As Object
        Get
            ' The R suffix keeps the boxed value a Double, the type that WPF font sizes and
            ' dimensions use.
            Return 15.0R
        End Get
    End Property

    Public Overrides ReadOnly Property ImageSize As Object
        Get
            Return 20.0R
        End Get
    End Property

    Public Overrides ReadOnly Property Image As Object
        Get
            ' FindResource throws if the key is missing from the application resources.
            Return Application.Current.FindResource("ImageProject")
        End Get
    End Property
End Class
