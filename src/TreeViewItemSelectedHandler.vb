''' <summary>
''' Records selected items as Update reports them (a Nothing flag removes, as False does) and raises
''' SelectionChanged only when Notify is called; GetSelected hands out a copy.
''' </summary>
Public Class TreeViewItemSelectedHandler(Of T)

    Public Event SelectionChanged()

    Private SelectedTreeItems As List(Of T) = New List(Of T)

    Public Sub Update(item As T, selected As Boolean?)
        If selected Then
            SelectedTreeItems.Add(item)
        Else
            SelectedTreeItems.Remove(item)
        End If
    End Sub

    Public Function GetSelected() As List(Of T)
        Return New List(Of T)(SelectedTreeItems)
    End Function

    Public Sub Notify()
        RaiseEvent SelectionChanged()
    End Sub

End Class
