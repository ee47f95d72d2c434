' A WPF user control that shows and edits the shared metadata of one or more File objects at once:
' display name, description, four info fields, project, destination directory and permissions.
' init must run first to store the services, bind the project list and label the info fields.
' Display then fills _files and each field, showing a value only when all files agree on it. Edits
' in the controls are written back to every file in _files only while the control is enabled, so
' Clear, Display and the project reloads disable it temporarily to stop their own updates from
' echoing back into the files. Project, directory and display-name edits raise events for the
' host.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.Windows
Imports System.Windows.Controls

''' <summary>
''' Interaktionslogik für FileInfoWidget.xaml
''' </summary>
Partial Public Class FileInfoWidget
	Inherits UserControl
	Delegate Sub ProjectEditedEventHandler()

	Delegate Sub FolderIDEditedEventHandler()

	Delegate Sub DisplayNameEditedEventHandler()

	Event ProjectEdited As ProjectEditedEventHandler

	Event FolderIDEdited As FolderIDEditedEventHandler

	Event DisplayNameEdited As DisplayNameEditedEventHandler

	''' <summary>
	''' Bound as the ComboBox's ItemsSource in init; refilled from the project service by
	''' projectsChanged and BtnDirectoryClicked.
	''' </summary>
	Private _projects As New ObservableCollection(Of Project)
	''' <summary>
	''' The files currently shown; every edit handler writes its value to all entries.
	''' </summary>
	Private _files As New List(Of File)
	Private _projectService As ProjectService
	Private _userService As IUserService
	Private _settingsService As ISettingsService
	Private _fileService As IFileService
	''' <summary>
	''' -1 means no directory node chosen; Clear and ProjectChanged reset it, the directory dialog
	''' and DisplayProjectAndDirectory set it, and the permissions click reads it.
	''' </summary>
	Private _selectedDirNodeID As Integer = -1
	''' <summary>
	''' Kept so that code re-enabling BtnDirectory honours the caller's setting, because Clear
	''' disables the button regardless.
	''' </summary>
	Private _directoryEditable As Boolean = True

	Public Sub New()

		' Dieser Aufruf ist für den Designer erforderlich.
		InitializeComponent()

		' Fügen Sie nach dem Aufruf InitializeComponent() Initialisierungen hinzu.
		AddHandler ComboBox.SelectionChanged, AddressOf ProjectChanged
		AddHandler BtnDirectory.Click, AddressOf BtnDirectoryClicked
		AddHandler TextBoxDescription.TextChanged, AddressOf DescriptionChanged
		AddHandler TextBoxInfo1.TextChanged, AddressOf Info1Changed
		AddHandler TextBoxInfo2.TextChanged, AddressOf Info2Changed
		AddHandler TextBoxInfo3.TextChanged, AddressOf Info3Changed
		AddHandler TextBoxInfo4.TextChanged, AddressOf Info4Changed

	End Sub

	''' <summary>
	''' Must run before Display or any edit, since the handlers use these services.
	''' getFileInfoFieldNotations has to return at least four entries; a shorter list throws inside
	''' the Try and is reported through ErrorDialog.
	''' </summary>
	Public Sub init(ByRef userService As IUserService, ByRef fileService As IFileService, ByRef projectService As ProjectService, ByRef settingsService As ISettingsService)
		_userService = userService
		_fileService = fileService
		_projectService = projectService
		_settingsService = settingsService
		ComboBox.ItemsSource = _projects

		Try
			Dim tmpFileInfoFieldNotations As List(Of String) = settingsService.getFileInfoFieldNotations()
			Dim tmpFileInfoEnabled As Boolean = settingsService.FileInfoFieldsEnabled()

			LblInfo1.Content = tmpFileInfoFieldNotations(0)
			LblInfo2.Content = tmpFileInfoFieldNotations(1)
			LblInfo3.Content = tmpFileInfoFieldNotations(2)
			LblInfo4.Content = tmpFileInfoFieldNotations(3)

			LblInfo1.Visibility = If(tmpFileInfoEnabled, Visibility.Visible, Visibility.Hidden)
			LblInfo2.Visibility = If(tmpFileInfoEnabled, Visibility.Visible, Visibility.Hidden)
			LblInfo3.Visibility = If(tmpFileInfoEnabled, Visibility.Visible, Visibility.Hidden)
			LblInfo4.Visibility = If(tmpFileInfoEnabled, Visibility.Visible, Visibility.Hidden)
			TextBoxInfo1.Visibility = If(tmpFileInfoEnabled, Visibility.Visible, Visibility.Hidden)
			TextBoxInfo2.Visibility = If(tmpFileInfoEnabled, Visibility.Visible, Visibility.Hidden)
			TextBoxInfo3.Visibility = If(tmpFileInfoEnabled, Visibility.Visible, Visibility.Hidden)
			TextBoxInfo4.Visibility = If(tmpFileInfoEnabled, Visibility.Visible, Visibility.Hidden)

		Catch e As SystemException
			ErrorDialog.Show(e.ErrorCode)
		End Try

		Clear()

	End Sub

	Public Sub SetProjectVisible(visible As Boolean)
		' A height of 0 collapses the grid row; 25 is the visible row height.
		ProjectRow.Height = New GridLength(If(visible, 25, 0))
	End Sub

	Public Sub SetDirectoryVisible(visible As Boolean)
		DirectoryRow.Height = New GridLength(If(visible, 25, 0))
	End Sub

	Public Sub SetProjectEditable(editable As Boolean)
		ComboBox.IsEnabled = editable
	End Sub

	Public Sub SetDirectoryEditable(editable As Boolean)
		_directoryEditable = editable
		BtnDirectory.IsEnabled = _directoryEditable
	End Sub

	''' <summary>
	''' Shows or hides the permissions row; it does not change whether BtnPermissions is enabled.
	''' </summary>
	Public Sub SetPermissionsEditable(editable As Boolean)
		PermissionsRow.Height = New GridLength(If(editable, 25, 0))
	End Sub

	Public Sub SetDisplayNameEditable(editable As Boolean)
		' The TextChanged handler is attached here rather than in the constructor, so display-name
		' edits reach the files only after this has been called. Each call attaches one more
		' handler.
		AddHandler TextDisplayName.TextChanged, AddressOf TextDisplayName_TextChanged
		TextDisplayName.IsEnabled = editable
	End Sub

	''' <summary>
	''' The control is disabled while fields are blanked so that the TextChanged and
	''' SelectionChanged handlers, which check IsEnabled, ignore the empty values. The previous
	''' state is then restored. BtnDirectory and BtnPermissions stay disabled until a project or
	''' directory is established.
	''' </summary>
	Public Sub Clear()
		Dim wasEnabled = IsEnabled
		IsEnabled = False
		_files.Clear()
		_selectedDirNodeID = -1
		ComboBox.SelectedItem = Nothing
		BtnDirectory.IsEnabled = False
		BtnPermissions.IsEnabled = False
		TextBoxVirtualPath.Clear()
		TextDisplayName.Text = ""
		TextBoxDescription.Clear()
		TextBoxInfo1.Clear()
		TextBoxInfo2.Clear()
		TextBoxInfo3.Clear()
		TextBoxInfo4.Clear()
		IsEnabled = wasEnabled
	End Sub

	''' <summary>
	''' Clear restores IsEnabled, so the control is disabled again here. projectsChanged must run
	''' before DisplayProjectAndDirectory, because the latter looks the project up in _projects. A
	''' field whose values differ across the files stays blank from Clear.
	''' </summary>
	Public Sub Display(ByRef files As List(Of File))
		Dim wasEnabled = IsEnabled
		Clear()
		IsEnabled = False

		For Each i In files
			_files.Add(i)
		Next

		DisplayName()
		DisplayDesc()
		DisplayInfo1()
		DisplayInfo2()
		DisplayInfo3()
		DisplayInfo4()
		projectsChanged()
		DisplayProjectAndDirectory()
		IsEnabled = wasEnabled
	End Sub

	''' <summary>
	''' Reloads every project into the bound collection with the control disabled. Any selection
	''' change this causes therefore reaches ProjectChanged while IsEnabled is False and is ignored.
	''' </summary>
	Private Sub projectsChanged()
		Dim wasEnabled = IsEnabled
		IsEnabled = False


		If _files.Count > 0 Then
			Dim project = _files.First.ProjectID
		End If


		_projects.Clear()
		Try
			For Each i In _projectService.getAllProjects()
				_projects.Add(i)
			Next
		Catch e As SystemException
			ErrorDialog.Show(e.ErrorCode)
		End Try
		IsEnabled = wasEnabled
	End Sub
#Region "EventListener for every single widget"

	''' <summary>
	''' The button is only enabled once a project is selected, so ComboBox.SelectedItem is expected
	''' to be set here. The destination is the project name followed by the node path: with Name "P"
	''' and getPath "/a/b", strDest is "P/a/b".
	''' </summary>
	Public Sub BtnDirectoryClicked()
		Dim dirSelect = New DirectorySelectionDialog(_fileService, _projectService, ComboBox.SelectedItem, False)
		If dirSelect.ShowDialog() And dirSelect.SelectedDirNode IsNot Nothing Then
			_selectedDirNodeID = dirSelect.SelectedDirNode.ID
			Dim strDest = ComboBox.SelectedItem.Name & dirSelect.SelectedDirNode.getPath()
			' The project ID is saved because reloading _projects drops the selection. It is
			' reselected by ID while the control is disabled, so ProjectChanged does not wipe the
			' destination that is assigned just below.
			Dim tag = ComboBox.SelectedItem.ID
			'get projects
			Dim wasEnabled = IsEnabled
			IsEnabled = False
			_projects.Clear()
			For Each i In _projectService.getAllProjects()
				_projects.Add(i)
			Next
			ComboBox.SelectedItem = _projects.ToList.Find(Function(x) x.ID = tag)
			IsEnabled = wasEnabled
			'set destination directory
			For Each i In _files
				' Each file gets the chosen node ID and a virtual path built from strDest and its
				' own client file name.
				i.DestinationTreeID = _selectedDirNodeID
				i.VirtualFilePath = New FilePath(strDest, i.ClientFilePath.GetFilename())
			Next

			BtnPermissions.IsEnabled = True
			TextBoxVirtualPath.Text = strDest
			TextBoxVirtualPath.ToolTip = strDest
			RaiseEvent FolderIDEdited()
		End If

	End Sub

