''' <summary>
''' Checks the text forms of Permissions and Notifications. Permissions write user entries, then
''' "&amp;", then group entries, each as ID|code with L for Read and S for Read_Write, and
''' FromString reads that form back. A string without "&amp;" yields empty permissions, and equality
''' ignores entry order but not the codes. Notifications.FromString drops repeated user IDs while
''' keeping first-seen order, and an empty string reads back as empty.
''' </summary>
Public Class TextFormTests

    <Fact>
    Public Sub PermissionsReadBackTheirTextForm()
        Dim permissions As New Permissions()
        permissions.AddUserPermission(5, Permissions.Permission.Read)
        permissions.AddUserPermission(8, "S")
        Assert.Equal("5|L,8|S&", permissions.ToString())
        Dim read As Permissions = Permissions.FromString(permissions.ToString())
        Assert.Equal(Permissions.Permission.Read_Write, read.UserPermissions()(8))
        Assert.Equal(0, read.GroupPermissions().Count)

        read = Permissions.FromString("&2|K,4|L")
        Assert.Equal(0, read.UserPermissions().Count)
        Assert.Equal(Permissions.Permission.Read, read.GroupPermissions()(4))
        Assert.True(Permissions.FromString("5|L").IsEmpty())
        ' Separate objects with the same entries are equal, in any order; another code is not.
        Assert.True(Permissions.FromString("5|L,8|S&2|K").Equals(Permissions.FromString("8|S,5|L&2|K")))
        Assert.False(Permissions.FromString("5|L&2|K").Equals(Permissions.FromString("5|S&2|K")))
    End Sub

    <Fact>
    Public Sub NotificationsKeepEachUserOnce()
        Dim read = Notifications.FromString("3,7,3")
        Assert.Equal("3,7", read.ToString())
        Assert.Equal("", Notifications.FromString("").ToString())
    End Sub
End Class
