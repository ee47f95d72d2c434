' A modal login window: LoginWidget receives the services, and its UserLoggedIn event stores the
' user and closes the dialog with result True.
Partial Public Class LoginDialog

    Public Property User() As User

    Public Sub New(ByRef userService As IUserService, ByRef settingsService As ISettingsService)

        InitializeComponent()
        LoginWidget.init(userService, settingsService, False)
        AddHandler LoginWidget.UserLoggedIn, AddressOf LoggedIn
    End Sub

    Private Sub LoggedIn(ByRef loggedInUser As User)
        Me.User = loggedInUser
        Me.DialogResult = True
    End Sub
End Class
