Imports System.IO
Imports System.Text
Imports System.Security.Cryptography


''' <summary>
''' Advanced Encryption Standard (AES) Encryption Method  
''' Symmetric key encryption method. Uses a single key for both encryption and decryption
''' Slightly modified implementaion adapted from Java and C# references
''' </summary>
Public Class RijndaelManagedEncryption
    Implements IEncryption

    Public Const EncryptionKey As String = "<ENCRYPTION_KEY>" 'Change the key!!!!!
    ''' <summary>
    ''' Decrypts the specified string using the Rijndael algorithm.
    ''' </summary>
    ''' <param name="sP_String">The string to decrypt.</param>
    ''' <returns>The decrypted string.</returns>
    ''' <remarks>Returns an empty string upon error.</remarks>
    Public Function decryptString(ByVal sP_String As String) As String Implements IEncryption.decryptString
        Dim sL_DecryptedText As String = ""

        If sP_String.Trim() = "" Then
            Return ""
        End If

        Try
            Dim oL_Rijndael As New RijndaelManaged
            Dim sL_Key As Integer = 16
            '// Generate a Key based on a Key Phrase
            Dim oL_MD5 As New MD5CryptoServiceProvider()
            Dim arrL_Key As Byte() = oL_MD5.ComputeHash(Encoding.UTF8.GetBytes(EncryptionKey))
            oL_MD5.Clear()
            Dim arrL_Source As Byte() = Convert.FromBase64String(sP_String)
            Dim oL_MemoryStream As New MemoryStream(arrL_Source)
            '// We need the first 16 bytes for the Initialization Vector (IV)
            Dim arrL_IV(15) As Byte
            oL_MemoryStream.Read(arrL_IV, 0, sL_Key)
            oL_Rijndael.IV = arrL_IV '// The first 16 bytes contain our IV
            oL_Rijndael.Key = arrL_Key
            Dim oL_CryptoStream As New CryptoStream(oL_MemoryStream, oL_Rijndael.CreateDecryptor(), CryptoStreamMode.Read)
            '// Maximum size
            Dim arrL_ByteTemp As Byte() = New Byte(CInt(oL_MemoryStream.Length - sL_Key)) {}
            '// Finally our fianl count
            Dim iL_Count As Integer = oL_CryptoStream.Read(arrL_ByteTemp, 0, arrL_ByteTemp.Length)
            '// The actual string ...
            sL_DecryptedText = System.Text.Encoding.UTF8.GetString(arrL_ByteTemp, 0, iL_Count)

            oL_CryptoStream.Close()
            '// free resources
            oL_Rijndael.Clear()
            '// Done
            Return sL_DecryptedText
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Encrypts the specified string using the Rijndael algorithm.
    ''' </summary>
    ''' <param name="sP_String">The string to encrypt.</param>
    ''' <returns>The encrypted string.</returns>
    ''' <remarks>Returns an empty string upon error.</remarks>
    Public Function encryptString(ByVal sP_String As String) As String Implements IEncryption.encryptString
        Dim sL_EncryptedText As String = ""

        If String.IsNullOrEmpty(sP_String) Then
            Return ""
        End If

        Try
            Dim oL_Rijndael As New RijndaelManaged
            '// Generate an Encryption Key based on Key Phrase
            Dim oL_MD5 As New MD5CryptoServiceProvider()
            Dim arrL_Key As Byte() = oL_MD5.ComputeHash(Encoding.UTF8.GetBytes(EncryptionKey))
            oL_MD5.Clear()
            oL_Rijndael.Key = arrL_Key
            oL_Rijndael.GenerateIV()
            '// We will use the IV of the Algorithm to start with
            Dim arrL_IV() As Byte = oL_Rijndael.IV()
            '// We will add the IV to the beginning of our encrypted string so that
            '// it can be used later for decryption
            Dim oL_FileStream As New MemoryStream
            '// Write the IV to the begining of the file
            oL_FileStream.Write(arrL_IV, 0, arrL_IV.Length)
            Dim oL_CryptoStream As New CryptoStream(oL_FileStream, oL_Rijndael.CreateEncryptor(), CryptoStreamMode.Write)
            Dim arrL_Message As Byte() = System.Text.Encoding.UTF8.GetBytes(sP_String)
            oL_CryptoStream.Write(arrL_Message, 0, arrL_Message.Length)
            oL_CryptoStream.FlushFinalBlock()
            sL_EncryptedText = Convert.ToBase64String(oL_FileStream.ToArray())
            oL_CryptoStream.Close()
            '// free resources
            oL_Rijndael.Clear()
            '// Done
            Return sL_EncryptedText
        Catch
            Return ""
        End Try
    End Function

End Class
