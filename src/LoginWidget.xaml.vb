' Provides a WPF login control that lets the user either pick a stored local user or type a
' domain, user name and password, then logs in through the user service and raises UserLoggedIn on
' success. init must run first: it stores the services, binds the list to the shared _users
' collection, fills it, optionally tries an automatic login, and then subscribes to the service's
' DataSourceChanged event. UpdateUI copies the selected user into the input fields, and editing
' any field clears the selection again. Service errors are caught and shown through ErrorDialog
' rather than propagated.
Imports System.Collections.ObjectModel
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives

Public Class LoginWidget
    Inherits UserControl

    ''' <summary>
    ''' The user is passed ByRef, so a handler that assigns the parameter replaces the value in
    ''' Login's own variable.
    ''' </summary>
    Public Delegate Sub UserLoggedInEventHandler(ByRef user As User)

    Public Event UserLoggedIn As UserLoggedInEventHandler

    Private _userService As IUserService
    Private _settingsService As ISettingsService
    ''' <summary>
    ''' This collection is the list's ItemsSource. It is only refilled by updateUserListView, and
    ''' its count decides whether the user column is shown.
    ''' </summary>
    Private _users As New ObservableCollection(Of User)


    Sub init(ByRef userService As IUserService, ByRef settingsService As ISettingsService, autoLogin As Boolean)
        _userService = userService
        _settingsService = settingsService

        ListView.ItemsSource = _users
        ListView.SelectedIndex = 0

        CheckBoxSaveLoginData.IsChecked = False
        updateUserListView()

        Try
            If autoLogin Then
                ' Errors from the lookup or the login are shown in a dialog, so init still goes on
                ' to subscribe to DataSourceChanged.
                Dim autoLoginUser As User = getAutoLoginUser()
                Login(autoLoginUser)
            End If

        Catch ex As SystemException
            ErrorDialog.Show(ex.ErrorCode)
        End Try

        AddHandler _userService.DataSourceChanged, AddressOf updateUserListView
    End Sub


    Private Sub updateUserListView()
        ' The bound collection is cleared before refilling, so a failed fetch leaves the list
        ' empty or partly filled.
        _users.Clear()
        Try
            'Update available Users
            For Each user In _userService.getLocalUsers
                _users.Add(user)
            Next
            UpdateUI()
        Catch ex As SystemException
            ErrorDialog.Show(ex.ErrorCode)
        End Try
    End Sub

    Private Function createUserFromLoginData() As User
        Dim user As New User
        If Not tbDomain.Text.StartsWith("http") Then
            user.Domain = New Uri("http://" & tbDomain.Text, UriKind.Absolute)
        Else
            user.Domain = New Uri(tbDomain.Text, UriKind.Absolute)
        End If
        user.UserName = tbUsername.Text
        user.Password = PasswordBox.Password
        Return user
    End Function


    Private Function getAutoLoginUser() As User
        Dim rawUser As User = _settingsService.getAutoLoginUser

        If Not rawUser Is Nothing Then
            ' Settings hold only identifying fields. The full stored user, with its credentials,
            ' is looked up by domain, client ID and ID.
            Return _userService.getLocalUser(rawUser.Domain, rawUser.ClientID, rawUser.ID)
        Else
            Return Nothing
        End If
    End Function


    Private Function Login(ByRef user As User) As Boolean
        If user Is Nothing Then
            Return False
        End If

        Try
            ' The ByRef parameter is overwritten with the service result, so the caller afterwards
            ' holds the logged-in user or Nothing.
            user = _userService.Login(user)
            ' The control is disabled only on success. It is re-enabled when it becomes visible
            ' again.
            IsEnabled = user Is Nothing

            If Not user Is Nothing Then
                RaiseEvent UserLoggedIn(user)
                Return True
            End If
        Catch ex As SystemException
            IsEnabled = True
            ErrorDialog.Show(ex.ErrorCode)
        End Try

        Return False
    End Function


    Private Sub btnLogin_Click(sender As Object, e As RoutedEventArgs) Handles btnLogin.Click
        Try
            Dim user As User = Nothing
            ' A selected stored user takes precedence over the typed fields. Typing clears the
            ' selection, so typed data is used only after an edit.
            If ListView.SelectedItem IsNot Nothing Then
                user = CType(ListView.SelectedItem, User)
            Else
                user = createUserFromLoginData()
            End If

            If Login(user) Then
                ' The user is saved only when the login succeeded and the box is ticked.
                If CheckBoxSaveLoginData.IsChecked Then
                    _userService.addLocalUser(user)
                End If
            End If

            If user IsNot Nothing Then
                tbDomain.Text = user.Domain.ToString
            End If
        Catch UriFormatEx As UriFormatException
            ErrorDialog.Show(ErrorCode.InvalidDomain)
        Catch ex As SystemException
            ErrorDialog.Show(ex.ErrorCode)
        End Try
    End Sub


    Private Sub btnRemove_Click(sender As Object, e As RoutedEventArgs) Handles btnRemove.Click
        Try
            If ListView.SelectedItem Is Nothing Then
                Return
            End If

            ' Only the service is asked to remove the user. The list here changes only when
            ' updateUserListView runs.
            _userService.removeLocalUser(ListView.SelectedItem)
        Catch ex As SystemException
            ErrorDialog.Show(ex.ErrorCode)
        End Try
    End Sub

    Private Sub ListView_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles ListView.SelectionChanged
        UpdateUI()
    End Sub

    ''' <summary>
    ''' Any manual edit deselects the stored user, so the login uses the edited values.
    ''' </summary>
    Private Sub TextChangedEvent(sender As Object, e As TextChangedEventArgs)
        ListView.SelectedItem = Nothing
    End Sub
    Private Sub PasswordChanged(sender As Object, e As RoutedEventArgs)
        ListView.SelectedItem = Nothing
    End Sub


    Private Sub UserControl_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        'Prevent multiple assigns of EventHandlers (if this Control is reloaded)
        RemoveHandler tbDomain.TextChanged, AddressOf TextChangedEvent
        RemoveHandler tbUsername.TextChanged, AddressOf TextChangedEvent
        RemoveHandler PasswordBox.PasswordChanged, AddressOf PasswordChanged

        AddHandler tbDomain.TextChanged, AddressOf TextChangedEvent
        AddHandler tbUsername.TextChanged, AddressOf TextChangedEvent
        AddHandler PasswordBox.PasswordChanged, AddressOf PasswordChanged
        UpdateUI()
    End Sub
    Private Sub UpdateUI()
        'Switch handler off
        RemoveHandler tbDomain.TextChanged, AddressOf TextChangedEvent
        RemoveHandler tbUsername.TextChanged, AddressOf TextChangedEvent
        RemoveHandler PasswordBox.PasswordChanged, AddressOf PasswordChanged


        ' A width of 0 hides the user list when no local users exist. Otherwise the column is 400
        ' wide.
        ColumnUserSelection.Width = New GridLength(If(_users.Count = 0, 0, 400))

        'Clear Logindata
        PasswordBox.Clear()
        CheckBoxSaveLoginData.IsChecked = False

        btnRemove.IsEnabled = False
        Dim selectedItem = ListView.SelectedItem
        If selectedItem IsNot Nothing Then
            tbDomain.Text = selectedItem.Domain.AbsoluteUri
            tbUsername.Text = selectedItem.UserName
            PasswordBox.Password = selectedItem.Password
            btnRemove.IsEnabled = True
        End If

        'Switch handler on
        AddHandler tbDomain.TextChanged, AddressOf TextChangedEvent
        AddHandler tbUsername.TextChanged, AddressOf TextChangedEvent
        AddHandler PasswordBox.PasswordChanged, AddressOf PasswordChanged
    End Sub

    Private Sub UserControl_IsVisibleChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles Me.IsVisibleChanged
        ' This runs only on a change from hidden to visible. It re-enables the control after a
        ' successful login disabled it, and refreshes the fields.
        If CType(e.NewValue, Boolean) AndAlso Not e.OldValue Then
            IsEnabled = True
            UpdateUI()
        End If
    End Sub

    Private Sub PasswordBox_GotFocus(sender As Object, e As RoutedEventArgs) Handles PasswordBox.GotFocus
        ' Selecting the whole password lets new typing replace it.
        PasswordBox.SelectAll()
    End Sub
End Class
