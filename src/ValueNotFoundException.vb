''' <summary>
''' Exception that only passes a caller-supplied message to Exception.
''' </summary>
Public Class ValueNotFoundException
    Inherits Exception

    Public Sub New(message As String)
        MyBase.New(message)
    End Sub

End Class
