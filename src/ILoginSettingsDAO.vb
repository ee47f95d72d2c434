''' <summary>
''' Stored login settings: auto-login user, language and zoom, each with a getter and a setter.
''' </summary>
Public Interface ILoginSettingsDAO
    Function getAutoLoginUser() As User
    Function getLanguage() As ISettingsService.Language
    Function getZoom() As Integer
    Sub setAutoLoginUser(ByRef user As User)
    Sub setLanguage(lang As ISettingsService.Language)
    Sub setZoom(zoom As Integer)
End Interface
