' About window that shows a version label and opens its hyperlinks in the system's default
' handler; the settings service is read only once, in the constructor.
Imports System.Windows
Imports System.Windows.Navigation

Public Class AboutDialog

    Public Sub New(ByRef settingsService As ISettingsService)
        InitializeComponent()

        LabelVersion.Content = Application.Current.FindResource("Version") + " " + settingsService.getObvidorVersion()

    End Sub

    Private Sub Hyperlink_RequestNavigate(ByVal sender As Object, ByVal e As System.Windows.Navigation.RequestNavigateEventArgs)
        Process.Start(New ProcessStartInfo(e.Uri.AbsoluteUri))
        ' Marking the event handled stops it from routing further up the element tree.
        e.Handled = True
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As Windows.RoutedEventArgs) Handles BtnOk.Click
        Me.Close()
    End Sub
End Class
