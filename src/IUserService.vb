''' <summary>
''' Login and current-user state, plus local user records and project membership. Login returns a
''' User, SetCurrentUser and GetCurrentUser hold the current user, and UserLoggedIn, UserLoggedOut
''' and DataSourceChanged notify listeners.
''' </summary>
Public Interface IUserService
    Event UserLoggedIn(ByRef user As User)
    Event UserLoggedOut()
    Event DataSourceChanged()
    Sub SetCurrentUser(ByRef user As User)
    Function GetCurrentUser() As User
    Sub Logout()
    Function Login(ByRef user As User) As User
    Sub addLocalUser(ByRef user As User)
    Sub removeLocalUser(ByRef user As User)
    Function getLocalUser(host As Uri, clientID As Integer, userID As Integer) As User
    Function getLocalUsers() As List(Of User)
    Function GetUserGroupsOfProject(ProjectID As Integer) As List(Of UserGroup)
    Function getUsersOfProject(ProjectID As Integer) As List(Of User)
End Interface
