' Fetches a user's project list and one project's folder tree from the remote phone web service,
' then maps the returned rows to Project and DirTreeNode objects. Each call encrypts the shared
' KEY and passes it to the proxy with the database ID and the user's IDs. The byte reply is
' unpacked with ZipToXml, and a Nothing data set is logged and thrown as a DatasourceError.
Imports System.Web.Services.Protocols

Public Class ProjectWebService
    Inherits WebServiceBase
    Implements IProjectWebService

    Private ReadOnly Log As log4net.ILog = log4net.LogManager.GetLogger(GetType(ProjectWebService))

    Public Sub New(ByRef encryption As IEncryption)
        MyBase.New(encryption)
    End Sub

    Public Sub setCurrentUser(ByRef user As User) Implements IProjectWebService.setCurrentUser
        MyBase.setCurrentUser(user)
    End Sub

    Public Function getProject(ByRef user As User, id As Integer) As Project Implements IProjectWebService.getProject
        Log.Info("getProject: proID: " & id)

        ' Find returns Nothing when no project has this ID, and the whole list is fetched on every
        ' call.
        Return getProjects(user).Find(Function(x) x.ID = id)
    End Function

    Public Function getProjects(ByRef user As User) As List(Of Project) Implements IProjectWebService.getProjects
        Log.Info("getProjects: " & user.ToString)

        Dim enc As String = _encryption.encryptString(KEY)

        Dim ret() As Byte = _obvidorPhoneWebService.fcGetUserPro(enc, _dbID, user.ClientID, user.ID, 0)
        Dim ds As DataSet = ZipToXml(ret)

        If ds Is Nothing Then
            Log.Error("reading projects from webservice failed")
            Throw New SystemException(ErrorCode.DatasourceError, "reading projects from webservice failed")
        End If

        Dim result As New List(Of Project)
        For Each row As DataRow In ds.Tables(0).Rows
            Dim project As New Project(row(0), row(1))
            result.Add(project)
        Next

        ' String.CompareTo orders the list by name, so "Beta" then "Alpha" from the service come
        ' back as "Alpha", "Beta".
        result.Sort(Function(x, y) x.Name.CompareTo(y.Name))

        Return result
    End Function

    Public Function getDirectoryTree(ByRef user As User, projectID As Integer) As DirTreeNode Implements IProjectWebService.getDirectoryTree
        ' Points the proxy at this user's service URL, and the new Url stays set for later calls
        ' through the same proxy.
        _obvidorPhoneWebService.Url = user.PhoneWebServiceUrl.ToString

        Dim enc As String = _encryption.encryptString(KEY)

        Dim ret() As Byte = _obvidorPhoneWebService.fcGetDokTree(enc, _dbID, user.ClientID, projectID, user.ID)
        Dim ds As DataSet = ZipToXml(ret)

        If ds Is Nothing Then
            Log.Error("reading Directory Tree from webservice failed")
            Throw New SystemException(ErrorCode.DatasourceError, "reading Directory Tree from webservice failed")
        End If

        ' The first row becomes the root, so the reply needs at least one row. Columns 1, 4, 5 and
        ' 6 build every node the same way.
        Dim root As DataRow = ds.Tables(0).Rows(0)
        Dim result As New DirTreeNode(root(1), root(4), root(5))
        result.CreateFolder = root(6)

        ' Removing the root row stops the loop from adding the root again as its own child.
        ds.Tables(0).Rows.RemoveAt(0)

        For Each row As DataRow In ds.Tables(0).Rows
            Dim node As New DirTreeNode(row(1), row(4), row(5))
            node.CreateFolder = row(6)

            ' Column 2 goes with each node into AddChild, and the loop builds no hierarchy itself.
            Call result.AddChild(node, row(2))
        Next

        Return result
    End Function

End Class
