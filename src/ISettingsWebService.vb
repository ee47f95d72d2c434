''' <summary>
''' Settings reads from the web service; the notations are fetched for a given Language.
''' </summary>
Public Interface ISettingsWebService
    Inherits IServiceBase
    Function FileInfoFieldsEnabled() As Boolean
    Function getFileInfoFieldNotations(lang As ISettingsService.Language) As List(Of String)
End Interface
