Partial Public Class Euler_Sections
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The marked section (the reference frame, 1220, is kept in section 0) goes to the report.
    ''' </summary>
    Private Sub ToolStrip_Add_Report_Click(sender As Object, e As EventArgs) Handles ToolStrip_Add_Report.Click
        Dim Index_Section_Tableau As Integer = If(La_Section_Marque = 1220, 0, La_Section_Marque - 1)
        Dim bmp As Bitmap = CType(Trace_Figure_Papier(lo_ODF_Sections.Les_Sections.Item(Index_Section_Tableau), False), Bitmap)
        Trace_Figure()
        Ajoute_image_au_rapport(bmp, "Euler section: " & FileSansExt)
    End Sub

    ''' <summary>
    ''' Every shown section goes to the report, one image each.
    ''' </summary>
    Private Sub Add_All_Several_Image_Click(sender As Object, e As EventArgs) Handles Add_All_Several_Image.Click
        Dim les_images As New List(Of Bitmap)
        For Each Euler_Section As Une_Euler_Section In lo_ODF_Sections.Les_Sections
            If Euler_Section.Affiche_section Then les_images.Add(CType(Trace_Figure_Papier(Euler_Section, False), Bitmap))
        Next
        Trace_Figure()
        Ajoute_Images_Report(les_images, "Euler sections: " & FileSansExt)
    End Sub

End Class
