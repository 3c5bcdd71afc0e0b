' Event handlers on the EBSD form drive grain-boundary options, layers, ellipse and colour
' settings, and the map of the angle between a sample direction and a crystal direction. The angle
' map is built pixel by pixel from each pixel's Euler angles and its phase's symmetry matrices,
' then stored in listmap, made current and redrawn. Layer handlers draw into a bitmap scaled to
' the background image and add it to listlayer. Several handlers set the shared counters N_Step_G
' and I_Step_G before drawing or grain detection and reset them to 0 afterwards. Grain detection
' runs only when GrSize is still Nothing.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Size records for the collapsible grain-boundary sub-panels, each passed to repli_Petit_Panel
    ''' with its panel when that panel's label is clicked.
    ''' </summary>
    Dim Panel_GB_Distance_Taille As Taille
    Dim Panel_GB_Triple_point_Taille As Taille
    Dim Panel_GB_Completion_Taille As Taille
    Dim Panel_GB_Exclude_taille As Taille

    Private Sub btn_single_color_bound_layer_Click(sender As Object, e As EventArgs) Handles btn_single_color_bound_layer.Click
        ' The boundary drawing is counted as 7 steps, or 8 when there is more than one phase,
        ' because the phase layer adds a step. The phase layer is then drawn as step 8.
        N_Step_G = 7
        If lo_EBSD.Nbphase > 1 Then
            N_Step_G = 8
        End If
        I_Step_G = 0
        draw_TALLAZA_cinq_couleur(True, I_Step_G, N_Step_G)
        If lo_EBSD.Nbphase > 1 Then
            I_Step_G = 8
            create_layer_TALLAZA_phase(True, True, I_Step_G, N_Step_G)
        End If
        ' The shared counters are reset so that later drawing does not inherit this run's step
        ' values.
        N_Step_G = 0
        I_Step_G = 0
    End Sub
    Private Sub CB_GB_only_CheckedChanged(sender As Object, e As EventArgs) Handles CB_GB_only.CheckedChanged
        If CB_GB_only.Checked Then
            ' Grains are detected only once, on first need, with a 5-step count. Later toggles
            ' reuse the existing GrSize.
            If GrSize Is Nothing Then
                Dim georis As New Grain_Detection
                N_Step_G = 5
                I_Step_G = 0
                georis.detectgr(False, True, False, True)
                N_Step_G = 0
                I_Step_G = 0
            End If
        End If
        ' The boundary layer is redrawn whether the box was checked or unchecked, so both states
        ' refresh the display.
        N_Step_G = 7
        I_Step_G = 0
        draw_TALLAZA_cinq_couleur(True, I_Step_G, N_Step_G)
        N_Step_G = 0
        I_Step_G = 0
    End Sub
    Private Sub CB_Hide_Mode_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Hide_Mode.CheckedChanged
        ' The skeleton option is only available while hide mode is on.
        If CB_Hide_Mode.Checked Then
            CB_skeleton.Enabled = True
        Else : CB_skeleton.Enabled = False
        End If

    End Sub
    Private Sub CB_draw_unit_cell_faces_CheckedChanged(sender As Object, e As EventArgs) Handles CB_draw_unit_cell_faces.CheckedChanged
        If CB_draw_unit_cell_faces.Checked Then
            Panel_drawface.Enabled = True
        Else
            Panel_drawface.Enabled = False
            ' Turning off unit cell faces also clears hide mode. That change fires
            ' CB_Hide_Mode_CheckedChanged, which in turn disables the skeleton box.
            If CB_Hide_Mode.Checked Then
                CB_Hide_Mode.Checked = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each axis radio button writes the matching unit vector into the three direction boxes, for
    ''' example (0, 1, 0) for Y. Those writes fire NUD_WBV_nx_ValueChanged once per box.
    ''' </summary>
    Private Sub RB_WBV_X_CheckedChanged(sender As Object, e As EventArgs) Handles RB_WBV_X.CheckedChanged
        NUD_WBV_nx.Value = 1
        NUD_WBV_ny.Value = 0
        NUD_WBV_nz.Value = 0
    End Sub

    Private Sub RB_WBV_Y_CheckedChanged(sender As Object, e As EventArgs) Handles RB_WBV_Y.CheckedChanged
        NUD_WBV_nx.Value = 0
        NUD_WBV_ny.Value = 1
        NUD_WBV_nz.Value = 0
    End Sub

    Private Sub RB_WBV_Z_CheckedChanged(sender As Object, e As EventArgs) Handles RB_WBV_Z.CheckedChanged
        NUD_WBV_nx.Value = 0
        NUD_WBV_ny.Value = 0
        NUD_WBV_nz.Value = 1
    End Sub

    ''' <summary>
    ''' One handler serves all three boxes and checks a radio button only when the values form
    ''' exactly one of the three unit axes. For example, (1, 0, 0) checks X. Any other vector, such
    ''' as (1, 1, 0), leaves the radio buttons as they are.
    ''' </summary>
    Private Sub NUD_WBV_nx_ValueChanged(sender As Object, e As EventArgs) Handles NUD_WBV_nz.ValueChanged, NUD_WBV_nx.ValueChanged, NUD_WBV_ny.ValueChanged
        If NUD_WBV_nx.Value = 1 And NUD_WBV_ny.Value = 0 And NUD_WBV_nz.Value = 0 Then
            RB_WBV_Y.Checked = False
            RB_WBV_Z.Checked = False
            RB_WBV_X.Checked = True
        End If
        If NUD_WBV_nx.Value = 0 And NUD_WBV_ny.Value = 1 And NUD_WBV_nz.Value = 0 Then
            RB_WBV_Z.Checked = False
            RB_WBV_X.Checked = False
            RB_WBV_Y.Checked = True
        End If
        If NUD_WBV_nx.Value = 0 And NUD_WBV_ny.Value = 0 And NUD_WBV_nz.Value = 1 Then
            RB_WBV_Y.Checked = False
            RB_WBV_X.Checked = False
            RB_WBV_Z.Checked = True
        End If
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ' The argument "all" is passed through to vazy_WBV unchanged.
        vazy_WBV("all")
    End Sub

    ''' <summary>
    ''' Each label toggles its own panel through repli_Petit_Panel, paired with the size record kept
    ''' for that panel.
    ''' </summary>
    Private Sub lbl_GB_Exclude_Click(sender As Object, e As EventArgs) Handles lbl_GB_Exclude.Click
        repli_Petit_Panel(Panel_GB_Exclude, Panel_GB_Exclude_taille)
    End Sub

    Private Sub lbl_GB_Distance_Click(sender As Object, e As EventArgs) Handles lbl_GB_Distance.Click
        repli_Petit_Panel(Panel_GB_Distance, Panel_GB_Distance_Taille)
    End Sub

    Private Sub lbl_GB_Triple_point_Click(sender As Object, e As EventArgs) Handles lbl_GB_Triple_point.Click
        repli_Petit_Panel(Panel_GB_Triple_point, Panel_GB_Triple_point_Taille)
    End Sub

    Private Sub lbl_GB_Completion_Click(sender As Object, e As EventArgs) Handles lbl_GB_Completion.Click
        repli_Petit_Panel(Panel_GB_Completion, Panel_GB_Completion_Taille)
    End Sub

    Private Sub lbl_GB_Bound_normal_Click(sender As Object, e As EventArgs) Handles lbl_GB_Bound_normal.Click
        repli_Petit_Panel(Panel_GB_Bound_normal, Panel_GB_Bound_normal_taille)
    End Sub

    Private Sub CB_Bound_weighted_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Bound_weighted.CheckedChanged
        ' Nothing is computed until the EBSD data has been initialised.
        If FLAG_INIT_EBSD Then
            ' Grains are detected first when missing, with a 6-step count, because the boundary
            ' analysis below depends on them.
            If GrSize Is Nothing Then
                Dim georis As New Grain_Detection
                N_Step_G = 6
                I_Step_G = 0
                georis.detectgr(False, True, False, True)
            End If
            Analyse_TALLAZA()
            ' fin_PGB runs on both the success and the failure path, so the progress display is
            ' closed even when the statistics throw.
            Try
                make_stat_bound_normal2(False)
                fin_PGB()
            Catch ex As Exception
                fin_PGB()
            End Try
        End If
    End Sub

    Private Sub RB_GB_normal_horizontal_CheckedChanged(sender As Object, e As EventArgs) Handles RB_GB_normal_horizontal.CheckedChanged
        ' Same sequence as CB_Bound_weighted_CheckedChanged: detect grains if needed, analyse
        ' boundaries, then rebuild the boundary-normal statistics.
        If FLAG_INIT_EBSD Then
            If GrSize Is Nothing Then
                Dim georis As New Grain_Detection
                N_Step_G = 6
                I_Step_G = 0
                georis.detectgr(False, True, False, True)
            End If
            Analyse_TALLAZA()
            Try
                make_stat_bound_normal2(False)
                fin_PGB()
            Catch ex As Exception
                fin_PGB()
            End Try
        End If
    End Sub

    Private Sub btn_create_layer_nonindex_Click(sender As Object, e As EventArgs) Handles btn_create_layer_nonindex.Click
        ' The scale factor shrinks as the image grows. The checks run in ascending order, so the
        ' last true one wins: width 2500 gives 3, 3500 gives 2, 5000 gives 1, and 1500 keeps 4.
        ' For example, a 2500×1000 image gives a 7500×3000 layer bitmap.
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
        ' The first Remove drops the previous non-indexed layer object before it is replaced. The
        ' second Remove keeps the new object from being listed twice before it is added.
        listlayer.Remove(layer_nonindex)
        layer_nonindex = New LAYER
        layer_nonindex.nommap = "Non Indexed"
        ' The layer is drawn at layer_scale times the image size, with an alpha channel so that
        ' undrawn pixels stay transparent.
        layer_nonindex.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        layer_nonindex.legraphic = Graphics.FromImage(layer_nonindex.limage)
        draw_layer_nonindex(layer_nonindex.legraphic, 0, 0, layer_scale, False, 0, 0)
        listlayer.Remove(layer_nonindex)
        listlayer.Add(layer_nonindex)
        CreateMyListView_layer(layer_nonindex.nommap, True)

    End Sub
    Private Sub btn_nonindex_layer_color_Click(sender As Object, e As EventArgs) Handles btn_nonindex_layer_color.Click
        ' A cancelled dialog leaves both the button colour and Couleur_non_indexed unchanged.
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        btn_nonindex_layer_color.BackColor = ColorDialog1.Color
        Couleur_non_indexed = ColorDialog1.Color
    End Sub
    ''' <summary>
    ''' Builds the angle map. For each indexed pixel, the sample direction (Ux, Uy, Uz) is put into
    ''' the crystal frame, and its smallest angle to any symmetry-equivalent copy of [Vh Vk Vl] is
    ''' stored in degrees. A zero sample or crystal direction only shows a message, and no map is
    ''' made.
    ''' </summary>
    Private Sub btn_plot_AngleAxis_Click(sender As Object, e As EventArgs) Handles btn_plot_AngleAxis.Click
        Dim Ux As Single = CSng(NUD_angleaxis_X.Value)
        Dim Uy As Single = CSng(NUD_angleaxis_Y.Value)
        Dim Uz As Single = CSng(NUD_angleaxis_Z.Value)
        Dim Vh As Single = CSng(NUD_angleaxis_U.Value)
        Dim Vk As Single = CSng(NUD_angleaxis_V.Value)
        Dim Vl As Single = CSng(NUD_angleaxis_W.Value)
        Dim iphase As Integer = CInt(NUD_phase_dirangle.Value)
        Dim NameField, USTF, onglets_axangle As String
        Dim tableauMapEBSD() As Single
        Dim nx, ny, nz, nmod As Single
        Dim matrice_rota_inv() As Single
        If (Ux = 0 And Uy = 0 And Uz = 0) Then
            Dim mssg As String
            mssg = "Check the sample direction please"
            Dim m As New MessageBox(mssg, False, False, "echec")
            Dim reponse As DialogResult = m.ShowDialog()
            If (reponse <> DialogResult.Yes AndAlso reponse <> DialogResult.No) Then Return
        ElseIf (Vh = 0 And Vk = 0 And Vl = 0) Then
            Dim mssg As String
            mssg = "Check the crystal direction please"
            Dim m As New MessageBox(mssg, False, False, "echec")
            Dim reponse As DialogResult = m.ShowDialog()
            If (reponse <> DialogResult.Yes AndAlso reponse <> DialogResult.No) Then Return
        Else
            ' The tab suffix is empty for a single-phase file. "(all phases)" overrides the
            ' per-phase label when the checkbox is set.
            onglets_axangle = " (phase " + iphase.ToString + ")"
            If lo_EBSD.Nbphase = 1 Then
                onglets_axangle = ""
            End If
            If CB_all_phase_dirangle.Checked = True Then
                onglets_axangle = " (all phases)"
            End If

            Dim vect_xyz As String = Ux.ToString & Uy.ToString & Uz.ToString
            Dim vect_hkl As String = Vh.ToString & Vk.ToString & Vl.ToString
            ' The components are joined without separators. For example, X=1 Y=0 Z=0 with [001]
            ' gives "100/001", so the map name becomes "Angle 100/001" plus the suffix.
            Dim axang_vector As String = Ux.ToString & Uy.ToString & Uz.ToString & "/" & Vh.ToString & Vk.ToString & Vl.ToString

            NameField = "Angle " & axang_vector & onglets_axangle
            Try
                ' Any earlier map with the same name is removed, so re-plotting the same
                ' directions replaces that map rather than adding a duplicate. Exceptions from
                ' this loop are ignored.
                For Each maCarte As MAP In listmap
                    If maCarte.nommap = NameField Then
                        listmap.Remove(maCarte)
                    End If
                Next
            Catch ex As Exception

            End Try

            USTF = "Angle between X=" & Ux.ToString & " Y=" & Uy.ToString & " Z=" & Uz.ToString & " and [" & vect_hkl & "] directions" & onglets_axangle
            ' The result has one value per pixel, indexed by y * NbpixX + x.
            ReDim tableauMapEBSD(lo_EBSD.nbpix - 1)
            debut_PGB("Calculating Angles", 0, 0)

            Dim lamatricesyminv(,) As Single
            lamatricesyminv = New Single(2, 2) {}
            matrice_rota_inv = New Single(8) {}
            ' Symmetry matrices are copied once into arrays indexed by operator and phase, with
            ' room for 49 operators per phase. This avoids reading DataTable rows inside the
            ' per-pixel loop.
            Dim s11 As Double(,) = New Double(48, lo_EBSD.Nbphase - 1) {}
            Dim s22 As Double(,) = New Double(48, lo_EBSD.Nbphase - 1) {}
            Dim s33 As Double(,) = New Double(48, lo_EBSD.Nbphase - 1) {}
            Dim s12 As Double(,) = New Double(48, lo_EBSD.Nbphase - 1) {}
            Dim s13 As Double(,) = New Double(48, lo_EBSD.Nbphase - 1) {}
            Dim s21 As Double(,) = New Double(48, lo_EBSD.Nbphase - 1) {}
            Dim s23 As Double(,) = New Double(48, lo_EBSD.Nbphase - 1) {}
            Dim s31 As Double(,) = New Double(48, lo_EBSD.Nbphase - 1) {}
            Dim s32 As Double(,) = New Double(48, lo_EBSD.Nbphase - 1) {}
            For p As Integer = 0 To lo_EBSD.Nbphase - 1
                For a As Integer = 0 To lo_EBSD.LesMatSyms(p).Rows.Count - 1
                    ' The nine columns are stored under these names but used later in column order
                    ' as a row-major 3x3 matrix. Columns 0 to 2 form the first row, 3 to 5 the
                    ' second, and 6 to 8 the third.
                    s11(a, p) = CDbl(lo_EBSD.LesMatSyms(p).Rows(a).Item(0))
                    s22(a, p) = CDbl(lo_EBSD.LesMatSyms(p).Rows(a).Item(1))
                    s33(a, p) = CDbl(lo_EBSD.LesMatSyms(p).Rows(a).Item(2))
                    s12(a, p) = CDbl(lo_EBSD.LesMatSyms(p).Rows(a).Item(3))
                    s13(a, p) = CDbl(lo_EBSD.LesMatSyms(p).Rows(a).Item(4))
                    s21(a, p) = CDbl(lo_EBSD.LesMatSyms(p).Rows(a).Item(5))
                    s23(a, p) = CDbl(lo_EBSD.LesMatSyms(p).Rows(a).Item(6))
                    s31(a, p) = CDbl(lo_EBSD.LesMatSyms(p).Rows(a).Item(7))
                    s32(a, p) = CDbl(lo_EBSD.LesMatSyms(p).Rows(a).Item(8))
                Next
            Next
            Dim S11line(24), S22line(24), S33line(24), S12line(24), S13line(24), S21line(24), S23line(24), S31line(24), S32line(24) As Double
            Dim my As Integer = 0
            ' The typed crystal direction is kept so that it can be restored for every pixel,
            ' because the hexagonal conversion and normalisation below overwrite Vh, Vk and Vl.
            Dim Vh_input As Single = Vh
            Dim Vk_input As Single = Vk
            Dim Vl_input As Single = Vl
            For x As Integer = 0 To lo_EBSD.NbpixX - 1
                active_PGB(x, lo_EBSD.NbpixX, 0, 0)
                For y As Integer = 0 To lo_EBSD.NbpixY - 1
                    my = y * lo_EBSD.NbpixX + x
                    ' Phase 0 pixels get -1 instead of an angle.
                    If lo_EBSD.Phase(x, y) = 0 Then
                        tableauMapEBSD(my) = -1
                    Else
                        ' The sample direction is multiplied by the row-major 3x3 that EULER1D
                        ' returns for the pixel's Euler angles, then normalised. This makes it a
                        ' unit vector in the same frame as the crystal direction, which is
                        ' required for Acos of their dot product to give an angle.
                        matrice_rota_inv = EULER1D(lo_EBSD.Phi1(x, y), lo_EBSD.Phi0(x, y), lo_EBSD.Phi2(x, y))
                        nx = matrice_rota_inv(0) * Ux + matrice_rota_inv(1) * Uy + matrice_rota_inv(2) * Uz
                        ny = matrice_rota_inv(3) * Ux + matrice_rota_inv(4) * Uy + matrice_rota_inv(5) * Uz
                        nz = matrice_rota_inv(6) * Ux + matrice_rota_inv(7) * Uy + matrice_rota_inv(8) * Uz
                        nmod = Sqrt(nx * nx + ny * ny + nz * nz)
                        If nmod = 0 Then
                            nx = 0.0
                            ny = 0.0
                            nz = 0.0
                        Else
                            nx = nx / nmod
                            ny = ny / nmod
                            nz = nz / nmod
                            Vh = Vh_input
                            Vk = Vk_input
                            Vl = Vl_input
                            ' The hexagonal test uses the phase chosen in NUD_phase_dirangle, not
                            ' the pixel's own phase.
                            If (lo_EBSD.LesSyms(iphase - 1) = "HEXAGONAL") Then
                                ' Three-index hexagonal [hkl] is turned into the four-index u
                                ' and v, then into Cartesian components. For example, h=1, k=0
                                ' gives a=2/3 and b=-1/3. With x along a this becomes (1, 0,
                                ' l*c/a) before normalisation. l is scaled by latt_c/latt_a.
                                Dim a As Single = (2 * Vh - Vk) / 3
                                Dim b As Single = (2 * Vk - Vh) / 3
                                Dim c As Single = Vl
                                If (RB_x_in_a.Checked = True) Then
                                    Vh = 1.5 * a
                                    Vk = (2 * b + a) * Sqrt(3) / 2
                                    Vl = c * lo_EBSD.les_phases(iphase - 1).latt_c / lo_EBSD.les_phases(iphase - 1).latt_a
                                Else
                                    Vh = (2 * a + b) * Sqrt(3) / 2
                                    Vk = 1.5 * b
                                    Vl = c * lo_EBSD.les_phases(iphase - 1).latt_c / lo_EBSD.les_phases(iphase - 1).latt_a
                                End If
                            End If
                            nmod = Sqrt(Vh * Vh + Vk * Vk + Vl * Vl)
                            If nmod = 0 Then
                                Vh = 0.0
                                Vk = 0.0
                                Vl = 0.0
                            Else
                                Vh = Vh / nmod
                                Vk = Vk / nmod
                                Vl = Vl / nmod
                                ' Mindist starts at Single.MaxValue so that the first operator
                                ' always replaces it.
                                Dim Mindist As Single = Single.MaxValue
                                Dim dist As Single = 0.0
                                ' Each symmetry operator of the pixel's phase is applied to the
                                ' unit crystal direction. The dot product with the sample
                                ' direction gives the angle through Acos. For example, a dot of
                                ' 0.5 gives 1.047 rad, which becomes 60° once the minimum is
                                ' converted.
                                For j As Integer = 0 To lo_EBSD.LesMatSyms(lo_EBSD.Phase(x, y) - 1).Rows.Count - 1
                                    S11line(j) = s11(j, lo_EBSD.Phase(x, y) - 1)
                                    S22line(j) = s22(j, lo_EBSD.Phase(x, y) - 1)
                                    S33line(j) = s33(j, lo_EBSD.Phase(x, y) - 1)
                                    S12line(j) = s12(j, lo_EBSD.Phase(x, y) - 1)
                                    S13line(j) = s13(j, lo_EBSD.Phase(x, y) - 1)
                                    S21line(j) = s21(j, lo_EBSD.Phase(x, y) - 1)
                                    S23line(j) = s23(j, lo_EBSD.Phase(x, y) - 1)
                                    S31line(j) = s31(j, lo_EBSD.Phase(x, y) - 1)
                                    S32line(j) = s32(j, lo_EBSD.Phase(x, y) - 1)
                                    Dim vx1 As Single = S11line(j) * Vh + S22line(j) * Vk + S33line(j) * Vl
                                    Dim vy1 As Single = S12line(j) * Vh + S13line(j) * Vk + S21line(j) * Vl
                                    Dim vz1 As Single = S23line(j) * Vh + S31line(j) * Vk + S32line(j) * Vl
                                    If CB_all_phase_dirangle.Checked = True Then
                                        dist = Acos(vx1 * nx + vy1 * ny + vz1 * nz)
                                        If dist < Mindist Then
                                            Mindist = dist
                                        End If
                                    Else
                                        ' When a single phase is selected, pixels of any other
                                        ' phase are set to -1 and the jump to labelx skips the
                                        ' degree conversion.
                                        If lo_EBSD.Phase(x, y) <> iphase Then
                                            tableauMapEBSD(my) = -1
                                            GoTo labelx
                                        Else
                                            dist = Acos(vx1 * nx + vy1 * ny + vz1 * nz)
                                            If dist < Mindist Then
                                                Mindist = dist
                                            End If
                                        End If
                                    End If
                                Next
                                ' The smallest angle over all operators is converted from radians
                                ' to degrees. An angle of π/2 stores 90.
                                tableauMapEBSD(my) = Mindist * 180 / PI
                            End If
                        End If
                    End If
labelx:
                Next
            Next
            ' The colour scale spans the computed array unless a custom scale is checked, in which
            ' case the two numeric boxes replace both limits.
            Dim mapmin As Single = Minifromarray1D(tableauMapEBSD)
            Dim mapmax As Single = Maxifromarray1D(tableauMapEBSD)
            If CB_customscale_AngleAxisMap.Checked = True Then
                mapmin = CSng(NUD_AngleAxisMap_Min.Value)
                mapmax = CSng(NUD_AngleAxisMap_Max.Value)
            End If
            ' The new map replaces map_ANGLEAXIS, joins listmap, becomes the current map, and is
            ' redrawn before the map list view is rebuilt.
            map_ANGLEAXIS = New MAP
            map_ANGLEAXIS.plotlacarte_ANGLEAXIS(tableauMapEBSD, NameField, mapmin, mapmax, iphase, True)
            map_ANGLEAXIS.titre = USTF
            map_ANGLEAXIS.COMMENTAIRE = "Angle (in degrees) between the sample direction X=" + Ux.ToString + " Y=" + Uy.ToString + " Z=" + Uz.ToString + " and the crystal direction [" & vect_hkl & "]" & onglets_axangle
            map_ANGLEAXIS.unite = "°"
            listmap.Add(map_ANGLEAXIS)
            currentmap = map_ANGLEAXIS
            redraw(currentmap)
            CreateMyListView()
        End If
    End Sub

    Private Sub btn_colorbar_AngleAxisMap_Click(sender As Object, e As EventArgs) Handles btn_colorbar_AngleAxisMap.Click
        ' The colour bar dialog works through shared fields. It is given the current angle colour
        ' bar in lacolorbaractuelle, and its choice is read back from lacolorbar after the dialog
        ' closes.
        lacolorbaractuelle = colorbar_ANGLEAXIS
        Colorbars.ShowDialog()
        colorbar_ANGLEAXIS = lacolorbar
        btn_colorbar_AngleAxisMap.BackgroundImage = colorbar_ANGLEAXIS.Image_Colorbar_H
    End Sub

    Private Sub CB_customscale_AngleAxisMap_CheckedChanged(sender As Object, e As EventArgs) Handles CB_customscale_AngleAxisMap.CheckedChanged
        ' The min and max boxes are editable only while the custom scale is on, matching when
        ' btn_plot_AngleAxis_Click reads them.
        If CB_customscale_AngleAxisMap.Checked = True Then
            NUD_AngleAxisMap_Min.Enabled = True
            NUD_AngleAxisMap_Max.Enabled = True
        Else
            NUD_AngleAxisMap_Min.Enabled = False
            NUD_AngleAxisMap_Max.Enabled = False
        End If
    End Sub

    Private Sub CB_Ellipse_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Ellipse.CheckedChanged
        If CB_Ellipse.Checked Then
            ' The panel's stored normal height is updated along with its current height: 325 with
            ' the ellipse options shown, 188 without them.
            Panel_EBSD_shapefactor_taille.normale = 325
            Panel_ellipse_options.Visible = True
        Else
            Panel_EBSD_shapefactor_taille.normale = 188
            Panel_ellipse_options.Visible = False
        End If
        Panel_EBSD_shapefactor.Height = CInt(Panel_EBSD_shapefactor_taille.normale)

    End Sub

    Private Sub btn_ellipse_bordercolor_Click(sender As Object, e As EventArgs) Handles btn_ellipse_bordercolor.Click
        ' The chosen colour is kept only on the button's BackColor. A cancelled dialog changes
        ' nothing.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_ellipse_bordercolor.BackColor = ColorDialog1.Color
    End Sub

    Private Sub btn_ellipse_intcolor_samecolor_Click(sender As Object, e As EventArgs) Handles btn_ellipse_intcolor_samecolor.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_ellipse_intcolor_samecolor.BackColor = ColorDialog1.Color
    End Sub

    Private Sub CB_ellipse_customthickness_CheckedChanged(sender As Object, e As EventArgs) Handles CB_ellipse_customthickness.CheckedChanged
        ' A custom border thickness can be edited only while its checkbox is on.
        If CB_ellipse_customthickness.Checked Then
            nud_ellipse_borderthickness.Enabled = True
        Else
            nud_ellipse_borderthickness.Enabled = False
        End If
    End Sub

    Private Sub btn_draw_layer_phase_Click(sender As Object, e As EventArgs) Handles btn_draw_layer_phase.Click
        ' Layers from the previous run are removed first. On the first run layer_phase is Nothing,
        ' so reading Length throws, and the exception is ignored.
        Try
            For p As Integer = 0 To layer_phase.Length - 1
                listlayer.Remove(layer_phase(p))
            Next
        Catch ex As Exception

        End Try
        ' One layer is made per phase, and each phase advances the shared step counter I_Step_G by
        ' one.
        layer_phase = New LAYER(lo_EBSD.Nbphase - 1) {}
        For P As Integer = 0 To lo_EBSD.Nbphase - 1
            I_Step_G = I_Step_G + 1
            ' Same size rule as btn_create_layer_nonindex_Click: scale 4 at widths up to 2000,
            ' falling to 1 above 4000.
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
            listlayer.Remove(layer_phase(P))
            layer_phase(P) = New LAYER
            ' The phase name is appended directly after "Phasis layer" with no separator.
            layer_phase(P).nommap = "Phasis layer" + lo_EBSD.les_phases(P).Nom
            layer_phase(P).limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            layer_phase(P).legraphic = Graphics.FromImage(layer_phase(P).limage)
            draw_layer_phase(layer_phase(P).legraphic, P, 0, 0, layer_scale, False, 0, 0)
            ' The layer takes the phase's colour, so each phase layer is tinted to match its
            ' phase.
            layer_phase(P).lacouleur = lo_EBSD.les_phases(P).couleur
            listlayer.Remove(layer_phase(P))
            listlayer.Add(layer_phase(P))
            CreateMyListView_layer(layer_phase(P).nommap, True)

        Next
        ' The counter and scale are reset, and the progress display is closed, once every phase
        ' layer has been drawn.
        I_Step_G = 0
        layer_scale = 0
        fin_PGB()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    End Sub

    Private Sub NUD_phase_grains_ValueChanged(sender As Object, e As EventArgs) Handles NUD_phase_grains.ValueChanged
        Try
            ' A value of 0 means all phases. A value n shows the name of phase n-1. An
            ' out-of-range index is caught and leaves the label unchanged.
            If NUD_phase_grains.Value = 0 Then
                lbl_phase_grains.Text = "0 -> all phases"
            Else : lbl_phase_grains.Text = lo_EBSD.les_phases(CInt(NUD_phase_grains.Value - 1)).Nom
            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
