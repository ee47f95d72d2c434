' Scans pages from a TWAIN source, previews each transferred image, and uploads them as one PDF.
' The constructor lists the scanners and sets up a temp PDF path for the shared File record. Scan
' acquires the images. Upload writes each image to a PNG, draws each PNG onto its own PDF page,
' and stores the PDF's byte size. It then hands the File to the subclass's UploadClicked.
' Upload-service events drive the progress bar and swap Cancel for Close.
Imports System.IO
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Imaging
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports Saraff.Twain

Public MustInherit Class ScanDialogBase

    Private _uploadService As IUploadService

    ''' <summary>
    ''' One TWAIN session is shared by construction, scanning, source switching and upload, and it
    ''' is disposed when the window closes.
    ''' </summary>
    Dim _twain As New Twain32

    ''' <summary>
    ''' The single record shown in FileInfoWidget and passed to UploadClicked; its ClientFilePath is
    ''' where the PDF and page PNGs are written.
    ''' </summary>
    Public Property File As File = New File

    Public Sub New(ByRef userService As IUserService, ByRef fileService As IFileService, ByRef projectService As ProjectService, ByRef uploadService As IUploadService, ByRef settingsService As ISettingsService, ProjectID As Integer, TreeID As Integer)

        InitializeComponent()

        _uploadService = uploadService
        AddHandler _uploadService.ProgressChanged, AddressOf UploadProgressChanged
        AddHandler _uploadService.UploadFailed, AddressOf UploadFailed
        AddHandler _uploadService.Completed, AddressOf UploadCompleted

        FileInfoWidget.init(userService, fileService, projectService, settingsService)
        FileInfoWidget.SetDisplayNameEditable(True)

        File.ProjectID = ProjectID
        File.DestinationTreeID = TreeID
        ' The name has millisecond resolution, so dialogs opened at different times get separate
        ' paths.
        File.ClientFilePath = New FilePath(My.Computer.FileSystem.SpecialDirectories.Temp, "scan_" & Date.Now.ToString("MM-dd-yyyy-HH-mm-ss-fff") & ".pdf")
        File.DisplayName = File.ClientFilePath.GetFilenameWithoutSuffix

        FileInfoWidget.Display(New List(Of File) From {File})

        ' A failure to open the source manager is swallowed, and the zero-source check below
        ' decides instead.
        Try
            _twain.OpenDSM()
        Catch e As Exception
        End Try

        ' With no sources the constructor throws, so the dialog is never shown.
        If _twain.SourcesCount = 0 Then
            Throw New SystemException(ErrorCode.NoScannersFound)
        End If

        ' Items are added in source-index order, so ComboBox.SelectedIndex can be copied straight
        ' into SourceIndex when the selection changes.
        For i As Integer = 0 To _twain.SourcesCount - 1
            Dim sourceItem As New ComboBoxItem
            sourceItem.Content = _twain.GetSourceProductName(i)

            ComboBox.Items.Add(sourceItem)
        Next

        ComboBox.SelectedIndex = 0

        AddHandler _twain.EndXfer, AddressOf Twain_ScanCompleted

    End Sub

    Protected Sub SetFileInfoWidgetVisible(visibile As Boolean)
        ' A width of 0 collapses the widget column; 500 restores it.
        FileInfoWidgetColumn.Width = New GridLength(If(visibile, 500, 0))
    End Sub

    Private Sub UploadProgressChanged(value As Integer, ByRef uploadFile As File)
        ProgressBar.Value = value
    End Sub

    ''' <summary>
    ''' The bar is forced to 100 whatever the last progress value was.
    ''' </summary>
    Private Sub UploadCompleted()
        ProgressBar.Value = 100
        ImageStateOK.Visibility = Visibility.Visible
        BtnCancel.Visibility = Visibility.Hidden
        BtnClose.Visibility = Visibility.Visible
    End Sub

    Private Sub UploadFailed()
        ImageStateError.Visibility = Visibility.Visible
        BtnCancel.Visibility = Visibility.Hidden
        BtnClose.Visibility = Visibility.Visible
    End Sub

    Private Sub BtnUpload_Click(sender As Object, e As RoutedEventArgs) Handles BtnUpload.Click


        BtnUpload.Visibility = Visibility.Hidden
        BtnCancel.Visibility = Visibility.Visible

        Dim imagePath As String = ""
        Dim document As New PdfDocument()

        ' Every acquired image becomes one page, in acquisition order.
        For i As Integer = 0 To _twain.ImageCount - 1
            ' Each page gets a PNG next to the PDF, numbered from 0; page 2 of scan_<stamp>.pdf
            ' becomes scan_<stamp>_1.png.
            imagePath = File.ClientFilePath.GetDir() & "\" & File.ClientFilePath.GetFilenameWithoutSuffix() & "_" & i & ".png"

            _twain.GetImage(i).Save(imagePath, System.Drawing.Imaging.ImageFormat.Png)

            ' Each image is drawn at the top-left corner of a fresh page with the page's default
            ' size.
            Dim XGr As XGraphics = XGraphics.FromPdfPage(document.AddPage())
            Dim img As XImage = XImage.FromFile(imagePath)

            XGr.DrawImage(img, 0, 0)
            img.Dispose()
            XGr.Dispose()
        Next

        ' The PDF is saved only after all pages are drawn, so the FileInfo length below is the
        ' final byte count.
        document.Save(File.ClientFilePath.GetPath())

        Dim pdfFileInfo As FileInfo = New FileInfo(File.ClientFilePath.GetPath())

        File.Size = New FileSize(pdfFileInfo.Length, FileSize.Format.B)
        ' A False result shows the error state at once; on success the outcome arrives later
        ' through the service's Completed or UploadFailed events.
        If Not UploadClicked(File) Then
            UploadFailed()
        End If
    End Sub

    Protected MustOverride Function UploadClicked(ByRef File As File) As Boolean

    Private Sub BtnCancel_Click(sender As Object, e As RoutedEventArgs) Handles BtnCancel.Click

        ' After cancelling, progress resets and Upload reappears, so the user can start again.
        _uploadService.cancelUpload()

        ProgressBar.Value = 0

        BtnCancel.Visibility = Visibility.Hidden
        BtnUpload.Visibility = Visibility.Visible
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As RoutedEventArgs) Handles BtnClose.Click

        Close()
    End Sub

    Private Sub BtnScan_Click(sender As Object, e As RoutedEventArgs) Handles BtnScan.Click

        _twain.Acquire()

        ' Upload needs at least one acquired image and a non-empty display name; the name-edited
        ' handler applies the same rule.
        BtnUpload.IsEnabled = _twain.ImageCount > 0 AndAlso File.DisplayName <> ""
    End Sub

    Private Sub ComboBox_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles ComboBox.SelectionChanged

        ' The open data source is closed before the new index is set, so the next Acquire uses the
        ' newly chosen scanner.
        _twain.CloseDataSource()

        _twain.SourceIndex = ComboBox.SelectedIndex
    End Sub

    Private Sub FileInfoWidget_DisplayNameEdited() Handles FileInfoWidget.DisplayNameEdited

        BtnUpload.IsEnabled = _twain.ImageCount > 0 AndAlso File.DisplayName <> ""
    End Sub

    Private Sub Twain_ScanCompleted(sender As Object, e As Twain32.EndXferEventArgs)

        Dim imageStream As New MemoryStream
        ' The image is re-encoded as TIFF in memory, and the stream is rewound to 0 so BitmapImage
        ' decodes from the start; each transfer replaces the previous preview.
        e.Image.Save(imageStream, System.Drawing.Imaging.ImageFormat.Tiff)

        imageStream.Position = 0

        Dim previewImage As New BitmapImage()
        previewImage.BeginInit()
        previewImage.StreamSource = imageStream
        previewImage.EndInit()

        ImagePreview.Source = previewImage
    End Sub

    Private Sub Window_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        _twain.Dispose()
    End Sub
End Class

''' <summary>
''' Uploads the scan as a new version of an existing file, passing tree ID 1 to the base and locking
''' the project, directory and permissions fields.
''' </summary>
Public Class UpdateDocumentScanDialog
    Inherits ScanDialogBase

    ''' <summary>
    ''' Kept separately because the base class's upload service field is private.
    ''' </summary>
    Private _uploadService As IUploadService
    Private _fileID As Integer

    Public Sub New(ByRef userService As IUserService, ByRef fileService As IFileService, ByRef projectService As ProjectService, ByRef uploadService As IUploadService, ByRef settingsService As ISettingsService, ProjectID As Integer, FileID As Integer)
        MyBase.New(userService, fileService, projectService, uploadService, settingsService, ProjectID, 1)
        FileInfoWidget.SetProjectEditable(False)
        FileInfoWidget.SetDirectoryEditable(False)
        FileInfoWidget.SetPermissionsEditable(False)

        _fileID = FileID
        _uploadService = uploadService
    End Sub

    ''' <summary>
    ''' Sets the target file ID and version 0 before uploading. A SystemException returns False so
    ''' the base class shows the error state; other exceptions propagate to the caller.
    ''' </summary>
    Protected Overrides Function UploadClicked(ByRef File As File) As Boolean
        Try
            File.FileID = _fileID
            File.FileVersion = 0
            _uploadService.uploadNewFileVersion(File, True)
        Catch e As SystemException
            Return False
        End Try

        Return True
    End Function
End Class
