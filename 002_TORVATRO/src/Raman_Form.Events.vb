Partial Public Class Raman_Form
    Inherits System.Windows.Forms.Form

    Private Sub AddMapToReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddMapToReportToolStripMenuItem.Click
        Ajoute_image_au_rapport(savemapasclipboard2_raman(currentmap_raman, True, False, CB_Map_Only.Checked, False), currentmap_raman.titre)
    End Sub

    ''' <summary>
    ''' Every map goes to the report, one image each; the current map is the last one after.
    ''' </summary>
    Private Sub AddAllMapsToReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddAllMapsToReportToolStripMenuItem.Click
        For i As Integer = 0 To listmap_raman.Count - 1
            currentmap_raman = listmap_raman(i)
            Ajoute_image_au_rapport(savemapasclipboard2_raman(currentmap_raman, True, False, CB_Map_Only.Checked, False), currentmap_raman.titre)
        Next
    End Sub

End Class
