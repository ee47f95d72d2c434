Imports System.Security.Cryptography

''' <summary>
''' A fresh key for one download: 32 characters of digits, letters and special characters.
''' </summary>
Public Class RandomKey
    Private Const CHARS As String = "0123456789abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ!#$%&()*+-.:;<=>?@[]^_{|}~"
    Private Const LENGTH As Integer = 32

    Public Shared Function gen() As String
        Dim bytes(LENGTH - 1) As Byte
        Using rng As New RNGCryptoServiceProvider()
            rng.GetBytes(bytes)
        End Using
        Return New String(bytes.Select(Function(b) CHARS(b Mod CHARS.Length)).ToArray())
    End Function
End Class
