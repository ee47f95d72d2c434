''' <summary>
''' Viewmodel for user groups
''' </summary>
Public Class UserGroupPermissionNotificationVM
    Inherits PermissionNotificationViewModel

    Public Property Users As List(Of PermissionNotificationViewModel)

    Public Sub New(id As Integer)
        MyBase.New(id)
        Users = New List(Of PermissionNotificationViewModel)
    End Sub

    ''' <summary>
    ''' A group's permission is the lowest of its users' permissions; with no users it stays
    ''' Read_Write.
    ''' </summary>
    Public Overrides Sub Update()
        Dim per As Permissions.Permission = Permissions.Permission.Read_Write
        For Each user As PermissionNotificationViewModel In Users
            ' This relies on the enum ordering, where a smaller value means less permission.
            If user.GetPermission() < per Then
                per = user.GetPermission()
            End If
        Next
        SetPermission(per)
        NotifyPropertyChanged(Nothing)
    End Sub

    ''' <summary>
    ''' call this method if any other permission changed
    ''' </summary>
    Public Overrides Sub Changed()
        ' Pushes a group change down: each user recomputes its permission from its own groups.
        For Each user As PermissionNotificationViewModel In Users
            user.Update()
        Next
    End Sub
End Class
''' <summary>
''' Viewmodel for users
''' </summary>
Public Class UserPermissionNotificationVM
    Inherits PermissionNotificationViewModel

    Public Property Groups As List(Of PermissionNotificationViewModel)

    Public Sub New(id As Integer)
        MyBase.New(id)
        Groups = New List(Of PermissionNotificationViewModel)
    End Sub

    ''' <summary>
    ''' A user's permission is the highest of its groups' permissions; with no groups it stays None.
    ''' </summary>
    Public Overrides Sub Update()
        Dim per As Permissions.Permission = Permissions.Permission.None
        For Each group In Groups
            If group.GetPermission() > per Then
                per = group.GetPermission()
            End If
        Next
        SetPermission(per)
        NotifyPropertyChanged(Nothing)
    End Sub

    ''' <summary>
    ''' call this method if any other permission changed
    ''' </summary>
    Public Overrides Sub Changed()
        ' Pushes a user change up: each group recomputes its permission from its own users.
        For Each group In Groups
            group.Update()
        Next
    End Sub
End Class