#End Region

#Region "EventListener für alle Datenfelder"

	''' <summary>
	''' While the box is disabled, the name is recomputed on each layout pass so its truncation
	''' follows the current width.
	''' </summary>
	Private Sub TextDisplayName_LayoutUpdated(sender As Object, e As EventArgs) Handles TextDisplayName.LayoutUpdated
		If Not TextDisplayName.IsEnabled Then
			DisplayName()
		End If
	End Sub

	''' <summary>
	''' In WPF the box's own IsEnabled turns False while the whole control is disabled, so text set
	''' by Display is not written back.
	''' </summary>
	Private Sub TextDisplayName_TextChanged(sender As Object, e As EventArgs)
		If TextDisplayName.IsEnabled Then
			For Each i In _files
				i.DisplayName = TextDisplayName.Text
			Next
			RaiseEvent DisplayNameEdited()
		End If
	End Sub

#End Region

#Region "Display-Funktionen für alle Datenfelder"
	''' <summary>
	''' Joins the names without suffix using ", " and cuts the result to about one character per 6.5
	''' pixels. At a width of 130 the limit is 20, so a 30-character name becomes its first 17
	''' characters plus "...". A limit of 3 or less leaves the name uncut.
	''' </summary>
	Public Sub DisplayName()
		If _files.Count Then
			Dim name = _files.First.ClientFilePath.GetFilenameWithoutSuffix()
			For i = 1 To _files.Count - 1
				name &= ", " & _files.ElementAt(i).ClientFilePath.GetFilenameWithoutSuffix()
			Next

			Dim length = CInt(TextDisplayName.RenderSize.Width / 6.5)
			If length > 3 And name.Length > length Then
				name = name.Substring(0, length - 3) & "..."
			End If
			TextDisplayName.Text = name
			If _files.Count > 1 Then
				LblMoreSelected.Visibility = Visibility.Visible
			Else
				LblMoreSelected.Visibility = Visibility.Hidden
			End If
		End If
	End Sub

	''' <summary>
	''' The project is selected only when all files share the same positive project ID and that ID
	''' is in _projects. The directory comes from a shared non-negative tree ID if there is one;
	''' otherwise it falls back to a directory common to all virtual paths.
	''' </summary>
	Public Sub DisplayProjectAndDirectory()
		If _files.Count Then
			Dim projectId = _files.First.ProjectID
			If _files.TrueForAll(Function(x) x.ProjectID = projectId) And projectId > 0 Then
				Dim project = _projects.ToList.Find(Function(x) x.ID = projectId)
				If project IsNot Nothing Then
					ComboBox.SelectedItem = project
					BtnDirectory.IsEnabled = _directoryEditable
					Dim dirID = _files.First.DestinationTreeID
					If dirID >= 0 AndAlso _files.TrueForAll(Function(x) x.DestinationTreeID = dirID) Then
						' getProject loads the project's directory tree from the service and
						' attaches it to the project, so GetChild can resolve dirID.
						Dim dir = getProject(project.ID).DirRootNode.GetChild(dirID)
						If dir IsNot Nothing Then
							_selectedDirNodeID = dir.ID
							TextBoxVirtualPath.Text = dir.getPath
							TextBoxVirtualPath.ToolTip = dir.getPath
							BtnPermissions.IsEnabled = True
						End If
					Else
						If _files.First.VirtualFilePath IsNot Nothing Then
							Dim dir = _files.First.VirtualFilePath.GetDir
							If _files.TrueForAll(Function(x) x.VirtualFilePath IsNot Nothing AndAlso x.VirtualFilePath.GetDir.Equals(dir)) Then
								TextBoxVirtualPath.Text = dir
								TextBoxVirtualPath.ToolTip = dir
								BtnPermissions.IsEnabled = True
							End If

						End If
					End If
				End If
			End If

		End If

	End Sub

	''' <summary>
	''' The description is shown only if every file's Description compares equal to the first;
	''' otherwise the box keeps the blank left by Clear.
	''' </summary>
	Public Sub DisplayDesc()
		If _files.Count Then
			Dim desc = _files.First.Description
			If _files.TrueForAll(Function(x) String.Compare(desc, x.Description) = 0) Then TextBoxDescription.Text = desc
		End If

	End Sub

	Public Sub DisplayInfo1()
		If _files.Count Then
			Dim info = _files.First.Info1
			If _files.TrueForAll(Function(x) String.Compare(info, x.Info1) = 0) Then TextBoxInfo1.Text = info
		End If

	End Sub

	Public Sub DisplayInfo2()
		If _files.Count Then
			Dim info = _files.First.Info2
			If _files.TrueForAll(Function(x) String.Compare(info, x.Info2) = 0) Then TextBoxInfo2.Text = info
		End If
	End Sub

	Public Sub DisplayInfo3()
		If _files.Count Then
			Dim info = _files.First.Info3
			If _files.TrueForAll(Function(x) String.Compare(info, x.Info3) = 0) Then TextBoxInfo3.Text = info
		End If
	End Sub

	Public Sub DisplayInfo4()
		If _files.Count Then
			Dim info = _files.First.Info4
			If _files.TrueForAll(Function(x) String.Compare(info, x.Info4) = 0) Then TextBoxInfo4.Text = info
		End If
	End Sub

