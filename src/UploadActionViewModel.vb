Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Windows
Imports System.Windows.Media.Imaging

''' <summary>
''' Lets the user choose between updating one of the existing files that were found or uploading the
''' new file separately.
''' </summary>
Public Class UploadActionViewModel
    Implements INotifyPropertyChanged

    Public Property NewVersion As File
    Public Property FoundVersions As List(Of FileViewModel) = New List(Of FileViewModel)
    Public Property Selected As FileViewModel


    Private _update = True
    ''' <summary>
    ''' Update and Upload are always opposite: setting Upload to True makes Update False, and the
    ''' reverse.
    ''' </summary>
    Public Property Update As Boolean
        Get
            Return _update
        End Get
        Set(value As Boolean)
            _update = value
            _upload = Not _update
            NotifyPropertyChanged()
        End Set
    End Property

    Private _upload = False
    Public Property Upload As Boolean
        Get
            Return _upload
        End Get
        Set(value As Boolean)
            _upload = value
            _update = Not _upload
            NotifyPropertyChanged()
        End Set
    End Property

    Public Sub New(ByRef newVersion As File, ByRef found As List(Of File))
        Me.NewVersion = newVersion
        For Each f In found
            Me.FoundVersions.Add(New FileViewModel(f))
        Next
        ' Preselects the first match, so found must not be empty or First throws.
        Me.Selected = Me.FoundVersions.First
    End Sub

    Public ReadOnly Property NewVersionImage As BitmapImage
        Get
            ' The icon is looked up by the file's suffix used as a resource key.
            Return GetImage(NewVersion.ClientFilePath.GetSuffix())
        End Get
    End Property

    Public ReadOnly Property NewVersionName As String
        Get
            ' Displays the display name, a dot, and the suffix taken from the client path.
            Return NewVersion.DisplayName & "." & NewVersion.ClientFilePath.GetSuffix()
        End Get
    End Property

    Private Function GetImage(ByRef suffix As String) As BitmapImage
        ' TryFindResource returns Nothing for a missing key, so unknown suffixes fall back to the
        ' generic document image.
        Dim res = Application.Current.TryFindResource(suffix)
        If res IsNot Nothing Then
            Return res
        End If
        Return Application.Current.FindResource("ImageDocument")
    End Function

    '
    'notify about changed properties
    '
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Protected Sub NotifyPropertyChanged(<CallerMemberName> Optional propertyName As String = Nothing)
        'try to call event handler
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub
End Class
