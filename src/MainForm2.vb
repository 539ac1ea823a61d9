Public Class MainForm2

    Public CurrentFont As Font = New Font("Microsoft Sans Serif", 8)
    Private Rows As New List(Of LabeledText)

    ' The size of the bitmap
    Private BitmapWidth As UInt16 = 255
    Private BitmapHeight As UInt16 = 255

    ' This is the starting point in the CharMap to draw form
    Private StartX As UInt16 = 0
    Private StartY As UInt16 = 0

    Private Sub FontDialogButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontDialogButton.Click
        Dim dlg As New FontDialog()
        Dim Result As DialogResult
        Result = Nothing

        If CurrentFont IsNot Nothing Then
            dlg.Font = CurrentFont
        Else
            dlg.Font = New Font("Microsoft Sans Serif", 8)
        End If

        Try
            ' ShowDialog can throw ArgumentException for some fonts. Result then stays zero
            ' (None), so the current font is kept.
            Result = dlg.ShowDialog()
        Catch ex As ArgumentException
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

        If Result = DialogResult.OK Then
            CurrentFont = dlg.Font
            CharMapView.CellFont = CurrentFont
        End If
    End Sub

    Private Sub CharMapView_Left() Handles CharMapView.Left
    End Sub

    Private Sub MainForm2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview is on, so the form sees every key first and marks all of them handled, not
        ' just F1 and F2.
        e.Handled = True
        If e.KeyCode = Keys.F1 Then
            System.Diagnostics.Process.Start("https://glyphtools.example/")
        ElseIf e.KeyCode = Keys.F2 Then
            AboutForm.ShowDialog()
        End If
    End Sub

    Private Sub MainForm2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set the icon for the form.  
        Me.Icon = ImageResources.cpFontCreatorIcon


        Rows.Add(New LabeledText(1250, "Central European"))
        Rows.Add(New LabeledText(1251, "Cyrillic"))
        Rows.Add(New LabeledText(1252, "Latin-1"))
        Rows.Add(New LabeledText(1253, "Greek"))
        Rows.Add(New LabeledText(1254, "Turkish (Latin-5)"))
        Rows.Add(New LabeledText(1255, "Hebrew"))
        Rows.Add(New LabeledText(1256, "Arabic"))
        Rows.Add(New LabeledText(1257, "Baltic (Latin-7)"))
        Rows.Add(New LabeledText(1258, "Vietnamese"))
        Rows.Add(New LabeledText(874, "Thai"))

        Try
            Me.CodePageCombo.DataSource = Rows
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CharMapView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles CharMapView.Load

    End Sub

    Private Sub CodePageCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodePageCombo.SelectedIndexChanged
        ' SelectedIndexChanged can fire while the DataSource is being bound in Load.
        If CharMapView Is Nothing Then Exit Sub
        ' With no ValueMember set, SelectedValue is the LabeledText item itself.
        Dim cp As LabeledText = CodePageCombo.SelectedValue
        CharMapView.CodePage = cp.Id
    End Sub

    Private Sub SelectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectButton.Click
        ' The up-down controls limit both bounds to 32 to 255.
        CharMapView.SelectRange(StartUpDown.Value, EndUpDown.Value)
    End Sub

    Private Sub DeselectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeselectButton.Click
        CharMapView.ClearRange(StartUpDown.Value, EndUpDown.Value)
    End Sub

    ''' <summary>
    ''' Draws the font name centred and without anti-aliasing. It runs on every form Paint and
    ''' creates a new bitmap each time.
    ''' </summary>
    Private Sub DrawSample()

        If CurrentFont Is Nothing Then Exit Sub

        ' Draw the text using a notmal drawstring command.
        Dim sf As New System.Drawing.StringFormat
        Dim bmp As New Bitmap(PreviewBox.Width, PreviewBox.Height)

        Dim pt As New System.Drawing.PointF(PreviewBox.Width / 2, PreviewBox.Height / 2)
        sf.Alignment = System.Drawing.StringAlignment.Center
        sf.LineAlignment = System.Drawing.StringAlignment.Center


        Dim g = Graphics.FromImage(bmp)
        g.Clear(Color.White)

        ' Single-bit rendering keeps the preview in pure black and white.
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        g.DrawString(CurrentFont.Name, CurrentFont, Brushes.Black, pt, sf)
        g.Dispose()
        sf.Dispose()
        ' The bitmap of the previous paint is released once the new one is shown.
        Dim oldImage As Image = PreviewBox.Image
        PreviewBox.Image = bmp
        If oldImage IsNot Nothing Then oldImage.Dispose()


    End Sub

    ''' <summary>
    ''' Builds one MonoBitmap per selected code-page byte, checks that at least one has ink, and
    ''' hands the list, format and code range to a new ExportForm.
    ''' </summary>
    Private Sub GenerateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateButton.Click
        Dim cp As LabeledText = CodePageCombo.SelectedValue
        Dim frm As ExportForm
        Dim IsSelected As Boolean
        Dim cm As MonoBitmap
        ' Indexed by code-page byte 0 to 255. True means a glyph will be built for that code.
        Dim used(0 To 255) As Boolean
        Dim idx As Integer
        Dim maxwidth As Integer
        Dim bmpwidth As Integer
        maxwidth = -1

        Dim bmpheight As Integer
        bmpheight = CurrentFont.Height  ' Get the maximum height of the bitmap



        ' Starting at 255 and 0 lets the first selected index set both bounds. They are only read
        ' after at least one selection has been confirmed.
        Dim minIndex As UInt16 = 255, maxIndex As UInt16 = 0


        IsSelected = False
        cm = Nothing

        bmpwidth = bmpheight * 1.5

        ' Initialize the string format.     
        Dim sf As New System.Drawing.StringFormat
        sf.Alignment = System.Drawing.StringAlignment.Near
        sf.LineAlignment = System.Drawing.StringAlignment.Near


        frm = New ExportForm
        Dim lst As List(Of MonoBitmap) = frm._glyphs
        lst.Clear()

        ' Now we create an entry for each character that exists.

        For idx = 0 To 255

            ' Try to find the exact width of the font.  But compensate
            ' for the fact that the measured width is not correct.

            ' Every time I do a sample, the width is sometimes different.
            Dim sz As Size
            ' Every glyph gets the same cell width: the text DecodeByte returns for byte 255 in
            ' the chosen code page, measured and multiplied by 1.5. For example, a measured 10 px
            ' gives 15 px.
            sz = TextRenderer.MeasureText(HexDumpReport.DecodeByte(255, cp.Id), CurrentFont)
            bmpwidth = sz.Width * 1.5

            ' Keep track of the maximum size - I am still not sure that I can 
            '  handle multiple sized characters in a bit mapped font.  I bet it is something
            '  that could be tacked on - if you need that special character.
            If bmpwidth > maxwidth Then maxwidth = bmpwidth

            ' if it is enumerated in the range then call either select or deselect.
            If CharMapView.IsSelected(idx) Then
                used(idx) = True
                If idx < minIndex Then minIndex = idx
                If idx > maxIndex Then maxIndex = idx
                IsSelected = True
            End If
        Next

        ' With nothing selected, the user is warned and no export form is shown.
        If IsSelected = False Then
            MsgBox("There are no characters selected.  Please select at least on character.", MsgBoxStyle.Critical, "ERROR")
            Exit Sub

        End If

        ' Hmm - for some reason it is not adding the first character.
        If FT800Option.Checked Then
            ' FT800 exports one contiguous block, so every code from the lowest to the highest
            ' selected code gets a glyph, including unselected codes in between.
            For idx = minIndex To maxIndex
                used(idx) = True
            Next
        End If


        For idx = 0 To 255
            If used(idx) Then

                ' Create a bitmap and draw each character in the source bitmap.
                cm = New MonoBitmap(maxwidth, bmpheight)
                cm.Index = idx
                ' Microchip, 1bpp and FT800 are all rendered with Option1. Only the anti-aliased
                ' formats use Option2.
                If MicrochipOption.Checked Or BitPackNormalOption.Checked Or FT800Option.Checked Then
                    cm.DrawText(idx, cp.Id, CurrentFont, OutputKind.Option1, sf)
                Else
                    cm.DrawText(idx, cp.Id, CurrentFont, OutputKind.Option2, sf)
                End If

                lst.Add(cm)
            End If
        Next

        ' Now, all of the characters have been extracted into their own little bitmap that have
        '  been stored In an array.

        ' I will start only with the characters that can be enumerated in the 256 character
        '  selected set.

        ' I will NOT attempt to make this variable pitch font because - too 
        ' complicated.

        ' I want a variety of fonts so I can get things up and running.

        Dim hasData As Boolean
        hasData = False

        For Each cm In lst
            ' GetContentBounds must run before HasContent is read. The scan stops at the first
            ' glyph that has content.
            cm.GetContentBounds()
            If cm.HasContent = True Then
                hasData = True
                Exit For
            End If
        Next

        ' Stops before the export form opens if every glyph came out blank.
        If hasData = False Then
            MsgBox("You selected some characters, but we could draw any of them.", MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End If


        ' Create the assembly code.
        ' There are several formats.  The Microchip format is 
        '  totally different from the rest of the formats.
        If MicrochipOption.Checked = True Then
            ' The Microchip format is flagged as OutputKind.None, apart from the bit-packed kinds.
            frm._exportFormat = OutputKind.None
        ElseIf FT800Option.Checked = True Then
            frm._exportFormat = OutputKind.Option5
        ElseIf BitPackNormalOption.Checked = True Then
            frm._exportFormat = OutputKind.Option1
        ElseIf BitPackAA2Option.Checked = True Then
            frm._exportFormat = OutputKind.Option2
        ElseIf BitPackAA3Option.Checked = True Then
            frm._exportFormat = OutputKind.Option3
        ElseIf BitPackAA4Option.Checked = True Then
            frm._exportFormat = OutputKind.Option4
        End If

        ' Set the bounds here.
        frm._firstCode = minIndex
        ' The export range always runs from the lowest to the highest selected code, whatever
        ' format is chosen.
        frm._lastCode = maxIndex

        If MicrochipOption.Checked = True Then
            frm.Text = String.Format("{0} {1} - {2} {3}", CurrentFont.Name, CurrentFont.Style.ToString(), CurrentFont.Size, "mcfont")
        ElseIf frm._exportFormat = OutputKind.Option5 Then
            frm.Text = String.Format("{0} {1} - {2} {3}", CurrentFont.Name, CurrentFont.Style.ToString(), CurrentFont.Size, "FT800 L1")
        ElseIf BitPackNormalOption.Checked = True Then
            frm.Text = String.Format("{0} {1} - {2} {3}", CurrentFont.Name, CurrentFont.Style.ToString(), CurrentFont.Size, "1bpp No Packing")
        ElseIf BitPackAA2Option.Checked = True Then
            frm.Text = String.Format("{0} {1} - {2} {3}", CurrentFont.Name, CurrentFont.Style.ToString(), CurrentFont.Size, "2bpp Anti-Alias")
        ElseIf BitPackAA3Option.Checked = True Then
            frm.Text = String.Format("{0} {1} - {2} {3}", CurrentFont.Name, CurrentFont.Style.ToString(), CurrentFont.Size, "3bpp Anti-Alias")
        ElseIf BitPackAA4Option.Checked = True Then
            frm.Text = String.Format("{0} {1} - {2} {3}", CurrentFont.Name, CurrentFont.Style.ToString(), CurrentFont.Size, "4bpp Anti-Alias")
        End If

        ' Shown modeless with this form as owner.
        frm.Show(Me)


    End Sub

    Private Sub DrawHover() Handles CharMapView.SelectionChanged
        ' Write the offset for the CharMapView's cursor
        Dim pt As Point = Me.PointToClient(Control.MousePosition)

        ' HoveredIndex is -1 when no cell is under the cursor. The hex value is padded to two
        ' digits, so 65 shows as 0x41.
        If CharMapView.HoveredIndex <> -1 Then
            HoverLabel.Text = "Decimal: " + CStr(CharMapView.HoveredIndex) + " Hex Value: 0x" + Convert.ToString(CharMapView.HoveredIndex, 16).ToUpper().PadLeft(2, "0")
            ' Placed one cursor width to the right so the label does not sit under the pointer.
            HoverLabel.Location = New Point(pt.X + SystemInformation.CursorSize.Width, pt.Y)
            HoverLabel.Visible = True
        Else
            HoverLabel.Visible = False
        End If

    End Sub

    Private Sub MainForm2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        HoverLabel.Visible = False
    End Sub

    Private Sub MainForm2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Draw the sample font
        DrawSample()
    End Sub

    Private Sub StatusBar_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusBar.MouseEnter


        HoverLabel.Visible = False


    End Sub

    Private Sub PreviewBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviewBox.MouseEnter
        HoverLabel.Visible = False
    End Sub

    Private Sub StatusDialogLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusDialogLink.Click
        AboutForm.ShowDialog()
    End Sub

    Private Sub StatusLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusLink.Click
        System.Diagnostics.Process.Start("https://glyphtools.example/")

    End Sub
End Class
