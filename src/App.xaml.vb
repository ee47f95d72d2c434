Imports System.Runtime.InteropServices
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' The start: one instance, the update check, the local database, the services and the main
''' window. Paths given on the command line open the upload dialog on its own instead.
''' </summary>
Partial Public Class App
    ''' <summary>
    ''' The logger is used only for the startup line, written once XmlConfigurator has loaded its
    ''' configuration.
    ''' </summary>
    Private ReadOnly Log As log4net.ILog = log4net.LogManager.GetLogger(GetType(App))

    Private Const REGISTRY_PATH As String = "Software\RenriRen\Obvidor"
    ' The password the DBAccessors open the database with.
    Private Const DB_PW As String = "DB_PASSWORD_PLACEHOLDER"
    ' MainWindow shows itself again on this message.
    Private Const WM_SETTEXT As Integer = 12
    ''' <summary>
    ''' FindWindow finds the first instance's window by this caption, so MainWindow's title must
    ''' match it exactly. The same text is also sent as the WM_SETTEXT string.
    ''' </summary>
    Private Const MAIN_WINDOW_TITLE As String = "Obvidor"

    ''' <summary>
    ''' The mutex is kept in a field so this process holds it, and owns the name, for as long as the
    ''' application runs. A second start's createdNew depends on that.
    ''' </summary>
    Private _instance As Mutex
    ''' <summary>
    ''' These services live in fields because ShowUploadDialog and LoginWithDialog use them after
    ''' App_Startup returns. The download and import services stay locals, reached only through the
    ''' setUser closure and MainWindow.
    ''' </summary>
    Private _userService As IUserService
    Private _fileService As IFileService
    Private _projectService As IProjectService
    Private _uploadService As IUploadService
    Private _settingsService As ISettingsService

    ''' <summary>
    ''' With a Nothing class name, Win32 matches the window on its caption alone.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function FindWindow(className As String, windowName As String) As IntPtr
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function SendMessage(hWnd As IntPtr, msg As Integer, wParam As IntPtr, lParam As String) As IntPtr
    End Function

    Private Sub App_Startup(sender As Object, e As StartupEventArgs) Handles Me.Startup
        Dim createdNew As Boolean
        _instance = New Mutex(True, "Obvidor.WinClient", createdNew)
        ' A second start that has arguments does not stop here. It runs on to show its own upload
        ' dialog. Without arguments it only signals the first instance and ends.
        If Not createdNew AndAlso e.Args.Length = 0 Then
            SendMessage(FindWindow(Nothing, MAIN_WINDOW_TITLE), WM_SETTEXT, IntPtr.Zero, MAIN_WINDOW_TITLE)
            Shutdown()
            Return
        End If

        log4net.Config.XmlConfigurator.Configure()
        Log.Info("Startup")
        Dim updater As New Updater()
        ' An available update ends this start right after update(), before the registry, the
        ' database or any service is touched.
        If updater.updateAvailable() Then
            updater.update()
            Shutdown()
            Return
        End If

        ' RegistrySettingsDAO reads only from an existing key.
        Registry.CurrentUser.CreateSubKey(REGISTRY_PATH).Close()

        ' Every web service created below gets this one encryption object.
        Dim webEncryption As New RijndaelManagedEncryption()
        Dim fileWebService As New FileWebService(webEncryption)
        Dim userWebService As New UserWebService(webEncryption)
        Dim fileshareWebService As New FileshareWebService(webEncryption)
        _settingsService = New SettingsService(New RegistrySettingsDAO(), New SettingsWebService(webEncryption))

        ' The database lives in a per-user folder under roaming application data. CreateDirectory
        ' does nothing when the folder already exists.
        Dim dataDir As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Obvidor")
        IO.Directory.CreateDirectory(dataDir)
        Dim dbPath As String = IO.Path.Combine(dataDir, "Obvidor.mdb")
        Dim databaseUpdater As New DatabaseUpdater(dbPath)
        ' The database is updated before any DAO is given dbPath.
        If databaseUpdater.updateAvailable() Then
            databaseUpdater.update()
        End If

        Dim userDAO As New UserDAODecorator(userWebService, New MDBUserDAO(New ProtectedDataEncryption(), dbPath, DB_PW, dataDir))
        ' The download directory is read once here, so fileDAO keeps the value that was current at
        ' startup.
        Dim fileDAO As New MDBFileDAO(fileWebService, dbPath, DB_PW, _settingsService.GetDownloadDir())
        Dim userValidator As New UserValidator()
        Dim fileValidator As New FileValidator()

        _userService = New UserService(userDAO, userWebService, userValidator)
        _projectService = New ProjectService(New ProjectWebService(webEncryption))
        _fileService = New FileService(fileWebService)
        ' The same fileWebService instance goes to the file, download, upload and import services.
        Dim downloadService As New DownloadService(fileWebService, fileDAO, userValidator, fileValidator)
        _uploadService = New UploadService(fileWebService, fileDAO, _projectService, userValidator, fileValidator)
        Dim importService As New ImportService(New ImportFileDAO(userDAO, dbPath, DB_PW), _uploadService, _settingsService, fileWebService, fileshareWebService)

        ' The logged-in user, or Nothing, goes to every service that holds one; the upload
        ' service passes it on to the shared file web service and the project service. The
        ' import service comes last, since its watchers upload at once.
        Dim setUser = Sub(user As User)
                          _settingsService.setCurrentUser(user)
                          downloadService.setCurrentUser(user)
                          _uploadService.setCurrentUser(user)
                          CType(fileshareWebService, IFileshareWebService).setCurrentUser(user)
                          ' The language is read again on each login and logout, after the
                          ' settings service has been given the new user above.
                          fileWebService.setLanguage(_settingsService.getLanguage())
                          importService.setCurrentUser(user)
                      End Sub
        ' The logged-in user is kept for the next start's auto-login.
        AddHandler _userService.UserLoggedIn, Sub(ByRef user As User)
                                                  setUser(user)
                                                  _settingsService.setAutoLoginUser(user)
                                              End Sub
        ' Logging out clears the user in every service through setUser(Nothing), but it does not
        ' touch the auto-login user.
        AddHandler _userService.UserLoggedOut, Sub() setUser(Nothing)

        ' The login handlers are already attached at this point, so a login in the upload dialog
        ' reaches every service. No MainWindow is ever built in this mode.
        If e.Args.Length > 0 Then
            ShowUploadDialog(e.Args)
            Return
        End If

        Dim window As New MainWindow()
        ' MainWindow needs its services before init runs, and init runs before the window is
        ' shown.
        window.SetServices(_userService, _fileService, downloadService, _uploadService, _projectService, _settingsService, importService, fileshareWebService)
        window.init()
        window.Show()
    End Sub

    ''' <summary>
    ''' The upload dialog on its own, with its menu bar, after a login. The application ends with
    ''' the dialog.
    ''' </summary>
    Private Sub ShowUploadDialog(paths As String())
        If Not LoginWithDialog() Then
            Shutdown()
            Return
        End If

        Dim dialog As UploadDialogBase
        Try
            ' Only the first argument decides the dialog. A directory there gives a dialog with
            ' that one folder, and the other arguments are ignored. Otherwise each argument naming
            ' an existing file is added, and the rest are skipped.
            If IO.Directory.Exists(paths(0)) Then
                Dim directoryDialog As New DirectoryUploadDialog(_userService, _fileService, _projectService, _uploadService, _settingsService)
                directoryDialog.Add(paths(0))
                dialog = directoryDialog
            Else
                Dim fileDialog As New FileUploadDialog(_userService, _fileService, _projectService, _uploadService, _settingsService)
                For Each p In paths.Where(Function(x) IO.File.Exists(x))
                    ' FilePath throws SystemException on an invalid directory or file name. The
                    ' catch below turns that into an error dialog and ends the application.
                    Dim file As New File With {.ClientFilePath = New FilePath(p), .CreateDate = Date.Now,
                                               .Size = New FileSize(New IO.FileInfo(p).Length, FileSize.Format.B)}
                    file.DisplayName = file.ClientFilePath.GetFilenameWithoutSuffix()
                    fileDialog.AddFile(file)
                Next
                dialog = fileDialog
            End If
        Catch ex As SystemException
            ErrorDialog.Show(ex.ErrorCode)
            Shutdown()
            Return
        End Try
        ' A user switch shows the menu bar again only when the new login succeeds. A cancelled
        ' switch leaves the dialog as it was.
        dialog.showMenuBar(True)
        AddHandler dialog.SwitchUser, Sub()
                                          If LoginWithDialog() Then dialog.showMenuBar(True)
                                      End Sub
        ' In this mode the dialog is the only window, so closing it ends the application.
        AddHandler dialog.Closed, Sub() Shutdown()
        dialog.Show()
    End Sub

    Private Function LoginWithDialog() As Boolean
        ' ShowDialog returns a nullable Boolean. A dialog closed without a result gives Nothing,
        ' which counts as a failed login.
        Return New LoginDialog(_userService, _settingsService).ShowDialog().GetValueOrDefault()
    End Function
End Class
