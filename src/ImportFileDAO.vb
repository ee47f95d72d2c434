' Persists import folders and the files tracked inside them in a password-protected Access
' database, reached through the Jet OLE DB provider. Each database method opens its own connection
' from the string built in the constructor and closes it before returning, so no connection or
' transaction is shared between calls. A folder must be saved with CreateFolder before its ID can
' key files, and SaveFile then chooses insert or update for a file by its ID. An OleDbException is
' logged and turned into the project's SystemException carrying DatasourceError.
Imports System.Data.OleDb

Public Class ImportFileDAO
    Implements IImportFileDAO

    Private ReadOnly Log As log4net.ILog = log4net.LogManager.GetLogger(GetType(ImportFileDAO))
    Const PROVIDER = "Microsoft.Jet.OLEDB.4.0;"
    ''' <summary>
    ''' Built once in the constructor; each method creates and disposes its own connection from it.
    ''' </summary>
    Dim _databaseConnectionString As String
    ''' <summary>
    ''' Used only by GetFolders, to rebuild the owning User of each stored folder row.
    ''' </summary>
    Dim _userDAO As IUserDAO

    Public Sub New(userDAO As IUserDAO, pathToDatabase As String, password As String)
        Me._userDAO = userDAO
        ' Joins provider, data file path and database password into one OLE DB connection string;
        ' nothing is opened here, so a wrong path or password only surfaces at the first Open.
        Me._databaseConnectionString = "Provider=" + PROVIDER + ";Data Source=" + pathToDatabase + ";Jet OLEDB:Database Password=" + password + ";"
    End Sub

    ''' <summary>
    ''' Removes the import_folder row with this ID inside a transaction; the statement touches only
    ''' import_folder, and an ID with no row deletes nothing and raises no error.
    ''' </summary>
    Public Sub DeleteFolder(FolderID As Integer) Implements IImportFileDAO.DeleteFolder
        Log.Info("DeleteFolder: " & FolderID)

        Dim transaction As OleDbTransaction = Nothing
        Try
            Using connection As New OleDbConnection(_databaseConnectionString)
                connection.Open()
                transaction = connection.BeginTransaction()

                Dim cmd As New OleDbCommand("DELETE FROM import_folder WHERE folder_id = @folder_id", connection, transaction)
                ' OLE DB binds parameters by position, not by name, so every AddWithValue call in
                ' this class must follow the order of the placeholders in its SQL text.
                cmd.Parameters.AddWithValue("@folder_id", FolderID)
                cmd.ExecuteNonQuery()

                ' Commit comes only after the delete succeeded; if ExecuteNonQuery throws, the
                ' transaction is never committed.
                transaction.Commit()
            End Using
        Catch ex As OleDbException
            ' Only OleDbException is caught here: callers receive just the error code, the
            ' exception details go only to the log, and other exception types pass through
            ' unchanged.
            Log.Error("delete import folder from client database failed", ex)
            ' End Using has closed the connection, which rolled the transaction back.
            Throw New SystemException(ErrorCode.DatasourceError)
        End Try
    End Sub

    ''' <summary>
    ''' Same transaction pattern as DeleteFolder, keyed on file_id; File.ID drives the delete and
    ''' File.Path is used only for the log line.
    ''' </summary>
    Public Sub DeleteFile(File As ImportFile) Implements IImportFileDAO.DeleteFile
        Log.Info("DeleteFile: " + File.Path.GetPath)

        Dim transaction As OleDbTransaction = Nothing
        Try
            Using connection As New OleDbConnection(_databaseConnectionString)
                connection.Open()
                transaction = connection.BeginTransaction()

                Dim cmd As New OleDbCommand("DELETE FROM import_file WHERE file_id = @file_id", connection, transaction)
                cmd.Parameters.AddWithValue("@file_id", File.ID)
                cmd.ExecuteNonQuery()

                transaction.Commit()
            End Using
        Catch ex As OleDbException
            Log.Error("delete import task from client database failed", ex)
            ' End Using has closed the connection, which rolled the transaction back.
            Throw New SystemException(ErrorCode.DatasourceError)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the folders saved for one user, matched on both client_id and user_id; every result
    ''' shares the passed User object instead of reloading it, and no match yields an empty list,
    ''' never Nothing.
    ''' </summary>
    Public Function GetFoldersOfUser(User As User) As List(Of ImportFolder) Implements IImportFileDAO.GetFoldersOfUser
        Log.Info("GetFolders")
        Dim importFolders As List(Of ImportFolder) = New List(Of ImportFolder)

        Try
            Using connection As New OleDbConnection(_databaseConnectionString)
                connection.Open()

                Dim cmd As New OleDbCommand("SELECT * FROM import_folder where client_id = @client_id and user_id = @user_id", connection)
                cmd.Parameters.AddWithValue("@client_id", User.ClientID)
                cmd.Parameters.AddWithValue("@user_id", User.ID)
                cmd.ExecuteNonQuery()

                Using reader As OleDbDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        ' Column values are handed to the ImportFolder constructor as Object in
                        ' the order id, user, local_path, pro_id, tree_id, delete_after_upload,
                        ' ges_id; a renamed column fails only at run time.
                        importFolders.Add(New ImportFolder(reader("folder_id"), User, reader("local_path"), reader("pro_id"), reader("tree_id"), reader("delete_after_upload"), reader("ges_id")))
                    End While
                End Using
            End Using

            Return importFolders
        Catch ex As OleDbException
            Log.Error("get import folders from client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)
        End Try
    End Function

    ''' <summary>
    ''' Loads all folder rows regardless of owner, so the owner of each row is rebuilt through
    ''' _userDAO from its stored url, client_id and user_id.
    ''' </summary>
    Public Function GetFolders() As List(Of ImportFolder) Implements IImportFileDAO.GetFolders
        Log.Info("GetFolders")
        Dim importFolders As List(Of ImportFolder) = New List(Of ImportFolder)

        Try
            Using connection As New OleDbConnection(_databaseConnectionString)
                connection.Open()

                Dim cmd As New OleDbCommand("SELECT * FROM import_folder", connection)
                cmd.ExecuteNonQuery()

                Using reader As OleDbDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        ' Example: a row with client_id 3 and user_id 7 calls getLocalUser(uri, 3,
                        ' 7); one lookup runs per row even when rows share a user. An unparseable
                        ' url raises UriFormatException, which is not caught here.
                        Dim localUser = _userDAO.getLocalUser(New Uri(CStr(reader("url"))), CType(reader("client_id"), Integer), CType(reader("user_id"), Integer))
                        importFolders.Add(New ImportFolder(reader("folder_id"), localUser, reader("local_path"), reader("pro_id"), reader("tree_id"), reader("delete_after_upload"), reader("ges_id")))
                    End While
                End Using
            End Using

            Return importFolders
        Catch ex As OleDbException
            Log.Error("get import folders from client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)
        End Try
    End Function

    ''' <summary>
    ''' Private but bound to IImportFileDAO.CreateFolder, so it is reachable only through an
    ''' interface reference. It inserts the folder, writes the generated key into Folder.ID and
    ''' returns that same object.
    ''' </summary>
    Private Function CreateFolder(Folder As ImportFolder) As ImportFolder Implements IImportFileDAO.CreateFolder
        Log.Info("CreateFolder: " + Folder.LocalPath)

        Try
            Using connection As New OleDbConnection(_databaseConnectionString)
                connection.Open()
                Dim cmd As New OleDbCommand("INSERT INTO import_folder(client_id, user_id, url, local_path, pro_id, tree_id, delete_after_upload, ges_id) VALUES(@client_id, @user_id, @url, @local_path, @pro_id, @tree_id, @delete_after_upload, @ges_id)", connection)
                cmd.Parameters.AddWithValue("@client_id", Folder.User.ClientID)
                cmd.Parameters.AddWithValue("@user_id", Folder.User.ID)
                ' The domain is stored as text so GetFolders can rebuild a Uri from it for
                ' getLocalUser.
                cmd.Parameters.AddWithValue("@url", Folder.User.Domain.ToString)
                cmd.Parameters.AddWithValue("@local_path", Folder.LocalPath)
                cmd.Parameters.AddWithValue("@pro_id", Folder.ProjectID)
                cmd.Parameters.AddWithValue("@tree_id", Folder.TreeID)
                cmd.Parameters.AddWithValue("@delete_after_upload", Folder.DeleteAfterUpload)
                cmd.Parameters.AddWithValue("@ges_id", Folder.PackageID)
                cmd.ExecuteNonQuery()
                ' nun stehen autoincrement werte zur verfuegung
                cmd.CommandText = "Select @@Identity"
                ' @@Identity reports the last autoincrement value generated on this connection, so
                ' it must run on the same open connection right after the insert; the new text has
                ' no placeholders, so the leftover parameters have nothing to bind to.
                Folder.ID = cmd.ExecuteScalar()
            End Using

            Return Folder
        Catch ex As OleDbException
            Log.Error("save import folder to client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)
        End Try
    End Function

    ''' <summary>
    ''' Finds a tracked file in a folder by its stored path and returns the first matching row, or
    ''' Nothing when there is none, so callers must check for Nothing; the result reuses the passed
    ''' FilePath and Folder.
    ''' </summary>
    Public Function GetFile(Folder As ImportFolder, File As FilePath) As ImportFile Implements IImportFileDAO.GetFile
        Log.Info("GetFile: " + File.GetPath())
        Try
            Using connection As New OleDbConnection(_databaseConnectionString)
                connection.Open()

                Dim cmd As New OleDbCommand("SELECT * from import_file where folder_id = @folder_id and path = @path", connection)
                cmd.Parameters.AddWithValue("@folder_id", Folder.ID)
                cmd.Parameters.AddWithValue("@path", File.GetPath())

                Using reader As OleDbDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        ' Returning inside the loop disposes reader and connection through both
                        ' Using blocks and ignores any further matching rows.
                        Return New ImportFile(reader("file_id"), File, Folder, reader("hash"), reader("remote_id"), reader("remote_version"))
                    End While
                End Using
            End Using
            Return Nothing
        Catch ex As OleDbException
            Log.Error("get import task status from client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)
        End Try
    End Function

    ''' <summary>
    ''' Matches on the stored hash instead of the path and builds the FilePath from the row's path
    ''' column; like the path overload, it returns the first match or Nothing.
    ''' </summary>
    Public Function GetFile(Folder As ImportFolder, Hash As String) As ImportFile Implements IImportFileDAO.GetFile
        Log.Info("GetFile: " + Hash)
        Try
            Using connection As New OleDbConnection(_databaseConnectionString)
                connection.Open()

                Dim cmd As New OleDbCommand("SELECT * from import_file where folder_id = @folder_id and hash = @hash", connection)
                cmd.Parameters.AddWithValue("@folder_id", Folder.ID)
                cmd.Parameters.AddWithValue("@hash", Hash)

                Using reader As OleDbDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        Return New ImportFile(reader("file_id"), New FilePath(reader("path")), Folder, reader("hash"), reader("remote_id"), reader("remote_version"))
                    End While
                End Using
            End Using
            Return Nothing
        Catch ex As OleDbException
            Log.Error("get import task status from client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)
        End Try
    End Function

    ''' <summary>
    ''' Chooses the operation by ID: a negative ID marks a file not yet stored, so ID -1 goes to
    ''' InsertFile, while 0 or any positive ID goes to UpdateFile. Both paths return the object
    ''' passed in.
    ''' </summary>
    Public Function SaveFile(Task As ImportFile) As ImportFile Implements IImportFileDAO.SaveFile
        If (Task.ID < 0) Then
            Return InsertFile(Task)
        Else
            Return UpdateFile(Task)
        End If
    End Function

    ''' <summary>
    ''' Inserts a new import_file row, writes the generated file_id back into File.ID and returns
    ''' the same, now modified object.
    ''' </summary>
    Public Function InsertFile(File As ImportFile) As ImportFile Implements IImportFileDAO.InsertFile
        Log.Info("InsertFile: " + File.ToString())

        Try
            Using connection As New OleDbConnection(_databaseConnectionString)
                connection.Open()

                Dim cmd As New OleDbCommand("INSERT INTO import_file(folder_id, path, hash, remote_id, remote_version) VALUES(@folder_id, @path, @hash, @remote_id, @remote_version)", connection)
                cmd.Parameters.AddWithValue("@folder_id", File.Folder.ID)
                cmd.Parameters.AddWithValue("@path", File.Path.GetPath)
                cmd.Parameters.AddWithValue("@hash", File.Hash)
                cmd.Parameters.AddWithValue("@remote_id", File.RemoteID)
                cmd.Parameters.AddWithValue("@remote_version", File.RemoteVersion)

                cmd.ExecuteNonQuery()
                ' nun stehen autoincrement werte zur verfuegung
                cmd.CommandText = "Select @@Identity"
                ' Same @@Identity step as CreateFolder; once this key is set and not negative, a
                ' later SaveFile on this object takes the update path.
                File.ID = cmd.ExecuteScalar
            End Using
            Return File
        Catch ex As OleDbException
            Log.Error("save import task to client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)
        End Try
    End Function

    ''' <summary>
    ''' Overwrites hash, path, remote_id and remote_version of the row with File.ID; folder_id is
    ''' left unchanged, and an ID with no row changes nothing and raises no error.
    ''' </summary>
    Public Function UpdateFile(File As ImportFile) As ImportFile Implements IImportFileDAO.UpdateFile
        Log.Info("UpdateFile: " + File.ToString())

        Try
            Using connection As New OleDbConnection(_databaseConnectionString)
                connection.Open()

                Dim InsertCmd As New OleDbCommand("UPDATE import_file SET hash = @hash, path = @path, remote_id = @remote_id, remote_version = @remote_version where file_id = @file_id", connection)
                InsertCmd.Parameters.AddWithValue("@hash", File.Hash)
                InsertCmd.Parameters.AddWithValue("@path", File.Path.GetPath)
                InsertCmd.Parameters.AddWithValue("@remote_id", File.RemoteID)
                InsertCmd.Parameters.AddWithValue("@remote_version", File.RemoteVersion)
                ' @file_id is added last because it is the last placeholder in the statement and
                ' OLE DB binds by position.
                InsertCmd.Parameters.AddWithValue("@file_id", File.ID)
                InsertCmd.ExecuteNonQuery()
            End Using
            Return File
        Catch ex As OleDbException
            Log.Error("save import task to client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)
        End Try
    End Function

    ''' <summary>
    ''' Lists every tracked file of one folder, each sharing the passed Folder object; a folder ID
    ''' with no file rows yields an empty list.
    ''' </summary>
    Public Function GetFiles(Folder As ImportFolder) As List(Of ImportFile) Implements IImportFileDAO.GetFiles
        Log.Info("GetFiles: " + Folder.LocalPath)
        Dim importTasks As List(Of ImportFile) = New List(Of ImportFile)
        Try
            Using connection As New OleDbConnection(_databaseConnectionString)
                connection.Open()
                Dim cmd As New OleDbCommand("SELECT * from import_file where folder_id = @folder_id", connection)
                cmd.Parameters.AddWithValue("@folder_id", Folder.ID)
                Using reader As OleDbDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        importTasks.Add(New ImportFile(reader("file_id"), New FilePath(reader("path")), Folder, reader("hash"), reader("remote_id"), reader("remote_version")))
                    End While
                End Using

            End Using
            Return importTasks
        Catch ex As OleDbException
            Log.Error("get import task status from client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)
        End Try
    End Function

End Class
