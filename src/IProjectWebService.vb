''' <summary>
''' Project reads from the web service, each taking a user explicitly besides the one set through
''' IServiceBase.
''' </summary>
Public Interface IProjectWebService
    Inherits IServiceBase
    Function getProject(ByRef user As User, id As Integer) As Project
    Function getProjects(ByRef user As User) As List(Of Project)
    Function getDirectoryTree(ByRef user As User, projectID As Integer) As DirTreeNode
End Interface
