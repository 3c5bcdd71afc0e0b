' Sends pole figures to the report, drawn by Plot_PF_Papier with the same False argument. One
' handler sends the marked figure, whose index is one-based, and the other sends every figure as a
' separate image.
Partial Public Class Pole_Figures
    Inherits System.Windows.Forms.Form

    Private Sub ToolStrip_Add_Report_Click(sender As Object, e As EventArgs) Handles ToolStrip_Add_Report.Click
        Ajoute_image_au_rapport(Plot_PF_Papier(Lo_xipf_trace.Les_figure_pole(La_Figure_Marque - 1), False), "Pole figure: " & FileSansExt)
    End Sub

    ''' <summary>
    ''' Every pole figure goes to the report, one image each.
    ''' </summary>
    Private Sub Add_All_to_Several_Click(sender As Object, e As EventArgs) Handles Add_All_to_Several.Click
        Dim les_images As New List(Of Bitmap)
        For Each Uneficher As Pole_Figure In Lo_xipf_trace.Les_figure_pole
            les_images.Add(CType(Plot_PF_Papier(Uneficher, False), Bitmap))
        Next
        Ajoute_Images_Report(les_images, "Pole figures: " & FileSansExt)
    End Sub

End Class
