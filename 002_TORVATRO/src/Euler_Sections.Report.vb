Partial Public Class Euler_Sections

    ' The displayed Euler sections side by side in one image, added to the session report.
    Private Sub add_all_one_image_report()
        Dim les_images As New List(Of Image)
        For Each Euler_section As Une_Euler_Section In lo_ODF_Sections.Les_Sections
            If Euler_section.Affiche_section Then les_images.Add(Trace_Figure_Papier(Euler_section, True))
        Next
        If les_images.Count = 0 Then Exit Sub
        Ajoute_image_au_rapport(Images_en_ligne(les_images), "Euler sections: " & FileSansExt)
    End Sub

End Class
