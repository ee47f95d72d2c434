Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encrypts the download URL's parameters for the server's download handler: TripleDES with key
''' and IV taken from the SHA-256 of the key text, Base64, escaped for a query string.
''' </summary>
Public Class Encryption64

    Public Function Encrypt(text As String, key As String) As String
        Dim hash As Byte() = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(key))
        Using des As TripleDES = TripleDES.Create()
            des.Key = hash.Take(24).ToArray()
            des.IV = hash.Skip(24).ToArray()
            Dim plain As Byte() = Encoding.UTF8.GetBytes(text)
            Dim cipher As Byte() = des.CreateEncryptor().TransformFinalBlock(plain, 0, plain.Length)
            Return Uri.EscapeDataString(Convert.ToBase64String(cipher))
        End Using
    End Function
End Class
