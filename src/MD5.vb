''' <summary>
''' Hashes of file contents, to tell a changed or renamed file. Inside Obvidor this name hides
''' System.Security.Cryptography.MD5.
''' </summary>
Public Class MD5

    Public Shared Function GetHash(path As FilePath) As String
        ' Watched files may still be open elsewhere, so others may read and write meanwhile.
        Using stream As New System.IO.FileStream(path.GetPath(), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite Or IO.FileShare.Delete)
            Using hasher = System.Security.Cryptography.MD5.Create()
                Return BitConverter.ToString(hasher.ComputeHash(stream)).Replace("-", "")
            End Using
        End Using
    End Function

    Public Shared Function CheckHash(storedHash As String, hash As String) As Boolean
        Return storedHash = hash
    End Function
End Class
