' Talks to a remote user service through the proxy and helpers inherited from WebServiceBase. Each
' call passes the encrypted KEY and _dbID, and tabular results come back as zipped bytes that
' ZipToXml turns into a DataSet. Login resolves the client from the first label of the host,
' switches the URI to https when the client requires it, checks the credentials and keeps the
' current user, which getUser needs before it returns anything. The project methods build user or
' group lists from those DataSets and sort them.
Imports log4net

Public Class UserWebService
    Inherits WebServiceBase
    Implements IUserWebService

    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(UserWebService))

    Public Sub New(ByRef encryption As IEncryption)
        MyBase.New(encryption)
    End Sub

    Public Overloads Sub setCurrentUser(ByRef user As User) _
        Implements IUserWebService.setCurrentUser
        MyBase.setCurrentUser(user)
    End Sub
    Public Function Login(ByRef user As User) As User _
        Implements IUserWebService.Login
        Log.Info("Login: " & user.ToString())
        ' The current user is set before the lookups and reset to Nothing on either failure below,
        ' so a failed login leaves no current user.
        MyBase.setCurrentUser(user)

        ' For a host such as "acme.example.com" the client lookup uses "acme".
        Dim clientID As Integer = getClientID(user.Domain.Host.Split(".")(0))

        If getClientSSL(clientID) Then
            ' Rewrites the scheme text, so the returned user and later calls built from it use
            ' https for this client.
            user.Domain = New Uri(Replace(user.Domain.ToString(), "http://", "https://"), UriKind.Absolute)
        End If

        Dim userID As Integer = getUserID(clientID, user.UserName, user.Password)

        ' A client or user ID of zero or less from the service means no match was found.
        If clientID <= 0 Then
            MyBase.setCurrentUser(Nothing)
            Log.Error("subdomain '" & user.Domain.Host.Split(".")(0) & "' not found")
            Throw New SystemException(ErrorCode.UrlNotFound)
        End If

        If userID <= 0 Then
            MyBase.setCurrentUser(Nothing)
            Log.Error("username or password invalid")
            Throw New SystemException(ErrorCode.InvalidLoginData)
        End If

        Dim webuser As User = getUser(user.Domain, clientID, userID)
        ' The returned user carries the password given at login, because getUser fills only name
        ' and contact fields.
        webuser.Password = user.Password
        Return webuser
    End Function

    Public Function getUser(Domain As Uri, clientID As Integer, userID As Integer) As User _
        Implements IUserWebService.getUser
        Log.Info("getUser: clientID: " & clientID & " - userID " & userID)

        ' Without a current user nothing is fetched and Nothing is returned, which the decorator
        ' treats as having no remote data.
        If _currentUser Is Nothing Then
            Return Nothing
        End If

        Dim userZip As Byte() = _
            _obvidorWebService.fcGetUserData(_encryption.encryptString(KEY), _dbID, clientID, userID)
        If userZip Is Nothing Then
            Return Nothing
        End If

        Dim userDS As DataSet = ZipToXml(userZip)
        ' Only the first row is read. Columns 0 to 4 hold user name, name, surname, mail and phone
        ' by position, and any non-string value such as DBNull becomes an empty string.
        If userDS.Tables(0).Rows.Count = 0 Then
            Return Nothing
        End If

        Dim row As DataRow = userDS.Tables(0).Rows(0)

        Dim user As New User
        user.Domain = Domain
        user.ClientID = clientID
        user.ID = userID
        user.UserName = If(TypeOf (row.Item(0)) Is String, row.Item(0), "")
        user.Name = If(TypeOf (row.Item(1)) Is String, row.Item(1), "")
        user.Surname = If(TypeOf (row.Item(2)) Is String, row.Item(2), "")
        user.Mail = If(TypeOf (row.Item(3)) Is String, row.Item(3), "")
        user.Phone = If(TypeOf (row.Item(4)) Is String, row.Item(4), "")

        Return user
    End Function

    Public Function GetUserGroupsOfProject(ByRef user As User, ProjectID As Integer) As List(Of UserGroup) _
        Implements IUserWebService.GetUserGroupsOfProject
        Log.Info("GetUserGroupsOfProject: " & user.ToString() & " - " & ProjectID)

        Dim groupsZip As Byte() = _
            _obvidorWebService.fcGetUserGroupsOfProject(_encryption.encryptString(KEY), _dbID, user.ClientID, ProjectID)
        Dim groupsDS As DataSet = ZipToXml(groupsZip)

        ' A Nothing result from ZipToXml is reported as a data source failure.
        If groupsDS Is Nothing Then
            Log.Error("reading usergroups of project failed")
            Throw New SystemException(ErrorCode.DatasourceError, "reading usergroups of project failed")
        End If

        Dim groups As New List(Of UserGroup)
        For Each groupRow As DataRow In groupsDS.Tables(0).Rows
            Dim group As New UserGroup()
            group.ID = groupRow.Item(0)
            group.Name = groupRow.Item(1)
            group.FixedPermissions = groupRow.Item(2)
            ' Each group costs one more service call to fetch its member IDs.
            group.Users = getUsersOfGroup(user, ProjectID, group.ID)
            groups.Add(group)
        Next

        ' Groups are ordered by name using String.CompareTo, which compares culture-sensitively.
        groups.Sort(Function(x, y) x.Name.CompareTo(y.Name))

        Return groups
    End Function

    Public Function getUsersOfProject(ByRef user As User, ProjectID As Integer) As List(Of User) _
        Implements IUserWebService.getUsersOfProject
        Log.Info("getUsersOfProject: " & user.ToString() & " - " & ProjectID)

        Dim userZip As Byte() = _
            _obvidorWebService.fcGetUsersOfProject(_encryption.encryptString(KEY), _dbID, user.ClientID, ProjectID)
        Dim usersDS As DataSet = ZipToXml(userZip)

        If usersDS Is Nothing Then
            Log.Error("reading users of project failed")
            Throw New SystemException(ErrorCode.DatasourceError, "reading users of project failed")
        End If

        Dim users As New List(Of User)
        For Each row As DataRow In usersDS.Tables(0).Rows
            ' Each listed ID is loaded with its own getUser call; that call can return Nothing,
            ' for example when no user is current, and such entries are added as they are.
            Dim projectUser As User = getUser(user.Domain, user.ClientID, row.Item(0))
            users.Add(projectUser)
        Next

        users.Sort(Function(x, y) x.Surname.CompareTo(y.Surname))

        Return users
    End Function

    Private Function getClientID(subdomain As String) As Integer

        Return _obvidorWebService.fcGetManID(_encryption.encryptString(KEY), _dbID, subdomain)
    End Function

    Private Function getClientSSL(clientID As Integer) As Boolean

        Return _obvidorWebService.fcGetManSSL(_encryption.encryptString(KEY), _dbID, clientID)
    End Function

    Private Function getUserID(clientID As Integer, username As String, password As String) As Integer

        Return _obvidorWebService.fcGetUserID(_encryption.encryptString(KEY), _dbID, clientID, _encryption.encryptString(username), _encryption.encryptString(password))
    End Function

    Private Function getUsersOfGroup(ByRef user As User, ProjectID As Integer, groupID As Integer) As List(Of Int32)
        ' Points the shared proxy at this user's service URL before the call, and the URL stays
        ' set for every later call on the proxy.
        _obvidorWebService.Url = user.WebServiceUrl().ToString()
        Dim userZip As Byte() = _
            _obvidorWebService.fcGetUsersOfGroup(_encryption.encryptString(KEY), _dbID, user.ClientID, ProjectID, groupID)
        Dim userDS As DataSet = ZipToXml(userZip)

        Dim users As New List(Of Integer)
        For Each row As DataRow In userDS.Tables(0).Rows
            ' Column 0 of each row is taken as the member's user ID.
            users.Add(row.Item(0))
        Next

        'returns the user ids of the users
        Return users
    End Function
End Class
