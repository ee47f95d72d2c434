' Stand-in for the TWAIN scanner library Saraff.Twain (assembly Saraff.Twain), which is not
' served by any package registry reachable here. It is a device stand-in: one scanner source whose
' Acquire makes a white page with some text and raises EndXfer, as a real single-page scan would.
' Only the members that ScanDialogBase calls exist. On Windows the real library takes its place.
Imports System.ComponentModel
Imports System.Drawing

Namespace Saraff.Twain

    Public NotInheritable Class Twain32
        Inherits Component

        Private Const SourceName As String = "Obvidor stand-in scanner"

        Private ReadOnly _images As New List(Of Image)
        Private _dsmOpen As Boolean

        Public Event EndXfer As EventHandler(Of EndXferEventArgs)

        Public Sub New()
        End Sub

        ''' <summary>Opens the data source manager; the stand-in always succeeds.</summary>
        Public Function OpenDSM() As Boolean
            _dsmOpen = True
            Return True
        End Function

        ''' <summary>One source once the data source manager is open, as with one scanner attached.</summary>
        Public ReadOnly Property SourcesCount As Integer
            Get
                Return If(_dsmOpen, 1, 0)
            End Get
        End Property

        Public Function GetSourceProductName(index As Integer) As String
            If index <> 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
            Return SourceName
        End Function

        Public Property SourceIndex As Integer

        ''' <summary>Closes the source and, as the real library does, drops the pages acquired so far.</summary>
        Public Function CloseDataSource() As Boolean
            ClearImages()
            Return True
        End Function

        ''' <summary>Scans one page: adds it to the acquired pages and raises EndXfer before returning.</summary>
        Public Sub Acquire()
            Dim page = MakePage(_images.Count + 1)
            _images.Add(page)
            RaiseEvent EndXfer(Me, New EndXferEventArgs(page))
        End Sub

        Public ReadOnly Property ImageCount As Integer
            Get
                Return _images.Count
            End Get
        End Property

        Public Function GetImage(index As Integer) As Image
            Return _images(index)
        End Function

        ''' <summary>An A4 page at 100 dpi, white, with a line of text naming the page.</summary>
        Private Shared Function MakePage(number As Integer) As Image
            Dim page As New Bitmap(827, 1169)
            page.SetResolution(100, 100)
            Using g = Graphics.FromImage(page), font As New Font(FontFamily.GenericSansSerif, 20)
                g.Clear(Color.White)
                g.DrawString($"Scanned page {number}, {Date.Now:yyyy-MM-dd HH:mm}", font, Brushes.Black, 60, 80)
            End Using
            Return page
        End Function

        Private Sub ClearImages()
            For Each image In _images
                image.Dispose()
            Next
            _images.Clear()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then ClearImages()
            MyBase.Dispose(disposing)
        End Sub

        Public NotInheritable Class EndXferEventArgs
            Inherits EventArgs

            Public Sub New(image As Image)
                Me.Image = image
            End Sub

            ''' <summary>The page just transferred.</summary>
            Public ReadOnly Property Image As Image
        End Class
    End Class

End Namespace
