Imports System.IO
Imports log4net

''' <summary>
''' Client-side wrapper over the remote document services. Every call encrypts its string arguments,
''' including KEY, and turns server failures into SystemException with an ErrorCode.
''' </summary>
Public Class FileWebService : Inherits WebServiceBase : Implements IFileWebService

    Private ReadOnly Log As ILog = log4net.LogManager.GetLogger(GetType(FileWebService))
    ''' <summary>
    ''' One validator per service instance, shared by all add and update calls.
    ''' </summary>
    Private _validator As New FileValidator
    ''' <summary>
    ''' Until setLanguage is called, getLanguage works from this enum field's default value.
    ''' </summary>
    Private _language As ISettingsService.Language

    ''' <summary>
    ''' The encryption object is handed to the base class, which provides the _encryption used by
    ''' every call.
    ''' </summary>
    Sub New(ByRef encryption As IEncryption)
        MyBase.New(encryption)
    End Sub

    ''' <summary>
    ''' sets the current language into which the cells content will be translated when uploading
    ''' 
    ''' doesn't throw
    ''' </summary>
    ''' <param name="language">
    ''' new language value
    ''' </param>
    Public Sub setLanguage(language As ISettingsService.Language) Implements IFileWebService.setLanguage
        _language = language
    End Sub

    ''' <summary>
    ''' Only forwards to the base class; _currentUser supplies the client, user and credentials for
    ''' every call.
    ''' </summary>
    Public Overloads Sub setCurrentUser(ByRef user As User) Implements IServiceBase.setCurrentUser
        MyBase.setCurrentUser(user)
    End Sub

    ''' <summary>
    ''' adds the given file to the server file system
    ''' and all relevant database tables
    ''' </summary>
    ''' <param name="file">
    ''' the file to be added
    ''' </param>
    ''' <returns>
    ''' the newly assigned file ID
    ''' </returns>
    ''' <exception cref="SystemException">
    ''' if the file is not valid
    ''' or the directory tree is currently locked
    ''' or the user currently supervises no projects
    ''' or a datasource error occured
    ''' </exception>
    Public Function addFile(ByRef file As File) As Integer Implements IFileWebService.addFile

        Log.Info("addFile: " & file.ToString)

        'validation

        _validator.validateForAdd(file)
        ' Every validation finishes before anything is written on the server, so a rejected upload
        ' changes nothing. The tree node is checked before the create permission on it.
        validateUploadSize(file)
        ' Runs before the permission check, so a missing node is reported as a datasource error
        ' rather than as missing permission.
        validateTreeNodeID(file.ProjectID, file.DestinationTreeID)
        validateCreateFilePermission(file.ProjectID, file.DestinationTreeID)

        'data preparation

        Dim psKey As String = _encryption.encryptString(KEY)
        ' The suffix is prefixed with a dot here and in the other upload methods, so the server
        ' receives ".pdf" rather than "pdf".
        Dim psFiletype As String = _encryption.encryptString("." & file.ClientFilePath.GetSuffix)
        Dim psPermissions As String = _encryption.encryptString(file.Permissions.ToString)
        Dim psServerFilename As String = _encryption.encryptString(file.ServerFilePath.GetFilename)
        Dim psName As String = _encryption.encryptString(file.DisplayName)
        Dim psSize As String = _encryption.encryptString(file.Size.ToString)
        Dim psNotifications As String = _encryption.encryptString(file.Notifications.ToString)
        Dim psDescription As String = _encryption.encryptString(file.Description)
        Dim psInfo1 As String = _encryption.encryptString(file.Info1)
        Dim psInfo2 As String = _encryption.encryptString(file.Info2)
        Dim psInfo3 As String = _encryption.encryptString(file.Info3)
        Dim psInfo4 As String = _encryption.encryptString(file.Info4)

        Dim psFullpath As String = _encryption.encryptString(file.ServerFilePath.GetPath)

        'add file

        Dim pnFileID As Integer = _obvidorWebService.fcInsertDok(psKey,
                                                      _dbID,
                                                      _currentUser.ClientID,
                                                      _currentUser.ID,
                                                      file.ProjectID,
                                                      file.DestinationTreeID,
                                                      psName,
                                                      psServerFilename,
                                                      psSize,
                                                      CInt(file.Size.ToKB),
                                                      psFiletype,
                                                      psPermissions,
                                                      psNotifications,
                                                      psDescription,
                                                      psInfo1, psInfo2, psInfo3, psInfo4)

        ' The file already sits at its server path when the insert is attempted. A failed insert
        ' deletes it there, so no file is left without a database row.
        If pnFileID <= 0 Then
            _obvidorWebService.fcDeleteFile(psKey,
                                             _dbID,
                                             _currentUser.ClientID,
                                             _currentUser.ID,
                                             psFullpath)
            Log.Error("uploading file failed")
            Throw New SystemException(ErrorCode.DatasourceError, "uploading file failed")
        End If

        'markieren wichtiger benutzer

        Dim psFileID As String = _encryption.encryptString(pnFileID.ToString)
        ' Encrypts the same value as psNotifications, in a separate variable used for the
        ' notification record.
        Dim psSelectedNotifications As String = _encryption.encryptString(file.Notifications.ToString)

        ' Records the selected notifications for the new file ID before the individual users are
        ' notified.
        _obvidorWebService.fcMerkeBenachrichtigung(psKey, _dbID, _currentUser.ClientID,
                                                    _currentUser.ID, file.ProjectID,
                                                    psFileID, psSelectedNotifications)

        ' An empty UserNotifications list sends no per-user notifications.
        For Each pnUserID As Integer In file.Notifications.UserNotifications

            _obvidorWebService.fcBenachrichtigeBenutzerNewFile(
                psKey,
                _dbID, _currentUser.ClientID, _currentUser.ID, file.ProjectID, 1,
                psFileID, psName, pnUserID, "", getLanguage)

        Next

        Return pnFileID

    End Function

    Public Function addFileVersion(ByRef file As File) As Integer Implements IFileWebService.addFileVersion

        Log.Info("addFileVersion: " & file.ToString)

        'validation

        _validator.validateForAdd(file)
        validateUploadSize(file)
        ' Adding a version needs write permission on the existing document, not create permission
        ' on a folder.
        validateWriteFilePermission(file)

        'data preparation

        Dim psKey As String = _encryption.encryptString(KEY)
        Dim psFiletype As String = _encryption.encryptString("." & file.ClientFilePath.GetSuffix)
        Dim psServerFilename As String = _encryption.encryptString(file.ServerFilePath.GetFilename)
        Dim psName As String = _encryption.encryptString(file.DisplayName)
        Dim psSize As String = _encryption.encryptString(file.Size.ToString)
        Dim psFullpath As String = _encryption.encryptString(file.ServerFilePath.GetPath)

        'add file version

        Dim pnVersionID As Integer = _obvidorWebService.fcInsertDokVer(psKey,
                                                      _dbID,
                                                      _currentUser.ClientID,
                                                      _currentUser.ID,
                                                      file.ProjectID,
                                                      file.FileID,
                                                      file.FileVersion,
                                                      psName,
                                                      psServerFilename,
                                                      psSize,
                                                      CInt(file.Size.ToKB),
                                                      psFiletype,
                                                      getLanguage)

        ' A failed version insert deletes the uploaded file at its server path, just as addFile
        ' does.
        If pnVersionID <= 0 Then
            _obvidorWebService.fcDeleteFile(psKey,
                                             _dbID,
                                             _currentUser.ClientID,
                                             _currentUser.ID,
                                             psFullpath)
            Log.Error("Adding New Document Version failed")
            Throw New SystemException(ErrorCode.DatasourceError, "Adding New Document Version failed")
        End If

        ' Description and Info1 to Info4 go to the server in separate calls after the version row
        ' exists, addressed to the new version. Their results are not checked, so the version stays
        ' stored even if one of them fails.
        file.FileVersion = pnVersionID
        updateDocumentInformation(file)
        Return pnVersionID

    End Function

    ''' <summary>
    ''' updates
    '''  the files display name
    '''  the files description
    '''  the content of the file in the filesystem
    ''' so it states the newer state of the file
    ''' reading from the given remote file path into the given local file path
    ''' </summary>
    ''' <param name="file">
    ''' the file to be updated with its new state
    ''' </param>
    ''' <exception cref="SystemException">
    ''' if the files path pointing to the local file doesn't exist
    ''' or no newer version is available
    ''' or the write permission of the document is explicitly denied
    ''' or the directory tree is currently locked
    ''' </exception>
    Public Sub updateFile(ByRef file As File) Implements IFileWebService.updateFile

        Log.Info("updateFile: " & file.ToString)

        'validation

        _validator.validateForUpdate(file)
        validateUploadSize(file)
        validateWriteFilePermission(file)
        ' The state is refreshed from the server. Because file is passed ByRef, the caller sees
        ' the new state.
        file.FileState = getRemoteFileState(file)

        'data preparation

        Dim psKey As String = _encryption.encryptString(KEY)
        Dim psFiletype As String = _encryption.encryptString("." & file.ClientFilePath.GetSuffix)
        Dim psServerFilename As String = _encryption.encryptString(file.ServerFilePath.GetFilename)
        Dim psName As String = _encryption.encryptString(file.DisplayName)
        Dim psSize As String = _encryption.encryptString(file.Size.ToString)
        Dim psDir As String = _encryption.encryptString(file.ServerFilePath.GetDir)
        Dim psFullpath As String = _encryption.encryptString(file.ServerFilePath.GetPath)

        'update file version

        Dim pnVersionID As Integer = _obvidorWebService.fcUpdateDokVer(psKey,
                                                      _dbID,
                                                      _currentUser.ClientID,
                                                      _currentUser.ID,
                                                      file.ProjectID,
                                                      file.FileID,
                                                      file.FileVersion,
                                                      psName,
                                                      psServerFilename,
                                                      psSize,
                                                      CInt(file.Size.ToKB),
                                                      psFiletype,
                                                      psDir,
                                                      getLanguage)

        ' A failed version update deletes the uploaded file at its server path, just as addFile
        ' does.
        If pnVersionID <= 0 Then
            _obvidorWebService.fcDeleteFile(psKey,
                                             _dbID,
                                             _currentUser.ClientID,
                                             _currentUser.ID,
                                             psFullpath)
            Log.Error("Updating Document Version failed")
            Throw New SystemException(ErrorCode.DatasourceError, "Updating Document Version failed")
        End If

        ' As in addFileVersion, the new version is already stored when the texts are written.
        updateDocumentInformation(file)
    End Sub

    Public Sub addDefectsImage(defectID As Integer, ByRef file As File) Implements IFileWebService.addDefectsImage

        Log.Info("addDefectsImage: DefectID: " & defectID)

        'validation

        validateUploadSize(file)
        ' Unlike the document uploads, this path runs no FileValidator check; only the size and
        ' the defect write permission are verified.
        validateWriteDefectPermission(file.ProjectID, defectID)

        'data preparation

        Dim psKey As String = _encryption.encryptString(KEY)
        Dim psFiletype As String = _encryption.encryptString("." & file.ClientFilePath.GetSuffix)
        Dim psServerFileName As String = _encryption.encryptString(file.ServerFilePath.GetFilename)
        Dim psDisplayName As String = _encryption.encryptString(file.DisplayName)

        'add defects image

        If _obvidorWebService.fcInsertFehlFoto(
                                        psKey,
                                        _dbID, _currentUser.ClientID,
                                        file.ProjectID, defectID, _currentUser.ID,
                                        psServerFileName, psFiletype, False, psDisplayName) <= 0 Then

            Log.Error("Adding defects image failed")
            Throw New SystemException(ErrorCode.DatasourceError, "Adding defects image failed")
        End If

    End Sub

    ''' <summary>
    ''' reads toplevel ACLs of the given project and tree node
    ''' </summary>
    ''' <param name="ProjectID">
    ''' the project, to which the tree node belongs
    ''' </param>
    ''' <param name="treeID">
    ''' the tree node, which belongs to the given project
    ''' and for which the permissions should get determined
    ''' </param>
    ''' <returns>
    ''' new permissions of the given tree node
    ''' </returns>
    ''' <exception cref="SystemException">
    ''' if no permissions available
    ''' or a datasource error occured
    ''' </exception>
    Public Function GetPermissionsOfFolder(ProjectID As Integer, treeID As Integer) As Permissions Implements IFileWebService.GetPermissionsOfFolder

        Log.Info("GetPermissionsOfFolder:  - " & ProjectID & " - " & treeID)

        'get permissions of folder

        Dim liarr As Byte() = _obvidorWebService.fcGetPermissionsOfFolder(_encryption.encryptString(KEY),
                                                           _dbID, _currentUser.ClientID,
                                                           ProjectID, treeID)

        ' A missing dataset is an error here, whereas GetPermissionsOfDocument returns Nothing in
        ' the same case.
        Dim loDataset As DataSet = ZipToXml(liarr)
        If loDataset Is Nothing Then
            Log.Error("reading permissions of folder failed")
            Throw New SystemException(ErrorCode.DatasourceError, "reading permissions of folder failed")
        End If

        Dim loPermissions As New Permissions

        ' Table 0 holds group entries and table 1 user entries. The first two columns of each row
        ' are passed through unchanged.
        For Each loDr As DataRow In loDataset.Tables(0).Rows

            loPermissions.AddGroupPermission(loDr(0), loDr(1))

        Next

        For Each loDr As DataRow In loDataset.Tables(1).Rows

            loPermissions.AddUserPermission(loDr(0), loDr(1))

        Next

        Return loPermissions

    End Function

    ''' <summary>
    ''' creates a new folder with the given name as subfolder of the given folder
    ''' </summary>
    ''' <param name="ProjectID">
    ''' the project, to which the parent tree node belongs
    ''' </param>
    ''' <param name="treeID">
    ''' the parent tree node
    ''' </param>
    ''' <param name="name">
    ''' the new tree nodes name
    ''' </param>
    ''' <returns>
    ''' the newly assigned tree node ID
    ''' </returns>
    ''' <exception cref="SystemException">
    ''' if the logged in user has
    '''  no permission to create
    '''  or no permission to read the directory tree
    '''  or the directory tree is currently locked
    ''' or a datasource error occured
    ''' </exception>
    Public Function createFolder(ProjectID As Integer, treeID As Integer, name As String) As Integer Implements IFileWebService.createFolder

        Log.Info("createFolder: proID: " & ProjectID & " - TreeID: " & treeID & " - Name: " & name)

        validateCreateFolderPermission(ProjectID, treeID)

        ' The lock is taken only after the permission check, so a user without permission never
        ' holds the tree.
        If (Not acquireDirTreeLock(ProjectID)) Then
            Log.Error("directory tree locked")
            Throw New SystemException(ErrorCode.DirectoryTreeLocked, "directory tree locked")
        End If

        Dim psKey As String = _encryption.encryptString(KEY)
        Dim psUserName As String = _encryption.encryptString(_currentUser.UserName)
        ' The user's name and password are sent, encrypted, along with the tree change.
        Dim psPassword As String = _encryption.encryptString(_currentUser.Password)
        Dim psNewFolder As String = _encryption.encryptString(name)

        Dim pnTreeNodeID As Integer
        Try
            pnTreeNodeID = _obvidorWebService.fcAddTreeNode(psKey,
                                        _dbID,
                                        _currentUser.ClientID,
                                        _currentUser.ID,
                                        psUserName,
                                        psPassword,
                                        ProjectID,
                                        treeID,
                                        psNewFolder, "", "")
        Finally
            ' The lock is released before the result is checked, so a failed insert still frees the
            ' tree for other users.
            releaseDirTreeLock(ProjectID)
        End Try

        ' Only negative IDs count as failure here; zero is returned to the caller as a node ID.
        If pnTreeNodeID < 0 Then
            Log.Error("Create Folder failed")
            Throw New SystemException(ErrorCode.DatasourceError, "Create folder failed")
        End If

        Return pnTreeNodeID

    End Function

    ''' <summary>
    ''' retrieves the remote file representing the given file version
    ''' </summary>
    ''' <param name="fileID">
    ''' the file ID of the local file
    ''' </param>
    ''' <param name="projectID">
    ''' the project, to which the file belongs
    ''' </param>
    ''' <param name="version">
    ''' the version of the file
    ''' </param>
    ''' <returns>
    ''' the requested remote file
    ''' and the remote file state
    ''' </returns>
    Public Function getFile(fileID As Integer, projectID As Integer, version As Integer) As File Implements IFileWebService.getFile

        'Get daten

        Log.Info("getFile: proID:" & projectID & " - fileID: " & fileID & " - ver: " & version)

        Dim psKey As String = _encryption.encryptString(KEY)
        Dim rarr As Byte() = _obvidorWebService.fcGetDocumentData(psKey, _dbID, _currentUser.ClientID, projectID, fileID, version)
        Dim ds As DataSet = ZipToXml(rarr)

        Dim file As New File With {
            .FileID = fileID,
            .ProjectID = projectID,
            .FileVersion = version
        }

        ' A missing dataset or an empty first table yields a file in state VersionDeleted with
        ' only its IDs and version set. No exception is raised in this case.
        If ds Is Nothing OrElse ds.Tables(0).Rows.Count = 0 Then
            file.FileState = File.RemoteFileState.VersionDeleted
            getFile = file
            Exit Function
        End If

        Dim dr As DataRow = ds.Tables(0).Rows(0)

        With file

            .DisplayName = dr(0)
            .Description = dr(1)
            .Info1 = dr(2)
            .Info2 = dr(3)
            .Info3 = dr(4)
            .Info4 = dr(5)

            ' Checks read permission and throws if it is denied or the server returns no path. A
            ' document the user cannot read therefore raises an exception rather than being
            ' returned. Column 6 of the row is never read.
            .ServerFilePath = getDownloadFilePath(file)
            .ClientFilePath = New FilePath(dr(7))
            .DestinationTreeID = dr(8)
            .CreateDate = CDate(dr(9))
            ' Must run after CreateDate and ServerFilePath are set, because the state query sends
            ' the file's CreateDate.
            .FileState = getRemoteFileState(file)
            ' Needs DestinationTreeID and ClientFilePath from the lines above, so it cannot move
            ' ahead of them.
            .VirtualFilePath = New FilePath(getVirtualPath(.ProjectID, .DestinationTreeID), .ClientFilePath.GetFilename)
            ' Permissions and Notifications may be Nothing when the server sends no dataset.
            .Permissions = GetPermissionsOfDocument(.ProjectID, fileID)
            .Notifications = GetNotificationsOfDocument(.ProjectID, fileID)
            ' Sizes the file at the ServerFilePath resolved above, so it must stay after that
            ' assignment.
            .Size = getFileSize(file)

        End With

        Return file

    End Function

    ''' <summary>
    ''' logically deletes the given version of the given file
    ''' </summary>
    ''' <param name="file">
    ''' the file to be deleted
    ''' </param>
    ''' <exception cref="SystemException">
    '''  if the write permission is explicitly denied
    '''  or the document is locked by another user
    '''  or datasource error occured
    ''' </exception>
    Public Sub removeFile(ByRef file As File) Implements IFileWebService.removeFile

        Log.Info("removeFile: " & file.ToString)

        Dim psKey As String = _encryption.encryptString(KEY)

        ' Any result other than True is reported as a datasource error.
        If Not _obvidorWebService.fcDeleteDocument(psKey,
                                                    _dbID, _currentUser.ClientID,
                                                    _currentUser.ID, file.ProjectID, file.FileID) Then

            Log.Error("removing file failed")
            Throw New SystemException(ErrorCode.DatasourceError, "removing file failed")
        End If

    End Sub

    Public Sub moveToTrash(ByRef file As File) Implements IFileWebService.moveToTrash

        Log.Info("removeFile: " & file.ToString)

        Dim psKey As String = _encryption.encryptString(KEY)
        Dim pdFullpath As String = _encryption.encryptString(file.ServerFilePath.GetPath)

        ' This call goes through _obvidorPhoneWebService, not the main service, and also sends
        ' the UI language.
        If Not _obvidorPhoneWebService.fcDeleteDok(psKey,
                                                    _dbID, _currentUser.ClientID,
                                                    file.ProjectID, file.FileID,
                                                    _currentUser.ID, getLanguage) Then

            Log.Error("removing file failed")
            Throw New SystemException(ErrorCode.DatasourceError, "removing file failed")
        End If

    End Sub

    Public Function getDocumentUploadFilePath(ByRef file As File) As FilePath Implements IFileWebService.getDocumentUploadFilePath

        Log.Info("getDocumentUploadFilePath: " & file.ToString)

        ' The documents folder lies under the per-user directory from getRemoteFileDir.
        Dim RemoteDir As String = Path.Combine( _
                getRemoteFileDir(),
                "documents")

        ' The server chooses a name that does not clash with existing files in RemoteDir.
        Return New FilePath(RemoteDir, getNewFileName(file, RemoteDir))

    End Function

    Public Function getDefectsImageUploadFilePath(ByRef file As File) As FilePath Implements IFileWebService.getDefectsImageUploadFilePath

        Log.Info("getDefectsImageUploadFilePath: " & file.ToString)

        ' Defect images use a separate folder under the same per-user directory.
        Dim RemoteDir As String = Path.Combine(
                getRemoteFileDir(),
                "defect_images")

        Return New FilePath(RemoteDir, getNewFileName(file, RemoteDir))

    End Function

    Public Function getDownloadFilePath(ByRef file As File) As FilePath Implements IFileWebService.getDownloadFilePath

        Log.Info("getDownloadFilePath: " & file.ToString)

        'validation

        validateReadFilePermission(file)

        'get path

        Dim psPath As String = _obvidorWebService.fcGetDokPfad(
            _encryption.encryptString(KEY),
            _dbID, _currentUser.ClientID, _currentUser.ID,
            file.ProjectID, file.FileID, file.FileVersion)

        ' A null or empty path means the server found no file for this ID and version.
        If String.IsNullOrEmpty(psPath) Then
            Throw New SystemException(ErrorCode.FileNotFound)
        End If

        ' The server sends the path encrypted, so it is decrypted before being wrapped.
        Return New FilePath(_encryption.decryptString(psPath))

    End Function

    Public Function findFiles(projectID As Integer, treeID As Integer, field As IFileWebService.MatchingField, regex As String) As List(Of File) Implements IFileWebService.findFiles

        Log.Info("findFiles: " & projectID & " - " & treeID & " - " & field & " - " & regex)

        Dim loResult As New List(Of File)

        ' An empty pattern returns an empty list without calling the server.
        If (String.IsNullOrEmpty(regex)) Then
            Return loResult
        End If

        Dim lsBytes As Byte() = _obvidorWebService.fcFindFiles(_encryption.encryptString(KEY),
                                                _dbID, projectID, treeID,
                                                field, regex)

        Dim loDataset As DataSet = ZipToXml(lsBytes)

        If loDataset Is Nothing Then
            Return loResult
        End If

        For Each loDataRow As DataRow In loDataset.Tables(0).Rows

            ' Column 0 is the file ID and column 1 the version. Each hit runs a full getFile with
            ' its own permission, state, path and size calls, and an exception there ends the
            ' whole search.
            loResult.Add(getFile(loDataRow(0), projectID, loDataRow(1)))

        Next

        'sort

        loResult.Sort(Function(x As File, y As File) x.DisplayName.CompareTo(y.DisplayName))

        Return loResult

    End Function

    Public Function getRemoteFileState(ByRef file As File) As File.RemoteFileState _
            Implements IFileWebService.getRemoteFileState

        ' Codes 1 to 4 map to specific states. Code 5 and any other value, including 0, are
        ' treated as Ok.
        Select Case _obvidorWebService.fcGetDokNew(
                                                _encryption.encryptString(KEY),
                                                _dbID, _currentUser.ClientID, _currentUser.ID,
                                                file.ProjectID, file.FileID, file.FileVersion, file.CreateDate)
            Case 1
                Return File.RemoteFileState.NewerVersionAvailable
            Case 2
                Return File.RemoteFileState.VersionDeleted
            Case 3
                Return File.RemoteFileState.Edited
            Case 4
                Return File.RemoteFileState.Locked
            Case 5
                Return File.RemoteFileState.Ok

            Case Else
                Return File.RemoteFileState.Ok
        End Select

    End Function

    Public Sub removeFileFromFileSystem(ByRef remotePath As String) _
        Implements IFileWebService.removeFileFromFileSystem

        Dim psKey As String = _encryption.encryptString(KEY)
        Dim psFileSystemPath As String = _encryption.encryptString(remotePath)

        ' The result of the delete is ignored and no permission is checked here, so callers get no
        ' failure signal.
        _obvidorWebService.fcDeleteFile(psKey, _
                                         _dbID, _currentUser.ClientID, _currentUser.ID, _
                                         psFileSystemPath)

    End Sub

    ''' <summary>
    ''' removes the given tree node and all its subfolders and subfiles
    '''  from the soft- and hardware
    ''' </summary>
    ''' <param name="ProjectID">
    ''' the ID of the project, the given tree node belongs to
    ''' </param>
    ''' <param name="TreeID">
    ''' the tree node to be removed
    ''' </param>
    ''' <exception cref="SystemException">
    ''' if the logged in user has no permission to delete
    ''' or no permission to read the directory tree
    ''' or the directory tree is currently locked
    ''' DatasourceError datasource error occured
    ''' </exception>
    Public Sub removeFolder(ProjectID As Integer, TreeID As Integer) Implements IFileWebService.removeFolder

        Log.Info("removeFolder: proID: " & ProjectID & " - TreeID: " & TreeID)

        validateCreateFolderPermission(ProjectID, TreeID)

        ' The lock is taken only after the permission check, so a user without permission never
        ' holds the tree.
        If (Not acquireDirTreeLock(ProjectID)) Then
            Log.Error("directory tree locked")
            Throw New SystemException(ErrorCode.DirectoryTreeLocked, "directory tree locked")
        End If

        Dim psKey As String = _encryption.encryptString(KEY)

        Dim pnSuccess As Boolean
        Try
            pnSuccess = _obvidorWebService.fcDeleteFolder(psKey, _dbID, _currentUser.ClientID, _currentUser.ID, ProjectID, TreeID)
        Finally
            ' The lock is released before the result is checked, so a failed delete still frees the
            ' tree for other users.
            releaseDirTreeLock(ProjectID)
        End Try

        If Not pnSuccess Then
            Log.Error("Removing Folder failed")
            Throw New SystemException(ErrorCode.DatasourceError, "Removing folder failed")
        End If

    End Sub

    ''' <summary>
    ''' retrieves the files size
    ''' </summary>
    ''' <param name="file">
    ''' the file to be inspected
    ''' </param>
    ''' <returns>
    ''' the given files size
    ''' </returns>
    ''' <exception cref="SystemException">
    ''' if a datasource error occured
    ''' </exception>
    Public Function getFileSize(ByRef file As File) As FileSize Implements IFileWebService.getFileSize

        Log.Info("getFileSize: " & file.ToString)

        Dim pnSize As Long = _obvidorWebService.fcGetDokSize(_encryption.encryptString(KEY),
                                                              _encryption.encryptString(file.ServerFilePath.GetPath))

        ' The server reports the size in bytes.
        Return New FileSize(pnSize, FileSize.Format.B)

    End Function

    Private Function GetPermissionsOfDocument(ProjectID As Integer, fileID As Integer) As Permissions

        Log.Info("GetPermissionsOfDocument: " & ProjectID & " - " & fileID)

        Dim liarr As Byte() = _obvidorWebService.fcGetPermissionsOfDocument(_encryption.encryptString(KEY),
                                                     _dbID, _currentUser.ClientID,
                                                     ProjectID, fileID)

        Dim ds As DataSet = ZipToXml(liarr)

        ' Returns Nothing instead of throwing, so getFile can still build the file without
        ' permissions.
        If ds Is Nothing Then
            Return Nothing
        End If

        Dim lo_permissions As New Permissions

        ' Same layout as in GetPermissionsOfFolder: table 0 holds groups and table 1 users.
        For Each loDr As DataRow In ds.Tables(0).Rows

            lo_permissions.AddGroupPermission(loDr(0), loDr(1))

        Next

        For Each loDr As DataRow In ds.Tables(1).Rows

            lo_permissions.AddUserPermission(loDr(0), loDr(1))

        Next

        Return lo_permissions

    End Function

    Private Function GetNotificationsOfDocument(ProjectID As Integer, fileID As Integer) As Notifications

        Log.Info("GetNotificationsOfDocument: " & ProjectID & " - " & fileID)

        Dim lsBytes As Byte() = _obvidorWebService.fcGetNotificationsOfDocument(_encryption.encryptString(KEY),
                                                     _dbID, _currentUser.ClientID,
                                                     ProjectID, fileID)

        Dim loDataset As DataSet = ZipToXml(lsBytes)

        ' Returns Nothing instead of throwing, so getFile can still build the file without
        ' notifications.
        If (loDataset Is Nothing) Then
            Return Nothing
        End If

        Dim loNotifications As New Notifications

        ' Only column 0 of each row is used.
        For Each loDr As DataRow In loDataset.Tables(0).Rows

            loNotifications.Add(loDr(0))

        Next

        Return loNotifications

    End Function

    Private Sub updateDocumentInformation(ByRef file As File)

        Log.Info("updateDocumentInformation: " & file.ToString)

        Dim psKey As String = _encryption.encryptString(KEY)
        Dim psDescription As String = _encryption.encryptString(file.Description)
        Dim psInfo1 As String = _encryption.encryptString(file.Info1)
        Dim psInfo2 As String = _encryption.encryptString(file.Info2)
        Dim psInfo3 As String = _encryption.encryptString(file.Info3)
        Dim psInfo4 As String = _encryption.encryptString(file.Info4)

        ' Return values of these calls are ignored. Info fields are addressed by index 1 to 4 and
        ' sent in that order.
        _obvidorPhoneWebService.fcUpdateDokBeschreib(
            psKey,
            _dbID, _currentUser.ClientID, file.ProjectID, file.FileID, file.FileVersion, _currentUser.ID,
            psDescription)

        _obvidorPhoneWebService.fcUpdateDokText(
            psKey,
            _dbID, _currentUser.ClientID, file.ProjectID, file.FileID, file.FileVersion, _currentUser.ID,
            1, psInfo1)

        _obvidorPhoneWebService.fcUpdateDokText(
            psKey,
            _dbID, _currentUser.ClientID, file.ProjectID, file.FileID, file.FileVersion, _currentUser.ID,
            2, psInfo2)

        _obvidorPhoneWebService.fcUpdateDokText(
            psKey,
            _dbID, _currentUser.ClientID, file.ProjectID, file.FileID, file.FileVersion, _currentUser.ID,
            3, psInfo3)

        _obvidorPhoneWebService.fcUpdateDokText(
            psKey,
            _dbID, _currentUser.ClientID, file.ProjectID, file.FileID, file.FileVersion, _currentUser.ID,
            4, psInfo4)

    End Sub

    ''' <summary>
    ''' retrieves the given node's path in the directory tree
    ''' </summary>
    ''' <param name="projectID">
    ''' the ID of the project which the node belongs to
    ''' </param>
    ''' <param name="treeID">
    ''' the ID of the node to be inspected
    ''' </param>
    ''' <returns>
    ''' the node's virtual path
    ''' </returns>
    ''' <exception cref="SystemException">
    ''' if a datasource error occured
    ''' </exception>
    Private Function getVirtualPath(projectID As Integer, treeID As Integer) As String

        Log.Info("getVirtualPath: " & projectID & " - " & treeID)

        Dim psKey As String = _encryption.encryptString(KEY)
        Dim lsBytes As Byte() = _obvidorWebService.fcGetVirtualFilePath(psKey,
            _dbID, _currentUser.ClientID,
            projectID, treeID)

        Dim ds As DataSet = ZipToXml(lsBytes)

        ' Returns Nothing when the server sends no dataset, and getFile then builds the virtual
        ' path from that.
        If ds Is Nothing Then
            Return Nothing
        End If

        Dim ret As String = ""
        ' Rows are typed as Object, so loDr(0) is resolved late and the rows must support default
        ' indexing.
        For Each loDr As Object In ds.Tables(0).Rows
            ' Rows are prepended, so the last row becomes the leftmost segment and every segment
            ' ends in a backslash; rows "Sub", "Root" in that order give "Root\Sub\". An empty
            ' first table gives "".
            ret = loDr(0) & "\" & ret
        Next loDr

        Return ret

    End Function

    ''' <summary>
    ''' retrieves a new filename for uploading the given file
    ''' ensuring not overwriting an already existing file at the server
    ''' </summary>
    ''' <param name="file">
    ''' the file to be renamed for the server system
    ''' </param>
    ''' <param name="remoteDir">
    ''' the directory, to which the file should be uploaded
    ''' </param>
    ''' <returns>
    ''' the new filename
    ''' </returns>
    ''' <exception cref="SystemException">
    ''' if a datasource error occured
    ''' </exception>
    Private Function getNewFileName(ByRef file As File, remoteDir As String) As String

        Log.Info("getNewFileName: " & file.ToString)

        Dim fileType As String = "." & file.ClientFilePath.GetSuffix

        Dim newName As String = _obvidorWebService.fcGetNewDokName(_encryption.encryptString(KEY),
                                            _encryption.encryptString(remoteDir),
                                            _encryption.encryptString(fileType))

        ' The server returns a base name without extension. The client suffix is appended with its
        ' dot, so a new name "x" for a client file with suffix "pdf" becomes "x.pdf".
        Return _encryption.decryptString(newName) & fileType

    End Function

    Private Function getRemoteFileDir() As String

        Log.Info("getRemoteFileDir")

        Dim path As String = _obvidorWebService.fcGetFolderPath(_encryption.encryptString(KEY),
                            _dbID, _currentUser.ClientID, _currentUser.ID)

        ' A trailing backslash is appended, so Path.Combine with "documents" gives
        ' "<dir>\documents".
        Return _encryption.decryptString(path) & "\"

    End Function

    ''' <summary>
    ''' try to acquire the dir tree lock in the cut and copy operations
    ''' </summary>
    Private Function acquireDirTreeLock(ByRef ProjectID As Integer) As Boolean

        'check current lock

        Dim Security_nr As Integer = _obvidorWebService.fcGetDokSicherheitsCheck(_encryption.encryptString(KEY),
            _dbID, _currentUser.ClientID, ProjectID)

        ' The server holds the lock owner's user ID, and 0 means unlocked. A lock the current user
        ' already holds counts as acquired, so the release that follows the caller's operation
        ' clears that earlier lock too.
        If Security_nr = _currentUser.ID Then
            'locked by logged in user himself
            Return True
        ElseIf Security_nr <> 0 Then
            'locked by other user
            Return False
        End If

        'lock

        Dim pbSuccess As Boolean = _obvidorWebService.fcSetDokSicherheitsCheck(_encryption.encryptString(KEY),
                                                    _dbID, _currentUser.ClientID,
                                                    _currentUser.ID,
                                                    _encryption.encryptString(_currentUser.UserName),
                                                    _encryption.encryptString(_currentUser.Password),
                                                    ProjectID)

        ' Only the result of the set call decides, so a refusal from the server is reported to
        ' callers as a locked tree.
        Return pbSuccess

    End Function

    ''' <summary>
    ''' release security hold on docs tree in the cut and copy operations
    ''' </summary>
    Private Sub releaseDirTreeLock(ByRef ProjectID As Integer)

        _obvidorWebService.fcReSetDokSicherheitsCheck(_encryption.encryptString(KEY),
                                                   _dbID, _currentUser.ClientID,
                                                   _currentUser.ID,
                                                   _encryption.encryptString(_currentUser.UserName),
                                                   _encryption.encryptString(_currentUser.Password),
                                                   ProjectID)

    End Sub

    Private Function getLanguage() As String
        ' English and any value other than German map to "EN"; the code is sent to the server with
        ' calls that take a language.
        Select Case _language
            Case ISettingsService.Language.English
                Return "EN"
            Case ISettingsService.Language.German
                Return "DE"
            Case Else
                Return "EN"
        End Select
    End Function


