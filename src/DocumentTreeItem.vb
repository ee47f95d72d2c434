Imports System.ComponentModel
Imports System.Windows

Public Class DocumentTreeItem
    Inherits TreeItem

    Public Sub New(ByRef ViewModel As FileViewModel, ByRef parent As TreeItem, ByRef selectionHandler As TreeViewItemSelectedHandler(Of TreeItem))
        MyBase.New(parent, selectionHandler)
        _viewModel = ViewModel
        Me.Text = ViewModel.DisplayName
        AddHandler _viewModel.PropertyChanged, AddressOf OnViewModelChange
    End Sub

    Public Overrides ReadOnly Property Image As Object
        Get
            Select Case ViewModel().State
                Case FileViewModel.ProcessingState.Success
                    Return Application.Current.FindResource("ImageOKWithPadding")
                Case FileViewModel.ProcessingState.Failure
                    Return Application.Current.FindResource("ImageErrorWithPadding")
                Case Else
                    Return ViewModel().Image
            End Select
        End Get
    End Property

    Private Sub OnViewModelChange()
        NotifyPropertyChanged(Nothing)
    End Sub
End Class
