' Drives a font-export dialog: it copies the main window's character selection into its own
' character map, finds one bounding box shared by all selected glyphs, and on Generate packs every
' glyph into the chosen OutputKind layout and shows the result in a second dialog. The form's
' public fields carry state between these steps. The code range and format must be set before the
' form loads, the shared box is filled on first activation and again on Generate, and packing must
' run before sizes and offsets are read. Double-clicking a cell previews one cropped glyph, and
' the browse button writes every glyph image to a folder as BMP files.
Imports System.Text.RegularExpressions

Public Class ExportForm

#Region "Page Visibility method"

    ''' <summary>
    ''' Every glyph the form works on. This class reads and changes the entries but never adds or
    ''' removes any.
    ''' </summary>
    Public _glyphs As New List(Of MonoBitmap)

    Public _firstCode As UInt16 'Begin unicode code page
    Public _lastCode As UInt16 'End unicode code page
    ''' <summary>
    ''' The box starts inverted (min 255, max 0), so the first selected glyph's bounds replace all
    ''' four values. Since nothing here resets them, the box can only grow across calls.
    ''' </summary>
    Public _minX As Byte = 255
    Public _minY As Byte = 255
    Public _maxX As Byte = 0
    Public _maxY As Byte = 0
    ''' <summary>
    ''' Holds lastCode - firstCode + 1. CByte throws OverflowException if the range is wider than
    ''' 255 codes.
    ''' </summary>
    Public _columnCount As Byte = 0 'length in characters
    ''' <summary>
    ''' Header bytes plus every glyph's packed DataLength, totalled in GenerateButton_Click after
    ''' packing.
    ''' </summary>
    Public _fileSize As Integer = 0 'length in bytes
    ''' <summary>
    ''' Running offset: it starts at the header size and advances by each glyph's data length as
    ''' ByteOffsets are assigned.
    ''' </summary>
    Public _dataOffset As Integer = 0 'offset

    Public _font As Font
    ''' <summary>
    ''' Selects which packing routine, header sizes and report builder the Generate step uses.
    ''' </summary>
    Public _exportFormat As OutputKind

    Private Sub ExportForm_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        ' A Static local in an instance method lasts for the life of this form instance, so the
        ' bounds are computed only on the first activation. Activation comes after Load, so the
        ' selection copied there is already in place.
        Static Activatedfirsttime As Boolean = False
        If Not Activatedfirsttime Then
            Call ComputeGlyphBounds()
            Activatedfirsttime = True
        End If
    End Sub

    Private Sub ExportForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Icon = ImageResources.cpFontCreatorIcon
        Dim codePageItem As LabeledText = My.Forms.MainForm2.CodePageCombo.SelectedValue
        Me._font = My.Forms.MainForm2.CurrentFont
        Me.CharMapView.CodePage = codePageItem.Id
        Me.CharMapView.Editable = False
        With My.Forms.MainForm2.CharMapView
            ' FT800Option selects by code range, which is why _firstCode and _lastCode must be
            ' assigned before the form loads. Otherwise each cell copies the main map's selection.
            ' The comparison uses the non-short-circuit And, so both sides are always evaluated.
            For CharacterCode As Integer = 0 To 255
                If My.Forms.MainForm2.FT800Option.Checked Then
                    Me.CharMapView.IsSelected(CByte(CharacterCode)) = CharacterCode >= Me._firstCode And CharacterCode <= Me._lastCode
                Else
                    Me.CharMapView.IsSelected(CByte(CharacterCode)) = .IsSelected(CByte(CharacterCode))
                End If
            Next CharacterCode
        End With
    End Sub

#End Region

#Region "Page Preview"

    Private Sub CharMapView_CellDoubleClicked() Handles CharMapView.CellDoubleClicked
        Dim frmPreview As New PreviewForm
        'find character
        Dim Index As Integer = -1
        ' Linear search for the glyph whose Index matches the hovered cell. Double-clicking a cell
        ' that has no glyph leaves Index at -1 and returns without showing a preview.
        For i As Integer = 0 To _glyphs.Count - 1
            If _glyphs(i).Index = Me.CharMapView.HoveredIndex Then
                Index = i
                Exit For
            End If
        Next i
        'Check against -1
        If Index = -1 Then
            Return
        End If

        Dim Border As Integer
        Dim TitleHeight As Integer
        With frmPreview
            ' Border is half the gap between outer and client width, and TitleHeight is the
            ' vertical non-client space minus the two borders. For example, Width 300 and client
            ' 284 give Border 8; Height 200 and client 161 give 39 - 16 = 23.
            Border = CInt((.Width - .ClientSize.Width) / 2)
            TitleHeight = (.Height - .ClientSize.Height) - (2 * Border)
        End With

        Dim tempImage As Bitmap = Me._glyphs(Index).Image

        Dim bmNew As Bitmap

        ' The crop uses the shared box, so every preview has the same size. The bounds are
        ' inclusive, so minX 2 and maxX 9 give a width of 8.
        bmNew = HexDumpReport.CropImage(tempImage, New Rectangle(Me._minX, _
                                                                 Me._minY, _
                                                                 Me._maxX - Me._minX + 1, _
                                                                 Me._maxY - Me._minY + 1))

        If Me._exportFormat = OutputKind.Option2 Or _
           Me._exportFormat = OutputKind.Option3 Or _
           Me._exportFormat = OutputKind.Option4 Then

            ' The three masks keep the top 2, 3 or 4 bits of a gray byte, showing the reduced gray
            ' depth of that format.
            Dim AntiAliasingMask As Byte
            If Me._exportFormat = OutputKind.Option2 Then
                AntiAliasingMask = &HC0
            ElseIf Me._exportFormat = OutputKind.Option3 Then
                AntiAliasingMask = &HE0
            ElseIf Me._exportFormat = OutputKind.Option4 Then
                AntiAliasingMask = &HF0
            End If

            Dim grayValue As Byte
            For x As Integer = 0 To bmNew.Width - 1
                For y As Integer = 0 To bmNew.Height - 1
                    grayValue = bmNew.GetPixel(x, y).G
                    ' Only the green channel is read, because the pixel is written back with
                    ' R=G=B. Pure white is left at 0xFF so the background is not darkened. For
                    ' example, 0x9A And 0xC0 gives 0x80, while 0xFF would have become 0xC0.
                    If Not grayValue = &HFF Then
                        grayValue = grayValue And AntiAliasingMask
                    Else
                        grayValue = &HFF
                    End If

                    bmNew.SetPixel(x, y, Color.FromArgb(&HFF, grayValue, grayValue, grayValue))
                Next y
            Next x
        End If

        With frmPreview
            .MinX = Me._minX
            .MinY = Me._minY
            ' MinX and MinY come from the shared box, but MaxX and MaxY come from this glyph. The
            ' uncropped image is passed along with the cropped picture.
            .MaxX = Me._glyphs(Index).MaxX
            .MaxY = Me._glyphs(Index).MaxY
            .SourceImage = Me._glyphs(Index).Image

            .PreviewCanvas.Picture = bmNew

            .PreviewCanvas.Location = New System.Drawing.Point(5, 5)

            ' The canvas sits at (5,5), and adding its position plus 5 to the non-client size
            ' leaves a 5-pixel margin on each side of the preview.
            .Width = (Border * 2) + .PreviewCanvas.Width + .PreviewCanvas.Location.X + 5
            .Height = ((TitleHeight + (Border * 2))) + .PreviewCanvas.Location.Y + .PreviewCanvas.Height + 5
            ' The title is a string-table prefix followed by the glyph's code.
            .Text = StringTable.ReadString(1753) + CStr(Me._glyphs(Index).Index)
            .Show()
        End With

    End Sub

#End Region

#Region "Page generation methods"

    ''' <summary>
    ''' Widens the shared box with each selected glyph's content bounds and skips unselected ones.
    ''' Calling it again with the same selection leaves the box unchanged.
    ''' </summary>
    Public Sub ComputeGlyphBounds()
        'bounding box getting

        For Index As Integer = 0 To Me._glyphs.Count - 1

            ' Only checked glyphs widen the shared box. bounds(0) is taken as the lower corner and
            ' bounds(1) as the upper.
            If Me.CharMapView.IsSelected(Me._glyphs(Index).Index) Then

                Dim bounds As Point() = Me._glyphs(Index).GetContentBounds()


                'lower
                If bounds(0).X < Me._minX Then
                    Me._minX = bounds(0).X
                End If
                If bounds(0).Y < Me._minY Then
                    Me._minY = bounds(0).Y
                End If
                'upper
                If bounds(1).X > Me._maxX Then
                    Me._maxX = bounds(1).X
                End If
                If bounds(1).Y > Me._maxY Then
                    Me._maxY = bounds(1).Y
                End If
            End If

        Next Index
    End Sub

    Private Sub GenerateButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GenerateButton.Click

        ' The bounds are recomputed so that a selection made on this form since activation is
        ' included before widths and packing use them.
        Call ComputeGlyphBounds()

        'build test

        Dim GotSomething As Boolean = False
        ' Stops at the first glyph with content. If no glyph has any, a critical message box is
        ' shown and nothing is generated.
        For Each t As MonoBitmap In Me._glyphs
            If t.HasContent Then
                GotSomething = True
                Exit For
            End If
        Next t
        If Not GotSomething Then
            MsgBox(StringTable.ReadString(1776), MsgBoxStyle.Critical, StringTable.ReadString(1510))
            Return
        End If

        ' Every glyph shares the same left edge, so all packed rows start at the same column.
        For Each t As MonoBitmap In Me._glyphs
            t.MinX = Me._minX
        Next t

        If Me._exportFormat = OutputKind.None Or _
           Me._exportFormat = OutputKind.Option5 Then

            For Each igly As MonoBitmap In Me._glyphs
                If igly.HasContent Then
                    ' A glyph with content is as wide as the span from the shared left edge to its
                    ' own right edge, inclusive. For example, minX 1 and MaxX 6 give 6. An empty
                    ' glyph gets a quarter of the shared width, at least 1: a width of 17 gives
                    ' 17\2\2 = 4, and a width of 3 gives 0, which becomes 1. Formats outside these
                    ' sets leave widths unchanged.
                    igly.Width = igly.MaxX - Me._minX + 1
                Else
                    igly.Width = ((Me._maxX - Me._minX + 1) \ 2) \ 2
                    If igly.Width = 0 Then igly.Width = 1
                End If
            Next igly

        ElseIf Me._exportFormat = OutputKind.Option1 Or _
               Me._exportFormat = OutputKind.Option2 Or _
               Me._exportFormat = OutputKind.Option3 Or _
               Me._exportFormat = OutputKind.Option4 Then

            For Each igly As MonoBitmap In Me._glyphs
                If igly.HasContent Then
                    igly.Width = igly.MaxX - Me._minX + 1
                Else
                    igly.Width = ((Me._maxX - Me._minX + 1) \ 2) \ 2
                    If igly.Width = 0 Then igly.Width = 1
                End If
            Next igly
        End If

        ' With codes 32 to 126 this gives 95 columns.
        Me._columnCount = CByte(Me._lastCode - Me._firstCode + 1)


        'header-length-calclation
        If Me._exportFormat = OutputKind.None Then
            'MSFONT, special header
            Me._fileSize = 8 + (4 * Me._columnCount)

            ' The header counted above is 8 bytes plus 4 per column, so 95 columns give 388. Each
            ' glyph is then packed MSB-first inside the shared box, and its DataLength is valid
            ' only after packing.
            For Each tmpGlyph As MonoBitmap In Me._glyphs
                tmpGlyph.PackRowsMsbFirst(Me._minX, _
                                          Me._minY, _
                                          Me._maxX, _
                                          Me._maxY)
                Me._fileSize += tmpGlyph.DataLength
            Next tmpGlyph

        ElseIf Me._exportFormat = OutputKind.Option5 Then
            'GS-FONT
            Me._fileSize = 8 + (4 * Me._columnCount)

            ' Same header as the None format, but the rows are packed LSB-first.
            For Each tmpGlyph As MonoBitmap In Me._glyphs
                tmpGlyph.PackRowsLsbFirst(Me._minX, _
                                          Me._minY, _
                                          Me._maxX, _
                                          Me._maxY)
                Me._fileSize += tmpGlyph.DataLength
            Next tmpGlyph

        ElseIf Me._exportFormat = OutputKind.Option1 Or _
               Me._exportFormat = OutputKind.Option2 Or _
               Me._exportFormat = OutputKind.Option3 Or _
               Me._exportFormat = OutputKind.Option4 Then

            ' The header is 10 bytes plus one byte per code plus 6 bytes per glyph. For example,
            ' 95 codes and 95 glyphs give 10 + 95 + 570 = 675.
            Me._fileSize = 10 + (Me._lastCode - Me._firstCode + 1) + (Me._glyphs.Count * 6)

            For Each tmpGlyph As MonoBitmap In Me._glyphs
                ' The format is passed in so the packer knows how many gray levels to keep for
                ' Option1 to Option4.
                tmpGlyph.PackGrayLevels(_exportFormat, _
                                        Me._minX, _
                                        Me._minY, _
                                        Me._maxX, _
                                        Me._maxY)
                Me._fileSize += tmpGlyph.DataLength
            Next tmpGlyph
        End If

        ' The first data byte sits right after the header. These formulas repeat the header sizes
        ' above, and Option5 adds 4 more bytes.
        If _exportFormat = OutputKind.None Then
            Me._dataOffset = 8 + (4 * Me._columnCount)

        ElseIf Me._exportFormat = OutputKind.Option1 Or _
               Me._exportFormat = OutputKind.Option2 Or _
               Me._exportFormat = OutputKind.Option3 Or _
               Me._exportFormat = OutputKind.Option4 Then
            Me._dataOffset = 10 + (Me._lastCode - Me._firstCode + 1) + (Me._glyphs.Count * 6)
        ElseIf Me._exportFormat = OutputKind.Option5 Then
            Me._dataOffset = 8 + (4 * Me._columnCount) + 4
        End If

        ' LoopIndex is a cursor into _glyphs that advances only on a match, so glyphs are taken in
        ' ascending Index order and a code with no glyph uses no space. For example, with a start
        ' of 388, a 12-byte glyph 32 gets 388 and the next glyph gets 400.
        Dim LoopIndex As Integer = 0
        For GlyphCode As Integer = Me._firstCode To Me._lastCode
            If Me._glyphs(LoopIndex).Index = GlyphCode Then
                Me._glyphs(LoopIndex).ByteOffset = CUInt(Me._dataOffset)
                ' Data.Length is read here, so packing must already have filled Data.
                Me._dataOffset += Me._glyphs(LoopIndex).Data.Length
                LoopIndex += 1
            End If
        Next GlyphCode


        Dim exportDialog As New ExportForm2

        ' The display name is built from a string-table format. The font name and style each pass
        ' through a string-table regex replacement, followed by the inclusive box width and
        ' height.
        exportDialog.FontName = String.Format( _
            StringTable.ReadString(1865), _
            Regex.Replace(Me._font.Name, StringTable.ReadString(1896), StringTable.ReadString(1901)), _
            Regex.Replace(Me._font.Style.ToString, StringTable.ReadString(1896), StringTable.ReadString(1901)), _
              (CByte(Me._maxX - Me._minX) + 1).ToString, _
              (CByte(Me._maxY - Me._minY) + 1).ToString _
            )

        ' Each format fills the three text boxes by calling its builder three times with a
        ' different string-table selector. Only the None format also passes the dialog's FontData
        ' and shows the binary save button.
        If Me._exportFormat = OutputKind.None Then
            'msfont
            exportDialog.CodeText.Text = HexDumpReport.BuildDumpText(exportDialog.FontData, _
                                                                     StringTable.ReadString(1904), Me._font, Me._glyphs, _
                                                                     Me._firstCode, Me._lastCode, _
                                                                     Me._fileSize, Me._minX, _
                                                                     Me._minY, Me._maxX, _
                                                                     Me._maxY)
            exportDialog.BytesText.Text = HexDumpReport.BuildDumpText(exportDialog.FontData, _
                                                                      StringTable.ReadString(1909), Me._font, Me._glyphs, _
                                                                      Me._firstCode, Me._lastCode, _
                                                                      Me._fileSize, Me._minX, _
                                                                      Me._minY, Me._maxX, _
                                                                      Me._maxY)
            exportDialog.ParameterText.Text = HexDumpReport.BuildDumpText(exportDialog.FontData, _
                                                                       StringTable.ReadString(1914), Me._font, Me._glyphs, _
                                                                       Me._firstCode, Me._lastCode, _
                                                                       Me._fileSize, Me._minX, _
                                                                       Me._minY, Me._maxX, _
                                                                       Me._maxY)
            exportDialog.SaveBinaryButton.Visible = True
        ElseIf Me._exportFormat = OutputKind.Option5 Then
            'GSFont
            exportDialog.CodeText.Text = HexDumpReport.BuildDumpReport(StringTable.ReadString(1904), _
                                                                       Me._font, Me._glyphs, _
                                                                       Me._firstCode, Me._lastCode, _
                                                                       Me._fileSize, Me._minX, _
                                                                       Me._minY, Me._maxX, _
                                                                       Me._maxY)
            exportDialog.BytesText.Text = HexDumpReport.BuildDumpReport(StringTable.ReadString(1909), _
                                                                        Me._font, Me._glyphs, _
                                                                        Me._firstCode, Me._lastCode, _
                                                                        Me._fileSize, Me._minX, _
                                                                        Me._minY, Me._maxX, _
                                                                        Me._maxY)
            exportDialog.ParameterText.Text = HexDumpReport.BuildDumpReport(StringTable.ReadString(1914), _
                                                                         Me._font, Me._glyphs, _
                                                                         Me._firstCode, Me._lastCode, _
                                                                         Me._fileSize, Me._minX, _
                                                                         Me._minY, Me._maxX, _
                                                                         Me._maxY)
            exportDialog.SaveBinaryButton.Visible = False
        ElseIf Me._exportFormat = OutputKind.Option1 Or _
               Me._exportFormat = OutputKind.Option2 Or _
               Me._exportFormat = OutputKind.Option3 Or _
               Me._exportFormat = OutputKind.Option4 Then
            'HPFont
            exportDialog.CodeText.Text = HexDumpReport.BuildDumpByMode(StringTable.ReadString(1904), Me._font, _
                                                                       Me._exportFormat, _
                                                                       Me._glyphs, _
                                                                       Me._firstCode, Me._lastCode, _
                                                                       Me._fileSize, Me._minX, _
                                                                       Me._minY, Me._maxX, _
                                                                       Me._maxY)
            exportDialog.BytesText.Text = HexDumpReport.BuildDumpByMode(StringTable.ReadString(1909), Me._font, _
                                                                        Me._exportFormat, _
                                                                        Me._glyphs, _
                                                                        Me._firstCode, Me._lastCode, _
                                                                        Me._fileSize, Me._minX, _
                                                                        Me._minY, Me._maxX, _
                                                                        Me._maxY)
            exportDialog.ParameterText.Text = HexDumpReport.BuildDumpByMode(StringTable.ReadString(1914), Me._font, _
                                                                         Me._exportFormat, _
                                                                         Me._glyphs, _
                                                                         Me._firstCode, Me._lastCode, _
                                                                         Me._fileSize, Me._minX, _
                                                                         Me._minY, Me._maxX, _
                                                                         Me._maxY)
            exportDialog.SaveBinaryButton.Visible = False
        End If
        ' The dialog is shown modally with this form as owner and is disposed once it closes.
        exportDialog.ShowDialog(Me)
        exportDialog.Dispose()


    End Sub

#End Region

    Private Sub CharMapView_Load(ByVal sender As Object, ByVal e As EventArgs) Handles CharMapView.Load

    End Sub


    Private Sub ExportForm_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint

    End Sub

    Private Sub GenerateButton_ClientSizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GenerateButton.ClientSizeChanged

    End Sub

    Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseButton.Click
        ' The dialog result is not checked. The export runs whenever SelectedPath is non-empty
        ' after the dialog closes.
        Dim saveDialog As New FolderBrowserDialog
        saveDialog.ShowNewFolderButton = True
        saveDialog.ShowDialog()

        If saveDialog.SelectedPath.Length > 0 Then
            Try
                For Each glyph As MonoBitmap In Me._glyphs
                    ' Each file name joins the folder, a string-table piece, the glyph's code and
                    ' another string-table piece, and the image is saved as BMP.
                    glyph.Image.Save(saveDialog.SelectedPath & StringTable.ReadString(1919) & CStr(glyph.Index) & StringTable.ReadString(1922), System.Drawing.Imaging.ImageFormat.Bmp)
                Next glyph
                'All finished

                MsgBox(StringTable.ReadString(1931), MsgBoxStyle.Information, StringTable.ReadString(1418))
            Catch ex As Exception
                ' Any exception stops the loop and shows its message, and files already written
                ' stay on disk.
                MsgBox(ex.Message, MsgBoxStyle.Critical, StringTable.ReadString(1510))
            End Try
        End If

    End Sub
End Class