#Region "permissions validation"

    Private Sub validateUploadSize(ByRef file As File)

        'get remaining storage space

        Dim remainingStorageSpace As New FileSize(
            _obvidorWebService.fcGetDokLiz(
            _encryption.encryptString(KEY),
            _dbID, _currentUser.ClientID, _currentUser.ID), FileSize.Format.MB)

        'get maximum upload size

        Dim maximumUploadSize As New FileSize(
            _obvidorWebService.fcGetMaxUpload(
            _encryption.encryptString(KEY),
            _dbID, _currentUser.ClientID, _currentUser.ID), FileSize.Format.MB)

        ' Only an exhausted quota is rejected here. The file size is compared only with the
        ' per-upload maximum below, never with the remaining space.
        If remainingStorageSpace.ToKB = 0 Then
            Log.Error("Insufficient Storage: " & file.ToString)
            Throw New SystemException(ErrorCode.InsufficientStorageSpace)
        End If

        ' The limit is inclusive: with a 10 MB maximum, a file of exactly 10 MB passes.
        If file.Size > maximumUploadSize Then
            Log.Error("Maximum Upload Size Exceeded: " & file.ToString)
            Throw New SystemException(ErrorCode.MaximumUploadSizeExceeded)
        End If

    End Sub

    Private Sub validateCreateFolderPermission(projectID As Integer, treeID As Integer)
        If Not _obvidorWebService.fcGetFolderAddBerechtDetail(
            _encryption.encryptString(KEY),
            _dbID, _currentUser.ClientID, _currentUser.ID,
            projectID, treeID) Then

            Log.Error("No 'Create Folder' - Permission: " & projectID & " - " & treeID)
            Throw New SystemException(ErrorCode.InsufficientPermissions, "No 'Create Folder' - Permission: " & projectID & " - " & treeID)
        End If
    End Sub

    Private Sub validateCreateFilePermission(projectID As Integer, treeID As Integer)
        If Not _obvidorWebService.fcGetCreateFilePermission(
            _encryption.encryptString(KEY),
            _dbID, _currentUser.ClientID, _currentUser.ID,
            projectID, treeID) Then

            Log.Error("No 'Create File' - Permission: " & projectID & " - " & treeID)
            Throw New SystemException(ErrorCode.InsufficientPermissions, "No 'Create File' - Permission: " & projectID & " - " & treeID)
        End If
    End Sub

    Private Sub validateWriteFilePermission(ByRef file As File)
        If Not _obvidorWebService.fcGetDokBerecht(
            _encryption.encryptString(KEY),
            _dbID, _currentUser.ClientID, _currentUser.ID,
            file.ProjectID, file.FileID) Then

            Log.Error("No 'Write File' - Permission: " & file.ToString)
            Throw New SystemException(ErrorCode.InsufficientPermissions, "No 'Write File' - Permission: " & file.ToString)
        End If
    End Sub

    Private Sub validateReadFilePermission(ByRef file As File)
        If Not _obvidorWebService.fcHasReadPermissionForDocument(
            _encryption.encryptString(KEY),
            _dbID, _currentUser.ClientID, _currentUser.ID,
            file.ProjectID, file.FileID) Then

            Log.Error("No 'Read File' - Permission: " & file.ToString)
            Throw New SystemException(ErrorCode.InsufficientPermissions, "No 'Read File' - Permission: " & file.ToString)
        End If
    End Sub

    Private Sub validateWriteDefectPermission(ProjectID As Integer, DefectID As Integer)
        If Not _obvidorWebService.fcGetWriteDefectPermission(
            _encryption.encryptString(KEY),
            _dbID, _currentUser.ClientID, _currentUser.ID,
            ProjectID, DefectID) Then

            Log.Error("No 'Write Defect' - Permission: " & ProjectID & " - " & DefectID)
            Throw New SystemException(ErrorCode.InsufficientPermissions, "No 'Write Defect' - Permission: " & ProjectID & " - " & DefectID)
        End If
    End Sub

    Private Sub validateTreeNodeID(ProjectID As Integer, treeID As Integer)
        If Not _obvidorWebService.fcCheckTreeID(
            _encryption.encryptString(KEY),
            _dbID, _currentUser.ClientID, ProjectID, treeID
        ) Then

            Log.Error("Directory Node does not exist: " & ProjectID & " - " & treeID)
            Throw New SystemException(ErrorCode.DatasourceError, "Directory Node does not exist: " & ProjectID & " - " & treeID)
        End If
    End Sub

#End Region

End Class
