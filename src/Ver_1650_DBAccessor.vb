Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports Obvidor.User


Partial Public Class Ver_1650_DBAccessor
    Inherits BaseDBAccessor
    Const PROVIDER As String = "Microsoft.Jet.OLEDB.4.0;"
    Const DB_PW As String = "DB_PASSWORD_PLACEHOLDER"
    ''' <summary>
    ''' Key under HKEY_CURRENT_USER. Each of its subkeys holds one stored user, and the values named
    ''' by the *_KEY constants below are read from it. Subkey names must parse as integers because
    ''' readUsersFromRegistry applies Integer.Parse to them.
    ''' </summary>
    Const REGISTRY_PATH As String = "Software\Obvidor"
    Const CLIENTID_KEY As String = "Man"
    Const USERNAME_KEY As String = "User"
    Const PASSWORD_KEY As String = "Pw"
    Const DOMAIN_KEY As String = "Url"
    Const DBID_KEY As String = "DBNr"
    Const WEBSERVICE_URL_KEY As String = "Web"


    Public sub New()
        MyBase.New("1.6.5.0")
    End sub

    ''' <summary>
    ''' Maps each registry subkey number to the user ID returned by the web service.
    ''' readUsersFromRegistry fills it and readDocumentsFromDB looks up each row's inf_nr in it, so
    ''' users must be read before documents. Entries are only added, never removed.
    ''' </summary>
    Dim userIDMapping As New Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' Keyed by the same subkey numbers as userIDMapping. Holds the Uri.ToString form of that
    ''' user's Url value, which becomes owner_url on that user's documents.
    ''' </summary>
    Dim DomainMapping As New Dictionary(Of Integer, String)


    ''' <summary>
    ''' The copy starts with empty userIDMapping and DomainMapping. Only the path is carried over.
    ''' </summary>
    Public Overrides Function Clone() As BaseDBAccessor
        Dim ret As New Ver_1650_DBAccessor
        ret.SetPath(GetPath())
        Return ret
    End Function

    Public Overrides Function GetPath() As String
        ' The My CurrentUserApplicationData folder ends in company, product and version folders.
        ' Climbing three parents lands on the roaming application data root, e.g.
        ' ...\AppData\Roaming\Co\App\1.0 becomes ...\AppData\Roaming.
        Dim parentFolder As New DirectoryInfo(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData)
        parentFolder = parentFolder.Parent.Parent.Parent
        Dim path As String = parentFolder.FullName & "\Obvidor\Obvidor1650.mdb"
        ' Returns an empty string when the database file is absent. Callers treat that as "no
        ' database".
        If My.Computer.FileSystem.FileExists(path) Then
            Return path
        Else
            Return ""
        End If
        
    End Function

    Public Overrides Function Read() As DataSet
        ' The order is required because readDocumentsFromDB resolves owners through the mappings
        ' that this call fills. The table names "users" and "documents" are the ones Write looks
        ' up.
        Dim users As DataTable = readUsersFromRegistry()
        Dim documents As DataTable = readDocumentsFromDB()
        Dim ret As New DataSet
        ret.Tables.Add(users)
        ret.Tables.Add(documents)
        Return ret
    End Function

    Public Overrides Sub Write(ByRef data As System.Data.DataSet)
        Dim users As DataTable = data.Tables("users")
        ' Users and documents are written in separate transactions. A failure while writing
        ' documents leaves the already committed users in place.
        WriteUsersTable(users)
        Dim docs As DataTable = data.Tables("documents")
        WriteDocumentsTable(docs)
    End Sub

    ''' <summary>Reads data from registry </summary>
    ''' <remarks>Older versions than 1.6.4.0 are stored under HKEY_Current_User</remarks>
    Private Function readUsersFromRegistry() As DataTable
        Dim ownerKey As RegistryKey = Nothing

        'Read user data from registry
        Dim resultSet As New DataSet
        Dim userTable As New DataTable("users")
        ' Columns are added without a type, so they hold strings. Values added later are stored in
        ' their string form.
        userTable.Columns.Add("user_id")
        userTable.Columns.Add("client_id")
        userTable.Columns.Add("url")
        userTable.Columns.Add("user_name")
        userTable.Columns.Add("passwd")
        Try
            ' Opened read-only. When the key does not exist, an empty table is returned and
            ' nothing is deleted.
            ownerKey = Registry.CurrentUser.OpenSubKey(REGISTRY_PATH, False)
            If ownerKey Is Nothing Then
                Return userTable
            End If
            For Each user As String In ownerKey.GetSubKeyNames
                ' Each value is read through readFromRegistry, which reopens the subkey and yields
                ' Nothing on any failure.
                Dim clientID As Object = readFromRegistry(REGISTRY_PATH & "\" & user, CLIENTID_KEY)
                Dim username As Object = readFromRegistry(REGISTRY_PATH & "\" & user, USERNAME_KEY)
                Dim password As String = New RijndaelManagedEncryption().decryptString(CType(readFromRegistry(REGISTRY_PATH & "\" & user, PASSWORD_KEY), String))
                ' A missing or non-absolute Url value makes the Uri constructor throw. That aborts
                ' the whole read before the registry tree is deleted.
                Dim domain As New Uri(CType(readFromRegistry(REGISTRY_PATH & "\" & user, DOMAIN_KEY), String))
                Dim dbID As Object = readFromRegistry(REGISTRY_PATH & "\" & user, DBID_KEY)
                Dim webserviceUrl As Object = readFromRegistry(REGISTRY_PATH & "\" & user, WEBSERVICE_URL_KEY)

                ' One web service call per user, sent to the address in the Web value. CInt turns
                ' a missing DBNr or Man value into 0.
                Dim newUserID As Integer = getUserID(CInt(dbID), CInt(clientID), CStr(username), password, CStr(webserviceUrl))
                ' The plain username and password are needed for the service call above. Only
                ' afterwards are they replaced by their ProtectedDataEncryption form for the
                ' table.
                username = New ProtectedDataEncryption().encryptString(CType(username, String))
                password = New ProtectedDataEncryption().encryptString(password)

                ' Integer.Parse throws on a non-numeric subkey name. Dictionary.Add throws if this
                ' instance already holds that number from an earlier read.
                userIDMapping.Add(Integer.Parse(user), newUserID)
                DomainMapping.Add(Integer.Parse(user), domain.ToString)
                ' Positional values follow the column order user_id, client_id, url, user_name,
                ' passwd.
                userTable.Rows.Add(newUserID, clientID, domain.ToString, username, password)
            Next user

            ' The handle is closed and cleared so that Finally does not close it again. The tree
            ' is deleted only after every subkey has been migrated, so an exception leaves the
            ' registry data intact.
            ownerKey.Close()
            ownerKey = Nothing
            Registry.CurrentUser.DeleteSubKeyTree(REGISTRY_PATH)
            Return userTable

        Catch ex As Exception
            Throw ex
        Finally
            If ownerKey IsNot Nothing Then
                ownerKey.Close()
            End If
        End Try
    End Function


    Private Function readDocumentsFromDB() As DataTable
        If String.IsNullOrEmpty(GetPath()) OrElse Not My.Computer.FileSystem.FileExists(GetPath()) Then
            Throw New Exception("database file does not exist")
        End If
        Dim documentsReader As OleDbDataReader = Nothing
        Dim documentsCmd As OleDbCommand = Nothing

        ' Jet OLE DB connection to the password-protected .mdb file found by GetPath.
        Dim DBConnection As New OleDbConnection("Provider=" & PROVIDER & ";Data Source=" & GetPath() & ";Jet OLEDB:Database Password=" & DB_PW & ";")

        ' These column names are the ones WriteDocumentsTable reads.
        Dim documentsTable As New DataTable("documents")
        documentsTable.Columns.Add("owner_url")
        documentsTable.Columns.Add("owner_client_id")
        documentsTable.Columns.Add("owner_user_id")
        documentsTable.Columns.Add("doc_id")
        documentsTable.Columns.Add("project_id")
        documentsTable.Columns.Add("version")
        documentsTable.Columns.Add("display_name")
        documentsTable.Columns.Add("description")
        documentsTable.Columns.Add("info1")
        documentsTable.Columns.Add("info2")
        documentsTable.Columns.Add("info3")
        documentsTable.Columns.Add("info4")
        documentsTable.Columns.Add("permissions")
        documentsTable.Columns.Add("notifications")
        documentsTable.Columns.Add("tree_id")
        documentsTable.Columns.Add("state")
        documentsTable.Columns.Add("virtual_path")
        documentsTable.Columns.Add("local_path")
        documentsTable.Columns.Add("server_path")
        documentsTable.Columns.Add("create_date")
        documentsTable.Columns.Add("edit_date")

        Try
            DBConnection.Open()
            Dim getDocumentsSQL As String = "SELECT * FROM dokumente"
            documentsCmd = New OleDbCommand(getDocumentsSQL, DBConnection)
            documentsReader = documentsCmd.ExecuteReader

            Do While documentsReader.Read()
                ' The file is looked for by client_name in the downloads folder under My
                ' Documents, e.g. client_name "a.pdf" gives "<MyDocuments>\...Downloads\a.pdf".
                ' Rows whose file is missing are skipped without notice.
                Dim path As Object = (My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Obvidor Downloads\") & documentsReader("client_name")
                If My.Computer.FileSystem.FileExists(CStr(path)) Then

                    Dim userID As Object = documentsReader("inf_nr")
                    ' Throws KeyNotFoundException when inf_nr names a user that was not read from
                    ' the registry in this session.
                    Dim owner_user_id As Integer = userIDMapping(CInt(userID))
                    Dim owner_url As String = DomainMapping(CInt(userID))
                    Dim owner_client_id As Object = documentsReader("man_nr")
                    Dim project_id As Object = documentsReader("pro_nr")
                    Dim doc_id As Object = documentsReader("file_nr")
                    Dim version As Object = documentsReader("ver_nr")
                    Dim display_name As Object = documentsReader("dok_name")
                    Dim create_date As Object = documentsReader("client_datum_insert")
                    ' Values are positional. description, info1–info4, permissions and
                    ' notifications get "", tree_id and state get 0, and virtual_path and
                    ' server_path get "". local_path gets the full file path, and the insert date
                    ' fills both create_date and edit_date.
                    documentsTable.Rows.Add(owner_url, owner_client_id, owner_user_id, doc_id, project_id, version, display_name, "", "", "", "", "", "", "", 0, 0, "", path, "", create_date, create_date)
                End If
            Loop
            Return documentsTable
        Catch ex As Exception
            Throw ex
        Finally
            If documentsReader IsNot Nothing Then
                ' The reader and command are released before the connection is closed.
                documentsReader.Dispose()
            End If
            If documentsCmd IsNot Nothing Then
                documentsCmd.Dispose()
            End If
            DBConnection.Close()
        End Try
    End Function

    Private Function getUserID(ByVal dbID As Integer, ByVal clientID As Integer, ByVal username As String, ByVal password As String, ByVal domain As String) As Integer
        ' A new service proxy is built for every user. Its URL is the user's Web registry value,
        ' passed in as domain.
        Dim webservice As New Obvidor.ObvidorWebService.Service
        Dim encryption As New RijndaelManagedEncryption
        Dim applicationPassword = encryption.encryptString("APPLICATION_KEY_PLACEHOLDER")
        webservice.Url = domain
        ' The application password, username and password are each sent encrypted with
        ' RijndaelManagedEncryption.
        Return webservice.fcGetUserID(applicationPassword, dbID, clientID, encryption.encryptString(username), encryption.encryptString(password))
    End Function

    Private Sub WriteUsersTable(ByRef userTable As DataTable)
        If String.IsNullOrEmpty(GetPath()) OrElse Not My.Computer.FileSystem.FileExists(GetPath()) Then
            Throw New Exception("database file does not exist")
        End If
        Dim transaction As OleDb.OleDbTransaction = Nothing
        Dim dbConnection As New OleDb.OleDbConnection("Provider=" & PROVIDER & ";Data Source=" & GetPath() & ";Jet OLEDB:Database Password=" & DB_PW & ";")
        Try
            ' OleDb binds parameters by position, not by name. The AddWithValue calls below must
            ' stay in the same order as the VALUES list.
            Dim insertSql As String = "INSERT INTO users (user_id, client_id, url, user_name, passwd) " &
                "VALUES (@userID, @clientID, @domain, @username, @password)"

            dbConnection.Open()
            ' All rows go into one transaction, so either every user row is stored or none is.
            transaction = dbConnection.BeginTransaction()

            ' Row is untyped here, so Row("...") is resolved at run time.
            For Each Row In userTable.Rows ' Loop over the rows.
                Dim newCmd As New OleDbCommand(insertSql, dbConnection, transaction)
                newCmd.Parameters.AddWithValue("@userID", Row("user_id"))
                newCmd.Parameters.AddWithValue("@clientID", Row("client_id"))
                newCmd.Parameters.AddWithValue("@domain", Row("url"))
                newCmd.Parameters.AddWithValue("@username", Row("user_name"))
                newCmd.Parameters.AddWithValue("@password", Row("passwd"))
                newCmd.ExecuteNonQuery()
            Next Row
            transaction.Commit()

        Catch ex As Exception
            ' transaction is still Nothing if Open or BeginTransaction failed, and then there is
            ' nothing to roll back.
            If transaction IsNot Nothing Then
                transaction.Rollback()
            End If
            Throw ex
        Finally
            dbConnection.Close()
        End Try
    End Sub

    Private Sub WriteDocumentsTable(ByRef docTable As DataTable)
        Dim transaction As OleDbTransaction = Nothing
        ' There is no file-existence check here. Write calls WriteUsersTable first, and that
        ' method throws when the file is missing.
        Dim dbConnection As New OleDbConnection("Provider=" & PROVIDER & ";Data Source=" & GetPath() & ";Jet OLEDB:Database Password=" & DB_PW & ";")
        Try
            ' Only 11 of the 21 DataTable columns are inserted. The rest, such as description,
            ' state and server_path, are left to the target table's defaults.
            Dim insertSql As String = "INSERT INTO " &
                "documents (owner_url, owner_client_id, owner_user_id, doc_id, " &
                "project_id, version, display_name, " &
                "virtual_path, local_path, create_date, edit_date) " &
                "VALUES (@Domain, @ClientID, @UserID, @FileID, " &
                "@ProjectID, @Version, @DisplayName, " &
                "@VirtualPath, @LocalPath, @CreateDate, @EditDate)"


            dbConnection.Open()
            transaction = dbConnection.BeginTransaction()

            For Each Row In docTable.Rows ' Loop over the rows.
                Dim newCmd As New OleDbCommand(insertSql, dbConnection, transaction)

                newCmd.Parameters.AddWithValue("@Domain", Row("owner_url"))
                newCmd.Parameters.AddWithValue("@ClientID", Row("owner_client_id"))
                newCmd.Parameters.AddWithValue("@UserID", Row("owner_user_id"))
                newCmd.Parameters.AddWithValue("@FileID", Row("doc_id"))
                newCmd.Parameters.AddWithValue("@ProjectID", Row("project_id"))
                newCmd.Parameters.AddWithValue("@Version", Row("version"))
                newCmd.Parameters.AddWithValue("@DisplayName", Row("display_name"))
                newCmd.Parameters.AddWithValue("@VirtualPath", Row("virtual_path"))
                newCmd.Parameters.AddWithValue("@LocalPath", Row("local_path"))
                ' The dates sit in the DataTable as strings, so the parameter is typed as Date
                ' explicitly instead of relying on AddWithValue's inference from a string.
                newCmd.Parameters.Add("@CreateDate", OleDbType.Date).Value = Row("create_date")
                newCmd.Parameters.Add("@EditDate", OleDbType.Date).Value = Row("edit_date")
                newCmd.ExecuteNonQuery()
            Next Row
            transaction.Commit()

        Catch ex As Exception
            If transaction IsNot Nothing Then
                transaction.Rollback()
            End If
            Throw ex
        Finally
            dbConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads values from a userspecific registry directory.
    ''' </summary>
    Private Function readFromRegistry(ByVal path As String, ByVal name As String) As Object
        ' Returns Nothing when the subkey or the value is missing. A missing subkey makes key
        ' Nothing, and the resulting exception is caught.
        Dim key As RegistryKey = Nothing
        Try
            key = Registry.CurrentUser.OpenSubKey(path, False)
            Dim value As Object = key.GetValue(name, Nothing)
            key.Close()
            Return value
        Catch ex As Exception
            Return Nothing
        Finally
            If key IsNot Nothing Then
                key.Close()
                key = Nothing
            End If
        End Try
    End Function

End Class
