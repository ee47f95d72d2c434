Imports log4net
Imports Microsoft.Win32

Public Class RegistryUserDAO
    Implements IUserDAO

    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(MDBUserDAO))
    ''' <summary>
    ''' Default root under HKEY_CURRENT_USER; the constructor always overwrites it with its path
    ''' argument.
    ''' </summary>
    Private _registryPath As String = "Software\RenriRen\Obvidor"
    Private _encryption As IEncryption

    Private Const CURRENT_HOST_KEY As String = "StdHost"
    Private Const CURRENT_CLIENT_KEY As String = "StdClient"
    Private Const CURRENT_USER_KEY As String = "Std"

    Private Const USERNAME_KEY As String = "User"
    Private Const PASSWORD_KEY As String = "Pw"
    Private Const DOMAIN_KEY As String = "Url"
    Private Const UPLOAD_URL_KEY As String = "WebUp"
    Private Const DOWNLOAD_URL_KEY As String = "WebDown"

    Public Sub New(path As String, ByRef encryption As IEncryption)
        _registryPath = path
        _encryption = encryption
    End Sub

    Public Event DataSourceChanged() Implements IUserDAO.DataSourceChanged

    ''' <summary>
    ''' Subkey names are strings that the For Each converts to Integer, so a non-numeric client or
    ''' user key name throws; a user that fails to read is added to the list as Nothing.
    ''' </summary>
    Public Function getLocalUsers() As List(Of User) Implements IUserDAO.getLocalUsers
        Log.Info("getLocalUsers")
        Dim resultList As List(Of User) = New List(Of User)()
        For Each host As String In getAllHosts()
            For Each client As Integer In getAllClientIds(host)
                For Each userId As Integer In getAllUserIds(host, client)
                    resultList.Add(getLocalUser(host, client, userId))
                Next
            Next
        Next
        Return resultList
    End Function

    Public Sub addLocalUser(ByRef user As User) Implements IUserDAO.addLocalUser
        Log.Info("addLocalUser: " + user.ToString())
        Try
            ' CreateSubKey builds any missing parent keys and must run before writeToRegistry,
            ' which only opens a key that already exists.
            Dim path As String = _registryPath & "\" & user.Domain.Host & "\" & user.ClientID & "\" & user.ID
            Registry.CurrentUser.CreateSubKey(path)
            writeToRegistry(path, USERNAME_KEY, user.UserName)
            writeToRegistry(path, DOMAIN_KEY, user.Domain)
            writeToRegistry(path, PASSWORD_KEY, _encryption.encryptString(user.Password))
            writeToRegistry(path, UPLOAD_URL_KEY, _encryption.encryptString(user.UploadUrl.ToString))
            writeToRegistry(path, DOWNLOAD_URL_KEY, _encryption.encryptString(user.DownloadUrl.ToString))
            RaiseEvent DataSourceChanged()
        Catch e As Exception
            Log.Error("writing user to registry failed")
            Throw New SystemException(ErrorCode.DatasourceError)
        End Try
    End Sub

    Public Sub removeLocalUser(ByRef user As User) Implements IUserDAO.removeLocalUser
        Log.Info("removeLocalUser: " + user.ToString())
        ' With False a missing key throws nothing, yet DataSourceChanged is still raised.
        Registry.CurrentUser.DeleteSubKey(_registryPath & "\" & user.Domain.Host & "\" & user.ClientID & "\" & user.ID, False)
        RaiseEvent DataSourceChanged()
    End Sub

    Public Function getLocalUser(domain As Uri, clientID As Integer, userID As Integer) As User _
            Implements IUserDAO.getLocalUser
        ' Only the host selects the key, so Uris that differ just in scheme, port or path find the
        ' same user.
        Return getLocalUser(domain.Host, clientID, userID)
    End Function

    Private Function getLocalUser(host As String, clientID As Integer, userID As Integer) As User
        Log.Info("getLocalUser: " & userID)
        Dim path As String = _registryPath & "\" & host & "\" & clientID & "\" & userID
        ' ClientID and ID come from the arguments; only the name, domain and password are read
        ' from the key.
        Dim localUser As User = New User()
        Try
            localUser.ClientID = clientID
            localUser.ID = userID
            localUser.UserName = readFromRegistry(path, USERNAME_KEY)
            ' A missing domain value makes readFromRegistry return Nothing, New Uri then throws,
            ' and the catch returns Nothing for the whole user.
            localUser.Domain = New Uri(readFromRegistry(path, DOMAIN_KEY))
            localUser.Password = _encryption.decryptString(readFromRegistry(path, PASSWORD_KEY))
        Catch e As Exception
            Log.Error("reading user from registry failed", e)
            Return Nothing
        End Try

        Return localUser
    End Function

    Private Function getCurrentHost() As String
        Return readFromRegistry(_registryPath, CURRENT_HOST_KEY)
    End Function

    Private Function getCurrentClientID() As Integer
        ' The Object result converts implicitly to Integer, and Nothing becomes 0.
        Return readFromRegistry(_registryPath, CURRENT_CLIENT_KEY)
    End Function

    Private Function getCurrentUserID() As Integer
        Return readFromRegistry(_registryPath, CURRENT_USER_KEY)
    End Function

    Private Function getAllHosts() As Array
        Dim userRootKey As RegistryKey
        ' If the root key is absent, OpenSubKey returns Nothing and GetSubKeyNames throws, so
        ' listing users requires the root to exist.
        userRootKey = Registry.CurrentUser.OpenSubKey(_registryPath, False)
        Dim hosts As Array = userRootKey.GetSubKeyNames()
        userRootKey.Close()
        Return hosts
    End Function

    Private Function getAllClientIds(host As String) As Array
        Dim userRootKey As RegistryKey
        userRootKey = Registry.CurrentUser.OpenSubKey(_registryPath & "\" & host, False)
        Dim clients As Array = userRootKey.GetSubKeyNames()
        userRootKey.Close()
        Return clients
    End Function

    Private Function getAllUserIds(host As String, client As Integer) As Array
        Dim userRootKey As RegistryKey
        userRootKey = Registry.CurrentUser.OpenSubKey(_registryPath & "\" & host & "\" & client, False)
        Dim users As Array = userRootKey.GetSubKeyNames()
        userRootKey.Close()
        Return users
    End Function

    Private Sub writeToRegistry(path As String, name As String, value As Object)
        ' Opened writable; if the key does not exist, subKey is Nothing and SetValue throws.
        Dim subKey As RegistryKey = Registry.CurrentUser.OpenSubKey(path, True)
        subKey.SetValue(name, value)
        subKey.Close()
    End Sub

    Private Function readFromRegistry(path As String, name As String) As Object
        Dim subKey As RegistryKey = Nothing
        Try
            ' A missing key yields Nothing here, so GetValue throws and the catch logs it and
            ' returns Nothing; the Finally closes the key whenever one was opened.
            subKey = Registry.CurrentUser.OpenSubKey(path, False)
            Dim value As Object = subKey.GetValue(name, Nothing)
            subKey.Close()
            Return value
        Catch e As Exception
            Log.Error("reading from registry failed", e)
            Return Nothing
        Finally
            If subKey IsNot Nothing Then
                subKey.Close()
                subKey = Nothing
            End If
        End Try
    End Function
End Class
