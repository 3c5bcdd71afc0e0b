Partial Public Class Prof_Strain_Complet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The chart, as Copy to clipboard renders it, goes to the report.
    ''' </summary>
    Private Sub AddToReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddToReportToolStripMenuItem.Click
        Dim bmp As New Bitmap(Chart1.Width, Chart1.Height)
        PROFILES.Create_Image_fromChart(Chart1, bmp, 1.0F)
        Ajoute_image_au_rapport(bmp, "Strain: " & FileSansExt)
    End Sub

End Class
