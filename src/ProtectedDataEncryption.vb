Imports System.Security.Cryptography


''' <summary>
''' Encryption with windows encryption
''' </summary>
''' <remarks></remarks>
Public Class ProtectedDataEncryption
    Implements IEncryption

    ' The Entropy should be stored at another location, for additional security
    Private Shared _aditionalEntropy() As Byte = {0, 0, 0, 0, 0}

    Public Function decryptString(ByVal cipherText As String) As String Implements IEncryption.decryptString
        Try
            ' First, convert from Base64 to byte array
            Dim base64Bytes() As Byte = Convert.FromBase64String(cipherText)

            ' Second, unprotect the returned data.
            Dim unprotectedBytes() As Byte = ProtectedData.Unprotect(base64Bytes, _aditionalEntropy, DataProtectionScope.CurrentUser)

            ' Third, convert to string
            Return System.Text.Encoding.UTF8.GetString(unprotectedBytes)
        Catch e As CryptographicException
            ' If something goes wrong - return null
            Return Nothing
        End Try
    End Function

    Public Function encryptString(ByVal clearText As String) As String Implements IEncryption.encryptString
        Try
            ' First, convert to byte array
            Dim toEncryptBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(clearText)

            ' Second, protect this data
            Dim protectedBytes() As Byte = ProtectedData.Protect(toEncryptBytes, _aditionalEntropy, DataProtectionScope.CurrentUser)


            ' Third, convert to Base64
            Return Convert.ToBase64String(protectedBytes)
        Catch e As CryptographicException
            ' If something goes wrong - return null
            Return Nothing
        End Try
    End Function
End Class
