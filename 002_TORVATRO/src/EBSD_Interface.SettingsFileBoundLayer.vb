' Saves the EBSD settings and builds the colored boundary overlay for the EBSD form.
' fichier_ini_write_EBSD writes one named block of the settings text file: a "* name" line, one
' "control value" line per control, and a "* END name" line. The boundary button first rebuilds
' the "Bound Colored" layer through create_layer_bound_colored and can open the
' disorientation-axis projection window. It then sorts the misorientation angles in lo_EBSD.ttheta
' into three angle classes and turns the counts into percentages. create_layer_bound_colored sizes
' its bitmap from PictureBox1.BackgroundImage, so that image must exist before the button is used.
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports TORVATRO.Strain_Window
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Drawing2D
Imports PureHDF
Imports PureHDF.Filters
Imports PureHDF.VOL.Native
Imports System.Security.Cryptography

Partial Public Class EBSD_Interface
    Inherits Form

    ''' <summary>
    ''' Writes the block for the tab named by quoi to a writer that is already open; the caller owns
    ''' ini and must flush and close it. A quoi that matches no Case still gets its header and END
    ''' lines, with nothing between them. Each entry is the control name, one space, then the value,
    ''' so the key ends at the first space.
    ''' </summary>
    Private Sub fichier_ini_write_EBSD(ini As StreamWriter, quoi As String)
        ' VB is case-insensitive, so writeline is the same StreamWriter.WriteLine call used on the
        ' other lines. This header and the END line at the bottom both carry quoi, which marks
        ' where the block starts and stops.
        ini.writeline("* " + quoi)
        Select Case quoi
            Case "EBSD_Orientations"
                ' NumericUpDown.Value is a Decimal, and Decimal.ToString follows the current
                ' culture. A value such as 1.5 is therefore written with the machine's decimal
                ' separator, and reading it back needs the same culture.
                ini.WriteLine("NUD_IPF_1 " + NUD_IPF_1.Value.ToString)
                ini.WriteLine("NUD_IPF_2 " + NUD_IPF_2.Value.ToString)
                ini.WriteLine("NUD_IPF_3 " + NUD_IPF_3.Value.ToString)
                ini.WriteLine("IPF_NUDPhase " + IPF_NUDPhase.Value.ToString)
                ' Boolean.ToString writes "True" or "False", so check boxes and radio buttons are
                ' stored as those two words.
                ini.WriteLine("CB_IPF_allphase " + CB_IPF_allphase.Checked.ToString)


            Case "EBSD_Corrections"
                ' Each radio button of the filter choice gets its own True/False line, so
                ' restoring the selected filter means reading all six of them.
                ini.WriteLine("RB_Kernel_Filtre " + RB_Kernel_Filtre.Checked.ToString)
                ini.WriteLine("RB_High_filtre " + RB_High_filtre.Checked.ToString)
                ini.WriteLine("RB_Kuwahara_Filtre_short " + RB_Kuwahara_Filtre_short.Checked.ToString)
                ini.WriteLine("RB_Low_Filtre " + RB_Low_Filtre.Checked.ToString)
                ini.WriteLine("RB_Kuwahara_Filtre " + RB_Kuwahara_Filtre.Checked.ToString)
                ini.WriteLine("RB_Median_flitre " + RB_Median_flitre.Checked.ToString)
                ini.WriteLine("NUD_iterations_filtre " + NUD_iterations_filtre.Value.ToString)
                ini.WriteLine("NUD_maxanglefiltre " + NUD_maxanglefiltre.Value.ToString)
            Case "EBSD_Boundaries"
                ini.WriteLine("CB_plot_disor_axes " + CB_plot_disor_axes.Checked.ToString)
                ' SelectedItem.ToString needs a selected item, so the combo box must have a
                ' selection before this block is written. The item's text is stored, not its
                ' index.
                ini.WriteLine("ComboBoxColoringBG " + ComboBoxColoringBG.SelectedItem.ToString)
                ini.WriteLine("NUD_show_phase_bound " + NUD_show_phase_bound.Value.ToString)
                ini.WriteLine("CB_show_phase_bound " + CB_show_phase_bound.Checked.ToString)
                ini.WriteLine("CB_nonindexed " + CB_nonindexed.Checked.ToString)
                ini.WriteLine("NUD_sizebound " + NUD_sizebound.Value.ToString)
                ini.WriteLine("NUD_MaxBoundAngle " + NUD_MaxBoundAngle.Value.ToString)
                ini.WriteLine("NUD_MinBoundAngle " + NUD_MinBoundAngle.Value.ToString)
                ini.WriteLine("NUD_axDes_w " + NUD_axDes_w.Value.ToString)
                ini.WriteLine("NUD_axDes_u " + NUD_axDes_u.Value.ToString)
                ini.WriteLine("NUD_AxeTolAng " + NUD_AxeTolAng.Value.ToString)
                ini.WriteLine("NUD_MaxAngle_par " + NUD_MaxAngle_par.Value.ToString)
                ini.WriteLine("NUD_axDes_v " + NUD_axDes_v.Value.ToString)
                ini.WriteLine("NUD_MinAngle_par2 " + NUD_MinAngle_par2.Value.ToString)
                ini.WriteLine("CB_colorbound1 " + CB_colorbound1.Checked.ToString)
                ini.WriteLine("CB_colorbound2 " + CB_colorbound2.Checked.ToString)
                ini.WriteLine("CB_colorbound3 " + CB_colorbound3.Checked.ToString)
                ini.WriteLine("CB_colorbound4 " + CB_colorbound4.Checked.ToString)
                ini.WriteLine("CB_colorbound5 " + CB_colorbound5.Checked.ToString)
                ini.WriteLine("CB_colorbound6 " + CB_colorbound6.Checked.ToString)
                ini.WriteLine("NUD_colorboundmin1 " + NUD_colorboundmin1.Value.ToString)
                ini.WriteLine("NUD_colorboundmin2 " + NUD_colorboundmin2.Value.ToString)
                ini.WriteLine("NUD_colorboundmin3 " + NUD_colorboundmin3.Value.ToString)
                ini.WriteLine("NUD_colorboundmin4 " + NUD_colorboundmin4.Value.ToString)
                ini.WriteLine("NUD_colorboundmin5 " + NUD_colorboundmin5.Value.ToString)
                ini.WriteLine("NUD_colorboundmin6 " + NUD_colorboundmin6.Value.ToString)
                ini.WriteLine("NUD_colorboundmax1 " + NUD_colorboundmax1.Value.ToString)
                ini.WriteLine("NUD_colorboundmax2 " + NUD_colorboundmax2.Value.ToString)
                ini.WriteLine("NUD_colorboundmax3 " + NUD_colorboundmax3.Value.ToString)
                ini.WriteLine("NUD_colorboundmax4 " + NUD_colorboundmax4.Value.ToString)
                ini.WriteLine("NUD_colorboundmax5 " + NUD_colorboundmax5.Value.ToString)
                ini.WriteLine("NUD_colorboundmax6 " + NUD_colorboundmax6.Value.ToString)
                ini.WriteLine("NUD_Th_1 " + NUD_Th_1.Value.ToString)
                ini.WriteLine("NUD_Th_2 " + NUD_Th_2.Value.ToString)
                ini.WriteLine("NUD_Th_3 " + NUD_Th_3.Value.ToString)
                ini.WriteLine("NUD_Th_4 " + NUD_Th_4.Value.ToString)
                ini.WriteLine("NUD_Th_5 " + NUD_Th_5.Value.ToString)
                ini.WriteLine("NUD_Th_6 " + NUD_Th_6.Value.ToString)

                ' Each color is written as four bytes, alpha, red, green and blue, each from 0 to
                ' 255 and separated by spaces. For example, opaque red is written as "btn_color1
                ' 255 255 0 0".
                ini.WriteLine("btn_color1 " + btn_color1.BackColor.A.ToString + " " + btn_color1.BackColor.R.ToString + " " + btn_color1.BackColor.G.ToString + " " + btn_color1.BackColor.B.ToString)
                ini.WriteLine("btn_color2 " + btn_color2.BackColor.A.ToString + " " + btn_color2.BackColor.R.ToString + " " + btn_color2.BackColor.G.ToString + " " + btn_color2.BackColor.B.ToString)
                ini.WriteLine("btn_color3 " + btn_color3.BackColor.A.ToString + " " + btn_color3.BackColor.R.ToString + " " + btn_color3.BackColor.G.ToString + " " + btn_color3.BackColor.B.ToString)
                ini.WriteLine("btn_color4 " + btn_color4.BackColor.A.ToString + " " + btn_color4.BackColor.R.ToString + " " + btn_color4.BackColor.G.ToString + " " + btn_color4.BackColor.B.ToString)
                ini.WriteLine("btn_color5 " + btn_color5.BackColor.A.ToString + " " + btn_color5.BackColor.R.ToString + " " + btn_color5.BackColor.G.ToString + " " + btn_color5.BackColor.B.ToString)
                ini.WriteLine("btn_color6 " + btn_color6.BackColor.A.ToString + " " + btn_color6.BackColor.R.ToString + " " + btn_color6.BackColor.G.ToString + " " + btn_color6.BackColor.B.ToString)


            ' Advanced boundary settings: three exclusion sets (Ex_1 to Ex_3), each with an enable
            ' box, an axis X/Y/Z, an axis tolerance and a min/max pair, all written in no fixed
            ' order.
            Case "EBSD_BoundAdv"
                ini.WriteLine("NUD_arrows_size " + NUD_arrows_size.Value.ToString)
                ini.WriteLine("NUD_kernel_nomals " + NUD_kernel_nomals.Value.ToString)
                ini.WriteLine("NUD_axZ_Ex_3 " + NUD_axZ_Ex_3.Value.ToString)
                ini.WriteLine("NUD_TolAx_Ex_3 " + NUD_TolAx_Ex_3.Value.ToString)
                ini.WriteLine("NUD_axX_Ex_3 " + NUD_axX_Ex_3.Value.ToString)
                ini.WriteLine("CB_Ex_3 " + CB_Ex_3.Checked.ToString)
                ini.WriteLine("NUD_axY_Ex_3 " + NUD_axY_Ex_3.Value.ToString)
                ini.WriteLine("NUD_Max_Ex_3 " + NUD_Max_Ex_3.Value.ToString)
                ini.WriteLine("NUD_Min_Ex_3 " + NUD_Min_Ex_3.Value.ToString)
                ini.WriteLine("NUD_Min_Ex_1 " + NUD_Min_Ex_1.Value.ToString)
                ini.WriteLine("NUD_Max_Ex_1 " + NUD_Max_Ex_1.Value.ToString)
                ini.WriteLine("CB_Ex_1 " + CB_Ex_1.Checked.ToString)
                ini.WriteLine("NUD_axZ_Ex_1 " + NUD_axZ_Ex_1.Value.ToString)
                ini.WriteLine("NUD_axY_Ex_1 " + NUD_axY_Ex_1.Value.ToString)
                ini.WriteLine("NUD_axX_Ex_1 " + NUD_axX_Ex_1.Value.ToString)
                ini.WriteLine("NUD_TolAx_Ex_1 " + NUD_TolAx_Ex_1.Value.ToString)
                ini.WriteLine("NUD_axZ_Ex_2 " + NUD_axZ_Ex_2.Value.ToString)
                ini.WriteLine("NUD_TolAx_Ex_2 " + NUD_TolAx_Ex_2.Value.ToString)
                ini.WriteLine("NUD_axX_Ex_2 " + NUD_axX_Ex_2.Value.ToString)
                ini.WriteLine("CB_Ex_2 " + CB_Ex_2.Checked.ToString)
                ini.WriteLine("NUD_axY_Ex_2 " + NUD_axY_Ex_2.Value.ToString)
                ini.WriteLine("NUD_Max_Ex_2 " + NUD_Max_Ex_2.Value.ToString)
                ini.WriteLine("NUD_Min_Ex_2 " + NUD_Min_Ex_2.Value.ToString)

            ' Grain settings, including the twin criteria and the ComboBoxnbnbg selection, which
            ' also needs a selected item.
            Case "EBSD_Grains"
                ini.WriteLine("RB_twin_orient " + RB_twin_orient.Checked.ToString)
                ini.WriteLine("RB_twin_neig " + RB_twin_neig.Checked.ToString)
                ini.WriteLine("NUD_Twin_AngMax " + NUD_Twin_AngMax.Value.ToString)
                ini.WriteLine("NUD_Twin_AngMin " + NUD_Twin_AngMin.Value.ToString)
                ini.WriteLine("CB_less_fifty " + CB_less_fifty.Checked.ToString)
                ini.WriteLine("NUD_Twin_AX3 " + NUD_Twin_AX3.Value.ToString)
                ini.WriteLine("NUD_Twin_AX1 " + NUD_Twin_AX1.Value.ToString)
                ini.WriteLine("NUD_Twin_AX2 " + NUD_Twin_AX2.Value.ToString)
                ini.WriteLine("NUD_Twin_diso_axe_tol " + NUD_Twin_diso_axe_tol.Value.ToString)
                ini.WriteLine("NUD_phase_grains " + NUD_phase_grains.Value.ToString)
                ini.WriteLine("CB_nophases " + CB_nophases.Checked.ToString)
                ini.WriteLine("NUD_minAngleGrain " + NUD_minAngleGrain.Value.ToString)
                ini.WriteLine("NUD_Exclude " + NUD_Exclude.Value.ToString)
                ini.WriteLine("ComboBoxnbnbg " + ComboBoxnbnbg.SelectedItem.ToString)
                ini.WriteLine("CBFisrtNeig " + CBFisrtNeig.Checked.ToString)
                ini.WriteLine("CB_Grain_from_BC " + CB_Grain_from_BC.Checked.ToString)

            ' Settings for grain-internal maps; ComboBoxColoringBGInt is read through
            ' SelectedItem, so it needs a selection as well.
            Case "EBSD_GrainsInt"
                ini.WriteLine("NUD_arrows_axes_lenght " + NUD_arrows_axes_lenght.Value.ToString)
                ini.WriteLine("CB_plot_disor_axes_IPF " + CB_plot_disor_axes_IPF.Checked.ToString)
                ini.WriteLine("NUD_z_deso_axes_IPF " + NUD_z_deso_axes_IPF.Value.ToString)
                ini.WriteLine("NUD_x_deso_axes_IPF " + NUD_x_deso_axes_IPF.Value.ToString)
                ini.WriteLine("NUD_y_deso_axes_IPF " + NUD_y_deso_axes_IPF.Value.ToString)
                ini.WriteLine("NUD_ph_deso_axes_IPF " + NUD_ph_deso_axes_IPF.Value.ToString)
                ini.WriteLine("NUD_MaxAngle_Int " + NUD_MaxAngle_Int.Value.ToString)
                ini.WriteLine("NUD_MinAngle_Int " + NUD_MinAngle_Int.Value.ToString)
                ini.WriteLine("NUD_show_phase_grain " + NUD_show_phase_grain.Value.ToString)
                ini.WriteLine("CB_show_phase_grain " + CB_show_phase_grain.Checked.ToString)
                ini.WriteLine("CB_Average " + CB_Average.Checked.ToString)
                ini.WriteLine("CB_GB_Int " + CB_GB_Int.Checked.ToString)
                ini.WriteLine("CB_custom " + CB_custom.Checked.ToString)
                ini.WriteLine("CB_Grav " + CB_Grav.Checked.ToString)
                ini.WriteLine("ComboBoxColoringBGInt " + ComboBoxColoringBGInt.SelectedItem.ToString)
                ini.WriteLine("CB_FullFam " + CB_FullFam.Checked.ToString)
                ini.WriteLine("cb_trace_custom_phase " + cb_trace_custom_phase.Checked.ToString)
                ini.WriteLine("CB_ShowTrace " + CB_ShowTrace.Checked.ToString)
                ini.WriteLine("NUD_Tr_k " + NUD_Tr_k.Value.ToString)
                ini.WriteLine("NUD_Tr_size " + NUD_Tr_size.Value.ToString)
                ini.WriteLine("NUD_Tr_h " + NUD_Tr_h.Value.ToString)
                ini.WriteLine("NUD_Tr_l " + NUD_Tr_l.Value.ToString)
                ini.WriteLine("NUD_size_unit_cell " + NUD_size_unit_cell.Value.ToString)

            ' GND map settings; every entry is a check box state or a numeric value, so no
            ' selection is needed here.
            Case "EBSD_GND"
                ini.WriteLine("CB_GND_3D " + CB_GND_3D.Checked.ToString)
                ini.WriteLine("CB_phase_color " + CB_phase_color.Checked.ToString)
                ini.WriteLine("NUD_phase_color " + NUD_phase_color.Value.ToString)
                ini.WriteLine("CB_GB_GND " + CB_GB_GND.Checked.ToString)
                ini.WriteLine("CB_GND_custom_scale " + CB_GND_custom_scale.Checked.ToString)
                ini.WriteLine("CB_GND_Below " + CB_GND_Below.Checked.ToString)
                ini.WriteLine("NUD_Burgers_vector " + NUD_Burgers_vector.Value.ToString)
                ini.WriteLine("NUD_MaxAngleGND " + NUD_MaxAngleGND.Value.ToString)
                ini.WriteLine("NUD_MinAngleGND " + NUD_MinAngleGND.Value.ToString)
                ini.WriteLine("NUD_belowval " + NUD_belowval.Value.ToString)
                ini.WriteLine("CB_GND_GND " + CB_GND_GND.Checked.ToString)
                ini.WriteLine("CB_Burgers_vector " + CB_Burgers_vector.Checked.ToString)
                ini.WriteLine("CB_GND_refstep " + CB_GND_refstep.Checked.ToString)
                ini.WriteLine("CB_CRYSTAL_GND " + CB_CRYSTAL_GND.Checked.ToString)
                ini.WriteLine("CB_GND_all_Compo " + CB_GND_all_Compo.Checked.ToString)
                ini.WriteLine("NUD_below " + NUD_below.Value.ToString)
                ini.WriteLine("NUD_GND_colorbar_factor " + NUD_GND_colorbar_factor.Value.ToString)

            Case "EBSD_Miscellaneous"
                ini.WriteLine("CB_DISCLI_GND " + CB_DISCLI_GND.Checked.ToString)
                ini.WriteLine("CB_phase_colorDCL " + CB_phase_colorDCL.Checked.ToString)
                ini.WriteLine("NUD_phase_colorDCL " + NUD_phase_colorDCL.Value.ToString)
                ini.WriteLine("CB_GB_DCL " + CB_GB_DCL.Checked.ToString)
                ini.WriteLine("CB_logscaleDCL " + CB_logscaleDCL.Checked.ToString)
                ini.WriteLine("NUD_refstepDCL " + NUD_refstepDCL.Value.ToString)
                ini.WriteLine("NUD_MaxAngleDCL " + NUD_MaxAngleDCL.Value.ToString)
                ini.WriteLine("NUD_MinAngleDCL " + NUD_MinAngleDCL.Value.ToString)
                ini.WriteLine("CB_DCL_custom_scale " + CB_DCL_custom_scale.Checked.ToString)

            ' This block holds a single entry, the phase number used for statistics.
            Case "EBSD_Statistics"
                ini.WriteLine("RES_NUDPhase " + RES_NUDPhase.Value.ToString)

            Case "EBSD_Textures"
                ini.WriteLine("CB_create_atmROT " + CB_create_atmROT.Checked.ToString)
                ini.WriteLine("RB_y_in_a " + RB_y_in_a.Checked.ToString)
                ini.WriteLine("RB_x_in_a " + RB_x_in_a.Checked.ToString)
                ini.WriteLine("NUD_Isotropic_part_texture " + NUD_Isotropic_part_texture.Value.ToString)
                ini.WriteLine("NUD_phase_tex_ebsd " + NUD_phase_tex_ebsd.Value.ToString)
                ' CB_Sample_Sym_Texture and CB_Method_texture below are combo boxes saved by their
                ' selected item's text.
                ini.WriteLine("CB_Sample_Sym_Texture " + CB_Sample_Sym_Texture.SelectedItem.ToString)
                ini.WriteLine("NUD_gauss_texture " + NUD_gauss_texture.Value.ToString)
                ini.WriteLine("NUD_box_texture " + NUD_box_texture.Value.ToString)
                ini.WriteLine("NUD_rang_pair_texture " + NUD_rang_pair_texture.Value.ToString)
                ini.WriteLine("CB_Method_texture " + CB_Method_texture.SelectedItem.ToString)
                ini.WriteLine("NUD_rang_impair_texture " + NUD_rang_impair_texture.Value.ToString)

            Case "EBSD_Partitioning"
                ini.WriteLine("CB_parti_NOT_1 " + CB_parti_NOT_1.Checked.ToString)
                ini.WriteLine("CB_parti_NOT_3 " + CB_parti_NOT_3.Checked.ToString)
                ini.WriteLine("RB_parti_OR_23 " + RB_parti_OR_23.Checked.ToString)
                ini.WriteLine("RB_parti_AND_23 " + RB_parti_AND_23.Checked.ToString)
                ini.WriteLine("CB_parti_NOT_2 " + CB_parti_NOT_2.Checked.ToString)
                ini.WriteLine("RB_parti_OR_12 " + RB_parti_OR_12.Checked.ToString)
                ini.WriteLine("RB_parti_AND_12 " + RB_parti_AND_12.Checked.ToString)
                ' The three partition criteria CB_Parti_1 to CB_Parti_3 are combo boxes, each
                ' saved with its min/max pair. The AND/OR radio buttons that join criteria 1–2 and
                ' 2–3 are saved as separate True/False lines.
                ini.WriteLine("CB_Parti_3 " + CB_Parti_3.SelectedItem.ToString)
                ini.WriteLine("NUD_Parti_min_3 " + NUD_Parti_min_3.Value.ToString)
                ini.WriteLine("NUD_Parti_max_3 " + NUD_Parti_max_3.Value.ToString)
                ini.WriteLine("CB_Parti_2 " + CB_Parti_2.SelectedItem.ToString)
                ini.WriteLine("NUD_Parti_min_2 " + NUD_Parti_min_2.Value.ToString)
                ini.WriteLine("NUD_Parti_max_2 " + NUD_Parti_max_2.Value.ToString)
                ini.WriteLine("NUD_Parti_Quantities " + NUD_Parti_Quantities.Value.ToString)
                ini.WriteLine("CB_Parti_1 " + CB_Parti_1.SelectedItem.ToString)
                ini.WriteLine("NUD_Parti_min_1 " + NUD_Parti_min_1.Value.ToString)
                ini.WriteLine("NUD_Parti_max_1 " + NUD_Parti_max_1.Value.ToString)
                ini.WriteLine("NUD_trim_Y2_CC " + NUD_trim_Y2_CC.Value.ToString)
                ini.WriteLine("NUD_trim_Y1_CC " + NUD_trim_Y1_CC.Value.ToString)
                ini.WriteLine("NUD_trim_X2_CC " + NUD_trim_X2_CC.Value.ToString)
                ini.WriteLine("NUD_trim_X1_CC " + NUD_trim_X1_CC.Value.ToString)
                ini.WriteLine("CB_Area " + CB_Area.Checked.ToString)
            Case "EBSD_Tools"
                ini.WriteLine("RB_export_to_txt " + RB_export_to_txt.Checked.ToString)
                ini.WriteLine("CB_export_orli_grain " + CB_export_orli_grain.Checked.ToString)
                ini.WriteLine("NUD_export_nbgrain " + NUD_export_nbgrain.Value.ToString)
                ini.WriteLine("NUD_export_nbor " + NUD_export_nbor.Value.ToString)
                ini.WriteLine("RB_export_to_orli " + RB_export_to_orli.Checked.ToString)
                ini.WriteLine("RB_export_to_smt " + RB_export_to_smt.Checked.ToString)
                ini.WriteLine("RB_export_to_ctf " + RB_export_to_ctf.Checked.ToString)
                ini.WriteLine("NUD_export_orli_phase " + NUD_export_orli_phase.Value.ToString)
                ini.WriteLine("NUD_everyini " + NUD_everyini.Value.ToString)
                ini.WriteLine("NUD_everyto " + NUD_everyto.Value.ToString)
                ' The nine values NUD_11 to NUD_33 are written out of row order; since each line
                ' carries its own name, a reader that matches on names gets the same result.
                ini.WriteLine("NUD_33 " + NUD_33.Value.ToString)
                ' CB_filtre is saved by its selected item's text, so it must have a selection.
                ini.WriteLine("CB_filtre " + CB_filtre.SelectedItem.ToString)
                ini.WriteLine("NUD_23 " + NUD_23.Value.ToString)
                ini.WriteLine("NUD_13 " + NUD_13.Value.ToString)
                ini.WriteLine("NUD_32 " + NUD_32.Value.ToString)
                ini.WriteLine("NUD_11 " + NUD_11.Value.ToString)
                ini.WriteLine("NUD_31 " + NUD_31.Value.ToString)
                ini.WriteLine("NUD_12 " + NUD_12.Value.ToString)
                ini.WriteLine("NUD_22 " + NUD_22.Value.ToString)
                ini.WriteLine("NUD_21 " + NUD_21.Value.ToString)
        End Select
        ' The closing marker repeats quoi, so each block can be found by matching "* quoi" with "*
        ' END quoi".
        ini.writeline("* END " + quoi)

    End Sub

    ''' <summary>
    ''' Rebuilds the colored boundary layer, can open the disorientation-axis window, and then
    ''' updates the boundary-angle percentages in bound35, bound515 and bound15.
    ''' </summary>
    Private Sub btn_bound_Click(sender As Object, e As EventArgs) Handles btn_bound.Click

        ' The layer is drawn first, with toshow set to True, so it exists and is listed before any
        ' counting takes place.
        create_layer_bound_colored(True)

        ' aiguillageaxe is set before the window is shown and initialised, and initval runs after
        ' Show.
        If CB_plot_disor_axes.Checked Then
            aiguillageaxe = "boundaries"
            DesoAxesProj.Show()
            DesoAxesProj.initval()
        End If
        Dim i As Integer
        Dim sum As Integer = 0



        ' The thresholds are in radians to match ttheta: 3° ≈ 0.0524, 5° ≈ 0.0873 and 15° ≈
        ' 0.2618. Angles below 3° fall into no class and are not counted.
        Dim anglemin35 As Single = 3 * Math.PI / 180
        Dim anglemax35 As Single = 5 * Math.PI / 180
        Dim anglemax515 As Single = 15 * Math.PI / 180

        ' Each pixel has two angle columns, 0 and 1, and each is tested on its own, so one pixel
        ' can add up to two counts. For example, ttheta(i,0)=0.1 (about 5.7°) adds to bound515,
        ' and ttheta(i,1)=0.3 (about 17°) adds to bound15.
        For i = 0 To lo_EBSD.nbpix - 1
            ' The classes are half-open ranges, [3°,5°) and [5°,15°). An angle of exactly 5° is
            ' caught by the second range, not the first, so no angle is counted twice.
            If lo_EBSD.ttheta(i, 0) >= anglemin35 And lo_EBSD.ttheta(i, 0) < anglemax35 Then
                bound35 += 1
            End If
            If lo_EBSD.ttheta(i, 1) >= anglemin35 And lo_EBSD.ttheta(i, 1) < anglemax35 Then
                bound35 += 1
            End If
            If lo_EBSD.ttheta(i, 0) >= anglemax35 And lo_EBSD.ttheta(i, 0) < anglemax515 Then
                bound515 += 1
            End If
            If lo_EBSD.ttheta(i, 1) >= anglemax35 And lo_EBSD.ttheta(i, 1) < anglemax515 Then
                bound515 += 1
            End If
            ' The top class has no upper limit, so every angle from 15° upward lands here.
            If lo_EBSD.ttheta(i, 0) >= anglemax515 Then
                bound15 += 1
            End If
            If lo_EBSD.ttheta(i, 1) >= anglemax515 Then
                bound15 += 1
            End If


        Next
        ' sum counts only the angles that were classed, so the three percentages add up to about
        ' 100 whatever share of angles was below 3°.
        sum = bound35 + bound515 + bound15
        ' The zero guard keeps the divisions from running when no angle reached 3°, and all three
        ' values are set to 0 instead. For example, counts of 2, 6 and 12 give sum 20 and
        ' percentages 10, 30 and 60.
        If sum > 0 Then
            bound35 = (bound35 / sum) * 100
            bound515 = (bound515 / sum) * 100
            bound15 = (bound15 / sum) * 100
        Else
            bound35 = 0
            bound515 = 0
            bound15 = 0
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the "Bound Colored" overlay from scratch on every call and registers it as the last
    ''' layer. PictureBox1.BackgroundImage must be set, because its size fixes the layer size. PGB,
    ''' i_step and n_step pass unchanged to draw_TALLAZA_colored, and toshow passes to
    ''' CreateMyListView_layer.
    ''' </summary>
    Public Sub create_layer_bound_colored(toshow As Boolean, Optional PGB As Boolean = False, Optional i_step As Integer = 0, Optional n_step As Integer = 0)
        'EBDSD load the colored map

        'size of layer
        layer_scale = 4
        ' The tests run in order and each later one overrides the earlier, so the scale falls as
        ' the image widens. Widths up to 2000 keep 4, 2001–3000 give 3, 3001–4000 give 2, and
        ' above 4000 give 1. A 2500-pixel-wide image therefore gets a 7500-pixel-wide layer.
        If PictureBox1.BackgroundImage.Width > 2000 Then
            layer_scale = 3
        End If
        If PictureBox1.BackgroundImage.Width > 3000 Then
            layer_scale = 2
        End If
        If PictureBox1.BackgroundImage.Width > 4000 Then
            layer_scale = 1
        End If

        ' The old layer is taken out of listlayer and its resources are released before the field
        ' is replaced. The ?. lets the first call, when no layer exists yet, skip libere.
        listlayer.Remove(layer_TALLAZA_COLOR)
        layer_TALLAZA_COLOR?.libere()
        layer_TALLAZA_COLOR = New LAYER
        layer_TALLAZA_COLOR.nommap = "Bound Colored"
        ' Removing the name before adding it keeps "Bound Colored" in list_layer_TALLAZA only
        ' once, and always at the end, however many times the layer is rebuilt.
        list_layer_TALLAZA.Remove("Bound Colored")
        list_layer_TALLAZA.Add("Bound Colored")
        ' Format32bppArgb keeps an alpha channel. A new bitmap starts fully transparent, so only
        ' what draw_TALLAZA_colored paints covers the underlying map.
        layer_TALLAZA_COLOR.limage = New Bitmap(CInt(PictureBox1.BackgroundImage.Width * layer_scale), CInt(PictureBox1.BackgroundImage.Height * layer_scale), Imaging.PixelFormat.Format32bppArgb)
        ' legraphic is the drawing surface handed to draw_TALLAZA_colored below, and it stays tied
        ' to this bitmap for as long as the layer exists.
        layer_TALLAZA_COLOR.legraphic = Graphics.FromImage(layer_TALLAZA_COLOR.limage)

        ' excludebound runs before drawing and only when at least one of the three exclusion sets
        ' is enabled, so the drawing step sees the exclusions already applied.
        If CB_Ex_1.Checked Or CB_Ex_2.Checked Or CB_Ex_3.Checked Then
            excludebound()
        End If

        ' The drawing starts at origin 0,0 and uses the same layer_scale as the bitmap, so
        ' boundaries line up with pixel positions multiplied by the scale.
        draw_TALLAZA_colored(layer_TALLAZA_COLOR.legraphic, 0, 0, layer_scale, PGB, i_step, n_step)
        ' The Remove before Add leaves exactly one listlayer entry for this layer, placed last, so
        ' it is painted over the layers already in the list.
        listlayer.Remove(layer_TALLAZA_COLOR)
        listlayer.Add(layer_TALLAZA_COLOR)
        'update the layer menu
        CreateMyListView_layer(layer_TALLAZA_COLOR.nommap, toshow)

    End Sub

End Class
