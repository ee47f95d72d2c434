''' <summary>
''' User jobs through the client's own classes against the server stand-in: log-in, saved logins,
''' groups and users, projects and folders, info field settings.
''' </summary>
<Collection("Server")>
Public Class ServerUserTests

    <Fact>
    Public Sub LogInGivesTheUserWithHisProfile()
        Dim user = ServerFixture.LogIn("anna", "anna-pw")
        ' The server returns user ID 1 and client ID 1 with the profile fields, and the password
        ' given at login is kept on the user.
        Assert.Equal({1, 1}, {user.ID, user.ClientID})
        Assert.Equal({"anna", "anna-pw", "Anna", "Berger", "anna@example.org"}, {user.UserName, user.Password, user.Name, user.Surname, user.Mail})
    End Sub

    <Theory>
    <InlineData("anna", "wrong", ServerFixture.Domain, ErrorCode.InvalidLoginData)>
    <InlineData("anna", "anna-pw", "http://127.0.0.1:55747/", ErrorCode.UrlNotFound)>
    Public Sub AFailedLogInSaysWhy(name As String, password As String, domain As String, code As ErrorCode)
        Dim ex = Assert.Throws(Of Obvidor.SystemException)(Sub() ServerFixture.LogIn(name, password, domain))
        Assert.Equal(code, ex.ErrorCode)
    End Sub

    <Fact>
    Public Sub ASavedLogInIsReadBackWithTheServersProfile()
        Dim users = ServerFixture.NewUserService()
        Dim saved As New User With {.ID = 2, .ClientID = 1, .Domain = New Uri(ServerFixture.Domain), .UserName = "bruno", .Password = "bruno-pw"}
        ' Login comes first; the saved user read back then carries a surname and phone that were
        ' never set on it, both taken from the server's profile.
        users.Login(New User With {.Domain = saved.Domain, .UserName = "anna", .Password = "anna-pw"})
        users.addLocalUser(saved)
        Dim read = users.getLocalUser(saved.Domain, 1, 2)
        ' The saved entry is removed before the assertions, so a failure leaves nothing behind in
        ' the registry.
        users.removeLocalUser(saved)
        Assert.Equal({"bruno", "bruno-pw", "Albrecht", "+43 1 6789"}, {read.UserName, read.Password, read.Surname, read.Phone})
    End Sub

    <Fact>
    Public Sub GroupsAndUsersOfAProject()
        Dim users = ServerFixture.NewUserService()
        users.Login(New User With {.Domain = New Uri(ServerFixture.Domain), .UserName = "anna", .Password = "anna-pw"})
        Dim groups = users.GetUserGroupsOfProject(1)
        Assert.Equal({"Builders", "Planners"}, groups.Select(Function(g) g.Name))
        ' groups(0) is "Builders" with user 2 only, and groups(1) is "Planners" with users 1 and
        ' 2.
        Assert.Equal({2}, groups(0).Users)
        Assert.Equal({1, 2}, groups(1).Users)
        Assert.True(groups(1).FixedPermissions)
        Assert.Equal({"Albrecht", "Berger"}, users.getUsersOfProject(1).Select(Function(u) u.Surname))
    End Sub

    <Fact>
    Public Sub ProjectsAndAFolderTree()
        Dim projects As New ProjectService(New ProjectWebService(New RijndaelManagedEncryption()))
        projects.setCurrentUser(ServerFixture.LogIn("anna", "anna-pw"))
        Assert.Equal({"Archive", "Office North"}, projects.getAllProjects().Select(Function(p) p.Name))
        Dim root = projects.getProject(1).DirRootNode
        Assert.Equal("Office North", root.Text)
        Assert.Equal({"Plans", "Minutes"}, root.Children.Select(Function(n) n.Text))
        ' Single throws unless "Plans" has exactly one child folder.
        Dim floor = root.Children(0).Children.Single()
        Assert.Equal("\Plans\Floor 1\", floor.getPath())
        ' "Floor 1" is writeable but refuses new folders while "Minutes" is the reverse;
        ' ServerFileTests relies on both when it creates folders under 4 and fails under 3.
        Assert.Equal({True, False}, {floor.Writeable, floor.CreateFolder})
        Assert.Equal({False, True}, {root.Children(1).Writeable, root.Children(1).CreateFolder})
    End Sub

    <Fact>
    Public Sub InfoFieldsAndTheirNamesInBothLanguages()
        Dim settings As New SettingsWebService(New RijndaelManagedEncryption())
        settings.setCurrentUser(ServerFixture.LogIn("anna", "anna-pw"))
        Assert.True(settings.FileInfoFieldsEnabled())
        ' Both languages give the four names in the same order, so each position names the same
        ' field.
        Assert.Equal({"Bauteil", "Geschoss", "Gewerk", "Plannummer"}, settings.getFileInfoFieldNotations(ISettingsService.Language.German))
        Assert.Equal({"Component", "Floor", "Trade", "Plan number"}, settings.getFileInfoFieldNotations(ISettingsService.Language.English))
    End Sub
End Class
