Partial Public Class Raman_Instant_Plot

    ' The instant plot in the session report, under the name of the plotted maps.
    Private Sub AddToReportToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Ajoute_image_au_rapport(Image_du_graphique(CartesianChart_instantplot), "Instant plot: " & treetext)
    End Sub

End Class
