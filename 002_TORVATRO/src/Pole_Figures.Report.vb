Partial Class Pole_Figures

    ' All pole figures in one image, in rows of up to three, to the report.
    Private Sub Add_All_to_One_to_report()
        Dim les_images As New List(Of Bitmap)
        For Each Uneficher As Pole_Figure In Lo_xipf_trace.Les_figure_pole
            les_images.Add(CType(Plot_PF_Papier(Uneficher, False), Bitmap))
        Next
        If les_images.Count = 0 Then Exit Sub
        Ajoute_Images_Report(New List(Of Bitmap) From {Assemble_Images(les_images, 3)}, FileSansExt)
    End Sub

End Class
