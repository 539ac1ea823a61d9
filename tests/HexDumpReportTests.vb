''' <summary>
''' These tests check four HexDumpReport helpers. The same byte 0xC0 decodes to different characters
''' under code pages 1252 and 1251. A bit count is rounded up to whole bytes, so 9 bits need 2
''' bytes. A value is appended to a prefix as two uppercase hex digits. A crop copies its rectangle
''' one to one, so source pixel (3,4) lands at (1,1) in a crop that starts at (2,3).
''' </summary>
Public Class HexDumpReportTests

    <Fact>
    Public Sub DecodeByteReadsTheByteInTheGivenCodePage()
        Assert.Equal("À", HexDumpReport.DecodeByte(&HC0, 1252))
        Assert.Equal(ChrW(&H410), HexDumpReport.DecodeByte(&HC0, 1251))
    End Sub

    <Fact>
    Public Sub BitsToBytesRoundsUp()
        Assert.Equal(2, HexDumpReport.BitsToBytes(9))
        Assert.Equal(2, HexDumpReport.BitsToBytes(16))
    End Sub

    <Fact>
    Public Sub AppendHexByteAppendsTwoUppercaseDigits()
        Assert.Equal("0x0A", HexDumpReport.AppendHexByte("0x", 10))
        Assert.Equal("FF", HexDumpReport.AppendHexByte("", 255))
    End Sub

    <Fact>
    Public Sub CropImageCopiesTheRegionOneToOne()
        Dim source As New Bitmap(10, 10)
        Using g = Graphics.FromImage(source)
            g.Clear(Color.White)
        End Using
        source.SetPixel(3, 4, Color.Black)

        Dim crop = HexDumpReport.CropImage(source, New Rectangle(2, 3, 4, 4))

        Assert.Equal(New Size(4, 4), crop.Size)
        Assert.Equal(Color.Black.ToArgb(), crop.GetPixel(1, 1).ToArgb())
        Assert.Equal(Color.White.ToArgb(), crop.GetPixel(0, 0).ToArgb())
    End Sub

End Class
