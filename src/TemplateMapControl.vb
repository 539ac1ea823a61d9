''' <summary>
''' Shows a 16-by-16 grid of labels, one for each byte value 0 to 255, each showing the character
''' that byte maps to in the chosen code page, with hexadecimal column and row headers. The Load
''' handler builds every label by copying size, border and alignment from the designer labels
''' TemplateAddress and TemplateMap, then wires the mouse handlers. Hovering sets HoveredIndex and
''' raises SelectionChanged. When Editable, left clicks toggle cells between Window and Lime and
''' keep SelectedCells in step, and double clicks record LastClickedCell before raising
''' CellDoubleClicked. CellVisible, IsSelected and the range methods index cellLabels directly, so
''' they need Load to have run, while CellFont and ApplyCodePage skip labels not yet created.
''' </summary>
Public Class TemplateMapControl

#Region "Declaration"

    ''' <summary>
    ''' Indices 0-15 are the column headers across the top and 16-31 the row headers down the left
    ''' side, both labelled 0 to F.
    ''' </summary>
    Private headerLabels(31) As Label
    ''' <summary>
    ''' The index is the byte value shown, so cell i sits at row i \ 16 and column i Mod 16.
    ''' </summary>
    Private cellLabels(255) As Label
    Private _codePage As Integer = 1250
    Private _reserved As Integer = 0

    Private _cellFont As System.Drawing.Font = Nothing
    Private _editable As Boolean = True

    ''' <summary>
    ''' -1 while the pointer is over a header or after it leaves the control, otherwise the hovered
    ''' cell index 0-255.
    ''' </summary>
    Public HoveredIndex As Integer = -1
    ''' <summary>
    ''' Only mouse clicks change this list. SelectRange, ClearRange and IsSelected change colours
    ''' alone, so the list and the Lime cells can differ.
    ''' </summary>
    Public SelectedCells As New List(Of Byte)
    ''' <summary>
    ''' Set before CellDoubleClicked is raised, so handlers of that parameterless event read the
    ''' cell from here.
    ''' </summary>
    Public LastClickedCell As Byte = 0

#End Region

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub


#Region "Events"

    Public Event Left As LeaveHandler
    Public Event SelectionChanged As SelectionChangedHandler
    Public Event CellDoubleClicked As DoubleClickHandler

#End Region

#Region "Private"

    Private Sub TemplateMapControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim i As Integer

        For i = 0 To 15
            With Me.TemplateAddress

                headerLabels(i) = New Label
                headerLabels(i).Name = StringTable.ReadString(284) & i.ToString
                headerLabels(i).AutoSize = .AutoSize
                headerLabels(i).Size = .Size
                headerLabels(i).BorderStyle = .BorderStyle
                headerLabels(i).TextAlign = .TextAlign
                headerLabels(i).Text = Convert.ToString(i, 16).ToUpper

                headerLabels(i).Top = 0
                ' Each header moves one pixel left per column so neighbouring borders overlap.
                ' With width 20, header 2 sits at 3 * 20 - 2 - 1 = 57.
                headerLabels(i).Left = ((i + 1) * .Width) - i - 1
                headerLabels(i).Visible = True
                Controls.Add(headerLabels(i))

                AddHandler headerLabels(i).MouseEnter, AddressOf HeaderLabel_MouseEnter
            End With

        Next

        For i = 0 To 15
            With Me.TemplateAddress

                headerLabels(i + 16) = New Label
                headerLabels(i + 16).Name = StringTable.ReadString(287) & i.ToString
                headerLabels(i + 16).AutoSize = .AutoSize
                headerLabels(i + 16).Size = .Size
                headerLabels(i + 16).BorderStyle = .BorderStyle
                headerLabels(i + 16).TextAlign = .TextAlign
                headerLabels(i + 16).Text = Convert.ToString(i, 16).ToUpper

                headerLabels(i + 16).Left = 0
                headerLabels(i + 16).Top = ((i + 1) * .Height) - i - 1
                headerLabels(i + 16).Visible = True
                Controls.Add(headerLabels(i + 16))

                AddHandler headerLabels(i + 16).MouseEnter, AddressOf HeaderLabel_MouseEnter
            End With

        Next

        For i = 0 To 255

            With Me.TemplateMap
                ' Converts the single byte from the code page to UTF-8 so the label shows the
                ' character that byte stands for in that encoding.
                Dim ch As Byte() = System.Text.Encoding.Convert(System.Text.Encoding.GetEncoding(_codePage), System.Text.Encoding.UTF8, {CByte(i)})


                cellLabels(i) = New Label
                cellLabels(i).Name = StringTable.ReadString(290) & i.ToString
                cellLabels(i).AutoSize = .AutoSize
                cellLabels(i).Font = .Font
                cellLabels(i).Size = .Size
                cellLabels(i).BorderStyle = .BorderStyle
                cellLabels(i).TextAlign = .TextAlign
                ' Keeps an ampersand (byte 0x26) visible instead of treating it as an access-key
                ' marker.
                cellLabels(i).UseMnemonic = False

                ' Bytes below 32 are control codes and stay blank.
                cellLabels(i).Text = If(i < 32, "", System.Text.Encoding.UTF8.GetString(ch))


                ' The grid starts 30 pixels in and overlaps one pixel per step. With height and
                ' width 20, cell 0x23 (row 2, column 3) gets Top 28 + 40 = 68 and Left 27 + 60 =
                ' 87.
                cellLabels(i).Top = (30 - (i \ 16)) + ((i \ 16) * .Height)
                cellLabels(i).Left = (30 - (i Mod 16)) + ((i Mod 16) * .Width)
                cellLabels(i).Visible = True
                cellLabels(i).BackColor = SystemColors.Window
                Controls.Add(cellLabels(i))

                ' Cells below 32 get no MouseDown handler, so they cannot be toggled by clicking,
                ' but they still report hover and movement.
                If i >= 32 Then AddHandler cellLabels(i).MouseDown, AddressOf CellLabel_MouseDown
                AddHandler cellLabels(i).MouseMove, AddressOf CellLabel_MouseMove
                AddHandler cellLabels(i).MouseEnter, AddressOf CellLabel_MouseEnter
                AddHandler cellLabels(i).MouseDoubleClick, AddressOf CellLabel_MouseDoubleClick
            End With

        Next

    End Sub

    Private Sub HeaderLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        HoveredIndex = -1
        RaiseEvent SelectionChanged()
    End Sub


    Private Sub CellLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The index is found by a linear search of cellLabels. A sender that is not a cell leaves
        ' f False, so HoveredIndex is reset and no event is raised.
        Dim lbl As Label = CType(sender, Label)
        Dim f As Boolean = False
        Dim i As Integer = 0

        Do
            If lbl.Equals(cellLabels(i)) Then
                HoveredIndex = i
                f = True
                Exit Do
            End If
            i += 1
        Loop While i < 256

        If f Then
            RaiseEvent SelectionChanged()
        Else
            HoveredIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' A left click toggles the cell between Window and Lime and keeps SelectedCells in step. The
    ''' Contains check keeps the list free of duplicates. A right click clears the cell and drops it
    ''' from the list.
    ''' </summary>
    Private Sub CellLabel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim lbl As Label = CType(sender, Label)

        If Not _editable Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' The background colour itself is the selection state that IsSelected reads.
            If lbl.BackColor = SystemColors.Window Then
                lbl.BackColor = Color.Lime
                Dim i As Integer = 0
                Do
                    If lbl.Equals(cellLabels(i)) Then
                        If Not SelectedCells.Contains(CByte(i)) Then SelectedCells.Add(CByte(i))
                    End If
                    i += 1
                Loop While i < 256
            Else
                lbl.BackColor = SystemColors.Window
                Dim i As Integer = 0
                Do
                    If lbl.Equals(cellLabels(i)) Then
                        If SelectedCells.Contains(CByte(i)) Then SelectedCells.Remove(CByte(i))
                    End If
                    i += 1
                Loop While i < 256
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            lbl.BackColor = SystemColors.Window
            SelectedCells.Remove(CByte(Array.IndexOf(cellLabels, lbl)))
        End If


    End Sub

    Private Sub CellLabel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Raised on every movement over any cell, even when HoveredIndex has not changed, so
        ' listeners see repeated notifications.
        RaiseEvent SelectionChanged()


    End Sub

    Private Sub CellLabel_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim lbl As Label = CType(sender, Label)

        ' The search starts at 32, so double clicks on control-code cells neither set
        ' LastClickedCell nor raise CellDoubleClicked.
        Dim i As Integer = 32

        Do
            If cellLabels(i).Equals(lbl) Then
                LastClickedCell = CByte(i)

                RaiseEvent CellDoubleClicked()
                Exit Do
            End If
            i += 1
        Loop While i < 256

    End Sub

    Private Sub TemplateMapControl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        HoveredIndex = -1
        RaiseEvent Left()
    End Sub

    Delegate Sub DoubleClickHandler()
    Delegate Sub LeaveHandler()
    Delegate Sub SelectionChangedHandler()

