' Copies four tables (documents, users, import_folder and import_file) between a
' password-protected Jet database file, located at the base class's path, and an ADO.NET DataSet.
' Read opens one connection and fills each table by name into a new DataSet. Write passes each
' table to a private writer, which opens its own connection and transaction, inserts every row,
' and commits. Because each writer commits on its own, a failure in a later table leaves the rows
' of earlier tables committed. Clone copies only the path into a new instance.
Imports System.IO

Imports System.Data.OleDb


Partial Public Class Ver_2200_DBAccessor
    Inherits BaseDBAccessor

    ''' <summary>
    ''' Provider name inserted into every connection string that Read and the four writers build.
    ''' </summary>
    Const PROVIDER As String = "Microsoft.Jet.OLEDB.4.0;"
    ''' <summary>
    ''' Added to every connection string through the "Jet OLEDB:Database Password" key, so each open
    ''' of the file uses it.
    ''' </summary>
    Const DB_PW As String = "DB_PASSWORD_PLACEHOLDER"

    Public Sub New()
        MyBase.New("2.2.0.0")
    End Sub

    '--- Public Interface -------------------------------------------------
    Public Overrides Function Clone() As BaseDBAccessor
        ' The class keeps no instance state beyond the path held by the base class, so copying the
        ' path is enough to make an independent accessor for the same file.
        Dim x As New Ver_2200_DBAccessor
        x.SetPath(GetPath())
        Return x
    End Function

    Public Overrides Function Read() As System.Data.DataSet
        ' Declared outside the Try so the Finally block can dispose the adapter in use if a Fill
        ' call throws partway through.
        Dim da As OleDbDataAdapter = Nothing
        Dim ds As New System.Data.DataSet
        ' Read and each writer rebuild this same string from PROVIDER, the current path and DB_PW,
        ' so a change to the connection format has to be made in all five places.
        Dim ConnStr As String = "Provider=" & PROVIDER & ";Data Source=" & GetPath() & ";Jet OLEDB:Database Password=" & DB_PW & ";"
        Dim conn As New OleDbConnection(ConnStr)
        Try
            conn.Open()

            'Documents
            Dim sql As String = "SELECT * FROM documents"
            da = New OleDbDataAdapter(sql, conn)
            ' Fill creates a DataTable named after the source table. Write later looks the tables
            ' up by these same names.
            da.Fill(ds, "documents")
            da.Dispose()

            'Users
            sql = "SELECT * FROM users"
            da = New OleDbDataAdapter(sql, conn)
            da.Fill(ds, "users")
            da.Dispose()

            'Import folder
            sql = "SELECT * FROM import_folder"
            da = New OleDbDataAdapter(sql, conn)
            da.Fill(ds, "import_folder")
            da.Dispose()

            'Import files
            sql = "SELECT * FROM import_file"
            da = New OleDbDataAdapter(sql, conn)
            da.Fill(ds, "import_file")
            da.Dispose()

            ' The DataSet is disconnected, so it stays usable after the Finally block closes the
            ' connection.
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If da IsNot Nothing Then
                da.Dispose()
            End If
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes users first, then documents, then the import tables. The users and documents tables
    ''' must exist in the DataSet: if either is missing, Tables.Item returns Nothing and its writer
    ''' fails on .Rows. The two import tables are optional. Every row is sent as an INSERT whatever
    ''' its RowState, and nothing is updated or deleted.
    ''' </summary>
    Public Overrides Sub Write(ByRef data As System.Data.DataSet)
        Dim table As DataTable

        ' Save users
        table = data.Tables.Item("users")
        Me.WriteUsersTable(table)

        ' Save documents
        table = data.Tables.Item("documents")
        Me.WriteDocumentsTable(table)

        'Save import folder
        If data.Tables.Contains("import_folder") Then
            table = data.Tables.Item("import_folder")
            Me.WriteImportFolderTable(table)
        End If

        'Save import files
        If data.Tables.Contains("import_file") Then
            table = data.Tables.Item("import_file")
            Me.WriteImportFileTable(table)
        End If
    End Sub


    '--- Private Interface ------------------------------------------------

    Private Sub WriteImportFolderTable(ByRef table As DataTable)
        ' OTran is set back to Nothing only after Commit succeeds, so the Finally block rolls back
        ' only when an exception left the transaction open.
        Dim OTran As OleDbTransaction = Nothing
        Dim conStr As String = "Provider=" & PROVIDER & ";Data Source=" & GetPath() & ";Jet OLEDB:Database Password=" & DB_PW & ";"
        Dim con As OleDb.OleDbConnection = New OleDbConnection(conStr)
        Try
            ' OLE DB binds parameters by position, not by name, so the order of the AddWithValue
            ' calls below must match the order of the VALUES list.
            Dim sql As String = "INSERT INTO import_folder (folder_id, client_id, user_id, url, local_path, pro_id, tree_id, delete_after_upload, ges_id) VALUES (@folder_id, @client_id, @user_id, @url, @local_path, @pro_id, @tree_id, @delete_after_upload, @ges_id)"
            con.Open()
            OTran = con.BeginTransaction

            ' The row is typed As Object, so Item is resolved by late binding at run time. A
            ' column name that is absent from the table fails only when that row is reached.
            For Each row As Object In table.Rows
                ' A command run on a connection with a pending transaction must carry that
                ' transaction. Otherwise ExecuteNonQuery throws.
                Dim cmd As OleDbCommand = New OleDbCommand(sql, con, OTran)

                cmd.Parameters.AddWithValue("@folder_id", row.Item("folder_id"))
                cmd.Parameters.AddWithValue("@client_id", row.Item("client_id"))
                cmd.Parameters.AddWithValue("@user_id", row.Item("user_id"))
                cmd.Parameters.AddWithValue("@url", row.Item("url"))
                cmd.Parameters.AddWithValue("@local_path", row.Item("local_path"))
                cmd.Parameters.AddWithValue("@pro_id", row.Item("pro_id"))
                cmd.Parameters.AddWithValue("@tree_id", row.Item("tree_id"))
                ' Tables without a delete_after_upload column still write, because the value
                ' defaults to 0. For example, a table with only the other eight columns inserts
                ' each row with delete_after_upload = 0.
                If (table.Columns.Contains("delete_after_upload")) Then
                    cmd.Parameters.AddWithValue("@delete_after_upload", row.Item("delete_after_upload"))
                Else
                    cmd.Parameters.AddWithValue("@delete_after_upload", 0)
                End If
                ' Unlike delete_after_upload, ges_id is required. A table without it throws here,
                ' and the whole import_folder batch is rolled back.
                cmd.Parameters.AddWithValue("@ges_id", row.Item("ges_id"))
                cmd.ExecuteNonQuery()
            Next
            ' With an empty table the loop does nothing, and an empty transaction is committed.
            OTran.Commit()
            OTran = Nothing
        Finally
            If OTran IsNot Nothing Then
                OTran.Rollback()
            End If
            con.Close()
        End Try
    End Sub

    Private Sub WriteImportFileTable(ByRef table As DataTable)
        Dim OTran As OleDbTransaction = Nothing
        Dim conStr As String = "Provider=" & PROVIDER & ";Data Source=" & GetPath() & ";Jet OLEDB:Database Password=" & DB_PW & ";"
        Dim con As OleDb.OleDbConnection = New OleDbConnection(conStr)
        Try
            ' Six positional parameters, added below in the same order as the column list.
            Dim sql As String = "INSERT INTO import_file (file_id, folder_id, path, hash, remote_id, remote_version) VALUES (@file_id, @folder_id, @path, @hash, @remote_id, @remote_version)"
            con.Open()
            OTran = con.BeginTransaction

            ' Same pattern as the folder writer: one command per row, all inside one transaction,
            ' so either every file row is inserted or none is.
            For Each row As Object In table.Rows
                Dim cmd As OleDbCommand = New OleDbCommand(sql, con, OTran)

                cmd.Parameters.AddWithValue("@file_id", row.Item("file_id"))
                cmd.Parameters.AddWithValue("@folder_id", row.Item("folder_id"))
                cmd.Parameters.AddWithValue("@path", row.Item("path"))
                cmd.Parameters.AddWithValue("@hash", row.Item("hash"))
                cmd.Parameters.AddWithValue("@remote_id", row.Item("remote_id"))
                cmd.Parameters.AddWithValue("@remote_version", row.Item("remote_version"))
                cmd.ExecuteNonQuery()
            Next
            OTran.Commit()
            OTran = Nothing
        Finally
            If OTran IsNot Nothing Then
                OTran.Rollback()
            End If
            con.Close()
        End Try
    End Sub

    Private Sub WriteUsersTable(ByRef userTable As DataTable)
        Dim OTran As OleDbTransaction = Nothing
        Dim conStr As String = "Provider=" & PROVIDER & ";Data Source=" & GetPath() & ";Jet OLEDB:Database Password=" & DB_PW & ";"
        Dim con As OleDb.OleDbConnection = New OleDbConnection(conStr)
        Try
            ' The parameter names differ from the column names (@domain for url, for example).
            ' This has no effect because binding is positional.
            Dim sql As String = "INSERT INTO users (user_id, client_id, url, user_name, passwd) VALUES (@userID, @clientID, @domain, @username, @password)"
            con.Open()
            OTran = con.BeginTransaction

            For Each userRow As Object In userTable.Rows
                Dim cmd As OleDbCommand = New OleDbCommand(sql, con, OTran)
                cmd.Parameters.AddWithValue("@userID", userRow.Item("user_id"))
                cmd.Parameters.AddWithValue("@clientID", userRow.Item("client_id"))
                cmd.Parameters.AddWithValue("@domain", userRow.Item("url"))
                cmd.Parameters.AddWithValue("@username", userRow.Item("user_name"))
                cmd.Parameters.AddWithValue("@password", userRow.Item("passwd"))
                cmd.ExecuteNonQuery()
            Next
            OTran.Commit()
            OTran = Nothing
        Catch ex As Exception
            Throw ex
        Finally
            If OTran IsNot Nothing Then
                OTran.Rollback()
            End If
            con.Close()
        End Try
    End Sub

    Private Sub WriteDocumentsTable(ByRef docTable As DataTable)
        Dim OTran As OleDbTransaction = Nothing
        Dim conStr As String = "Provider=" & PROVIDER & ";Data Source=" & GetPath() & ";Jet OLEDB:Database Password=" & DB_PW & ";"
        Dim con As OleDb.OleDbConnection = New OleDbConnection(conStr)
        Try
            ' Twenty-one columns and twenty-one parameters. Each AddWithValue below must stay in
            ' this exact order, or values land in the wrong columns without any error when the
            ' types happen to be compatible.
            Dim sql As String = "INSERT INTO documents (owner_url, owner_client_id, owner_user_id, doc_id, project_id, version, display_name, description, info1, info2, info3, info4, permissions, notifications, tree_id, state, virtual_path, local_path, server_path, create_date, edit_date) VALUES (@Domain, @ClientID, @UserID, @FileID, @ProjectID, @Version, @DisplayName, @Desc, @Info1, @Info2, @Info3, @Info4, @Perm, @Not, @Tree, @State, @VirtualPath, @LocalPath, @ServerPath, @CreateDate, @EditDate)"
            con.Open()
            OTran = con.BeginTransaction

            For Each userRow As Object In docTable.Rows
                Dim cmd As OleDbCommand = New OleDbCommand(sql, con, OTran)

                cmd.Parameters.AddWithValue("@Domain", userRow.Item("owner_url"))
                cmd.Parameters.AddWithValue("@ClientID", userRow.Item("owner_client_id"))
                cmd.Parameters.AddWithValue("@UserID", userRow.Item("owner_user_id"))
                cmd.Parameters.AddWithValue("@FileID", userRow.Item("doc_id"))
                cmd.Parameters.AddWithValue("@ProjectID", userRow.Item("project_id"))
                cmd.Parameters.AddWithValue("@Version", userRow.Item("version"))
                cmd.Parameters.AddWithValue("@DisplayName", userRow.Item("display_name"))
                cmd.Parameters.AddWithValue("@Desc", userRow.Item("description"))
                cmd.Parameters.AddWithValue("@Info1", userRow.Item("info1"))
                cmd.Parameters.AddWithValue("@Info2", userRow.Item("info2"))
                cmd.Parameters.AddWithValue("@Info3", userRow.Item("info3"))
                cmd.Parameters.AddWithValue("@Info4", userRow.Item("info4"))
                cmd.Parameters.AddWithValue("@Perm", userRow.Item("permissions"))
                cmd.Parameters.AddWithValue("@Not", userRow.Item("notifications"))
                cmd.Parameters.AddWithValue("@Tree", userRow.Item("tree_id"))
                cmd.Parameters.AddWithValue("@State", userRow.Item("state"))
                cmd.Parameters.AddWithValue("@VirtualPath", userRow.Item("virtual_path"))
                cmd.Parameters.AddWithValue("@LocalPath", userRow.Item("local_path"))
                cmd.Parameters.AddWithValue("@ServerPath", userRow.Item("server_path"))
                ' The two dates are added with an explicit OleDbType.Date instead of letting
                ' AddWithValue infer the parameter type from the row value.
                cmd.Parameters.Add("@CreateDate", OleDbType.Date).Value = userRow.Item("create_date")
                cmd.Parameters.Add("@EditDate", OleDbType.Date).Value = userRow.Item("edit_date")
                cmd.ExecuteNonQuery()
            Next
            ' Documents are committed separately from users. If this batch fails, the users
            ' written just before stay in the file.
            OTran.Commit()
            OTran = Nothing
        Catch ex As Exception
            Throw ex
        Finally
            If OTran IsNot Nothing Then
                OTran.Rollback()
            End If
            con.Close()
        End Try
    End Sub

End Class
