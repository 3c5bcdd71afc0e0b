' Shows the detector figure's values under the pointer in Lbl_Local_Val and adds a picture of
' Chart1 to the report. Both handlers read form state set elsewhere: FDP_Detecteur for the figure,
' and FileSansExt for the report caption.
Partial Public Class PROF_Strain_Sin2
    Inherits System.Windows.Forms.Form

    ' Each label folds or unfolds its panel with the size record set at Load, as in PROF_Strain.
    Private Sub Lbl_PROF_Plot_Ligne_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_Plot_Ligne.Click
        repli_Petit_Panel(Me.Panel_PROF_Strain_Plot_Ligne, Me.Panel_PROF_Strain_Plot_Ligne_Taille)
    End Sub

    Private Sub Lbl_PROF_Options_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_Options.Click
        repli_Petit_Panel(Me.Panel_PROF_Strain_Options, Me.Panel_PROF_Strain_Options_Taille)
    End Sub

    Private Sub Lbl_PROF_Data_Sets_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_Data_Sets.Click
        repli_Petit_Panel(Me.Panel_Prof_Strain_Data_set, Me.Panel_Prof_Strain_Data_set_Taille)
    End Sub

    Private Sub Lbl_PROF_Results_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_Results.Click
        repli_Petit_Panel(Me.Panel_PROF_Strain_Results, Me.Panel_PROF_Strain_Results_Taille)
    End Sub

    ''' <summary>
    ''' Alpha, 2theta and intensity of the detector figure under the pointer, in Lbl_Local_Val.
    ''' </summary>
    Private Sub Pic_Box_PROF_Detecteur_MouseMove(sender As Object, e As MouseEventArgs) Handles Pic_Box_PROF_Detecteur.MouseMove
        ' With no detector figure set, the label is left as it was.
        If FDP_Detecteur Is Nothing Then Exit Sub
        Dim Alpha, Eta_loc, Val As Single
        Try
            FDP_Detecteur.Get_Status_Info(e.X, e.Y, Alpha, Eta_loc, Val)
            ' The text reads Ind only when all three values are negative; a single negative value
            ' still prints numbers.
            If Alpha < 0 And Eta_loc < 0 And Val < 0 Then
                Lbl_Local_Val.Text = " | Alpha= Ind,  2Theta= Ind | Current Value:  Ind"
            Else
                ' Worked example: Eta_loc 45 with Eta_max 90 gives 179 - 2·45·90/90 = 89°.
                Lbl_Local_Val.Text = " | Alpha= " & Alpha.ToString("0.## °") & ",  2Theta= " & (179 - 2 * Eta_loc * Eta_max / 90).ToString("#0.### °") &
                                     " | Current Value:  " & Val.ToString("0.###")
            End If
        Catch ex As Exception
            ' Any failure in the lookup or the formatting blanks the label instead of raising.
            Lbl_Local_Val.Text = ""
        End Try
    End Sub

    Private Sub AddToReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddToReportToolStripMenuItem.Click
        ' The bitmap matches the chart's size, and the 1.0 factor keeps that scale.
        Dim bm As New Bitmap(Chart1.Width, Chart1.Height)
        PROFILES.Create_Image_fromChart(Chart1, bm, 1.0F)
        Ajoute_image_au_rapport(bm, "Strain sin2psi: " & FileSansExt)
    End Sub

End Class