#End Region

#Region "EventListener für einzelne Datenfelder"

	''' <summary>
	''' Acts only on user changes, when the control is enabled. The destination and virtual path are
	''' cleared because a directory belongs to the previous project, and the user must pick one
	''' again.
	''' </summary>
	Public Sub ProjectChanged()
		If ComboBox.SelectedItem IsNot Nothing And IsEnabled Then
			For Each i In _files
				i.ProjectID = ComboBox.SelectedItem.ID
				i.DestinationTreeID = -1
				i.VirtualFilePath = Nothing
			Next
			_selectedDirNodeID = -1
			TextBoxVirtualPath.Clear()
			TextBoxVirtualPath.ToolTip = ""
			BtnDirectory.IsEnabled = _directoryEditable
			RaiseEvent ProjectEdited()
		End If
	End Sub

	''' <summary>
	''' Writes the text to every file, but only while files are loaded and the control is enabled.
	''' Text set programmatically during Display and Clear is therefore ignored. The four info
	''' handlers below follow the same pattern.
	''' </summary>
	Public Sub DescriptionChanged()
		If _files.Count Then
			If IsEnabled Then
				For Each i In _files
					i.Description = TextBoxDescription.Text
				Next
			End If
		End If
	End Sub

	Public Sub Info1Changed()
		If _files.Count Then
			If IsEnabled Then
				For Each i In _files
					i.Info1 = TextBoxInfo1.Text
				Next
			End If
		End If
	End Sub

	Public Sub Info2Changed()
		If _files.Count Then
			If IsEnabled Then
				For Each i In _files
					i.Info2 = TextBoxInfo2.Text
				Next
			End If
		End If
	End Sub

	Public Sub Info3Changed()
		If _files.Count Then
			If IsEnabled Then
				For Each i In _files
					i.Info3 = TextBoxInfo3.Text
				Next
			End If
		End If
	End Sub

	Public Sub Info4Changed()
		If _files.Count Then
			If IsEnabled Then
				For Each i In _files
					i.Info4 = TextBoxInfo4.Text
				Next
			End If
		End If
	End Sub

