''' <summary>
''' A file as the lists and trees show it, with the outcome of its upload in an open dialog.
''' </summary>
Public Class FileViewModel
    Implements INotifyPropertyChanged

    Public Enum ProcessingState
        None
        Success
        Failure
    End Enum

    Private _state As ProcessingState = ProcessingState.None
    Private _toolTip As String

    Public Sub New(file As File)
        Me.File = file
    End Sub

    Public ReadOnly Property File As File

    Public ReadOnly Property DisplayName As String
        Get
            Return File.DisplayName
        End Get
    End Property

    Public Property State As ProcessingState
        Get
            Return _state
        End Get
        Set(value As ProcessingState)
            _state = value
            NotifyPropertyChanged()
            NotifyPropertyChanged(NameOf(Image))
        End Set
    End Property

    Public Property ToolTip As String
        Get
            Return _toolTip
        End Get
        Set(value As String)
            _toolTip = value
            NotifyPropertyChanged()
        End Set
    End Property

    Public ReadOnly Property Image As Object
        Get
            Select Case State
                Case ProcessingState.Success
                    Return Application.Current.FindResource("ImageOKWithPadding")
                Case ProcessingState.Failure
                    Return Application.Current.FindResource("ImageErrorWithPadding")
                Case Else
                    Return ImageOf(File.ClientFilePath.GetSuffix())
            End Select
        End Get
    End Property

    ''' <summary>
    ''' The application resource named after the suffix in lower case ("pdf"), else ImageDocument.
    ''' </summary>
    Public Shared Function ImageOf(suffix As String) As Object
        Return If(Application.Current.TryFindResource(suffix.ToLower()), Application.Current.FindResource("ImageDocument"))
    End Function

    ''' <summary>
    ''' FileSearchResultDialog shows a found version by this text.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return File.DisplayName & ", version " & File.FileVersion
    End Function

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Private Sub NotifyPropertyChanged(<CallerMemberName> Optional propertyName As String = Nothing)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub
End Class
