Partial Public Class instantplot
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The plot, captured on a white background as save_as_png does, goes to the report.
    ''' </summary>
    Private Sub AddToReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddToReportToolStripMenuItem.Click
        CartesianChart_instantplot.BackColor = Color.White
        Application.DoEvents()
        Dim bmp As New Bitmap(CartesianChart_instantplot.Width, CartesianChart_instantplot.Height, Imaging.PixelFormat.Format32bppArgb)
        CartesianChart_instantplot.DrawToBitmap(bmp, New Rectangle(0, 0, CartesianChart_instantplot.Width, CartesianChart_instantplot.Height))
        CartesianChart_instantplot.BackColor = Color.Transparent
        Ajoute_image_au_rapport(bmp, "Instant plot: " & treetext)
    End Sub

End Class
