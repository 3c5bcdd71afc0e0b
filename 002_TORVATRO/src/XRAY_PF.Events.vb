Partial Public Class XRAY_PF
    Inherits System.Windows.Forms.Form

    Private Function Images_PF() As List(Of Bitmap)
        Dim les_images As New List(Of Bitmap)
        For Each pf As Pole_Figure In lo_XIPF.Les_figure_pole
            les_images.Add(CType(Plot_PF_Papier(pf, False), Bitmap))
        Next
        Return les_images
    End Function

    Private Sub ToolStrip_Add_Report_Click(sender As Object, e As EventArgs) Handles ToolStrip_Add_Report.Click
        Ajoute_Images_Report(New List(Of Bitmap) From {CType(Plot_PF_Papier(lo_XIPF.Les_figure_pole(La_Figure_Marque - 1), False), Bitmap)}, FileSansExt)
    End Sub

    Private Sub Report_All_Separate_Images_Click(sender As Object, e As EventArgs) Handles Report_All_Separate_Images.Click
        Ajoute_Images_Report(Images_PF(), FileSansExt)
    End Sub

    ''' <summary>
    ''' All pole figures in one image, in rows of up to three.
    ''' </summary>
    Private Sub Report_All_One_Image_Click(sender As Object, e As EventArgs) Handles Report_All_One_Image.Click
        Dim les_images As List(Of Bitmap) = Images_PF()
        If les_images.Count = 0 Then Exit Sub
        Ajoute_Images_Report(New List(Of Bitmap) From {Assemble_Images(les_images, 3)}, FileSansExt)
    End Sub

End Class
