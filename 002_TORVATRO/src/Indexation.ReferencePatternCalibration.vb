' Loads one pattern, corrects its background and runs the Radon band search on it once. It then
' scores every point of a DD × PC-X × PC-Y grid by calling Vazy_Indexation and reading the score
' it leaves in Les_resultats.BS(0,0). Scores go into Res_HB. At each DD, the grid points that tie
' with the highest score are averaged into one PC position, and the DD slice with the most ties
' becomes the answer. The globals Le_PC_X, Le_PC_Y and Le_DD carry the geometry under test to the
' indexation routines. Each round's answer and next grid are written back to the NUD controls,
' labels and Chart1.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Drawing.Drawing2D


Partial Public Class Indexation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calibrates the detector on one reference pattern. A first pass over the whole grid picks the
    ''' best phase when there are several. Then 20 rounds refine detector distance (DD) and pattern
    ''' centre (PC) for that phase, shrinking the grid around the best point each time. Abort jumps
    ''' to the closing progress and table updates.
    ''' </summary>
    Private Sub calibration_normale()
        ' i and j walk PC X and PC Y; imin and imax bound PC X; jmin is the PC X step, not a
        ' minimum. pmin, pmax and p are the PC Y bounds and step.
        Dim i, imin, imax As Single
        Dim j, jmin As Single
        Dim p, pmin, pmax As Single
        Dim dd As Single
        Dim g2 As Graphics
        ' dd1, dd2 and dd3 are the DD minimum, maximum and step; they change after every
        ' refinement round.
        Dim dd1, dd2, dd3 As Single
        Dim Nb_dd, Nb_pcx, Nb_pcy As Integer
        Dim l_indice As Integer

        Dim k As Integer
        'déclaration des variables
        Dim Res_HB(,,,) As Single
        Dim resultats_vecteurs(,) As vecteur
        ' gros_gagnant counts the grid points per phase and DD that equal the highest score.
        ' resultats_vecteurs sums and then averages their PC X and PC Y.
        Dim gros_gagnant(,) As Integer
        Dim gros_gagnant_vecteur() As vecteur
        ' Holds the previous answer per phase; X and Y are PC, Z is DD. It is compared with the
        ' new answer to decide whether an axis keeps shrinking or collapses.
        Dim gros_gagnant_vecteur_old() As vecteur
        ' k1 to k4 are the integer indices into Res_HB that match phase, dd, i and j while the
        ' Single loop variables advance.
        Dim k1, k2, k3, k4 As Integer
        Dim l_num_kiku_corr As Integer
        Dim l_color As Color
        Dim l_pattern_1d_float() As Single
        Dim l_pattern_corr_1d_float() As Single
        Dim l_pattern_corr_1d_sng() As Single

        Dim tof As Integer

        Dim stw As Stopwatch

        debut_PGB_indexation("Calibration will start")
        ' All result maps are sized to the scan, but calibration only reads back the BS(0,0) cell
        ' that each Vazy_Indexation call fills.
        ReDim Les_resultats.phase(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.Phi1(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.Phi0(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.Phi2(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.BC(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.BS(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.MAD(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        Dim pattern_double(Largeur * Hauteur - 1) As Double
        Dim pattern_float(Largeur * Hauteur - 1) As Single

        ReDim l_pattern_corr_1d_float(Largeur * Hauteur - 1)
        ' tof is passed unchanged to ShowKiku as its last argument.
        tof = 1
        ReDim l_pattern_corr_1d_sng(Largeur * Hauteur - 1)


        read_options_background()
        ' The pattern is read as a flat Single array of Largeur × Hauteur values, after the
        ' background options are loaded.
        l_pattern_1d_float = Pattern___Sng1D_from_BinaryFile(lepix_courant_background_correction)

        ' With a loaded background image selected as filter, the pattern is corrected against a
        ' copy of BdF_1D. Otherwise ShowKiku filters it. Either way the result ends up in
        ' l_pattern_corr_1d_sng.
        If BkgdImage_IsLoaded = True And FilterName = "Background Image" Then
            Dim BdF As Single()
            ReDim BdF(Hauteur * Largeur - 1)
            For k = 0 To Hauteur * Largeur - 1
                BdF(k) = BdF_1D(k)
            Next
            l_pattern_corr_1d_float = correction_BDF(l_pattern_1d_float, BdF)
            For k = 0 To Hauteur * Largeur - 1
                l_pattern_corr_1d_sng(k) = l_pattern_corr_1d_float(k)
            Next
        Else
            ' The arrays are passed by their first element, with the image size, normalisation and
            ' filter options.
            ShowKiku.SHOWPATTERN_SNG1D(Largeur, Hauteur, l_pattern_1d_float(0), 1, IsNormalised, NormThreshold, FilterCodeNb, DLL_Opt1, DLL_Opt2, DLL_Opt3, DLL_Opt4, l_pattern_corr_1d_sng(0), tof)
        End If



        ' Sizing the picture box to its image keeps the scale Width / Largeur used for the grid
        ' rectangles and the final cross.
        PB_Pattern_Calib.Width = PB_Pattern_Calib.Image.Width
        PB_Pattern_Calib.Height = PB_Pattern_Calib.Image.Height


        ' The corrected pattern is widened to Double for seuillage_kiku.
        For k = 0 To Largeur * Hauteur - 1
            pattern_double(k) = l_pattern_corr_1d_sng(k)
        Next
        'lance le calcul


        Le_PC_X = NUD_PC_X.Value
        ' The starting geometry comes from the NUD controls; the grid loops overwrite these
        ' globals at every point.
        Le_PC_Y = NUD_PC_Y.Value
        Le_DD = NUD_DD.Value
        Radon_Step_rho = nud_step_rho.Value
        Radon_Step_theta = nud_step_theta.Value
        Nb_Bandes = NUD_Nb_bande.Value
        ' Plane families, plane triplets and Radon tables are built once before the search. Only
        ' the band triplets depend on DD and PC, so they are rebuilt inside the grid.
        Generation_Familles(3)
        construit_triplets_plans()
        Pre_Radon()
        stw = New Stopwatch
        stw.Start()


        ' The pattern number splits into a row (integer quotient) and a column (remainder) by the
        ' scan width. For example, with width 100, number 250 gives row 2 and column 50.
        Dim i_i_pat, i_j_pat As Integer

        l_num_kiku_corr = Nud_Numero_Kiku.Value
        i_i_pat = CInt(Int(l_num_kiku_corr / param_scan.area_NbpixX))
        i_j_pat = CInt(l_num_kiku_corr Mod param_scan.area_NbpixX)

        ' Thresholding, the Radon transform, filtering and band finding run once here. The
        ' detected bands do not depend on the geometry being searched.
        kiku_corr = seuillage_kiku(pattern_double)


        radon()

        radon_filtre()
        findbands_Radon(NUD_Nb_bande.Value)


        If cb_show_all_results.Checked Then
            trace_bandes_trouvees(NUD_Nb_bande.Value, PB_Pattern_Calib)
        End If

        ' Grid counts are span / step + 1, rounded to Integer. For example, DD 15 to 20 in steps
        ' of 0.5 gives 11 values.
        Nb_dd = (NUD_DD_Max.Value - NUD_DD_Min.Value) / NUD_DD_Step.Value + 1
        Nb_pcx = (NUD_PCX_Max.Value - NUD_PCX_Min.Value) / NUD_PCX_step.Value + 1
        Nb_pcy = (NUD_PCY_Max.Value - NUD_PCY_Min.Value) / NUD_PCY_step.Value + 1

        ' Res_HB keeps these first sizes for every later round.
        ReDim Res_HB(NbPhases - 1, Nb_dd - 1, Nb_pcx - 1, Nb_pcy - 1)

        k1 = -1
        k2 = -1
        k3 = -1
        k4 = -1


        ' g2 draws straight onto the picture box. Each Refresh repaints the control and wipes
        ' these overlays, so every DD slice starts from the plain image.
        g2 = PB_Pattern_Calib.CreateGraphics()

        debut_PGB_indexation("Calibration")
        dd1 = NUD_DD_Min.Value
        dd2 = NUD_DD_Max.Value
        dd3 = NUD_DD_Step.Value
        imin = NUD_PCX_Min.Value
        imax = NUD_PCX_Max.Value
        jmin = NUD_PCX_step.Value
        pmin = NUD_PCY_Min.Value
        pmax = NUD_PCY_Max.Value
        p = NUD_PCY_step.Value
        Nb_dd = (dd2 - dd1) / dd3 + 1
        Nb_pcx = (imax - imin) / jmin + 1
        Nb_pcy = (pmax - pmin) / p + 1
        ' Starting at -5, the previous answer differs from any real answer by more than 0.05, so
        ' the first comparison treats every axis as not yet settled.
        ReDim gros_gagnant_vecteur_old(NbPhases - 1)
        Panel_res_calib.Visible = True
        For k = 0 To NbPhases - 1
            gros_gagnant_vecteur_old(k).X = -5
            gros_gagnant_vecteur_old(k).Y = -5
            gros_gagnant_vecteur_old(k).Z = -5
        Next

        Dim l_Nb_gros_gagnant, l_gros_gagnant, l_k_gros_gagnant, l_i_gros_gagnant, l_gros_gagnant_BS As Integer

        l_gros_gagnant_BS = 0
        ' l_gros_gagnant_BS stays 0 when there is only one phase, so refinement then runs on phase
        ' 0 without a phase sweep.
        l_Nb_gros_gagnant = NbPhases
        Dim gros_gagnant_1phase_BS As Single

        ' First sweep: the full grid is scored for every phase so that the phases can be compared
        ' on one shared maximum.
        If NbPhases > 1 Then
            Dim PointF_ImageResult As RectangleF
            k1 = -1
            For l_gros_gagnant = 0 To l_Nb_gros_gagnant - 1
                k1 += 1
                g2.Dispose()
                g2 = PB_Pattern_Calib.CreateGraphics()
                k2 = -1


                For dd = dd1 To dd2 Step dd3
                    k2 += 1
                    ' Refresh clears the rectangles of the previous DD slice; the progress bar
                    ' counts DD slices.
                    PB_Pattern_Calib.Refresh()
                    active_PGB_indexation(k2, Nb_dd)
                    If cb_show_all_results.Checked Then
                        trace_image_1D(kiku_corr_sav, Largeur, Hauteur, PB_Pattern_Calib, "V")
                    End If
                    k3 = -1
                    For i = imin To imax Step jmin
                        k3 += 1
                        k4 = -1
                        For j = pmin To pmax Step p
                            k4 += 1
                            Le_PC_X = i
                            Le_PC_Y = j
                            Le_DD = dd


                            ' Band triplets depend on Le_PC_X, Le_PC_Y and Le_DD, so they are
                            ' rebuilt after those globals are set and before indexing.
                            construit_triplets_bandes(NUD_Nb_bande.Value)


                            ' Angles in degrees from the controls are converted to radians. The
                            ' score of this geometry is then read from BS(0,0).
                            Vazy_Indexation(l_gros_gagnant, NUD_Ang_Seuil.Value * PI / 180, 0, 0, NUD_Seuil_Rho.Value, NUD_Seuil_Theta.Value * PI / 180, NUD_Nb_Bande_Lim.Value)
                            l_color = jetcolorbar(3, 10, Les_resultats.BS(0, 0))
                            ' A step of 1000 or more marks an axis collapsed by an earlier round,
                            ' and no rectangle is drawn for it.
                            If jmin < 1000 And p < 1000 Then
                                ' Each grid cell is drawn as a translucent rectangle in box
                                ' pixels. For example, with Largeur 160 and a box 480 wide, i = 80
                                ' maps to x = 240 and the width is jmin × 3.
                                PointF_ImageResult.X = i * PB_Pattern_Calib.Width / Largeur
                                PointF_ImageResult.Y = j * PB_Pattern_Calib.Height / Hauteur
                                PointF_ImageResult.Width = jmin * PB_Pattern_Calib.Width / Largeur
                                PointF_ImageResult.Height = p * PB_Pattern_Calib.Height / Hauteur
                                Using l_brush As New SolidBrush(Color.FromArgb(96, l_color.R, l_color.G, l_color.B))
                                    g2.FillRectangle(l_brush, PointF_ImageResult)
                                End Using
                            End If
                            Label_pcX.Text = "PC. X = " & i.ToString
                            Label_pcY.Text = "PC. Y = " & j.ToString
                            Label_DD.Text = "DD = " & dd.ToString
                            ' DoEvents lets the labels repaint and lets the UI set abort between
                            ' grid points.
                            Application.DoEvents()

                            Res_HB(k1, k2, k3, k4) = Les_resultats.BS(0, 0)
                            If abort Then GoTo here_100
                        Next
                    Next
                Next
            Next

            ' This single maximum is taken over all phases, so only points that reach the best
            ' score of any phase count as ties.
            gros_gagnant_1phase_BS = Maxifromarray4Dsingle(Res_HB)


            ReDim resultats_vecteurs(NbPhases - 1, Nb_dd - 1)
            ReDim gros_gagnant(NbPhases - 1, Nb_dd - 1)
            ReDim gros_gagnant_vecteur(NbPhases - 1)
            k1 = -1
            ' The count starts at -1000 and is set once for all phases, so the winning DD slice is
            ' chosen across every phase, and the phase that owns it becomes l_gros_gagnant_BS.
            l_i_gros_gagnant = -1000
            For l_k_gros_gagnant = 0 To l_Nb_gros_gagnant - 1
                k1 += 1

                k2 = -1
                For dd = dd1 To dd2 Step dd3
                    k2 += 1
                    k3 = -1
                    For i = imin To imax Step jmin
                        k3 += 1
                        k4 = -1
                        For j = pmin To pmax Step p
                            k4 += 1

                            ' Ties are found by exact equality with the maximum. Every other cell
                            ' is zeroed, so Res_HB keeps only the ties.
                            If Res_HB(k1, k2, k3, k4) = gros_gagnant_1phase_BS Then
                                gros_gagnant(k1, k2) += 1
                                resultats_vecteurs(k1, k2).X += i
                                resultats_vecteurs(k1, k2).Y += j
                            Else
                                Res_HB(k1, k2, k3, k4) = 0
                            End If
                            If abort Then GoTo here_100
                        Next
                    Next

                    ' The sums become average positions. For example, ties at (70, 60) and (72,
                    ' 60) give (71, 60) with a count of 2. A slice with no tie gets (0, 0).
                    If gros_gagnant(k1, k2) > 0 Then
                        resultats_vecteurs(k1, k2).X /= gros_gagnant(k1, k2)
                        resultats_vecteurs(k1, k2).Y /= gros_gagnant(k1, k2)
                    Else
                        resultats_vecteurs(k1, k2).X = 0
                        resultats_vecteurs(k1, k2).Y = 0
                    End If

                    ' The strict comparison keeps the earliest phase and DD when counts are equal.
                    If gros_gagnant(k1, k2) > l_i_gros_gagnant Then
                        l_i_gros_gagnant = gros_gagnant(k1, k2)
                        gros_gagnant_vecteur(k1).Z = dd
                        l_indice = k2

                        l_gros_gagnant_BS = k1

                        gros_gagnant_vecteur(k1).X = resultats_vecteurs(k1, l_indice).X
                        gros_gagnant_vecteur(k1).Y = resultats_vecteurs(k1, l_indice).Y
                        Label_DD.Text = "DD = " & gros_gagnant_vecteur(k1).Z.ToString
                        ' The value in brackets and the NUD values are rescaled by acquisition
                        ' over calibration resolution. For example, a ratio of 640 to 160 turns a
                        ' PC X of 80 into 320.
                        Label_pcX.Text = "PC. X = " & gros_gagnant_vecteur(k1).X.ToString & " (" & (gros_gagnant_vecteur(k1).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X).ToString & ")"
                        Label_pcY.Text = "PC. Y = " & gros_gagnant_vecteur(k1).Y.ToString & " (" & (gros_gagnant_vecteur(k1).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y).ToString & ")"
                        NUD_PC_X.Value = gros_gagnant_vecteur(k1).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X
                        NUD_PC_Y.Value = gros_gagnant_vecteur(k1).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y

                        NUD_DD.Value = gros_gagnant_vecteur(k1).Z
                    End If
                Next
                ' This phase's answer becomes the reference for the convergence test, although the
                ' refinement resets it before use.
                gros_gagnant_vecteur_old(k1) = gros_gagnant_vecteur(k1)
            Next
            fin_PGB_indexation()

        End If
        ' Refinement searches only the phase that won the sweep.
        k1 = l_gros_gagnant_BS
        For l_k_gros_gagnant = 0 To NbPhases - 1

            ' The reset to -5 makes the first refinement round shrink every axis instead of
            ' collapsing it.
            gros_gagnant_vecteur_old(l_k_gros_gagnant).X = -5
            gros_gagnant_vecteur_old(l_k_gros_gagnant).Y = -5
            gros_gagnant_vecteur_old(l_k_gros_gagnant).Z = -5
        Next

        debut_PGB_indexation("Calibration")
        Dim l_iteration As Integer = 1
        Do
            Dim PointF_ImageResult As RectangleF

            g2.Dispose()
            g2 = PB_Pattern_Calib.CreateGraphics()
            ' Res_HB is zeroed at the start of each round, so cells that the smaller grid does not
            ' visit cannot keep old scores.
            Array.Clear(Res_HB, 0, Res_HB.Length)


            k2 = -1
            For dd = dd1 To dd2 Step dd3
                k2 += 1
                PB_Pattern_Calib.Refresh()
                active_PGB_indexation(k2, Nb_dd)
                If cb_show_all_results.Checked Then
                    trace_image_1D(kiku_corr_sav, Largeur, Hauteur, PB_Pattern_Calib, "V")
                End If
                k3 = -1
                For i = imin To imax Step jmin
                    k3 += 1
                    k4 = -1
                    For j = pmin To pmax Step p
                        k4 += 1
                        Le_PC_X = i
                        Le_PC_Y = j
                        Le_DD = dd

                        construit_triplets_bandes(NUD_Nb_bande.Value)

                        ' Same scoring as the sweep, but always with phase k1.
                        Vazy_Indexation(k1, NUD_Ang_Seuil.Value * PI / 180, 0, 0, NUD_Seuil_Rho.Value, NUD_Seuil_Theta.Value * PI / 180, NUD_Nb_Bande_Lim.Value)
                        l_color = jetcolorbar(3, 10, Les_resultats.BS(0, 0))
                        If jmin < 1000 And p < 1000 Then
                            PointF_ImageResult.X = i * PB_Pattern_Calib.Width / Largeur
                            PointF_ImageResult.Y = j * PB_Pattern_Calib.Height / Hauteur
                            PointF_ImageResult.Width = jmin * PB_Pattern_Calib.Width / Largeur
                            PointF_ImageResult.Height = p * PB_Pattern_Calib.Height / Hauteur
                            Using l_brush As New SolidBrush(Color.FromArgb(96, l_color.R, l_color.G, l_color.B))
                                g2.FillRectangle(l_brush, PointF_ImageResult)
                            End Using
                        End If


                        If abort Then GoTo here_100
                        Label_pcX.Text = "PC. X = " & Math.Round(i, 2).ToString
                        Label_pcY.Text = "PC. Y = " & Math.Round(j, 2).ToString
                        Label_DD.Text = "DD = " & Math.Round(dd, 2).ToString
                        Application.DoEvents()

                        Res_HB(k1, k2, k3, k4) = Les_resultats.BS(0, 0)
                    Next
                Next


            Next

            ' The chart is rebuilt every round, so it shows only the current round's slices.
            Chart1.Series.Clear()
            Chart1.Series.Add(0)
            Chart1.Series.Add(1)
            Chart1.Series.Add(2)

            ' Res_HB is cleared at the start of each round, so this maximum sees only values from
            ' the current pass.
            gros_gagnant_1phase_BS = Maxifromarray4Dsingle(Res_HB)

            ReDim resultats_vecteurs(NbPhases - 1, Nb_dd - 1)
            ReDim gros_gagnant(NbPhases - 1, Nb_dd - 1)
            ReDim gros_gagnant_vecteur(NbPhases - 1)

            ' Starting below any count means the first DD slice always sets
            ' gros_gagnant_vecteur(k1), even if it has no tie.
            l_i_gros_gagnant = -1000
            k2 = -1
            For dd = dd1 To dd2 Step dd3
                k2 += 1

                k3 = -1
                For i = imin To imax Step jmin
                    k3 += 1
                    k4 = -1
                    For j = pmin To pmax Step p
                        k4 += 1


                        ' Ties with this round's maximum are counted and summed as in the sweep.
                        If Res_HB(k1, k2, k3, k4) = gros_gagnant_1phase_BS Then
                            gros_gagnant(k1, k2) += 1
                            resultats_vecteurs(k1, k2).X += i
                            resultats_vecteurs(k1, k2).Y += j
                        Else
                            Res_HB(k1, k2, k3, k4) = 0
                        End If
                        If abort Then GoTo here_100
                    Next
                Next

                If gros_gagnant(k1, k2) > 0 Then
                    resultats_vecteurs(k1, k2).X /= gros_gagnant(k1, k2)
                    resultats_vecteurs(k1, k2).Y /= gros_gagnant(k1, k2)
                Else
                    resultats_vecteurs(k1, k2).X = 0
                    resultats_vecteurs(k1, k2).Y = 0
                End If

                ' The earliest DD slice with the most ties wins. Its averaged PC and its DD become
                ' the round's answer.
                If gros_gagnant(k1, k2) > l_i_gros_gagnant Then
                    l_i_gros_gagnant = gros_gagnant(k1, k2)
                    gros_gagnant_vecteur(k1).Z = dd
                    l_indice = k2
                    gros_gagnant_vecteur(k1).X = resultats_vecteurs(k1, l_indice).X
                    gros_gagnant_vecteur(k1).Y = resultats_vecteurs(k1, l_indice).Y
                    Label_DD.Text = "DD = " & Math.Round(gros_gagnant_vecteur(k1).Z, 2).ToString
                    Label_pcX.Text = "PC. X = " & Math.Round(gros_gagnant_vecteur(k1).X, 2).ToString
                    Label_pcY.Text = "PC. Y = " & Math.Round(gros_gagnant_vecteur(k1).Y, 2).ToString
                    NUD_PC_X.Value = gros_gagnant_vecteur(k1).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X
                    NUD_PC_Y.Value = gros_gagnant_vecteur(k1).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y

                    NUD_DD.Value = gros_gagnant_vecteur(k1).Z
                    lbl_dd_sol.Text = "DD = " & Math.Round(gros_gagnant_vecteur(k1).Z, 2).ToString
                    ' The solution labels show PC in acquisition-resolution units, like the NUD
                    ' values.
                    lbl_pcx_sol.Text = "PC. X = " & Math.Round(gros_gagnant_vecteur(k1).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X, 2).ToString
                    lbl_pcy_sol.Text = "PC. Y = " & Math.Round(gros_gagnant_vecteur(k1).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y, 2).ToString

                End If


                ' Only DD slices with at least one tie are plotted: mean PC X, mean PC Y and the
                ' tie count against DD.
                If gros_gagnant(k1, k2) > 0 Then
                    Chart1.Series(0).Points.AddXY(dd, resultats_vecteurs(k1, k2).X)
                    Chart1.Series(1).Points.AddXY(dd, resultats_vecteurs(k1, k2).Y)
                    Chart1.Series(2).Points.AddXY(dd, gros_gagnant(k1, k2))
                End If

            Next

            ' An axis that moved more than 0.05 since the last round shrinks to half its span
            ' around the new answer, and its step halves. For example, DD 10 to 20 in steps of 1
            ' with the answer at 14 becomes 11.5 to 16.5 in steps of 0.5. An axis that did not
            ' move collapses to the answer with step 1000.
            If Abs(gros_gagnant_vecteur_old(k1).Z - gros_gagnant_vecteur(k1).Z) > 0.05 Then
                Dim l_tmp As Single = gros_gagnant_vecteur(k1).Z - (dd2 - dd1) / 4
                dd2 = gros_gagnant_vecteur(k1).Z + (dd2 - dd1) / 4
                dd1 = l_tmp
                dd3 /= 2
            Else
                dd2 = gros_gagnant_vecteur(k1).Z
                dd1 = gros_gagnant_vecteur(k1).Z
                dd3 = 1000
            End If
            If Abs(gros_gagnant_vecteur_old(k1).X - gros_gagnant_vecteur(k1).X) > 0.05 Then
                Dim l_tmp As Single = gros_gagnant_vecteur(k1).X - (imax - imin) / 4
                imax = gros_gagnant_vecteur(k1).X + (imax - imin) / 4
                imin = l_tmp
                ' Halving span and step together keeps the number of grid points about the same,
                ' so the indices stay within Res_HB.
                jmin = jmin / 2
            Else
                imax = gros_gagnant_vecteur(k1).X
                imin = gros_gagnant_vecteur(k1).X
                jmin = 1000
            End If
            If Abs(gros_gagnant_vecteur_old(k1).Y - gros_gagnant_vecteur(k1).Y) > 0.05 Then
                Dim l_tmp As Single = gros_gagnant_vecteur(k1).Y - (pmax - pmin) / 4
                pmax = gros_gagnant_vecteur(k1).Y + (pmax - pmin) / 4
                pmin = l_tmp
                p = p / 2
            Else
                pmax = gros_gagnant_vecteur(k1).Y
                pmin = gros_gagnant_vecteur(k1).Y
                p = 1000
            End If

            ' This answer is the reference for the next round's 0.05 test.
            gros_gagnant_vecteur_old(k1) = gros_gagnant_vecteur(k1)

            ' The new grid is written back to the controls so the panel shows what the next round
            ' will search.
            NUD_DD_Min.Value = dd1
            NUD_DD_Max.Value = dd2
            NUD_DD_Step.Value = dd3

            NUD_PCX_Min.Value = imin
            NUD_PCX_Max.Value = imax
            NUD_PCX_step.Value = jmin

            NUD_PCY_Min.Value = pmin
            NUD_PCY_Max.Value = pmax
            NUD_PCY_step.Value = p


            ' A collapsed axis gives (x − x) / 1000 + 1 = 1, so its loop runs once.
            Nb_dd = (dd2 - dd1) / dd3 + 1
            Nb_pcx = (imax - imin) / jmin + 1
            Nb_pcy = (pmax - pmin) / p + 1

            ' The tie count goes on the secondary axis because it is a count, while the other two
            ' series are positions.
            Chart1.Series(2).YAxisType = DataVisualization.Charting.AxisType.Secondary

            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart1.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart1.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Star4
            Chart1.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Star4
            Chart1.Series(2).MarkerStyle = DataVisualization.Charting.MarkerStyle.Star4

            Chart1.Series(0).MarkerSize = 8
            Chart1.Series(1).MarkerSize = 8
            Chart1.Series(2).MarkerSize = 8

            Chart1.Series(0).IsValueShownAsLabel = True
            Chart1.Series(1).IsValueShownAsLabel = True
            Chart1.Series(2).IsValueShownAsLabel = True

            Chart1.Series(0).LabelFormat = "0.00"
            Chart1.Series(1).LabelFormat = "0.00"
            Chart1.Series(2).LabelFormat = "0.00"

            Chart1.Series(0).LabelForeColor = Color.OrangeRed
            Chart1.Series(1).LabelForeColor = Color.GreenYellow
            Chart1.Series(2).LabelForeColor = Color.DodgerBlue

            Chart1.Series(0).Color = Color.OrangeRed
            Chart1.Series(1).Color = Color.GreenYellow
            Chart1.Series(2).Color = Color.DodgerBlue

            Chart1.Series(0).MarkerColor = Color.OrangeRed
            Chart1.Series(1).MarkerColor = Color.GreenYellow
            Chart1.Series(2).MarkerColor = Color.DodgerBlue

            Application.DoEvents()
            ' The number of rounds is fixed at 20; collapsed axes do not end the loop early.
            l_iteration += 1
        Loop Until l_iteration > 20

        Dim CrossSize As Integer = 15
        Dim l_pos_mrksx, l_pos_mrksy As Integer

        ' The cross marks the final PC of the winning phase, mapped to box pixels with the same
        ' scale as the grid rectangles.
        l_pos_mrksx = gros_gagnant_vecteur(l_gros_gagnant_BS).X * PB_Pattern_Calib.Width / Largeur
        l_pos_mrksy = gros_gagnant_vecteur(l_gros_gagnant_BS).Y * PB_Pattern_Calib.Height / Hauteur
        Using la_plume_3 As New Pen(Brushes.GreenYellow, 3), la_plume_1 As New Pen(Brushes.GreenYellow, 1)
            ' The four thick arms run from CrossSize down to CrossSize / 3 (15 to 5 pixels) from
            ' the centre, leaving a gap. The two thin lines then cross the whole mark.
            g2.DrawLine(la_plume_3, New Point(l_pos_mrksx, l_pos_mrksy - CrossSize), New Point(l_pos_mrksx, l_pos_mrksy - CrossSize / 3))
            g2.DrawLine(la_plume_3, New Point(l_pos_mrksx, l_pos_mrksy + CrossSize / 3), New Point(l_pos_mrksx, l_pos_mrksy + CrossSize))
            g2.DrawLine(la_plume_3, New Point(l_pos_mrksx - CrossSize, l_pos_mrksy), New Point(l_pos_mrksx - CrossSize / 3, l_pos_mrksy))
            g2.DrawLine(la_plume_3, New Point(l_pos_mrksx + CrossSize / 3, l_pos_mrksy), New Point(l_pos_mrksx + CrossSize, l_pos_mrksy))

            g2.DrawLine(la_plume_1, New Point(l_pos_mrksx, l_pos_mrksy - CrossSize), New Point(l_pos_mrksx, l_pos_mrksy + CrossSize))
            g2.DrawLine(la_plume_1, New Point(l_pos_mrksx - CrossSize, l_pos_mrksy), New Point(l_pos_mrksx + CrossSize, l_pos_mrksy))
        End Using

        ' The label is written before and after the watch stops; the second write holds the final
        ' time.
        Label_temps.Text = stw.Elapsed.TotalSeconds & " secondes - " & Math.Round(500 / stw.Elapsed.TotalSeconds, 2).ToString
        stw.Stop()
        Label_temps.Text = stw.Elapsed.TotalSeconds & " secondes - " & Math.Round(500 / stw.Elapsed.TotalSeconds, 2).ToString
' Abort jumps here and skips the cross and timing. Every path closes the progress bar, refreshes
' the calibration table and disposes g2.
here_100:
        fin_PGB_indexation()
        init_tab_calibration()
        If g2 IsNot Nothing Then g2.Dispose()
    End Sub

End Class
