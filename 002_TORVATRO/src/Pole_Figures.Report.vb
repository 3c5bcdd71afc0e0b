Partial Class Pole_Figures

    ' The pole figures side by side in one image, added to the session report.
    Private Sub Add_All_to_One_to_report()
        Dim les_images As New List(Of Image)
        For Each Uneficher As Pole_Figure In Lo_xipf_trace.Les_figure_pole
            les_images.Add(Plot_PF_Papier(Uneficher, False))
        Next
        If les_images.Count = 0 Then Exit Sub
        Ajoute_image_au_rapport(Images_en_ligne(les_images), "Pole figures: " & FileSansExt)
    End Sub

End Class
