''' <summary>
''' Shows one glyph cell by cell for editing. ExportForm fills the fields and PreviewCanvas.Picture
''' before Show.
''' </summary>
Public Class PreviewForm

    ' Where the cropped picture sits in SourceImage, both ends inclusive.
    Public MinX As Integer
    Public MinY As Integer
    Public MaxX As Integer
    Public MaxY As Integer
    ' The glyph's uncropped bitmap, the one Generate! packs.
    Public SourceImage As Bitmap

    Private Sub PreviewForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' The edited picture goes back 1:1 onto the glyph at (MinX, MinY).
        Dim regionWidth As Integer = MaxX - MinX + 1
        Dim regionHeight As Integer = MaxY - MinY + 1
        HexDumpReport.DrawRegion(PreviewCanvas.Picture, New Rectangle(0, 0, regionWidth, regionHeight), _
                                 SourceImage, New Rectangle(MinX, MinY, regionWidth, regionHeight))
    End Sub

End Class
