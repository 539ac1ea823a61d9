' Turns a list of glyph bitmaps (MonoBitmap) into a byte dump of a font table, written as
' formatted text, with helpers for code-page conversion, hex formatting, bit-to-byte rounding and
' bitmap copying. Each of the three dump builders follows the same path. It picks the byte prefix,
' wrapper text and line labels from StringTable according to textFormat. It writes a fixed header,
' then one entry per character code from fromChar to toChar, then each glyph's Data in list order.
' Callers must pass symbols sorted by ascending Index, because every code lookup resumes where the
' previous match was found. BuildDumpText also copies the same bytes into a caller-visible array.
Imports System.Text
Imports System.Text.RegularExpressions

Module HexDumpReport

    ''' <summary>
    ''' Chuyển một mã ký tự sang một byte sang dạng ký tự Unicode.
    ''' </summary>
    ''' <param name="byteCode">Một mã ký tự.</param>
    Public Function DecodeByte(byteCode As Byte, charSet As Integer) As String
        ' GetEncoding throws for a code page number the runtime does not provide. The single byte
        ' is converted to UTF-8 bytes and read back as a string, so a byte the source code page
        ' cannot map comes out as whatever that encoding's fallback produces.
        Dim cp = System.Text.Encoding.GetEncoding(charSet)
        Return Encoding.UTF8.GetString(Encoding.Convert(cp, Encoding.UTF8, New Byte() {byteCode}))

    End Function


    ''' <summary>
    ''' Chuyển một chuỗi ký tự Unicode sang một mảng ký tự với bộ mã đích.
    ''' </summary>
    ''' <param name="strText">Một chuỗi ký tự Unicode.</param>
    ''' <param name="charSet">Mã đích.</param>
    Public Function EncodeString(strText As String, charSet As Integer) As Byte()
        ' GetEncoding throws for a code page number the runtime does not provide, as it does in
        ' DecodeByte.
        Dim cp = System.Text.Encoding.GetEncoding(charSet)
        ' The text is first turned into UTF-8 bytes and then re-encoded into the target code page.
        ' Characters the target cannot represent are handled by its fallback, so the result length
        ' need not equal strText.Length.
        Dim result() As Byte = Encoding.Convert(Encoding.UTF8, cp, Encoding.UTF8.GetBytes(strText))

        Return result
    End Function

    ''' <summary>
    ''' Returns builder followed by b as exactly two upper-case hex digits. For example, builder ""
    ''' with b = 10 gives "0A", and b = 255 gives "FF".
    ''' </summary>
    Public Function AppendHexByte(builder As String, b As Byte) As String
        Return builder & Convert.ToString(b, 16).PadLeft(2, "0"c).ToUpper
    End Function

    ''' <summary>
    ''' Rounds a bit count up to whole bytes. 10 bits gives 10 \ 8 = 1, plus 1 for the remainder of
    ''' 2, so 2. 16 bits gives 2 and 0 gives 0. BuildDumpReport uses this for the bytes in one glyph
    ''' row.
    ''' </summary>
    Public Function BitsToBytes(numberOfBit As Integer) As Integer
        If numberOfBit Mod 8 > 0 Then
            Return numberOfBit \ 8 + 1
        End If
        Return numberOfBit \ 8
    End Function

    ''' <summary>
    ''' Copies the srcRect area of img into the destRect area of destImage, scaling when the two
    ''' sizes differ. The Graphics object is disposed by Using, and destImage is drawn on in place,
    ''' never replaced.
    ''' </summary>
    Public Sub DrawRegion(img As Bitmap, srcRect As Rectangle, ByRef destImage As Bitmap, destRect As Rectangle)
        Using g = Graphics.FromImage(destImage)
            g.DrawImage(img, destRect, srcRect, GraphicsUnit.Pixel)
        End Using

    End Sub

    ''' <summary>
    ''' Emits 8 header bytes: two zeros, fromChar, toChar and the glyph height, each as two bytes.
    ''' Then 4 bytes per code, then every symbol's Data. A table must therefore hold 8 + 4 × (toChar
    ''' − fromChar + 1) + total Data length. For example, codes 32 to 126 (95 codes) with 1000 data
    ''' bytes need 8 + 380 + 1000 = 1388 bytes.
    ''' </summary>
    Public Function BuildDumpText(ByRef table() As Byte, textFormat As String, f As Font, symbols As List(Of MonoBitmap), fromChar As UInt16,
                                      toChar As UInt16, fileSize As Integer, minX As UInt16,
                                      minY As UInt16, maxX As UInt16, maxY As UInt16) As String
        Dim tab As String = New String(" "c, 4)
        Dim i, j As Integer
        Dim prefix As String = ""
        Dim datPrefix As String = ""
        Dim datSuffix As String = ""
        Dim find As Boolean = False
        Dim builder As New StringBuilder("")
        Dim indexSymbol As String = ""
        Dim dataSymbol As String = ""
        Dim pointer As Integer = 0

        ' The header text passes the font name and style through the same string-table
        ' Regex.Replace pattern. It then adds width maxX − minX + 1 and height maxY − minY + 1, so
        ' minX 0 and maxX 7 give "8". The result is embedded in datPrefix.
        Dim header As String = String.Format(StringTable.ReadString(1865),
                                             Regex.Replace(f.Name, StringTable.ReadString(1896), StringTable.ReadString(1901)),
                                             Regex.Replace(f.Style.ToString, StringTable.ReadString(1896), StringTable.ReadString(1901)),
                                             (CUShort(maxX - minX) + 1).ToString, (CUShort(maxY - minY) + 1).ToString)

        ' A Nothing table is created with fileSize bytes and returned through ByRef, while a
        ' supplied table keeps its own size. Either way it must hold the 8 header bytes, 4 bytes
        ' per code from fromChar to toChar and every glyph's Data, or the writes below throw
        ' IndexOutOfRangeException.
        If table Is Nothing Then Array.Resize(table, fileSize)

        ' Only three textFormat values are recognised. Any other value leaves the prefix, the
        ' wrappers and both labels empty, so the bytes come out as bare hex digits with no
        ' surrounding text.
        Select Case textFormat
            Case StringTable.ReadString(1904)
                prefix = StringTable.ReadString(3730)
                datPrefix = String.Format(StringTable.ReadString(3735), header)
                datSuffix = StringTable.ReadString(3796)
                indexSymbol = StringTable.ReadString(3801)
                dataSymbol = StringTable.ReadString(3826)
            Case StringTable.ReadString(1909)
                prefix = StringTable.ReadString(3869)
                datPrefix = String.Format(StringTable.ReadString(3872), header, fileSize)
                datSuffix = StringTable.ReadString(3925)
                indexSymbol = StringTable.ReadString(3928)
                dataSymbol = StringTable.ReadString(3951)
            Case StringTable.ReadString(1914)
                prefix = StringTable.ReadString(3869)
                datPrefix = String.Format(StringTable.ReadString(3992), header, fileSize)
                datSuffix = StringTable.ReadString(4061)
                indexSymbol = StringTable.ReadString(3801)
                dataSymbol = StringTable.ReadString(3826)
        End Select


        Dim bytes As Byte()

        'WRITE HEADER
        builder.Append(datPrefix & StringTable.ReadString(4066))
        ' The first two header bytes are fixed zeros, written on separate text lines.
        builder.AppendLine(tab & AppendHexByte(prefix, 0) & StringTable.ReadString(4071))
        If table IsNot Nothing Then
            table(0) = 0
        End If

        builder.AppendLine(tab & AppendHexByte(prefix, 0) & StringTable.ReadString(4071))
        If table IsNot Nothing Then
            table(1) = 0
        End If


        ' BitConverter uses the machine byte order. On a little-endian machine, fromChar 0x0020 is
        ' written as 20 and then 00.
        bytes = BitConverter.GetBytes(fromChar)
        builder.AppendLine(tab & AppendHexByte(prefix, bytes(0)) & StringTable.ReadString(4071) & AppendHexByte(prefix, bytes(1)) & StringTable.ReadString(4071))
        If table IsNot Nothing Then
            table(2) = bytes(0)
            table(3) = bytes(1)
        End If


        bytes = BitConverter.GetBytes(toChar)
        builder.AppendLine(tab & AppendHexByte(prefix, bytes(0)) & StringTable.ReadString(4071) & AppendHexByte(prefix, bytes(1)) & StringTable.ReadString(4071))
        If table IsNot Nothing Then
            table(4) = bytes(0)
            table(5) = bytes(1)
        End If


        ' CUShort(...) + 1 widens to Integer, so GetBytes returns four bytes and only the low two
        ' are used; a height of 16 gives 10 00. The text puts each byte on its own line, while the
        ' table gets both at positions 6 and 7.
        bytes = BitConverter.GetBytes(CUShort(maxY - minY) + 1)
        builder.AppendLine(tab & AppendHexByte(prefix, bytes(0)) & StringTable.ReadString(4071))
        builder.AppendLine(tab & AppendHexByte(prefix, bytes(1)) & StringTable.ReadString(4071))
        If table IsNot Nothing Then
            table(6) = bytes(0)
            table(7) = bytes(1)
        End If

        ' pointer is the next free table position after the 8-byte header, and both loops below
        ' advance it.
        pointer = 8

        Dim startIndex As Integer = 0
        ' The search restarts at the last matched position, so a symbol list not sorted by Index
        ' makes later codes miss their glyphs. A code with no glyph reuses the entry of
        ' symbols(0), which throws when symbols is empty.
        For j = fromChar To toChar
            find = False
            For i = startIndex To symbols.Count - 1
                If symbols(i).Index = j Then
                    find = True
                    startIndex = i
                    Exit For
                End If
            Next
            If find Then
                ' Packs Width into the low byte with ByteOffset shifted above it, then writes four
                ' bytes in BitConverter order. ByteOffset 0x12 with Width 7 gives 0x1207, written
                ' 07 12 00 00 on a little-endian machine. Width only stays separate from
                ' ByteOffset while it is below 256.
                bytes = BitConverter.GetBytes(symbols(i).ByteOffset << 8 Or symbols(i).Width)
            Else
                bytes = BitConverter.GetBytes(symbols(0).ByteOffset << 8 Or symbols(0).Width)
            End If

            builder.Append(tab)

            For n = 0 To 3
                builder.Append(AppendHexByte(prefix, bytes(n)) & StringTable.ReadString(4071))
                If table IsNot Nothing Then
                    table(pointer) = bytes(n)
                    pointer += 1
                End If

            Next
            ' Each entry line ends with the index label and the code number in decimal.
            builder.Append(indexSymbol & j & StringTable.ReadString(4066))
        Next

        ' Glyph data is appended in list order with no padding, so symbols whose Index lies
        ' outside fromChar..toChar still add their bytes here and to the table.
        For j = 0 To symbols.Count - 1

            builder.Append(tab)

            For n = 0 To symbols(j).Data.Length - 1
                builder.Append(AppendHexByte(prefix, symbols(j).Data(n)) & StringTable.ReadString(4071))
                If table IsNot Nothing Then
                    table(pointer) = symbols(j).Data(n)
                    pointer += 1
                End If

            Next

            If j = symbols.Count - 1 Then
                ' Drops the last character written before the label; after a non-empty Data this
                ' is the tail of the separator following the final byte. A different closing piece
                ' is then appended instead.
                builder.Remove(builder.Length - 1, 1)
                builder.Append(StringTable.ReadString(4074) & dataSymbol & symbols(j).Index & StringTable.ReadString(4066))
            Else
                builder.Append(dataSymbol & symbols(j).Index & StringTable.ReadString(4066))
            End If

        Next

        ' datSuffix closes whatever datPrefix opened for the chosen format.
        builder.Append(datSuffix)
        Return builder.ToString
    End Function

    ''' <summary>
    ''' Builds text only, with the same format selection and code entries as BuildDumpText but a
    ''' 12-byte header. The header holds two zeros, fromChar − 1, toChar, the low byte of the
    ''' height, the row width bSize in bits, and four zeros. The real glyphs are preceded by one
    ''' all-zero glyph.
    ''' </summary>
    Public Function BuildDumpReport(textFormat As String, f As Font, symbols As List(Of MonoBitmap), fromChar As UInt16,
                                      toChar As UInt16, fileSize As Integer, minX As UInt16,
                                      minY As UInt16, maxX As UInt16, maxY As UInt16) As String
        Dim tab As String = New String(" "c, 4)
        Dim i, j, k As Integer

        Dim prefix As String = ""
        Dim datPrefix As String = ""
        Dim datSuffix As String = ""

        Dim find As Boolean = False

        Dim builder As New StringBuilder("")

        Dim indexSymbol As String = ""
        Dim dataSymbol As String = ""

        ' bSize is the glyph row width rounded up to whole bytes and expressed in bits, so width
        ' 10 gives BitsToBytes(10) = 2 and then 16. rows is the glyph height. Both expect maxX ≥
        ' minX and maxY ≥ minY.
        Dim bSize = CUInt(8 * BitsToBytes(CUShort(maxX - minX) + 1))
        Dim rows = CUInt(CUShort(maxY - minY) + 1)

        Dim bytes As Byte()

        Select Case textFormat
            Case StringTable.ReadString(1904)
                prefix = StringTable.ReadString(3730)
                datPrefix = String.Format(StringTable.ReadString(4077),
                                          Regex.Replace(f.Name, StringTable.ReadString(1896), StringTable.ReadString(1901)),
                                          Regex.Replace(f.Style.ToString, StringTable.ReadString(1896), StringTable.ReadString(1901)),
                                          (CUShort(maxX - minX) + 1).ToString, (CUShort(maxY - minY) + 1).ToString)
                datSuffix = StringTable.ReadString(3796)
                indexSymbol = StringTable.ReadString(3801)
                dataSymbol = StringTable.ReadString(3826)

            Case StringTable.ReadString(1909)
                prefix = StringTable.ReadString(3869)
                datPrefix = String.Format(StringTable.ReadString(4162),
                                          Regex.Replace(f.Name, StringTable.ReadString(1896), StringTable.ReadString(1901)),
                                          Regex.Replace(f.Style.ToString, StringTable.ReadString(1896), StringTable.ReadString(1901)),
                                          CUShort(maxX - minX) + 1, CUShort(maxY - minY) + 1, fileSize)
                datSuffix = StringTable.ReadString(3925)
                indexSymbol = StringTable.ReadString(3928)
                dataSymbol = StringTable.ReadString(3951)

            Case StringTable.ReadString(1914)
                prefix = StringTable.ReadString(3869)
                datPrefix = String.Format(StringTable.ReadString(4239),
                                          Regex.Replace(f.Name, StringTable.ReadString(1896), StringTable.ReadString(1901)),
                                          Regex.Replace(f.Style.ToString, StringTable.ReadString(1896), StringTable.ReadString(1901)),
                                          CUShort(maxX - minX) + 1, CUShort(maxY - minY) + 1, fileSize)
                datSuffix = StringTable.ReadString(4061)
                indexSymbol = StringTable.ReadString(3801)
                dataSymbol = StringTable.ReadString(3826)

        End Select

        builder.Append(datPrefix & StringTable.ReadString(4066))

        builder.AppendLine(tab & AppendHexByte(prefix, 0) & StringTable.ReadString(4071))

        builder.AppendLine(tab & AppendHexByte(prefix, 0) & StringTable.ReadString(4071))

        ' fromChar − 1 is computed as an Integer, so only its low two bytes are written. fromChar
        ' 32 gives 1F 00, while fromChar 0 gives −1 and is written FF FF.
        bytes = BitConverter.GetBytes(fromChar - 1)
        builder.AppendLine(tab & AppendHexByte(prefix, bytes(0)) & StringTable.ReadString(4071) & AppendHexByte(prefix, bytes(1)) & StringTable.ReadString(4071))

        bytes = BitConverter.GetBytes(toChar)
        builder.AppendLine(tab & AppendHexByte(prefix, bytes(0)) & StringTable.ReadString(4071) & AppendHexByte(prefix, bytes(1)) & StringTable.ReadString(4071))

        ' Only the low byte of the height is written here, unlike BuildDumpText, so heights above
        ' 255 lose their high byte.
        bytes = BitConverter.GetBytes(CUShort(maxY - minY) + 1)
        builder.AppendLine(tab & AppendHexByte(prefix, bytes(0)) & StringTable.ReadString(4071))
        ' bSize must fit in one byte. The largest width that does is 248 pixels, which gives 31
        ' bytes, or 248 bits.
        builder.AppendLine(tab & AppendHexByte(prefix, CByte(bSize)) & StringTable.ReadString(4071))

        builder.AppendLine(tab & AppendHexByte(prefix, 0) & StringTable.ReadString(4071) &
                           AppendHexByte(prefix, 0) & StringTable.ReadString(4071) &
                           AppendHexByte(prefix, 0) & StringTable.ReadString(4071) &
                           AppendHexByte(prefix, 0) & StringTable.ReadString(4071))

        ' This is the same sorted, resuming search as in BuildDumpText: j holds the start for the
        ' next code and k the matched position.
        j = 0
        For i = fromChar To toChar
            find = False
            For k = j To symbols.Count - 1
                If symbols(k).Index = i Then
                    find = True
                    j = k
                    Exit For
                End If
            Next
            If find Then
                bytes = BitConverter.GetBytes(symbols(k).ByteOffset << 8 Or symbols(k).Width)
            Else
                bytes = BitConverter.GetBytes(symbols(0).ByteOffset << 8 Or symbols(0).Width)
            End If

            builder.Append(tab)
            For n = 0 To 3
                builder.Append(AppendHexByte(prefix, bytes(n)) & StringTable.ReadString(4071))
            Next
            builder.Append(indexSymbol & i & StringTable.ReadString(4066))
        Next

        builder.Append(tab)
        ' The zero glyph has rows × bSize / 8 bytes; a width of 10 and height of 12 give 12 × 16 /
        ' 8 = 24 bytes. The / operator yields a Double, but bSize is a multiple of 8, so the CInt
        ' bound is exact.
        For k = 0 To CInt(rows * bSize / 8 - 1)
            builder.Append(AppendHexByte(prefix, 0) & StringTable.ReadString(4071))
        Next
        builder.Append(Environment.NewLine)

        For i = 0 To symbols.Count - 1
            builder.Append(tab)
            For k = 0 To symbols(i).Data.Length - 1
                builder.Append(AppendHexByte(prefix, symbols(i).Data(k)) & StringTable.ReadString(4071))
            Next
            ' The final glyph line has its last character trimmed and a different closing piece
            ' appended, as in BuildDumpText.
            If i = symbols.Count - 1 Then
                builder.Remove(builder.Length - 1, 1)
                builder.Append(StringTable.ReadString(4074) & dataSymbol & symbols(i).Index & StringTable.ReadString(4066))
            Else
                builder.Append(dataSymbol & symbols(i).Index & StringTable.ReadString(4066))
            End If
        Next

        builder.Append(datSuffix)
        Return builder.ToString
    End Function


    ''' <summary>
    ''' The header carries bitsPerPixel - 1 and the symbol count. It is followed by one glyph-position
    ''' byte per code, then a 6-byte bounds-and-offset record per glyph, then the glyph data.
    ''' </summary>
    Public Function BuildDumpByMode(textFormat As String, f As Font, style As OutputKind, symbols As List(Of MonoBitmap), fromChar As UInt16,
                                  toChar As UInt16, fileSize As Integer, minX As UInt16,
                                  minY As UInt16, maxX As UInt16, maxY As UInt16) As String

        Dim tab As String = New String(" "c, 4)
        Dim i, j, k As Integer

        Dim prefix As String = ""
        Dim datPrefix As String = ""
        Dim datSuffix As String = ""
        Dim find As Boolean = False
        Dim builder As New StringBuilder("")
        Dim bitsPerPixel As Byte
        Dim indexSymbol As String = ""
        Dim dataSymbol As String = ""


        ' bitsPerPixel is 1 to 4, and the header stores it minus one, so the stored value is 0 to
        ' 3.
        Select Case style
            Case OutputKind.Option1
                bitsPerPixel = 1
            Case OutputKind.Option2
                bitsPerPixel = 2
            Case OutputKind.Option3
                bitsPerPixel = 3
            Case OutputKind.Option4
                bitsPerPixel = 4
        End Select


        Dim bytes As Byte()
        Dim symbol As MonoBitmap
        Dim symbol2 As MonoBitmap
        Select Case textFormat
            Case StringTable.ReadString(1904)
                prefix = StringTable.ReadString(3730)
                datPrefix = String.Format(StringTable.ReadString(4077),
                                          Regex.Replace(f.Name, StringTable.ReadString(1896), StringTable.ReadString(1901)),
                                          Regex.Replace(f.Style.ToString, StringTable.ReadString(1896), StringTable.ReadString(1901)),
                                          (CUShort(maxX - minX) + 1).ToString, (CUShort(maxY - minY) + 1).ToString)
                datSuffix = StringTable.ReadString(3796)
                indexSymbol = StringTable.ReadString(3801)
                dataSymbol = StringTable.ReadString(3826)
            Case StringTable.ReadString(1909)
                prefix = StringTable.ReadString(3869)
                datPrefix = String.Format(StringTable.ReadString(4162),
                                          Regex.Replace(f.Name, StringTable.ReadString(1896), StringTable.ReadString(1901)),
                                          Regex.Replace(f.Style.ToString, StringTable.ReadString(1896), StringTable.ReadString(1901)),
                                          CUShort(maxX - minX) + 1, CUShort(maxY - minY) + 1, fileSize)
                datSuffix = StringTable.ReadString(3925)
                indexSymbol = StringTable.ReadString(3928)
                dataSymbol = StringTable.ReadString(3951)
            Case StringTable.ReadString(1914)
                prefix = StringTable.ReadString(3869)
                datPrefix = String.Format(StringTable.ReadString(4239),
                                          Regex.Replace(f.Name, StringTable.ReadString(1896), StringTable.ReadString(1901)),
                                          Regex.Replace(f.Style.ToString, StringTable.ReadString(1896), StringTable.ReadString(1901)),
                                          CUShort(maxX - minX) + 1, CUShort(maxY - minY) + 1, fileSize)
                datSuffix = StringTable.ReadString(4061)
                indexSymbol = StringTable.ReadString(3801)
                dataSymbol = StringTable.ReadString(3826)
        End Select

        builder.Append(datPrefix & StringTable.ReadString(4066))
        builder.AppendLine(tab & AppendHexByte(prefix, 0) & StringTable.ReadString(4071))
        ' bitsPerPixel stays 0 when style is none of Option1 to Option4, and CByte(0 - 1) then throws
        ' OverflowException.
        builder.AppendLine(tab & AppendHexByte(prefix, CByte(bitsPerPixel - 1)) & StringTable.ReadString(4071))

        bytes = BitConverter.GetBytes(fromChar)
        builder.AppendLine(tab & AppendHexByte(prefix, bytes(0)) & StringTable.ReadString(4071) & AppendHexByte(prefix, bytes(1)) & StringTable.ReadString(4071))

        bytes = BitConverter.GetBytes(toChar)
        builder.AppendLine(tab & AppendHexByte(prefix, bytes(0)) & StringTable.ReadString(4071) & AppendHexByte(prefix, bytes(1)) & StringTable.ReadString(4071))

        ' The symbol count is written as two bytes on separate lines. Convert.ToUInt16 throws
        ' OverflowException for more than 65535 symbols.
        bytes = BitConverter.GetBytes(Convert.ToUInt16(symbols.Count))
        builder.AppendLine(tab & AppendHexByte(prefix, bytes(0)) & StringTable.ReadString(4071))
        builder.AppendLine(tab & AppendHexByte(prefix, bytes(1)) & StringTable.ReadString(4071))


        ' The glyph height is written as two bytes on one line, after the symbol count.
        bytes = BitConverter.GetBytes(Convert.ToUInt16(CUShort(maxY - minY) + 1))
        builder.AppendLine(tab & AppendHexByte(prefix, bytes(0)) & StringTable.ReadString(4071) & AppendHexByte(prefix, bytes(1)) & StringTable.ReadString(4071))


        ' All glyph positions go on one text line, one byte per code: the list position of the
        ' glyph with that Index. CByte(k) limits positions to 255. A missing code writes 0, the
        ' same value as the position of the first glyph.
        builder.Append(tab)
        j = 0
        For i = fromChar To toChar
            find = False
            For k = j To symbols.Count - 1
                If symbols(k).Index = i Then
                    find = True
                    j = k
                    Exit For
                End If
            Next
            If find Then
                builder.Append(AppendHexByte(prefix, CByte(k)) & StringTable.ReadString(4071))
            Else
                builder.Append(AppendHexByte(prefix, 0) & StringTable.ReadString(4071))
            End If
        Next

        builder.Append(StringTable.ReadString(4066))
        ' Each bounds record is relative to the overall minX and minY. With minX 2, a glyph with
        ' MinX 3 and MaxX 9 writes 01 and 07. A glyph without content keeps its X bounds but
        ' writes 0 for both Y values.
        For Each symbol In symbols

            builder.Append(tab)

            'lendata
            If symbol.HasContent Then
                builder.Append(AppendHexByte(prefix, CByte(symbol.MinX - minX)) & StringTable.ReadString(4071) &
                               AppendHexByte(prefix, CByte(symbol.MinY - minY)) & StringTable.ReadString(4071) &
                               AppendHexByte(prefix, CByte(symbol.MaxX - minX)) & StringTable.ReadString(4071) &
                               AppendHexByte(prefix, CByte(symbol.MaxY - minY)) & StringTable.ReadString(4071))
            Else
                builder.Append(AppendHexByte(prefix, CByte(symbol.MinX - minX)) & StringTable.ReadString(4071) &
                               AppendHexByte(prefix, 0) & StringTable.ReadString(4071) &
                               AppendHexByte(prefix, CByte(symbol.MaxX - minX)) & StringTable.ReadString(4071) &
                               AppendHexByte(prefix, 0) & StringTable.ReadString(4071))
            End If

            'data
            bytes = BitConverter.GetBytes(symbol.ByteOffset)
            ' Only the first two bytes of ByteOffset, in BitConverter order, are written. The
            ' second byte is followed by a different string-table piece than the usual separator,
            ' which ends the record line.
            builder.Append(AppendHexByte(prefix, bytes(0)) & StringTable.ReadString(4071) & AppendHexByte(prefix, bytes(1)) & StringTable.ReadString(4332))
        Next

        ' Each glyph's Data goes on its own line. A glyph that Equals the last list element has
        ' its final character trimmed, and every line then ends with the same line-end piece.
        For Each symbol2 In symbols 'chars
            builder.Append(tab)

            For k = 0 To symbol2.Data.Length - 1
                builder.Append(AppendHexByte(prefix, symbol2.Data(k)) & StringTable.ReadString(4071))
            Next
            If symbol2.Equals(symbols(symbols.Count - 1)) Then
                builder.Remove(builder.Length - 1, 1)
            End If
            builder.Append(StringTable.ReadString(4066))
        Next
        builder.Append(datSuffix)
        Return builder.ToString
    End Function

    ''' <summary>
    ''' Chuyển một ảnh sang dạng Bitmap.
    ''' </summary>
    ''' <param name="img">Ảnh nguồn.</param>
    ''' <param name="srcRect">Vùng ảnh trên ảnh nguồn.</param>
    Public Function CropImage(img As Image, srcRect As Rectangle) As Bitmap
        ' The Bitmap constructor throws ArgumentException when srcRect has zero width or height.
        ' The caller owns the returned bitmap and is responsible for disposing it.
        Dim destImage = New Bitmap(srcRect.Width, srcRect.Height)

        Using g As Graphics = Graphics.FromImage(destImage)
            ' The source area is drawn at the origin at the same size, so the pixels are copied
            ' without scaling.
            g.DrawImage(img, New Rectangle(0, 0, srcRect.Width, srcRect.Height), srcRect, GraphicsUnit.Pixel)
        End Using

        Return destImage
    End Function

    ''' <summary>
    ''' DrawImage(Image, Point) draws img at its physical size, which depends on its resolution
    ''' relative to bm, so the pixel size on bm can differ from img's pixel size. Neither ByRef
    ''' argument is reassigned.
    ''' </summary>
    Public Sub DrawImageAt(ByRef bm As Bitmap, ByRef img As Image, pt As Point)
        Dim g As Graphics = Graphics.FromImage(bm)
        g.DrawImage(img, pt)
        g.Dispose()
    End Sub

End Module
