Partial Public Class Raman_Instant_Plot

    ' The instant plot goes to the report, named after the plotted maps.
    Private Sub AddToReportToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Ajoute_Images_Report(New List(Of Bitmap) From {Image_du_graphique(CartesianChart_instantplot)}, treetext)
    End Sub

End Class
