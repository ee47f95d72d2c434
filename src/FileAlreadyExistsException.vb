''' <summary>
''' A download of a file whose copy is already recorded locally.
''' </summary>
Public Class FileAlreadyExistsException
    Inherits Exception

    Public Property newFile As File
    Public Property oldFile As File

    Public Sub New(newFile As File, oldFile As File)
        Me.newFile = newFile
        Me.oldFile = oldFile
    End Sub
End Class
