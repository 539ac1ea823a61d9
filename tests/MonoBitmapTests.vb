''' <summary>
''' These tests cover a MonoBitmap glyph cell. A character is drawn into the cell, and
''' GetContentBounds then finds the inked rectangle. The cell's pixels are packed into bytes in
''' three layouts: one bit per pixel in either bit order, or two-bit gray levels. BlankGlyph gives
''' each packing test a white cell, and single pixels are then set on Image directly.
''' </summary>
Public Class MonoBitmapTests

    ' A glyph cell cleared to white the way DrawText clears it, by drawing a space.
    Private Shared Function BlankGlyph(width As Integer, height As Integer) As MonoBitmap
        Dim glyph As New MonoBitmap(width, height)
        glyph.DrawText(32, 1252, New Font(FontFamily.GenericSansSerif, 12), OutputKind.Option1, New StringFormat())
        Return glyph
    End Function

    <Fact>
    Public Sub DrawTextInksACharacterAndABlankOneLeavesNoContent()
        Dim glyph As New MonoBitmap(30, 30)
        glyph.DrawText(Asc("H"), 1252, New Font(FontFamily.GenericSansSerif, 14), OutputKind.Option1, New StringFormat())
        glyph.GetContentBounds()

        Assert.True(glyph.HasContent)
        ' Width and Height come out as the inclusive span of the bounds, so a glyph that touches
        ' one column has width 1.
        Assert.Equal(CInt(glyph.MaxX - glyph.MinX + 1), glyph.Width)
        Assert.Equal(CInt(glyph.MaxY - glyph.MinY + 1), glyph.Height)
        Assert.True(glyph.Width > 2 And glyph.Height > 2)

        glyph.DrawText(32, 1252, New Font(FontFamily.GenericSansSerif, 14), OutputKind.Option1, New StringFormat())
        glyph.GetContentBounds()

        Assert.False(glyph.HasContent)
        ' With no ink, every bound resets to zero and Width and Height become 0, not the one-pixel
        ' span the inclusive formula would give.
        Assert.Equal({0UI, 0UI, 0UI, 0UI}, {glyph.MinX, glyph.MaxX, glyph.MinY, glyph.MaxY})
        Assert.Equal(0, glyph.Width)
        Assert.Equal(0, glyph.Height)
    End Sub

    <Fact>
    Public Sub ContentBoundsAreInclusive()
        Dim glyph = BlankGlyph(12, 10)
        glyph.Image.SetPixel(2, 3, Color.Black)
        glyph.Image.SetPixel(9, 5, Color.Gray)

        Dim corners = glyph.GetContentBounds()

        ' The corners are the top-left and bottom-right inked pixels, and gray counts as ink. This
        ' gives a width of 9-2+1 = 8 and a height of 5-3+1 = 3.
        Assert.Equal({New Point(2, 3), New Point(9, 5)}, corners)
        Assert.Equal({2UI, 9UI, 3UI, 5UI}, {glyph.MinX, glyph.MaxX, glyph.MinY, glyph.MaxY})
        Assert.Equal(8, glyph.Width)
        Assert.Equal(3, glyph.Height)
    End Sub

    <Fact>
    Public Sub PackRowsMsbFirstPutsTheFirstPixelInBitZeroAndPadsRows()
        Dim glyph = BlankGlyph(10, 2)
        glyph.Image.SetPixel(0, 0, Color.Black)
        glyph.Image.SetPixel(9, 0, Color.Black)
        glyph.Image.SetPixel(1, 1, Color.Black)
        glyph.Width = 10

        ' A 10-pixel row needs two bytes. Pixel 0 sets 0x01 and pixel 9 sets bit 1 of the second
        ' byte (0x02). Row 1 starts on a fresh byte, where pixel 1 gives 0x02.
        glyph.PackRowsMsbFirst(0, 0, 9, 1)

        Assert.Equal(New Byte() {&H1, &H2, &H2, &H0}, glyph.Data)
    End Sub

    <Fact>
    Public Sub PackRowsLsbFirstPutsTheFirstPixelInBitSeven()
        Dim glyph = BlankGlyph(10, 2)
        glyph.Image.SetPixel(0, 0, Color.Black)
        glyph.Image.SetPixel(9, 0, Color.Black)
        glyph.Image.SetPixel(1, 1, Color.Black)

        ' This uses the opposite bit order. Pixel 0 gives 0x80, pixel 9 gives bit 6 of the second
        ' byte (0x40), and row 1 pixel 1 also gives 0x40.
        glyph.PackRowsLsbFirst(0, 0, 9, 1)

        Assert.Equal(New Byte() {&H80, &H40, &H40, &H0}, glyph.Data)
    End Sub

    <Fact>
    Public Sub PackGrayLevelsPacksTwoBitLevelsBackToBack()
        Dim glyph = BlankGlyph(3, 2)
        Using g = Graphics.FromImage(glyph.Image)
            g.Clear(Color.Black)
        End Using
        ' By the expected bytes, black packs as level 3, this mid gray as level 1, and white as
        ' level 0.
        glyph.Image.SetPixel(1, 0, Color.FromArgb(128, 128, 128))
        glyph.Image.SetPixel(1, 1, Color.White)
        glyph.GetContentBounds()

        glyph.PackGrayLevels(OutputKind.Option2, 0, 0, 2, 1)

        ' Levels 3,1,3 then 3,0,3 at two bits each, low bits first: the second row starts in
        ' bits 6-7 of the first byte.
        Assert.Equal(New Byte() {&HF7, &HC}, glyph.Data)

        ' Packed from a column left of the ink, each row takes the three columns packed: levels
        ' 0,3,3 on both rows.
        Dim shifted = BlankGlyph(3, 2)
        For Each p In {New Point(1, 0), New Point(2, 0), New Point(1, 1), New Point(2, 1)}
            shifted.Image.SetPixel(p.X, p.Y, Color.Black)
        Next
        shifted.GetContentBounds()

        shifted.PackGrayLevels(OutputKind.Option2, 0, 0, 2, 1)

        ' Byte 0 holds levels 0,3,3 then row 1's first 0: 0x0C+0x30 = 0x3C. Byte 1 holds 3,3:
        ' 0x03+0x0C = 0x0F.
        Assert.Equal(New Byte() {&H3C, &HF}, shifted.Data)

        ' Packing again after a pixel is erased drops it: levels 0,3,3 then 0,3,0.
        shifted.Image.SetPixel(2, 1, Color.White)
        shifted.GetContentBounds()

        shifted.PackGrayLevels(OutputKind.Option2, 0, 0, 2, 1)

        ' Only the last level changes to 0, so byte 1 keeps just its low pair, 0x03.
        Assert.Equal(New Byte() {&H3C, &H3}, shifted.Data)
    End Sub

End Class
