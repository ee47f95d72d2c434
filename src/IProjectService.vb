''' <summary>
''' Project reads after setCurrentUser: all projects, one project by ID, and a project's directory
''' tree; DataChanged notifies listeners.
''' </summary>
Public Interface IProjectService
    Event DataChanged()
    Sub setCurrentUser(ByRef user As User)
    Function getAllProjects() As List(Of Project)
    Function getProject(id As Integer) As Project
    Function getDirectoryTree(projectID As Integer) As DirTreeNode
End Interface
