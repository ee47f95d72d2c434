' Base for the service wrappers. It holds both web-service proxies, points them at the current
' user's URLs and caches that user's database number. It also unpacks gzip-compressed XML replies
' into DataSets.
Imports System.IO
Imports System.IO.Compression

Public Class WebServiceBase
    Protected _obvidorWebService As New ObvidorWebService.Service
    Protected _obvidorPhoneWebService As New ObvidorPhoneWebService.PhoneService
    Protected _currentUser As User
    Protected Const KEY As String = "PLACEHOLDER_SERVICE_KEY"
    Protected _dbID As Integer
    Protected _encryption As IEncryption
    Private ReadOnly Log As log4net.ILog = log4net.LogManager.GetLogger(GetType(FileWebService))

    Public Sub New(ByRef encryption As IEncryption)
        _encryption = encryption
    End Sub

    Public Sub setCurrentUser(ByRef user As User)
        Log.Info("setCurrentUser")
        _currentUser = user
        If _currentUser IsNot Nothing Then
            _obvidorWebService.Url = _currentUser.WebServiceUrl().ToString
            _obvidorPhoneWebService.Url = _currentUser.PhoneWebServiceUrl().ToString
            ' The database number is looked up by the first label of the user's domain host; for
            ' example, host a.b.c sends a. This method must run before _dbID is read, and passing
            ' Nothing leaves the URLs and _dbID unchanged.
            _dbID = _obvidorWebService.fcGetDBNr(_encryption.encryptString(KEY), user.Domain.Host.Split("."c)(0))
        End If
    End Sub

    Protected Function ZipToXml(data As Object) As DataSet
        If data Is Nothing Then
            Return Nothing
        End If
        Dim stream As New MemoryStream()
        Dim ds As New DataSet()
        Dim unzip = New GZipStream(New MemoryStream(CType(data, Byte()), False), CompressionMode.Decompress)
        unzip.CopyTo(stream)
        unzip.Close()
        ' CopyTo leaves the stream's position at the end, so without this rewind ReadXml would see
        ' no data.
        stream.Seek(0, SeekOrigin.Begin)
        ds.ReadXml(stream, XmlReadMode.ReadSchema)
        Return ds
    End Function

End Class
