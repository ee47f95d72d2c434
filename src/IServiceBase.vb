''' <summary>
''' Inherited by the web service interfaces shown, which receive their user through this one method.
''' </summary>
Public Interface IServiceBase
    Sub setCurrentUser(ByRef user As User)
End Interface
