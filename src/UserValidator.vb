' Checks User objects before they are added, logged in, removed or used to identify the caller,
' logging an error and throwing the project's SystemException on the first rule that fails.
Imports log4net

Public Class UserValidator
    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(UserValidator))

    Public Sub validateForAdd(ByRef user As User)
        If (user Is Nothing) Then
            Log.Error("user is null")
            Throw New SystemException(ErrorCode.InvalidParameters, "user must not be null")
        End If
        ' Adding a user requires the same name, password and domain as a login.
        Me.validateForLogin(user)
    End Sub

    Public Sub validateForLogin(ByRef user As User)
        If (user Is Nothing) Then
            Log.Error("user is null")
            Throw New SystemException(ErrorCode.InvalidParameters, "user must not be null")
        End If
        ' An empty string and Nothing both count as unset for the name and the password.
        If String.IsNullOrEmpty(user.UserName) Then
            Log.Error("username not set")
            Throw New SystemException(ErrorCode.InvalidParameters, "username empty")
        End If
        If String.IsNullOrEmpty(user.Password) Then
            Log.Error("password not set")
            Throw New SystemException(ErrorCode.InvalidParameters, "password empty")
        End If
        ' Only http and https domains pass. And does not short-circuit, so both comparisons are
        ' evaluated. A scheme such as ftp fails with InvalidDomain rather than InvalidParameters.
        If Not user.Domain.Scheme = Uri.UriSchemeHttp And Not user.Domain.Scheme = Uri.UriSchemeHttps Then
            Log.Error("invalid domain")
            Throw New SystemException(ErrorCode.InvalidDomain, "invalid domain")
        End If
    End Sub

    Public Sub validateID(ByRef user As User)
        If (user Is Nothing) Then
            Log.Error("user is null")
            Throw New SystemException(ErrorCode.InvalidParameters, "user must not be null")
        End If
        ' -1 marks an unset ID, so other values pass, including other negative ones. Or evaluates
        ' every operand; a missing Domain is caught before Domain is read.
        If user.ID = -1 Or user.ClientID = -1 Or user.Domain Is Nothing OrElse String.IsNullOrEmpty(user.Domain.ToString) Then
            Log.Error("ID, ClientID Or domain not set")
            Throw New SystemException(ErrorCode.InvalidParameters, "user not identificable")
        End If
    End Sub

    Public Sub validateForRemove(ByRef user As User)
        If (user Is Nothing) Then
            Log.Error("user is null")
            Throw New SystemException(ErrorCode.InvalidParameters, "user must not be null")
        End If
        ' Removal checks only that ID is not -1; ClientID and Domain are not looked at.
        If user.ID = -1 Then
            Log.Error("user ID not set")
            Throw New SystemException(ErrorCode.InvalidParameters, "user id not set")
        End If
    End Sub

End Class
