' Renders inverse pole figures and adds them to the report. The menu item adds only the marked
' figure, read with La_Figure_Marque as a 1-based index, while the other handler renders every
' loaded figure through Trace_Figure_papier and sends the list under one shared title.
Partial Public Class IPF
    Inherits System.Windows.Forms.Form

    Private Sub Add2ReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Add2ReportToolStripMenuItem.Click
        ' A figure must be marked first, because La_Figure_Marque - 1 is used as the index.
        Ajoute_image_au_rapport(Trace_Figure_papier(Lo_xipf_trace.Les_figure_pole_inverse(La_Figure_Marque - 1)), "Inverse pole figure: " & FileSansExt)
    End Sub

    ''' <summary>
    ''' Every inverse pole figure goes to the report, one image each.
    ''' </summary>
    Private Sub Add_all_several_images_Click(sender As Object, e As EventArgs) Handles Add_all_several_images.Click
        Dim les_images As New List(Of Bitmap)
        For Each laxipf_trace As Inverse_Pole_Figure In Lo_xipf_trace.Les_figure_pole_inverse
            les_images.Add(CType(Trace_Figure_papier(laxipf_trace), Bitmap))
        Next
        Ajoute_Images_Report(les_images, "Inverse pole figures: " & FileSansExt)
    End Sub

End Class
