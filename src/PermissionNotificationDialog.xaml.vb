' Lets the user set per-group and per-user permissions and notification flags for a project,
' starting from given defaults. The constructor loads users, groups and the current user, builds
' user view models first and then group view models that link to them. It applies the defaults and
' locks the current user's own rights. On OK the Permissions and Notifications properties are
' rebuilt from the view models for the caller to read.
Imports System.Collections.ObjectModel

Public Class PermissionNotificationDialog
    Private _groups As New ObservableCollection(Of PermissionNotificationViewModel)
    Private _users As New ObservableCollection(Of PermissionNotificationViewModel)


    ''' <summary>
    ''' Stays a fresh empty instance when the dialog is cancelled, because only BtnOk_Click fills
    ''' it.
    ''' </summary>
    Property Permissions As New Permissions
    Property Notifications As New Notifications

    Sub New(
           ByRef userService As IUserService,
           projectID As Integer,
           treeID As Integer,
           defaultPermissions As Permissions
           )

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        ListViewGroups.ItemsSource = _groups
        ListViewUsers.ItemsSource = _users


        Dim users As List(Of User) = Nothing
        Dim groups As List(Of UserGroup) = Nothing
        Dim currectUser As User = Nothing
        ' All three calls share one Try, so any failure shows the error code and leaves both lists
        ' empty.
        Try
            users = userService.getUsersOfProject(projectID)
            groups = userService.GetUserGroupsOfProject(projectID)
            currectUser = userService.GetCurrentUser()
        Catch ex As SystemException
            ErrorDialog.Show(ex.ErrorCode)
            Return
        End Try


        ' Users must be built before groups, since the group loop looks up these user view models.
        For Each user In users
            Dim userVM As New UserPermissionNotificationVM(user.ID)
            userVM.Name = user.Surname & " " & user.Name
            userVM.NotificationsEditable = Not String.IsNullOrEmpty(user.Mail)
            ' A user without a mail address can never be notified, whatever Notify held before.
            userVM.Notify = userVM.Notify And Not String.IsNullOrEmpty(user.Mail)
            _users.Add(userVM)
        Next

        For Each group In groups
            Dim groupVM As New UserGroupPermissionNotificationVM(group.ID)
            For Each user In group.Users
                Dim userVM As UserPermissionNotificationVM = getUserViewModel(user)
                ' Info starts as Nothing, so the first member gets no separator; members A and B
                ' give "A, B".
                If groupVM.Info Is Nothing Then
                    groupVM.Info += userVM.Name
                Else
                    groupVM.Info += ", " & userVM.Name
                End If
                ' The And keeps the flag False once any of the user's groups has fixed
                ' permissions.
                userVM.PermissionsEditable = userVM.PermissionsEditable And Not group.FixedPermissions
                ' The link goes both ways, group to user and user to group.
                userVM.Groups.Add(groupVM)
                groupVM.Users.Add(userVM)
            Next
            groupVM.PermissionsEditable = Not group.FixedPermissions
            groupVM.Name = group.Name
            _groups.Add(groupVM)
        Next

        ' Berechtigungen
        For Each pair As KeyValuePair(Of Integer, Permissions.Permission) In defaultPermissions.GroupPermissions
            ' Defaults for IDs not found in the project are skipped; group defaults are applied
            ' before user defaults.
            Dim groupVM As UserGroupPermissionNotificationVM = getGroupViewModel(pair.Key)
            If groupVM IsNot Nothing Then
                groupVM.SetPermission(pair.Value)
            End If
        Next

        For Each pair As KeyValuePair(Of Integer, Permissions.Permission) In defaultPermissions.UserPermissions
            Dim userVM As UserPermissionNotificationVM = getUserViewModel(pair.Key)
            If userVM IsNot Nothing Then
                userVM.SetPermission(pair.Value)
            End If
        Next
        ' Applied after the defaults, so it overrides any default given for the current user.
        Dim currectUserVM = getUserViewModel(currectUser.ID)
        If Not currectUserVM Is Nothing Then
            'Eigener Account darf seine eigene Berechtigung nicht editieren
            currectUserVM.PermissionsEditable = False
            currectUserVM.ReadWrite = True
            currectUserVM.Read = True
        End If
    End Sub


    ''' <summary>
    ''' Linear search by ID, returning Nothing when no view model matches.
    ''' </summary>
    Private Function getGroupViewModel(groupID As Integer) As UserGroupPermissionNotificationVM
        For Each vm As UserGroupPermissionNotificationVM In _groups
            If vm.ID = groupID Then
                Return vm
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The parameter is compared against user view model IDs despite its name.
    ''' </summary>
    Private Function getUserViewModel(groupID As Integer) As UserPermissionNotificationVM
        For Each vm As UserPermissionNotificationVM In _users
            If vm.ID = groupID Then
                Return vm
            End If
        Next
        Return Nothing
    End Function

    Private Sub BtnOk_Click(sender As Object, e As RoutedEventArgs) Handles BtnOk.Click
        DialogResult = True

        ' Berechtigungen
        Permissions.GroupPermissions.Clear()
        ' When a group has Notify set, every member's ID is added to Notifications, so a user who
        ' also has Notify set is added twice.
        For Each pair As PermissionNotificationViewModel In _groups
            Dim groupVM As UserGroupPermissionNotificationVM = pair
            Permissions.AddGroupPermission(groupVM.ID, groupVM.GetPermission)

            If groupVM.Notify Then
                For Each user As PermissionNotificationViewModel In groupVM.Users
                    Notifications.Add(user.ID)
                Next
            End If
        Next

        ' Cleared and rebuilt from every user view model, matching what the group loop does.
        Permissions.UserPermissions.Clear()

        For Each pair As PermissionNotificationViewModel In _users
            Permissions.AddUserPermission(pair.ID, pair.GetPermission)
            If pair.Notify Then
                Notifications.Add(pair.ID)
            End If
        Next

        Me.Close()
    End Sub


    Private Sub BtnCancel_Click(sender As Object, e As RoutedEventArgs) Handles BtnCancel.Click
        ' Closes without setting DialogResult, so Permissions and Notifications stay as they were
        ' created.
        Me.Close()
    End Sub
End Class