#End Region

#Region "Helper-Funktionen"
	''' <summary>
	''' Fetches a fresh directory tree from the service for each matching project. Returns Nothing
	''' when the ID is not in _projects.
	''' </summary>
	Private Function getProject(id As Integer) As Project
		For Each i In _projects
			If i.ID = id Then
				i.SetDirRootNode(_projectService.getDirectoryTree(i.ID))
				Return i
			End If
		Next
		Return Nothing
	End Function

	''' <summary>
	''' With no directory chosen, the selected project's root node is used; that needs DirRootNode
	''' to have been loaded through getProject. The files' own permissions are used only if they are
	''' non-empty and identical across all files; otherwise the folder's permissions are fetched.
	''' Confirming the dialog assigns the same notifications and permissions to every file.
	''' </summary>
	Private Sub BtnPermissions_Click(sender As Object, e As RoutedEventArgs) Handles BtnPermissions.Click
		If _files.Count > 0 And IsEnabled Then
			Try
				Dim dirID = _selectedDirNodeID
				If dirID < 0 Then 'make sure that a directory is selected
					dirID = ComboBox.SelectedItem.DirRootNode.ID
				End If
				Dim permissions = _files.First.Permissions
				If permissions.IsEmpty OrElse Not _files.TrueForAll(Function(x) x.Permissions.Equals(permissions)) Then
					permissions = _fileService.GetPermissionsOfFolder(ComboBox.SelectedItem.ID, dirID)
				End If
				Dim notification = New PermissionNotificationDialog(_userService, ComboBox.SelectedItem.ID, dirID, permissions)
				If notification.ShowDialog Then
					For Each i In _files
						i.Notifications = notification.Notifications
						i.Permissions = notification.Permissions
					Next
				End If
			Catch ex As SystemException
				ErrorDialog.Show(ex.ErrorCode)
			End Try
		End If
	End Sub

#End Region

End Class
