''' <summary>
''' Lists a project's document packages and adds files to them, reporting success as a Boolean.
''' </summary>
Public Interface IFileshareWebService
    Inherits IServiceBase
    Function getDocumentPackages(ProjectID As Integer) As List(Of DocumentPackage)
    Function addToDocumentPackage(File As File, Package As DocumentPackage) As Boolean
End Interface
