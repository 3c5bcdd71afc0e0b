Partial Public Class IPF

    ' The inverse pole figures side by side in one image (as Save all in one image), added to the
    ' session report.
    Private Sub Add_all_one_image_report()
        Dim les_images As New List(Of Image)
        For Each laxipf_trace As Inverse_Pole_Figure In Lo_xipf_trace.Les_figure_pole_inverse
            les_images.Add(Trace_Figure_papier(laxipf_trace))
        Next
        If les_images.Count = 0 Then Exit Sub
        Ajoute_image_au_rapport(Images_en_ligne(les_images), "Inverse pole figures: " & FileSansExt)
    End Sub

End Class
