Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' SettingsService over RegistrySettingsDAO, on a settings key emptied for each test.
''' </summary>
Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' The tests work on the application's own settings key; the constructor empties it before each
    ''' test and Dispose removes it afterwards.
    ''' </summary>
    Private Const KEY_PATH As String = "Software\RenriRen\Obvidor"

    Public Sub New()
        ' Deleting and recreating gives an empty key, so every getter starts from its default.
        Registry.CurrentUser.DeleteSubKeyTree(KEY_PATH, False)
        Registry.CurrentUser.CreateSubKey(KEY_PATH).Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Registry.CurrentUser.DeleteSubKeyTree(KEY_PATH, False)
    End Sub

    ''' <summary>
    ''' The constructor loads the WPF language dictionary, which Mono lacks, so the service is made
    ''' without it, with the fields the constructor would set.
    ''' </summary>
    Public Shared Function NewSettingsService() As SettingsService
        ' No constructor runs, so every field is Nothing except the two set below: the logger and
        ' the registry DAO.
        Dim settings = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(SettingsService)), SettingsService)
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        GetType(SettingsService).GetField("Log", flags).SetValue(settings, log4net.LogManager.GetLogger(GetType(SettingsService)))
        GetType(SettingsService).GetField("_settingsDAO", flags).SetValue(settings, New RegistrySettingsDAO())
        Return settings
    End Function

    <Fact>
    Public Sub UnsetValuesGiveTheDefaultsAndStoredOnesReadBack()
        Dim settings = NewSettingsService()
        ' On an empty key the getters give defaults rather than failing: version by file name off,
        ' new versions and opening after download on, width 300, zoom 100, German, no auto-login
        ' user.
        Assert.False(settings.GetIdentifyVersionByFilename())
        Assert.True(settings.GetCreateNewVersion())
        Assert.True(settings.GetOpenFilesAfterDownload())
        Assert.Equal(300, settings.GetSideWidgetWidth())
        Assert.Equal(100, settings.getZoom())
        Assert.Equal(ISettingsService.Language.German, settings.getLanguage())
        Assert.Null(settings.getAutoLoginUser())

        settings.SetCreateNewVersion(False)
        settings.setZoom(125)
        Dim user As New User With {.ID = 7, .ClientID = 3, .Domain = New Uri("http://localhost:55747/")}
        settings.setAutoLoginUser(user)
        Assert.False(settings.GetCreateNewVersion())
        Assert.Equal(125, settings.getZoom())
        ' The stored auto-login user reads back equal to the one set, as judged by User.Equals.
        Assert.Equal(user, settings.getAutoLoginUser())
    End Sub

    <Fact>
    Public Sub VersionRegexFollowsTheTwoOptions()
        Dim settings = NewSettingsService()
        Assert.Equal("", settings.GetIdentifyVersionRegex("Report_v2.docx"))
        settings.SetIdentifyVersionByFilename(True)
        settings.SetIdentifyVersionByFilenameUntilIdentifier(True)
        settings.SetIdentifyVersionIdentifier("_")
        ' With both options on and "_" as identifier, the exact, escaped whole name is joined by
        ' "|" to a prefix match up to the identifier.
        Assert.Equal("^Report_v2\.docx$|^Report", settings.GetIdentifyVersionRegex("Report_v2.docx"))
        settings.SetIdentifyVersionByFilename(False)
        ' With the whole-name option off, only the prefix part up to the identifier is left.
        Assert.Equal("^Report", settings.GetIdentifyVersionRegex("Report_v2.docx"))
        ' An empty identifier gives no pattern, rather than one that matches every name.
        settings.SetIdentifyVersionIdentifier("")
        Assert.Equal("", settings.GetIdentifyVersionRegex("Report_v2.docx"))
    End Sub

    <Fact>
    Public Sub AMissingSettingsKeyIsADatasourceError()
        ' With the key deleted, the DAO's read fails with DatasourceError instead of returning a
        ' default; the defaults in the first test need the key to exist, even empty.
        Registry.CurrentUser.DeleteSubKeyTree(KEY_PATH, False)
        Dim ex = Assert.Throws(Of Obvidor.SystemException)(Function() New RegistrySettingsDAO().getZoom())
        Assert.Equal(ErrorCode.DatasourceError, ex.ErrorCode())
    End Sub
End Class
