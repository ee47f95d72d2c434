' Copies the contents of a password-protected Jet database file to and from a DataSet. Read opens
' one connection and fills the "documents" and "users" tables into a new DataSet. Write hands each
' of those tables to its own insert method. Each insert method opens its own connection and wraps
' its inserts in its own transaction. No connection or transaction is kept between calls, and the
' only state is the file path held by the base class.
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.SqlTypes
Imports System.Data.OleDb
Partial Public Class Ver_2000_DBAccessor
    Inherits BaseDBAccessor

    ''' <summary>
    ''' Spliced into the connection string that Read and both write methods rebuild on every call.
    ''' </summary>
    Private Const PROVIDER As String = "Microsoft.Jet.OLEDB.4.0;"
    Private Const DB_PW As String = "DB_PASSWORD_PLACEHOLDER"


    Public Sub New()
        ' The string passed here is the only thing that sets this accessor apart from the base
        ' class.
        MyBase.New("2.0.0.0")
    End Sub

    '-------------------------------------------------------------------------------
    Public Overrides Function Clone() As BaseDBAccessor
        ' The copy shares no connection with this instance; it only points at the same database
        ' file through GetPath and SetPath.
        Dim ac As New Ver_2000_DBAccessor()
        ac.SetPath(GetPath())

        Return ac
    End Function

    Public Overrides Function Read() As DataSet
        Dim da As OleDbDataAdapter = Nothing
        Dim ds As New DataSet()
        Dim conn As New OleDbConnection("Provider=" & PROVIDER & ";Data Source=" & GetPath() & ";Jet OLEDB:Database Password=" & DB_PW & ";")

        Try
            ' Opened before filling so that both Fill calls reuse this one open connection; Fill
            ' leaves a connection open if it found it open.
            conn.Open()
            Dim sqlDocs = "SELECT * FROM documents"
            da = New OleDbDataAdapter(sqlDocs, conn)
            ' Creates the "documents" table in ds, with its columns inferred from the query
            ' result.
            da.Fill(ds, "documents")

            da.Dispose()

            sqlDocs = "SELECT * FROM users"
            da = New OleDbDataAdapter(sqlDocs, conn)
            da.Fill(ds, "users")

            da.Dispose()

            ' Finally still runs after this Return, so the connection is closed before the caller
            ' receives ds, which holds no link back to the file.
            Return ds

        Catch ex As Exception
            Throw ex
        Finally
            ' On the normal path da was already disposed above, and calling Dispose again is
            ' allowed.
            If da IsNot Nothing Then da.Dispose()
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Users are inserted and committed before documents begin, so a failure while writing
    ''' documents leaves the user rows already stored.
    ''' </summary>
    Public Overrides Sub Write(ByRef data As DataSet)
        ' The indexer returns Nothing for a missing table, which then fails inside
        ' WriteUsersTable's Try and rolls that transaction back.
        Dim dt = data.Tables("users")
        Me.WriteUsersTable(dt)

        dt = data.Tables("documents")
        Me.WriteDocumentsTable(dt)
    End Sub

    Private Sub WriteUsersTable(ByRef userTable As DataTable)
        Dim trans As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection("Provider=" & PROVIDER & ";Data Source=" & GetPath() & ";Jet OLEDB:Database Password=" & DB_PW & ";")

        Try
            ' OleDb binds parameters by position, not by name, so the AddWithValue calls below
            ' must follow the order of the VALUES list.
            Const sql = "INSERT INTO users (user_id, client_id, url, user_name, passwd) VALUES (@userID, @clientID, @domain, @username, @password)"

            conn.Open()
            trans = conn.BeginTransaction()

            ' Every row is sent as an insert whatever its RowState, and one failing insert rolls
            ' back all rows of this table.
            For Each row In userTable.Rows
                Using cmd = New OleDbCommand(sql, conn, trans)
                    cmd.Parameters.AddWithValue("@userID", row("user_id"))
                    cmd.Parameters.AddWithValue("@clientID", row("client_id"))
                    cmd.Parameters.AddWithValue("@domain", row("url"))
                    cmd.Parameters.AddWithValue("@username", row("user_name"))
                    cmd.Parameters.AddWithValue("@password", row("passwd"))
                    cmd.ExecuteNonQuery()
                End Using
            Next
            ' Clearing trans after Commit means the Rollback in Finally runs only when an
            ' exception skipped this point.
            trans.Commit()
            trans = Nothing

        Catch ex As Exception
            Throw ex

        Finally
            If trans IsNot Nothing Then trans.Rollback()
            conn.Close()
        End Try
    End Sub

    Private Sub WriteDocumentsTable(ByRef docTable As DataTable)
        Dim trans As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection("Provider=" & PROVIDER & ";Data Source=" & GetPath() & ";Jet OLEDB:Database Password=" & DB_PW & ";")

        Try
            Const sql = "INSERT INTO documents (owner_url, owner_client_id, owner_user_id, doc_id, project_id, version, display_name, description, info1, info2, info3, info4, permissions, notifications, tree_id, state, virtual_path, local_path, server_path, create_date, edit_date) " &
                        "VALUES (@Domain, @ClientID, @UserID, @FileID, @ProjectID, @Version, @DisplayName, @Desc, @Info1, @Info2, @Info3, @Info4, @Perm, @Not, @Tree, @State, @VirtualPath, @LocalPath, @ServerPath, @CreateDate, @EditDate)"

            conn.Open()
            trans = conn.BeginTransaction()

            For Each row In docTable.Rows
                Using cmd = New OleDbCommand(sql, conn, trans)
                    cmd.Parameters.AddWithValue("@Domain", row("owner_url"))
                    cmd.Parameters.AddWithValue("@ClientID", row("owner_client_id"))
                    cmd.Parameters.AddWithValue("@UserID", row("owner_user_id"))
                    cmd.Parameters.AddWithValue("@FileID", row("doc_id"))
                    cmd.Parameters.AddWithValue("@ProjectID", row("project_id"))
                    cmd.Parameters.AddWithValue("@Version", row("version"))
                    cmd.Parameters.AddWithValue("@DisplayName", row("display_name"))
                    cmd.Parameters.AddWithValue("@Desc", row("description"))
                    cmd.Parameters.AddWithValue("@Info1", row("info1"))
                    cmd.Parameters.AddWithValue("@Info2", row("info2"))
                    cmd.Parameters.AddWithValue("@Info3", row("info3"))
                    cmd.Parameters.AddWithValue("@Info4", row("info4"))
                    cmd.Parameters.AddWithValue("@Perm", row("permissions"))
                    cmd.Parameters.AddWithValue("@Not", row("notifications"))
                    cmd.Parameters.AddWithValue("@Tree", row("tree_id"))
                    cmd.Parameters.AddWithValue("@State", row("state"))
                    cmd.Parameters.AddWithValue("@VirtualPath", row("virtual_path"))
                    cmd.Parameters.AddWithValue("@LocalPath", row("local_path"))
                    cmd.Parameters.AddWithValue("@ServerPath", row("server_path"))
                    ' The date columns get an explicit OleDbType.Date rather than a type inferred
                    ' from the value by AddWithValue.
                    cmd.Parameters.Add("@CreateDate", OleDbType.Date).Value = row("create_date")
                    cmd.Parameters.Add("@EditDate", OleDbType.Date).Value = row("edit_date")
                    cmd.ExecuteNonQuery()
                End Using
            Next
            trans.Commit()
            trans = Nothing

        Catch ex As Exception
            Throw ex

        Finally
            If trans IsNot Nothing Then trans.Rollback()
            conn.Close()
        End Try
    End Sub


End Class
