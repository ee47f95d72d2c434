''' <summary>
''' Unit tests of Obvidor.Version ordering, equality and text form, and of FileSize conversion,
''' printing, clamping and comparison.
''' </summary>
Public Class VersionAndSizeTests

    <Fact>
    Public Sub VersionsCompareFieldByFieldFromMajorDown()
        Dim older As New Obvidor.Version("2.1.9.9")
        Dim newer As New Obvidor.Version("2.2")
        Assert.True(newer > older)
        Assert.True(older < newer)
        Assert.False(older > newer)
        Assert.True(New Obvidor.Version("2.2.0.0") = newer)
        Assert.True(New Obvidor.Version("2.2.0.1") <> newer)
        Assert.Equal("2.2.0.0", newer.ToString())
        Assert.Equal(New Obvidor.Version(New System.Version(1, 6, 5, 0)), New Obvidor.Version("1.6.5"))
    End Sub

    <Fact>
    Public Sub FileSizeConvertsAndPrintsItsLargestUnit()
        Dim size As New FileSize(1.5D, FileSize.Format.KB)
        ' 1.5 KB times 1024 gives 1536 bytes.
        Assert.Equal(1536D, size.ToByte())
        Assert.Equal(1.5D, size.ToKB())
        ' 1.5 is expected to print rounded to a whole "2 KB".
        Assert.Equal("2 KB", size.ToString())
        Assert.Equal("1024 B", New FileSize(1024, FileSize.Format.B).ToString())
        ' A negative size is expected to convert to zero bytes.
        Assert.Equal(0D, New FileSize(-3, FileSize.Format.MB).ToByte())
        Assert.True(New FileSize(1, FileSize.Format.GB) > New FileSize(1023, FileSize.Format.MB))
    End Sub
End Class
