' Persists user preferences and auto-login details as named values under one registry subkey of
' the current Windows user, behind the file and login settings interfaces. Every public getter and
' setter logs its own name and then goes through readFromRegistry or writeToRegistry. Those two
' helpers open and close the key on each call, so no handle is held between settings. Values come
' back as Object and are converted to each getter's declared type by Visual Basic's implicit
' conversion, so the form a setter stores decides whether its getter can read it back.
Imports Microsoft.Win32
Imports System.Security
Imports System.Security.Permissions

Public Class RegistrySettingsDAO
    Implements ISettingsDAO

    Private ReadOnly Log As log4net.ILog = log4net.LogManager.GetLogger(GetType(RegistrySettingsDAO))

    ''' <summary>
    ''' This is a subkey of HKEY_CURRENT_USER, so each Windows user account keeps its own settings,
    ''' and every value name below sits directly under it.
    ''' </summary>
    Const REGISTRY_PATH As String = "Software\RenriRen\Obvidor"

    Const OPEN_FILES_AFTER_DOWNLOAD_KEY As String = "OpenFilesAfterDownload"
    Const SHOW_OPENWITH_DIALOG_KEY As String = "ShowOpenWithDialog"
    Const SHOW_BROWSER_PREVIEW_KEY As String = "ShowBrowserPreview"
    Const CREATE_NEW_VERSION_KEY As String = "CreateNewVersion"
    Const DELETE_LOCAL_FILES_KEY As String = "DeleteLocalFiles"
    Const DOWNLOAD_DIR_KEY As String = "DownloadDir"
    Const MATCHING_FIELD_KEY As String = "FileMatchingField"

    ''' <summary>
    ''' These three names are written together by setAutoLoginUser and read together by
    ''' getAutoLoginUser.
    ''' </summary>
    Const AUTO_LOGIN_CLIENT_ID As String = "AutoLoginClientID"
    Const AUTO_LOGIN_USER_ID As String = "AutoLoginUserID"
    Const AUTO_LOGIN_DOMAIN As String = "AutoLoginDomain"

    Const LANGUAGE_KEY As String = "Language"
    Const ZOOM_KEY As String = "zoom"

    Const SIDE_WIDGET_WIDTH_KEY As String = "SideWidgetWidth"

    Const IDENTIFY_VERSION_BY_FILENAME_KEY As String = "IdentifyVersionByFilename"
    Const IDENTIFY_VERSION_BY_FILENAME_WITH_IDENTIFIER_KEY As String = "IdentifyVersionByFilenameWithIdentifier"
    Const IDENTIFY_VERSION_IDENTIFIER_KEY As String = "IdentifyVersionIdentifier"

    ''' <summary>
    ''' The stored text "True" or "False" comes back as a String Object and is turned into a Boolean
    ''' by the implicit conversion on return.
    ''' </summary>
    Public Function GetIdentifyVersionByFilename() As Boolean Implements IFileSettingsDAO.GetIdentifyVersionByFilename
        Log.Info("GetIdentifyVersionByFilename")

        Return readFromRegistry(IDENTIFY_VERSION_BY_FILENAME_KEY)
    End Function

    Public Function GetIdentifyVersionByFilenameUntilIdentifier() As Boolean Implements IFileSettingsDAO.GetIdentifyVersionByFilenameUntilIdentifier
        Log.Info("GetIdentifyVersionByFilenameUntilIdentifier")

        Return readFromRegistry(IDENTIFY_VERSION_BY_FILENAME_WITH_IDENTIFIER_KEY)
    End Function

    Public Function GetIdentifyVersionIdentifier() As String Implements IFileSettingsDAO.GetIdentifyVersionIdentifier
        Log.Info("GetIdentifyVersionIdentifier")

        ' Returns the stored string unchanged, and a missing value raises ValueNotFoundException
        ' from readFromRegistry.
        Return readFromRegistry(IDENTIFY_VERSION_IDENTIFIER_KEY)
    End Function

    Public Function GetSideWidgetWidth() As Integer Implements IFileSettingsDAO.GetSideWidgetWidth
        Log.Info("GetSideWidgetWidth")

        ' An Integer was stored as a DWORD, so it reads back as an Integer without text parsing.
        Return readFromRegistry(SIDE_WIDGET_WIDTH_KEY)
    End Function
    Public Function GetCreateNewVersion() As Boolean Implements IFileSettingsDAO.GetCreateNewVersion
        Log.Info("GetCreateNewVersion")

        Return readFromRegistry(CREATE_NEW_VERSION_KEY)
    End Function
    Public Function GetDeleteLocalFiles() As Boolean Implements IFileSettingsDAO.GetDeleteLocalFiles
        Log.Info("GetDeleteLocalFiles")

        Return readFromRegistry(DELETE_LOCAL_FILES_KEY)
    End Function

    Public Function GetDownloadDir() As String Implements IFileSettingsDAO.GetDownloadDir
        Log.Info("GetDownloadDir")

        Return readFromRegistry(DOWNLOAD_DIR_KEY)
    End Function

    Public Function GetOpenFilesAfterDownload() As Boolean Implements IFileSettingsDAO.GetOpenFilesAfterDownload
        Log.Info("GetOpenFilesAfterDownload")

        Return readFromRegistry(OPEN_FILES_AFTER_DOWNLOAD_KEY)
    End Function

    Public Function GetShowBrowserDocumentPreview() As Boolean Implements IFileSettingsDAO.GetShowBrowserDocumentPreview
        Log.Info("GetShowBrowserDocumentPreview")

        Return readFromRegistry(SHOW_BROWSER_PREVIEW_KEY)
    End Function

    Public Function GetShowOpenWithDialog() As Boolean Implements IFileSettingsDAO.GetShowOpenWithDialog
        Log.Info("GetShowOpenWithDialog")

        Return readFromRegistry(SHOW_OPENWITH_DIALOG_KEY)
    End Function

    Public Function GetFileMatchingField() As IFileWebService.MatchingField Implements IFileSettingsDAO.GetFileMatchingField
        Log.Info("GetFileMatchingField")

        ' The setter stores the enum as its integer value, which the implicit conversion here
        ' turns back into a MatchingField.
        Return readFromRegistry(MATCHING_FIELD_KEY)
    End Function

    Public Function getAutoLoginUser() As User Implements ILoginSettingsDAO.getAutoLoginUser
        Log.Info("getAutoLoginUser")
        ' The domain is read first, and the user and client IDs are read only when a User is
        ' built.
        Dim domain = readFromRegistry(AUTO_LOGIN_DOMAIN)
        If domain Is Nothing Then
            Return Nothing
        Else
            Dim user As New User()
            user.ID = readFromRegistry(AUTO_LOGIN_USER_ID)
            user.ClientID = readFromRegistry(AUTO_LOGIN_CLIENT_ID)
            ' New Uri needs an absolute URI, so stored text that is not one throws
            ' UriFormatException.
            user.Domain = New Uri(domain)
            Return user
        End If
    End Function

    Public Function getLanguage() As ISettingsService.Language Implements ILoginSettingsDAO.getLanguage
        Log.Info("getLanguage")

        Return readFromRegistry(LANGUAGE_KEY)
    End Function

    Public Function getZoom() As Integer Implements ILoginSettingsDAO.getZoom
        Log.Info("getZoom")

        Return readFromRegistry(ZOOM_KEY)
    End Function

    Public Sub SetIdentifyVersionByFilename(identify As Boolean) Implements IFileSettingsDAO.SetIdentifyVersionByFilename
        Log.Info("SetIdentifyVersionByFilename")

        writeToRegistry(IDENTIFY_VERSION_BY_FILENAME_KEY, identify)
    End Sub
    Public Sub SetIdentifyVersionByFilenameUntilIdentifier(identify As Boolean) Implements IFileSettingsDAO.SetIdentifyVersionByFilenameUntilIdentifier
        Log.Info("SetIdentifyVersionByFilenameUntilIdentifier")

        writeToRegistry(IDENTIFY_VERSION_BY_FILENAME_WITH_IDENTIFIER_KEY, identify)
    End Sub
    Public Sub SetIdentifyVersionIdentifier(identifier As String) Implements IFileSettingsDAO.SetIdentifyVersionIdentifier
        Log.Info("SetIdentifyVersionIdentifier")

        writeToRegistry(IDENTIFY_VERSION_IDENTIFIER_KEY, identifier)
    End Sub
    Public Sub SetSideWidgetWidth(width As Integer) Implements IFileSettingsDAO.SetSideWidgetWidth
        Log.Info("SetSideWidgetWidth")

        writeToRegistry(SIDE_WIDGET_WIDTH_KEY, width)
    End Sub

    Public Sub SetCreateNewVersion(show As Boolean) Implements IFileSettingsDAO.SetCreateNewVersion
        Log.Info("SetCreateNewVersion")

        writeToRegistry(CREATE_NEW_VERSION_KEY, show)
    End Sub

    Public Sub SetDeleteLocalFiles(show As Boolean) Implements IFileSettingsDAO.SetDeleteLocalFiles
        Log.Info("SetDeleteLocalFiles")

        writeToRegistry(DELETE_LOCAL_FILES_KEY, show)
    End Sub

    Public Sub SetDownloadDir(dir As String) Implements IFileSettingsDAO.SetDownloadDir
        Log.Info("SetDownloadDir")

        writeToRegistry(DOWNLOAD_DIR_KEY, dir)
    End Sub

    Public Sub SetOpenFilesAfterDownload(open As Boolean) Implements IFileSettingsDAO.SetOpenFilesAfterDownload
        Log.Info("SetOpenFilesAfterDownload")

        writeToRegistry(OPEN_FILES_AFTER_DOWNLOAD_KEY, open)
    End Sub

    Public Sub SetShowBrowserDocumentPreview(show As Boolean) Implements IFileSettingsDAO.SetShowBrowserDocumentPreview
        Log.Info("SetShowBrowserDocumentPreview")

        writeToRegistry(SHOW_BROWSER_PREVIEW_KEY, show)
    End Sub

    Public Sub SetShowOpenWithDialog(show As Boolean) Implements IFileSettingsDAO.SetShowOpenWithDialog
        Log.Info("SetShowOpenWithDialog")

        writeToRegistry(SHOW_OPENWITH_DIALOG_KEY, show)
    End Sub

    Public Sub SetFileMatchingField(field As IFileWebService.MatchingField) Implements IFileSettingsDAO.SetFileMatchingField
        Log.Info("SetFileMatchingField")

        ' CInt makes SetValue store a number as a DWORD instead of the enum's name as text, which
        ' keeps the read in GetFileMatchingField a plain numeric conversion.
        writeToRegistry(MATCHING_FIELD_KEY, CInt(field))
    End Sub

    Public Sub setAutoLoginUser(ByRef user As User) Implements ILoginSettingsDAO.setAutoLoginUser
        Log.Info("setAutoLoginUser")

        ' Uri.ToString writes the text form that getAutoLoginUser later parses back with New Uri.
        ' Each of the three writes opens the key again.
        writeToRegistry(AUTO_LOGIN_DOMAIN, user.Domain.ToString)
        writeToRegistry(AUTO_LOGIN_CLIENT_ID, user.ClientID)
        writeToRegistry(AUTO_LOGIN_USER_ID, user.ID)
    End Sub

    Public Sub setLanguage(lang As ISettingsService.Language) Implements ILoginSettingsDAO.setLanguage
        Log.Info("setLanguage")

        ' Stored as a number for the same reason as in SetFileMatchingField.
        writeToRegistry(LANGUAGE_KEY, CInt(lang))
    End Sub

    Public Sub setZoom(zoom As Integer) Implements ILoginSettingsDAO.setZoom
        Log.Info("setZoom")

        writeToRegistry(ZOOM_KEY, zoom)
    End Sub

    ''' <summary>
    ''' Writes one named value and overwrites any earlier value of that name. SetValue picks the
    ''' registry type from the runtime type: an Integer becomes a DWORD, while a Boolean and other
    ''' non-array values are stored as their ToString text, for example True as "True".
    ''' </summary>
    Private Sub writeToRegistry(name As String, value As Object)
        'At this point, the key is opened for writing, or created
        'if it doesn't exist.
        Dim regKey As RegistryKey
        regKey = Registry.CurrentUser.CreateSubKey(REGISTRY_PATH)

        'The settings are stored under HKEY_CURRENT_USER\Software\RenriRen\Obvidor

        regKey.SetValue(name, value)

        regKey.Close()
    End Sub

    ''' <summary>
    ''' Reads one named value and returns it as Object for the caller's implicit conversion. Failing
    ''' to open the key becomes a SystemException with ErrorCode.DatasourceError, while a missing
    ''' value becomes a ValueNotFoundException.
    ''' </summary>
    Private Function readFromRegistry(name As String) As Object
        Dim regKey As RegistryKey = Nothing
        Dim value As Object

        Try
            'Opens this key as read-only
            regKey = Registry.CurrentUser.OpenSubKey(REGISTRY_PATH, False)

            ' OpenSubKey returns Nothing when REGISTRY_PATH does not exist yet, for example before
            ' any setter has run. This call then throws, and the Catch turns that into a
            ' DatasourceError.
            value = regKey.GetValue(name, Nothing)

            regKey.Close()

        Catch ex As Exception
            Log.Error("error reading value for key & '" & name & "' from registry")
            Throw New SystemException(ErrorCode.DatasourceError)
        Finally
            ' Runs on success and on failure, so the key is closed even when GetValue throws.
            If Not regKey Is Nothing Then
                regKey.Close()
                regKey = Nothing
            End If
        End Try

        ' GetValue's default of Nothing marks an absent name, so a value never reaches callers as
        ' Nothing.
        If value Is Nothing Then
            Throw New ValueNotFoundException("value for key '" & name & "' not found")
        Else
            Return value
        End If
    End Function

End Class
