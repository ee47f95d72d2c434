''' <summary>
''' User calls to the web service: Login, getUser by domain, client and user ID, and a project's
''' users and groups requested for a given user.
''' </summary>
Public Interface IUserWebService
    Inherits IServiceBase
    Function Login(ByRef user As User) As User
    Function getUser(Domain As Uri, clientID As Integer, userID As Integer) As User
    Function GetUserGroupsOfProject(ByRef user As User, ProjectID As Integer) As List(Of UserGroup)
    Function getUsersOfProject(ByRef user As User, ProjectID As Integer) As List(Of User)
End Interface
