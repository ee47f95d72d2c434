''' <summary>
''' Wraps another IUserDAO and refreshes each user it reads with details from the user web service,
''' while writes go straight to the wrapped DAO. DataSourceChanged events raised by the wrapped DAO
''' are re-raised as this object's own DataSourceChanged.
''' </summary>
Public Class UserDAODecorator
    Implements IUserDAO

    Private _dao As IUserDAO
    Private _webservice As IUserWebService

    Public Event DataSourceChanged() _
        Implements IUserDAO.DataSourceChanged

    Public Sub New(ByRef webservice As IUserWebService, ByRef dao As IUserDAO)
        _webservice = webservice
        _dao = dao
        ' Subscribing here forwards the wrapped store's change notifications to this object's
        ' listeners.
        AddHandler _dao.DataSourceChanged, AddressOf OnDataSourceChanged
    End Sub

    Public Function getLocalUser(domain As Uri, clientID As Integer, userID As Integer) As User _
        Implements IUserDAO.getLocalUser
        Dim user As User = _dao.getLocalUser(domain, clientID, userID)
        Return syncUser(user)
    End Function

    Public Function getLocalUsers() As List(Of User) _
        Implements IUserDAO.getLocalUsers
        Dim users As New List(Of User)
        For Each user In _dao.getLocalUsers()
            users.Add(syncUser(user))
        Next
        Return users
    End Function

    Public Sub addLocalUser(ByRef user As User) _
        Implements IUserDAO.addLocalUser
        _dao.addLocalUser(user)
    End Sub

    Public Sub removeLocalUser(ByRef user As User) _
        Implements IUserDAO.removeLocalUser
        _dao.removeLocalUser(user)
    End Sub

    ''' <summary>
    ''' Returns the web-service copy with the locally stored user name and password copied onto it,
    ''' because the service's getUser sets no password. A Nothing input stays Nothing. When the
    ''' service returns Nothing, for example because no current user is set, the local record comes
    ''' back unchanged.
    ''' </summary>
    Private Function syncUser(ByRef user As User) As User
        If user Is Nothing Then
            Return user
        End If
        Dim webServiceUser As User = _webservice.getUser(user.Domain, user.ClientID, user.ID)
        If webServiceUser Is Nothing Then
            Return user
        End If
        webServiceUser.UserName = user.UserName
        webServiceUser.Password = user.Password
        Return webServiceUser
    End Function

    Private Sub OnDataSourceChanged()
        RaiseEvent DataSourceChanged()
    End Sub
End Class
