''' <summary>
''' Getters throw ValueNotFoundException while a value was never stored.
''' </summary>
Public Interface IFileSettingsDAO
    ''' <summary>
    ''' Each getter has a matching setter below, and a getter called before its setter throws, so a
    ''' caller that wants a default must catch ValueNotFoundException itself.
    ''' </summary>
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
    ''' <summary>
    ''' Returns the enum that findFiles takes as its field argument; Filename, numbered 0, is its
    ''' only declared member.
    ''' </summary>
    Function GetFileMatchingField() As IFileWebService.MatchingField
    ''' <summary>
    ''' Each setter stores its value, and from then on the matching getter returns it instead of
    ''' throwing.
    ''' </summary>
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
End Interface
