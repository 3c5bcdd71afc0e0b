' Calibrates the pattern centre (PC. X, PC. Y) and the detector distance (DD) for one stored
' pattern by searching a grid of candidate geometries, each scored by the BS value the indexing
' step leaves in Les_resultats.BS(0, 0). The pattern is read, corrected and Radon-transformed
' once, because the detected bands do not depend on the geometry being tested. At each grid point
' the shared globals Le_PC_X, Le_PC_Y and Le_DD are set, band triplets are rebuilt and
' Vazy_Indexation runs. With several phases, a first sweep picks which phase to refine, and twenty
' refinement passes then shrink the grid around the best point. The function returns values in
' pattern pixel units, while the form's PC controls receive them rescaled by the
' acquisition/calibration resolution ratio.
Imports System.Math
Imports System.Drawing
Imports Accord.Video
Imports System.Drawing.Imaging
Imports Accord.Video.FFMPEG
Imports System.Windows.Forms.DataVisualization

Partial Public Class Indexation
    Inherits Form

    ''' <summary>
    ''' lepix_calib selects the pattern read by Pattern___Sng1D_from_BinaryFile and is echoed into
    ''' the result's lepix field. If abort is raised, the function leaves through Exit Function
    ''' without assigning its result, so the caller gets a default structure with zero pcx, pcy and
    ''' dd.
    ''' </summary>
    Private Function fais_la_calibration(lepix_calib) As Indexation_Module.structure_single_calibration


        debut_PGB_indexation("Calibration will start")
        ' The map-sized result arrays are reallocated here, which clears any earlier map results;
        ' the calibration itself only reads and writes element (0, 0).
        ReDim Les_resultats.phase(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.Phi1(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.Phi0(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.Phi2(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.BC(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.BS(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.MAD(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        ' Every pattern buffer holds Largeur * Hauteur elements; for example, a 160 x 120 pattern
        ' gives indices 0 to 19199.
        Dim Kiku_corr_local(Declaration_indexation.Largeur * Declaration_indexation.Hauteur - 1) As Double
        Dim kiku_raw(Declaration_indexation.Largeur * Declaration_indexation.Hauteur - 1) As Single
        Dim Kiku_cor(Declaration_indexation.Largeur * Declaration_indexation.Hauteur - 1) As Single
        Dim bidon As Integer = 1
        Dim kiku_back(Declaration_indexation.Largeur * Declaration_indexation.Hauteur - 1) As Single
        Read_options_background()


        ' kiku_raw is replaced by the array returned from the file read, so the buffer allocated
        ' above only matters if that call returns it.
        kiku_raw = Pattern___Sng1D_from_BinaryFile(lepix_calib)

        ' correction du pattern pour essayer d'enlever ces bandes noires

        If BkgdImage_IsLoaded = True And FilterName = "Background Image" Then
            ' The stored background BdF_1D is copied element by element into a local Single buffer
            ' of the same pattern size before it is passed to correction_BDF.
            Dim bkg_tab(Declaration_indexation.Hauteur * Declaration_indexation.Largeur - 1) As Single
            For i = 0 To Declaration_indexation.Hauteur * Declaration_indexation.Largeur - 1
                bkg_tab(i) = Declaration_indexation.BdF_1D(i)
            Next
            Kiku_cor = correction_BDF(kiku_raw, bkg_tab)
            ' The corrected pattern is copied into kiku_back, so that after either branch
            ' kiku_back is the buffer treated as the corrected pattern by the display and the
            ' thresholding below.
            For i = 0 To Declaration_indexation.Hauteur * Declaration_indexation.Largeur - 1
                Kiku_back(i) = Kiku_cor(i)
            Next
        Else
            ' Without a loaded "Background Image" filter, the raw pattern and the current filter,
            ' normalisation and DLL options go to ShowKiku.SHOWPATTERN_SNG1D, along with the first
            ' elements of kiku_raw and kiku_back and the bidon flag.
            ShowKiku.SHOWPATTERN_SNG1D(Declaration_indexation.Largeur, Declaration_indexation.Hauteur, kiku_raw(0), 1, IsNormalised, NormThreshold, FilterCodeNb, DLL_Opt1, DLL_Opt2, DLL_Opt3, DLL_Opt4, Kiku_back(0), bidon)
        End If

        ' The raw pattern goes in PB_first_pattern and the corrected one in PB_Pattern_Calib. Grid
        ' tiles and the final crosshair are later drawn over the corrected one.
        limage_raw_pat = BMP_8bits_from_8bits_image(Pattern___Convert_Sng1D_to_Xbits_INDEXATION(kiku_raw, 1), Declaration_indexation.Largeur, Declaration_indexation.Hauteur, color_code)
        PicBox___Image_Zoom_and_TopLeftAlignment(PB_first_pattern, limage_raw_pat, Drawing2D.InterpolationMode.NearestNeighbor)

        limage_cor_pat = BMP_8bits_from_8bits_image(Pattern___Convert_Sng1D_to_Xbits_INDEXATION(Kiku_back, 1), Declaration_indexation.Largeur, Declaration_indexation.Hauteur, color_code)
        PicBox___Image_Zoom_and_TopLeftAlignment(PB_Pattern_Calib, limage_cor_pat, Drawing2D.InterpolationMode.NearestNeighbor)
        ' The picture box is resized to the image, so the later scaling by PB_Pattern_Calib.Width
        ' / Largeur maps pattern pixels straight onto this image.
        PB_Pattern_Calib.Width = PB_Pattern_Calib.Image.Width
        PB_Pattern_Calib.Height = PB_Pattern_Calib.Image.Height

        ' A Double copy of the corrected pattern is made for seuillage_kiku.
        For i = 0 To Declaration_indexation.Largeur * Declaration_indexation.Hauteur - 1
            Kiku_corr_local(i) = Kiku_back(i)
        Next

        ' These starting values are overwritten at each grid point below; they only hold until the
        ' search starts.
        Le_PC_X = NUD_PC_X.Value
        Le_PC_Y = NUD_PC_Y.Value
        Le_DD = NUD_DD.Value


        Radon_Step_rho = nud_step_rho.Value
        Radon_Step_theta = nud_step_theta.Value

        Nb_Bandes = NUD_Nb_bande.Value

        ' Plane families, plane triplets and the Radon set-up are prepared before the transform
        ' and the band search, in that order.
        read_famille()
        construit_triplets_plans()
        Pre_Radon()
        Dim Stopwatch As New Stopwatch
        Stopwatch.Start()

        ' Part added in order to process of a single indexed pattern inside the 2D map.
        Dim la_mat_2D_X, la_mat_2D_Y As Integer
        Dim N As Integer
        ' Converts the linear pattern number into map coordinates. For example, N = 25 with
        ' area_NbpixX = 10 gives Y = Int(2.5) = 2 and X = 25 Mod 10 = 5.
        N = Nud_Numero_Kiku.Value
        la_mat_2D_Y = Int(N / param_scan.area_NbpixX)
        la_mat_2D_X = N Mod param_scan.area_NbpixX

        ' The thresholded pattern is stored in Declaration_indexation.kiku_corr, and the
        ' transform, the filtering and the search for NUD_Nb_bande bands follow in that order. All
        ' of this runs once, outside the geometry grid.
        Declaration_indexation.kiku_corr = (seuillage_kiku(Kiku_corr_local))
        radon()
        radon_filtre()
        findbands_Radon(NUD_Nb_bande.Value)

        If cb_show_all_results.Checked = True Then
            trace_bandes_trouvees(NUD_Nb_bande.Value, PB_Pattern_Calib)
        End If


        ' The number of grid values per axis is (max - min) / step + 1. For example, DD from 0.5
        ' to 0.7 with step 0.05 gives 0.2 / 0.05 + 1 = 5 values.
        Dim ya_DD As Integer = ((NUD_DD_Max.Value - NUD_DD_Min.Value) / NUD_DD_Step.Value) + 1
        Dim ya_Pcx As Integer = ((NUD_PCX_Max.Value - NUD_PCX_Min.Value) / NUD_PCX_step.Value) + 1
        Dim ya_pcy As Integer = ((NUD_PCY_Max.Value - NUD_PCY_Min.Value) / NUD_PCY_step.Value) + 1
        Dim Les_possibles_extr_1Kiku_2Phases(,,,) As Single
        Dim Les_possibles_extr_pcx_pcy_1Kiku_2Phases(,) As vecteur
        Dim NbPointsXY(,) As Integer
        Dim les_extr_1Kiku_2Phases() As vecteur
        Dim indice_dd_best As Integer
        ' BS scores are indexed by [phase, DD index, PCx index, PCy index]. The array is allocated
        ' once with the starting grid sizes and reused in every refinement pass.
        ReDim Les_possibles_extr_1Kiku_2Phases(NbPhases - 1, ya_DD - 1, ya_Pcx - 1, ya_pcy - 1)
        Dim indice_kiku As Integer = -1
        Dim indice_dd As Integer = -1
        Dim indice_pcx As Integer = -1
        Dim indice_pcy As Integer = -1
        ' Tiles are drawn straight onto the control through CreateGraphics, so they are not
        ' persistent and vanish on the next repaint.
        Dim Graphic_Calibre As Graphics = PB_Pattern_Calib.CreateGraphics()
        Dim LocRectdd_pcx As RectangleF
        debut_PGB_indexation("Calibration")

        Dim Step_DD_value As Single = NUD_DD_Step.Value
        Dim DD_min As Single = NUD_DD_Min.Value
        Dim DD_MAX As Single = NUD_DD_Max.Value
        Dim Step_Pcx_value As Single = NUD_PCX_step.Value
        Dim PCx_min As Single = NUD_PCX_Min.Value
        Dim PCx_MAX As Single = NUD_PCX_Max.Value
        Dim Step_Pcy_value As Single = NUD_PCY_step.Value
        Dim PCy_min As Single = NUD_PCY_Min.Value
        Dim PCy_MAX As Single = NUD_PCY_Max.Value

        ' The counts are recomputed from the Single copies, which the refinement below later
        ' narrows.
        ya_DD = (DD_MAX - DD_min) / Step_DD_value + 1
        ya_Pcx = (PCx_MAX - PCx_min) / Step_Pcx_value + 1
        ya_pcy = (PCy_MAX - PCy_min) / Step_Pcy_value + 1

        Dim Extrema_dd_pcx_pcy(NbPhases - 1) As vecteur


        Panel_res_calib.Visible = True

        ' A sentinel of -5 on all three components makes the first convergence test see a large
        ' difference, unless a best value lands within 0.1 of -5.
        For Igor As Integer = 0 To NbPhases - 1
            Extrema_dd_pcx_pcy(Igor).X = -5
            Extrema_dd_pcx_pcy(Igor).Y = -5
            Extrema_dd_pcx_pcy(Igor).Z = -5
        Next
        Dim Fast_max As Integer = 0
        Dim Fin_For As Integer = NbPhases
        ' With several phases, a full sweep runs for each phase to decide which phase is refined
        ' afterwards. With a single phase, Fast_max stays 0.
        If NbPhases > 1 Then

            'Ceci sert lorsqu'on a une solution (la meilleure) pour chacune des phases et non une solution unique pour les deux phases : le cas "nb_phases=2"

            indice_kiku = -1
            For Phases = 0 To Fin_For - 1

                indice_kiku += 1
                ' A fresh Graphics object is taken for each phase's sweep, and the previous one is
                ' disposed.
                Graphic_Calibre.Dispose()
                Graphic_Calibre = PB_Pattern_Calib.CreateGraphics
                indice_dd = -1
                ' The loops step Single values, while the integer counters indice_dd, indice_pcx
                ' and indice_pcy give the matching positions in the score array.
                For DD_Calib As Single = DD_min To DD_MAX Step Step_DD_value
                    indice_dd += 1
                    ' Refreshing at each new DD repaints the pattern and wipes the previous DD
                    ' slice's tiles, so only the current slice's PCx/PCy tiles stay on screen.
                    PB_Pattern_Calib.Refresh()
                    active_PGB_indexation(indice_dd, ya_DD)
                    If cb_show_all_results.Checked = True Then
                        trace_image_1D(Declaration_indexation.kiku_corr_sav, largeur, hauteur, PB_Pattern_Calib, "V")
                    End If

                    indice_pcx = -1
                    For Pcx_calib As Single = PCx_min To PCx_MAX Step Step_Pcx_value
                        indice_pcx += 1
                        indice_pcy = -1


                        For PCy_calib As Single = PCy_min To PCy_MAX Step Step_Pcy_value
                            indice_pcy += 1
                            Le_PC_X = Pcx_calib
                            Le_PC_Y = PCy_calib
                            Le_DD = DD_Calib
                            ' finds the BS value for the phase and stores it in Les_resultats.BS(0,0)
                            construit_triplets_bandes(NUD_Nb_bande.Value)
                            ' Vazy_Indexation is called with this loop's phase index, the angle
                            ' threshold converted from degrees to radians, zeros for the next two
                            ' arguments, the rho threshold, the theta threshold in radians and the
                            ' band limit. It reads the three globals just set.
                            Vazy_Indexation(Phases, NUD_Ang_Seuil.Value * Pi / 180, 0, 0,
                                                 NUD_Seuil_Rho.Value, NUD_Seuil_Theta.Value * Pi / 180, NUD_Nb_Bande_Lim.Value)
                            ' The tile colour comes from jetcolorbar with bounds 3.0 and 10.0
                            ' applied to this point's BS value.
                            Dim la_color As Color = Public_Functions.jetcolorbar(3.0, 10.0, Les_resultats.BS(0, 0))
                            ' A step of 1000 is the marker for an axis collapsed to a single
                            ' value, and no tiles are drawn in that case.
                            If Step_Pcx_value < 1000 And Step_Pcy_value < 1000 Then
                                ' Tiles are placed in picture-box pixels. For example, Pcx 80 on a
                                ' 160-wide pattern shown 480 wide gives X = 80 * 480 / 160 = 240,
                                ' and a step of 2 gives a tile 6 pixels wide.
                                LocRectdd_pcx.X = Pcx_calib * PB_Pattern_Calib.Width / Declaration_indexation.Largeur
                                LocRectdd_pcx.Y = PCy_calib * PB_Pattern_Calib.Height / Declaration_indexation.Hauteur
                                LocRectdd_pcx.Width = Step_Pcx_value * PB_Pattern_Calib.Width / Declaration_indexation.Largeur
                                LocRectdd_pcx.Height = Step_Pcy_value * PB_Pattern_Calib.Height / Declaration_indexation.Hauteur
                                ' An alpha of 96 keeps the tile semi-transparent, so the pattern
                                ' stays visible underneath.
                                Using la_brosse As New SolidBrush(System.Drawing.Color.FromArgb(96, la_color.R, la_color.G, la_color.B))
                                    Graphic_Calibre.FillRectangle(la_brosse, LocRectdd_pcx)
                                End Using
                            End If
                            Label_pcX.Text = "PC. X = " & Pcx_calib.ToString
                            Label_pcY.Text = "PC. Y = " & PCy_calib.ToString
                            Label_DD.Text = "DD = " & DD_Calib.ToString
                            ' DoEvents lets the labels and tiles repaint and lets the abort flag
                            ' change while the sweep runs.
                            Application.DoEvents()
                            Les_possibles_extr_1Kiku_2Phases(indice_kiku, indice_dd, indice_pcx, indice_pcy) = Les_resultats.BS(0, 0) 'store BS in dim[phase, iteration_kiku_DD, iteration_kiku_Pcx, iteration_kiku_PCY]
                            ' On abort, the graphics are released and the calibration tables are
                            ' reset before leaving.
                            If abort = True Then Graphic_Calibre.Dispose() : init_tab_calibration() : Exit Function
                        Next
                    Next
                Next
            Next

            ' A single maximum is taken over all phases together, so each phase's points are
            ' compared against the best score of any phase.
            Dim maxifor1Kiku2Phases As Single = Public_Functions.Maxifromarray4Dsingle(Les_possibles_extr_1Kiku_2Phases)
            ReDim Les_possibles_extr_pcx_pcy_1Kiku_2Phases(NbPhases - 1, ya_DD - 1)
            ReDim NbPointsXY(NbPhases - 1, ya_DD - 1)
            ReDim les_extr_1Kiku_2Phases(NbPhases - 1)
            indice_kiku = -1
            ' indice_dd_max is not reset between phases, so a DD slice only wins if it beats every
            ' earlier slice of every earlier phase.
            Dim indice_dd_max As Integer = -1000
            For Phases = 0 To Fin_For - 1
                indice_kiku += 1
                indice_dd = -1
                For DD_Calib_iteration = DD_min To DD_MAX Step Step_DD_value
                    indice_dd += 1
                    indice_pcx = -1
                    For Pcx_calib_iteration = PCx_min To PCx_MAX Step Step_Pcx_value
                        indice_pcx += 1
                        indice_pcy = -1
                        For PCy_calib_iteration = PCy_min To PCy_MAX Step Step_Pcy_value
                            indice_pcy += 1
                            ' Cells equal to the maximum are counted and their PCx/PCy summed; all
                            ' other cells are zeroed.
                            If Les_possibles_extr_1Kiku_2Phases(indice_kiku, indice_dd, indice_pcx, indice_pcy) = maxifor1Kiku2Phases Then
                                NbPointsXY(indice_kiku, indice_dd) += 1
                                Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).X += Pcx_calib_iteration
                                Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).Y += PCy_calib_iteration
                            Else
                                Les_possibles_extr_1Kiku_2Phases(indice_kiku, indice_dd, indice_pcx, indice_pcy) = 0
                            End If
                            If abort = True Then Graphic_Calibre.Dispose() : init_tab_calibration() : Exit Function
                        Next
                    Next
                    ' Each DD slice's tied points are averaged into one PC estimate. For example,
                    ' ties at PCx 78 and 80 give 158 / 2 = 79. Slices with no ties get (0, 0).
                    If NbPointsXY(indice_kiku, indice_dd) > 0 Then
                        Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).X = Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).X / NbPointsXY(indice_kiku, indice_dd)
                        Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).Y = Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).Y / NbPointsXY(indice_kiku, indice_dd)
                    Else
                        Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).X = 0
                        Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).Y = 0
                    End If
                    ' Because the comparison is strict, the first slice reaching the highest tie
                    ' count is kept, and Fast_max ends at the phase owning that slice.
                    If NbPointsXY(indice_kiku, indice_dd) > indice_dd_max Then
                        indice_dd_max = NbPointsXY(indice_kiku, indice_dd)
                        les_extr_1Kiku_2Phases(indice_kiku).Z = DD_Calib_iteration
                        indice_dd_best = indice_dd
                        Fast_max = indice_kiku
                        les_extr_1Kiku_2Phases(indice_kiku).X = Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd_best).X
                        les_extr_1Kiku_2Phases(indice_kiku).Y = Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd_best).Y
                        Label_DD.Text = "DD = " & les_extr_1Kiku_2Phases(indice_kiku).Z.ToString
                        ' The bracketed values are the PC rescaled to acquisition resolution. For
                        ' example, 79 with acquisition 640 and calibration 160 shows 316.
                        Label_pcX.Text = "PC. X = " & les_extr_1Kiku_2Phases(indice_kiku).X.ToString & " (" & (les_extr_1Kiku_2Phases(indice_kiku).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X).ToString & ")"
                        Label_pcY.Text = "PC. Y = " & les_extr_1Kiku_2Phases(indice_kiku).Y.ToString & " (" & (les_extr_1Kiku_2Phases(indice_kiku).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y).ToString & ")"
                        NUD_PC_X.Value = les_extr_1Kiku_2Phases(indice_kiku).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X
                        NUD_PC_Y.Value = les_extr_1Kiku_2Phases(indice_kiku).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y
                        NUD_DD.Value = les_extr_1Kiku_2Phases(indice_kiku).Z
                    End If
                Next
                ' The per-phase result copied here is overwritten with -5 just after this branch.
                Extrema_dd_pcx_pcy(indice_kiku) = les_extr_1Kiku_2Phases(indice_kiku)
            Next
            fin_PGB_indexation()
        End If

        ' Only the phase chosen above, or phase 0 with one phase, is refined from here on.
        indice_kiku = Fast_max
        For Phases = 0 To NbPhases - 1
            Extrema_dd_pcx_pcy(Phases).X = -5
            Extrema_dd_pcx_pcy(Phases).Y = -5
            Extrema_dd_pcx_pcy(Phases).Z = -5
        Next
        debut_PGB_indexation("Calibration")
        Dim iteration_calib As Integer = 1
        ' The loop body runs exactly 20 times, since the counter starts at 1 and the loop stops
        ' once it exceeds 20.
        Do
            Graphic_Calibre.Dispose()
            Graphic_Calibre = PB_Pattern_Calib.CreateGraphics
            ' Scores are cleared so that cells from a wider earlier grid, which this pass may not
            ' visit, cannot match the new maximum.
            Array.Clear(Les_possibles_extr_1Kiku_2Phases, 0, Les_possibles_extr_1Kiku_2Phases.Length)
            indice_dd = -1
            For DD_Calib As Single = DD_min To DD_MAX Step Step_DD_value
                indice_dd += 1
                PB_Pattern_Calib.Refresh()
                active_PGB_indexation(indice_dd, ya_DD)
                If cb_show_all_results.Checked = True Then
                    trace_image_1D(Declaration_indexation.kiku_corr_sav, largeur, hauteur, PB_Pattern_Calib, "V")
                End If

                indice_pcx = -1
                For Pcx_calib As Single = PCx_min To PCx_MAX Step Step_Pcx_value
                    indice_pcx += 1
                    indice_pcy = -1


                    For PCy_calib As Single = PCy_min To PCy_MAX Step Step_Pcy_value
                        indice_pcy += 1
                        Le_PC_X = Pcx_calib
                        Le_PC_Y = PCy_calib
                        Le_DD = DD_Calib
                        ' finds the BS value for the phase and stores it in Les_resultats.BS(0,0)
                        construit_triplets_bandes(NUD_Nb_bande.Value)
                        ' Unlike the first sweep, every grid point here is indexed with the chosen
                        ' phase indice_kiku.
                        Vazy_Indexation(indice_kiku, NUD_Ang_Seuil.Value * Pi / 180, 0, 0,
                                                 NUD_Seuil_Rho.Value, NUD_Seuil_Theta.Value * Pi / 180, NUD_Nb_Bande_Lim.Value)
                        Dim la_color As Color = Public_Functions.jetcolorbar(3.0, 10.0, Les_resultats.BS(0, 0))
                        If Step_Pcx_value < 1000 And Step_Pcy_value < 1000 Then
                            LocRectdd_pcx.X = Pcx_calib * PB_Pattern_Calib.Width / Declaration_indexation.Largeur
                            LocRectdd_pcx.Y = PCy_calib * PB_Pattern_Calib.Height / Declaration_indexation.Hauteur
                            LocRectdd_pcx.Width = Step_Pcx_value * PB_Pattern_Calib.Width / Declaration_indexation.Largeur
                            LocRectdd_pcx.Height = Step_Pcy_value * PB_Pattern_Calib.Height / Declaration_indexation.Hauteur
                            Using la_brosse As New SolidBrush(System.Drawing.Color.FromArgb(96, la_color.R, la_color.G, la_color.B))
                                Graphic_Calibre.FillRectangle(la_brosse, LocRectdd_pcx)
                            End Using
                        End If
                        ' Here the abort test runs before the labels are updated.
                        If abort = True Then Graphic_Calibre.Dispose() : init_tab_calibration() : Exit Function
                        Label_pcX.Text = "PC. X = " & Math.Round(Pcx_calib, 2).ToString
                        Label_pcY.Text = "PC. Y = " & Math.Round(PCy_calib, 2).ToString
                        Label_DD.Text = "DD = " & Math.Round(DD_Calib, 2).ToString

                        Application.DoEvents()
                        Les_possibles_extr_1Kiku_2Phases(indice_kiku, indice_dd, indice_pcx, indice_pcy) = Les_resultats.BS(0, 0) 'store BS in dim[phase, iteration_kiku_DD, iteration_kiku_Pcx, iteration_kiku_PCY]
                    Next
                Next
            Next

            ' The chart is rebuilt on each pass, so it shows only the latest pass.
            Chart1.Series.Clear()
            Chart1.Series.Add(0)
            Chart1.Series.Add(1)
            Chart1.Series.Add(2)


            ' Tied cells are counted and averaged per DD slice in the same way as in the first
            ' sweep, but only for the chosen phase.
            Dim maxifor1Kiku2Phases As Single = Public_Functions.Maxifromarray4Dsingle(Les_possibles_extr_1Kiku_2Phases)
            ReDim Les_possibles_extr_pcx_pcy_1Kiku_2Phases(NbPhases - 1, ya_DD - 1)
            ReDim NbPointsXY(NbPhases - 1, ya_DD - 1)
            ReDim les_extr_1Kiku_2Phases(NbPhases - 1)
            ' The -1000 start makes the first slice win even if it has zero ties, so the
            ' best-point fields always get set.
            Dim indice_dd_max As Integer = -1000
            indice_dd = -1
            For DD_Calib_iteration = DD_min To DD_MAX Step Step_DD_value
                indice_dd += 1
                indice_pcx = -1
                For Pcx_calib_iteration = PCx_min To PCx_MAX Step Step_Pcx_value
                    indice_pcx += 1
                    indice_pcy = -1
                    For PCy_calib_iteration = PCy_min To PCy_MAX Step Step_Pcy_value
                        indice_pcy += 1
                        If Les_possibles_extr_1Kiku_2Phases(indice_kiku, indice_dd, indice_pcx, indice_pcy) = maxifor1Kiku2Phases Then
                            NbPointsXY(indice_kiku, indice_dd) += 1
                            Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).X += Pcx_calib_iteration
                            Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).Y += PCy_calib_iteration
                        Else
                            Les_possibles_extr_1Kiku_2Phases(indice_kiku, indice_dd, indice_pcx, indice_pcy) = 0
                        End If
                        If abort = True Then Graphic_Calibre.Dispose() : init_tab_calibration() : Exit Function
                    Next
                Next
                If NbPointsXY(indice_kiku, indice_dd) > 0 Then
                    Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).X = Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).X / NbPointsXY(indice_kiku, indice_dd)
                    Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).Y = Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).Y / NbPointsXY(indice_kiku, indice_dd)
                Else
                    Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).X = 0
                    Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).Y = 0
                End If
                ' On a new best slice, the search labels, the NUD_PC and NUD_DD controls and the
                ' solution labels are all updated. The NUD PC values and the solution labels are
                ' rescaled to acquisition resolution, while Label_pcX and Label_pcY stay in
                ' pattern units.
                If NbPointsXY(indice_kiku, indice_dd) > indice_dd_max Then
                    indice_dd_max = NbPointsXY(indice_kiku, indice_dd)
                    les_extr_1Kiku_2Phases(indice_kiku).Z = DD_Calib_iteration

                    indice_dd_best = indice_dd
                    les_extr_1Kiku_2Phases(indice_kiku).X = Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd_best).X
                    les_extr_1Kiku_2Phases(indice_kiku).Y = Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd_best).Y
                    Label_DD.Text = "DD = " & Math.Round(les_extr_1Kiku_2Phases(indice_kiku).Z, 2).ToString
                    Label_pcX.Text = "PC. X = " & Math.Round(les_extr_1Kiku_2Phases(indice_kiku).X, 2).ToString
                    Label_pcY.Text = "PC. Y = " & Math.Round(les_extr_1Kiku_2Phases(indice_kiku).Y, 2).ToString
                    NUD_PC_X.Value = les_extr_1Kiku_2Phases(indice_kiku).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X
                    NUD_PC_Y.Value = les_extr_1Kiku_2Phases(indice_kiku).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y
                    NUD_DD.Value = les_extr_1Kiku_2Phases(indice_kiku).Z
                    lbl_dd_sol.Text = "DD = " & Math.Round(les_extr_1Kiku_2Phases(indice_kiku).Z, 2).ToString
                    lbl_pcx_sol.Text = "PC. X = " & Math.Round((les_extr_1Kiku_2Phases(indice_kiku).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X), 2).ToString
                    lbl_pcy_sol.Text = "PC. Y = " & Math.Round((les_extr_1Kiku_2Phases(indice_kiku).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y), 2).ToString
                End If
                ' Only slices with at least one tie are plotted: average PCx, average PCy, and the
                ' tie count on the secondary axis.
                If NbPointsXY(indice_kiku, indice_dd) > 0 Then
                    Chart1.Series(0).Points.AddXY(DD_Calib_iteration, Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).X)
                    Chart1.Series(1).Points.AddXY(DD_Calib_iteration, Les_possibles_extr_pcx_pcy_1Kiku_2Phases(indice_kiku, indice_dd).Y)
                    Chart1.Series(2).Points.AddXY(DD_Calib_iteration, NbPointsXY(indice_kiku, indice_dd))


                End If
            Next


            ' If the best DD moved by more than 0.1 since the last pass, the range is re-centred
            ' on it at half its width, with half the step. For example, a range of 0.5 to 0.7 with
            ' best 0.6 becomes 0.55 to 0.65, and step 0.05 becomes 0.025.
            If Math.Abs(Extrema_dd_pcx_pcy(indice_kiku).Z - les_extr_1Kiku_2Phases(indice_kiku).Z) > 0.1 Then
                Dim DD_min0 As Single = les_extr_1Kiku_2Phases(indice_kiku).Z - (DD_MAX - DD_min) / 4
                DD_MAX = les_extr_1Kiku_2Phases(indice_kiku).Z + (DD_MAX - DD_min) / 4
                DD_min = DD_min0
                Step_DD_value = Step_DD_value / 2
            Else
                ' Otherwise the axis collapses to the best value with step 1000, so the loop
                ' evaluates that one value. Its best then cannot move, and the axis stays
                ' collapsed in later passes.
                DD_MAX = les_extr_1Kiku_2Phases(indice_kiku).Z
                DD_min = les_extr_1Kiku_2Phases(indice_kiku).Z
                Step_DD_value = 1000
            End If

            ' PCx follows the same rule: it either narrows around the best value or collapses with
            ' step 1000.
            If Math.Abs(Extrema_dd_pcx_pcy(indice_kiku).X - les_extr_1Kiku_2Phases(indice_kiku).X) > 0.1 Then
                Dim Pcx_min0 As Single = les_extr_1Kiku_2Phases(indice_kiku).X - (PCx_MAX - PCx_min) / 4
                PCx_MAX = les_extr_1Kiku_2Phases(indice_kiku).X + (PCx_MAX - PCx_min) / 4
                PCx_min = Pcx_min0
                Step_Pcx_value = Step_Pcx_value / 2
            Else
                PCx_MAX = les_extr_1Kiku_2Phases(indice_kiku).X
                PCx_min = les_extr_1Kiku_2Phases(indice_kiku).X
                Step_Pcx_value = 1000
            End If

            ' PCy follows the same rule as well.
            If Math.Abs(Extrema_dd_pcx_pcy(indice_kiku).Y - les_extr_1Kiku_2Phases(indice_kiku).Y) > 0.1 Then
                Dim Pcy_min0 As Single = les_extr_1Kiku_2Phases(indice_kiku).Y - (PCy_MAX - PCy_min) / 4
                PCy_MAX = les_extr_1Kiku_2Phases(indice_kiku).Y + (PCy_MAX - PCy_min) / 4
                PCy_min = Pcy_min0
                Step_Pcy_value = Step_Pcy_value / 2
            Else
                PCy_MAX = les_extr_1Kiku_2Phases(indice_kiku).Y
                PCy_min = les_extr_1Kiku_2Phases(indice_kiku).Y
                Step_Pcy_value = 1000
            End If
            ' This pass's best point becomes the reference for the next pass's 0.1 comparison.
            Extrema_dd_pcx_pcy(indice_kiku) = les_extr_1Kiku_2Phases(indice_kiku)

            ' The narrowed ranges are written back into the search controls, so the form ends up
            ' holding the final grid and not the one the user entered.
            NUD_DD_Min.Value = DD_min
            NUD_DD_Max.Value = DD_MAX
            NUD_DD_Step.Value = Step_DD_value

            NUD_PCX_Min.Value = PCx_min
            NUD_PCX_Max.Value = PCx_MAX
            NUD_PCX_step.Value = Step_Pcx_value

            NUD_PCY_Min.Value = PCy_min
            NUD_PCY_Max.Value = PCy_MAX
            NUD_PCY_step.Value = Step_Pcy_value

            ' Halving both the width and the step keeps (max - min) / step the same, for example
            ' 0.2 / 0.05 and 0.1 / 0.025 both give 5 values, so the score array allocated earlier
            ' still fits. A collapsed axis gives 0 / 1000 + 1 = 1.
            ya_DD = (DD_MAX - DD_min) / Step_DD_value + 1
            ya_Pcx = (PCx_MAX - PCx_min) / Step_Pcx_value + 1
            ya_pcy = (PCy_MAX - PCy_min) / Step_Pcy_value + 1

            ' The styling below re-applies two-decimal labels, line charts, star markers and one
            ' colour per series to the freshly added series.
            Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "0.00"

            Chart1.Series(2).YAxisType = Windows.Forms.DataVisualization.Charting.AxisType.Secondary
            Chart1.Series(0).ChartType = Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
            Chart1.Series(1).ChartType = Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
            Chart1.Series(2).ChartType = Windows.Forms.DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series(0).MarkerStyle = Windows.Forms.DataVisualization.Charting.MarkerStyle.Star4
            Chart1.Series(1).MarkerStyle = Windows.Forms.DataVisualization.Charting.MarkerStyle.Star4
            Chart1.Series(2).MarkerStyle = Windows.Forms.DataVisualization.Charting.MarkerStyle.Star4

            Chart1.Series(0).MarkerSize = 8
            Chart1.Series(1).MarkerSize = 8
            Chart1.Series(2).MarkerSize = 8


            Chart1.Series(0).IsValueShownAsLabel = True
            Chart1.Series(1).IsValueShownAsLabel = True
            Chart1.Series(2).IsValueShownAsLabel = True

            Chart1.Series(0).LabelFormat = "0.00"
            Chart1.Series(1).LabelFormat = "0.00"
            Chart1.Series(2).LabelFormat = "0.00"

            Chart1.Series(0).LabelForeColor = System.Drawing.Color.OrangeRed
            Chart1.Series(1).LabelForeColor = System.Drawing.Color.GreenYellow
            Chart1.Series(2).LabelForeColor = System.Drawing.Color.DodgerBlue

            Chart1.Series(0).Color = System.Drawing.Color.OrangeRed
            Chart1.Series(1).Color = System.Drawing.Color.GreenYellow
            Chart1.Series(2).Color = System.Drawing.Color.DodgerBlue


            Chart1.Series(0).MarkerColor = System.Drawing.Color.OrangeRed
            Chart1.Series(1).MarkerColor = System.Drawing.Color.GreenYellow
            Chart1.Series(2).MarkerColor = System.Drawing.Color.DodgerBlue

            Application.DoEvents()

            iteration_calib += 1

        Loop Until iteration_calib > 20

        ' A crosshair with a 15-pixel arm length marks the final PC of the chosen phase on the
        ' calibration image.
        Dim ray As Integer = 15
        ' The PC is scaled from pattern pixels to picture-box pixels the same way as the tiles,
        ' then truncated to Integer.
        Dim PCX_plot_w As Integer = les_extr_1Kiku_2Phases(Fast_max).X * PB_Pattern_Calib.Width / Declaration_indexation.Largeur
        Dim PCy_plot_w As Integer = les_extr_1Kiku_2Phases(Fast_max).Y * PB_Pattern_Calib.Height / Declaration_indexation.Hauteur
        Using la_plume_3 As New Pen(Brushes.GreenYellow, 3), la_plume_1 As New Pen(Brushes.GreenYellow, 1)
            ' The thick 3-pixel strokes cover only the part of each arm from ray / 3 (5 pixels) to
            ' ray (15 pixels) out from the centre.
            Graphic_Calibre.DrawLine(la_plume_3, New Point(PCX_plot_w, PCy_plot_w - ray), New Point(PCX_plot_w, PCy_plot_w - (ray / 3)))
            Graphic_Calibre.DrawLine(la_plume_3, New Point(PCX_plot_w, PCy_plot_w + (ray / 3)), New Point(PCX_plot_w, PCy_plot_w + ray))

            Graphic_Calibre.DrawLine(la_plume_3, New Point(PCX_plot_w - ray, PCy_plot_w), New Point(PCX_plot_w - (ray / 3), PCy_plot_w))
            Graphic_Calibre.DrawLine(la_plume_3, New Point(PCX_plot_w + (ray / 3), PCy_plot_w), New Point(PCX_plot_w + ray, PCy_plot_w))

            ' Thin 1-pixel lines then cross the full span, so the centre itself stays marked by
            ' the thin lines only.
            Graphic_Calibre.DrawLine(la_plume_1, New Point(PCX_plot_w, PCy_plot_w - ray), New Point(PCX_plot_w, PCy_plot_w + ray))
            Graphic_Calibre.DrawLine(la_plume_1, New Point(PCX_plot_w - ray, PCy_plot_w), New Point(PCX_plot_w + ray, PCy_plot_w))
        End Using
        Graphic_Calibre.Dispose()

        ' The label is written before the stopwatch stops and again after. It shows the elapsed
        ' seconds and 500 divided by the elapsed time, rounded to two decimals.
        Label_temps.Text = Stopwatch.Elapsed.TotalSeconds & " secondes" & " - " & Math.Round(500 / Stopwatch.Elapsed.TotalSeconds, 2).ToString
        Stopwatch.Stop()
        Label_temps.Text = Stopwatch.Elapsed.TotalSeconds & " secondes" & " - " & Math.Round(500 / Stopwatch.Elapsed.TotalSeconds, 2).ToString
        fin_PGB_indexation()
        init_tab_calibration()


        ' The returned pcx, pcy and dd come from the refined phase and stay in pattern pixel
        ' units, unlike the rescaled values placed in NUD_PC_X and NUD_PC_Y.
        fais_la_calibration.pcx = les_extr_1Kiku_2Phases(Fast_max).X
        fais_la_calibration.pcy = les_extr_1Kiku_2Phases(Fast_max).Y
        fais_la_calibration.dd = les_extr_1Kiku_2Phases(Fast_max).Z
        fais_la_calibration.lepix = lepix_calib


    End Function

End Class
