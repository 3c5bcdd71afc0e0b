' Handles option-panel events on the EBSD form and computes, for each pixel with a nonzero phase,
' the distance to the nearest grain boundary. Tab changes lead to the map preview, the local
' pole-figure and IPF plots, or a refresh of the partitioning list, and several pairs of numeric
' controls mirror each other so that two panels stay in step. Both distance routines first run
' grain detection if GrSize is Nothing. They then mark boundary pixels from ttheta, igrain and
' Phase, search outward in rings from each pixel, build a MAP, add it to listmap and redraw it.
' Progress goes through the shared I_Step_G and N_Step_G counters, which distance_TALLAZA resets
' to zero at the end.
Imports System.Attribute
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization
Imports Accord.Math

Partial Public Class EBSD_Interface
    Inherits Form

    ''' <summary>
    ''' Each branch compares the selected tab's Name string, so renaming a tab page turns its branch
    ''' off without any error. Local_Info redraws both the pole figure and the IPF panel from the
    ''' current control values and currentmap.
    ''' </summary>
    Private Sub BraveVo_EBSD_SelectedIndexChanged(sender As Object, e As EventArgs)

        If Tab_Control_EBSD.SelectedTab.Name = "Options" Then

            map_preview()

        End If
        If Tab_Control_EBSD.SelectedTab.Name = "Local_Info" Then

            projstereo_EBSD.traceaxefdp(0, 0, 0, 1, 0, 0, PB_FDP, NUD_H.Value, NUD_K.Value, NUD_L.Value, RBtn_Stereo.Checked, CB_Show_Grav.Checked, CB_Show_Aver.Checked, CB_Show_AllP.Checked, CB_show_ROT_symetrie.Checked, NUD_rot_u.Value, NUD_rot_v.Value, NUD_rot_w.Value, NUD_rot_om.Value, CB_equivalent.Checked, False, 1, currentmap)

            projstereo_EBSD.traceaxeIPF(0, 0, 0, 1, 0, 0, Panel_local_info_IPF, NUD_local_IPF_X.Value, NUD_local_IPF_Y.Value, NUD_local_IPF_Z.Value, CB_show_ROT_symetrie.Checked, NUD_rot_u.Value, NUD_rot_v.Value, NUD_rot_w.Value, NUD_rot_om.Value, CB_equivalent.Checked, RBtn_Stereo.Checked, CB_Show_Grav.Checked, CB_Show_Aver.Checked, CB_Show_AllP.Checked, False, 1, currentmap)

        End If
        If Tab_Control_EBSD.SelectedTab.Name = "Partitioning" Then

            refresh_qunatity_list_partitioning()

        End If

    End Sub
    ''' <summary>
    ''' A map is offered for partitioning unless it is named exactly "All Euler " (trailing space
    ''' included), starts with "IPF", or has leMax equal to leMin. A constant map has no range to
    ''' split.
    ''' </summary>
    Private Sub refresh_qunatity_list_partitioning()
        Dim NMAP As MAP
        CB_Parti_1.Items.Clear()
        CB_Parti_2.Items.Clear()
        CB_Parti_3.Items.Clear()
        For Each NMAP In listmap
            If NMAP.nommap = "All Euler " Then

            Else

                If NMAP.nommap.Substring(0, 3) = "IPF" Then
                Else
                    If NMAP.leMax <> NMAP.leMin Then
                        CB_Parti_1.Items.Add(NMAP.nommap)
                        CB_Parti_2.Items.Add(NMAP.nommap)
                        CB_Parti_3.Items.Add(NMAP.nommap)
                    End If
                End If
            End If
        Next
        ' ReDim without Preserve throws away any earlier partition masks. Each array is indexed
        ' (x, y) over the full pixel grid.
        ReDim parti1(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim parti2(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim parti3(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ' The sliders are re-initialised after the arrays are reallocated, so all three start from
        ' the new state.
        initslider(1)
        initslider(2)
        initslider(3)
    End Sub

    ''' <summary>
    ''' The curve and histogram choices are only enabled while a distribution is requested. The tool
    ''' strip combo is then switched to its first or second item.
    ''' </summary>
    Private Sub CB_add_distribution_CheckedChanged(sender As Object, e As EventArgs) Handles CB_add_distribution.CheckedChanged
        If CB_add_distribution.Checked Then
            RB_distrib_curves.Enabled = True
            RB_distrib_histo.Enabled = True
        Else
            RB_distrib_curves.Enabled = False
            RB_distrib_histo.Enabled = False


        End If


        ' If the combo has fewer than two items, Items() throws and the Try swallows it, leaving
        ' the selection unchanged.
        Try
            If CB_add_distribution.Checked Then
                ToolStripComboBox_EBSD.SelectedItem = ToolStripComboBox_EBSD.Items(0)
            Else
                ToolStripComboBox_EBSD.SelectedItem = ToolStripComboBox_EBSD.Items(1)


            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RB_distrib_curves_CheckedChanged(sender As Object, e As EventArgs) Handles RB_distrib_curves.CheckedChanged


    End Sub

    Private Sub CB_ShowTrace_CheckedChanged(sender As Object, e As EventArgs) Handles CB_ShowTrace.CheckedChanged
        PictureBox1.Refresh()
        Panel43.Refresh()

    End Sub

    ''' <summary>
    ''' The zoom count is reset and PictureBox1 is matched to Panel43 before redraw, so the map is
    ''' drawn at the new panel size without the old zoom. Any exception is swallowed, which also
    ''' skips the width and menu layout steps that come after it.
    ''' </summary>
    Private Sub EBSD_Interface_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
            nbzoomcount = 0
            PictureBox1.Size = Panel43.Size

            redraw(currentmap)
            Panel_Maps.Width = Me.Width - Panel_TabControl_EBSD.Width - 30
            resize_bouton_menu(FlowLayoutPanel_menu, 2, Me.Height)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btn_EXport_Several_Maps_Values_Click(sender As Object, e As EventArgs) Handles btn_EXport_Several_Maps_Values.Click
        EBSD_export_maps.Show()
    End Sub

    Private Sub ToolStripMenuItem_export_multimap_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_export_multimap.Click
        EBSD_export_maps.Show()
    End Sub


    ''' <summary>
    ''' The two handlers mirror each other. A NumericUpDown only raises ValueChanged when its value
    ''' actually changes, so the echo stops after one round.
    ''' </summary>
    Private Sub NUD_sizebound_ValueChanged(sender As Object, e As EventArgs) Handles NUD_sizebound.ValueChanged
        NUD_Size_Bound_Global.Value = NUD_sizebound.Value
    End Sub

    Private Sub NUD_Size_Bound_Global_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Size_Bound_Global.ValueChanged
        NUD_sizebound.Value = NUD_Size_Bound_Global.Value
    End Sub
    ''' <summary>
    ''' Same mirroring pattern as the bound-size pair above, here for the completion tolerance and
    ''' the minimum grain angle.
    ''' </summary>
    Private Sub NUD_grain_Completion_tol2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_grain_Completion_tol2.ValueChanged

        NUD_minAngleGrain.Value = NUD_grain_Completion_tol2.Value

    End Sub

    Private Sub NUD_minAngleGrain_ValueChanged(sender As Object, e As EventArgs) Handles NUD_minAngleGrain.ValueChanged
        NUD_grain_Completion_tol2.Value = NUD_minAngleGrain.Value
    End Sub

    ''' <summary>
    ''' Each completion pass runs one detection, then a second detection with NUD_MinBoundAngle
    ''' temporarily set to the completion tolerance. In Auto mode, passes repeat until nbgrain is
    ''' the same at the start and end of a pass.
    ''' </summary>
    Private Sub Btn_Grain_Completion_Click(sender As Object, e As EventArgs) Handles Btn_Grain_Completion.Click
        If RB_Comp_Mode_Auto.Checked Then
            Dim a As Integer

            Dim b As Integer
            Dim ang As Single
            ' a=2 and b=0 only force the first pass. For example, if nbgrain goes from 120 to 115
            ' the loop runs again, and a pass from 115 to 115 ends it.
            a = 2
            b = 0
            While a <> b

                a = nbgrain
                vazy_grain_detection(True, True)

                ' The user's minimum boundary angle is saved and restored around the second
                ' detection, so the control keeps its setting once the click completes.
                ang = NUD_MinBoundAngle.Value
                NUD_MinBoundAngle.Value = NUD_grain_Completion_tol2.Value

                vazy_grain_detection(False, True)

                NUD_MinBoundAngle.Value = ang
                b = nbgrain
            End While
        Else


            vazy_grain_detection(True, True)

            Dim ang As Single
            ang = NUD_MinBoundAngle.Value
            NUD_MinBoundAngle.Value = NUD_grain_Completion_tol2.Value

            vazy_grain_detection(False, True)

            NUD_MinBoundAngle.Value = ang

        End If
        ' The grain map is made current so the completed result is what gets shown.
        currentmap = map_GRAIN
        redraw(currentmap)
    End Sub

    Private Sub RB_completion_grain_nb_CheckedChanged(sender As Object, e As EventArgs) Handles RB_completion_grain_nb.CheckedChanged
        If RB_completion_grain_nb.Checked Then
            NUD_Grain_Completion.Enabled = True
        Else
            NUD_Grain_Completion.Enabled = False
        End If
    End Sub


    Private Sub btn_redraw_grai_id_Click(sender As Object, e As EventArgs) Handles btn_redraw_grai_id.Click

    End Sub
    Private Sub btn_shape_factor_Click(sender As Object, e As EventArgs) Handles btn_shape_factor.Click

        grain_shape_factor()


    End Sub

    ''' <summary>
    ''' The Colorbars dialog reads the shared lacolorbaractuelle and leaves its choice in
    ''' lacolorbar. ShowDialog blocks, so the read after it sees the user's selection.
    ''' </summary>
    Private Sub btn_colorbar_aspect_ratio_Click(sender As Object, e As EventArgs) Handles btn_colorbar_aspect_ratio.Click
        lacolorbaractuelle = colorbar_aspect_ratio
        Colorbars.ShowDialog()

        colorbar_aspect_ratio = lacolorbar
        btn_colorbar_aspect_ratio.BackgroundImage = colorbar_aspect_ratio.Image_Colorbar_H
    End Sub

    Private Sub CB_custom_aspect_ratio_CheckedChanged(sender As Object, e As EventArgs) Handles CB_custom_aspect_ratio.CheckedChanged
        If CB_custom_aspect_ratio.Checked Then
            Panel_custom_scale_aspect_ratio.Enabled = True
        Else
            Panel_custom_scale_aspect_ratio.Enabled = False
        End If
    End Sub

    Private Sub btn_data_base_EBSD_Click(sender As Object, e As EventArgs) Handles btn_data_base_EBSD.Click
        Data_Base.Show()
    End Sub

    Private Sub btn_EVPFTT_Click(sender As Object, e As EventArgs) Handles btn_EVPFTT.Click
        FDDM_EVPFFT.Show()
    End Sub

    ''' <summary>
    ''' Grain info, measure, ellipse and neighbour tools are switched off and instantplot is closed
    ''' before the background toggle. Because everything sits in one Try, an exception at any step
    ''' silently skips the steps after it.
    ''' </summary>
    Private Sub CB_add_bkg_image_CheckedChanged(sender As Object, e As EventArgs) Handles CB_add_bkg_image.CheckedChanged
        Try
            ToolStripBtnInfoGrain.Checked = False
            ToolStripMeasure.Checked = False
            ToolStripBtnEllipse.Checked = False
            lblGrInfo.Visible = False
            ToolStripBtnNeigh.Checked = False
            Cursor = Cursors.Default
            instantplot.Close()
            instantplot.Dispose()
            ' Unchecking clears the image, hides the opacity controls, resets opacity to 0% and
            ' shows the legend again.
            If CB_add_bkg_image.Checked = False Then


                PictureBox1.Image = Nothing
                TrackBar_superimposed.Visible = False
                LblOpacity.Visible = False
                TrackBar_superimposed.Value = 0

                LblOpacity.Text = TrackBar_superimposed.Value.ToString + "%"
                PB_legende.Visible = True
                redraw(currentmap)
            Else
                ' With no background image loaded, checking the box does nothing further.
                ' Otherwise opacity starts at 25%, the legend is hidden and superimp draws the
                ' overlay.
                If img_bkg_superimposed Is Nothing Then

                Else
                    AutosizeImage_EBSDmap(img_bkg_superimposed, PictureBox1, PictureBoxSizeMode.AutoSize)
                    TrackBar_superimposed.Visible = True
                    LblOpacity.Visible = True
                    TrackBar_superimposed.Value = 25
                    LblOpacity.Text = TrackBar_superimposed.Value.ToString + "%"
                    PB_legende.Visible = False
                    superimp()

                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Panel_EBSD_parti_byrange_Paint(sender As Object, e As PaintEventArgs) Handles Panel_EBSD_parti_byrange.Paint
    End Sub

    Private Sub btn_refresh_list_Click(sender As Object, e As EventArgs) Handles btn_refresh_list.Click
        refresh_qunatity_list_partitioning()
    End Sub


    ''' <summary>
    ''' Button7 runs the older variant, which also builds an internal-stress map.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        distance_TALLAZA_old()
    End Sub
    ''' <summary>
    ''' Uses the same boundary marking and ring search as distance_TALLAZA, stores the result
    ''' through faitunemap_old, and then derives a second map from normgnd.
    ''' </summary>
    Private Sub distance_TALLAZA_old()


        Dim gg As MAP
        ' Detection runs with its own 5-step progress only when no grain data exist yet. The
        ' counters are cleared afterwards.
        If GrSize Is Nothing Then
            Dim gd As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            gd.detectgr(False, True, False, True)


            N_Step_G = 0
            I_Step_G = 0
        End If

        Dim i, j, t, k, kk, p, ii, jj As Integer
        ' GBP is set on the lower-index pixel of each boundary pair, so each boundary is marked on
        ' one side only.
        Dim GBP(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Boolean
        Dim dist(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
        Dim dist2(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
        Dim GND As Single()
        ReDim GND(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
        ' The angle is converted from degrees to radians to match ttheta; for example, 15 degrees
        ' gives about 0.2618.
        Dim tolang As Single = NUD_minAngleGrain.Value * Math.PI / 180


        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1

                ' Linear index with x running fastest: pixel (3, 2) in a map 100 pixels wide gives
                ' t = 203. ttheta column 0 is compared against the i+1 neighbour and column 1
                ' against the j+1 neighbour.
                t = j * lo_EBSD.NbpixX + i

                ' Same boundary rule as distance_TALLAZA, but distances are stored in a 2D array here.
                If lo_EBSD.ttheta(t, 0) >= tolang Then
                    If i + 1 < lo_EBSD.NbpixX Then
                        If igrain(i + 1, j) <> igrain(i, j) Then
                            ' A boundary counts if at least one of the two pixels has a nonzero
                            ' phase.
                            If Not lo_EBSD.Phase(i + 1, j) = 0 Or Not lo_EBSD.Phase(i, j) = 0 Then
                                GBP(i, j) = True

                            End If
                        End If
                    End If
                End If
                If lo_EBSD.ttheta(t, 1) >= tolang Then
                    If j + 1 < lo_EBSD.NbpixY Then
                        If igrain(i, j + 1) <> igrain(i, j) Then
                            If Not lo_EBSD.Phase(i, j + 1) = 0 Or Not lo_EBSD.Phase(i, j) = 0 Then

                                GBP(i, j) = True

                            End If

                        End If
                    End If
                End If
            Next
        Next
        debut_PGB("Calculating Distance to Grain Boundaries", 0, 0)

        ' Same ring search as distance_TALLAZA: the first hit at the smallest radius ends the search
        ' for the pixel.
        p = Math.Max(lo_EBSD.NbpixX, lo_EBSD.NbpixY)

        For i = 0 To lo_EBSD.NbpixX - 1
            active_PGB(i, lo_EBSD.NbpixX - 1, 0, 0)
            For j = 0 To lo_EBSD.NbpixY - 1
                If lo_EBSD.Phase(i, j) > 0 Then
                    For t = 0 To p - 1


                        ' The angular step kk is in degrees and has a floor of 5. At radius 1,
                        ' atan(1) is 45, giving 9 samples. At radius 9 the step is 6, and from
                        ' radius 10 on it stays at 5, giving 73 samples. Radius 0 uses step 1, but
                        ' every sample lands on the pixel itself.
                        If t > 0 Then
                            kk = Math.Max(Int(Math.Atan(1 / t) * 180 / Math.PI), 5)
                        Else
                            kk = 1
                        End If


                        For k = 0 To 360 Step kk


                            ' Int rounds toward negative infinity, so negative offsets move one
                            ' pixel further out. Offsets past the map are clamped to the edge, so
                            ' samples near the border re-test edge pixels.
                            ii = Int(t * Math.Cos(k * Math.PI / 180))
                            jj = Int(t * Math.Sin(k * Math.PI / 180))
                            ii = Math.Max(Math.Min(i + ii, lo_EBSD.NbpixX - 1), 0)
                            jj = Math.Max(Math.Min(j + jj, lo_EBSD.NbpixY - 1), 0)

                            If GBP(ii, jj) Then

                                ' The distance uses the pixel actually sampled, scaled by stepX on
                                ' both axes. For example, a hit at (i+3, j+4) with stepX 0.5 gives
                                ' 5 × 0.5 = 2.5.
                                dist(i, j) = Math.Sqrt((i - ii) ^ 2 + (j - jj) ^ 2) * lo_EBSD.stepX


                                GoTo ooo

                            End If
                        Next

                    Next

                End If
' Pixels with phase 0, or with no boundary found within p, keep their initial distance of 0.
ooo:

            Next
        Next
        fin_PGB()

        listmap.Remove(gg)
        gg = New MAP


        ' The colour range comes from the array's own minimum and maximum. The PNG name uses at
        ' most the first eight characters of FileSansExt.
        gg.faitunemap_old(dist, "Jetnonindex", Color.White, Minifromarray(dist), Maxifromarray(dist), lo_EBSD.ifois, DirName_TORVATRO & "\DIST_TO_GB" + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png", True, I_Step_G, N_Step_G)

        gg.titre = "Shorter distance to grain boundaries"
        listmap.Add(gg)

        fin_PGB()
        redraw(gg)

        ' Each linear index k reads normgnd. Values above 0.5 degree (in radians) divided by stepX
        ' give a stress inversely proportional to normgnd; all others are set to 0.
        calcul_GND()
        Dim GG2 As MAP
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                k = j * lo_EBSD.NbpixX + i
                If normgnd(k) > 0.5 * Math.PI / 180 / lo_EBSD.stepX Then
                    GND(k) = 30000 * NUD_Burgers_vector.Value * 0.0001 / normgnd(k) / lo_EBSD.stepX / lo_EBSD.stepY


                Else
                    GND(k) = 0
                End If


            Next
        Next


        listmap.Remove(GG2)
        GG2 = New MAP


        GG2.plotlagnd_NEW(GND, "INT_STRESS", "", colorbar_GNDnorm.name, Minifromarray1D(GND), Maxifromarray1D(GND), btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)
        GG2.titre = "Internal Stresses"
        GG2.unite = "MPa"
        listmap.Add(GG2)

        ' The stress map becomes current, so it is shown after the distance map that was briefly
        ' drawn.
        currentmap = GG2
        redraw(GG2)
        CreateMyListView()

    End Sub

    ''' <summary>
    ''' The step count starts at 2 (boundary marking and map building) and grows by 5 when detection
    ''' has to run first. Distances are stored in a 1D array indexed like ttheta.
    ''' </summary>
    Private Sub distance_TALLAZA()
        N_Step_G = 2
        I_Step_G = 0
        If GrSize Is Nothing Then
            Dim gd As New Grain_Detection
            N_Step_G = N_Step_G + 5
            I_Step_G = 0
            gd.detectgr(False, True, False, True)


        End If

        Dim i, j, t, k, kk, p, ii, jj As Integer
        Dim GBP(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Boolean
        Dim dist(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1) As Single
        Dim tolang As Single = NUD_minAngleGrain.Value * Math.PI / 180

        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1

                t = j * lo_EBSD.NbpixX + i

                If lo_EBSD.ttheta(t, 0) >= tolang Then
                    If i + 1 < lo_EBSD.NbpixX Then
                        If igrain(i + 1, j) <> igrain(i, j) Then
                            If Not lo_EBSD.Phase(i + 1, j) = 0 Or Not lo_EBSD.Phase(i, j) = 0 Then
                                GBP(i, j) = True

                            End If
                        End If
                    End If
                End If
                If lo_EBSD.ttheta(t, 1) >= tolang Then
                    If j + 1 < lo_EBSD.NbpixY Then
                        If igrain(i, j + 1) <> igrain(i, j) Then
                            If Not lo_EBSD.Phase(i, j + 1) = 0 Or Not lo_EBSD.Phase(i, j) = 0 Then

                                GBP(i, j) = True

                            End If

                        End If
                    End If
                End If
            Next
        Next
        ' Counts the finished boundary-marking step before the progress bar for the search starts.
        I_Step_G = I_Step_G + 1

        debut_PGB("Calculating Distance to Grain Boundaries", I_Step_G, N_Step_G)

        p = Math.Max(lo_EBSD.NbpixX, lo_EBSD.NbpixY)

        ' Records whether CB_GB_only had to be forced on for plotting, so it can be set back
        ' afterwards.
        Dim CB_GBBB As Boolean = False


        For i = 0 To lo_EBSD.NbpixX - 1
            active_PGB(i, lo_EBSD.NbpixX - 1, I_Step_G, N_Step_G)
            For j = 0 To lo_EBSD.NbpixY - 1
                t = j * lo_EBSD.NbpixX + i
                If lo_EBSD.Phase(i, j) > 0 Then
                    For k = 0 To p - 1


                        If k > 0 Then
                            kk = Math.Max(Int(Math.Atan(1 / k) * 180 / Math.PI), 5)
                        Else
                            kk = 1
                        End If


                        For ll As Integer = 0 To 360 Step kk


                            ii = Int(k * Math.Cos(ll * Math.PI / 180))
                            jj = Int(k * Math.Sin(ll * Math.PI / 180))
                            ii = Math.Max(Math.Min(i + ii, lo_EBSD.NbpixX - 1), 0)
                            jj = Math.Max(Math.Min(j + jj, lo_EBSD.NbpixY - 1), 0)

                            If GBP(ii, jj) Then

                                dist(t) = Math.Sqrt((i - ii) ^ 2 + (j - jj) ^ 2) * lo_EBSD.stepX


                                GoTo ooo

                            End If
                        Next

                    Next

                End If
ooo:

            Next
        Next
        ' The progress bar is closed here only if every step is already done or no steps were
        ' counted.
        If I_Step_G = N_Step_G Or N_Step_G = 0 Then
            fin_PGB()
        End If

        ' Any earlier distance map is removed from listmap before map_JDGDIST is replaced, so the
        ' list holds one copy.
        listmap.Remove(map_JDGDIST)
        map_JDGDIST = New MAP

        I_Step_G = I_Step_G + 1

        CB_GBBB = False
        ' CB_GB_only is checked for the plot call and unchecked afterwards only if it was off
        ' before, so the user's choice survives.
        If CB_GB_only.Checked = False Then
            CB_GBBB = True
            CB_GB_only.Checked = True
        End If
        ' Colours run over the data's own minimum and maximum, and the global boundary size is
        ' passed along with the plot.
        map_JDGDIST.plotlacartedistancetoGB(dist, "DIST_TO_GB_", Minifromarray1D(dist), Maxifromarray1D(dist), "Jet", Color.Black, NUD_Size_Bound_Global.Value, True, I_Step_G, N_Step_G)


        map_JDGDIST.unite = "µm"
        map_JDGDIST.titre = "Shortest distance to grain boundaries"
        ' The map's comment text adds the grain detection comment to this map's own sentence.
        map_JDGDIST.COMMENTAIRE = "The distance between each pixel of the grains to the nearest grain boundaries is calculated" + COMMENTAIRE_grain_detection
        listmap.Add(map_JDGDIST)
        If CB_GBBB = True Then
            CB_GB_only.Checked = False
        End If

        currentmap = map_JDGDIST
        redraw(map_JDGDIST)


        CreateMyListView()


        ' The shared counters are reset so the next operation starts its progress from zero.
        N_Step_G = 0
        I_Step_G = 0
        fin_PGB()

    End Sub

    ''' <summary>
    ''' The comment is cleared first, so an item that matches none of the cases leaves it empty.
    ''' Each case must match the item text exactly.
    ''' </summary>
    Private Sub CB_Reference_Grain_Int_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Reference_Grain_Int.SelectedIndexChanged
        COMMENTAIRE_reference_point = ""
        Select Case CB_Reference_Grain_Int.SelectedItem

            Case "Gravity Center (1)"
                COMMENTAIRE_reference_point = "The reference points were the gravity center of the grains."
            Case "Best Quality Pattern (2)"
                COMMENTAIRE_reference_point = "The reference points were those displaying best quality pattern."
            Case "Minimum Disorientation (3)"
                COMMENTAIRE_reference_point = "The reference points were those displaying minimum disorientation w.r.t the average grain orientation."

            Case "(2) and (3)"
                COMMENTAIRE_reference_point = "The reference points were those displaying minimum disorientation w.r.t the average grain orientation in the vicinity of best quality pattern one."
        End Select

    End Sub
    ''' <summary>
    ''' Toggles the explanation label. Opening it sizes the label to its word-wrapped text plus 2 px
    ''' and moves Panel_Maps down from y = 43. Collapsing it sets the height to 0 and moves the
    ''' panel back.
    ''' </summary>
    Private Sub btn_more_explanations_Click(sender As Object, e As EventArgs) Handles btn_more_explanations.Click

        ' The text is measured against the label's current client width before its height changes.
        Dim textSize As SizeF = TextRenderer.MeasureText(lbl_commentaire_map.Text, lbl_commentaire_map.Font, lbl_commentaire_map.ClientRectangle.Size, TextFormatFlags.WordBreak)

        lbl_commentaire_map.TextAlign = ContentAlignment.MiddleLeft
        If lbl_commentaire_map.Visible = True Then

            lbl_commentaire_map.Height = 0
            lbl_commentaire_map.Visible = False
            Panel_Maps.Location = New Point(Panel_Maps.Location.X, 43)
            btn_more_explanations.BackgroundImage = My.Resources.Resources.plus_bleu
        Else
            lbl_commentaire_map.Height = textSize.Height + 2
            Panel_Maps.Location = New Point(Panel_Maps.Location.X, 43 + lbl_commentaire_map.Height)
            lbl_commentaire_map.Visible = True
            btn_more_explanations.BackgroundImage = My.Resources.Resources.minus_bleu

        End If
        ' Panel_Maps is resized to end 20 px above the superimposed-image panel. PictureBox1 is
        ' then matched to Panel43 before the redraw.
        Panel_Maps.Height = Panel_superimposed_image.Location.Y - lbl_commentaire_map.Location.Y - lbl_commentaire_map.Height - 20
        PictureBox1.Width = Panel43.Width
        PictureBox1.Height = Panel43.Height

        If currentmap IsNot Nothing Then
            redraw(currentmap)
        End If
    End Sub
    ''' <summary>
    ''' Applies the same layout after the label text changes. Empty text hides both the label and
    ''' its button. Non-empty text shows the button but only resizes the label if it is already
    ''' expanded, which keeps the user's collapsed or expanded choice.
    ''' </summary>
    Private Sub actualise_lbl_commentaire_size()

        Dim textSize As SizeF = TextRenderer.MeasureText(lbl_commentaire_map.Text, lbl_commentaire_map.Font, lbl_commentaire_map.ClientRectangle.Size, TextFormatFlags.WordBreak)

        If lbl_commentaire_map.Text = "" Then
            btn_more_explanations.Visible = False
            lbl_commentaire_map.Height = 0
            lbl_commentaire_map.Visible = False
            Panel_Maps.Location = New Point(Panel_Maps.Location.X, 43)
            btn_more_explanations.BackgroundImage = My.Resources.Resources.plus_bleu
        Else
            btn_more_explanations.Visible = True
            If lbl_commentaire_map.Visible Then
                lbl_commentaire_map.Height = textSize.Height + 2
                Panel_Maps.Location = New Point(Panel_Maps.Location.X, 43 + lbl_commentaire_map.Height)
            End If


        End If
        Panel_Maps.Height = Panel_superimposed_image.Location.Y - lbl_commentaire_map.Location.Y - lbl_commentaire_map.Height - 20

    End Sub

    ''' <summary>
    ''' Same colour bar exchange as the aspect-ratio button, applied to the distance map's colour
    ''' bar.
    ''' </summary>
    Private Sub btn_colorbar_distance_to_GB_Click(sender As Object, e As EventArgs) Handles btn_colorbar_distance_to_GB.Click
        lacolorbaractuelle = colorbar_distance_to_GB
        Colorbars.ShowDialog()

        colorbar_distance_to_GB = lacolorbar
        btn_colorbar_distance_to_GB.BackgroundImage = colorbar_distance_to_GB.Image_Colorbar_H
    End Sub

    Private Sub btn_distance_to_GB_Click(sender As Object, e As EventArgs) Handles btn_distance_to_GB.Click
        distance_TALLAZA()
    End Sub
End Class
