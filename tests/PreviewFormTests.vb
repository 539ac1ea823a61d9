''' <summary>
''' This test shows that an edit made in the preview reaches the source bitmap only when the form
''' closes. The preview shows the 4×5 crop at (3,4). A click on grid cell (1,2) leaves source pixel
''' (4,6) white while the form is open. After Close, that pixel, at (3+1, 4+2), is black and the
''' untouched pixel (3,4) stays white.
''' </summary>
Public Class PreviewFormTests

    <Fact>
    Public Sub AnEditReachesTheSourceImageWhenTheFormCloses()
        Dim source As New Bitmap(20, 20, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Using g = Graphics.FromImage(source)
            g.Clear(Color.White)
        End Using
        Dim preview As New PreviewForm
        preview.MinX = 3
        preview.MinY = 4
        preview.MaxX = 6
        preview.MaxY = 8
        preview.SourceImage = source
        preview.PreviewCanvas.Picture = HexDumpReport.CropImage(source, New Rectangle(3, 4, 4, 5))
        preview.Show()

        ' A left click on cell (1, 2) of the 8-pixel grid sets that pixel black.
        Dim click = GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        click.Invoke(preview.PreviewCanvas, {New MouseEventArgs(MouseButtons.Left, 1, 1 * 8 + 3, 2 * 8 + 3, 0)})
        Assert.Equal(Color.White.ToArgb(), source.GetPixel(4, 6).ToArgb())
        preview.Close()

        Assert.Equal(Color.Black.ToArgb(), source.GetPixel(4, 6).ToArgb())
        Assert.Equal(Color.White.ToArgb(), source.GetPixel(3, 4).ToArgb())
    End Sub

End Class
