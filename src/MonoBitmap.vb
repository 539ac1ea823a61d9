''' <summary>
''' Draws one character into a 24-bit bitmap, measures the box of non-white pixels, and packs that
''' area into a byte buffer as one bit per pixel or as gray levels. Calls must come in order: the
''' constructor allocates the bitmap, DrawText paints the character, GetContentBounds fills MinX,
''' MaxX, MinY, MaxY, Width, Height and HasContent, and then one pack method fills the buffer read
''' through Data and DataLength. The pack methods read those bound fields, so they give wrong sizes
''' if GetContentBounds has not run. Pixels are judged only by their green channel.
''' </summary>
Public Class MonoBitmap

#Region "props & members"
    Private _image As Bitmap = Nothing
    ''' <summary>
    ''' Backing value for Index, which is -1 until it is set.
    ''' </summary>
    Private _charCode As Integer = -1

    ''' <summary>
    ''' Nothing until a pack method runs, and each pack replaces its contents.
    ''' </summary>
    Private _binaryData() As Byte

    ''' <summary>
    ''' Starting values only; GetContentBounds overwrites them with the found edges, or sets them
    ''' all to zero when it finds no non-white pixel.
    ''' </summary>
    Public MinX As UInteger = 255
    Public MaxX As UInteger = 0
    Public MinY As UInteger = 255
    Public MaxY As UInteger = 0
    Public Width As Integer = 0
    Public Height As Integer = 0
    Public ByteOffset As UInteger = 0

    ''' <summary>
    ''' Starts True and is only cleared by GetContentBounds; PackGrayLevels branches on it.
    ''' </summary>
    Public HasContent As Boolean = True

    Public Property Index As Integer
        Get
            Return _charCode
        End Get
        Set(value As Integer)
            _charCode = value
        End Set
    End Property

    Public Property Image As Bitmap
        Get
            Return _image
        End Get
        Set(value As Bitmap)
            _image = value
        End Set
    End Property

    Public ReadOnly Property Data As Byte()
        Get
            Return _binaryData
        End Get
    End Property

    Public ReadOnly Property DataLength As Integer
        Get
            ' Throws until a pack method has allocated the buffer, because the buffer is Nothing
            ' before that.
            Return _binaryData.Length
        End Get
    End Property

#End Region

    Public Sub New(sx As Integer, sy As Integer)
        _image = New Bitmap(sx, sy, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
    End Sub

    Public Sub DrawText(ch As Byte, code As Integer, font As Font, quality As OutputKind, sf As StringFormat)

        Dim g As Graphics = Graphics.FromImage(_image)

        g.Clear(Color.White)

        ' Option1 renders each pixel as pure black or white, which matches the exact G = 0 tests
        ' in the row packers; the other kinds antialias and produce gray edges for PackGrayLevels.
        If quality = OutputKind.Option1 Then
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        Else
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
        End If

        ' Draws the text from HexDumpReport.DecodeByte at the origin, black on the white
        ' background cleared above.
        g.DrawString(HexDumpReport.DecodeByte(ch, code), font, Brushes.Black, New PointF(0, 0), sf)
        g.Dispose()

    End Sub

    ''' <summary>
    ''' find empty space around glyph rectangle
    ''' </summary>
    Public Function GetContentBounds() As Point()

        ' end_found records whether any scan hit a non-white pixel, and first_found stops the
        ' outer loop of the current scan and is reset before the next one.
        Dim first_found As Boolean = False
        Dim end_found As Boolean = False

        Dim leftEdge As Integer = 255
        Dim topEdge As Integer = 255

        Dim rightEdge As Integer = 0
        Dim bottomEdge As Integer = 0

        'searchung top edge
        For iy As Integer = 0 To _image.Height - 1
            For ix As Integer = 0 To _image.Width - 1
                Dim c As System.Drawing.Color
                c = _image.GetPixel(ix, iy)
                ' Any green value below 255 counts, so antialiased gray edges fall inside the box.
                If c.G <> 255 Then
                    first_found = True
                    end_found = True
                    Me.MinY = iy
                    ' topEdge is updated only for rows above 255, while MinY always records the
                    ' hit row.
                    If (Me.MinY >= topEdge) Then
                        Exit For
                    End If
                    topEdge = Me.MinY
                    Exit For
                End If
            Next
            If first_found Then
                Exit For
            End If
        Next

        first_found = False
        '---------------------------------------------------------------------

        'searchung bottom edge
        For iy As Integer = _image.Height - 1 To 0 Step -1
            For ix As Integer = 0 To _image.Width - 1
                Dim c As System.Drawing.Color
                c = _image.GetPixel(ix, iy)
                If c.G <> 255 Then
                    first_found = True
                    end_found = True
                    Me.MaxY = iy
                    If (Me.MaxY <= bottomEdge) Then
                        Exit For
                    End If
                    bottomEdge = Me.MaxY
                    Exit For
                End If
            Next
            If first_found Then
                Exit For
            End If
        Next

        '---------------------------------------------------------------------
        first_found = False

        'searchung left edge
        For ix As Integer = 0 To _image.Width - 1
            For iy As Integer = 0 To _image.Height - 1
                Dim c As System.Drawing.Color
                c = _image.GetPixel(ix, iy)
                If c.G <> 255 Then
                    first_found = True
                    end_found = True
                    Me.MinX = ix
                    If (Me.MinX >= leftEdge) Then
                        Exit For
                    End If
                    leftEdge = Me.MinX
                    Exit For
                End If
            Next
            If first_found Then
                Exit For
            End If
        Next


        first_found = False

        'searchung right edge
        For ix As Integer = _image.Width - 1 To 0 Step -1
            For iy As Integer = 0 To _image.Height - 1
                Dim c As System.Drawing.Color
                c = _image.GetPixel(ix, iy)
                If c.G <> 255 Then
                    first_found = True
                    end_found = True
                    Me.MaxX = ix
                    If (Me.MaxX <= rightEdge) Then
                        Exit For
                    End If
                    rightEdge = Me.MaxX
                    Exit For
                End If
            Next
            If first_found Then
                Exit For
            End If
        Next


        ' Bounds are inclusive, so MinX 3 and MaxX 10 give Width 8.
        If end_found Then
            Me.Width = Me.MaxX - Me.MinX + 1
            Me.Height = Me.MaxY - Me.MinY + 1
        Else
            ' With no content, every bound becomes zero and HasContent becomes False;
            ' PackGrayLevels then packs a single row.
            Me.MinX = 0
            Me.MaxX = 0
            Me.MinY = 0
            Me.MaxY = 0
            Me.Width = 0
            Me.Height = 0
            Me.HasContent = False
        End If

        ' The points come from the local edges, not the fields, so with no content they stay
        ' (255,255) and (0,0).
        Return {New Point(leftEdge, topEdge), New Point(rightEdge, bottomEdge)}

    End Function
    ''' <summary>
    ''' Read glyph image derived from font
    ''' and save its rows into binary graphic,
    ''' least significant bit first
    ''' </summary>
    Public Sub PackRowsMsbFirst(x As Integer, ystart As Integer, xend As Integer, yend As Integer)

        Dim m_data As Byte = 0
        Dim m_nbits As Integer = 0
        Dim m_nbyte As Integer = 0
        ' The row width comes from Width, so GetContentBounds must run first; a Width of 10 gives
        ' 2 bytes and 16 pixels read per row, starting at x.
        Dim nBytes As Integer = GetBytesCount(Me.Width)

        Array.Resize(_binaryData, (yend - ystart + 1) * nBytes)
        For iy As Integer = ystart To yend
            For ix As Integer = x To x + (nBytes * 8) - 1
                ' Pixels past the right edge of the bitmap become 0 bits.
                If ix > _image.Width - 1 Then
                    m_data = m_data >> 1
                Else
                    ' Only exact black sets a bit, so gray antialiased pixels count as off.
                    If _image.GetPixel(ix, iy).G = 0 Then
                        ' Shifting right moves earlier pixels toward bit 0: one dark pixel
                        ' followed by seven light ones gives &H01.
                        m_data = (m_data >> 1) Or &H80
                    Else
                        m_data = m_data >> 1
                    End If
                End If
                m_nbits += 1
                If m_nbits >= 8 Then
                    _binaryData(m_nbyte) = m_data
                    m_nbits = 0
                    m_data = 0
                    m_nbyte += 1
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Read glyph image derived from font
    ''' and save its rows into binary graphic,
    ''' most significant bit first
    ''' </summary>
    Public Sub PackRowsLsbFirst(x As Integer, ystart As Integer, xend As Integer, yend As Integer)

        Dim m_data As Byte = 0
        Dim m_nbits As Integer = 0
        Dim m_nbyte As Integer = 0
        ' The width comes from the arguments, so x 2 and xend 11 give 10 pixels, which is 2 bytes
        ' per row.
        Dim nBytes As Integer = GetBytesCount(xend - x + 1)

        Array.Resize(_binaryData, (yend - ystart + 1) * nBytes)
        For iy As Integer = ystart To yend
            For ix As Integer = x To x + (nBytes * 8) - 1
                If ix > _image.Width - 1 Then
                    m_data = m_data << 1
                Else
                    If _image.GetPixel(ix, iy).G = 0 Then
                        ' Shifting left leaves the first pixel in bit 7: one dark pixel followed
                        ' by seven light ones gives &H80.
                        m_data = (m_data << 1) Or &H1
                    Else
                        m_data = m_data << 1
                    End If
                End If
                m_nbits += 1
                If m_nbits >= 8 Then
                    _binaryData(m_nbyte) = m_data
                    m_nbits = 0
                    m_data = 0
                    m_nbyte += 1
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' read glyph image derived from font,
    ''' convert it to grayscale levels and save
    ''' its rows into a continuous bit stream
    ''' </summary>
    Public Sub PackGrayLevels(encoding As OutputKind, x As Integer, ystart As Integer, xend As Integer, yend As Integer)

        Dim bitsPerPixel As Integer
        Dim mask As Byte
        ' mask keeps the top bitsPerPixel bits of the green value.
        Select Case encoding
            Case OutputKind.Option1
                bitsPerPixel = 1
                mask = &H80
            Case OutputKind.Option2
                bitsPerPixel = 2
                mask = &HC0
            Case OutputKind.Option3
                bitsPerPixel = 3
                mask = &HE0
            Case OutputKind.Option4
                bitsPerPixel = 4
                mask = &HF0
        End Select

        Dim nBytes As Integer

        ' The packed area spans columns x to MaxX and rows MinY to MaxY, with bitsPerPixel bits
        ' for each pixel.
        If Me.HasContent Then
            nBytes = GetBytesCount((Me.MaxX - x + 1) * (Me.MaxY - Me.MinY + 1) * bitsPerPixel)
        Else
            Me.MinY = Me.MaxY
            Me.MinX = x
            ' VB applies * before \, so x 0 and xend 9 give (9\2)*2\3 = 8\3 = 2, which packs 3
            ' blank pixels.
            Me.MaxX = x + ((xend - x) \ 2) * 2 \ 3
            nBytes = GetBytesCount((Me.MaxX - x + 1) * (Me.MaxY - Me.MinY + 1) * bitsPerPixel)
        End If

        ' Bits are only ORed in below, so every pack starts from a zeroed buffer.
        ReDim _binaryData(nBytes - 1)
        For iy As Integer = CInt(Me.MinY) To CInt(Me.MaxY)
            For ix As Integer = x To CInt(Me.MaxX)
                ' Masking keeps the top bits, and Xor inverts them so black becomes the highest
                ' level; with 2 bits, G 0 gives 3, G 128 gives 1 and G 255 gives 0.
                Dim d As Byte = CByte(((_image.GetPixel(ix, iy).G And mask) Xor 255) >> (8 - bitsPerPixel))
                ' Gives the position of the pixel in the stream in row-major order, with each row
                ' MaxX - x + 1 pixels wide.
                Dim bitOffset As Integer = ((iy - Me.MinY) * (Me.MaxX - x + 1) + (ix - x)) * bitsPerPixel
                For px As Integer = bitOffset To bitOffset + bitsPerPixel - 1
                    ' Bit j of d goes to stream bit bitOffset + j, filling each byte from bit 0
                    ' upward; at 3 bits per pixel, offset 6 fills bits 6 and 7 of byte 0 and bit 0
                    ' of byte 1.
                    _binaryData(px >> 3) = _binaryData(px >> 3) Or (GetBit(d, CByte(px - bitOffset)) << (px Mod 8))
                Next

            Next
        Next


    End Sub

    ''' <summary>
    ''' get single bit of a byte at target position
    ''' </summary>
    Private Function GetBit(value As Byte, position As Byte)
        ' And 7 keeps the shift within 0 to 7.
        Return (value >> (position And 7)) And 1
    End Function

    ''' <summary>
    ''' count dark pixels in target column
    ''' </summary>
    Public Function CountDarkPixels(vpos As Integer, yStart As Integer, yEnd As Integer)

        Dim d As Integer = 0
        For iy As Integer = yStart To yEnd
            ' Counts only exact black pixels in column vpos, from yStart to yEnd inclusive.
            If _image.GetPixel(vpos, iy).G = 0 Then
                d += 1
            End If
        Next
        Return d

    End Function

    ''' <summary>
    ''' check how many bytes covers target width in pixels
    ''' </summary>
    Private Function GetBytesCount(pixelWidth As Integer) As Integer
        ' Rounds up to whole bytes, so 13 gives 2 and 16 gives 2.
        If pixelWidth Mod 8 > 0 Then
            Return pixelWidth \ 8 + 1
        End If
        Return pixelWidth \ 8

    End Function

End Class
