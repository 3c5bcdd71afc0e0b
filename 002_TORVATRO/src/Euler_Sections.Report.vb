Partial Public Class Euler_Sections

    ' The shown Euler sections in one image, in rows of up to three, to the report.
    Private Sub add_all_one_image_report()
        Dim les_images As New List(Of Bitmap)
        For Each Euler_section As Une_Euler_Section In lo_ODF_Sections.Les_Sections
            If Euler_section.Affiche_section Then les_images.Add(CType(Trace_Figure_Papier(Euler_section, False), Bitmap))
        Next
        Trace_Figure()
        If les_images.Count = 0 Then Exit Sub
        Ajoute_Images_Report(New List(Of Bitmap) From {Assemble_Images(les_images, 3)}, FileSansExt)
    End Sub

End Class
