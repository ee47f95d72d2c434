' Provides the shared behaviour of a WPF upload dialog: it lists files, lets the user pick some
' and choose a destination, and passes the selection to a derived class that starts the upload.
' The constructor subscribes to upload-service events (progress, per-file completion, failure,
' overall completion) and to widget and list events. Each handler updates a file's view-model
' state and then calls UpdateUI. UpdateUI works out from those states and the service's
' IsUploading which of Upload, Cancel or Close is shown, and locks input while an upload runs.
' Closing during an upload asks for confirmation, and the service handlers are removed on close.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Windows


Public MustInherit Class UploadDialogBase
    Private _projectService As IProjectService
    Private _uploadService As IUploadService
    Private _userService As IUserService


    ''' <summary>
    ''' Protected so derived classes can add files; the list view is bound to this collection in the
    ''' constructor.
    ''' </summary>
    Protected _files As ObservableCollection(Of File) = New ObservableCollection(Of File)

    Public Delegate Sub SwitchUserEventHandler()

    ''' <summary>
    ''' Raised from the menu item only; the dialog leaves switching users to whoever handles the
    ''' event.
    ''' </summary>
    Public Event SwitchUser As SwitchUserEventHandler


    Public Sub New(ByRef userService As IUserService, ByRef fileService As IFileService, ByRef projectService As IProjectService, ByRef uploadService As IUploadService, ByRef settingsService As ISettingsService)
        ' This call is required by the designer.
        InitializeComponent()

        _userService = userService
        _projectService = projectService
        _uploadService = uploadService

        ' Add any initialization after the InitializeComponent() call.
        Me.FileInfoWidget.init(userService, fileService, _projectService, settingsService)
        ' The items source is bound before the window loads, so the SelectAll in Window_Loaded
        ' covers every file.
        ListView.SetItemsSource(_files)

        ListView.SetUploadButtonVisible(False)
        ListView.SetDeleteButtonVisible(False)

        ' Initialize Checkboxes
        CheckBoxCreateNewVersion.IsChecked = settingsService.GetCreateNewVersion()
        CheckBoxRemoveLocalFile.IsChecked = settingsService.GetDeleteLocalFiles()

        ' These subscriptions let the service hold a reference to the dialog, so OnClosing must
        ' remove them; otherwise events would keep updating a closed window.
        AddHandler uploadService.ProgressChanged, AddressOf UploadProgressChanged
        AddHandler uploadService.FileCompleted, AddressOf FileCompleted
        AddHandler uploadService.Completed, AddressOf UpdateUI
        AddHandler uploadService.UploadFailed, AddressOf UploadFailed

        AddHandler FileInfoWidget.ProjectEdited, AddressOf UpdateUI
        AddHandler FileInfoWidget.FolderIDEdited, AddressOf UpdateUI
        AddHandler ListView.SelectionChanged, AddressOf UpdateUI

        ' Cancel has no Handles clause and is wired here; the lambda discards the sender and event
        ' arguments.
        AddHandler BtnCancel.Click, Sub(a, b) CancelUpload()
        AddHandler BtnClose.Click, Sub(a, b) Close()
    End Sub

    Private Sub Window_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        ' Everything starts selected, so by default every file is uploaded unless the user narrows
        ' the selection.
        ListView.SelectAll()
        UpdateUI()
    End Sub

    Public Sub setNewVersionCheckBoxVisible(visible As Boolean)
        CheckBoxCreateNewVersion.Visibility = If(visible, Visibility.Visible, Visibility.Hidden)
    End Sub

    Public Sub setDeleteLocalCheckBoxVisible(visible As Boolean)
        CheckBoxRemoveLocalFile.Visibility = If(visible, Visibility.Visible, Visibility.Hidden)
    End Sub

    Public Sub setDeleteLocalFiles(delete As Boolean)
        CheckBoxRemoveLocalFile.IsChecked = delete
    End Sub

    Public Sub showMenuBar(show As Boolean)
        If show Then
            MenuItemUser.Header = _userService.GetCurrentUser().UserName
        End If
        ' A height of 0 collapses the menu row; the user name is only read when the bar is shown.
        RowMenuBar.Height = New GridLength(If(show, 20, 0)) '20 is the RowMenuBar.Height property value
    End Sub

    Private Sub UploadProgressChanged(value As Int32, ByRef file As File)
        ProgressBarText.Text = file.ClientFilePath.GetFilename() & "..."
        ProgressBar.Value = value
    End Sub

    Private Sub FileCompleted(ByRef file As File)
        ProgressBarText.Text = ""
        ' If the file has no view model in the list, nothing is marked and UpdateUI is not called.
        Dim fileModel As FileViewModel = ListView.Items.GetItem(file)
        If Not (fileModel Is Nothing) Then
            fileModel.State = FileViewModel.ProcessingState.Success
            UpdateUI()
        End If
    End Sub

    Private Sub UploadFailed(ByRef file As File, e As ErrorCode)
        ProgressBarText.Text = ""
        Dim fileModel As FileViewModel = ListView.Items.GetItem(file)
        If Not (fileModel Is Nothing) Then
            fileModel.State = FileViewModel.ProcessingState.Failure
            ' The resource key is built from the error code; FindResource throws if no matching
            ' resource exists.
            fileModel.ToolTip = Application.Current.FindResource("error_message_" & e)
            UpdateUI()
        End If
    End Sub

    ''' <summary>
    ''' Example: with one Success, one None and one Failure file, allUploaded is False and hasError
    ''' is True, so progress resets to 0; if idle, Upload shows and is enabled if any file is
    ''' selected. An empty list leaves allUploaded True, showing Close at 100. Failure tooltips are
    ''' left unchanged, so error messages stay visible.
    ''' </summary>
    Protected Overridable Sub UpdateUI()
        Dim allUploaded As Boolean = True
        Dim hasError As Boolean = False
        For Each f As FileViewModel In ListView.Items
            Select Case f.State
                Case FileViewModel.ProcessingState.None
                    allUploaded = False
                    f.ToolTip = f.File.ClientFilePath.GetPath()
                Case FileViewModel.ProcessingState.Success
                    f.ToolTip = f.File.ClientFilePath.GetPath()
                Case FileViewModel.ProcessingState.Failure
                    allUploaded = False
                    hasError = True
            End Select
        Next

        ' All three buttons are hidden first, so exactly one is visible after the branches below.
        BtnUpload.Visibility = Visibility.Hidden
        BtnCancel.Visibility = Visibility.Hidden
        BtnClose.Visibility = Visibility.Hidden

        'Fill FileInfoWidget of selected file
        FileInfoWidget.IsEnabled = ListView.SelectedFiles().Count > 0
        FileInfoWidget.Display(ListView.SelectedFiles())
        If hasError Then
            ProgressBar.Value = 0
        End If

        'Change which button shows, depending on state
        If allUploaded Then
            BtnClose.Visibility = Visibility.Visible
            ProgressBar.Value = 100
        Else
            If _uploadService.IsUploading() Then
                BtnCancel.Visibility = Visibility.Visible
            Else
                BtnUpload.Visibility = Visibility.Visible
                BtnUpload.IsEnabled = ListView.SelectedFiles().Count <> 0
            End If
        End If

        EnableInput(Not _uploadService.IsUploading())
    End Sub

    Private Sub EnableInput(enabled As Boolean)
        FileInfoWidget.IsEnabled = enabled AndAlso ListView.SelectedFiles().Count > 0
        RbUploadDirectories.IsEnabled = enabled
        RbUploadFilesOnly.IsEnabled = enabled
        ComboBox.IsEnabled = enabled
        BtnDirectory.IsEnabled = enabled
        ListView.IsEnabled = enabled
    End Sub

    Private Sub CancelUpload()
        ' Progress is zeroed after UpdateUI, because UpdateUI can set it to 100.
        _uploadService.cancelUpload()
        UpdateUI()
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Returns every file to None and restores the path tooltip, which discards any failure
    ''' message.
    ''' </summary>
    Private Sub resetFileState()
        For Each f As FileViewModel In ListView.Items
            f.State = FileViewModel.ProcessingState.None
            f.ToolTip = f.File.ClientFilePath.GetPath()
        Next
    End Sub

    Private Sub BtnUpload_Click(sender As Object, e As RoutedEventArgs) Handles BtnUpload.Click
        ProgressBar.Value = 0
        UploadClicked(ListView.SelectedFiles())
        ' Runs after the derived class has started, so Cancel appears if the service now reports
        ' an upload.
        UpdateUI()
    End Sub

    Protected MustOverride Sub UploadClicked(ByRef files As List(Of File))

    Protected Overrides Sub OnClosing(e As CancelEventArgs)
        'don't close the dialog if an active uploading is still running
        If _uploadService.IsUploading Then
            ' OK cancels the upload and lets the close continue; otherwise the close is cancelled
            ' and the method returns early, so the handlers stay attached while the window remains
            ' open.
            If MessageBox.Show(Me, Application.Current.FindResource("MsgBoxCancelUpdateText"), Application.Current.FindResource("MsgBoxCancelUpdateTitle"), MessageBoxButton.OKCancel, MessageBoxImage.Exclamation) = MessageBoxResult.OK Then
                CancelUpload()
            Else
                e.Cancel = True
                Return
            End If
        End If

        'release handler
        RemoveHandler _uploadService.ProgressChanged, AddressOf UploadProgressChanged
        RemoveHandler _uploadService.FileCompleted, AddressOf FileCompleted
        RemoveHandler _uploadService.Completed, AddressOf UpdateUI
        RemoveHandler _uploadService.UploadFailed, AddressOf UploadFailed
    End Sub

    Private Sub RbUploadFilesOnly_Checked(sender As Object, e As EventArgs) Handles RbUploadFilesOnly.Checked
        ' Switching mode swaps the visible view and clears the selection, so files selected in the
        ' other view are not uploaded.
        ListView.setViewsVisible(True, False)
        ListView.ClearSelection()
    End Sub

    Private Sub RbUploadFilesOnly_Unchecked(sender As Object, e As EventArgs) Handles RbUploadFilesOnly.Unchecked
        ListView.setViewsVisible(False, True)
        ListView.ClearSelection()
    End Sub

    Private Sub MenuItemSwitchUser_Click(sender As Object, e As RoutedEventArgs) Handles MenuItemSwitchUser.Click
        'call event
        RaiseEvent SwitchUser()
    End Sub
End Class
