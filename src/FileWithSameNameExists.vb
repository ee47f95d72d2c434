''' <summary>
''' Exception with no message or data; its type alone signals the condition.
''' </summary>
Public Class FileWithSameNameExists
    Inherits Exception

    Public Sub New()
        MyBase.New()
    End Sub

End Class
