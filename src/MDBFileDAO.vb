' Keeps a local list of a user's documents in a password-protected Jet database and reconciles it
' with the files on disk. Reads go through readFilesFromDataBase or ReadFileFromDatabase, which
' turn rows into File objects through parseDatabaseData. They then pass through
' parseFileSystemData, which drops rows whose local file is gone and marks files written since
' they were recorded as edited. Rows that fail to parse are rebuilt from the web service and
' written back. Every database operation opens its own connection and transaction. A
' FileSystemWatcher on the document directory raises DataChanged on the WPF dispatcher thread
' whenever a file there changes, is deleted or is renamed.
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports System.IO
Imports System.Windows
Imports log4net
Imports System.Windows.Threading

Public Class MDBFileDAO
    Implements IFileDAO
    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(MDBFileDAO))

    ''' <summary>
    ''' Parameterless signature used to re-invoke OnDataChanged through the dispatcher.
    ''' </summary>
    Private Delegate Sub DataChangedDelegate()

    ''' <summary>
    ''' Created with the object and started in the constructor; nothing in this class stops it.
    ''' </summary>
    Private _watcher As FileSystemWatcher = New FileSystemWatcher()

    ''' <summary>
    ''' Used only when a database row cannot be parsed, to fetch the server's copy of that document.
    ''' </summary>
    Private _fileWebService As IFileWebService

    Private Const PROVIDER As String = "Microsoft.Jet.OLEDB.4.0;"
    Private Const TABLE_FILES As String = "dokumente"
    Private _directory As String
    ''' <summary>
    ''' Built once in the constructor; each operation opens a fresh connection from it.
    ''' </summary>
    Private _databaseConnectionString As String

    ''' <summary>
    ''' Builds the connection string from the path and password, then starts watching directory at
    ''' once, so DataChanged can fire as soon as construction ends. Assigning FileSystemWatcher.Path
    ''' to a directory that does not exist throws ArgumentException, so directory must exist.
    ''' </summary>
    Public Sub New(ByRef fileWebService As IFileWebService, pathToDatabase As String, password As String, directory As String)
        _fileWebService = fileWebService
        _databaseConnectionString = "Provider=" & PROVIDER & ";Data Source=" & pathToDatabase & ";Jet OLEDB:Database Password=" &
            password & ";"
        _directory = directory

        'start watching file system
        _watcher.Path = _directory
        ' Created events are not subscribed, so only changes, deletions and renames of files in
        ' the directory trigger a refresh.
        AddHandler _watcher.Changed, AddressOf OnDataChanged
        AddHandler _watcher.Deleted, AddressOf OnDataChanged
        AddHandler _watcher.Renamed, AddressOf OnDataChanged
        ' From here on, watcher callbacks arrive on worker threads, which is why OnDataChanged
        ' marshals to the dispatcher.
        _watcher.EnableRaisingEvents = True
    End Sub

    ''' <summary>
    ''' Keeps only rows whose local file still exists. Rows whose file is missing are deleted from
    ''' the database as a side effect of parseFileSystemData. The order follows edit_date, newest
    ''' first, from the query.
    ''' </summary>
    Protected Function getLocalFiles(ByRef user As User) As List(Of File) Implements IFileDAO.getLocalFiles
        Log.Info("getLocalFiles: " & user.ToString())
        Dim files As New List(Of File)
        For Each file As File In readFilesFromDataBase(user)
            Dim localFileAfterFileSystemParsing As File = parseFileSystemData(user, file)
            If localFileAfterFileSystemParsing IsNot Nothing Then
                files.Add(localFileAfterFileSystemParsing)
            End If
        Next

        Return files
    End Function

    ''' <summary>
    ''' Returns Nothing when no row has that doc_id for this user or the row fails to parse. It also
    ''' returns Nothing when the row's local file is missing, and in that case the row is deleted as
    ''' well.
    ''' </summary>
    Protected Function getLocalFile(ByRef user As User, fileID As Integer) As File Implements IFileDAO.getLocalFile
        Log.Info("getLocalFile: " & user.ToString() & " - " & fileID)
        Return parseFileSystemData(user, ReadFileFromDatabase(user, fileID))
    End Function

    ''' <summary>
    ''' Inserts one row keyed by the user's domain, client ID and user ID plus the file's project,
    ''' document ID and version. InsertDate is stamped with the current time and stored as
    ''' edit_date. parseFileSystemData later compares the file's last write time against it to set
    ''' Edited.
    ''' </summary>
    Public Sub addLocalFile(ByRef user As User, ByRef file As File) Implements IFileDAO.addLocalFile
        Log.Info("addLocalFile: " & user.ToString() & " - " & file.FileID)
        Dim transaction As OleDbTransaction = Nothing
        ' The OleDb provider ignores parameter names and binds by position, so the Add calls below
        ' must stay in the same order as these placeholders.
        Dim Query As String = "INSERT INTO documents " &
                              "(owner_url, owner_client_id, owner_user_id, doc_id, project_id, version, display_name, description, info1, info2, info3, info4, permissions, notifications, tree_id, state, virtual_path, local_path, server_path, create_date, edit_date) " &
                              "VALUES (@Domain, @ClientID, @UserID, @FileID, @ProjectID, @Version, @DisplayName, @Desc, @Info1, @Info2, @Info3, @Info4, @Perm, @Not, @Tree, @State, @VirtualPath, @LocalPath, @ServerPath, @CreateDate, @EditDate)"
        Dim Connection As OleDbConnection = Nothing

        file.InsertDate = DateTime.Now

        Try
            Connection = OpenDBConnection()
            transaction = Connection.BeginTransaction()
            Dim cmd = New OleDbCommand(Query, Connection, transaction)
            cmd.Parameters.AddWithValue("@Domain", user.Domain.ToString)
            cmd.Parameters.AddWithValue("@ClientID", user.ClientID)
            cmd.Parameters.AddWithValue("@UserID", user.ID)
            cmd.Parameters.AddWithValue("@FileID", file.FileID)
            cmd.Parameters.AddWithValue("@ProjectID", file.ProjectID)
            cmd.Parameters.AddWithValue("@Version", file.FileVersion)
            cmd.Parameters.AddWithValue("@DisplayName", file.DisplayName)
            cmd.Parameters.AddWithValue("@Desc", file.Description)
            cmd.Parameters.AddWithValue("@Info1", file.Info1)
            cmd.Parameters.AddWithValue("@Info2", file.Info2)
            cmd.Parameters.AddWithValue("@Info3", file.Info3)
            cmd.Parameters.AddWithValue("@Info4", file.Info4)
            cmd.Parameters.AddWithValue("@Perm", file.Permissions.ToString())
            cmd.Parameters.AddWithValue("@Not", file.Notifications.ToString())
            cmd.Parameters.AddWithValue("@Tree", file.DestinationTreeID)
            cmd.Parameters.AddWithValue("@State", file.FileState)
            cmd.Parameters.AddWithValue("@VirtualPath", file.VirtualFilePath.GetPath())
            cmd.Parameters.AddWithValue("@LocalPath", file.ClientFilePath.GetPath())
            cmd.Parameters.AddWithValue("@ServerPath", file.ServerFilePath.GetPath())
            ' Both dates are added with an explicit OleDbType.Date instead of an inferred type.
            cmd.Parameters.Add("@CreateDate", OleDbType.Date).Value = file.CreateDate
            cmd.Parameters.Add("@EditDate", OleDbType.Date).Value = file.InsertDate

            cmd.ExecuteNonQuery()

        Catch ex As OleDbException
            ' Database errors reach the caller as a SystemException carrying DatasourceError.
            ' Any other exception is logged and reported the same way.
            Log.Error("insert into client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)

        Catch ex2 As Exception
            Log.Error(ex2)
            Throw New SystemException(ErrorCode.DatasourceError)
        Finally
            If transaction IsNot Nothing Then
                transaction.Commit()
            End If

            ' Each call owns its connection and releases it here, so no connection outlives a
            ' single operation.
            If Connection IsNot Nothing Then
                Connection.Close()
                Connection.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Finds the row by owner, local path, project and document ID, and version is one of the SET
    ''' columns. So one row follows a document across versions, but a changed ClientFilePath or
    ''' FileID matches no row. ExecuteNonQuery's row count is not checked, so a call that matches
    ''' nothing ends without error.
    ''' </summary>
    Public Sub updateLocalFile(ByRef user As User, ByRef file As File) Implements IFileDAO.updateLocalFile
        Log.Info("updateLocalFile: " & user.ToString() & " - " & file.FileID)
        Dim transaction As OleDbTransaction = Nothing
        Dim Query As String = "" &
                              "UPDATE documents SET " &
                                "version = @Version, " &
                                "display_name = @DisplayName, " &
                                "description = @Desc, " &
                                "info1 = @Info1, " &
                                "info2 = @Info2, " &
                                "info3 = @Info3, " &
                                "info4 = @Info4, " &
                                "permissions = @Perm, " &
                                "notifications = @Not, " &
                                "state = @State, " &
                                "tree_id = @Tree, " &
                                "virtual_path = @VirtualPath, " &
                                "server_path = @ServerPath, " &
                                "create_date = @CreateDate, " &
                                "edit_date = @EditDate " &
                              "WHERE " &
                                "owner_url = @Domain And " &
                                "owner_client_id = @ClientID AND " &
                                "owner_user_id = @UserID AND " &
                                "local_path = @ClientPath AND " &
                                "project_id = @ProjectID AND " &
                                "doc_id = @FileID"
        Dim Connection As OleDbConnection = Nothing

        Try
            Connection = OpenDBConnection()
            transaction = Connection.BeginTransaction()
            Dim cmd = New OleDbCommand(Query, Connection, transaction)
            ' Parameters are bound by position: the SET values come first, then the WHERE values,
            ' in exactly the order of the placeholders above.
            cmd.Parameters.AddWithValue("@Version", file.FileVersion)
            cmd.Parameters.AddWithValue("@DisplayName", file.DisplayName)
            cmd.Parameters.AddWithValue("@Desc", file.Description)
            cmd.Parameters.AddWithValue("@Info1", file.Info1)
            cmd.Parameters.AddWithValue("@Info2", file.Info2)
            cmd.Parameters.AddWithValue("@Info3", file.Info3)
            cmd.Parameters.AddWithValue("@Info4", file.Info4)
            cmd.Parameters.AddWithValue("@Perm", file.Permissions.ToString())
            cmd.Parameters.AddWithValue("@Not", file.Notifications.ToString())
            cmd.Parameters.AddWithValue("@State", file.FileState)
            cmd.Parameters.AddWithValue("@Tree", file.DestinationTreeID)
            cmd.Parameters.AddWithValue("@VirtualPath", file.VirtualFilePath.GetPath())
            cmd.Parameters.AddWithValue("@ServerPath", file.ServerFilePath.GetPath())
            cmd.Parameters.Add("@CreateDate", OleDbType.Date).Value = file.CreateDate
            ' InsertDate is written as it stands on the object; unlike addLocalFile, this method
            ' does not restamp it.
            cmd.Parameters.Add("@EditDate", OleDbType.Date).Value = file.InsertDate
            cmd.Parameters.AddWithValue("@Domain", user.Domain.ToString)
            cmd.Parameters.AddWithValue("@ClientID", user.ClientID)
            cmd.Parameters.AddWithValue("@UserID", user.ID)
            cmd.Parameters.AddWithValue("@ClientPath", file.ClientFilePath.GetPath())
            cmd.Parameters.AddWithValue("@ProjectID", file.ProjectID)
            cmd.Parameters.AddWithValue("@FileID", file.FileID)

            cmd.ExecuteNonQuery()

        Catch ex As OleDbException
            Log.Error("update client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)

        Catch ex2 As Exception
            Log.Error(ex2)
            Throw New SystemException(ErrorCode.DatasourceError)
        Finally
            If transaction IsNot Nothing Then
                transaction.Commit()
            End If

            If Connection IsNot Nothing Then
                Connection.Close()
                Connection.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The database row is deleted before the file on disk. If the row delete throws, the file is
    ''' left untouched. If the disk delete fails, the row is already gone.
    ''' </summary>
    Public Sub removeLocalFile(ByRef user As User, ByRef file As File) Implements IFileDAO.removeLocalFile
        Log.Info("removeLocalFile: " & user.ToString() & " - " & file.FileID)
        removeFileFromDataBase(user, file)
        deleteFileFromFileSystem(file)
    End Sub

    Private Sub removeFileFromDataBase(ByRef user As User, ByRef file As File)
        Log.Info("removeFileFromDataBase: " & user.ToString() & " - " & file.FileID)
        Dim transaction As OleDbTransaction = Nothing
        ' Version is part of the match, so only the row for this exact version is removed.
        Dim Query As String = "DELETE FROM documents WHERE owner_url = @Domain AND owner_user_id = @UserID AND owner_client_id = @clientID AND project_id = @ProjectID AND doc_id = @FileID AND version = @Version"
        Dim Connection As OleDbConnection = Nothing

        Try
            Connection = OpenDBConnection()
            transaction = Connection.BeginTransaction()
            Dim cmd = New OleDbCommand(Query, Connection, transaction)
            cmd.Parameters.AddWithValue("@Domain", user.Domain.ToString)
            cmd.Parameters.AddWithValue("@UserID", user.ID)
            cmd.Parameters.AddWithValue("@ClientID", user.ClientID)
            cmd.Parameters.AddWithValue("@ProjectID", file.ProjectID)
            cmd.Parameters.AddWithValue("@FileID", file.FileID)
            cmd.Parameters.AddWithValue("@Version", file.FileVersion)

            cmd.ExecuteNonQuery()

        Catch ex As OleDbException
            Log.Error("delete from client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)

        Catch ex2 As Exception
            Log.Error(ex2)
            Throw New SystemException(ErrorCode.DatasourceError)
        Finally
            If transaction IsNot Nothing Then
                transaction.Commit()
            End If

            If Connection IsNot Nothing Then
                Connection.Close()
                Connection.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' A missing file is not an error; only an IOException while deleting becomes DatasourceError.
    ''' When the path lies in the watched directory, the deletion also raises DataChanged through
    ''' the watcher.
    ''' </summary>
    Private Sub deleteFileFromFileSystem(ByRef file As File)
        Log.Info("deleteFileFromFileSystem: " & file.FileID)
        Try
            If My.Computer.FileSystem.FileExists(file.ClientFilePath.GetPath()) Then
                My.Computer.FileSystem.DeleteFile(file.ClientFilePath.GetPath())
            End If
        Catch ex As IOException
            Log.Error("removing file from filesystem failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)
        End Try
    End Sub

    ''' <summary>
    ''' Reads every row for the user, newest edit_date first. When parseDatabaseData cannot turn a
    ''' row into a File, the server copy is fetched by doc_id, project_id and version and given the
    ''' row's local path. The old row is then deleted and the server copy inserted in its place.
    ''' </summary>
    Private Function readFilesFromDataBase(ByRef user As User) As List(Of File)
        Log.Info("readFilesFromDataBase: " & user.ToString())
        Dim transaction As OleDbTransaction = Nothing
        Dim files As New List(Of File)
        Dim Query As String = "SELECT * FROM documents WHERE owner_url = @Domain AND owner_user_id = @UserID AND owner_client_id = @ClientID ORDER BY edit_date DESC"
        Dim Connection As OleDbConnection = Nothing

        Try
            Connection = OpenDBConnection()
            transaction = Connection.BeginTransaction()
            Dim cmd As New OleDbCommand(Query, Connection, transaction)
            cmd.Parameters.AddWithValue("@Domain", user.Domain.ToString)
            cmd.Parameters.AddWithValue("@UserID", user.ID)
            cmd.Parameters.AddWithValue("@ClientID", user.ClientID)

            Dim reader As OleDbDataReader = cmd.ExecuteReader()
            While reader.Read()
                Dim file As File = parseDatabaseData(user, reader)
                If file Is Nothing Then
                    ' The replacement is written through the separate connections opened by
                    ' removeFileFromDataBase and addLocalFile, not through this reader's
                    ' transaction. If the web service returns Nothing, the next line throws and
                    ' the whole read ends in DatasourceError.
                    Dim serverFile As File = _fileWebService.getFile(reader("doc_id"), reader("project_id"), reader("version"))
                    serverFile.ClientFilePath = New FilePath(reader("local_path"))
                    ' addLocalFile stamps InsertDate with the current time before inserting, so a
                    ' rebuilt row's stored edit_date is the rebuild time.
                    serverFile.InsertDate = reader("create_date")
                    removeFileFromDataBase(user, serverFile)
                    addLocalFile(user, serverFile)
                    file = serverFile
                End If

                If file IsNot Nothing Then
                    files.Add(file)
                End If
            End While
            Return files

        Catch ex As OleDbException
            Log.Error("reading from client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)

        Catch ex2 As Exception
            Log.Error(ex2)
            ' Any error other than an OleDbException is also reported as DatasourceError.
            Throw New SystemException(ErrorCode.DatasourceError)
        Finally
            If transaction IsNot Nothing Then
                transaction.Commit()
            End If

            If Connection IsNot Nothing Then
                Connection.Close()
                Connection.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Reads only the first row with this doc_id for the user. Unlike readFilesFromDataBase, the
    ''' query does not filter by project or version. A row that fails to parse yields Nothing
    ''' instead of being rebuilt.
    ''' </summary>
    Private Function ReadFileFromDatabase(ByRef user As User, fileID As Integer) As File
        Log.Info("ReadFileFromDatabase: " & user.ToString() & " - " & fileID)
        Dim transaction As OleDbTransaction = Nothing
        Dim files As New List(Of File)
        Dim Query As String = "SELECT * FROM documents WHERE owner_url = @Domain AND owner_user_id = @UserID AND owner_client_id = @clientID AND doc_id = @FileID"
        Dim Connection As OleDbConnection = Nothing

        Try
            Connection = OpenDBConnection()
            transaction = Connection.BeginTransaction()
            Dim cmd As New OleDbCommand(Query, Connection, transaction)
            cmd.Parameters.AddWithValue("@Domain", user.Domain.ToString)
            cmd.Parameters.AddWithValue("@UserID", user.ID)
            cmd.Parameters.AddWithValue("@ClientID", user.ClientID)
            cmd.Parameters.AddWithValue("@FileID", fileID)

            Dim reader As OleDbDataReader = cmd.ExecuteReader()
            If reader.Read() Then
                Return parseDatabaseData(user, reader)
            End If
            Return Nothing
        Catch ex As OleDbException
            Log.Error("reading from client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)

        Catch ex2 As Exception
            ' Errors other than OleDbException are logged and give Nothing, the same result as no
            ' matching row.
            Log.Error(ex2)
            Return Nothing
        Finally
            If transaction IsNot Nothing Then
                transaction.Commit()
            End If

            If Connection IsNot Nothing Then
                Connection.Close()
                Connection.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Maps one reader row to a File, trimming the text columns. Any failure other than an
    ''' OleDbException, such as a DBNull in a numeric or date column, returns Nothing.
    ''' readFilesFromDataBase treats that Nothing as the signal to rebuild the row from the server.
    ''' </summary>
    Private Function parseDatabaseData(ByRef user As User, ByRef reader As OleDbDataReader) As File
        Log.Info("parseDatabaseData: " & user.ToString())
        Dim file = New File()
        Try
            file.FileID = reader("doc_id")
            file.ProjectID = reader("project_id")
            file.FileVersion = reader("version")
            file.DisplayName = reader("display_name").ToString.Trim
            file.Description = reader("description").ToString.Trim
            file.Info1 = reader("info1").ToString.Trim
            file.Info2 = reader("info2").ToString.Trim
            file.Info3 = reader("info3").ToString.Trim
            file.Info4 = reader("info4").ToString.Trim
            file.Permissions = Permissions.FromString(reader("permissions"))
            file.Notifications = Notifications.FromString(reader("notifications"))
            file.FileState = reader("state")
            file.DestinationTreeID = reader("tree_id")
            file.VirtualFilePath = New FilePath(reader("virtual_path"))
            file.ClientFilePath = New FilePath(reader("local_path"))
            file.ServerFilePath = New FilePath(reader("server_path"))
            file.CreateDate = reader("create_date")
            file.InsertDate = reader("edit_date")

            Return file

        Catch ex As OleDbException
            Log.Error("reading from client database failed", ex)
            Throw New SystemException(ErrorCode.DatasourceError)

        Catch ex2 As Exception
            Log.Error(ex2)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing for a null input. If the local file is gone, the row is deleted and Nothing
    ''' is returned. Otherwise Size and Edited are filled in from the file on disk and the same
    ''' object is returned.
    ''' </summary>
    Private Function parseFileSystemData(ByRef user As User, ByRef file As File) As File
        Log.Info("parseFileSystemData: " & user.ToString())

        If file Is Nothing Then
            Return Nothing
        End If

        If Not My.Computer.FileSystem.FileExists(file.ClientFilePath.GetPath()) Then
            'file is missing, remove from DB
            removeFileFromDataBase(user, file)
            Return Nothing
        End If

        Dim fileInfo As New System.IO.FileInfo(file.ClientFilePath.GetPath())
        ' Size is taken from the file on disk, not from the database, so it reflects local edits.
        file.Size = New FileSize(fileInfo.Length, FileSize.Format.B)

        ' Edited is true only when the file was written more than one second after InsertDate.
        ' Recorded at 10:00:00 with a last write at 10:00:01.5 gives 1.5 seconds and Edited =
        ' True. A last write at 10:00:00.8, or any write earlier than the record, gives Edited =
        ' False. The one-second allowance covers small gaps between the disk timestamp and the
        ' stored time.
        If ((fileInfo.LastWriteTime - file.InsertDate).TotalSeconds > 1) Then
            file.Edited = True
        Else
            file.Edited = False
        End If

        Return file
    End Function

    ''' <summary>
    ''' Raised on the WPF dispatcher thread, so handlers can touch UI objects directly.
    ''' </summary>
    Public Event DataChanged As IFileDAO.DataChangedEventHandler Implements IFileDAO.DataChanged

    ''' <summary>
    ''' When called off the dispatcher thread, this method re-invokes itself synchronously through
    ''' Dispatcher.Invoke. The second call then passes CheckAccess and raises the event. It needs a
    ''' running WPF Application, since it reads Application.Current.
    ''' </summary>
    Private Sub OnDataChanged()
        If Application.Current.Dispatcher.CheckAccess() Then
            RaiseEvent DataChanged()
        Else
            Application.Current.Dispatcher.Invoke(DispatcherPriority.Normal, New DataChangedDelegate(AddressOf OnDataChanged))
        End If
    End Sub

    ''' <summary>
    ''' Returns an already opened connection. The caller owns it and must close it, as each caller
    ''' here does in its Finally block.
    ''' </summary>
    Private Function OpenDBConnection() As OleDbConnection
        Dim Connection As New OleDbConnection(_databaseConnectionString)
        Connection.Open()
        Return Connection
    End Function

    ''' <summary>
    ''' Returns the directory given to the constructor, which is also the one being watched.
    ''' </summary>
    Public Function getDirectory() As String Implements IFileDAO.getDirectory
        Return _directory
    End Function
End Class
