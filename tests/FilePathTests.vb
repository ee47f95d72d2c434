''' <summary>
''' Pins down how FilePath splits and builds paths and which names it refuses. A path splits at its
''' last backslash into a directory that keeps that backslash and a name; the suffix follows the
''' name's last dot, so "report.v2.pdf" gives "pdf" and "report.v2". Joining a directory, name and
''' suffix yields one backslash and one dot either way. Parts skip empty pieces, so a UNC path
''' starts with its server. Names without a suffix or holding "/", "\" or "?", and directories
''' holding "?", throw InvalidParameters, and a refused SetFilename leaves the path unchanged.
''' </summary>
Public Class FilePathTests

    Private Shared Sub AssertRefused(action As Action)
        Assert.Equal(ErrorCode.InvalidParameters, Assert.Throws(Of Obvidor.SystemException)(action).ErrorCode())
    End Sub

    <Fact>
    Public Sub APathSplitsAtItsLastBackslash()
        Dim p As New FilePath("C:\docs\2024\report.v2.pdf")
        Assert.Equal("C:\docs\2024\", p.GetDir())
        Assert.Equal("report.v2.pdf", p.GetFilename())
        Assert.Equal("C:\docs\2024\report.v2.pdf", p.GetPath())
        Assert.Equal("C:", p.GetDrive())
        Assert.Equal("", New FilePath("a.txt").GetDir())
        Assert.Equal("a.txt", New FilePath("a.txt").GetPath())
        Assert.Equal("", New FilePath(CStr(Nothing)).GetPath())
        Assert.Equal("C:\docs\a.txt", New FilePath("C:\docs", "a.txt").GetPath())
    End Sub

    <Fact>
    Public Sub TheSuffixIsWhatFollowsTheLastDot()
        Dim p As New FilePath("C:\docs\report.v2.pdf")
        Assert.Equal("pdf", p.GetSuffix())
        Assert.Equal("report.v2", p.GetFilenameWithoutSuffix())
        Assert.Equal("C:\docs\scan.pdf", New FilePath("C:\docs\", "scan", "pdf").GetPath())
        Assert.Equal("C:\docs\scan.pdf", New FilePath("C:\docs", "scan", ".pdf").GetPath())
    End Sub

    <Fact>
    Public Sub PartsAreTheFoldersThenTheName()
        Assert.Equal({"C:", "docs", "2024", "a.txt"}, New FilePath("C:\docs\2024\a.txt").getParts())
        Assert.Equal({"server", "share", "a.txt"}, New FilePath("\\server\share\a.txt").getParts())
        Assert.Equal({"a.txt"}, New FilePath("a.txt").getParts())
    End Sub

    <Fact>
    Public Sub NamesWithoutSuffixOrWithPathCharactersAreRefused()
        Dim p As FilePath
        AssertRefused(Sub() p = New FilePath("readme"))
        AssertRefused(Sub() p = New FilePath("C:\docs\"))
        AssertRefused(Sub() p = New FilePath("C:\docs", "a."))
        AssertRefused(Sub() p = New FilePath("C:\docs", "a/b.txt"))
        AssertRefused(Sub() p = New FilePath("C:\docs", "why?.txt"))
        AssertRefused(Sub() p = New FilePath("C:\do?cs", "a.txt"))
        Dim kept As New FilePath("C:\docs\a.txt")
        AssertRefused(Sub() kept.SetFilename("sub\b.txt"))
        Assert.Equal("C:\docs\a.txt", kept.GetPath())
    End Sub
End Class
