Partial Public Class Distrib
    Inherits System.Windows.Forms.Form

    ' The distribution chart in the session report, under the name of the plotted map.
    Private Sub add_distrib_to_report()
        Ajoute_image_au_rapport(Image_du_graphique(CartesianChart1), "Distribution: " & savtreetext)
    End Sub

End Class
