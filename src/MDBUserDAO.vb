' Stores local user records in a password-protected Access database through OLE DB. User name and
' password are encrypted on write and decrypted when rows are read back. Each public method opens
' the shared connection, runs one command inside a transaction and closes the connection in a
' Finally block, so calls must not overlap on one instance. OleDbExceptions are logged and
' rethrown as SystemException with ErrorCode.DatasourceError. addLocalUser and removeLocalUser
' raise DataSourceChanged after a write, and parseUser turns each row into a User for both read
' methods.
Imports log4net
Imports System.Data.OleDb

Public Class MDBUserDAO
    Implements IUserDAO

    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(MDBUserDAO))
    Private Const PROVIDER As String = "Microsoft.Jet.OLEDB.4.0;"

    ''' <summary>
    ''' One connection is shared by every method; each call opens it at the start and closes it in
    ''' its Finally block rather than holding it open between calls.
    ''' </summary>
    Private _db As OleDbConnection
    Private _encryption As IEncryption

    Public Event DataSourceChanged() _
        Implements IUserDAO.DataSourceChanged

    ''' <summary>
    ''' Builds the Jet connection string from the file path and the database password; nothing is
    ''' opened until a method needs the connection.
    ''' </summary>
    Sub New(ByRef encryption As IEncryption, pathToDatabase As String, password As String, directory As String)
        _db = New OleDbConnection("Provider=" & PROVIDER & ";" & _
            "Data Source=" & pathToDatabase & ";" & _
            "Jet OLEDB:Database Password=" & password & ";")
        _encryption = encryption
    End Sub

    Public Sub addLocalUser(ByRef user As User) _
        Implements IUserDAO.addLocalUser
        Log.Info("addLocalUser: " & user.ToString())
        Dim transaction As OleDbTransaction = Nothing
        Dim timestamp As Date = Date.Now
        Dim sqlStatement As String = "INSERT INTO " & _
                "users (user_id, client_id, url, user_name, passwd) " & _
                "VALUES (@userID, @clientID, @domain, @username, @password)"

        Try
            _db.Open()
            transaction = _db.BeginTransaction()

            Dim addCommand As New OleDbCommand(sqlStatement, _db, transaction)

            ' OLE DB binds parameters by position, not by name, so the order of these AddWithValue
            ' calls must match the placeholders in the VALUES list.
            addCommand.Parameters.AddWithValue("@userID", user.ID)
            addCommand.Parameters.AddWithValue("@clientID", user.ClientID)
            addCommand.Parameters.AddWithValue("@domain", user.Domain.ToString())
            ' Only user name and password are encrypted, so whatever reads this table must use the
            ' same IEncryption for parseUser to decrypt them.
            addCommand.Parameters.AddWithValue("@username", _encryption.encryptString(user.UserName))
            addCommand.Parameters.AddWithValue("@password", _encryption.encryptString(user.Password))

            addCommand.ExecuteNonQuery()
            transaction.Commit()
        Catch ex As OleDbException
            Log.Error("insert into client database failed", ex)
            ' The caught OleDbException is only logged; callers see just
            ' ErrorCode.DatasourceError.
            Throw New SystemException(ErrorCode.DatasourceError)
        Finally
            _db.Close()
        End Try
        ' Reached only when nothing escaped the Try, after the connection is closed, so listeners
        ' that reload will see the committed row.
        RaiseEvent DataSourceChanged()
    End Sub

    Public Function getLocalUser(domain As Uri, clientID As Integer, userID As Integer) As User _
        Implements IUserDAO.getLocalUser
        Log.Info("getLocalUser: " & userID)
        Dim transaction As OleDbTransaction = Nothing
        Dim reader As OleDbDataReader = Nothing
        Dim sqlStatement As String = "SELECT * FROM users " & _
                "WHERE url = @Domain AND client_id = @ClientID AND user_id = @UserID"

        Try
            _db.Open()
            transaction = _db.BeginTransaction()

            Dim readCommand As New OleDbCommand(sqlStatement, _db, transaction)

            ' The domain is matched on its ToString text, the same form addLocalUser stores, so a
            ' URI that prints differently (for example with https instead of http) finds no row.
            readCommand.Parameters.AddWithValue("@Domain", domain.ToString())
            readCommand.Parameters.AddWithValue("@ClientID", clientID)
            readCommand.Parameters.AddWithValue("@UserID", userID)

            reader = readCommand.ExecuteReader()

            ' No matching row returns Nothing rather than throwing; the Finally block still closes
            ' the reader, commits and closes the connection.
            If Not reader.Read Then
                Return Nothing
            End If

            Return parseUser(reader)
        Catch ex As OleDbException
            Log.Error("reading from client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)
        Finally
            ' The reader is closed first and the read-only transaction is committed next. The
            ' nested Try makes sure the connection is closed even if Commit throws.
            If reader IsNot Nothing Then reader.Close()
            Try
                If transaction IsNot Nothing Then transaction.Commit()
            Finally
                _db.Close()
            End Try
        End Try
    End Function

    Public Function getLocalUsers() As List(Of User) _
        Implements IUserDAO.getLocalUsers
        Log.Info("getLocalUsers")
        Dim transaction As OleDbTransaction = Nothing
        Dim reader As OleDbDataReader = Nothing
        ' Reads every row regardless of client or domain; an empty table gives an empty list, not
        ' Nothing.
        Dim sqlStatement As String = "SELECT * FROM users"

        Try
            _db.Open()
            transaction = _db.BeginTransaction()

            Dim readCommand As New OleDbCommand(sqlStatement, _db, transaction)

            reader = readCommand.ExecuteReader()

            Dim users As New List(Of User)
            While reader.Read()
                users.Add(parseUser(reader))
            End While

            Return users
        Catch ex As OleDbException
            Log.Error("reading from client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)
        Finally
            If reader IsNot Nothing Then reader.Close()
            Try
                If transaction IsNot Nothing Then transaction.Commit()
            Finally
                _db.Close()
            End Try
        End Try
    End Function

    Public Sub removeLocalUser(ByRef user As User) _
        Implements IUserDAO.removeLocalUser
        Log.Info("removeLocalUser: " & user.ToString())
        Dim transaction As OleDbTransaction = Nothing
        Dim timestamp As Date = Date.Now
        ' Deletes by the same three-column key that getLocalUser reads by. Deleting a row that
        ' does not exist still succeeds and still raises DataSourceChanged.
        Dim sqlStatement As String = "DELETE FROM users " & _
            "WHERE url = @Domain AND client_id = @ClientID AND user_id = @UserID"

        Try
            _db.Open()
            transaction = _db.BeginTransaction()

            Dim removeCommand As New OleDbCommand(sqlStatement, _db, transaction)

            removeCommand.Parameters.AddWithValue("@Domain", user.Domain.ToString())
            removeCommand.Parameters.AddWithValue("@ClientID", user.ClientID)
            removeCommand.Parameters.AddWithValue("@UserID", user.ID)

            removeCommand.ExecuteNonQuery()
            transaction.Commit()
        Catch ex As OleDbException
            Log.Error("removing from client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)
        Finally
            _db.Close()
        End Try
        RaiseEvent DataSourceChanged()
    End Sub

    ''' <summary>
    ''' Column values are converted implicitly, and the url column must hold an absolute URI or New
    ''' Uri throws a UriFormatException, which the callers' OleDbException handlers do not catch.
    ''' </summary>
    Private Function parseUser(ByRef reader As OleDbDataReader) As User
        Log.Info("parseUser")

        Dim user As New User
        user.ID = reader("user_id")
        user.ClientID = reader("client_id")
        user.Domain = New Uri(reader("url"))
        user.UserName = _encryption.decryptString(reader("user_name"))
        user.Password = _encryption.decryptString(reader("passwd"))

        Return user
    End Function
End Class
