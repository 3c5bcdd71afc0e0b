' Event handlers of the Detect2D form for display options, plus lecture_param, which copies every
' option control into Lo_X_2D: the detector geometry, the mask, the plotting flags, the ten peak
' slots and the phase list. Most handlers store the new choice in a control and redraw with
' Trace_Cliche_Courant only when Flag_Calcul_Auto is set. Heavier changes run lecture_param, then
' Corrige_tout, then Trace_tout, in that order, so corrections and drawing use the settings just
' read. The shared state is Lo_X_2D, Flag_Calcul_Auto, flag_sort and Intens_min/Intens_max, and
' lecture_param does nothing while flag_sort is True.
Imports System.Math
Imports System.Threading.Thread
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord
Imports Accord.Math
Imports Accord.Math.Geometry
Imports Accord.Statistics
Imports Accord.Imaging
Imports Accord.Imaging.Filters
Imports System.Windows.Threading
Imports System.Windows.Media
Imports System.Windows.Media.Animation
Imports LiveCharts
Imports LiveCharts.Wpf
Imports PureHDF
Imports System.Collections.Concurrent
Imports System.Windows.Media.Media3D

Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the gamma-2theta channel (Color_Channel 6). It rescales the interest range to that
    ''' channel's data and runs the correction and drawing pipeline one or more times.
    ''' </summary>
    Private Sub RdB_Canal_Gamma_2Theta_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Canal_Gamma_2Theta.CheckedChanged
        'affiche le canal en cours
        If RdB_Canal_Gamma_2Theta.Checked Then
            ' With no Lo_X_2D loaded, checking the radio button changes nothing.
            If Lo_X_2D IsNot Nothing Then
                ' Checking the None layer makes lecture_param set Layer_Color_Channel to 0.
                ' lecture_param sets Color_Channel only when one of the other channel radio
                ' buttons is checked, so the 6 set here survives it.
                RdB_Layer_None.Checked = True
                Lo_X_2D.Color_Channel = 6
                If Flag_Calcul_Auto Then
                    ' InStr matches "tif" anywhere in the lower-cased extension, so both ".TIF"
                    ' and ".tiff" take the False branch; every other extension passes True.
                    If InStr(Lo_X_2D.FileName_Ext.ToLower, "tif") > 0 Then
                        Lo_X_2D.Read_Cliche(Lo_X_2D.Current_Cliche, Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(Lo_X_2D.Current_Cliche).Nom_Fichier, False)
                    Else
                        Lo_X_2D.Read_Cliche(Lo_X_2D.Current_Cliche, Lo_X_2D.Dirname + "\" + Lo_X_2D.Les_Cliches(Lo_X_2D.Current_Cliche).Nom_Fichier, True)
                    End If
                    ' In auto mode the image is reread from disk, then drawn once with the old
                    ' interest range before the range is recomputed below.
                    affiche_data_MES()
                    lecture_param()
                    Corrige_tout()
                    Trace_tout()
                    ' The lower bound is clamped at zero and the upper one is not: a channel
                    ' spanning -3.2 to 48 gives minscale 0 and maxscale 48.
                    Lo_X_2D.minscale = Max(Lo_X_2D.Le_Cliche_Courant.thet_gam.AsParallel.Min(), 0)
                    Lo_X_2D.maxscale = Lo_X_2D.Le_Cliche_Courant.thet_gam.AsParallel.Max
                    ' The range is clamped only against each control's Maximum, so it must already
                    ' be at or above the control's Minimum. A maxscale of 70000 with a Maximum of
                    ' 65535 shows 65535.
                    NUD_Interest_min.Value = CSng(Min(Lo_X_2D.minscale, CSng(NUD_Interest_min.Maximum)))
                    NUD_Interest_max.Value = CSng(Min(Lo_X_2D.maxscale, CSng(NUD_Interest_max.Maximum)))
                    ' Intens_min and Intens_max take the clamped control values, not the raw
                    ' minscale and maxscale.
                    Intens_max = NUD_Interest_max.Value
                    Intens_min = NUD_Interest_min.Value
                    ' A second pass is needed because lecture_param copies minscale and maxscale
                    ' back from NUD_Interest_min and NUD_Interest_max. The new range reaches the
                    ' drawing only through those controls.
                    lecture_param()
                    Corrige_tout()
                    Trace_tout()
                End If

                ' This block runs in both modes, so with Flag_Calcul_Auto set the pipeline runs
                ' three times. Without auto mode the file is not reread, and the range computed
                ' below only updates the controls and Intens_min/Intens_max without redrawing.
                affiche_data_MES()
                lecture_param()
                Corrige_tout()
                Trace_tout()
                Lo_X_2D.minscale = Max(Lo_X_2D.Le_Cliche_Courant.thet_gam.AsParallel.Min(), 0)
                Lo_X_2D.maxscale = Lo_X_2D.Le_Cliche_Courant.thet_gam.AsParallel.Max
                NUD_Interest_min.Value = CSng(Min(Lo_X_2D.minscale, CSng(NUD_Interest_min.Maximum)))
                NUD_Interest_max.Value = CSng(Min(Lo_X_2D.maxscale, CSng(NUD_Interest_max.Maximum)))
                Intens_max = NUD_Interest_max.Value
                Intens_min = NUD_Interest_min.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Width and Height are integers, so each product is rounded to the nearest whole pixel, ties
    ''' to even. A width of 4 gives 4.4, which rounds back to 4, so widths under 5 never grow, while
    ''' 5 gives 5.5, which becomes 6.
    ''' </summary>
    Private Sub ToolStripButton_Xray_Zoom_Plus_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Xray_Zoom_Plus.Click
        PictureBox1.Width = PictureBox1.Width * 1.1
        PictureBox1.Height = PictureBox1.Height * 1.1
    End Sub

    Private Sub ToolStripButton_Xray_Zoom_moins_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Xray_Zoom_moins.Click
        ' Division also rounds to the nearest integer: 5 / 1.1 is 4.55, which returns 5, so sizes
        ' under 6 never shrink. Zooming in and out by steps need not return exactly to the
        ' starting size.
        PictureBox1.Width = PictureBox1.Width / 1.1
        PictureBox1.Height = PictureBox1.Height / 1.1
    End Sub

    ''' <summary>
    ''' The button's BackColor is where the chosen text colour is kept; lecture_param copies it into
    ''' Lo_X_2D.Ecriture_Couleur. ColorDialog1 is shared with the line-colour button, so it opens on
    ''' the last colour picked by either.
    ''' </summary>
    Private Sub Btn_Couleur_Font_Click(sender As Object, e As EventArgs) Handles Btn_Couleur_Font.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            Btn_Couleur_Font.BackColor = ColorDialog1.Color
            If Flag_Calcul_Auto Then
                Trace_Cliche_Courant()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The line colour is kept on this button and read by lecture_param into
    ''' Lo_X_2D.Couleur_Traits. Cancelling the dialog leaves it unchanged.
    ''' </summary>
    Private Sub Btn_Couleur_Trait_Click(sender As Object, e As EventArgs) Handles Btn_Couleur_Trait.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            Btn_Couleur_Trait.BackColor = ColorDialog1.Color
            If Flag_Calcul_Auto Then
                Trace_Cliche_Courant()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Outside auto mode the new thickness is only picked up the next time lecture_param runs.
    ''' </summary>
    Private Sub NUD_Line_Thickness_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Line_Thickness.ValueChanged
        If Flag_Calcul_Auto Then
            Trace_Cliche_Courant()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the thickness control: redraw now only in auto mode.
    ''' </summary>
    Private Sub NUD_Font_Size_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Font_Size.ValueChanged
        If Flag_Calcul_Auto Then
            Trace_Cliche_Courant()
        End If
    End Sub

    ''' <summary>
    ''' lecture_param is not called here before the pipeline, unlike in the channel handler.
    ''' checkcheckstate runs first, and Corrige_tout runs before Trace_tout.
    ''' </summary>
    Private Sub ToolStrip_Compo_Click(sender As Object, e As EventArgs) Handles ToolStrip_Compo.Click
        checkcheckstate()
        Corrige_tout()
        Trace_tout()
    End Sub

    Private Sub Btn_Edit_Param_Click(sender As Object, e As EventArgs) Handles Btn_Edit_Param.Click

        ' The current values are transferred before X2_D_Param is shown, so the window opens with
        ' them. Show is not modal, so affiche_data_premier_TIFF(0) runs while that window is open.
        Transfert_to_Parameter()
        X2_D_Param.Show()
        affiche_data_premier_TIFF(0)
    End Sub

    Private Sub ToolStripBtn_Plot_2Theta_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Plot_2Theta.Click
    End Sub

    ''' <summary>
    ''' Reads all option controls into Lo_X_2D so that Corrige_tout and Trace_tout work on the
    ''' current settings. Callers run it before those two, and it skips everything while flag_sort
    ''' is True.
    ''' </summary>
    Private Sub lecture_param()
        If Not flag_sort Then
            ' Binning is stored first because the binned pixel sizes and the binned sample
            ' distance below are derived from it.
            Lo_X_2D.Les_Parametres.Binning = NUD_Binning.Value
            With Lo_X_2D.le_Detecteur
                .X_centre_mm_bin = NUD_Xcentre.Value
                .Y_centre_mm_bin = NUD_Ycentre.Value
                ' The one centre value from NUD_Xcentre and NUD_Ycentre is written unchanged to
                ' the binned, CCD and mm fields alike.
                .X_centre_CCD = .X_centre_mm_bin
                .Y_centre_CCD = .Y_centre_mm_bin
                .X_centre_mm = .X_centre_mm_bin
                .Y_centre_mm = .Y_centre_mm_bin
                ' A 0.1 mm pixel with binning 2 gives a binned pixel of 0.2 mm.
                .Pixel_Size_X_mm_bin = .pixel_size_X_mm * Lo_X_2D.Les_Parametres.Binning
                .Pixel_Size_Y_mm_bin = .pixel_size_Y_mm * Lo_X_2D.Les_Parametres.Binning
                .Sample_Distance_mm = NUD_Distance.Value
                ' The distance in pixels uses the X pixel size only. For example, 100 mm over 0.1
                ' mm gives 1000 px, and binning 2 then gives 500 binned px.
                .Sample_Distance_px = .Sample_Distance_mm / .pixel_size_X_mm
                .Sample_Distance_px_bin = .Sample_Distance_px / Lo_X_2D.Les_Parametres.Binning
                .Dividing_Factor = NUD_Dividing_Factor.Value
            End With

            ' Both branches copy the radius and centre, and only Masque_bord differs (1 or 0). The
            ' mask geometry is therefore kept while the mask is switched off.
            If CB_Mask.Checked Then
                Lo_X_2D.Les_Parametres.Masque_bord = 1
                Lo_X_2D.Les_Parametres.Masque_bord_rayon = NUD_Mask_Radius.Value
                Lo_X_2D.Les_Parametres.Masque_bord_X_C = NUD_Mask_X_C.Value
                Lo_X_2D.Les_Parametres.Masque_bord_Y_C = NUD_Mask_Y_C.Value
            Else
                Lo_X_2D.Les_Parametres.Masque_bord = 0
                Lo_X_2D.Les_Parametres.Masque_bord_rayon = NUD_Mask_Radius.Value
                Lo_X_2D.Les_Parametres.Masque_bord_X_C = NUD_Mask_X_C.Value
                Lo_X_2D.Les_Parametres.Masque_bord_Y_C = NUD_Mask_Y_C.Value
            End If
            Lo_X_2D.Ecriture_FontSize = NUD_Font_Size.Value
            Lo_X_2D.Ecriture_Couleur = Btn_Couleur_Font.BackColor
            Lo_X_2D.Epaisseur_traits = NUD_Line_Thickness.Value
            Lo_X_2D.Couleur_Traits = Btn_Couleur_Trait.BackColor

            'lecture_plot_2D
            Lo_X_2D.minscale = NUD_Interest_min.Value
            ' minscale and maxscale are overwritten from the interest controls on every call, so
            ' any range computed elsewhere must first be written to those controls.
            Lo_X_2D.maxscale = NUD_Interest_max.Value
            Lo_X_2D.Les_Parametres.Gamma_Inf = NUD_Gamma_Inf.Value
            Lo_X_2D.Les_Parametres.Gamma_Sup = NUD_Gamma_Sup.Value
            Lo_X_2D.Les_Parametres.Gamma_Step = NUD_Pas_Gamma.Value
            Lo_X_2D.Les_Parametres.Dtheta_Inf = NUD_2theta_Inf.Value
            Lo_X_2D.Les_Parametres.Dtheta_Sup = NUD_2theta_Sup.Value
            Lo_X_2D.Les_Parametres.Dtheta_Step = NUD_Pas_2theta.Value
            ' All ten peak slots, 0 to 9, are filled from their own rows of controls, whatever
            ' FDP_Nb holds.
            Lo_X_2D.Les_Parametres.FDP_Nb = NUD_nbfigure.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_inf(0) = NUD_gamInf_0.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_inf(1) = NUD_gamInf_1.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_inf(2) = NUD_gamInf_2.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_inf(3) = NUD_gamInf_3.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_inf(4) = NUD_gamInf_4.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_inf(5) = NUD_gamInf_5.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_inf(6) = NUD_gamInf_6.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_inf(7) = NUD_gamInf_7.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_inf(8) = NUD_gamInf_8.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_inf(9) = NUD_gamInf_9.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_sup(0) = NUD_gamSup_0.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_sup(1) = NUD_gamSup_1.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_sup(2) = NUD_gamSup_2.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_sup(3) = NUD_gamSup_3.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_sup(4) = NUD_gamSup_4.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_sup(5) = NUD_gamSup_5.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_sup(6) = NUD_gamSup_6.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_sup(7) = NUD_gamSup_7.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_sup(8) = NUD_gamSup_8.Value
            Lo_X_2D.Les_Parametres.FDP_Gamma_sup(9) = NUD_gamSup_9.Value
            Lo_X_2D.Les_Parametres.FDP_thetai(0) = NUD_pic_sta_0.Value
            Lo_X_2D.Les_Parametres.FDP_thetai(1) = NUD_pic_sta_1.Value
            Lo_X_2D.Les_Parametres.FDP_thetai(2) = NUD_pic_sta_2.Value
            Lo_X_2D.Les_Parametres.FDP_thetai(3) = NUD_pic_sta_3.Value
            Lo_X_2D.Les_Parametres.FDP_thetai(4) = NUD_pic_sta_4.Value
            Lo_X_2D.Les_Parametres.FDP_thetai(5) = NUD_pic_sta_5.Value
            Lo_X_2D.Les_Parametres.FDP_thetai(6) = NUD_pic_sta_6.Value
            Lo_X_2D.Les_Parametres.FDP_thetai(7) = NUD_pic_sta_7.Value
            Lo_X_2D.Les_Parametres.FDP_thetai(8) = NUD_pic_sta_8.Value
            Lo_X_2D.Les_Parametres.FDP_thetai(9) = NUD_pic_sta_9.Value
            Lo_X_2D.Les_Parametres.FDP_thetaf(0) = NUD_pic_end_0.Value
            Lo_X_2D.Les_Parametres.FDP_thetaf(1) = NUD_pic_end_1.Value
            Lo_X_2D.Les_Parametres.FDP_thetaf(2) = NUD_pic_end_2.Value
            Lo_X_2D.Les_Parametres.FDP_thetaf(3) = NUD_pic_end_3.Value
            Lo_X_2D.Les_Parametres.FDP_thetaf(4) = NUD_pic_end_4.Value
            Lo_X_2D.Les_Parametres.FDP_thetaf(5) = NUD_pic_end_5.Value
            Lo_X_2D.Les_Parametres.FDP_thetaf(6) = NUD_pic_end_6.Value
            Lo_X_2D.Les_Parametres.FDP_thetaf(7) = NUD_pic_end_7.Value
            Lo_X_2D.Les_Parametres.FDP_thetaf(8) = NUD_pic_end_8.Value
            Lo_X_2D.Les_Parametres.FDP_thetaf(9) = NUD_pic_end_9.Value
            Lo_X_2D.Les_Parametres.FDP_index_phase(0) = NUD_Ph_0.Value
            Lo_X_2D.Les_Parametres.FDP_index_phase(1) = NUD_Ph_1.Value
            Lo_X_2D.Les_Parametres.FDP_index_phase(2) = NUD_Ph_2.Value
            Lo_X_2D.Les_Parametres.FDP_index_phase(3) = NUD_Ph_3.Value
            Lo_X_2D.Les_Parametres.FDP_index_phase(4) = NUD_Ph_4.Value
            Lo_X_2D.Les_Parametres.FDP_index_phase(5) = NUD_Ph_5.Value
            Lo_X_2D.Les_Parametres.FDP_index_phase(6) = NUD_Ph_6.Value
            Lo_X_2D.Les_Parametres.FDP_index_phase(7) = NUD_Ph_7.Value
            Lo_X_2D.Les_Parametres.FDP_index_phase(8) = NUD_Ph_8.Value
            Lo_X_2D.Les_Parametres.FDP_index_phase(9) = NUD_Ph_9.Value
            ' Slot k takes its line colour from the BackColor of Button(k+1).
            Lo_X_2D.Les_Parametres.FDP_couleurdroites(0) = Button1.BackColor
            Lo_X_2D.Les_Parametres.FDP_couleurdroites(1) = Button2.BackColor
            Lo_X_2D.Les_Parametres.FDP_couleurdroites(2) = Button3.BackColor
            Lo_X_2D.Les_Parametres.FDP_couleurdroites(3) = Button4.BackColor
            Lo_X_2D.Les_Parametres.FDP_couleurdroites(4) = Button5.BackColor
            Lo_X_2D.Les_Parametres.FDP_couleurdroites(5) = Button6.BackColor
            Lo_X_2D.Les_Parametres.FDP_couleurdroites(6) = Button7.BackColor
            Lo_X_2D.Les_Parametres.FDP_couleurdroites(7) = Button8.BackColor
            Lo_X_2D.Les_Parametres.FDP_couleurdroites(8) = Button9.BackColor
            Lo_X_2D.Les_Parametres.FDP_couleurdroites(9) = Button10.BackColor

            Lo_X_2D.Les_Parametres.FDP_Xh(0) = NUD_h_0.Value
            Lo_X_2D.Les_Parametres.FDP_Xh(1) = NUD_h_1.Value
            Lo_X_2D.Les_Parametres.FDP_Xh(2) = NUD_h_2.Value
            Lo_X_2D.Les_Parametres.FDP_Xh(3) = NUD_h_3.Value
            Lo_X_2D.Les_Parametres.FDP_Xh(4) = NUD_h_4.Value
            Lo_X_2D.Les_Parametres.FDP_Xh(5) = NUD_h_5.Value
            Lo_X_2D.Les_Parametres.FDP_Xh(6) = NUD_h_6.Value
            Lo_X_2D.Les_Parametres.FDP_Xh(7) = NUD_h_7.Value
            Lo_X_2D.Les_Parametres.FDP_Xh(8) = NUD_h_8.Value
            Lo_X_2D.Les_Parametres.FDP_Xh(9) = NUD_h_9.Value

            Lo_X_2D.Les_Parametres.FDP_Xk(0) = NUD_k_0.Value
            Lo_X_2D.Les_Parametres.FDP_Xk(1) = NUD_k_1.Value
            Lo_X_2D.Les_Parametres.FDP_Xk(2) = NUD_k_2.Value
            Lo_X_2D.Les_Parametres.FDP_Xk(3) = NUD_k_3.Value
            Lo_X_2D.Les_Parametres.FDP_Xk(4) = NUD_k_4.Value
            Lo_X_2D.Les_Parametres.FDP_Xk(5) = NUD_k_5.Value
            Lo_X_2D.Les_Parametres.FDP_Xk(6) = NUD_k_6.Value
            Lo_X_2D.Les_Parametres.FDP_Xk(7) = NUD_k_7.Value
            Lo_X_2D.Les_Parametres.FDP_Xk(8) = NUD_k_8.Value
            Lo_X_2D.Les_Parametres.FDP_Xk(9) = NUD_k_9.Value

            Lo_X_2D.Les_Parametres.FDP_Xl(0) = NUD_l_0.Value
            Lo_X_2D.Les_Parametres.FDP_Xl(1) = NUD_l_1.Value
            Lo_X_2D.Les_Parametres.FDP_Xl(2) = NUD_l_2.Value
            Lo_X_2D.Les_Parametres.FDP_Xl(3) = NUD_l_3.Value
            Lo_X_2D.Les_Parametres.FDP_Xl(4) = NUD_l_4.Value
            Lo_X_2D.Les_Parametres.FDP_Xl(5) = NUD_l_5.Value
            Lo_X_2D.Les_Parametres.FDP_Xl(6) = NUD_l_6.Value
            Lo_X_2D.Les_Parametres.FDP_Xl(7) = NUD_l_7.Value
            Lo_X_2D.Les_Parametres.FDP_Xl(8) = NUD_l_8.Value
            Lo_X_2D.Les_Parametres.FDP_Xl(9) = NUD_l_9.Value

            Lo_X_2D.Plot_Limites_FDP_2Theta = CB_Trace_Limites_FDP_2theta.Checked

            ' Each checked radio button overwrites the previous one. If none of these is checked,
            ' as with the gamma-2theta button, Color_Channel keeps its earlier value.
            If RdB_Canal_Intensite.Checked Then Lo_X_2D.Color_Channel = 1
            If RdB_Canal_2Theta.Checked Then Lo_X_2D.Color_Channel = 2
            If RdB_Canal_Gamma.Checked Then Lo_X_2D.Color_Channel = 3
            If RdB_Canal_Phi.Checked Then Lo_X_2D.Color_Channel = 4
            If RdB_Canal_Khi.Checked Then Lo_X_2D.Color_Channel = 5
            If RdB_Canal_Sum.Checked Then Lo_X_2D.Color_Channel = 7

            ' Plot_Carto and Plot_Contour mirror their check boxes on every call.
            If CB_Plot_Map.Checked Then
                Lo_X_2D.Plot_Carto = True
            Else
                Lo_X_2D.Plot_Carto = False
            End If
            If CB_Plot_Contour.Checked Then
                Lo_X_2D.Plot_Contour = True
            Else
                Lo_X_2D.Plot_Contour = False
            End If

            If RdB_Layer_Canal_Intensite.Checked Then Lo_X_2D.Layer_Color_Channel = 1
            If RdB_Layer_Canal_2Theta.Checked Then Lo_X_2D.Layer_Color_Channel = 2
            If RdB_Layer_Canal_Gamma.Checked Then Lo_X_2D.Layer_Color_Channel = 3
            If RdB_Layer_Canal_Phi.Checked Then Lo_X_2D.Layer_Color_Channel = 4
            If RdB_Layer_Canal_Khi.Checked Then Lo_X_2D.Layer_Color_Channel = 5
            If RdB_Layer_Canal_Sum.Checked Then Lo_X_2D.Layer_Color_Channel = 7
            ' The None layer maps to 0, the same codes as the main channel otherwise.
            If RdB_Layer_None.Checked Then Lo_X_2D.Layer_Color_Channel = 0
            If CB_Layer_Plot_Map.Checked Then
                Lo_X_2D.Layer_Plot_Carto = True
            Else
                Lo_X_2D.Layer_Plot_Carto = False
            End If
            If CB_Layer_Plot_Contour.Checked Then
                Lo_X_2D.Layer_Plot_Contour = True
            Else
                Lo_X_2D.Layer_Plot_Contour = False
            End If

            ' Both fill modes are reset to these fixed values on each call, replacing whatever was
            ' set before.
            Lo_X_2D.Color_Fill = 2
            Lo_X_2D.Layer_Color_Fill = 1

            Lo_X_2D.Plot_Dtheta_Axe = ToolStripBtn_2Theta_Axis.Checked
            Lo_X_2D.Plot_Limites_FDP = ToolStripBtn_2Theta_Limits.Checked
            Lo_X_2D.Plot_Gamma_Zone = ToolStripBtn_Integration_Limits.Checked
            Lo_X_2D.Plot_Composantes = ToolStrip_Compo.Checked
            Lo_X_2D.Les_Parametres.Integration_Method = NUD_Integration.Value

            Lo_X_2D.Complement_Khi = CB_Complement_Khi.Checked

            ' The flood-fill codes are 0 (none), 11 (rows), 22 (columns) and 1 (from file). With
            ' no button checked, the previous mode stays.
            If RdB_No_FloodFill.Checked Then Lo_X_2D.Corrections.Flood_Fill_mode = 0
            If RdB_Row_FloodFill.Checked Then Lo_X_2D.Corrections.Flood_Fill_mode = 11
            If RdB_Col_FloodFill.Checked Then Lo_X_2D.Corrections.Flood_Fill_mode = 22
            If RdB_File_FloodFill.Checked Then Lo_X_2D.Corrections.Flood_Fill_mode = 1

            Lo_X_2D.Nb_Phases = NUD_nbphase.Value
            ' The phase list is rebuilt from the first Nb_Phases entries of Five_Phases: a value
            ' of 3 adds entries 0, 1 and 2. Five_Phases must therefore hold at least Nb_Phases
            ' entries.
            Lo_X_2D.Les_Phases.Clear()
            For k = 0 To Lo_X_2D.Nb_Phases - 1
                Lo_X_2D.Les_Phases.Add(Five_Phases(k))
            Next

            ' For each k from 0 through Nb_Phases, counts the peak slots whose phase index equals
            ' k+1 and whose panel is visible. With slots 0 to 2 visible on phases 1, 1, 2 and the
            ' rest hidden, FDP_picPhase(0) is 2 and FDP_picPhase(1) is 1.
            For k = 0 To Lo_X_2D.Nb_Phases
                ' Each count is reset before the inner loop, so repeated calls do not add up.
                Lo_X_2D.Les_Parametres.FDP_picPhase(k) = 0
                For j = 0 To 9
                    If Lo_X_2D.Les_Parametres.FDP_index_phase(j) = k + 1 And Pan_FDP_Visible(j) Then
                        Lo_X_2D.Les_Parametres.FDP_picPhase(k) += 1
                    End If
                Next
            Next

        End If
    End Sub

End Class
