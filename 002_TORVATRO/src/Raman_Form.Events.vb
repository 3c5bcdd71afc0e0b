Partial Public Class Raman_Form
    Inherits System.Windows.Forms.Form

    Private Sub AddMapToReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddMapToReportToolStripMenuItem.Click
        Ajoute_Images_Report(New List(Of Bitmap) From {savemapasclipboard2_raman(currentmap_raman, True, False, CB_Map_Only.Checked, False)}, H5TORVATRO_File_Info.filename_sans_ext)
    End Sub

    ''' <summary>
    ''' Every map goes to the report, one image each; the current map is the last one after.
    ''' </summary>
    Private Sub AddAllMapsToReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddAllMapsToReportToolStripMenuItem.Click
        Dim les_images As New List(Of Bitmap)
        For i As Integer = 0 To listmap_raman.Count - 1
            currentmap_raman = listmap_raman(i)
            les_images.Add(savemapasclipboard2_raman(currentmap_raman, True, False, CB_Map_Only.Checked, False))
        Next
        Ajoute_Images_Report(les_images, H5TORVATRO_File_Info.filename_sans_ext)
    End Sub

End Class
