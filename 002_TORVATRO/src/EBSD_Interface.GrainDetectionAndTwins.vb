' Drives grain detection, intragranular disorientation maps and twin detection from the EBSD form,
' and shows their results in form controls. Each long operation sets the shared progress counters
' N_Step_G (total steps) and I_Step_G (current step) before calling the Grain_Detection, Internal
' or Twins workers, and resets both to zero afterwards. Grain statistics and twin flags are read
' from shared arrays (nbgrain, surface, Flag_Gr_Twin, nbgrainTwins, surfaceTwins) filled by those
' workers. Maps and layers are replaced by removing the old entry from listmap or listlayer and
' adding the new one, so each appears once, at the end. The mother-grain export rebuilds the Euler
' angle arrays from twin-merged grains and saves them as a new dataset.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.FileIO
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Math
Imports NationalInstruments.DAQmx
Imports HDF.PInvoke
Imports TORVATRO.TORVATRO_HDF5
Imports Accord.Video.FFMPEG
Imports System.Drawing.Imaging
Imports System.Runtime

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs grain detection, then fills the results tree with the grain count and the average
    ''' equivalent-circle grain size. The step total is 5 plus one per phase; for example, 2 phases
    ''' give 7 progress steps.
    ''' </summary>
    Public Sub vazy_grain_detection(flag_completion As Boolean, Optional PGB As Boolean = True)
        Dim GD As New Grain_Detection
        N_Step_G = 5 + lo_EBSD.Nbphase
        I_Step_G = 0
        ' Both counters are reset right after detection, so a progress bar that reads them sees no
        ' stale values once the call returns.
        GD.detectgr(flag_completion, PGB, False, True)
        N_Step_G = 0
        I_Step_G = 0

        Panel_EBSD_Grains_Detection.Height = 351

        lbl_grain_info_required.Visible = False
        TW_Grains_Resutls.Nodes.Clear()
        ' A phase number above zero shows that phase's statistics only; zero shows the totals over
        ' all phases.
        If RES_NUDPhase.Value > 0 Then
            TW_Grains_Resutls.Nodes.Add("Nb of grains (Phases: " + RES_NUDPhase.Value.ToString + "): " + nbgrainhase(RES_NUDPhase.Value).ToString)
            TW_Grains_Resutls.Nodes.Add("<gr. size> (EqCA) (Phases:" + RES_NUDPhase.Value.ToString + ") :   " + Math.Round(AverageGrainSize_phase(RES_NUDPhase.Value), 3).ToString)
        Else
            TW_Grains_Resutls.Nodes.Add("Nb of grains (All Phases): " + nbgrain.ToString)
            TW_Grains_Resutls.Nodes.Add("<gr. size> (EqCA) (All Phases): " + Math.Round(AverageGrainSize, 3).ToString)
        End If
        TW_Grains_Resutls.ExpandAll()
    End Sub

    Private Sub btn_redraw_grainmaps_Click(sender As Object, e As EventArgs) Handles btn_redraw_grainmaps.Click
        ' GrSize stays Nothing until grain detection has run, so a full detection is needed first;
        ' otherwise only the maps are redrawn from the existing grains.
        If GrSize Is Nothing Then
            vazy_grain_detection(False, True)
        Else
            Dim mm As New Grain_Detection
            mm.redraw_grain_maps(True)
        End If
    End Sub

    ''' <summary>
    ''' The neighbour count choice only takes part when first neighbours are selected.
    ''' </summary>
    Private Sub CBFisrtNeig_CheckedChanged(sender As Object, e As EventArgs) Handles CBFisrtNeig.CheckedChanged
        If CBFisrtNeig.Checked = True Then
            ComboBoxnbnbg.Enabled = True
        Else
            ComboBoxnbnbg.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The same numeric box serves two thresholds. Ticking it sets a band-contrast tolerance with
    ''' default 10, and unticking sets a disorientation angle in degrees with default 5.
    ''' </summary>
    Private Sub CB_Grain_from_BC_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Grain_from_BC.CheckedChanged
        If CB_Grain_from_BC.Checked Then
            NUD_minAngleGrain.Value = 10
            Label76.Text = "Band Contrast Tolerance >="

        Else
            NUD_minAngleGrain.Value = 5
            Label76.Text = "Grain Tolerance Angle (°) >="
        End If
    End Sub

    Private Sub btn_Internal_Click(sender As Object, e As EventArgs) Handles btn_Internal.Click
        calcul_internal()
    End Sub

    ''' <summary>
    ''' Estimates how many progress steps the selected internal-disorientation maps will take,
    ''' before any work starts. Maps whose data already exist (ladesograv, ladesoaver, ladesocustom
    ''' not Nothing) cost fewer steps. Rec adds one step per map for recomputation. Example: no
    ''' grains yet, gravity map ticked with no data, and IPF axes with gravity ticked gives 5 + 6 +
    ''' 1 = 12.
    ''' </summary>
    Public Function trouve_nbstep_internal(rec As Boolean)
        trouve_nbstep_internal = 0
        ' Grain detection is counted again when no grains exist or when the reference-grain choice
        ' differs from the one saved in sav_bqp.
        If GrSize Is Nothing Or sav_bqp <> CB_Reference_Grain_Int.SelectedItem Then
            trouve_nbstep_internal = trouve_nbstep_internal + 5 '15 possibles etape grain detecton + estimation reference
        End If

        If CB_Grav.Checked = True And ladesograv Is Nothing Then
            trouve_nbstep_internal = trouve_nbstep_internal + 6 'grande carte + carte de gravite
            If CB_Reference_Grain_Int.SelectedItem = "Minimum Disorientation (3)" Or CB_Reference_Grain_Int.SelectedItem = "(2) and (3)" Or CB_Reference_Grain_Int.SelectedItem = "Best Quality Pattern (2)" Or CB_Reference_Grain_Int.SelectedItem = "Best Quality Pattern Old" Then
                '6 possible etape K.A.M. 
            End If
        ElseIf CB_Grav.Checked = True And Not ladesograv Is Nothing Then
            trouve_nbstep_internal = trouve_nbstep_internal + 5 'grande carte 
            If rec = True Then
                trouve_nbstep_internal = trouve_nbstep_internal + 1 'K.A.M. + Best PQ calc 
            End If
        End If

        ' And binds tighter than Or, so this branch is taken whenever CB_Average is checked, or
        ' when CB_GOSoverD is checked and ladesoaver is Nothing.
        If CB_Average.Checked Or CB_GOSoverD.Checked And ladesoaver Is Nothing Then
            trouve_nbstep_internal = trouve_nbstep_internal + 6 'grande carte average KAM
            If CB_GOSoverD.Checked = True Then
                trouve_nbstep_internal = trouve_nbstep_internal + 1 'max 2 etp
            End If
        ElseIf CB_Average.Checked Or CB_GOSoverD.Checked And Not ladesoaver Is Nothing Then
            trouve_nbstep_internal = trouve_nbstep_internal + 6 'grande carte 
            If rec = True Then
                trouve_nbstep_internal = trouve_nbstep_internal + 1 'K.A.M. + Best PQ calc 
            End If
            If CB_GOSoverD.Checked = True Then
                trouve_nbstep_internal = trouve_nbstep_internal + 1 'max 2 etp
            End If
        End If

        If CB_custom.Checked = True And ladesocustom Is Nothing Then
            trouve_nbstep_internal = trouve_nbstep_internal + 5 '6 possible etape K.A.M.
        ElseIf CB_custom.Checked = True And Not ladesocustom Is Nothing Then
            trouve_nbstep_internal = trouve_nbstep_internal + 4 'grande carte 
            If rec = True Then
                trouve_nbstep_internal = trouve_nbstep_internal + 1 'K.A.M. + Best PQ calc
            End If
        End If

        ' The IPF axis maps add one step for each map type that is ticked.
        If CB_plot_disor_axes_IPF.Checked Then
            'grande carte axe de designation (on saute celles avec K.A.M si elle sont deja calculer) 
            If CB_Grav.Checked Then
                trouve_nbstep_internal = trouve_nbstep_internal + 1
            End If
            If CB_Average.Checked Then
                trouve_nbstep_internal = trouve_nbstep_internal + 1
            End If
            If CB_custom.Checked Then
                trouve_nbstep_internal = trouve_nbstep_internal + 1
            End If
        End If
    End Function

    ''' <summary>
    ''' Redraws the internal-disorientation maps. Where the data of a map already exist, the redraw
    ''' routine is used instead of a new computation.
    ''' </summary>
    Private Sub btn_redraw_grint_Click(sender As Object, e As EventArgs) Handles btn_redraw_grint.Click

        Dim Fctinterne As New Internal


        ' False leaves out the recomputation steps, because a redraw reuses existing data.
        N_Step_G = trouve_nbstep_internal(False)

        I_Step_G = 0
        ' An existing K.A.M. map costs one more step. It is taken out of listmap, replotted with
        ' the current colour bar, limits and boundary colour, and added back, so it appears only
        ' once.
        If Not KAM Is Nothing Then
            N_Step_G += 1
            listmap.Remove(map_KAM)
            I_Step_G += 1
            map_KAM.plotleKAM_de_merde(KAM, "K.A.M.    ", "", colorbar_desoint.name, NUD_KAM_min_deso.Value, NUD_KAM_max_deso.Value, btn_showGB_grainint.BackColor, True, I_Step_G, N_Step_G)
            listmap.Add(map_KAM)
        End If
        If CB_Grav.Checked = True And ladesograv Is Nothing Then
            ' For these reference-grain choices the averaged data are computed first, without
            ' display (False, False), before the gravity map is computed.
            If CB_Reference_Grain_Int.SelectedItem = "Minimum Disorientation (3)" Or CB_Reference_Grain_Int.SelectedItem = "(2) and (3)" Or CB_Reference_Grain_Int.SelectedItem = "Best Quality Pattern (2)" Or CB_Reference_Grain_Int.SelectedItem = "Best Quality Pattern Old" Then
                ' 6 possible etape pour moyens 
                Fctinterne.vazyaverage(False, False)
                Fctinterne.vazyinternal(True, True)
            Else
                Fctinterne.vazyinternal(True, True)
            End If
        ElseIf CB_Grav.Checked = True And Not ladesograv Is Nothing Then
            Fctinterne.redraw_int_grav(True, True)
        End If

        If CB_Average.Checked Or CB_GOSoverD.Checked And ladesoaver Is Nothing Then
            Fctinterne.vazyaverage(True, True)
        ElseIf CB_Average.Checked Or CB_GOSoverD.Checked And Not ladesoaver Is Nothing Then
            Fctinterne.redraw_int_aver(True, True)
        End If

        If CB_custom.Checked = True And ladesocustom Is Nothing Then
            Fctinterne.vazycustom(True, True)
        ElseIf CB_custom.Checked = True And Not ladesocustom Is Nothing Then
            Fctinterne.redraw_int_custom(True, True)
        End If

        N_Step_G = 0
        I_Step_G = 0
    End Sub
    ''' <summary>
    ''' Computes every ticked internal-disorientation map from scratch. It can add a
    ''' disorientation-axis layer drawn as arrows over the background image, and it closes the
    ''' progress bar at the end.
    ''' </summary>
    Public Sub calcul_internal()
        Dim Fctinterne As New Internal
        N_Step_G = trouve_nbstep_internal(True)

        I_Step_G = 0
        If CB_Grav.Checked = True Then
            ' Same reference-grain rule as in the redraw: these choices need the average computed
            ' silently before the gravity map.
            If CB_Reference_Grain_Int.SelectedItem = "Minimum Disorientation (3)" Or CB_Reference_Grain_Int.SelectedItem = "(2) and (3)" Or CB_Reference_Grain_Int.SelectedItem = "Best Quality Pattern (2)" Or CB_Reference_Grain_Int.SelectedItem = "Best Quality Pattern Old" Then
                ' 6 possible etape pour moyens 
                ' concernent le calcul de well rep donc pas grave
                Fctinterne.vazyaverage(False, False)
                Fctinterne.vazyinternal(True, True)
            Else
                Fctinterne.vazyinternal(True, True)
            End If

        End If

        If CB_Average.Checked Or CB_GOSoverD.Checked Then
            Fctinterne.vazyaverage(True, True)
        End If

        If CB_custom.Checked Then
            Fctinterne.vazycustom(True, True)
        End If

        ' The layer resolution multiplier shrinks as the background image widens, and the last
        ' matching test wins. For example, a width of 3500 gives scale 2 and a 7000-pixel-wide
        ' bitmap; 4500 gives scale 1.
        If CB_proj_deso_axes.Checked Then
            layer_scale = 4

            If PictureBox1.BackgroundImage.Width > 2000 Then
                layer_scale = 3
            End If

            If PictureBox1.BackgroundImage.Width > 3000 Then
                layer_scale = 2
            End If

            If PictureBox1.BackgroundImage.Width > 4000 Then
                layer_scale = 1
            End If
            ' The old layer is taken out of the list and its resources released before a new one
            ' replaces it.
            listlayer.Remove(layer_desoaxis)
            layer_desoaxis?.libere()
            layer_desoaxis = New LAYER
            layer_desoaxis.nommap = "Disor. Axes"
            layer_desoaxis.limage = New System.Drawing.Bitmap(PictureBox1.BackgroundImage.Width * (layer_scale), PictureBox1.BackgroundImage.Height * (layer_scale), System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            layer_desoaxis.legraphic = System.Drawing.Graphics.FromImage(layer_desoaxis.limage)

            plot_deso_axis_as_arrows(layer_desoaxis.legraphic, 0, 0, layer_scale)

            ' Removing before adding keeps a single entry for this layer at the end of listlayer.
            listlayer.Remove(layer_desoaxis)
            listlayer.Add(layer_desoaxis)
            CreateMyListView_layer(layer_desoaxis.nommap, True)
        End If


        N_Step_G = 0
        I_Step_G = 0
        Public_Functions.fin_PGB()
    End Sub

    ''' <summary>
    ''' Computes the same maps as calcul_internal but passes False as the second argument to each
    ''' worker, and draws no disorientation-axis layer.
    ''' </summary>
    Public Sub calcul_internal_HREBSD()
        Dim Fctinterne As New Internal
        N_Step_G = trouve_nbstep_internal(True)

        I_Step_G = 0
        If CB_Grav.Checked = True Then
            If CB_Reference_Grain_Int.SelectedItem = "Minimum Disorientation (3)" Or CB_Reference_Grain_Int.SelectedItem = "(2) and (3)" Or CB_Reference_Grain_Int.SelectedItem = "Best Quality Pattern (2)" Or CB_Reference_Grain_Int.SelectedItem = "Best Quality Pattern Old" Then
                ' 6 possible etape pour moyens 
                ' concernent le calcul de well rep donc pas grave
                Fctinterne.vazyaverage(False, False)
                Fctinterne.vazyinternal(True, False)
            Else
                Fctinterne.vazyinternal(True, False)
            End If

        End If

        If CB_Average.Checked Or CB_GOSoverD.Checked Then
            Fctinterne.vazyaverage(True, False)
        End If

        If CB_custom.Checked Then
            Fctinterne.vazycustom(True, False)
        End If

        N_Step_G = 0
        I_Step_G = 0
        Public_Functions.fin_PGB()
    End Sub
    ''' <summary>
    ''' Choosing the custom entry opens the colour picker; the colour is kept only when the dialog
    ''' is confirmed.
    ''' </summary>
    Private Sub ComboBoxColoringBGInt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxColoringBGInt.SelectedIndexChanged
        If ComboBoxColoringBGInt.SelectedItem = "Custom Color..." Then
            If ColorDialog1.ShowDialog() = DialogResult.OK Then lacouleurduBGint = ColorDialog1.Color

        End If
    End Sub

    Private Sub CB_show_phase_grain_CheckedChanged(sender As Object, e As EventArgs) Handles CB_show_phase_grain.CheckedChanged
        If CB_show_phase_grain.Checked Then
            NUD_show_phase_grain.Enabled = True
            btn_show_phase_grain.Enabled = True
        Else
            NUD_show_phase_grain.Enabled = False
            btn_show_phase_grain.Enabled = False
        End If
    End Sub

    Private Sub CB_show_phase_bound_CheckedChanged(sender As Object, e As EventArgs) Handles CB_show_phase_bound.CheckedChanged
        If CB_show_phase_bound.Checked Then
            NUD_show_phase_bound.Enabled = True
            btn_show_phase_bound.Enabled = True
        Else
            NUD_show_phase_bound.Enabled = False
            btn_show_phase_bound.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The three custom angle boxes and their label are usable only while the custom map is ticked.
    ''' </summary>
    Private Sub CB_custom_CheckedChanged(sender As Object, e As EventArgs) Handles CB_custom.CheckedChanged
        If CB_custom.Checked Then
            lbl_f1ff2.Enabled = True
            TB_cust_f1.Enabled = True
            TB_cust_f0.Enabled = True
            TB_cust_f2.Enabled = True
        Else
            lbl_f1ff2.Enabled = False
            TB_cust_f1.Enabled = False
            TB_cust_f0.Enabled = False
            TB_cust_f2.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Each boundary colour row (min, max, colour button, thickness) is enabled together with its
    ''' check box; rows 2 to 6 follow the same pattern.
    ''' </summary>
    Private Sub CB_colorbound1_CheckedChanged(sender As Object, e As EventArgs) Handles CB_colorbound1.CheckedChanged
        If CB_colorbound1.Checked Then
            NUD_colorboundmax1.Enabled = True
            NUD_colorboundmin1.Enabled = True
            btn_color1.Enabled = True
            NUD_Th_1.Enabled = True
        Else
            NUD_colorboundmax1.Enabled = False
            NUD_colorboundmin1.Enabled = False
            btn_color1.Enabled = False
            NUD_Th_1.Enabled = False
        End If
    End Sub

    Private Sub CB_colorbound2_CheckedChanged(sender As Object, e As EventArgs) Handles CB_colorbound2.CheckedChanged
        If CB_colorbound2.Checked Then
            NUD_colorboundmax2.Enabled = True
            NUD_colorboundmin2.Enabled = True
            btn_color2.Enabled = True
            NUD_Th_2.Enabled = True
        Else
            NUD_colorboundmax2.Enabled = False
            NUD_colorboundmin2.Enabled = False
            btn_color2.Enabled = False
            NUD_Th_2.Enabled = False
        End If
    End Sub

    Private Sub CB_colorbound3_CheckedChanged(sender As Object, e As EventArgs) Handles CB_colorbound3.CheckedChanged
        If CB_colorbound3.Checked Then
            NUD_colorboundmax3.Enabled = True
            NUD_colorboundmin3.Enabled = True
            btn_color3.Enabled = True
            NUD_Th_3.Enabled = True
        Else
            NUD_colorboundmax3.Enabled = False
            NUD_colorboundmin3.Enabled = False
            btn_color3.Enabled = False
            NUD_Th_3.Enabled = False
        End If
    End Sub

    Private Sub CB_colorbound4_CheckedChanged(sender As Object, e As EventArgs) Handles CB_colorbound4.CheckedChanged
        If CB_colorbound4.Checked Then
            NUD_colorboundmax4.Enabled = True
            NUD_colorboundmin4.Enabled = True
            btn_color4.Enabled = True
            NUD_Th_4.Enabled = True
        Else
            NUD_colorboundmax4.Enabled = False
            NUD_colorboundmin4.Enabled = False
            btn_color4.Enabled = False
            NUD_Th_4.Enabled = False
        End If
    End Sub

    Private Sub CB_colorbound5_CheckedChanged(sender As Object, e As EventArgs) Handles CB_colorbound5.CheckedChanged
        If CB_colorbound5.Checked Then
            NUD_colorboundmax5.Enabled = True
            NUD_colorboundmin5.Enabled = True
            btn_color5.Enabled = True
            NUD_Th_5.Enabled = True
        Else
            NUD_colorboundmax5.Enabled = False
            NUD_colorboundmin5.Enabled = False
            btn_color5.Enabled = False
            NUD_Th_5.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This handler also runs for CB_Custom_Bound_All_maps, but it always reads the state of
    ''' CB_colorbound6.
    ''' </summary>
    Private Sub CB_colorbound6_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Custom_Bound_All_maps.CheckedChanged, CB_colorbound6.CheckedChanged
        If CB_colorbound6.Checked Then
            NUD_colorboundmax6.Enabled = True
            NUD_colorboundmin6.Enabled = True
            btn_color6.Enabled = True
            NUD_Th_6.Enabled = True

        Else
            NUD_colorboundmax6.Enabled = False

            NUD_colorboundmin6.Enabled = False
            btn_color6.Enabled = False
            NUD_Th_6.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The button's BackColor is where the chosen boundary colour is stored; cancelling the dialog
    ''' leaves it unchanged.
    ''' </summary>
    Private Sub btn_color1_Click(sender As Object, e As EventArgs) Handles btn_color1.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_color1.BackColor = ColorDialog1.Color
    End Sub

    Private Sub btn_color2_Click(sender As Object, e As EventArgs) Handles btn_color2.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_color2.BackColor = ColorDialog1.Color
    End Sub

    Private Sub btn_color3_Click(sender As Object, e As EventArgs) Handles btn_color3.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_color3.BackColor = ColorDialog1.Color
    End Sub

    Private Sub btn_color4_Click(sender As Object, e As EventArgs) Handles btn_color4.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_color4.BackColor = ColorDialog1.Color
    End Sub

    Private Sub btn_color5_Click(sender As Object, e As EventArgs) Handles btn_color5.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_color5.BackColor = ColorDialog1.Color

    End Sub

    Private Sub btn_color6_Click(sender As Object, e As EventArgs) Handles btn_color6.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_color6.BackColor = ColorDialog1.Color
    End Sub

    Private Sub btn_color_phase_Click(sender As Object, e As EventArgs) Handles btn_color_phase.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_color_phase.BackColor = ColorDialog1.Color
    End Sub

    ''' <summary>
    ''' Detects twins and shows the twin statistics and map. Disorientation axes are computed first
    ''' if missing, and excluded boundaries are applied. It then reruns grain detection, passes the
    ''' grains to the Twins worker, and sums the grains that worker flags. Unless pourreport is set,
    ''' it offers to export a mother-grain dataset.
    ''' </summary>
    Public Sub twin_detection(pourreport As Boolean, fullmap As Boolean)

        If lo_EBSD.ttheta Is Nothing Then
            lo_EBSD.desoaxecarte(True)
        End If

        If CB_Ex_1.Checked Or CB_Ex_2.Checked Or CB_Ex_3.Checked Then
            excludebound()
        End If

        N_Step_G = 10
        I_Step_G = 0
        If fullmap = True Then
            ' The full-map variant needs one more progress step.
            N_Step_G = 11
        End If
        Dim Grain_Detection As New Grain_Detection
        Grain_Detection.detectgr(False, True, False, True)

        Dim twindet As New Twins
        twindet.trouvelesbounds(pourreport, fullmap)


        Dim inv As Integer = 0
        Dim areagr As Single = 0
        Dim nbgrainwT As Integer = 0
        Twins_number = 0
        Twins_surface_frac = 0
        ' Grain indices start at 1. A grain counts as a twin when its flag equals 1. Inv counts
        ' the grains that add no area, meaning unflagged grains or flagged grains with zero
        ' surface.
        For grain = 1 To nbgrain
            areagr = 0
            If Flag_Gr_Twin(grain) = 1 Then
                Twins_number = Twins_number + 1
                Twins_surface_frac = Twins_surface_frac + surface(grain)
                areagr = surface(grain)
                nbgrainwT = nbgrainwT + 1
            End If
            If areagr = 0 Then
                inv = inv + 1
            End If
        Next
        ' The summed twin surface is divided by lo_EBSD.surfpix and by lo_EBSD.nbpix, and the
        ' label multiplies it by 100 as a percent.
        Twins_surface_frac = Twins_surface_frac / lo_EBSD.surfpix / lo_EBSD.nbpix
        ' Guards against division by zero when the twin-merged grain set is empty. Example: 30
        ' twins over 120 merged grains gives 0.25 twins per grain.
        If nbgrainTwins = 0 Then
            Twins_number_frac = 0
        Else
            Twins_number_frac = Twins_number / nbgrainTwins
        End If
        Dim Grain_Size_Without_Twin As Single = 0

        ' Averages the areas of the twin-merged grains; surfaceTwins is also indexed from 1.
        For j = 0 To nbgrainTwins - 1 'bouclage sur le nombre de grains
            Grain_Size_Without_Twin = Grain_Size_Without_Twin + surfaceTwins(j + 1)
        Next
        If nbgrainTwins = 0 Then
            Grain_Size_Without_Twin = 0
        Else
            Grain_Size_Without_Twin = Grain_Size_Without_Twin / nbgrainTwins
        End If
        ' Converts the mean area to an equivalent circle diameter, 2·sqrt(A/π); for example, an
        ' area of 78.54 gives 10. An empty set stays 0.
        Grain_Size_Without_Twin = 2 * Sqrt(Grain_Size_Without_Twin / PI)
        lbl_twins_number.Text = "Number of Twins: " + CInt(Twins_number).ToString
        lbl_twins_number_frac.Text = "Average Number of Twins / Grain: " + Math.Round(Twins_number_frac, 2).ToString
        lbl_twins_surface_frac.Text = "Surface Fraction: " + Math.Round(Twins_surface_frac * 100, 2).ToString + "%"
        lbl_GrSize_Twins.Text = "Average Grain Size Without Twins: " + Math.Round(Grain_Size_Without_Twin, 2).ToString
        If nbgrainTwins = 0 Then
            lbl_GrWT.Text = "Grains with Twins: " + 0.ToString + " Over " + 0.ToString + " = " + Math.Round(0, 2).ToString + "%"
        Else
            ' The count shown is inv minus Twins_number, over the number of twin-merged grains.
            lbl_GrWT.Text = "Grains with Twins: " + (inv - CInt(Twins_number)).ToString + " Over " + nbgrainTwins.ToString + " = " + Math.Round((inv - Twins_number) / nbgrainTwins * 100, 2).ToString + "%"
        End If
        listmap.Remove(map_Twin)
        ' The file-name part is cut to at most 8 characters of FileSansExt, so shorter names are
        ' used whole.
        Dim titlemap As String = DirName_TORVATRO + "\" + "TWINS      " + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png"
        map_Twin = New MAP()
        I_Step_G += 1
        map_Twin.plotlacarteTwins2(lo_EBSD.ifois, titlemap, True, I_Step_G, N_Step_G)
        map_Twin.titre = "Twin Areas"
        listmap.Add(map_Twin)
        CreateMyListView()
        currentmap = map_Twin
        redraw(currentmap)
        ' The export question is only asked in interactive use, not when building a report.
        If Not pourreport Then
            Dim myResult As DialogResult = New MessageBox("Do you want to create an TORVATRO out of the mother grains ?", False, True, "info").ShowDialog()
            If myResult = DialogResult.Yes Then
                mothermap()
            ElseIf myResult = DialogResult.No Then


            End If
        End If

    End Sub
    Private Sub btn_Twin_Detect_Click(sender As Object, e As EventArgs) Handles btn_Twin_Detect.Click
        twin_detection(False, False)
    End Sub
    ''' <summary>
    ''' Builds a copy of the dataset where each twin-merged grain's pixels take that grain's mean
    ''' Euler angles, then saves it. It needs twin_detection to have filled Flag_Gr_Twin, igrain,
    ''' igrainTwins and nbgrainTwins.
    ''' </summary>
    Private Sub mothermap()
        Dim Phi1(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
        Dim Phi2(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
        Dim Phi(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
        Dim Phase(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
        Dim m As Integer
        Dim NoPix, ipix, jpix, ngrain_Twin, NbPixInGrain As Integer
        Dim PixInGrain() As Integer
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                Phase(i, j) = lo_EBSD.Phase(i, j)
                Phi1(i, j) = lo_EBSD.Phi1(i, j)
                Phi(i, j) = lo_EBSD.Phi0(i, j)
                Phi2(i, j) = lo_EBSD.Phi2(i, j)
                ' Angles of pixels in twin grains are zeroed first, so any such pixel not listed
                ' again in the pixel file keeps zero angles.
                If Flag_Gr_Twin(igrain(i, j)) = 1 Then
                    Phi1(i, j) = 0
                    Phi(i, j) = 0
                    Phi2(i, j) = 0
                End If
            Next j
        Next i
        ' Fills GrEulTWINS with the mean orientation of each twin-merged grain, which the loop
        ' below writes to the pixels.
        faitlamoyenneTWIN()
        ' File number 44 is closed first so that it is free for the binary open that follows.
        FileClose(44)
        FileOpen(44, mypath + "\PixInGrainTwins.Bin", OpenMode.Binary)
        ' The file holds one record per twin-merged grain: a pixel number, a pixel count, then an
        ' integer array of pixel indices. Records must be read in that order.
        For m = 0 To nbgrainTwins - 1

            active_PGB(m, nbgrainTwins, 0, 0)

            FileGet(44, NoPix)
            FileGet(44, NbPixInGrain)
            ' Dim TabPix(N) makes N+1 elements, so FileGet reads one element more than the pixel
            ' count, and only the first NbPixInGrain are used.
            Dim TabPix(NbPixInGrain) As Integer
            FileGet(44, TabPix)
            Dim jj As Integer
            jj = TabPix(0)
            ReDim PixInGrain(NbPixInGrain - 1)
            For k = 0 To NbPixInGrain - 1
                jj = TabPix(k)
                ' A flat index is split into column and row by the map width. For example, with
                ' 100 columns, index 250 gives column 50 and row 2.
                ipix = Int(jj Mod lo_EBSD.NbpixX)
                jpix = Int(jj / lo_EBSD.NbpixX)
                PixInGrain(k) = igrainTwins(ipix, jpix)
                Phi1(ipix, jpix) = GrEulTWINS(PixInGrain(k)).fi1
                Phi(ipix, jpix) = GrEulTWINS(PixInGrain(k)).fi
                Phi2(ipix, jpix) = GrEulTWINS(PixInGrain(k)).fi2
            Next k
        Next m
        FileClose(44)
        Dim OutPath_f As String = DirName_TORVATRO + "\" + FileSansExt + "_MOTHER" + ".ebsd.torvatro"
        Dim pixx(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Integer
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                pixx(i, j) = 1
            Next j
        Next i
        ' The angle arrays replace those of a copy of the loaded dataset, and that copy is what
        ' gets saved.
        Dim lafakeEBSD As New EBSD
        Dim truclo As EBSD = copy_ebsd_object(lo_EBSD)
        truclo.Phase = Phase
        truclo.Phi1 = Phi1
        truclo.Phi0 = Phi
        truclo.Phi2 = Phi2
        Save_un_dataset_h5(truclo, True)
    End Sub

End Class
