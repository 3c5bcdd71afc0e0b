' Computes a kernel average misorientation map, turns texture-coefficient output into one map per
' coefficient column, and draws the WBV arrow layer from smoothed GND tensor components. Each
' result replaces its older entry in listmap or listlayer, the list view is rebuilt and the new
' map or layer is drawn. Progress runs through the shared N_Step_G and I_Step_G counters given to
' debut_PGB and active_PGB, which are reset to zero before fin_PGB. Label click handlers pass a
' panel and its Taille field to repli_Petit_Panel.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports LiveCharts

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One Taille per collapsible panel, passed to repli_Petit_Panel together with that panel by
    ''' the matching label click handler.
    ''' </summary>
    Dim Panel_KAM_taille As Taille
    Dim Panel_GRint_Plot_Options_taille As Taille
    Dim Panel_EBSD_GND_WBV_taille As Taille
    Dim Panel_Texture_Cmaps_Taille As Taille
    Dim Panel_Texture_Options_Taille As Taille
    Dim Panel_Texture_Plot_Textures_Taille As Taille

    ''' <summary>
    ''' KAM_size is the full kernel width, and KAM_min_deso and KAM_max_deso set the colour range of
    ''' the plot. For each pixel with a phase, the method averages in degrees the misorientation to
    ''' window pixels of the same grain whose misorientation is no more than NUD_minAngleGrain.
    ''' Pixels without a phase, or with nothing to average, get 0.
    ''' </summary>
    Private Sub kam_de_merde(KAM_size As Integer, KAM_min_deso As Single, KAM_max_deso As Single)
        ' Two progress steps, one for the pixel loop and one for plotting. The grain detection
        ' below adds five more when grain ids are not yet available.
        N_Step_G = 2
        I_Step_G = 0
        If GrSize Is Nothing Then
            Dim detection As Grain_Detection = New Grain_Detection()
            N_Step_G += 5
            I_Step_G = 0
            detection.detectgr(False, True, False, True)
        End If
        ' Flat row-major map: pixel (ix, iy) is at iy * NbpixX + ix.
        ReDim KAM(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)
        ' Bounds of 48 give 49 slots, so a phase's symmetry table may hold at most 49 rows.
        Dim Sym_H(48) As Double
        Dim Sym_K(48) As Double
        Dim Sym_L(48) As Double
        Dim Sym_signe_h(48) As Double
        Dim Sym_signe_k(48) As Double
        Dim Sym_signe_l(48) As Double
        Dim Sym_axeals_h(48) As Double
        Dim Sym_axeals_k(48) As Double
        Dim Sym_axeals_l(48) As Double
        Dim NBsym As Integer
        ' All nine symmetry columns of every phase are read from the DataTables once, before the
        ' pixel loop, which then copies only the current phase's column into the flat arrays
        ' above.
        Dim Sym_H_(48, lo_EBSD.Nbphase - 1) As Double
        Dim Sym_K_(48, lo_EBSD.Nbphase - 1) As Double
        Dim Sym_L_(48, lo_EBSD.Nbphase - 1) As Double
        Dim Sym_signe_h_(48, lo_EBSD.Nbphase - 1) As Double
        Dim Sym_signe_k_(48, lo_EBSD.Nbphase - 1) As Double
        Dim Sym_signe_l_(48, lo_EBSD.Nbphase - 1) As Double
        Dim Sym_axeals_h_(48, lo_EBSD.Nbphase - 1) As Double
        Dim Sym_axeals_k_(48, lo_EBSD.Nbphase - 1) As Double
        Dim Sym_axeals_l_(48, lo_EBSD.Nbphase - 1) As Double

        Dim Euler(), Euler_(), Euler__() As Double
        Dim DESO As Single
        Dim index As Integer
        For i = 0 To lo_EBSD.Nbphase - 1
            For j = 0 To lo_EBSD.LesMatSyms(i).Rows.Count - 1
                Sym_H_(j, i) = lo_EBSD.LesMatSyms(i).Rows(j).Item(0)
                Sym_K_(j, i) = lo_EBSD.LesMatSyms(i).Rows(j).Item(1)
                Sym_L_(j, i) = lo_EBSD.LesMatSyms(i).Rows(j).Item(2)
                Sym_signe_h_(j, i) = lo_EBSD.LesMatSyms(i).Rows(j).Item(3)
                Sym_signe_k_(j, i) = lo_EBSD.LesMatSyms(i).Rows(j).Item(4)
                Sym_signe_l_(j, i) = lo_EBSD.LesMatSyms(i).Rows(j).Item(5)
                Sym_axeals_h_(j, i) = lo_EBSD.LesMatSyms(i).Rows(j).Item(6)
                Sym_axeals_k_(j, i) = lo_EBSD.LesMatSyms(i).Rows(j).Item(7)
                Sym_axeals_l_(j, i) = lo_EBSD.LesMatSyms(i).Rows(j).Item(8)
            Next
        Next
        ReDim Euler(8)
        ReDim Euler__(8)
        Dim demideltapix As Integer
        ' Half window: KAM_size 5 gives (5 - 1) / 2 = 2, so the window spans 5 x 5 pixels.
        demideltapix = CInt((KAM_size - 1) / 2)

        Dim KAM_ As Single
        KAM_ = 0

        I_Step_G += 1
        debut_PGB("Calculating KAM", I_Step_G, N_Step_G)

        ' The outer loop runs over x, so the progress bar advances once per column.
        For ix = 0 To lo_EBSD.NbpixX - 1
            active_PGB(ix, lo_EBSD.NbpixX - 1, I_Step_G, N_Step_G)
            For iy = 0 To lo_EBSD.NbpixY - 1
                index = iy * lo_EBSD.NbpixX + ix
                ' Phase values are 1-based and 0 means no phase, hence the "- 1" when indexing the
                ' per-phase arrays.
                If lo_EBSD.Phase(ix, iy) > 0 Then
                    NBsym = lo_EBSD.LesMatSyms(lo_EBSD.Phase(ix, iy) - 1).Rows.Count
                    For k = 0 To NBsym - 1
                        Sym_H(k) = Sym_H_(k, lo_EBSD.Phase(ix, iy) - 1)
                        Sym_K(k) = Sym_K_(k, lo_EBSD.Phase(ix, iy) - 1)
                        Sym_L(k) = Sym_L_(k, lo_EBSD.Phase(ix, iy) - 1)
                        Sym_signe_h(k) = Sym_signe_h_(k, lo_EBSD.Phase(ix, iy) - 1)
                        Sym_signe_k(k) = Sym_signe_k_(k, lo_EBSD.Phase(ix, iy) - 1)
                        Sym_signe_l(k) = Sym_signe_l_(k, lo_EBSD.Phase(ix, iy) - 1)
                        Sym_axeals_h(k) = Sym_axeals_h_(k, lo_EBSD.Phase(ix, iy) - 1)
                        Sym_axeals_k(k) = Sym_axeals_k_(k, lo_EBSD.Phase(ix, iy) - 1)
                        Sym_axeals_l(k) = Sym_axeals_l_(k, lo_EBSD.Phase(ix, iy) - 1)
                    Next
                    KAM_ = 0
                    Euler = EULER1D_DP(lo_EBSD.Phi1(ix, iy), lo_EBSD.Phi0(ix, iy), lo_EBSD.Phi2(ix, iy))
                    Dim Nbvalrefine As Integer = 0
                    ' The window is clamped to the map edges, so border pixels average fewer
                    ' neighbours. With a half window of 2 and ix 10, columns 8 to 12 are scanned.
                    ' The centre pixel is inside the window and is counted too.
                    For ii = Math.Max(0, ix - demideltapix) To Math.Min(lo_EBSD.NbpixX - 1, ix + demideltapix)
                        For ji = Math.Max(0, iy - demideltapix) To Math.Min(lo_EBSD.NbpixY - 1, iy + demideltapix)
                            Euler__ = EULER1D_DP(lo_EBSD.Phi1(ii, ji), lo_EBSD.Phi0(ii, ji), lo_EBSD.Phi2(ii, ji))
                            Dim echange As Boolean = False
                            ' The result's deso is in radians and is converted to degrees. The
                            ' symmetry of the centre pixel's phase is used for every neighbour,
                            ' and echange is not read afterwards.
                            DESO = DesoFromMatandAXes2_DP(Euler__, Euler, Sym_H, Sym_K, Sym_L, Sym_signe_h, Sym_signe_k, Sym_signe_l, Sym_axeals_h, Sym_axeals_k, Sym_axeals_l, NBsym, echange).deso * 180 / Math.PI
                            ' Both pixels must belong to the same grain, and grain id 0 never
                            ' counts, so KAM never averages across a grain boundary.
                            If igrain(ix, iy) = igrain(ii, ji) And igrain(ix, iy) > 0 And igrain(ii, ji) > 0 Then
                                ' NUD_minAngleGrain is the cutoff. With 5 and window
                                ' misorientations 0, 1, 2 and 8, the 8 is dropped and KAM = (0 + 1
                                ' + 2) / 3 = 1.
                                If DESO <= CSng(NUD_minAngleGrain.Value) Then
                                    KAM_ += DESO
                                    Nbvalrefine += 1
                                End If
                            End If
                        Next
                    Next
                    ' Guards the division when the centre pixel has grain id 0 or no neighbour
                    ' passed the tests.
                    If Nbvalrefine > 0 Then
                        KAM(index) = KAM_ / Nbvalrefine
                    Else
                        KAM(index) = 0
                    End If
                Else
                    KAM(index) = 0
                End If
            Next
        Next

        ' The previous KAM map is removed before a new one is built, so repeated runs leave one
        ' KAM entry in listmap.
        listmap.Remove(map_KAM)
        map_KAM = New MAP()
        ' ChrW(176) is the degree sign, matching the unit of the values.
        map_KAM.unite = ChrW(176)
        I_Step_G += 1
        map_KAM.plotleKAM_de_merde(KAM, "K.A.M.    ", "", colorbar_desoint.name, KAM_min_deso, KAM_max_deso, btn_showGB_grainint.BackColor, True, I_Step_G, N_Step_G)
        map_KAM.titre = "Kernel Average Misorientation"
        map_KAM.COMMENTAIRE = ""
        listmap.Add(map_KAM)
        CreateMyListView()
        currentmap = map_KAM
        redraw(currentmap)

        ' Counters are cleared so the next operation starts its progress count from zero.
        N_Step_G = 0
        I_Step_G = 0
        Public_Functions.fin_PGB()
    End Sub
    Private Sub lbl_KAM_Click(sender As Object, e As EventArgs) Handles lbl_KAM.Click
        repli_Petit_Panel(Panel_KAM, Panel_KAM_taille)
    End Sub

    Private Sub Lbl_GRinT_Plot_options_Click(sender As Object, e As EventArgs) Handles Lbl_GRinT_Plot_options.Click
        repli_Petit_Panel(Panel_GRinT_Plot_options, Panel_GRint_Plot_Options_taille)
    End Sub

    ''' <summary>
    ''' Forces an odd kernel width of at least 3. An even value drops by one (8 becomes 7), values
    ''' below 3 become 3, and every result is capped at the control's Maximum. Setting Value raises
    ''' this event again, and the second pass finds an accepted value.
    ''' </summary>
    Private Sub NUD_KAM_size_ValueChanged(sender As Object, e As EventArgs) Handles NUD_KAM_size.ValueChanged
        If NUD_KAM_size.Value <> 3 And NUD_KAM_size.Value <> 5 And NUD_KAM_size.Value <> 7 And NUD_KAM_size.Value <> 9 And NUD_KAM_size.Value <> 11 And NUD_KAM_size.Value <> 13 And NUD_KAM_size.Value <> 15 And NUD_KAM_size.Value <> 17 And NUD_KAM_size.Value <> 19 And NUD_KAM_size.Value <> 21 Then
            If Int(NUD_KAM_size.Value) Mod 2 = 0 Then
                NUD_KAM_size.Value = Math.Min(Math.Max(Int(NUD_KAM_size.Value) - 1, 3), NUD_KAM_size.Maximum)
            Else
                NUD_KAM_size.Value = Math.Min(Math.Max(Int(NUD_KAM_size.Value), 3), NUD_KAM_size.Maximum)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs the texture-coefficient calculation into C_maps.txt under DirName_TORVATRO and, if
    ''' CB_Cmap_plot_map is checked, plots one map per coefficient column.
    ''' </summary>
    Private Sub btn_C_map_Click(sender As Object, e As EventArgs) Handles btn_C_map.Click
        ' Ranks above 10 are refused: after the notice, the even rank is set to 4, and the handler
        ' on that control also yields 3 for the odd rank.
        If NUD_rang_pair_texture.Value > 10 Then
            Dim value3 As String = "The maximum development rank is 10"
            Dim answMB As DialogResult
            Dim answer As Boolean
            Dim decision As Boolean
            ' MessageBox here is the project's own dialog class. Both answers fall through, so the
            ' reset below always happens.
            Dim MB = New MessageBox(value3, answer, decision, "info")
            answMB = MB.ShowDialog()
            Select Case answMB
                Case DialogResult.Yes
                Case DialogResult.No
            End Select
            NUD_rang_pair_texture.Value = 4
            NUD_rang_impair_texture.Value = 3
        End If

        ' Method item 1 is selected only while the coefficients are computed, and item 0 is
        ' restored right after the calculation.
        Me.CB_Method_texture.SelectedItem = Me.CB_Method_texture.Items.Item(1)
        ODF_CLMN.Read_Param_CLMN("C_maps")
        ODF_CLMN.Prepare_data_CLM()

        N_Step_G = 1
        I_Step_G = 0

        calcul_Cmaps()

        N_Step_G = 0
        I_Step_G = 0
        Public_Functions.fin_PGB()

        Me.CB_Method_texture.SelectedItem = Me.CB_Method_texture.Items.Item(0)

        If CB_Cmap_plot_map.Checked = True Then
            Dim res() As String
            Dim one_line As String
            ' C_maps.txt has two header lines, then one row per pixel. The first data row sets the
            ' map count: its first six tokens are not coefficients, so a row of 14 tokens gives 8
            ' maps.
            Dim sr As StreamReader = New StreamReader(DirName_TORVATRO & "\C_maps.txt")
            sr.ReadLine()
            sr.ReadLine()
            one_line = sr.ReadLine()
            ' Any of these separators may split tokens, and RemoveEmptyEntries lets runs of spaces
            ' or mixed separators count as one.
            res = one_line.Split(New Char() {";"c, CChar(vbTab), " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            Dim Nbmap As Integer = res.Length - 3 - 3
            sr.Close()

            Dim PhosCinematic_pixZero_pixOne_pixTwo(,) As Single
            ReDim PhosCinematic_pixZero_pixOne_pixTwo(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
            ' Holds one coefficient column for every pixel in file order, so the file must have at
            ' least nbpix rows after the headers.
            Dim colone(lo_EBSD.nbpix - 1) As Single

            N_Step_G = Nbmap
            I_Step_G = 0
            ' Removes up to 250 older coefficient maps. If map_Cmaps is Nothing or shorter, the
            ' exception ends the loop and is ignored, and entries already removed stay removed.
            Try
                For ii = 0 To 249
                    listmap.Remove(map_Cmaps(ii))
                Next
            Catch ex As Exception
            End Try


            Dim Nordre As Integer
            Nordre = CInt(Nbmap / 2)

            For ii = 0 To Nbmap - 1
                ' Columns come in pairs: ii 0 and 1 give order 1, ii 2 and 3 give order 2. Even
                ' columns are named real and odd ones imaginary.
                Nordre = ii \ 2 + 1
                ' The file is reopened and read in full once per map, so it is read Nbmap times.
                Dim sr2 As StreamReader = New StreamReader(DirName_TORVATRO & "\C_maps.txt")
                sr2.ReadLine()
                sr2.ReadLine()
                For jj = 0 To lo_EBSD.nbpix - 1
                    one_line = sr2.ReadLine()
                    res = one_line.Split(New Char() {";"c, CChar(vbTab), " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
                    ' The text token is converted implicitly to Single, and a token that is not a
                    ' number throws here.
                    colone(jj) = res(ii + 6)
                Next


                Dim titre As String
                titre = ""
                If (ii Mod 2) = 0 Then
                    titre = "C-Real__" + Nordre.ToString("00")
                Else
                    titre = "C-Imag__" + Nordre.ToString("00")
                End If

                sr2.Close()

                ' Resizing keeps earlier entries. At ii = 0 it also cuts the array to one entry,
                ' which drops maps left from a longer earlier run.
                ReDim Preserve map_Cmaps(ii)

                map_Cmaps(ii) = New MAP()

                I_Step_G += 1
                ' Each map uses the "posneg" colour bar, scaled from the minimum to the maximum of
                ' its own column.
                map_Cmaps(ii).plot_les_Cmaps(colone, titre, "", "posneg", Minifromarray1D(colone), Maxifromarray1D(colone), Color.Black, True, I_Step_G, N_Step_G)

                listmap.Remove(map_Cmaps(ii))
                map_Cmaps(ii).titre = titre
                listmap.Add(map_Cmaps(ii))
                currentmap = map_Cmaps(ii)
                redraw(map_Cmaps(ii))
            Next

            N_Step_G = 0
            I_Step_G = 0
            Public_Functions.fin_PGB()

            CreateMyListView()
        End If
    End Sub
    ''' <summary>
    ''' Rereads the C_maps parameters, then starts the calculation with the module path list and
    ''' DirName_TORVATRO. The click handler then reads C_maps.txt from that directory.
    ''' </summary>
    Sub calcul_Cmaps()
        Dim mypath(3) As String
        ODF_CLMN.Read_Param_CLMN("C_maps")
        Lo_xipf_trace.Calcul_CLMN_MAPS_VB(ModulepublicDeclarations.mypath, DirName_TORVATRO)
    End Sub
    ''' <summary>
    ''' Keeps the odd rank one below the even rank: 6 gives 5.
    ''' </summary>
    Private Sub NUD_rang_pair_texture_ValueChanged(sender As Object, e As EventArgs) Handles NUD_rang_pair_texture.ValueChanged
        Me.NUD_rang_impair_texture.Value = Me.NUD_rang_pair_texture.Value - 1
    End Sub

    Private Sub label_Texture_Cmaps_Click(sender As Object, e As EventArgs) Handles label_Texture_Cmaps.Click
        repli_Petit_Panel(Panel_Texture_Cmaps, Panel_Texture_Cmaps_Taille)
    End Sub

    Private Sub Label_Texture_Plot_Textures_Click(sender As Object, e As EventArgs) Handles Label_Texture_Plot_Textures.Click
        repli_Petit_Panel(Panel_Textures, Panel_Texture_Plot_Textures_Taille)
    End Sub


    Private Sub Label_Texture_Hexa_Conv_Click(sender As Object, e As EventArgs) Handles Label_Texture_Hexa_Conv.Click

    End Sub

    Private Sub Label_Texture_Rotate_Data_Click(sender As Object, e As EventArgs) Handles Label_Texture_Rotate_Data.Click

    End Sub


    Private Sub Label_Texture_Options_Click(sender As Object, e As EventArgs) Handles Label_Texture_Options.Click
        repli_Petit_Panel(Panel_Texture_Options, Panel_Texture_Options_Taille)
    End Sub

    ''' <summary>
    ''' The colour bar passes through the shared lacolorbaractuelle and lacolorbar fields around the
    ''' modal Colorbars dialog. The choice is read back after the dialog closes.
    ''' </summary>
    Private Sub btn_Cmaps_colorbar_Click(sender As Object, e As EventArgs) Handles btn_Cmaps_colorbar.Click
        lacolorbaractuelle = colorbar_Cmaps
        Colorbars.ShowDialog()
        colorbar_Cmaps = lacolorbar
        Me.btn_Cmaps_colorbar.BackgroundImage = colorbar_Cmaps.Image_Colorbar_H
    End Sub

    ''' <summary>
    ''' While the report form has a handle, nothing else closes. Otherwise every open form except
    ''' MAIN is closed and FLAG_INIT_EBSD is cleared. ToList takes a copy first, because closing
    ''' forms changes OpenForms during the loop.
    ''' </summary>
    Private Sub EBSD_Interface_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If report_EBSD.IsHandleCreated = True Then
        Else
            Dim remainingForms As List(Of Form) = My.Application.OpenForms.Cast(Of Form)().Except({MAIN}).ToList()
            remainingForms.ForEach(Sub(form) form.Close())
            FLAG_INIT_EBSD = False
        End If
    End Sub
    ''' <summary>
    ''' Recomputes the nano grid line width and point size from the displayed scale. A 1000 px image
    ''' of 500 pixels gives 2 px per pixel. With stepX 0.5 that is 4, times 4 gives 16, so nano
    ''' stepx 1 sets a width of min(16 / 6, 10) ≈ 2.67 and a point size of ≈ 5.33. Both must fall
    ''' within the controls' ranges, or setting Value throws.
    ''' </summary>
    Private Sub PictureBox1_SizeChanged(sender As Object, e As EventArgs) Handles PictureBox1.SizeChanged
        If lo_NANO IsNot Nothing AndAlso PictureBox1.BackgroundImage IsNot Nothing Then
            layer_scale = 4 '1 à 4
            Dim echelle As Single
            If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
                echelle = CSng((PictureBox1.BackgroundImage.Width) / (lo_EBSD.NbpixX))
            Else
                echelle = CSng((PictureBox1.BackgroundImage.Height) / (lo_EBSD.NbpixY))
            End If

            echelle = (echelle / lo_EBSD.stepX) * layer_scale

            NUD_nano_line_thick_grid.Value = Math.Min(echelle * lo_NANO.stepx / 6, 10)
            NUD_nano_point_size.Value = echelle * lo_NANO.stepx / 3

        End If

    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
    End Sub
    ''' <summary>
    ''' Builds one arrow per retained pixel and draws them all with QUIVERaxis_graphics_WBV into a
    ''' new layer bitmap. In mode "all", the crystal vector is the row sums of the 3 x 3 tensor. In
    ''' "normal", and in any other mode, it is the tensor times the normalised NUD_WBV_nx/ny/nz
    ''' direction.
    ''' </summary>
    Private Sub plot_WBV(method As String, Optional legraph As Graphics = Nothing, Optional Xini As Single = 0, Optional Yini As Single = 0)
        Dim U As PointF

        Dim PhosCinematic_pixZero_pixOne_pixTwo(,) As Single
        ReDim PhosCinematic_pixZero_pixOne_pixTwo(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        Dim col(,) As Color
        ReDim col(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        Dim Direction_XYZ(,) As Single
        ReDim Direction_XYZ(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        Dim Coordonnees_XY As New List(Of PointF)

        Dim Direction_XY As New List(Of PointF)

        Dim mescouleurs As New List(Of Color)

        Dim Normales(8) As Single
        Dim normal As Declaration_indexation.VecteurIndexation
        Dim Direction_cristal As Declaration_indexation.VecteurIndexation

        Dim echelle As Single
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            echelle = CSng((PictureBox1.BackgroundImage.Width) / (lo_EBSD.NbpixX))
        Else
            echelle = CSng((PictureBox1.BackgroundImage.Height) / (lo_EBSD.NbpixY))
        End If
        ' Oversampling by image width: 4 up to 2000 px, 3 up to 3000, 2 up to 4000, else 1. For
        ' example, 2500 px gives a bitmap 7500 px wide. The same value scales the arrows and the
        ' bitmap.
        layer_scale = 4 '1 à 4
        ' Checks run in rising order, so the last threshold passed sets the scale.
        If PictureBox1.BackgroundImage.Width > 2000 Then
            layer_scale = 3
        End If
        If PictureBox1.BackgroundImage.Width > 3000 Then
            layer_scale = 2
        End If
        If PictureBox1.BackgroundImage.Width > 4000 Then
            layer_scale = 1
        End If
        echelle = echelle * layer_scale

        Dim ii As Integer = -1
        Dim jj As Integer = -1

        ' The default arrow is 3 map pixels long: with echelle 2 and layer_scale 4 it spans 24
        ' bitmap pixels. The default is written back to the length control, and the custom option
        ' reads that control instead.
        Dim longueurfleche As Integer = 3 * echelle  'longueur directionnel en pixel
        Dim la_norme As Single
        If RB_WBV_lenght_custom.Checked = True Then
            longueurfleche = NUD_WBV_arrows_length.Value * echelle 'longueur arrow en pixel
        Else
            NUD_WBV_arrows_length.Value = longueurfleche / echelle
        End If

        Dim Direction_Channel As Declaration_indexation.VecteurIndexation
        Direction_Channel.x = NUD_WBV_nx.Value
        Direction_Channel.y = NUD_WBV_ny.Value
        Direction_Channel.z = NUD_WBV_nz.Value
        ' Unit length for the channel direction; the three NUD values must not all be zero.
        la_norme = Math.Sqrt(Direction_Channel.x ^ 2 + Direction_Channel.y ^ 2 + Direction_Channel.z ^ 2)
        Direction_Channel.x = Direction_Channel.x / la_norme
        Direction_Channel.y = Direction_Channel.y / la_norme
        Direction_Channel.z = Direction_Channel.z / la_norme

        ' Flat row-major 3 x 3 tensor: indices 0 to 2 hold the first row.
        Dim GND_123(8) As Double
        For iy = 0 To lo_EBSD.NbpixY - 1
            For ix = 0 To lo_EBSD.NbpixX - 1
                ' ii follows the row-major pixel order of the gnd*_smooth arrays, which holds only
                ' because y is the outer loop.
                ii += 1
                GND_123(0) = gnd11_smooth(ii)
                GND_123(1) = gnd12_smooth(ii)
                GND_123(2) = gnd13_smooth(ii)
                GND_123(3) = gnd21_smooth(ii)
                GND_123(4) = gnd22_smooth(ii)
                GND_123(5) = gnd23_smooth(ii)
                GND_123(6) = gnd31_smooth(ii)
                GND_123(7) = gnd32_smooth(ii)
                GND_123(8) = gnd33_smooth(ii)

                Direction_cristal = Prod_Mat_Vect1D_double(GND_123, Direction_Channel)

                Select Case method
                    Case "all"
                        Direction_cristal.x = GND_123(0) + GND_123(1) + GND_123(2)
                        Direction_cristal.y = GND_123(3) + GND_123(4) + GND_123(5)
                        Direction_cristal.z = GND_123(6) + GND_123(7) + GND_123(8)
                    Case "normal"
                        Direction_cristal = Prod_Mat_Vect1D_double(GND_123, Direction_Channel)
                End Select

                la_norme = Math.Sqrt(Direction_cristal.x * Direction_cristal.x + Direction_cristal.y * Direction_cristal.y + Direction_cristal.z * Direction_cristal.z)

                ' Only pixels with a phase whose vector norm strictly exceeds the text box
                ' threshold get an arrow, and the threshold text must parse as a number.
                If la_norme > CSng(TB_min_WBV_to_be_plotted.Text) And lo_EBSD.Phase(ix, iy) > 0 Then

                    ' wbv_dir is indexed by this count of plotted pixels, not by pixel index, so
                    ' it must list one entry per plotted pixel in the same scan order.
                    jj += 1
                    If ComboBoxColoring_WBV.SelectedItem = "Custom Color..." Then
                        col(ix, iy) = ColorDialog_WBV.Color
                    Else
                        col(ix, iy) = wbv_dir(jj).col
                    End If

                    ' Arrow tails sit at pixel centres in bitmap coordinates, already scaled by
                    ' layer_scale.
                    U.X = (ix + 0.5) * echelle
                    U.Y = (iy + 0.5) * echelle

                    Coordonnees_XY.Add(U)

                    ' The crystal vector is rotated to the sample frame by the transposed
                    ' orientation matrix of this pixel.
                    normal = Prod_Mat_Vect1D(EULER1Dtrans(lo_EBSD.Phi1(ix, iy), lo_EBSD.Phi0(ix, iy), lo_EBSD.Phi2(ix, iy)), Direction_cristal)

                    If RB_WBV_proj_stereo.Checked = True Then
                        ' Stereographic option: radius tan(theta / 2). A vector along +z gives a
                        ' zero-length arrow, and one in the x-y plane gives tan(45°) = 1, the full
                        ' arrow length.
                        Dim theta As Single = Math.Acos(normal.z)
                        Dim phi As Single = Math.Atan2(normal.y, normal.x)
                        Dim longueur = 1 'we constraint ourselves to the edge of the face of the disk init.

                        Dim X As Single = longueur * Math.Tan(theta / 2) * Math.Cos(phi)
                        Dim Y As Single = longueur * Math.Tan(theta / 2) * Math.Sin(phi)

                        U.X = X * longueurfleche
                        U.Y = Y * longueurfleche
                    Else
                        ' Components are divided by GND13Max and GND23Max only when they are
                        ' positive, which avoids a division by zero.
                        If GND13Max > 0 Then
                            U.X = normal.x * longueurfleche / GND13Max
                        Else
                            U.X = normal.x * longueurfleche
                        End If
                        If GND23Max > 0 Then
                            U.Y = normal.y * longueurfleche / GND23Max
                        Else
                            U.Y = normal.y * longueurfleche
                        End If
                    End If
                    Direction_XY.Add(U)

                    mescouleurs.Add(col(ix, iy))

                End If
            Next
        Next

        ' The old layer is taken out of the list and released before it is replaced. The ?.
        ' operator covers the first run, when no layer exists.
        listlayer.Remove(layer_WBV)
        layer_WBV?.libere()

        layer_WBV = New LAYER()

        layer_WBV.nommap = "Burgers Vector"
        ' The bitmap is layer_scale times the background image size, which matches the scaled
        ' arrow coordinates.
        layer_WBV.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, Imaging.PixelFormat.Format32bppArgb)
        layer_WBV.legraphic = Graphics.FromImage(layer_WBV.limage)

        QUIVERaxis_graphics_WBV(Coordonnees_XY, "cartesien", Direction_XY, mescouleurs, layer_WBV.legraphic, Xini, Yini, layer_scale)

        listlayer.Remove(layer_WBV)
        listlayer.Add(layer_WBV)
        CreateMyListView_layer(layer_WBV.nommap, True)
    End Sub
    Private Sub Label_EBSD_GND_WBV_Click(sender As Object, e As EventArgs) Handles Label_EBSD_GND_WBV.Click
        repli_Petit_Panel(Panel_EBSD_GND_WBV, Panel_EBSD_GND_WBV_taille)
    End Sub
    Private Sub btn_WBV_Click(sender As Object, e As EventArgs) Handles btn_WBV.Click
        vazy_WBV("normal")
    End Sub

End Class
