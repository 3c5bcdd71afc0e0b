Partial Public Class IPF

    ' The inverse pole figures side by side in one image (as Save all in one image), to the report.
    Private Sub Add_all_one_image_report()
        Dim les_images As New List(Of Bitmap)
        For Each laxipf_trace As Inverse_Pole_Figure In Lo_xipf_trace.Les_figure_pole_inverse
            les_images.Add(CType(Trace_Figure_papier(laxipf_trace), Bitmap))
        Next
        If les_images.Count = 0 Then Exit Sub
        Ajoute_Images_Report(New List(Of Bitmap) From {Assemble_Images(les_images, les_images.Count)}, FileSansExt)
    End Sub

End Class
