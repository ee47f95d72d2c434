''' <summary>
''' One queued upload: the transfer to UploadDestination, then Commit records it on the server.
''' </summary>
Public MustInherit Class UploadTask
    Protected _fileWebService As IFileWebService
    Protected _user As User
    Protected _file As File
    Protected _deleteLocal As Boolean
    Private _uploadDestination As FilePath

    Public Sub New(ByRef fileWebService As IFileWebService, ByRef user As User, ByRef file As File, deleteLocal As Boolean)
        _fileWebService = fileWebService
        _user = user
        _file = file
        _deleteLocal = deleteLocal
    End Sub

    Public ReadOnly Property File As File
        Get
            Return _file
        End Get
    End Property

    Public ReadOnly Property User As User
        Get
            Return _user
        End Get
    End Property

    ''' <summary>
    ''' Asked of the server once: the failure and cancel paths remove exactly this path.
    ''' </summary>
    Public ReadOnly Property UploadDestination As FilePath
        Get
            If _uploadDestination Is Nothing Then
                _uploadDestination = getUploadDestination()
            End If
            Return _uploadDestination
        End Get
    End Property

    Public Function getUploadUrl() As Uri
        Return New Uri(_user.UploadUrl().AbsoluteUri & "?path=" & Uri.EscapeDataString(UploadDestination.GetPath()))
    End Function

    ''' <summary>
    ''' After the transfer the file sits at UploadDestination, which the server calls read.
    ''' </summary>
    Public Sub Commit()
        _file.ServerFilePath = UploadDestination
        CommitImpl()
    End Sub

    Public MustOverride Sub CommitImpl()

    Protected MustOverride Function getUploadDestination() As FilePath
End Class
