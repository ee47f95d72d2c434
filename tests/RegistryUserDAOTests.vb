Imports Microsoft.Win32

Public Class RegistryUserDAOTests

    <Fact>
    Public Sub AUserIsStoredReadBackAndRemoved()
        Const PATH As String = "Software\RenriRen\ObvidorTests\Users"
        ' Removing the tree, with no error if it is missing, and recreating it gives an empty
        ' users key, so getLocalUsers can only return the user added below.
        Registry.CurrentUser.DeleteSubKeyTree(PATH, False)
        Registry.CurrentUser.CreateSubKey(PATH).Close()
        Dim dao As New RegistryUserDAO(PATH, New ProtectedDataEncryption())
        Dim user As New User With {.ID = 17, .ClientID = 3, .Domain = New Uri("http://localhost:55747/"), .UserName = "anna", .Password = "secret"}

        dao.addLocalUser(user)
        ' The lookup uses the same domain, client ID 3 and user ID 17 that were set on the stored
        ' user.
        Dim read As User = dao.getLocalUser(user.Domain, 3, 17)
        Assert.Equal(user, read)
        Assert.Equal("anna", read.UserName)
        Assert.Equal("secret", read.Password)
        Assert.Equal(New User() {user}, dao.getLocalUsers())

        dao.removeLocalUser(user)
        Assert.Null(dao.getLocalUser(user.Domain, 3, 17))
        ' The key is removed again so later runs start from nothing.
        Registry.CurrentUser.DeleteSubKeyTree(PATH, False)
    End Sub
End Class