#End Region

#Region "Properties"

    Public Property Editable() As Boolean
        Get
            Return _editable
        End Get
        Set(ByVal value As Boolean)
            _editable = value
        End Set
    End Property

    ''' <summary>
    ''' The default property, so control(index) reads or sets whether a cell is shown. The Byte
    ''' index keeps it within 0-255.
    ''' </summary>
    Default Public Overloads Property CellVisible(ByVal index As Byte) As Boolean
        Get
            Return cellLabels(index).Visible
        End Get
        Set(ByVal value As Boolean)
            cellLabels(index).Visible = value
        End Set
    End Property

    Public Property CellFont() As Drawing.Font
        Get
            Return _cellFont
        End Get
        Set(ByVal value As Drawing.Font)
            ' Only family and style come from value. The size is always TemplateMap's, so cells
            ' keep the designed text size.
            _cellFont = New Font(value.FontFamily, TemplateMap.Font.Size, value.Style)
            Try
                Dim ii As Integer
                For ii = 0 To 255

                    If cellLabels(ii) IsNot Nothing Then
                        cellLabels(ii).Font = _cellFont
                    End If

                Next

            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Property CodePage() As Integer
        Get
            Return _codePage
        End Get
        Set(ByVal value As Integer)
            ' Stored before the Try, so the getter reports the new number even when ApplyCodePage
            ' throws for an unknown code page and the exception is discarded.
            _codePage = value

            Try
                _codePage = value
                ApplyCodePage(_codePage)
            Catch ex As Exception
            End Try
        End Set
    End Property


    Public Property IsSelected(ByVal index As Byte) As Boolean
        Get
            If cellLabels(index).BackColor = Color.Lime Then Return True

            Return False
        End Get
        Set(ByVal value As Boolean)
            cellLabels(index).BackColor = If(value, Color.Lime, SystemColors.Window)
        End Set
    End Property


