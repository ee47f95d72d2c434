' Offers fc-prefixed entry points to COM callers, since the class is COM-visible. Download
' requests look up a File by project, ID and version and hand it to the download service,
' answering its conflict exceptions with prompts and retries. Scan requests open modal dialogs
' that receive every service plus the caller's IDs. A SystemException from any of these is
' reported through ErrorDialog with its ErrorCode.
Imports System.Runtime.InteropServices
Imports System.Windows

<ComVisible(True)>
Public Class WebBrowserScriptManager

    Dim _downloadService As IDownloadService
    Dim _uploadService As IUploadService
    Dim _fileService As IFileService
    Dim _settingsService As ISettingsService
    Dim _userService As IUserService
    Dim _projectService As IProjectService

    ''' <summary>
    ''' Takes the concrete DownloadService but stores it as IDownloadService.
    ''' </summary>
    Public Sub New(ByRef downloadService As DownloadService, ByRef uploadService As IUploadService, ByRef fileService As IFileService, _
                   ByRef settingService As ISettingsService, ByRef userService As IUserService, ByRef projectService As IProjectService)
        _uploadService = uploadService
        _downloadService = downloadService
        _fileService = fileService
        _settingsService = settingService
        _userService = userService
        _projectService = projectService
    End Sub

    Public Sub fcDownloadFile(projectID As Integer, fileID As Integer, fileVersion As Integer)
        ' Conflict exceptions are handled inside downloadFile, so only SystemException reaches
        ' this catch; other exceptions propagate.
        Try
            Dim requestedFile As File = _fileService.getFile(fileID, projectID, fileVersion)
            downloadFile(requestedFile)
        Catch sysEx As SystemException
            ErrorDialog.Show(sysEx.ErrorCode)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True without checking anything.
    ''' </summary>
    Function fcCheckWebBrowserControl() As Boolean
        Return True
    End Function

    Function fcCheckWebBrowserControlAbVersion_1_5() As Boolean
        Return True
    End Function

    Function fcGetWinClientVersion() As String
        Return _settingsService.getObvidorVersion
    End Function

    Function fcCheckWebBrowserLink() As Boolean
        ' True when the document preview setting is off.
        Return Not _settingsService.GetShowBrowserDocumentPreview
    End Function

    Public Sub fcAddScanDok(ProjectID As Integer, TreeID As Integer)
        Try
            Dim window As New NewDocumentScanDialog(_userService, _fileService, _projectService, _uploadService, _settingsService, ProjectID, TreeID)
            ' ShowDialog blocks until the scan dialog closes.
            window.ShowDialog()
        Catch sysEx As SystemException
            ErrorDialog.Show(sysEx.ErrorCode)
        End Try
    End Sub

    Public Sub fcAddScanDokVer(ProjectID As Integer, FileID As Integer)
        Try
            Dim window As New UpdateDocumentScanDialog(_userService, _fileService, _projectService, _uploadService, _settingsService, ProjectID, FileID)
            window.ShowDialog()
        Catch sysEx As SystemException
            ErrorDialog.Show(sysEx.ErrorCode)
        End Try
    End Sub

    Public Sub fcAddScanFehl(ProjectID As Integer, DefectsID As Integer)
        Try
            Dim window As New DefectsImageScanDialog(_userService, _fileService, _projectService, _uploadService, _settingsService, ProjectID, DefectsID)
            window.ShowDialog()
        Catch sysEx As SystemException
            ErrorDialog.Show(sysEx.ErrorCode)
        End Try
    End Sub

    ''' <summary>
    ''' Counting starts at 1, so for a directory, the name report and the suffix pdf the first try
    ''' is report(1).pdf, then report(2).pdf, until a name is free; the parts are joined with no
    ''' separator added.
    ''' </summary>
    Private Function getNonExistingFileNameVariant(path As FilePath) As FilePath
        Dim fileCount As Integer = 0
        Dim variantPath As String = ""
        Do
            fileCount += 1
            variantPath = path.GetDir + path.GetFilenameWithoutSuffix + "(" + fileCount.ToString + ")." + path.GetSuffix
        Loop While My.Computer.FileSystem.FileExists(variantPath)
        Return New FilePath(variantPath)
    End Function

    ''' <summary>
    ''' Recursive: each retry can raise the same conflicts again, so prompts repeat until the
    ''' download succeeds or the user cancels; any other exception goes to the caller.
    ''' </summary>
    Private Sub downloadFile(ByRef targetFile As File)
        Try
            _downloadService.downloadFile(targetFile)
        Catch ex As FileAlreadyExistsException
            If (MessageBox.Show(CStr(App.Current.FindResource("OverrideFile")), CStr(App.Current.FindResource("Warning")), _
                                MessageBoxButton.OKCancel,
                                MessageBoxImage.Exclamation)) = MessageBoxResult.OK Then
                ' The old copy is removed before retrying with the exception's newFile.
                _downloadService.removeFile(ex.oldFile)
                downloadFile(ex.newFile)
            End If
        Catch ex As FileWithSameNameExists
            ' The free name is chosen before asking, and on OK it is written into the caller's
            ' File object before the retry.
            Dim renamedFilePath As FilePath = getNonExistingFileNameVariant(targetFile.ClientFilePath)
            If (MessageBox.Show(CStr(App.Current.FindResource("RenameFile") + " '" + renamedFilePath.GetFilename + "'"), _
               CStr(App.Current.FindResource("Warning")), MessageBoxButton.OKCancel, MessageBoxImage.Exclamation)) = MessageBoxResult.OK Then
                If targetFile IsNot Nothing Then
                    targetFile.ClientFilePath = renamedFilePath
                    downloadFile(targetFile)
                End If
            End If
        End Try
    End Sub

    Public Event ShowErrorMsg(msg As String)
End Class
