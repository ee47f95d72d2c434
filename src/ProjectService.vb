Imports log4net

''' <summary>
''' Wraps the injected project data access object, answering queries only for the user set through
''' setCurrentUser.
''' </summary>
Public Class ProjectService
    Implements IProjectService

    ''' <summary>
    ''' Stays Nothing until setCurrentUser runs; while it is Nothing, every query returns an empty
    ''' list or Nothing without calling the DAO.
    ''' </summary>
    Private _currentUser As User
    Private _projectDAO As IProjectWebService

    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(ProjectService))

    Public Sub New(ByRef projectDAO As IProjectWebService)
        _projectDAO = projectDAO
    End Sub

    Public Sub setCurrentUser(ByRef user As User) Implements IProjectService.setCurrentUser
        Log.Info("setCurrentUser")
        _currentUser = user

        'Notify dao and ui observers
        _projectDAO.setCurrentUser(user)
        ' The DAO gets the new user first, so observers that query again on this event already
        ' reach the switched DAO.
        RaiseEvent DataChanged()
    End Sub

    Public Function getAllProjects() As List(Of Project) Implements IProjectService.getAllProjects
        Log.Info("getAllProjects")
        getAllProjects = Nothing
        If _currentUser Is Nothing Then
            ' A fresh empty list rather than Nothing, so callers can iterate without a null check.
            Return New List(Of Project)
        Else
            Try
                getAllProjects = _projectDAO.getProjects(_currentUser)
            Catch ex As Exception
                Throw ex
            End Try
        End If
    End Function

    Public Function getProject(id As Integer) As Project Implements IProjectService.getProject
        Log.Info("getProject: " & id)
        getProject = Nothing
        If _currentUser Is Nothing Then
            Return Nothing
        Else
            Try
                Dim project As Project = _projectDAO.getProject(_currentUser, id)
                If project Is Nothing Then
                    ' A missing project returns Nothing and skips the directory tree lookup.
                    Return Nothing
                End If
                ' A second DAO call, keyed by the ID on the returned project, attaches that
                ' project's directory tree before it is handed out.
                project.SetDirRootNode(_projectDAO.getDirectoryTree(_currentUser, project.ID))
                Return project
            Catch ex As Exception
                Throw ex
            End Try
        End If
    End Function

    Public Function getDirectoryTree(projectID As Integer) As DirTreeNode Implements IProjectService.getDirectoryTree
        Log.Info("getDirectoryTree: " & projectID)
        getDirectoryTree = Nothing
        If _currentUser Is Nothing Then
            Return Nothing
        Else
            Try
                Return _projectDAO.getDirectoryTree(_currentUser, projectID)
            Catch ex As Exception
                Throw ex
            End Try
        End If
    End Function

    ''' <summary>
    ''' Raised only from setCurrentUser.
    ''' </summary>
    Public Event DataChanged() Implements IProjectService.DataChanged
End Class
