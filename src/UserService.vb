' Keeps the signed-in user for the session, logs users in through the user web service, and
' manages a locally stored list of users through the user DAO. Project queries send the current
' user to the web service and first require it to pass UserValidator.validateID, so Login or
' SetCurrentUser must come before them. DAO and web service failures are rethrown through
' SystemException.Wrap. Validation errors are thrown before the Try blocks and reach callers
' unchanged.
Imports log4net

Public Class UserService
    Implements IUserService

    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(UserService))

    Private _userWebService As IUserWebService
    Private _userValidator As UserValidator
    Private _userDAO As IUserDAO
    Private _currentUser As User

    Public Event UserLoggedOut As IUserService.UserLoggedOutEventHandler Implements IUserService.UserLoggedOut
    Public Event UserLoggedIn As IUserService.UserLoggedInEventHandler Implements IUserService.UserLoggedIn
    Public Event DataSourceChanged As IUserService.DataSourceChangedEventHandler Implements IUserService.DataSourceChanged

    Public Sub New(ByRef userDAO As IUserDAO, ByRef userWebService As IUserWebService, ByRef userValidator As UserValidator)
        _userDAO = userDAO
        _userWebService = userWebService
        _userValidator = userValidator
        ' The DAO's DataSourceChanged is relayed through OnDataSourceChanged, so listeners
        ' subscribe to this service rather than to the DAO.
        AddHandler _userDAO.DataSourceChanged, AddressOf Me.OnDataSourceChanged
    End Sub

    Public Sub OnDataSourceChanged()
        RaiseEvent DataSourceChanged()
    End Sub

    Public Sub SetCurrentUser(ByRef user As User) Implements IUserService.SetCurrentUser
        Log.Info("SetCurrentUser")
        ' No validation is done here, so Nothing or a partly filled user can become the current
        ' user.
        _currentUser = user
    End Sub

    Public Function GetCurrentUser() As User Implements IUserService.GetCurrentUser
        Log.Info("GetCurrentUser")
        Return _currentUser
    End Function

    Public Sub Logout() Implements IUserService.Logout
        Log.Info("Logout")
        _currentUser = Nothing
        RaiseEvent UserLoggedOut()
    End Sub

    Public Function Login(ByRef user As User) As User Implements IUserService.Login
        Log.Info("Login: " + user.ToString)
        Try
            ' Because user is ByRef, the caller's variable is replaced with the web service
            ' result, Nothing included. UserLoggedIn is raised before _currentUser is set, so
            ' handlers calling GetCurrentUser still see the previous user. When the result is
            ' Nothing, the current user is left as it was.
            user = _userWebService.Login(user)
            If Not (user Is Nothing) Then
                RaiseEvent UserLoggedIn(user)
                _currentUser = user
                Return user
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Log.Error(ex.Message, ex)
            Throw SystemException.Wrap(ex)
        End Try
    End Function

    Public Sub addLocalUser(ByRef user As User) Implements IUserService.addLocalUser
        Log.Info("addUser:" + user.ToString)
        _userValidator.validateForAdd(user)
        ' A user already in the local list, by the User type's equality, is skipped without error,
        ' so adding it twice stores it once.
        If Not Me.getLocalUsers.Contains(user) Then
            Try
                _userDAO.addLocalUser(user)
            Catch ex As Exception
                Throw SystemException.Wrap(ex)
            End Try
        End If
    End Sub

    Public Sub removeLocalUser(ByRef user As User) Implements IUserService.removeLocalUser
        Log.Info("removeUser:" + user.ToString)
        ' Removal needs only an ID, unlike adding, which checks name, password and domain.
        _userValidator.validateForRemove(user)
        Try
            _userDAO.removeLocalUser(user)
        Catch ex As Exception
            Throw SystemException.Wrap(ex)
        End Try
    End Sub

    Public Function getLocalUser(host As Uri, clientID As Integer, userID As Integer) As User Implements IUserService.getLocalUser
        Log.Info("getUser:" + CStr(clientID) + " - " + CStr(userID))
        Try
            Return _userDAO.getLocalUser(host, clientID, userID)
        Catch ex As Exception
            Throw SystemException.Wrap(ex)
        End Try
    End Function

    Public Function getLocalUsers() As List(Of User) Implements IUserService.getLocalUsers
        Log.Info("getAllUsers")
        Try
            Return _userDAO.getLocalUsers
        Catch ex As Exception
            Throw SystemException.Wrap(ex)
        End Try
    End Function

    Public Function GetUserGroupsOfProject(ProjectID As Integer) As List(Of UserGroup) Implements IUserService.GetUserGroupsOfProject
        Log.Info("GetUserGroupsOfProject: " + CStr(ProjectID))
        _userValidator.validateID(_currentUser)
        Try
            Return _userWebService.GetUserGroupsOfProject(_currentUser, ProjectID)
        Catch ex As Exception
            Throw SystemException.Wrap(ex)
        End Try
    End Function

    Public Function getUsersOfProject(ProjectID As Integer) As List(Of User) Implements IUserService.getUsersOfProject
        Log.Info("getUsersOfProject: " + CStr(ProjectID))
        _userValidator.validateID(_currentUser)
        Try
            Return _userWebService.getUsersOfProject(_currentUser, ProjectID)
        Catch ex As Exception
            Throw SystemException.Wrap(ex)
        End Try
    End Function

End Class
