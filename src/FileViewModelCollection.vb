Imports System.Collections.Specialized

''' <summary>
''' The view models of a File collection, kept in step with it: files added to or removed from the
''' source are added or removed here at the same place, and a Reset of the source rebuilds this list.
''' </summary>
Public Class FileViewModelCollection
    Inherits ObservableCollection(Of FileViewModel)

    Private WithEvents _source As ObservableCollection(Of File)

    Public Sub New(ByRef source As ObservableCollection(Of File))
        _source = source
        Fill()
    End Sub

    ''' <summary>
    ''' Returns Nothing when the file (compared by reference) is not in the list.
    ''' </summary>
    Public Function GetItem(file As File) As FileViewModel
        Return Me.FirstOrDefault(Function(x) x.File Is file)
    End Function

    Private Sub Fill()
        If _source Is Nothing Then Return
        For Each f In _source
            Add(New FileViewModel(f))
        Next
    End Sub

    Private Sub Source_CollectionChanged(sender As Object, e As NotifyCollectionChangedEventArgs) Handles _source.CollectionChanged
        If e.Action = NotifyCollectionChangedAction.Reset Then
            Clear()
            Fill()
            Return
        End If
        If e.OldItems IsNot Nothing Then
            For Each f As File In e.OldItems
                Remove(GetItem(f))
            Next
        End If
        If e.NewItems IsNot Nothing Then
            Dim index = e.NewStartingIndex
            For Each f As File In e.NewItems
                If index < 0 OrElse index > Count Then index = Count
                Insert(index, New FileViewModel(f))
                index += 1
            Next
        End If
    End Sub
End Class
