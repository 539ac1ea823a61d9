' Shows a bitmap as an enlarged grid, one cell per bitmap pixel, and lets the user paint cells
' black with the left button or white with the right button by clicking or dragging. Assigning
' Picture sizes the client area to the bitmap's dimensions times PixelSize. Paint redraws the
' gridlines and then every cell from the bitmap. Mouse edits go both to the screen and into the
' stored bitmap, which is the same object the caller assigned, so edits persist across repaints.
' Cell counts are always the client size integer-divided by m_PixelSize.
Partial Public Class PixelCanvas

#Region " My "

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Magnitude Property
    Private m_PixelSize As Integer = 8

    Private m_LastPoint As Point

    Public Property PixelSize() As Integer
        Get
            Return m_PixelSize
        End Get
        Set(ByVal Value As Integer)
            ' The cell counts are taken with the old size before it changes, so the grid keeps its
            ' dimensions; e.g. an 80x40 client at size 8 is 10x5 cells, and setting 4 gives a
            ' 40x20 client.
            Dim cellsWide As Integer
            Dim cellsHigh As Integer
            cellsWide = Me.ClientSize.Width \ m_PixelSize
            cellsHigh = Me.ClientSize.Height \ m_PixelSize
            m_PixelSize = Value
            Me.ClientSize = New Size(cellsWide * m_PixelSize, cellsHigh * m_PixelSize)
            Me.Invalidate()
        End Set
    End Property

    Public Property CanvasWidth() As Integer
        Get
            ' Partial cells are dropped: an 83-pixel-wide client at size 8 gives 10.
            Return Me.ClientSize.Width \ m_PixelSize
        End Get
        Set(ByVal Value As Integer)
            ' Value is in cells, not pixels; the height is kept.
            Me.ClientSize = New System.Drawing.Size(Value * m_PixelSize, Me.ClientSize.Height)
        End Set
    End Property

    Public Property CanvasHeight() As Integer
        Get
            Return Me.ClientSize.Height \ m_PixelSize
        End Get
        Set(ByVal Value As Integer)
            Me.ClientSize = New System.Drawing.Size(Me.ClientSize.Width, Value * m_PixelSize)
        End Set
    End Property

    'Background Image for 'pasting' on
    Private m_Picture As Bitmap

    Public Property Picture() As Bitmap
        Get
            Return m_Picture
        End Get
        Set(ByVal Value As Bitmap)
            m_Picture = Value
            If Not m_Picture Is Nothing Then
                ' Each setter preserves the other dimension, so these two calls together give a
                ' client of Width*size by Height*size. Assigning Nothing leaves the size
                ' unchanged.
                Me.CanvasWidth = m_Picture.Width
                Me.CanvasHeight = m_Picture.Height
            End If
        End Set
    End Property

    'Setpixel for Nonbitmap use
    Private Sub SetCanvasPixel(ByVal x As Integer, ByVal y As Integer, ByVal fillColor As Color)
        ' Offsetting by 1 and shrinking by 1 leaves the gridline on the cell's left and top edges
        ' visible; at size 8, cell (2,3) fills x 17..23 and y 25..31, between the lines at 16/24
        ' and 24/32.
        Dim rect As New Rectangle(x * m_PixelSize + 1, y * m_PixelSize + 1, m_PixelSize - 1, m_PixelSize - 1)
        Dim g As Graphics
        ' Drawing goes straight to the screen, not through Paint, so it lasts only until the next
        ' repaint; the mouse handlers also update m_Picture so that Paint reproduces it.
        g = Me.CreateGraphics
        Dim brush As New SolidBrush(fillColor)
        g.FillRectangle(brush, rect)
        brush.Dispose()
        g.Dispose()
    End Sub

    Private Sub PixelCanvas_BackgroundImageLayoutChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackgroundImageLayoutChanged
    End Sub

    Private Sub PixelCanvas_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        DrawCanvas()
    End Sub

    Private Sub DrawCanvas()
        Dim g As Graphics = Me.CreateGraphics
        Dim shade As Byte
        Dim x As Integer
        Dim y As Integer

        'Make gridlines
        For y = 0 To Me.ClientSize.Height - 1
            ' A line is drawn on every row that is a multiple of the cell size, e.g. rows 0, 8,
            ' 16, 24 and 32 for a 40-pixel height at size 8.
            If y Mod m_PixelSize = 0 Then g.DrawLine(Pens.Black, New Point(0, y), New Point(Me.ClientSize.Width - 1, y))
        Next

        'Make gridlines
        For x = 0 To Me.ClientSize.Width - 1
            If x Mod m_PixelSize = 0 Then g.DrawLine(Pens.Black, New Point(x, 0), New Point(x, Me.ClientSize.Height - 1))
        Next

        'If not Nothing, draw Background image
        If Not m_Picture Is Nothing Then
            For x = 0 To m_Picture.Width - 1
                For y = 0 To m_Picture.Height - 1
                    ' Only the green channel is used, so each cell shows a gray level. The pure
                    ' black and white written by the mouse handlers come back unchanged.
                    shade = m_Picture.GetPixel(x, y).G
                    Me.SetCanvasPixel(x, y, Color.FromArgb(255, shade, shade, shade))
                Next
            Next
        End If

        g.Dispose()
    End Sub

    'like Get Pixel but for non-bitmap
    Private Function GetCanvasPixel(ByVal x As Integer, ByVal y As Integer) As Color
        If Not m_Picture Is Nothing Then
            ' x and y are client coordinates in screen pixels and are divided by the cell size
            ' here. Points outside the bitmap read as White.
            If x < 0 Or y < 0 Or x \ m_PixelSize >= m_Picture.Width Or y \ m_PixelSize >= m_Picture.Height Then Return Color.White
            Dim shade As Byte
            shade = m_Picture.GetPixel(x \ m_PixelSize, y \ m_PixelSize).G
            Return Color.FromArgb(255, shade, shade, shade)
        Else
            Return Color.White
        End If

    End Function

    Private Sub PixelCanvas_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
    End Sub

    'These are non-bitmap allowed, so tries to set the pixel..
    Private Sub PixelCanvas_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Dim pixelColor As Color = Me.GetCanvasPixel(e.X, e.Y)

        If m_Picture Is Nothing Then Exit Sub
        ' VB integer division truncates toward zero, so e.X = -1 gives cell 0; the explicit
        ' negative test stops drags that leave the left or top edge from painting cell 0.
        ' Bitmap.SetPixel would throw for columns or rows beyond the bitmap.
        If e.X < 0 Or e.Y < 0 Or e.X \ m_PixelSize >= m_Picture.Width Or e.Y \ m_PixelSize >= m_Picture.Height Then Exit Sub

        ' Only the left and right buttons paint, so moving the mouse with no button held changes
        ' nothing.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.SetCanvasPixel(e.X \ m_PixelSize, e.Y \ m_PixelSize, Color.Black)
            m_Picture.SetPixel(e.X \ m_PixelSize, e.Y \ m_PixelSize, Color.Black)
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Me.SetCanvasPixel(e.X \ m_PixelSize, e.Y \ m_PixelSize, Color.White)
            m_Picture.SetPixel(e.X \ m_PixelSize, e.Y \ m_PixelSize, Color.White)
        End If
    End Sub

    Private Sub PixelCanvas_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        ' Handles a click without movement, converting the click position to a cell as MouseMove
        ' does.
        Dim cell As New Point(e.X \ m_PixelSize, e.Y \ m_PixelSize)
        Dim pixelColor As Color = Me.GetCanvasPixel(e.X \ m_PixelSize, e.Y \ m_PixelSize)

        If m_Picture Is Nothing Then Exit Sub
        ' The same bounds rule as MouseMove, tested in cell units after the division.
        If Not (cell.X < m_Picture.Width And cell.Y < m_Picture.Height And cell.X >= 0 And cell.Y >= 0) Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.SetCanvasPixel(cell.X, cell.Y, Color.Black)
            m_Picture.SetPixel(cell.X, cell.Y, Color.Black)
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Me.SetCanvasPixel(cell.X, cell.Y, Color.White)
            m_Picture.SetPixel(cell.X, cell.Y, Color.White)
        End If

    End Sub

#End Region

End Class
