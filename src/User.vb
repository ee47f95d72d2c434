''' <summary>
''' A user of one client on one Obvidor server. The service and handler addresses are derived
''' from Domain when asked, so they follow a switch to https.
''' </summary>
Public Class User
    ''' <summary>-1 marks an unset ID.</summary>
    Public Property ID As Integer = -1
    Public Property ClientID As Integer = -1
    Public Property Domain As Uri
    Public Property UserName As String
    Public Property Password As String
    Public Property Name As String
    Public Property Surname As String
    Public Property Mail As String
    Public Property Phone As String

    Public Function WebServiceUrl() As Uri
        Return New Uri(Domain, "/Service.asmx")
    End Function

    Public Function PhoneWebServiceUrl() As Uri
        Return New Uri(Domain, "/PhoneService.asmx")
    End Function

    Public Function UploadUrl() As Uri
        Return New Uri(Domain, "/Upload.ashx")
    End Function

    Public Function DownloadUrl() As Uri
        Return New Uri(Domain, "/Download.ashx")
    End Function

    ''' <summary>
    ''' The same user is the same ID of the same client on the same domain, as the local stores
    ''' key it.
    ''' </summary>
    Public Overrides Function Equals(obj As Object) As Boolean
        Dim other As User = TryCast(obj, User)
        Return other IsNot Nothing AndAlso ID = other.ID AndAlso ClientID = other.ClientID AndAlso Uri.Equals(Domain, other.Domain)
    End Function

    Public Overrides Function GetHashCode() As Integer
        Return ID Xor ClientID
    End Function

    ''' <summary>
    ''' For the log: no password.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return UserName & " (" & ID & ", client " & ClientID & ", " & If(Domain Is Nothing, "", Domain.ToString()) & ")"
    End Function
End Class
