' Lists one row per new file version, together with the files found for it, so the user can choose
' from them. Callers add rows with AddFile, and after OK they look each file up by equality
' through UpdateFile and GetSelectedVersion.
Imports System
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Windows
Imports System.Windows.Controls

Class FileSearchResultDialog
    Public items As New ObservableCollection(Of UploadActionViewModel)

    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()

        Me.ListView.ItemsSource = items
    End Sub

    Public Sub AddFile(ByRef newVersion As File, ByRef found As List(Of File))
        items.Add(New UploadActionViewModel(newVersion, found))
    End Sub

    ''' <summary>
    ''' Returns the Update flag of the first row whose new version equals the file, or False when no
    ''' row matches.
    ''' </summary>
    Public Function UpdateFile(ByRef file As File)
        For Each item In items
            If item.NewVersion.Equals(file) Then
                Return item.Update
            End If
        Next
        Return False
    End Function

    Public Function GetSelectedVersion(ByRef file As File) As File
        For Each item In items
            If item.NewVersion.Equals(file) Then
                Return item.Selected.File
            End If
        Next
        Return Nothing
    End Function

    Private Sub BtnOk_Click(sender As Object, e As RoutedEventArgs) Handles BtnOk.Click
        For Each item In items
            ' Only a row marked for update blocks OK when it has no selection; rows not marked for
            ' update may stay unselected.
            If item.Selected Is Nothing And item.Update Then
                MessageBox.Show(Me.FindResource("SelectAllFileVersionsMsg"))
                Return
            End If
        Next
        Me.DialogResult = True
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As RoutedEventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub Window_SizeChanged(sender As Object, e As SizeChangedEventArgs) Handles Me.SizeChanged
        Dim view As GridView = ListView.View
        ' Takes 300 off the window width and splits the rest across the first two columns: 900
        ' gives 300 each, while 600 gives 150, which is raised to 200.
        Dim width As Double = (e.NewSize.Width - 300) / 2
        If (width < 200) Then
            width = 200
        End If
        view.Columns(0).Width = width
        view.Columns(1).Width = width
    End Sub
End Class
