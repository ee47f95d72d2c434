Imports System.Data
Imports log4net
Imports System.IO
Imports System.Security

Public Class FileshareWebService
    Inherits WebServiceBase
    Implements IFileshareWebService

    ''' <summary>
    ''' One logger is shared by every call below; each call logs its arguments at Info level and
    ''' logs failures at Error level.
    ''' </summary>
    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(FileshareWebService))

    Public Sub New(ByRef encryption As IEncryption)
        MyBase.New(encryption)
    End Sub

    ''' <summary>
    ''' Reachable only through IFileshareWebService; it sets the user whose ClientID and ID both
    ''' service calls below send, so it must be called before them.
    ''' </summary>
    Private Sub setCurrentUser(ByRef user As User) Implements IFileshareWebService.setCurrentUser
        MyBase.setCurrentUser(user)
    End Sub

    Public Function getDocumentPackages(ProjectID As Integer) As List(Of DocumentPackage) Implements IFileshareWebService.getDocumentPackages
        Log.Info("getDocumentPackages: " & ProjectID)
        Dim ret As New List(Of DocumentPackage)
        Try
            ' The service returns a zipped payload; ZipToXml unpacks it into a DataSet whose first
            ' table holds one row per package.
            Dim packages As Byte() = _obvidorWebService.fcGetDocumentPackages(_encryption.encryptString(KEY), _dbID, _currentUser.ClientID, _currentUser.ID, ProjectID)
            Dim data As DataSet = ZipToXml(packages)
            If Not data Is Nothing Then
                For Each row In data.Tables(0).Rows()
                    ' Each package is built from the current client, the first two columns of the
                    ' row and the requested project.
                    ret.Add(New DocumentPackage(_currentUser.ClientID, row(0), ProjectID, row(1)))
                Next
            End If
            ' String.CompareTo orders titles by the current culture.
            ret.Sort(Function(x, y) x.Title.CompareTo(y.Title))
            Return ret
        Catch ex As Exception
            Log.Error("get document packages failed", ex)
            Return ret
        End Try
    End Function

    Public Function addToDocumentPackage(File As File, Package As DocumentPackage) As Boolean Implements IFileshareWebService.addToDocumentPackage
        Log.Info("addToDocumentPackage: " & File.FileID & "/" & Package.ID)
        Try
            ' The service's own Boolean is passed through; an exception becomes False.
            Return _obvidorWebService.fcAddToDocumentPackage(_encryption.encryptString(KEY), _dbID, _currentUser.ClientID, _currentUser.ID, Package.ProjectID, File.FileID, Package.ID)
        Catch ex As Exception
            Log.Error("failed to add file to document package", ex)
            Return False
        End Try
    End Function

End Class
