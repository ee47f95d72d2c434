''' <summary>
''' Four UploadTask subclasses, each giving the server path for its file through
''' getUploadDestination and a CommitImpl that records the file with the web service. The three
''' document tasks first compare the server's file size with the local size and throw on a mismatch,
''' so nothing is recorded when they differ. They then add a file, add a version or update the
''' existing entry. Afterwards the local copy is deleted or its local record refreshed, and errors
''' in that cleanup are ignored.
''' </summary>
Public Class UpdateDocumentTask
    Inherits UploadTask

    Private _fileDAO As IFileDAO


    Public Sub New(ByRef fileWebService As IFileWebService, ByRef fileDAO As IFileDAO, ByRef user As User, ByRef file As File, deleteLocal As Boolean)
        MyBase.New(fileWebService, user, file, deleteLocal)
        _fileDAO = fileDAO
    End Sub

    Public Overrides Sub CommitImpl()
        If File.Size.ToByte <> _fileWebService.getFileSize(File).ToByte Then
            Throw New SystemException(ErrorCode.ArbitraryError)
        End If

        _fileWebService.updateFile(File)
        File.Edited = False
        ' CreateDate is read back from the server after the update, so the local record matches
        ' the stored version.
        File.CreateDate = _fileWebService.getFile(File.FileID, File.ProjectID, File.FileVersion).CreateDate
        File.InsertDate = System.DateTime.Now()


        ' Cleanup failures are swallowed, so CommitImpl does not throw once the server update has
        ' succeeded.
        Try
            If _deleteLocal Then
                _fileDAO.removeLocalFile(User, File)
            Else
                _fileDAO.updateLocalFile(User, File)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Function getUploadDestination() As FilePath
        Return _fileWebService.getDocumentUploadFilePath(_file)
    End Function
End Class

Public Class UploadDefectsImageTask
    Inherits UploadTask
    Private _defectID As Integer

    Public Sub New(ByRef fileWebService As IFileWebService, ByRef user As User, ByRef file As File, ByRef DefectID As Integer)
        ' Defect images always pass True for deleteLocal; CommitImpl deletes the local image
        ' itself.
        MyBase.New(fileWebService, user, file, True)
        _defectID = DefectID
    End Sub

    Public Overrides Sub CommitImpl()

        _fileWebService.addDefectsImage(_defectID, File)

        Try
            If My.Computer.FileSystem.FileExists(File.ClientFilePath.GetPath) Then
                My.Computer.FileSystem.DeleteFile(File.ClientFilePath.GetPath)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Protected Overrides Function getUploadDestination() As FilePath
        Return _fileWebService.getDefectsImageUploadFilePath(_file)
    End Function
End Class

Public Class UploadNewDocumentTask
    Inherits UploadTask

    Public Sub New(ByRef fileWebService As IFileWebService, ByRef user As User, ByRef file As File, deleteLocal As Boolean)
        MyBase.New(fileWebService, user, file, deleteLocal)
    End Sub

    Public Overrides Sub CommitImpl()
        If File.Size.ToByte <> _fileWebService.getFileSize(File).ToByte Then
            Throw New SystemException(ErrorCode.ArbitraryError)
        End If
        ' addFile returns the new server ID, and a new document always starts at version 1.
        File.FileID = _fileWebService.addFile(File)
        File.FileVersion = 1

        Try
            ' Only the local file is deleted here; unlike in the version and update tasks, no
            ' local record is touched.
            If _deleteLocal And My.Computer.FileSystem.FileExists(File.ClientFilePath.GetPath) Then
                My.Computer.FileSystem.DeleteFile(File.ClientFilePath.GetPath)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Function getUploadDestination() As FilePath
        Return _fileWebService.getDocumentUploadFilePath(_file)
    End Function
End Class

Public Class UploadNewVersionTask
    Inherits UploadTask

    Private _fileDAO As IFileDAO

    Public Sub New(ByRef fileWebService As IFileWebService, ByRef fileDAO As IFileDAO, ByRef user As User, ByRef file As File, deleteLocal As Boolean)
        MyBase.New(fileWebService, user, file, deleteLocal)
        _fileDAO = fileDAO
    End Sub

    Public Overrides Sub CommitImpl()
        If File.Size.ToByte <> _fileWebService.getFileSize(File).ToByte Then
            Throw New SystemException(ErrorCode.ArbitraryError)
        End If

        ' The remote state is read and stored on File before addFileVersion is called with it.
        File.FileState = _fileWebService.getRemoteFileState(File)

        ' The returned version number is needed to fetch the new version's CreateDate from the
        ' server.
        Dim version = _fileWebService.addFileVersion(File)
        File.FileVersion = version
        File.Edited = False
        File.CreateDate = _fileWebService.getFile(File.FileID, File.ProjectID, version).CreateDate
        File.InsertDate = System.DateTime.Now()

        Try
            If _deleteLocal Then
                _fileDAO.removeLocalFile(User, File)
            Else
                _fileDAO.updateLocalFile(User, File)
            End If
        Catch e As Exception

        End Try

    End Sub

    Protected Overrides Function getUploadDestination() As FilePath
        Return _fileWebService.getDocumentUploadFilePath(_file)
    End Function
End Class
