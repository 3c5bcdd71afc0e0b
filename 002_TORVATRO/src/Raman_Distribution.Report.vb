Partial Public Class Raman_Distribution

    ' The distribution chart goes to the report, named after the plotted map.
    Private Sub add_distrib_to_report()
        Ajoute_Images_Report(New List(Of Bitmap) From {Image_du_graphique(CartesianChart1)}, savtreetext)
    End Sub

End Class
