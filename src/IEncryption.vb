''' <summary>
''' Two string-to-string operations, one taking clear text and one taking cipher text.
''' </summary>
Public Interface IEncryption
    Function decryptString(ByVal cipherText As String) As String
    Function encryptString(ByVal clearText As String) As String
End Interface
