' Exposes application settings through ISettingsService by combining a settings DAO, a settings
' web service and the WPF application resources. Getters read from the DAO and turn
' ValueNotFoundException into a fixed default. Any other exception is passed through Wrap and
' rethrown, and setters forward to the DAO with the same wrapping. Building the service reads the
' stored language and applies it at once, which swaps the running application's language
' dictionary and needs Application.Current. GetIdentifyVersionRegex turns three stored settings
' into a pattern for matching file names.
Imports System.Text.RegularExpressions
Imports System.Windows
Imports Obvidor.SystemException
Imports log4net

Public Class SettingsService
    Implements ISettingsService

    ''' <summary>
    ''' One log4net logger for this type; most members log an Info line naming their operation on
    ''' entry.
    ''' </summary>
    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(SettingsService))

    ''' <summary>
    ''' The DAO supplies stored values; the web service supplies file-info field data and receives
    ''' the current user.
    ''' </summary>
    Private _settingsDAO As ISettingsDAO
    Private _settingsWebService As ISettingsWebService

    Public Sub New(ByRef settingsDAO As ISettingsDAO, ByRef settingsWebService As ISettingsWebService)
        _settingsDAO = settingsDAO
        _settingsWebService = settingsWebService
        ' Both fields must be assigned first, because getLanguage and setLanguage use the DAO.
        ' With nothing stored, getLanguage returns German, and setLanguage then writes German back
        ' to the DAO.
        setLanguage(getLanguage)
    End Sub

    Public Function GetIdentifyVersionByFilename() As Boolean Implements ISettingsService.GetIdentifyVersionByFilename
        Log.Info("GetIdentifyVersionByFilename")

        Try
            Return _settingsDAO.GetIdentifyVersionByFilename()
        Catch ex As ValueNotFoundException
            ' No stored value counts as the option being off; only ValueNotFoundException maps to
            ' a default.
            Return False
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Function

    Public Function GetIdentifyVersionByFilenameUntilIdentifier() As Boolean Implements ISettingsService.GetIdentifyVersionByFilenameUntilIdentifier
        Log.Info("GetIdentifyVersionByFilenameUntilIdentifier")

        Try
            Return _settingsDAO.GetIdentifyVersionByFilenameUntilIdentifier()
        Catch ex As ValueNotFoundException
            Return False
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Function

    Public Function GetIdentifyVersionIdentifier() As String Implements ISettingsService.GetIdentifyVersionIdentifier
        Log.Info("GetIdentifyVersionIdentifier")

        Try
            Return _settingsDAO.GetIdentifyVersionIdentifier()
        Catch ex As ValueNotFoundException
            ' An empty identifier makes GetIdentifyVersionRegex leave out the prefix alternative.
            Return "" '_ funktioniert nicht bei locked files
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Function

    Public Function GetSideWidgetWidth() As Integer Implements ISettingsService.GetSideWidgetWidth
        Log.Info("GetSideWidgetWidth")

        Try
            Return _settingsDAO.GetSideWidgetWidth()
        Catch ex As ValueNotFoundException
            ' The default side widget width when none is stored is 300.
            Return 300
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Function

    Public Function GetCreateNewVersion() As Boolean Implements ISettingsService.GetCreateNewVersion
        Log.Info("GetCreateNewVersion")

        Try
            Return _settingsDAO.GetCreateNewVersion()
        Catch ex As ValueNotFoundException
            ' A missing value defaults to creating a new version.
            Return True
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Function

    Public Function GetDeleteLocalFiles() As Boolean Implements ISettingsService.GetDeleteLocalFiles
        Log.Info("GetDeleteLocalFiles")

        Try
            Return _settingsDAO.GetDeleteLocalFiles()
        Catch ex As ValueNotFoundException
            Return False
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Function

    Public Function GetDownloadDir() As String Implements ISettingsService.GetDownloadDir
        Log.Info("GetDownloadDir")

        Dim dir As String

        Try


            ' If the DAO has no value, the default folder is "Obvidor Downloads" under My
            ' Documents.
            dir = _settingsDAO.GetDownloadDir()
        Catch ex As ValueNotFoundException
            dir = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Obvidor Downloads"
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try

        ' The folder, stored or default, is created if missing on every read. Errors from this
        ' check or creation are outside the Try and are not passed through Wrap.
        If Not My.Computer.FileSystem.DirectoryExists(dir) Then
            My.Computer.FileSystem.CreateDirectory(dir)
        End If
        Return dir
    End Function

    Public Function GetOpenFilesAfterDownload() As Boolean Implements ISettingsService.GetOpenFilesAfterDownload
        Log.Info("GetOpenFilesAfterDownload")

        Try
            Return _settingsDAO.GetOpenFilesAfterDownload()
        Catch ex As ValueNotFoundException
            ' Without a stored value, files are opened after download.
            Return True
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Function

    Public Function GetShowBrowserDocumentPreview() As Boolean Implements ISettingsService.GetShowBrowserDocumentPreview
        Log.Info("GetShowBrowserDocumentPreview")

        Try
            Return _settingsDAO.GetShowBrowserDocumentPreview()
        Catch ex As ValueNotFoundException
            Return False
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Function

    Public Function GetShowOpenWithDialog() As Boolean Implements ISettingsService.GetShowOpenWithDialog
        Log.Info("GetShowOpenWithDialog")

        Try
            Return _settingsDAO.GetShowOpenWithDialog()
        Catch ex As ValueNotFoundException
            Return True 'default
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Function

    Public Function GetFileMatchingField() As IFileWebService.MatchingField Implements ISettingsService.GetFileMatchingField
        Log.Info("GetFileMatchingField")

        Try
            Return _settingsDAO.GetFileMatchingField()
        Catch ex As ValueNotFoundException
            ' A missing value falls back to matching by file name.
            Return IFileWebService.MatchingField.Filename
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Function

    Public Function getAutoLoginUser() As User Implements ISettingsService.getAutoLoginUser
        Log.Info("getAutoLoginUser")

        Try
            Return _settingsDAO.getAutoLoginUser()
        Catch ex As ValueNotFoundException
            ' Nothing here means no auto-login user, so callers must handle a Nothing result.
            Return Nothing 'ok
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Function

    Public Function FileInfoFieldsEnabled() As Boolean Implements ISettingsService.FileInfoFieldsEnabled
        Log.Info("FileInfoFieldsEnabled")

        Try
            ' The web service has no default path; every failure is wrapped.
            Return _settingsWebService.FileInfoFieldsEnabled()
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Function

    Public Function getFileInfoFieldNotations() As List(Of String) Implements ISettingsService.getFileInfoFieldNotations
        Log.Info("getFileInfoFieldNotations")

        Try
            ' Notations are requested in the current language, which is read from the DAO on each
            ' call.
            Return _settingsWebService.getFileInfoFieldNotations(getLanguage())
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Function

    Public Function getLanguage() As ISettingsService.Language Implements ISettingsService.getLanguage
        Log.Info("getLanguage")

        Try
            Return _settingsDAO.getLanguage()
        Catch ex As ValueNotFoundException
            ' German is the default language, matching the constructor's startup behaviour.
            Return ISettingsService.Language.German 'default
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Function

    Public Function getObvidorVersion() As String Implements ISettingsService.getObvidorVersion
        Log.Info("getObvidorVersion")

        Try
            Dim appVersion As Version = New Version(My.Application.Info.Version)
            Return appVersion.ToString
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Function

    Public Function getZoom() As Integer Implements ISettingsService.getZoom
        Log.Info("getZoom")

        Try
            Return _settingsDAO.getZoom()
        Catch ex As ValueNotFoundException
            ' The default zoom is 100.
            Return 100 'default
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Function

    Public Sub SetIdentifyVersionByFilename(identify As Boolean) Implements ISettingsService.SetIdentifyVersionByFilename
        Log.Info("SetIdentifyVersionByFilename")

        Try
            _settingsDAO.SetIdentifyVersionByFilename(identify)
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Sub

    Public Sub SetIdentifyVersionByFilenameUntilIdentifier(identify As Boolean) Implements ISettingsService.SetIdentifyVersionByFilenameUntilIdentifier
        Log.Info("SetSideWidgetWidth")

        Try
            _settingsDAO.SetIdentifyVersionByFilenameUntilIdentifier(identify)
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Sub

    Public Sub SetIdentifyVersionIdentifier(identifier As String) Implements ISettingsService.SetIdentifyVersionIdentifier
        Log.Info("SetSideWidgetWidth")

        Try
            _settingsDAO.SetIdentifyVersionIdentifier(identifier)
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Sub


    Public Sub SetSideWidgetWidth(width As Integer) Implements ISettingsService.SetSideWidgetWidth
        Log.Info("SetSideWidgetWidth")

        Try
            _settingsDAO.SetSideWidgetWidth(width)
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Sub

    Public Sub SetCreateNewVersion(show As Boolean) Implements ISettingsService.SetCreateNewVersion
        Log.Info("SetCreateNewVersion")

        Try
            _settingsDAO.SetCreateNewVersion(show)
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Sub

    Public Sub SetDeleteLocalFiles(show As Boolean) Implements ISettingsService.SetDeleteLocalFiles
        Log.Info("SetDeleteLocalFiles")

        Try
            _settingsDAO.SetDeleteLocalFiles(show)
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Sub

    Public Sub SetDownloadDir(dir As String) Implements ISettingsService.SetDownloadDir
        Log.Info("SetDownloadDir")

        ' A folder that does not exist is rejected before the DAO is touched; this exception is
        ' thrown directly and is not wrapped.
        If Not My.Computer.FileSystem.DirectoryExists(dir) Then
            Throw New SystemException(ErrorCode.InvalidParameters)
        End If

        Try
            _settingsDAO.SetDownloadDir(dir)
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try

    End Sub

    Public Sub SetOpenFilesAfterDownload(open As Boolean) Implements ISettingsService.SetOpenFilesAfterDownload
        Log.Info("SetOpenFilesAfterDownload")

        Try
            _settingsDAO.SetOpenFilesAfterDownload(open)
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Sub

    Public Sub SetShowBrowserDocumentPreview(show As Boolean) Implements ISettingsService.SetShowBrowserDocumentPreview
        Log.Info("SetShowBrowserDocumentPreview")

        Try
            _settingsDAO.SetShowBrowserDocumentPreview(show)
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Sub

    Public Sub SetShowOpenWithDialog(show As Boolean) Implements ISettingsService.SetShowOpenWithDialog
        Log.Info("SetShowOpenWithDialog")

        Try
            _settingsDAO.SetShowOpenWithDialog(show)
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Sub

    Public Sub SetFileMatchingField(field As IFileWebService.MatchingField) Implements ISettingsService.SetFileMatchingField
        Log.Info("SetFileMatchingField")

        Try
            _settingsDAO.SetFileMatchingField(field)
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Sub

    Public Sub setAutoLoginUser(ByRef user As User) Implements ISettingsService.setAutoLoginUser
        Log.Info("setAutoLoginUser")

        Try
            _settingsDAO.setAutoLoginUser(user)
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Sub

    Public Sub setLanguage(ByRef lang As ISettingsService.Language) Implements ISettingsService.setLanguage
        Log.Info("setLanguage")

        Try
            ' The language is persisted before the resources are swapped; if storing fails, the
            ' wrapped exception leaves the current dictionary unchanged.
            _settingsDAO.setLanguage(lang)
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try

        Try

            Dim source As Uri
            ' English is the fallback for every language value except German.
            source = New Uri($"Resources/Languages/en.xaml", UriKind.Relative)


            Select Case lang
                Case ISettingsService.Language.German
                    source = New Uri($"Resources/Languages/de.xaml", UriKind.Relative)

            End Select

            Dim resourceDictionary As ResourceDictionary
            ' The relative URI is resolved inside the application's assembly; if the resource is
            ' missing, the IOException is swallowed and the previous dictionary stays.
            resourceDictionary = Application.LoadComponent(source)
            Dim existing As ResourceDictionary

            ' The current language dictionary is found by a Source containing "Languages";
            ' dictionaries without a Source are skipped, and only the first match is removed.
            existing = Application.Current.Resources.MergedDictionaries.FirstOrDefault(Function(x) x IsNot Nothing AndAlso x.Source IsNot Nothing AndAlso x.Source.ToString().Contains("Languages"))
            If existing IsNot Nothing Then
                Application.Current.Resources.MergedDictionaries.Remove(existing)
            End If
            ' Adding the new dictionary at the end lets its keys take precedence over earlier
            ' merged dictionaries.
            Application.Current.Resources.MergedDictionaries.Add(resourceDictionary)
        Catch ex As IO.IOException
        End Try

    End Sub

    Public Sub setZoom(zoom As Integer) Implements ISettingsService.setZoom
        Log.Info("SetZoom")
        Try
            _settingsDAO.setZoom(zoom)
        Catch ex As System.Exception
            Throw Wrap(ex)
        End Try
    End Sub

    Public Sub setCurrentUser(ByRef user As User) Implements ISettingsService.setCurrentUser
        ' This call has no logging or wrapping, so exceptions reach the caller unchanged.
        _settingsWebService.setCurrentUser(user)
    End Sub


    Public Function GetIdentifyVersionRegex(fileName As String) As String Implements ISettingsService.GetIdentifyVersionRegex
        ' The three settings reads each go through the DAO and apply their defaults.
        Dim identifier As String = GetIdentifyVersionIdentifier()

        ' And does not short-circuit, so fileName.Contains always runs and a Nothing fileName
        ' throws even when the option is off. An empty identifier leaves the prefix part off.
        Dim doPartIdentifier As Boolean = GetIdentifyVersionByFilenameUntilIdentifier() And Not String.IsNullOrEmpty(identifier) And fileName.Contains(identifier)
        Dim doFullMatch As Boolean = GetIdentifyVersionByFilename()

        Dim pattern As String = ""
        If doFullMatch Then
            ' Regex.Escape makes the name match literally. For example, "Report_v2.docx" gives
            ' "^Report_v2\.docx$".
            pattern &= "^" & Regex.Escape(fileName) & "$" ' exaktly match
        End If
        ' When both checks apply they become alternatives. For "Report_v2.docx" with identifier
        ' "_", the pattern is "^Report_v2\.docx$|^Report".
        If doPartIdentifier And doFullMatch Then
            pattern &= "|" ' sowohl als auch
        End If
        If doPartIdentifier Then
            ' The prefix ends just before the first occurrence of the identifier. If the name
            ' starts with the identifier, the prefix is empty and "^" matches every name.
            pattern &= "^" & Regex.Escape(fileName.Substring(0, fileName.IndexOf(identifier)))
        End If
        ' With both options off, the result is an empty string.
        Return pattern
    End Function
End Class
