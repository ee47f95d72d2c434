''' <summary>
''' Settings facade over the stored file and login settings, with the same getters and setters as
''' IFileSettingsDAO and ILoginSettingsDAO. It adds values also offered by ISettingsWebService, plus
''' getObvidorVersion, GetIdentifyVersionRegex and setCurrentUser. The Language enum declared here
''' is also what ILoginSettingsDAO, IFileWebService and ISettingsWebService take.
''' </summary>
Public Interface ISettingsService
    ''' <summary>
    ''' The numbers are the settings dialog's combo box indexes.
    ''' </summary>
    Enum Language
        ''' <summary>
        ''' Because these values are combo box indexes, they must stay 0-based and consecutive in
        ''' the dialog's order.
        ''' </summary>
        German = 0
        English = 1
    End Enum

    Function GetIdentifyVersionByFilename() As Boolean
    Function GetIdentifyVersionByFilenameUntilIdentifier() As Boolean
    Function GetIdentifyVersionIdentifier() As String
    Function GetSideWidgetWidth() As Integer
    Function GetCreateNewVersion() As Boolean
    Function GetDeleteLocalFiles() As Boolean
    Function GetDownloadDir() As String
    Function GetOpenFilesAfterDownload() As Boolean
    Function GetShowBrowserDocumentPreview() As Boolean
    Function GetShowOpenWithDialog() As Boolean
    Function GetFileMatchingField() As IFileWebService.MatchingField
    Function getAutoLoginUser() As User
    Function FileInfoFieldsEnabled() As Boolean
    ''' <summary>
    ''' Unlike ISettingsWebService.getFileInfoFieldNotations, this takes no Language argument.
    ''' </summary>
    Function getFileInfoFieldNotations() As List(Of String)
    Function getLanguage() As ISettingsService.Language
    Function getObvidorVersion() As String
    Function getZoom() As Integer
    Function GetIdentifyVersionRegex(fileName As String) As String
    Sub SetIdentifyVersionByFilename(identify As Boolean)
    Sub SetIdentifyVersionByFilenameUntilIdentifier(identify As Boolean)
    Sub SetIdentifyVersionIdentifier(identifier As String)
    Sub SetSideWidgetWidth(width As Integer)
    Sub SetCreateNewVersion(show As Boolean)
    Sub SetDeleteLocalFiles(show As Boolean)
    Sub SetDownloadDir(dir As String)
    Sub SetOpenFilesAfterDownload(open As Boolean)
    Sub SetShowBrowserDocumentPreview(show As Boolean)
    Sub SetShowOpenWithDialog(show As Boolean)
    Sub SetFileMatchingField(field As IFileWebService.MatchingField)
    Sub setAutoLoginUser(ByRef user As User)
    ''' <summary>
    ''' Takes the Language ByRef, whereas ILoginSettingsDAO.setLanguage takes it ByVal.
    ''' </summary>
    Sub setLanguage(ByRef lang As ISettingsService.Language)
    Sub setZoom(zoom As Integer)
    Sub setCurrentUser(ByRef user As User)
End Interface
