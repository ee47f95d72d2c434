' Asks the remote phone web service for the current user's file-info field settings: whether those
' fields are enabled, and their four labels in English or German. Both methods take the user from
' _currentUser rather than from a parameter, so a user must be set, for example through
' setCurrentUser, before they are called. Any exception is logged and replaced by a
' SystemException with ErrorCode.DatasourceError.
Imports System.Web.Services

Public Class SettingsWebService
    Inherits WebServiceBase
    Implements ISettingsWebService

    Private ReadOnly Log As log4net.ILog = log4net.LogManager.GetLogger(GetType(SettingsWebService))

    Public Sub New(ByRef encryption As IEncryption)
        MyBase.New(encryption)
    End Sub

    Public Sub setCurrentUser(ByRef user As User) Implements ISettingsWebService.setCurrentUser
        MyBase.setCurrentUser(user)
    End Sub

    Public Function FileInfoFieldsEnabled() As Boolean Implements ISettingsWebService.FileInfoFieldsEnabled
        Log.Info("FileInfoFieldsEnabled")
        Try
            Dim enc As String = _encryption.encryptString(KEY)

            ' The service's Boolean is returned directly, and no data set is unpacked for this
            ' call.
            Dim result As Boolean = _obvidorPhoneWebService.fcDocInfoTextsEnabled(enc, _dbID, _currentUser.ClientID, _currentUser.ID)

            Return result
        Catch e As Exception
            Log.Error("FileInfoFieldsEnabled failed", e)
            ' The original exception is logged with its details, and callers see only the error
            ' code.
            Throw New SystemException(ErrorCode.DatasourceError)
        End Try
    End Function

    Public Function getFileInfoFieldNotations(lang As ISettingsService.Language) As List(Of String) Implements ISettingsWebService.getFileInfoFieldNotations
        Log.Info("getFileInfoFieldNotations")
        Try
            Dim enc As String = _encryption.encryptString(KEY)

            Dim ret() As Byte = _obvidorPhoneWebService.fcGetDokZusatzTexte(enc, _dbID, _currentUser.ClientID, _currentUser.ID)
            Dim ds As DataSet = ZipToXml(ret)

            Dim result As New List(Of String)
            ' Unlike the failures caught below, an empty reply gives an empty list instead of an
            ' exception.
            If ds Is Nothing Then
                Return result
            End If

            ' Only the first row is read. It holds the German labels in columns 1 to 4 and the
            ' English labels in columns 5 to 8.
            Dim row As DataRow = ds.Tables(0).Rows(0)
            ' Each language yields exactly four entries, and any other Language value matches no
            ' Case and returns the empty list.
            Select Case lang
                Case ISettingsService.Language.English
                    For i As Integer = 5 To 8
                        result.Add(row(i))
                    Next
                Case ISettingsService.Language.German
                    For i As Integer = 1 To 4
                        result.Add(row(i))
                    Next
            End Select
            Return result
        Catch e As Exception
            Log.Error("getFileInfoFieldNotations failed", e)
            Throw New SystemException(ErrorCode.DatasourceError)
        End Try
    End Function
End Class
