''' <summary>
''' Interaktionslogik für TextInputDialog.xaml
''' </summary>
Partial Public Class TextInputDialog

    Public Sub New(ByVal dialogTitle As String)
        InitializeComponent()
        Me.Title = dialogTitle
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As RoutedEventArgs) Handles BtnOk.Click
        ' Setting DialogResult closes the modal window with True; callers then read the entry
        ' through getText.
        Me.DialogResult = True
    End Sub

    Function getText() As String
        Return TextBox.Text
    End Function

    Private Sub TextBox_TextChanged(sender As Object, e As TextChangedEventArgs) Handles TextBox.TextChanged
        ' OK is enabled only while the box holds at least one character; whitespace alone counts.
        BtnOk.IsEnabled = Not String.IsNullOrEmpty(TextBox.Text)
    End Sub

End Class
