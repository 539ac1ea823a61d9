' Draws one character into a 32x32 bitmap with a transparent background, and converts a bitmap to
' 1-bit indexed form. The conversion reads each source pixel, picks the closest palette entry by
' the largest per-channel difference, and packs that index into the locked pixel memory.
' WritePixel writes through Scan0, so it must run between LockBits and UnlockBits.
Imports System.Drawing.Imaging

Module GlyphBitmapTools

    Public Function CreateGlyphBitmap(ByVal glyphFont As Font, ByVal charCode As Byte, ByVal foreColor As Color) As Bitmap
        Dim glyph As New Bitmap(32, 32)
        Dim canvas As Graphics = Graphics.FromImage(glyph)

        Dim brush As New SolidBrush(foreColor)
        ' The text starts at 6,6, so the corner pixel read below is assumed to be outside the
        ' glyph.
        canvas.DrawString(Chr(charCode), glyphFont, brush, 6, 6)
        brush.Dispose()
        canvas.Dispose()
        ' Whatever color is at the corner becomes transparent everywhere, including any glyph
        ' pixels of that same color.
        Dim backgroundColor As Color = glyph.GetPixel(0, 0)
        glyph.MakeTransparent(backgroundColor)
        Return glyph
    End Function

    Public Function ConvertToIndexedOneBit(ByVal source As Bitmap) As Bitmap
        Dim bitmapData As Drawing.Imaging.BitmapData
        Dim result As Bitmap = New Bitmap(source.Width, source.Height, Drawing.Imaging.PixelFormat.Format1bppIndexed)
        With result
            ' ReadWrite is needed because WritePixel reads each byte before merging one pixel's
            ' bit into it.
            bitmapData = .LockBits(New Rectangle(0, 0, source.Width, source.Height), ImageLockMode.ReadWrite, result.PixelFormat)

            Dim x As Integer
            Dim pixelColor As Color
            Dim paletteIndex As Byte
            Dim y As Integer
            For x = 0 To source.Width - 1
                For y = 0 To source.Height - 1

                    pixelColor = source.GetPixel(x, y)

                    paletteIndex = FindNearestPaletteIndex(result.Palette, pixelColor)


                    WritePixel(x, y, paletteIndex, bitmapData, 1)
                Next
            Next

            result.UnlockBits(bitmapData)

            Return result
        End With
    End Function

    Private Function FindNearestPaletteIndex(ByVal palette As ColorPalette, ByVal targetColor As Color) As Byte

        ' The comparison is strict, so on a tie the earlier index wins. An entry at distance 255
        ' never replaces the initial index 0.
        Dim smallestDistance As Byte = 255
        Dim nearestIndex As Byte = 0
        Dim distance As Byte

        For index As Integer = 0 To palette.Entries.Length - 1

            distance = ColorDistance(targetColor, _
                                                            palette.Entries(index))

            If smallestDistance > distance Then
                smallestDistance = distance
                nearestIndex = index
            End If
        Next

        Return nearestIndex
    End Function

    Private Function ColorDistance(ByVal first As Color, ByVal second As Color) As Byte
        Dim blueDistance As Byte = Convert.ToByte(Math.Abs(CInt(first.B) - CInt(second.B)))
        Dim greenDistance As Byte = Convert.ToByte(Math.Abs(CInt(first.G) - CInt(second.G)))
        Dim redDistance As Byte = Convert.ToByte(Math.Abs(CInt(first.R) - CInt(second.R)))

        ' The distance is the largest channel difference and ignores alpha. For example,
        ' (200,10,10) against black gives 200.
        Return Math.Max(redDistance, _
                        Math.Max(blueDistance, greenDistance))



    End Function


    Private Sub WritePixel(ByVal x As Integer, ByVal y As Integer, ByVal value As Byte, ByVal data As BitmapData, ByVal bitsPerPixel As Integer)

        Dim bytesPerPixel As Double = bitsPerPixel / 8

        ' This is the byte that holds pixel x. At 1 bpp, x=13 gives floor(13*0.125)=1, so byte 1
        ' of row y.
        Dim address As IntPtr = New System.IntPtr(data.Scan0.ToInt64 + (y * data.Stride) + CLng(Math.Floor(x * bytesPerPixel)))
        Dim pixelBytes() As Byte = New Byte(0) {value}
        If bitsPerPixel < 8 Then
            ' The first pixel goes in the high bit. With x=13 at 1 bpp, shift=8-1-5=2 and mask=4,
            ' so the other seven pixels in the byte are kept.
            Dim shift As Integer = 8 - bitsPerPixel - (x * bitsPerPixel) Mod 8
            Dim mask As Integer = ((1 << bitsPerPixel) - 1) << shift
            pixelBytes(0) = CByte((Runtime.InteropServices.Marshal.ReadByte(address) And Not mask) Or ((CInt(value) << shift) And mask))
        End If
        Runtime.InteropServices.Marshal.Copy(pixelBytes, 0, address, pixelBytes.Length)

    End Sub

End Module
