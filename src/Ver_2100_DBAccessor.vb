' Copies a password-protected Jet database file to and from a DataSet, like the earlier accessor
' but with two more tables. Read opens one connection and fills four tables: "documents", "users",
' "import_folder" and "import_file". Write first inserts users, then documents, and then the two
' import tables, but only those the DataSet contains. Each insert method opens its own connection
' and commits its own transaction, so a failure in a later table leaves the earlier ones stored.
' Inside each table, the parameters are added in the order of the VALUES list, because OleDb binds
' them by position.
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports System.Data.OleDb
Partial Public Class Ver_2100_DBAccessor
    Inherits BaseDBAccessor

    ''' <summary>
    ''' Spliced into the connection string that Read and all four write methods rebuild on every
    ''' call.
    ''' </summary>
    Private Const PROVIDER As String = "Microsoft.Jet.OLEDB.4.0;"
    Private Const DB_PW As String = "DB_PASSWORD_PLACEHOLDER"


    Public Sub New()
        ' The string passed here is the only thing that sets this accessor apart from the base
        ' class.
        MyBase.New("2.1.0.0")
    End Sub

    '-------------------------------------------------------------------------------
    Public Overrides Function Clone() As BaseDBAccessor
        ' The copy points at the same database file through GetPath and SetPath; it shares no
        ' connection with this instance.
        Dim ac As New Ver_2100_DBAccessor()
        ac.SetPath(GetPath())

        Return ac
    End Function

    Public Overrides Function Read() As DataSet
        Dim da As OleDbDataAdapter = Nothing
        Dim ds As New DataSet()
        ' A fresh connection string is built from the current path, so a SetPath before Read takes
        ' effect right away.
        Dim conn As New OleDbConnection("Provider=" & PROVIDER & ";Data Source=" & GetPath() & ";Jet OLEDB:Database Password=" & DB_PW & ";")

        Try
            ' A single open connection serves all four Fill calls; Fill leaves an already open
            ' connection open.
            conn.Open()
            Dim sqlDocs = "SELECT * FROM documents"
            da = New OleDbDataAdapter(sqlDocs, conn)
            da.Fill(ds, "documents")

            da.Dispose()

            sqlDocs = "SELECT * FROM users"
            da = New OleDbDataAdapter(sqlDocs, conn)
            da.Fill(ds, "users")

            da.Dispose()

            ' Read needs every one of the four tables to exist in the file; a missing table makes
            ' Fill throw, and no DataSet is returned.
            sqlDocs = "SELECT * FROM import_folder"
            da = New OleDbDataAdapter(sqlDocs, conn)
            da.Fill(ds, "import_folder")

            da.Dispose()

            sqlDocs = "SELECT * FROM import_file"
            da = New OleDbDataAdapter(sqlDocs, conn)
            da.Fill(ds, "import_file")

            da.Dispose()

            ' Finally still runs after this Return, so the connection is closed before the caller
            ' gets ds.
            Return ds

        Catch ex As Exception
            Throw ex
        Finally
            ' On success da has already been disposed once above; disposing it again here is
            ' allowed.
            If da IsNot Nothing Then da.Dispose()
            conn.Close()
        End Try
    End Function

    Public Overrides Sub Write(ByRef data As DataSet)
        ' The users and documents tables are required, since a missing one gives Nothing and fails
        ' inside the insert method.
        Dim dt = data.Tables("users")
        Me.WriteUsersTable(dt)

        dt = data.Tables("documents")
        Me.WriteDocumentsTable(dt)

        ' The import tables are optional, so a DataSet read by the earlier version, which has only
        ' users and documents, can still be written.
        If data.Tables.Contains("import_folder") Then
            dt = data.Tables("import_folder")
            WriteImportFolderTable(dt)
        End If

        If data.Tables.Contains("import_file") Then
            dt = data.Tables("import_file")
            WriteImportFileTable(dt)
        End If
    End Sub

    ''' <summary>
    ''' Has no Catch; an exception rolls back in Finally and then reaches the caller unchanged.
    ''' </summary>
    Private Sub WriteImportFolderTable(ByRef table As DataTable)
        Dim trans As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection("Provider=" & PROVIDER & ";Data Source=" & GetPath() & ";Jet OLEDB:Database Password=" & DB_PW & ";")

        Try
            ' The parameter names are only labels; the values bind by position, so the order of
            ' the Add calls must match the VALUES list.
            Const sql = "INSERT INTO import_folder (folder_id, client_id, user_id, url, local_path, pro_id, tree_id) VALUES (@folder_id, @client_id, @user_id, @url, @local_path, @pro_id, @tree_id)"

            conn.Open()
            trans = conn.BeginTransaction()

            For Each row In table.Rows
                ' One command is built per row, all enlisted in the same transaction, so either
                ' all folder rows are committed or none are.
                Dim cmd = New OleDbCommand(sql, conn, trans)
                cmd.Parameters.AddWithValue("@folder_id", row("folder_id"))
                cmd.Parameters.AddWithValue("@client_id", row("client_id"))
                cmd.Parameters.AddWithValue("@user_id", row("user_id"))
                cmd.Parameters.AddWithValue("@url", row("url"))
                cmd.Parameters.AddWithValue("@local_path", row("local_path"))
                cmd.Parameters.AddWithValue("@pro_id", row("pro_id"))
                cmd.Parameters.AddWithValue("@tree_id", row("tree_id"))
                cmd.ExecuteNonQuery()
            Next
            ' Clearing trans after Commit keeps the Finally block from rolling back a transaction
            ' that has already been committed.
            trans.Commit()
            trans = Nothing
        Finally
            If trans IsNot Nothing Then trans.Rollback()
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same pattern as WriteImportFolderTable, one transaction for every row, but
    ''' targets the import_file table.
    ''' </summary>
    Private Sub WriteImportFileTable(ByRef table As DataTable)
        Dim trans As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection("Provider=" & PROVIDER & ";Data Source=" & GetPath() & ";Jet OLEDB:Database Password=" & DB_PW & ";")

        Try
            ' The six values are taken from the row columns of the same names and added in the
            ' order of this VALUES list.
            Const sql = "INSERT INTO import_file (file_id, folder_id, path, hash, remote_id, remote_version) VALUES (@file_id, @folder_id, @path, @hash, @remote_id, @remote_version)"

            conn.Open()
            trans = conn.BeginTransaction()

            For Each row In table.Rows
                Dim cmd = New OleDbCommand(sql, conn, trans)
                cmd.Parameters.AddWithValue("@file_id", row("file_id"))
                cmd.Parameters.AddWithValue("@folder_id", row("folder_id"))
                cmd.Parameters.AddWithValue("@path", row("path"))
                cmd.Parameters.AddWithValue("@hash", row("hash"))
                cmd.Parameters.AddWithValue("@remote_id", row("remote_id"))
                cmd.Parameters.AddWithValue("@remote_version", row("remote_version"))
                cmd.ExecuteNonQuery()
            Next
            ' If any row's insert throws, this line is skipped and Finally rolls back the file
            ' rows already inserted.
            trans.Commit()
            trans = Nothing
        Finally
            If trans IsNot Nothing Then trans.Rollback()
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts every user row in one transaction; a failing row rolls back the whole table, and the
    ''' exception is rethrown.
    ''' </summary>
    Private Sub WriteUsersTable(ByRef userTable As DataTable)
        Dim trans As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection("Provider=" & PROVIDER & ";Data Source=" & GetPath() & ";Jet OLEDB:Database Password=" & DB_PW & ";")

        Try
            ' The @domain parameter is filled from the row's "url" column, and each value binds by
            ' position, not by name.
            Const sql = "INSERT INTO users (user_id, client_id, url, user_name, passwd) VALUES (@userID, @clientID, @domain, @username, @password)"

            conn.Open()
            trans = conn.BeginTransaction()

            For Each row In userTable.Rows
                Dim cmd = New OleDbCommand(sql, conn, trans)
                cmd.Parameters.AddWithValue("@userID", row("user_id"))
                cmd.Parameters.AddWithValue("@clientID", row("client_id"))
                cmd.Parameters.AddWithValue("@domain", row("url"))
                cmd.Parameters.AddWithValue("@username", row("user_name"))
                cmd.Parameters.AddWithValue("@password", row("passwd"))
                cmd.ExecuteNonQuery()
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

    ''' <summary>
    ''' Inserts every document row in one transaction; the 21 parameters must stay in the column
    ''' order of the INSERT statement.
    ''' </summary>
    Private Sub WriteDocumentsTable(ByRef docTable As DataTable)
        Dim trans As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection("Provider=" & PROVIDER & ";Data Source=" & GetPath() & ";Jet OLEDB:Database Password=" & DB_PW & ";")

        Try
            Const sql = "INSERT INTO documents (owner_url, owner_client_id, owner_user_id, doc_id, project_id, version, display_name, description, info1, info2, info3, info4, permissions, notifications, tree_id, state, virtual_path, local_path, server_path, create_date, edit_date) " &
                        "VALUES (@Domain, @ClientID, @UserID, @FileID, @ProjectID, @Version, @DisplayName, @Desc, @Info1, @Info2, @Info3, @Info4, @Perm, @Not, @Tree, @State, @VirtualPath, @LocalPath, @ServerPath, @CreateDate, @EditDate)"

            conn.Open()
            trans = conn.BeginTransaction()

            For Each row In docTable.Rows
                Dim cmd = New OleDbCommand(sql, conn, trans)
                ' Several parameter names differ from their source columns, such as @Domain from
                ' owner_url and @FileID from doc_id; only the position matters.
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
                ' The two date columns get an explicit OleDbType.Date rather than a type inferred
                ' from the value.
                cmd.Parameters.Add("@CreateDate", OleDbType.Date).Value = row("create_date")
                cmd.Parameters.Add("@EditDate", OleDbType.Date).Value = row("edit_date")
                cmd.ExecuteNonQuery()
            Next
            ' Runs only after every row has been inserted; an exception before it leaves trans
            ' set, so Finally rolls back.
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