#End Region

#Region "Public"


    ''' <summary>
    ''' Returns a boxed Integer. Because both parameters are Byte, the bounds check always passes
    ''' and 1 is returned.
    ''' </summary>
    Public Function SelectRange(ByVal first As Byte, ByVal last As Byte)

        ' Reversed bounds are swapped, so SelectRange(0x40, 0x20) marks 0x20 through 0x40 Lime.
        If first > last Then
            Dim t As Byte = last
            last = first
            first = t
        End If

        If first >= 0 And last <= 255 Then

            For i As Integer = first To last
                cellLabels(i).BackColor = Color.Lime
            Next

        Else
            Return 0
        End If

        Return 1

    End Function

    ''' <summary>
    ''' Mirrors SelectRange, resetting cells to Window. Like it, this does not touch SelectedCells.
    ''' </summary>
    Public Function ClearRange(ByVal first As Byte, ByVal last As Byte)

        If first > last Then
            Dim t As Byte = last
            last = first
            first = t
        End If

        If first >= 0 And last <= 255 Then

            For i As Integer = first To last
                cellLabels(i).BackColor = SystemColors.Window
            Next

        Else
            Return 0
        End If

        Return 1

    End Function

    ''' <summary>
    ''' Relabels each existing cell for the given code page, leaving bytes below 32 blank. It does
    ''' not store codePageNumber, so a direct call leaves CodePage reporting the old value. An
    ''' unknown code page makes GetEncoding throw on the first pass, before any label changes.
    ''' </summary>
    Public Sub ApplyCodePage(ByVal codePageNumber As Integer)

        For i = 0 To 255

            Dim ch As Byte() = System.Text.Encoding.Convert(System.Text.Encoding.GetEncoding(codePageNumber), System.Text.Encoding.UTF8, {CByte(i)})
            If cellLabels(i) IsNot Nothing Then
                cellLabels(i).Text = If(i < 32, "", System.Text.Encoding.UTF8.GetString(ch))
            End If

        Next


    End Sub

#End Region

End Class
