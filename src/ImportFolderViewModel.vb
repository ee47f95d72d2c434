Imports System.ComponentModel
Imports System.Runtime.CompilerServices

Public Class ImportFolderViewModel
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Created is set by the first constructor, Unchanged by the second, and Edited by every
    ''' property setter below.
    ''' </summary>
    Public Enum EntityStatus
        Unchanged
        Edited
        Removed
        Created
    End Enum

    '
    ' Properties
    '
    Public Property Projects As List(Of Project)

    Public Property Packages As List(Of DocumentPackage)

    ' Attributes
    '
    Public Property ID As Integer
    '
    ' Operations
    '
    Public Sub New(LocalDirectory As String, projects As List(Of Project), ByRef fileshareService As IFileshareWebService, ByRef projectService As IProjectService)
        ' Constructor for a new import folder; it defaults to the first project, so an empty
        ' projects list makes First throw.
        Me._fileshareService = fileshareService
        Me._projectService = projectService
        ' -1 keeps this instance apart from ones loaded from a stored ImportFolder, whose real ID
        ' is used instead.
        ID = -1
        Me.Projects = projects
        _status = EntityStatus.Created
        _localDirectory = LocalDirectory
        _project = projects.First()
        ' The project's directory tree must be loaded before DirRootNode is read on the next line.
        _project.SetDirRootNode(_projectService.getDirectoryTree(_project.ID))
        _remoteDirectory = _project.DirRootNode()
        ' FetchDocumentPackages below overwrites this, selecting the dummy again because
        ' SelectedID -1 matches it at index 0.
        _package = _dummyPackage
        FetchDocumentPackages(_project, -1)
    End Sub

    '
    ' Constructor based on the database entity.
    '
    Public Sub New(ImportFolder As ImportFolder, projects As List(Of Project), ByRef fileshareService As IFileshareWebService, ByRef projectService As IProjectService)
        ' Fields are assigned directly rather than through the setters, so Status stays Unchanged
        ' and no change events fire during construction.
        Me._fileshareService = fileshareService
        Me._projectService = projectService
        ID = ImportFolder.ID
        Me.Projects = projects
        _status = EntityStatus.Unchanged
        _localDirectory = ImportFolder.LocalPath
        ' If no project has the stored ID, Find returns Nothing and the next line throws.
        _project = Projects.Find(Function(x) x.ID.Equals(ImportFolder.ProjectID))
        _project.SetDirRootNode(_projectService.getDirectoryTree(ImportFolder.ProjectID))
        _remoteDirectory = Project.DirRootNode().GetChild(ImportFolder.TreeID)
        _deleteAfterUpload = ImportFolder.DeleteAfterUpload
        ' If the stored package ID is not in the fetched list, the selected package becomes
        ' Nothing; AsEntity then writes -1.
        FetchDocumentPackages(_project, ImportFolder.PackageID)
    End Sub

    Public Property LocalDirectory As String
        Set(value As String)
            Me._localDirectory = value
            Me.Status = ImportFolderViewModel.EntityStatus.Edited
            NotifyPropertyChanged()
        End Set
        Get
             Return Me._localDirectory
        End Get
    End Property

    Public Property Project As Project
        Set(value As Project)
            Me._project = value
            ' Changing project reloads its tree, resets the remote directory to the root and
            ' refetches the packages, which drops the previous package selection back to the
            ' dummy.
            Me._project.SetDirRootNode(_projectService.getDirectoryTree(Me._project.ID))
            Me.RemoteDirectory = Me._project.DirRootNode()
            FetchDocumentPackages(_project, -1)
            Me.Status = ImportFolderViewModel.EntityStatus.Edited
            NotifyPropertyChanged()
        End Set
        Get
             Return Me._project
        End Get
    End Property

    Public Property RemoteDirectory As DirTreeNode
        Set(value As DirTreeNode)
            Me._remoteDirectory = value
            Me.Status = ImportFolderViewModel.EntityStatus.Edited
             NotifyPropertyChanged()
        End Set
        Get
             Return Me._remoteDirectory
        End Get
    End Property

    Public Property Status As EntityStatus
        Set(value As EntityStatus)
            Me._status = value
            NotifyPropertyChanged()
        End Set
        Get
             Return Me._status
        End Get
    End Property

    Public Property Package As DocumentPackage
        Set(value As DocumentPackage)
            ' Status is set first, so its notification is raised before the one for Package.
            Me.Status = ImportFolderViewModel.EntityStatus.Edited
            Me._package = value
            NotifyPropertyChanged()
        End Set
        Get
             Return Me._package
        End Get
    End Property

    Public Property DeleteAfterUpload As Boolean
        Set(value As Boolean)
            Me.Status = ImportFolderViewModel.EntityStatus.Edited
            Me._deleteAfterUpload = value
            NotifyPropertyChanged()
        End Set
        Get
             Return Me._deleteAfterUpload
        End Get
    End Property

    '
    ' Convert this view model to a data entity.
    '
    Public Function AsEntity(User As User) As ImportFolder
        ' A missing package and the dummy package both map to -1; for example, choosing the dummy
        ' (ID -1) stores PackageID -1.
        Return New ImportFolder(Me.ID, User, Me.LocalDirectory, Me.Project.ID, RemoteDirectory.ID, Me._deleteAfterUpload, If(Package Is Nothing, -1, Package.ID))
    End Function

    Private _status As EntityStatus
    Private _localDirectory As String
    Private _project As Project
    Private _remoteDirectory As DirTreeNode
    Private _package As DocumentPackage
    Private _deleteAfterUpload As Boolean
    ''' <summary>
    ''' Placeholder meaning "no package"; it is always inserted at index 0 of Packages.
    ''' </summary>
    Private _dummyPackage As DocumentPackage = New DocumentPackage(-1, -1, -1, "")
    Private _fileshareService As IFileshareWebService
    Private _projectService As IProjectService

    '
    'notify about changed properties
    '
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' CallerMemberName fills in the calling setter's name, for example "Project".
    ''' </summary>
    Protected Sub NotifyPropertyChanged(<CallerMemberName> Optional propertyName As String = Nothing)
        'try to call event handler
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

    Private Sub FetchDocumentPackages(Project As Project, SelectedID As Integer)
        ' On a service failure this is an empty list, so Packages then holds only the dummy.
        Me.Packages = _fileshareService.getDocumentPackages(Project.ID)
        Me.Packages.Insert(0, _dummyPackage)
        ' Selects by ID; for example, SelectedID 7 picks the package with ID 7, while -1 picks the
        ' dummy. It writes the field directly, so Status is not touched.
        Me._package = Me.Packages.Find(Function(x) If(x IsNot Nothing, x.ID.Equals(SelectedID), False))
        ' The names are passed explicitly because CallerMemberName would otherwise supply
        ' "FetchDocumentPackages".
        NotifyPropertyChanged("Packages")
        NotifyPropertyChanged("Package")
    End Sub
End Class
