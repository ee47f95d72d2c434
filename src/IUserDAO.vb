''' <summary>
''' Local store of User records, each looked up by domain Uri, client ID and user ID.
''' </summary>
Public Interface IUserDAO
    Event DataSourceChanged()
    Sub addLocalUser(ByRef user As User)
    Function getLocalUser(domain As Uri, clientID As Integer, userID As Integer) As User
    Function getLocalUsers() As List(Of User)
    Sub removeLocalUser(ByRef user As User)
End Interface
