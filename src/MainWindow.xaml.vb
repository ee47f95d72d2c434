' Hosts the main window, which swaps between a login widget and an embedded web browser and keeps
' a file side panel beside the browser. Services are supplied through SetServices and must be set
' before init. init builds the browser script manager and handler from those services, then
' subscribes to login, download and file-panel events. Login and logout events enable or disable
' menus and pass the user to the browser handler. Download progress and completion share one
' progress dialog guarded by a shared mutex. Closing the window only hides it, and a
' window-message hook shows it again.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Interop
Class MainWindow
    Private ReadOnly Log As log4net.ILog _
    = log4net.LogManager.GetLogger(GetType(MainWindow))

    ''' <summary>
    ''' These service fields are all Nothing until SetServices assigns them. init then passes them
    ''' into constructors and subscribes to their events.
    ''' </summary>
    Private _userService As IUserService
    Private _fileService As IFileService
    Private _downloadService As IDownloadService
    Private _projectService As IProjectService
    Private _uploadService As IUploadService
    Private _settingsService As ISettingsService
    Private _importService As IImportService
    Private _fileshareWebService As IFileshareWebService
    ''' <summary>
    ''' Shared by DownloadProgressChanged and DownloadCompleted. Access goes through
    ''' ProgressDialog.Mutex so that only one of them creates or closes the dialog at a time.
    ''' </summary>
    Private _progressDialog As Obvidor.ProgressDialog
    Private _scriptManager As WebBrowserScriptManager
    Private _webBrowserHandler As Obvidor.WebBrowserHandler
    ''' <summary>
    ''' Set by UserLoggedIn and cleared by UserLoggedOut. The settings dialog receives whatever
    ''' value it holds when the menu is clicked.
    ''' </summary>
    Private _currentUser As User
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Requires SetServices to have run first. AddHandler on a service field that is still Nothing
    ''' throws, and the script manager and widgets would otherwise receive Nothing services.
    ''' </summary>
    Public Sub init()
        _scriptManager = New Obvidor.WebBrowserScriptManager(_downloadService, _uploadService, _fileService, _settingsService, _userService, _projectService)

        _webBrowserHandler = New WebBrowserHandler(WebBrowser, _scriptManager, _userService)

        ' ContainerFromItem returns Nothing until the menu has generated its item containers.
        ' Re-applying the checked state on each generator status change marks the saved zoom once
        ' the containers exist.
        AddHandler MenuItemZoom.ItemContainerGenerator.StatusChanged, AddressOf ItemContainerGenerator_StatusChanged
        ' Each entry ends in " %". SetMenuItemZoomChecked and MenuItemZoom_Click strip the percent
        ' sign to get the numeric zoom.
        MenuItemZoom.ItemsSource = New List(Of String) From {"50 %", "60 %", "70 %", "80 %", "90 %", "100 %", "110 %", "120 %", "130 %", "140 %", "150 %", "200 %"}

        AddHandler _userService.UserLoggedIn, AddressOf UserLoggedIn
        AddHandler _userService.UserLoggedOut, AddressOf UserLoggedOut
        AddHandler _downloadService.ProgressChanged, AddressOf DownloadProgressChanged
        AddHandler _downloadService.Completed, AddressOf DownloadCompleted
        AddHandler FileWidget.OpenWindowsExplorer, AddressOf ShowFileSelectionDialog
        AddHandler FileWidget.UploadFiles, AddressOf ShowFileUploadDialog
        AddHandler FileWidget.UpdateFiles, AddressOf ShowFileUpdateDialog
        AddHandler FileWidget.UploadDirectory, AddressOf ShowDirectoryUploadDialog
        AddHandler FileWidget.OpenDocument, AddressOf OpenDocument

        ' The browser handler decides when the login page is up. These two events swap the browser
        ' and the login widget in the layout.
        AddHandler _webBrowserHandler.LoginPageVisible, AddressOf ShowLoginWidget
        AddHandler _webBrowserHandler.LoginPageHidden, AddressOf HideLoginWidget

        FileWidget.init(_userService, _fileService, _downloadService, _uploadService, _projectService, _settingsService)
        LoginWidget.init(_userService, _settingsService, True)
    End Sub


    Private Sub ItemContainerGenerator_StatusChanged()
        SetMenuItemZoomChecked(_settingsService.getZoom())
    End Sub

    ''' <summary>
    ''' Only stores the references. Nothing is wired until init runs.
    ''' </summary>
    Public Sub SetServices(ByRef user As IUserService, ByRef file As IFileService,
                           ByRef download As IDownloadService, ByRef upload As IUploadService,
                           ByRef project As IProjectService, ByRef settings As ISettingsService,
                           ByRef import As IImportService, ByRef fileshareWebService As IFileshareWebService)
        _userService = user
        _fileService = file
        _downloadService = download
        _uploadService = upload
        _projectService = project
        _settingsService = settings
        _importService = import
        _fileshareWebService = fileshareWebService
    End Sub

    ''' <summary>
    ''' Enables the menus that need a session, remembers the user, and hands the user on to the
    ''' browser handler.
    ''' </summary>
    Private Sub UserLoggedIn(ByRef user As User)
        Log.Info("UserLoggedIn: " + user.ToString)

        MenuItemLogout.IsEnabled = True
        MenuItemSettings.IsEnabled = True
        MenuItemZoom.IsEnabled = True

        _currentUser = user

        _webBrowserHandler.Login(user)
    End Sub

    Private Sub UserLoggedOut()
        Log.Info("UserLoggedOut: " + _currentUser.ToString)

        MenuItemLogout.IsEnabled = False
        MenuItemSettings.IsEnabled = False
        MenuItemZoom.IsEnabled = False
        _currentUser = Nothing
    End Sub

    Private Sub ShowLoginWidget()
        WebBrowser.Visibility = Visibility.Hidden
        LoginWidget.Visibility = Visibility.Visible
        GridSplitter.IsEnabled = False
        ' A zero-width column together with a disabled splitter hides the file panel completely
        ' while the login widget is showing.
        FileWidgetColumn.Width = New GridLength(0)
    End Sub

    Private Sub HideLoginWidget()
        WebBrowser.Visibility = Visibility.Visible
        LoginWidget.Visibility = Visibility.Hidden
        GridSplitter.IsEnabled = True
        ' Restores the panel width saved by GridSplitter_DragCompleted, so the user's last drag
        ' survives a login cycle.
        FileWidgetColumn.Width = New GridLength(_settingsService.GetSideWidgetWidth())
    End Sub


    Public Sub ShowFileSelectionDialog()
        Dim fileDialog As New Microsoft.Win32.OpenFileDialog
        fileDialog.Multiselect = True
        ' A Nothing result from ShowDialog counts as confirmation, just like True.
        If fileDialog.ShowDialog(Me).GetValueOrDefault(True) Then
            ShowFileUploadDialog(fileDialog.FileNames)
        End If
    End Sub

    ''' <summary>
    ''' Builds one upload entry per path, targeted at the project and tree node currently open in
    ''' the browser. The size is given in bytes and the display name is the file name without its
    ''' suffix.
    ''' </summary>
    Private Sub ShowFileUploadDialog(ByVal paths As String())
        Log.Info("ShowFileUploadDialog: " + paths.Aggregate(Function(x, y) x & "," & y))

        Dim dialog As Obvidor.FileUploadDialog = New Obvidor.FileUploadDialog(_userService, _fileService, _projectService, _uploadService, _settingsService)
        Try
            For Each p In paths
                Dim file As New File
                Dim fInfo As New System.IO.FileInfo(p)
                file.ProjectID = _webBrowserHandler.getCurrentProjectID()
                file.DestinationTreeID = _webBrowserHandler.getCurrentTreeNodeID()
                ' FileInfo.Length throws FileNotFoundException for a missing path. That path is
                ' skipped silently, and the loop continues with the remaining paths.
                Try
                    file.ClientFilePath = New FilePath(p)
                    file.DisplayName = file.ClientFilePath.GetFilenameWithoutSuffix()
                    file.Size = New FileSize(fInfo.Length, FileSize.Format.B)
                    file.CreateDate = Date.Now
                    dialog.AddFile(file)
                Catch expectedException As System.IO.FileNotFoundException
                End Try
            Next
            dialog.ShowDialog()
        Catch ex As SystemException
            ErrorDialog.Show(ex.ErrorCode)
        End Try
        ' A tree node ID of -1 means no node is current. Otherwise the browser is refreshed so
        ' that it shows the new files, whether or not the dialog succeeded.
        If _webBrowserHandler.getCurrentTreeNodeID <> -1 Then
            _webBrowserHandler.Refresh()
        End If
    End Sub

    Private Sub ShowFileUpdateDialog(ByRef files As List(Of File))
        Dim dialog As Obvidor.FileUpdateDialog = New Obvidor.FileUpdateDialog(_userService, _fileService, _projectService, _uploadService, _settingsService)
        For Each f In files
            dialog.AddFile(f)
        Next
        dialog.ShowDialog()
        If _webBrowserHandler.getCurrentTreeNodeID <> -1 Then
            _webBrowserHandler.Refresh()
        End If
    End Sub

    Private Sub ShowDirectoryUploadDialog(path As String)
        Dim dialog As Obvidor.DirectoryUploadDialog = New Obvidor.DirectoryUploadDialog(_userService, _fileService, _projectService, _uploadService, _settingsService)
        Try
            dialog.Add(path)
            ' Preselects the destination as the project and tree node currently open in the
            ' browser.
            dialog.SetDefaultDirectory(_webBrowserHandler.getCurrentProjectID(), _webBrowserHandler.getCurrentTreeNodeID())
            dialog.ShowDialog()
        Catch ex As SystemException
            ErrorDialog.Show(ex.ErrorCode)
        End Try
        If _webBrowserHandler.getCurrentTreeNodeID <> -1 Then
            _webBrowserHandler.Refresh()
        End If

    End Sub
    ''' <summary>
    ''' Reuses the open progress dialog across progress events. A new one is created only when none
    ''' exists or the user cancelled the previous one.
    ''' </summary>
    Private Sub DownloadProgressChanged(ByVal percentage As Integer, ByRef file As File)

        ProgressDialog.Mutex.WaitOne()
        If _progressDialog Is Nothing OrElse _progressDialog.Cancelled Then
            _progressDialog = New ProgressDialog(file.DisplayName, _downloadService)
        End If
        _progressDialog.setProgress(percentage)
        ' The dialog is shown modally only on the first update. Later updates just set the
        ' percentage.
        If Not _progressDialog.IsVisible Then
            _progressDialog.ShowDialog()
        End If
        ProgressDialog.Mutex.ReleaseMutex()

    End Sub

    Private Sub DownloadCompleted(ByRef file As File)
        ProgressDialog.Mutex.WaitOne()
        If Not _progressDialog Is Nothing Then
            ' Clearing the field lets the next download's first progress event create a fresh
            ' dialog.
            _progressDialog.Close()
            _progressDialog = Nothing
        End If
        ProgressDialog.Mutex.ReleaseMutex()
        If _settingsService.GetOpenFilesAfterDownload() Then
            OpenDocument(file)
        End If
    End Sub

    Private Sub OpenDocument(ByRef file As File)
        If Not file Is Nothing Then
            Try
                ' Refreshes the state from the remote side. Any nonzero state is reported in an
                ' information box, and the file is still opened afterwards.
                file.FileState = _fileService.getRemoteFileState(file)

                If (file.FileState <> 0) Then
                    Dim converter As New FileStateToToolTipConverter
                    MessageBox.Show(converter.Convert(file.FileState, Nothing, Nothing, Nothing), Application.Current.FindResource("Information"), MessageBoxButton.OK, MessageBoxImage.Information)
                End If

                Dim procInfo As New System.Diagnostics.ProcessStartInfo
                ' With the open-with setting on, the path is handed to the shell's open-with
                ' chooser through RUNDLL32. Otherwise starting the path directly opens it with its
                ' associated program.
                If (_settingsService.GetShowOpenWithDialog()) Then
                    procInfo.FileName = "RUNDLL32.EXE"
                    procInfo.Arguments = "shell32.dll,OpenAs_RunDLL " & file.ClientFilePath.GetPath()
                Else
                    procInfo = New System.Diagnostics.ProcessStartInfo(file.ClientFilePath.GetPath())
                End If

                System.Diagnostics.Process.Start(procInfo)
            Catch ex As Exception
                ErrorDialog.Show(ErrorCode.ArbitraryError)
            End Try

        End If
    End Sub

    Private Sub GridSplitter_DragCompleted(sender As Object, e As DragCompletedEventArgs) Handles GridSplitter.DragCompleted
        ' Persists the panel width that HideLoginWidget restores.
        _settingsService.SetSideWidgetWidth(FileWidgetColumn.Width.Value)

    End Sub

    Private Sub SetMenuItemZoomChecked(zoom As Integer)
        For Each s As String In MenuItemZoom.Items
            Dim item As MenuItem = MenuItemZoom.ItemContainerGenerator.ContainerFromItem(s)
            If Not item Is Nothing Then
                ' Trim("%") removes only the percent sign, so "120 %" becomes "120 ".
                ' Integer.Parse accepts the trailing space and gives 120, which is then compared
                ' with the zoom value.
                item.IsChecked = (Integer.Parse(s.Trim("%")) = zoom)
            End If
        Next

    End Sub

    Private Sub MenuItemZoom_Click(sender As Object, e As RoutedEventArgs) Handles MenuItemZoom.Click
        Dim zoomString As String
        ' DataContext is the clicked item's string, for example "80 %" becomes "80 ". That string
        ' is implicitly converted to a number for the check mark, and the same value is also
        ' handed to the settings and the browser.
        zoomString = CType(e.OriginalSource, MenuItem).DataContext.ToString.Trim("%")
        SetMenuItemZoomChecked(zoomString)
        _settingsService.setZoom(zoomString)
        _webBrowserHandler.SetZoom(zoomString)
    End Sub

    Private Sub MenuItemSettings_Click(sender As Object, e As RoutedEventArgs) Handles MenuItemSettings.Click
        Dim dialog As New SettingsDialog(_currentUser, _settingsService, _importService, _projectService, _fileService, _fileshareWebService)
        ' ShowDialog returns a nullable Boolean, so Nothing or False skips the restart prompt.
        If dialog.ShowDialog() AndAlso dialog.RestartApplication Then
            If MessageBox.Show(System.Windows.Application.Current.FindResource("MsgBoxRestartAppText"), System.Windows.Application.Current.FindResource("Information"), MessageBoxButton.OKCancel, MessageBoxImage.Information) = MessageBoxResult.OK Then
                ' Launches a new instance from the application's own assembly location before
                ' shutting this one down.
                System.Diagnostics.Process.Start(Application.ResourceAssembly.Location)
                Application.Current.Shutdown()
            End If
        End If
    End Sub

    Private Sub MenuItemAbout_Click(sender As Object, e As RoutedEventArgs) Handles MenuItemAbout.Click
        Dim dialog As New AboutDialog(_settingsService)
        dialog.ShowDialog()
    End Sub

    Private Sub MenuItemGuide_Click(sender As Object, e As RoutedEventArgs) Handles MenuItemGuide.Click
        System.Diagnostics.Process.Start("http://www.vendor.example/Hilfe/HowTo_WinClient.pdf")
    End Sub

    Private Sub MenuItemClose_Click(sender As Object, e As RoutedEventArgs) Handles MenuItemClose.Click
        Me.Close()
    End Sub

    Private Sub MenuItemLogout_Click(sender As Object, e As RoutedEventArgs) Handles MenuItemLogout.Click
        _webBrowserHandler.Logout()
    End Sub

    Private Sub WebBrowser_IsVisibleChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles WebBrowser.IsVisibleChanged
        ' Reapplies the saved zoom whenever the browser's visibility changes, for example after
        ' HideLoginWidget shows it again.
        _webBrowserHandler.SetZoom(_settingsService.getZoom())
    End Sub

    Private Function WndProc(ByVal hwnd As IntPtr, ByVal msg As Integer, ByVal wPara As IntPtr, ByVal lParam As IntPtr, ByRef handled As Boolean) As IntPtr
        ' Only message number 12 is acted on, and it brings back a window hidden by
        ' Window_Closing. Returning zero while leaving handled False lets normal message
        ' processing continue.
        If msg = 12 Then
            Show()
        End If

        Return IntPtr.Zero
    End Function

    Private Sub MainWindow_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        ' The hook is attached on Loaded because the window's HwndSource exists by that point.
        Dim source As HwndSource = PresentationSource.FromVisual(Me)
        source.AddHook(AddressOf WndProc)
    End Sub

    Private Sub Window_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs)
        ' When wired to the window's Closing event, this cancels the close and hides the window
        ' instead, so it keeps running and can be shown again through WndProc.
        e.Cancel = True
        Hide()
    End Sub

End Class
