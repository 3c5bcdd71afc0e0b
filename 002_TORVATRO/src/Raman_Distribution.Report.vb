Partial Public Class Raman_Distribution

    ' The distribution chart in the session report, under the name of the plotted map.
    Private Sub add_distrib_to_report()
        Ajoute_image_au_rapport(Image_du_graphique(CartesianChart1), "Raman distribution: " & savtreetext)
    End Sub

End Class
