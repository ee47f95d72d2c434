' Dialog that gathers local files or a whole folder tree, lets the user pick a project and a
' destination folder, and uploads each file either as a new file or as a new version of a matching
' one. Add fills _files and the list view's tree. SetDefaultDirectory or BtnDirectory_Click set
' _directory, and ComboBox_SelectionChanged clears it again because a folder belongs to one
' project. UploadClicked can mirror the local subfolders on the server through createFolders. It
' then asks GetOldFileVersionIfExists which files replace existing ones and hands each file to the
' upload service. UpdateUI keeps Upload disabled until both a project and a folder are chosen.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Windows
Imports System.Windows.Controls

Public Class DirectoryUploadDialog
    Inherits UploadDialogBase

    Private _projects As List(Of Project)
    Private _uploadService As UploadService
    Private _fileService As IFileService
    Private _projectService As IProjectService
    Private _settingsService As ISettingsService
    ''' <summary>
    ''' Destination folder node. It is Nothing until a folder is chosen, and createFolders builds
    ''' subfolders beneath it.
    ''' </summary>
    Private _directory As DirTreeNode
    ''' <summary>
    ''' Parent folder of the last added directory, used as the list view's tree root.
    ''' </summary>
    Private _rootPath As String

    'contains folderpath and its folderId
    Private folderIdMapping As Dictionary(Of String, Integer)


    ''' <summary>
    ''' Projects are loaded once here. The project and directory fields of the file info widget are
    ''' hidden and the project picker is shown instead. The remove-local box is hidden and
    ''' unchecked, so the flag passed to the upload service starts as False.
    ''' </summary>
    Public Sub New(ByRef userService As IUserService, ByRef fileService As IFileService, ByRef projectService As IProjectService, ByRef uploadService As IUploadService, ByRef settingsService As ISettingsService)
        MyBase.New(userService, fileService, projectService, uploadService, settingsService)
        _fileService = fileService
        _uploadService = uploadService
        _projectService = projectService
        _settingsService = settingsService

        _projects = _projectService.getAllProjects()

        ListView.setViewsVisible(False, True)
        FileInfoWidget.SetProjectVisible(False)
        FileInfoWidget.SetDirectoryVisible(False)
        ComboBox.Visibility = Windows.Visibility.Visible
        BtnDirectory.Visibility = Windows.Visibility.Visible
        LabelProject.Visibility = Windows.Visibility.Visible
        LabelDirectory.Visibility = Windows.Visibility.Visible
        TextBoxVirtualPath.Visibility = Windows.Visibility.Visible
        ComboBox.ItemsSource = _projects

        UploadFilesOnly.Visibility = Windows.Visibility.Visible
        Title = Application.Current.FindResource("DirectoryUploadDialogTitle")
        setNewVersionCheckBoxVisible(False)
        setDeleteLocalCheckBoxVisible(False)
        CheckBoxRemoveLocalFile.IsChecked = False
    End Sub

    ''' <summary>
    ''' Preselects a project and folder; with a projectID below 0 or a treeID of 0 or less, nothing
    ''' changes. The project's directory tree is fetched before GetChild looks up treeID.
    ''' </summary>
    Public Sub SetDefaultDirectory(projectID As Integer, treeID As Integer)
        If projectID >= 0 And treeID > 0 Then
            Dim project = _projects.Find(Function(x) x.ID = projectID)
            project.SetDirRootNode(_projectService.getDirectoryTree(project.ID))
            ' Selecting the project raises ComboBox_SelectionChanged, which clears _directory and
            ' the path box, so _directory must be assigned only after this line.
            ComboBox.SelectedItem = project
            _directory = project.DirRootNode.GetChild(treeID)
            For Each file In _files
                file.ProjectID = projectID
                file.DestinationTreeID = _directory.ID
            Next
            TextBoxVirtualPath.Text = _directory.getPath
            UpdateUI()
        End If
    End Sub

    ''' <summary>
    ''' Paths that are neither an existing folder nor an existing file are ignored.
    ''' </summary>
    Public Sub Add(path As String)
        If My.Computer.FileSystem.DirectoryExists(path) Then
            addDirectory(path)
        ElseIf My.Computer.FileSystem.FileExists(path) Then
            addFile(path)
        End If
    End Sub

    Private Sub addDirectory(directory As String)

        If Not My.Computer.FileSystem.DirectoryExists(directory) Then
            Throw New SystemException(ErrorCode.InvalidParameters)
        End If
        'remove last backslash
        _rootPath = directory.Substring(0, directory.Length - 1)
        'remove directory name
        _rootPath = _rootPath.Substring(0, _rootPath.LastIndexOf("\"))

        ' For "C:\Data\Plans\" the two Substring steps give "C:\Data\Plans" and then "C:\Data", so
        ' the tree root is the parent of the added folder.
        ListView.SetTreeViewRootPath(_rootPath)

        Dim filePaths = New List(Of String)

        ' GetFiles collects files recursively and returns False past 100 files or on any listing
        ' error. Both cases end in TooManyFiles, and no file of the folder is added.
        If Not GetFiles(directory, filePaths) Then
            Throw New SystemException(ErrorCode.TooManyFiles)
        End If

        For Each filepath In filePaths
            Dim file As New File
            Dim info As New FileInfo(filepath)
            file.ClientFilePath = New FilePath(filepath)
            file.DisplayName = file.ClientFilePath.GetFilenameWithoutSuffix
            file.Size = New FileSize(info.Length, FileSize.Format.B)
            ' CreateDate is the time of adding, not the file's own date; updateFile replaces it
            ' with the old version's date.
            file.CreateDate = DateTime.Now
            _files.Add(file)
        Next
    End Sub

    Private Sub addFile(filepath As String)
        Dim file As New File
        Dim info As New FileInfo(filepath)
        file.ClientFilePath = New FilePath(filepath)
        file.DisplayName = file.ClientFilePath.GetFilenameWithoutSuffix
        file.Size = New FileSize(info.Length, FileSize.Format.B)
        file.CreateDate = DateTime.Now
        ' A single file sets the tree root to its own folder, replacing any root set by an earlier
        ' Add.
        ListView.SetTreeViewRootPath(file.ClientFilePath.GetDir())
        _files.Add(file)
    End Sub

    ''' <summary>
    ''' Runs in two passes: folders are created for every file first, then each file not yet marked
    ''' Success is uploaded. When GetOldFileVersionIfExists returns False, nothing is uploaded. A
    ''' SystemException from one file marks only that file as failed, and the loop continues.
    ''' </summary>
    Protected Overrides Sub UploadClicked(ByRef files As List(Of File))
        Try
            For Each file In files
                'create directories
                If RbUploadDirectories.IsChecked Then
                    ' Without the directory option, the DestinationTreeID set from the chosen
                    ' folder is kept.
                    file.DestinationTreeID = createFolders(ListView.Items.GetItem(file))
                End If
            Next
            Dim searchDialog = New FileSearchResultDialog
            'wenn Update nicht geklappt hat, Iteration abbrechen
            If Not GetOldFileVersionIfExists(searchDialog, files) Then
                Return
            End If
            For Each file In files
                Dim fileViewModel = ListView.Items.GetItem(file)
                If fileViewModel.State <> FileViewModel.ProcessingState.Success Then
                    Try
                        ' UpdateFile is true when the user chose an existing file for this one;
                        ' the selected version then supplies its IDs.
                        If searchDialog.UpdateFile(file) Then
                            updateFile(file, searchDialog.GetSelectedVersion(file))
                        Else
                            uploadFile(file)
                        End If
                    Catch error1 As SystemException
                        fileViewModel.State = FileViewModel.ProcessingState.Failure
                        fileViewModel.ToolTip = error1.Message
                    End Try
                End If
            Next
        Catch error2 As SystemException
            ErrorDialog.Show(error2.ErrorCode)

        Catch ex As Exception
            ErrorDialog.Show(ErrorCode.ArbitraryError)
        End Try
    End Sub

    ''' <summary>
    ''' Copies FileID, FileVersion and CreateDate from the chosen old file, so uploadNewFileVersion
    ''' receives the existing file's identity and date.
    ''' </summary>
    Private Sub updateFile(ByRef newVersion As File, ByRef oldVersion As File)
        newVersion.FileID = oldVersion.FileID
        newVersion.FileVersion = oldVersion.FileVersion
        newVersion.CreateDate = oldVersion.CreateDate

        _uploadService.uploadNewFileVersion(newVersion, CheckBoxRemoveLocalFile.IsChecked)
    End Sub

    Private Sub uploadFile(ByRef file As File)
        _uploadService.uploadNewFile(file, CheckBoxRemoveLocalFile.IsChecked)
    End Sub

    'Prüft ob eine Datei mit dem gleichen Namen, ohne Version im Verzeichnistree enthalten ist.
    'Beachtet dabei die im Setting gewählten Parameter für die Identifizierung.
    'Wenn ja wird der Benutzer gefragt ob es sich um eine neue oder schon hochgeladene Datei, 
    'evtl. mit aktuelleren Versionen handelt.
    Private Function GetOldFileVersionIfExists(ByRef dialog As FileSearchResultDialog, ByRef files As List(Of File)) As Boolean
        Dim byFilename As Boolean = _settingsService.GetIdentifyVersionByFilename
        Dim byIdentifier As Boolean = _settingsService.GetIdentifyVersionByFilenameUntilIdentifier
        Dim identifier As String = _settingsService.GetIdentifyVersionIdentifier

        'Wenn beide Parameter auf false gesetzt sind, muss keine Suche stattfinden
        If Not byFilename And Not byIdentifier Then
            Return True
        End If
        Try
            'Build Regex for each file
            For Each file In files
                ' Files already uploaded successfully are not searched again.
                If ListView.Items.GetItem(file).State = FileViewModel.ProcessingState.Success Then
                    Continue For
                End If
                Dim regex As String = GetRegex(file.ClientFilePath.GetFilename(), byFilename, byIdentifier, identifier)
                ' An empty pattern means no rule applies to this name, so no search is made for
                ' it.
                If regex = "" Then
                    Continue For
                End If

                'List of possible old file versions
                Dim oldFiles = _fileService.findFiles(file.ProjectID, file.DestinationTreeID,
                                                       IFileWebService.MatchingField.Filename, regex)

                'when the list isn't empty, add it to the dialog and check the GUI state later
                If oldFiles.Count > 0 Then
                    ' Only files with candidate matches are added to the dialog.
                    dialog.AddFile(file, oldFiles)
                End If
            Next

            'Check GUI State
            If dialog.items.Count > 0 Then
                Return dialog.ShowDialog()
            End If
        Catch ex As SystemException
            ErrorDialog.Show(ex.ErrorCode)
        End Try
        'when there is no similar filename, just upload the file with an new version number
        Return True
    End Function


    ''' <summary>
    ''' Example with identifier "-" and name "Plan-03.pdf": by file name gives "^Plan-03\.pdf$",
    ''' by identifier gives "^Plan", and both give "^Plan-03\.pdf$|^Plan". The result is an empty
    ''' string when only the identifier rule is on and the identifier is empty or not in the name.
    ''' </summary>
    Private Function GetRegex(fileName As String, byFilename As Boolean, byIdentifier As Boolean, identifer As String) As String
        ' The identifier rule is dropped for an empty identifier and for names without it.
        byIdentifier = byIdentifier And Not String.IsNullOrEmpty(identifer) And fileName.Contains(identifer)

        Dim regex As String = ""
        If byFilename Then
            regex += "^" + Text.RegularExpressions.Regex.Escape(fileName) + "$"
        End If
        If byIdentifier And byFilename Then
            regex += "|"
        End If
        If byIdentifier Then
            ' IndexOf finds the first occurrence, so "Plan-03-b.pdf" also gives "^Plan". This
            ' alternative has no end anchor and matches any name beginning with the prefix.
            regex += "^" + Text.RegularExpressions.Regex.Escape(fileName.Substring(0, fileName.IndexOf(identifer)))
        End If

        Return regex
    End Function

    ''' <summary>
    ''' Walks up from the file's tree item and returns its ancestor folders from top to bottom,
    ''' leaving out the item itself and the parentless root. For root &gt; Plans &gt; Drafts &gt;
    ''' file, the result is Plans, Drafts. The ByRef argument ends on the root node.
    ''' </summary>
    Private Function getFolderList(ByRef item As TreeItem) As List(Of TreeItem)
        Dim folders As New List(Of TreeItem)
        item = item.Parent
        While item.Parent IsNot Nothing
            folders.Insert(0, item)
            item = item.Parent
        End While
        Return folders
    End Function

    ''' <summary>
    ''' Returns the server folder ID a file belongs in. A file directly under the tree root goes
    ''' into _directory; deeper files need the CreateFolder permission on _directory.
    ''' </summary>
    Private Function createFolders(ByRef viewModel As FileViewModel) As Int32
        Dim item As TreeItem = ListView.getTreeViewRoot.GetChild(viewModel)
        Dim folders = getFolderList(item)

        'when there are no folders to create, return id of currently selected folder
        If folders.Count = 0 Then
            Return _directory.ID
        Else
            'check permissions
            If Not _directory.CreateFolder Then
                Throw New SystemException(ErrorCode.InsufficientPermissions)
            End If
        End If

        Dim parentID As Int32 = _directory.ID
        For Each folder In folders
            ' A TreeNodeID of -1 marks a folder not yet on the server. Storing the new ID back on
            ' the tree item lets later files in the same folder reuse it instead of creating it
            ' again.
            If folder.TreeNodeID = -1 Then
                folder.TreeNodeID = _fileService.createFolder(ComboBox.SelectedItem.ID, parentID, folder.Text)
            End If
            parentID = folder.TreeNodeID
        Next

        ' The deepest folder is the file's destination.
        Return folders.Last.TreeNodeID
    End Function


    ''' <summary>
    ''' The limit is checked after each folder's files are added and again at the end, so True means
    ''' at most 100 files. Any exception during listing also yields False.
    ''' </summary>
    Private Function GetFiles(path As String, ByRef files As List(Of String)) As Boolean
        Try
            files.AddRange(My.Computer.FileSystem.GetFiles(path))
            If files.Count > 100 Then
                Return False
            End If
            For Each subDirectory In My.Computer.FileSystem.GetDirectories(path)
                If Not GetFiles(subDirectory, files) Then
                    Return False
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
        Return files.Count <= 100
    End Function

    Protected Overrides Sub UpdateUI()
        MyBase.UpdateUI()
        ' Upload needs the base conditions plus a project and a folder; the folder button needs
        ' only a project.
        BtnUpload.IsEnabled = BtnUpload.IsEnabled And ComboBox.SelectedItem IsNot Nothing And _directory IsNot Nothing
        BtnDirectory.IsEnabled = ComboBox.SelectedItem IsNot Nothing
    End Sub

    ''' <summary>
    ''' A folder ID belongs to one project, so changing the project clears the chosen folder and the
    ''' path text.
    ''' </summary>
    Private Sub ComboBox_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles ComboBox.SelectionChanged
        For Each file In _files
            file.ProjectID = ComboBox.SelectedItem.ID
        Next
        _directory = Nothing
        TextBoxVirtualPath.Text = ""
        UpdateUI()
    End Sub

    Private Sub BtnDirectory_Click(sender As Object, e As RoutedEventArgs) Handles BtnDirectory.Click
        ' The folder picker is told whether directory upload is on. On cancel, the previous folder
        ' stays chosen.
        Dim dialog = New DirectorySelectionDialog(_fileService, _projectService, ComboBox.SelectedItem, RbUploadDirectories.IsChecked)
        If dialog.ShowDialog() Then
            _directory = dialog.SelectedDirNode
            TextBoxVirtualPath.Text = _directory.getPath
            For Each file In _files
                file.DestinationTreeID = _directory.ID
            Next
        End If
        UpdateUI()
    End Sub

End Class
