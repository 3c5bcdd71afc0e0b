' Turns the pole figures held in lo_XIPF into report images. Images_PF draws each figure with
' Plot_PF_Papier and collects the bitmaps. The handlers add the marked figure, every figure as a
' separate image, or all figures joined by Images_en_ligne, each titled from FileSansExt.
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
        ' La_Figure_Marque is 1-based, so a value of 1 selects element 0.
        Ajoute_image_au_rapport(Plot_PF_Papier(lo_XIPF.Les_figure_pole(La_Figure_Marque - 1), False), "Pole figure: " & FileSansExt)
    End Sub

    Private Sub Report_All_Separate_Images_Click(sender As Object, e As EventArgs) Handles Report_All_Separate_Images.Click
        Ajoute_Images_Report(Images_PF(), "Pole figures: " & FileSansExt)
    End Sub

    ''' <summary>
    ''' All pole figures side by side in one image.
    ''' </summary>
    Private Sub Report_All_One_Image_Click(sender As Object, e As EventArgs) Handles Report_All_One_Image.Click
        Dim les_images As List(Of Bitmap) = Images_PF()
        ' With no figures, nothing is added to the report.
        If les_images.Count = 0 Then Exit Sub
        Ajoute_image_au_rapport(Images_en_ligne(les_images.Cast(Of Image).ToList()), "Pole figures: " & FileSansExt)
    End Sub

End Class
