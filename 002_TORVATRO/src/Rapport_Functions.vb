''' <summary>
''' Figures of the chart windows for their "Add to report" (Report_Images.Ajoute_Images_Report).
''' </summary>
Module Rapport_Functions

    ''' <summary>
    ''' The chart as it shows, on a white background (as the windows save it as PNG).
    ''' </summary>
    Public Function Image_du_graphique(ByVal lechart As Control) As Bitmap
        Dim couleur As Color = lechart.BackColor
        lechart.BackColor = Color.White
        Application.DoEvents()
        Dim bmp As New Bitmap(lechart.Width, lechart.Height, Imaging.PixelFormat.Format32bppArgb)
        lechart.DrawToBitmap(bmp, New Rectangle(0, 0, lechart.Width, lechart.Height))
        lechart.BackColor = couleur
        Return bmp
    End Function

End Module
