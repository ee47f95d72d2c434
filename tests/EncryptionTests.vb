''' <summary>
''' Round-trips a text with a non-ASCII letter, a space and a backslash through both IEncryption
''' kinds: the cipher must differ from it and decrypt back unchanged.
''' </summary>
Public Class EncryptionTests

    <Theory>
    <InlineData(GetType(ProtectedDataEncryption))>
    <InlineData(GetType(RijndaelManagedEncryption))>
    Public Sub TextComesBackFromItsCipher(kind As Type)
        Dim encryption As IEncryption = Activator.CreateInstance(kind)
        Dim cipher As String = encryption.encryptString("Ä user\path 1")
        Assert.NotEqual("Ä user\path 1", cipher)
        Assert.Equal("Ä user\path 1", encryption.decryptString(cipher))
    End Sub
End Class
