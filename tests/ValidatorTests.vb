''' <summary>
''' Checks that the validators refuse bad input by throwing the application's SystemException, whose
''' ErrorCode the helper CodeOf returns. For users, an ftp domain gives InvalidDomain, and once the
''' password is also empty the login, ID and remove checks give InvalidParameters. For files, a
''' fresh temp path gives FileNotFound while missing, the written file passes, the same file marked
''' Edited fails with InvalidParameters, and validateID without a file ID gives FileNotFound; the
''' temp file is deleted at the end.
''' </summary>
Public Class ValidatorTests

    Private Shared Function CodeOf(action As Action) As ErrorCode
        Return Assert.Throws(Of Obvidor.SystemException)(action).ErrorCode()
    End Function

    <Fact>
    Public Sub UserValidatorRefusesIncompleteUsers()
        Dim validator As New UserValidator()
        Dim user As New User With {.UserName = "anna", .Password = "secret", .Domain = New Uri("ftp://localhost/")}
        Assert.Equal(ErrorCode.InvalidDomain, CodeOf(Sub() validator.validateForLogin(user)))
        user.Password = ""
        Assert.Equal(ErrorCode.InvalidParameters, CodeOf(Sub() validator.validateForLogin(user)))
        Assert.Equal(ErrorCode.InvalidParameters, CodeOf(Sub() validator.validateID(user)))
        Assert.Equal(ErrorCode.InvalidParameters, CodeOf(Sub() validator.validateForRemove(user)))
    End Sub

    <Fact>
    Public Sub FileValidatorRefusesMissingAndNotCleanFiles()
        Dim validator As New FileValidator()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "validator-" & Guid.NewGuid().ToString() & ".txt")
        Dim file As New File With {.ClientFilePath = New FilePath(IO.Path.GetDirectoryName(path), IO.Path.GetFileName(path))}
        Assert.Equal(ErrorCode.FileNotFound, CodeOf(Sub() validator.validateForAdd(file)))
        System.IO.File.WriteAllText(path, "x")
        validator.validateForAdd(file)
        file.FileState = File.RemoteFileState.Edited
        Assert.Equal(ErrorCode.InvalidParameters, CodeOf(Sub() validator.validateForAdd(file)))
        Assert.Equal(ErrorCode.FileNotFound, CodeOf(Sub() validator.validateID(file)))
        System.IO.File.Delete(path)
    End Sub
End Class
