' Lets the user edit client settings and import-folder mappings in a modal WPF dialog, writing
' nothing back until OK is pressed. The constructor copies every stored option into the controls
' and wraps each of the user's import folders in a view model kept in an observable list. OK
' validates the download directory and decides whether a restart is needed by comparing stored
' values with the controls. It then writes all options and replays each folder's Created, Edited
' or Removed status against the import service. Removed folders stay in the list so they can still
' be deleted on save; a filter on the list's default view hides them.
Imports System.Collections.ObjectModel
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Data

Public Class SettingsDialog
    Private _settingsService As ISettingsService
    Private _importService As IImportService
    Private _projectService As IProjectService
    Private _fileService As IFileService
    Private _fileshareService As IFileshareWebService
    Private _currentUser As User
    ''' <summary>
    ''' Loaded once in the constructor and handed to every folder view model, so all rows share the
    ''' same project list.
    ''' </summary>
    Private _projects As List(Of Project)
    Private _packages As List(Of DocumentPackage)
    ''' <summary>
    ''' Set only by the OK handler; the caller reads it after the dialog closes.
    ''' </summary>
    Property RestartApplication = False

    ''' <summary>
    ''' Holds every import folder, including those marked Removed, which the view filter hides but
    ''' OK still processes.
    ''' </summary>
    Public importFolders As New ObservableCollection(Of ImportFolderViewModel)

    Sub New(ByRef User As User, ByRef settingsService As ISettingsService, ByRef importService As IImportService, ByRef ProjectService As IProjectService, ByRef FileService As IFileService, ByRef fileshareService As IFileshareWebService)
        InitializeComponent()
        _currentUser = User
        _settingsService = settingsService
        _importService = importService
        _projectService = ProjectService
        _fileService = FileService
        _fileshareService = fileshareService
        ' Called before the Try block, so an exception here is not handled by the catch below.
        _projects = _projectService.getAllProjects()

        ListViewImport.ItemsSource = importFolders
        Dim view = CollectionViewSource.GetDefaultView(ListViewImport.ItemsSource)
        ' Hides Removed entries without taking them out of the collection, so OK can still call
        ' DeleteFolder for them.
        view.Filter = Function(x) CType(x, ImportFolderViewModel).Status <> ImportFolderViewModel.EntityStatus.Removed
        Try
            TextBoxDownloadDir.Text = _settingsService.GetDownloadDir
            CheckBoxOpenFileAfterDownload.IsChecked = _settingsService.GetOpenFilesAfterDownload
            CheckBoxShowOpenWithDialog.IsChecked = _settingsService.GetShowOpenWithDialog
            CheckBoxShowFilePreview.IsChecked = _settingsService.GetShowBrowserDocumentPreview
            CheckBoxCreateNewVersion.IsChecked = _settingsService.GetCreateNewVersion()
            CheckBoxDeleteLocalFiles.IsChecked = _settingsService.GetDeleteLocalFiles()
            ' The language is stored as an index, so the order of the combo box items must match
            ' the stored values.
            ComboBoxLanguage.SelectedIndex = _settingsService.getLanguage
            CheckBoxIdentifyByName.IsChecked = _settingsService.GetIdentifyVersionByFilename()
            CheckBoxIdentifyByNameUntilIndex.IsChecked = _settingsService.GetIdentifyVersionByFilenameUntilIdentifier()
            TextBoxIdentifier.Text = _settingsService.GetIdentifyVersionIdentifier()
            ' The initial enabled state has to be set here because the Checked and Unchecked
            ' handlers only run when the state changes.
            TextBoxIdentifier.IsEnabled = CheckBoxIdentifyByNameUntilIndex.IsChecked
            For Each f In _importService.GetFoldersOfUser(_currentUser)
                importFolders.Add(New ImportFolderViewModel(f, _projects, _fileshareService, _projectService))
            Next
        Catch ex As SystemException
            ' Any SystemException stops the remaining loading; controls already filled keep their
            ' values.
            ErrorDialog.Show(ex.ErrorCode)
        End Try

    End Sub

    Private Sub BtnOk_Click(sender As Object, e As RoutedEventArgs) Handles BtnOk.Click
        'Change set needs Restart
        If Not My.Computer.FileSystem.DirectoryExists(TextBoxDownloadDir.Text) OrElse TextBoxDownloadDir.Text.StartsWith("\\") Then
            ' UNC paths beginning with \\ are rejected even if the directory exists, and the
            ' message resource is chosen by the condition that failed.
            System.Windows.MessageBox.Show(CStr(Application.Current.FindResource(If(TextBoxDownloadDir.Text.StartsWith("\\"), "ErrorUNCDirectory", "ErrorInvalidDirectory"))), CStr(Application.Current.FindResource("Error")), System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Error)
            Return
        End If
        ' Must run before the setters below, because afterwards the stored values equal the
        ' controls. Example: stored language 0 and combo index 1 gives True even if the directory
        ' is unchanged.
        RestartApplication = (Not _settingsService.GetDownloadDir.Equals(TextBoxDownloadDir.Text)) OrElse (_settingsService.getLanguage <> ComboBoxLanguage.SelectedIndex)
        Try
            _settingsService.SetDownloadDir(TextBoxDownloadDir.Text)
            _settingsService.SetOpenFilesAfterDownload(CheckBoxOpenFileAfterDownload.IsChecked)
            _settingsService.SetShowOpenWithDialog(CheckBoxShowOpenWithDialog.IsChecked)
            _settingsService.SetShowBrowserDocumentPreview(CheckBoxShowFilePreview.IsChecked)
            _settingsService.SetCreateNewVersion(CheckBoxCreateNewVersion.IsChecked)
            _settingsService.SetDeleteLocalFiles(CheckBoxDeleteLocalFiles.IsChecked)
            _settingsService.setLanguage(ComboBoxLanguage.SelectedIndex)
            _settingsService.SetIdentifyVersionByFilename(CheckBoxIdentifyByName.IsChecked)
            _settingsService.SetIdentifyVersionByFilenameUntilIdentifier(CheckBoxIdentifyByNameUntilIndex.IsChecked)
            _settingsService.SetIdentifyVersionIdentifier(TextBoxIdentifier.Text)
            ' Any folder whose status is not Unchanged also forces a restart.
            For Each f In importFolders
                If f.Status <> ImportFolderViewModel.EntityStatus.Unchanged Then
                    RestartApplication = True
                    Select Case f.Status
                        Case ImportFolderViewModel.EntityStatus.Created
                            ' The service's new ID is kept on the view model, and resetting the
                            ' status stops a repeated OK after a later failure from creating the
                            ' folder twice.
                            f.ID = _importService.CreateFolder(f.AsEntity(_currentUser)).ID
                            f.Status = ImportFolderViewModel.EntityStatus.Unchanged
                        Case ImportFolderViewModel.EntityStatus.Edited
                            ' An edit is applied as delete then create, so the folder receives a
                            ' new ID.
                            _importService.DeleteFolder(f.ID)
                            f.ID = _importService.CreateFolder(f.AsEntity(_currentUser)).ID
                            f.Status = ImportFolderViewModel.EntityStatus.Unchanged
                        Case ImportFolderViewModel.EntityStatus.Removed
                            ' The entry keeps its Removed status and stays hidden in the
                            ' collection.
                            _importService.DeleteFolder(f.ID)
                    End Select
                End If
            Next
            ' Reached only if every write succeeded; DialogResult True tells the caller the
            ' settings were saved.
            DialogResult = True
            Close()
        Catch ex As SystemException
            ' The dialog stays open, and folders already processed are now Unchanged, so pressing
            ' OK again does not recreate them.
            ErrorDialog.Show(ex.ErrorCode)
        End Try
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As RoutedEventArgs) Handles BtnCancel.Click
        ' Nothing has been written yet, so closing discards all control edits and pending folder
        ' changes.
        Close()

    End Sub

    Private Sub DownloadDirButton_Click(sender As Object, e As RoutedEventArgs) Handles DownloadDirButton.Click
        ' The current text is the starting folder; Nothing leaves the text as it is.
        Dim selectedDir As String = OpenDirectorySelectionDialog(TextBoxDownloadDir.Text)
        If selectedDir IsNot Nothing Then
            TextBoxDownloadDir.Text = selectedDir
        End If
    End Sub

    Private Function OpenDirectorySelectionDialog(path As String) As String
        Dim dlg As New System.Windows.Forms.FolderBrowserDialog() With
                {
                    .SelectedPath = path
                }
        Dim res As System.Windows.Forms.DialogResult = dlg.ShowDialog()
        ' Any result other than None returns the dialog's SelectedPath, which starts as the passed
        ' path.
        If res <> System.Windows.Forms.DialogResult.None Then
            Return dlg.SelectedPath
        Else
            Return Nothing
        End If
    End Function

    Private Sub CheckBoxIdentifyByNameUntilIndex_Checked(sender As Object, e As RoutedEventArgs) Handles CheckBoxIdentifyByNameUntilIndex.Checked
        TextBoxIdentifier.IsEnabled = True
    End Sub

    Private Sub CheckBoxIdentifyByNameUntilIndex_UnChecked(sender As Object, e As RoutedEventArgs) Handles CheckBoxIdentifyByNameUntilIndex.Unchecked
        TextBoxIdentifier.IsEnabled = False
    End Sub


    Private Sub BtnAddImportFolder_Click(sender As Object, e As RoutedEventArgs) Handles BtnAddImportFolder.Click
        Dim localDir = ChooseLocalDirectory()

        If localDir Is Nothing Then
            Return
        End If

        ' The new row is only held in memory; OK persists it according to its Status.
        importFolders.Add(New ImportFolderViewModel(localDir, _projects, _fileshareService, _projectService))
    End Sub

    Private Sub BtnRemoveImportFolder_Click(sender As Object, e As RoutedEventArgs) Handles BtnRemoveImportFolder.Click
        If ListViewImport.SelectedValue Is Nothing Then
            Return
        End If

        ' SelectedValue is typed Object, so Status is set through late binding; Refresh re-runs
        ' the filter so the row disappears.
        ListViewImport.SelectedValue.Status = ImportFolderViewModel.EntityStatus.Removed
        CollectionViewSource.GetDefaultView(ListViewImport.ItemsSource).Refresh()
    End Sub

    Private Function ChooseLocalDirectory() As String
        Using d As New System.Windows.Forms.FolderBrowserDialog()
            ' Only OK returns a path; any other result gives Nothing, which callers treat as no
            ' change.
            If d.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Return d.SelectedPath
            End If
        End Using
        Return Nothing
    End Function

    Private Function ChooseRemoteDirectory(Project As Project) As DirTreeNode
        Dim dirSelectionDialog As New DirectorySelectionDialog(_fileService, _projectService, Project, False)
        Dim result = dirSelectionDialog.ShowDialog()

        ' ShowDialog returns a nullable Boolean: True yields the chosen node, while False or no
        ' value yields Nothing.
        Return If(result, dirSelectionDialog.SelectedDirNode, Nothing)
    End Function

    Private Sub BtnRemoteDirectory_Click(sender As Object, e As RoutedEventArgs)
        ' Wired up from the row template, so the clicked button's DataContext is that row's view
        ' model.
        Dim vm = CType(CType(sender, Button).DataContext, ImportFolderViewModel)
        Dim dirNode = ChooseRemoteDirectory(vm.Project)

        If dirNode Is Nothing Then
            Return
        End If

        ' Only the view model is updated here; the service sees the change when OK processes the
        ' row's Status.
        vm.RemoteDirectory = dirNode
    End Sub

    Private Sub BtnLocalDirectory_Click(sender As Object, e As RoutedEventArgs)
        Dim vm = CType(CType(sender, Button).DataContext, ImportFolderViewModel)
        Dim localDir = ChooseLocalDirectory()

        If localDir Is Nothing Then
            Return
        End If

        vm.LocalDirectory = localDir
    End Sub

    'ListViewImport.ItemsSource, Typ: ImportFolderViewModel, Status=Removed => Entfernen

    Private Sub ListViewImport_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles ListViewImport.SelectionChanged
        ' The Remove button is enabled only while a row is selected, which matches the null check
        ' in its handler.
        BtnRemoveImportFolder.IsEnabled = ListViewImport.SelectedItems.Count > 0
    End Sub
End Class
