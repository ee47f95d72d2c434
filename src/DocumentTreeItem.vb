Imports System.ComponentModel
Imports System.Windows

''' <summary>
''' Tree node for one file; it shows the view model's display name and image, and repaints when the
''' view model reports any change.
''' </summary>
Public Class DocumentTreeItem
    Inherits TreeItem

    Public Sub New(ByRef ViewModel As FileViewModel, ByRef parent As TreeItem, ByRef selectionHandler As TreeViewItemSelectedHandler(Of TreeItem))
        MyBase.New(parent, selectionHandler)
        _viewModel = ViewModel
        Me.Text = ViewModel.DisplayName
        ' The handler stays attached for as long as the view model lives, so this item receives
        ' every PropertyChanged the view model raises.
        AddHandler _viewModel.PropertyChanged, AddressOf OnViewModelChange
    End Sub

    Public Overrides ReadOnly Property Image As Object
        Get
            ' FileViewModel.Image picks the OK or error image by State, else the suffix image.
            Return ViewModel().Image
        End Get
    End Property

    Private Sub OnViewModelChange()
        ' A Nothing property name tells WPF bindings that all properties changed, so Image is
        ' re-read.
        NotifyPropertyChanged(Nothing)
    End Sub
End Class
