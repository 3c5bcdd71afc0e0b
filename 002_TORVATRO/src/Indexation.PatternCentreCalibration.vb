' Finds the pattern centre (PC X, PC Y) and detector distance DD for the pattern chosen in
' Nud_Num_Pattern_Calib, using a grid search refined over 20 passes. The pattern is
' background-corrected and passed through Radon band detection once. Then, for each phase and each
' (DD, PC X, PC Y) grid point, the shared Le_DD, Le_PC_X and Le_PC_Y are set, band triplets are
' rebuilt, and the point is scored by Les_resultats.BS(0, 0) from Vazy_Indexation. After each pass
' only points reaching the best score are kept, their centres are averaged per distance, and every
' axis is narrowed around the distance with the most such points. Results go to the NUD controls,
' labels and Chart1, and the search windows are reset at the end.
Partial Public Class Indexation
    Inherits System.Windows.Forms.Form

    Private Sub calibration()

        largeur = param_scan.Calibration_settings_Resolution_X
        Hauteur = param_scan.Calibration_settings_Resolution_Y

        Le_PC_X = NUD_PC_X.Value
        Le_PC_Y = NUD_PC_Y.Value
        Le_DD = NUD_DD.Value

        'Lecture du kiku brut
        PB_Pattern_Calib.BackgroundImage = Image.FromFile(param_scan.Calibration_patterns_File_Name(Nud_Num_Pattern_Calib.Value - 1))

        'Lecture de l'image calibration
        Dim kikuX() As Double
        Dim BackgroundX() As Double


        Dim bmp As Bitmap

        ' Both bitmaps must give at least Resolution_X * Resolution_Y values, because the loops
        ' below index both arrays over that full range.
        bmp = Image.FromFile(param_scan.Calibration_patterns_File_Name(Nud_Num_Pattern_Calib.Value - 1))
        kikuX = get_data_from_bmp(bmp)
        bmp.Dispose()
        bmp = Image.FromFile(DirName & "\" & "Background calibration pattern.bmp")
        BackgroundX = get_data_from_bmp(bmp)
        bmp.Dispose()

        Dim mean_kiku As Double = 0.0
        Dim mean_background As Double = 0.0
        For ii = 0 To param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1
            mean_kiku += kikuX(ii)
            mean_background += BackgroundX(ii)
        Next

        mean_kiku = mean_kiku / param_scan.Calibration_settings_Resolution_X / param_scan.Calibration_settings_Resolution_Y
        mean_background = mean_background / param_scan.Calibration_settings_Resolution_X / param_scan.Calibration_settings_Resolution_Y

        ' With mean_kiku = mk and mean_background = mb, each pixel becomes k/mk - b/mb, so the
        ' pattern and the background are compared on equal brightness. For example, k = 60, mk =
        ' 50, b = 40 and mb = 40 give 1.2 - 1.0 = 0.2.
        For ii = 0 To param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1
            kikuX(ii) = (kikuX(ii) * mean_background - BackgroundX(ii) * mean_kiku) / mean_kiku / mean_background
        Next
        Dim maxibruiti As Double = Maxifromarray1Ddouble(kikuX)
        Dim minibruiti As Double = Minifromarray1Ddouble(kikuX)

        ' Stretches the corrected values linearly so the minimum maps to 0 and the maximum to 255.
        For ii = 0 To param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1
            kikuX(ii) = (kikuX(ii) - minibruiti) / (maxibruiti - minibruiti) * 255
        Next

        'variables Radon
        Radon_Step_rho = nud_step_rho.Value
        Radon_Step_theta = nud_step_theta.Value
        Nb_Bandes = NUD_Nb_bande.Value


        ' Per-phase thresholds are read from columns 2 and 3 of the phase grid, with one row per
        ' phase in phase order.
        For k = 0 To NbPhases - 1
            les_phases(k).seuil_dhkl = DGW_Indexation_Phases.Rows(k).Cells(2).Value
            les_phases(k).seuil_fact_struct = DGW_Indexation_Phases.Rows(k).Cells(3).Value
        Next


        Generation_Familles_newHEXA(3, False)

        construit_triplets_plans()

        Dim x As Integer
        Dim xC As Integer
        Dim yC As Integer

        Pre_Radon()

        Dim sw As New Stopwatch
        sw.Start()


        'débloquage des variables d'affichages puisque la calibration provient d'un kiku brut
        x = Nud_Numero_Kiku.Value
        xC = Int(x / param_scan.area_NbpixX)
        yC = x Mod param_scan.area_NbpixX

        ' Array assignment copies the reference, so kiku_brut and kiku_corr_sav name the same
        ' corrected array.
        kiku_brut = kikuX
        kiku_corr_sav = kikuX
        kiku_corr = seuillage_kiku(kiku_corr_sav)


        If cb_show_all_results.Checked Then
            trace_image_1D(kiku_corr_sav, largeur, Hauteur, PB_Pattern_Calib, "V")
        End If

        'Radon
        radon()
        radon_filtre()

        findbands_Radon(NUD_Nb_bande.Value)

        If cb_show_all_results.Checked Then

            trace_bandes_trouvees(NUD_Nb_bande.Value, PB_Pattern_Calib)

        End If

        ' Grid sizes are the point counts of each inclusive range. For example, DD 16..20 by 0.5
        ' gives 9 points, and PC 0..120 by 10 gives 13.
        Dim nb_DD As Integer = (NUD_DD_Max.Value - NUD_DD_Min.Value) / NUD_DD_Step.Value + 1
        Dim nb_pcx As Integer = (NUD_PCX_Max.Value - NUD_PCX_Min.Value) / NUD_PCX_step.Value + 1
        Dim nb_pcy As Integer = (NUD_PCY_Max.Value - NUD_PCY_Min.Value) / NUD_PCY_step.Value + 1

        ' Scores are stored by phase, DD index, PC X index and PC Y index. The array is sized
        ' once, from the first-pass counts.
        Dim NbBS_sommets(NbPhases - 1, nb_DD - 1, nb_pcx - 1, nb_pcy - 1) As Single

        Dim ua As Integer = -1
        Dim ux As Integer = -1
        Dim uy As Integer = -1
        Dim uz As Integer = -1

        Dim gS As Graphics = PB_Pattern_Calib.CreateGraphics

        debut_PGB_indexation("Calibration")

        Dim Debut_DD As Single = NUD_DD_Min.Value
        Dim Fin_DD As Single = NUD_DD_Max.Value
        Dim Step_DD As Single = NUD_DD_Step.Value

        Dim Debut_PCX As Single = NUD_PCX_Min.Value
        Dim Fin_PCX As Single = NUD_PCX_Max.Value
        Dim Step_PCX As Single = NUD_PCX_step.Value

        Dim Debut_PCY As Single = NUD_PCY_Min.Value
        Dim Fin_PCY As Single = NUD_PCY_Max.Value
        Dim Step_PCY As Single = NUD_PCY_step.Value


        nb_DD = (Fin_DD - Debut_DD) / Step_DD + 1
        nb_pcx = (Fin_PCX - Debut_PCX) / Step_PCX + 1
        nb_pcy = (Fin_PCY - Debut_PCY) / Step_PCY + 1

        Dim tab_res_calib(NbPhases - 1) As vecteur

        Panel_res_calib.Visible = True

        ' -5 marks the previous pass as empty. The first pass therefore refines every axis unless
        ' a best coordinate falls within 0.1 of -5.
        For tri = 0 To NbPhases - 1
            tab_res_calib(tri).X = -5
            tab_res_calib(tri).Y = -5
            tab_res_calib(tri).Z = -5
        Next

        Dim num_serie_max As Integer = 0
        Dim stop_nbphase As Integer = NbPhases
        Dim num_resultats() As vecteur

        ' The loop always runs 20 passes with no early exit. Once all three axes have collapsed,
        ' each pass evaluates a single point per phase.
        For iterations_calibration = 1 To 20

            ' The score array is reused across passes, so the previous pass's scores, and the
            ' zeros written below, must be cleared first.
            Array.Clear(NbBS_sommets, 0, NbBS_sommets.Length)

            ua = -1
            For u1 = 0 To stop_nbphase - 1
                ua += 1

                gS.Dispose()
                gS = PB_Pattern_Calib.CreateGraphics
                ux = -1

                For DD = Debut_DD To Fin_DD Step Step_DD
                    ux += 1

                    ' Refreshing the picture box erases the score labels drawn through
                    ' CreateGraphics for the previous distance.
                    PB_Pattern_Calib.Refresh()

                    active_PGB_indexation(ux, nb_DD)
                    If cb_show_all_results.Checked Then
                        trace_image_1D(kiku_corr_sav, largeur, Hauteur, PB_Pattern_Calib, "V")
                    End If

                    uy = -1

                    For PCX = Debut_PCX To Fin_PCX Step Step_PCX
                        uy += 1
                        uz = -1
                        For PCY = Debut_PCY To Fin_PCY Step Step_PCY
                            uz += 1

                            Le_PC_X = PCX
                            Le_PC_Y = PCY
                            Le_DD = DD

                            ' Triplets are rebuilt at every grid point, after the three shared
                            ' geometry values take the candidate's values. The point is then
                            ' scored with angle and theta thresholds converted from degrees to
                            ' radians.
                            construit_triplets_bandes(NUD_Nb_bande.Value)

                            Vazy_Indexation(u1, NUD_Ang_Seuil.Value * Math.PI / 180, 0, 0, NUD_Seuil_Rho.Value, NUD_Seuil_Theta.Value * Math.PI / 180, NUD_Nb_Bande_Lim.Value)

                            Dim MyColor As Color = jetcolorbar(3, 10, Les_resultats.BS(0, 0))
                            Using MyFont As New Font("Arial", 8, FontStyle.Bold), MyBrush As New SolidBrush(MyColor)
                                ' The score is written at the candidate centre, scaled from
                                ' calibration pixels to picture box pixels. For example, PCX 60
                                ' with Largeur 120 in a 480-pixel-wide box is drawn at x = 240.
                                gS.DrawString(Les_resultats.BS(0, 0).ToString, MyFont, MyBrush, New Point(PCX * PB_Pattern_Calib.Width / Largeur, PCY * PB_Pattern_Calib.Height / Hauteur))
                            End Using

                            Label_pcX.Text = "PC. X = " & PCX.ToString
                            Label_pcY.Text = "PC. Y = " & PCY.ToString
                            Label_DD.Text = "DD = " & DD.ToString

                            ' DoEvents lets the labels and drawings repaint, and keeps the form
                            ' responsive, during the long sweep.
                            Application.DoEvents()


                            NbBS_sommets(ua, ux, uy, uz) = Les_resultats.BS(0, 0)

                        Next

                    Next

                Next

            Next


            ' The three series are rebuilt each pass: 0 is mean PC X against DD, 1 is mean PC Y,
            ' and 2 is the count of best-scoring points.
            Chart1.Series.Clear()
            Chart1.Series.Add(0)
            Chart1.Series.Add(1)
            Chart1.Series.Add(2)

            ' The best score is taken over all phases together, so only points matching the
            ' overall maximum count in the steps below.
            Dim nbbs_max As Single = Maxifromarray4DSingle(NbBS_sommets)

            Dim moy_pc(NbPhases - 1, nb_DD - 1) As vecteur

            Dim nb_moy(NbPhases - 1, nb_DD - 1) As Integer
            Dim diff_max As Integer

            Dim num_DD_max As Integer
            ReDim num_resultats(NbPhases - 1)
            ua = -1
            ' diff_max is reset once per pass and shared by all phases. The winner is therefore
            ' the single (phase, DD) with the most best-score points, and that phase becomes
            ' num_serie_max.
            diff_max = -1000
            For u1 = 0 To stop_nbphase - 1
                ua += 1
                ux = -1

                For DD = Debut_DD To Fin_DD Step Step_DD
                    ux += 1
                    uy = -1

                    For PCX = Debut_PCX To Fin_PCX Step Step_PCX
                        uy += 1
                        uz = -1
                        For PCY = Debut_PCY To Fin_PCY Step Step_PCY
                            uz += 1
                            ' Exact equality on Single is used, so every point tied at the maximum
                            ' counts. Points that are not at the maximum are zeroed in the array.
                            If NbBS_sommets(ua, ux, uy, uz) = nbbs_max Then
                                nb_moy(ua, ux) += 1
                                moy_pc(ua, ux).X += PCX
                                moy_pc(ua, ux).Y += PCY
                            Else
                                NbBS_sommets(ua, ux, uy, uz) = 0
                            End If
                        Next
                    Next
                    ' The centre for this phase and distance is the mean of the tied points. For
                    ' example, hits at (100,120), (110,120) and (120,130) give count 3 and centre
                    ' (110, 123.33). A distance with no hits gets (0,0).
                    If nb_moy(ua, ux) > 0 Then
                        moy_pc(ua, ux).X = moy_pc(ua, ux).X / nb_moy(ua, ux)
                        moy_pc(ua, ux).Y = moy_pc(ua, ux).Y / nb_moy(ua, ux)
                    Else
                        moy_pc(ua, ux).X = 0
                        moy_pc(ua, ux).Y = 0
                    End If

                    ' The comparison is strict, so on equal counts the earlier phase and smaller
                    ' DD are kept.
                    If nb_moy(ua, ux) > diff_max Then
                        diff_max = nb_moy(ua, ux)
                        num_resultats(ua).Z = DD
                        num_DD_max = ux
                        num_serie_max = ua
                        num_resultats(ua).X = moy_pc(ua, num_DD_max).X
                        num_resultats(ua).Y = moy_pc(ua, num_DD_max).Y

                        Label_DD.Text = "DD = " & num_resultats(ua).Z.ToString
                        ' Values in parentheses convert the centre from calibration resolution to
                        ' acquisition resolution. For example, PC X 60 with calibration width 120
                        ' and acquisition width 480 becomes 240.
                        Label_pcX.Text = "PC. X = " & num_resultats(ua).X.ToString & " (" & (num_resultats(ua).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X).ToString & ")"
                        Label_pcY.Text = "PC. Y = " & num_resultats(ua).Y.ToString & " (" & (num_resultats(ua).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y).ToString & ")"

                        NUD_PC_X.Value = num_resultats(ua).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X
                        NUD_PC_Y.Value = num_resultats(ua).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y
                        NUD_DD.Value = num_resultats(ua).Z

                    End If
                    ' Only distances with at least one best-score point are plotted. Every phase
                    ' appends to the same three series.
                    If nb_moy(ua, ux) > 0 Then
                        Chart1.Series(0).Points.AddXY(DD, moy_pc(ua, ux).X)
                        Chart1.Series(1).Points.AddXY(DD, moy_pc(ua, ux).Y)
                        Chart1.Series(2).Points.AddXY(DD, nb_moy(ua, ux))
                    End If
                Next

            Next

            ' Convergence is judged on the phase holding the best distance, num_serie_max.
            ' If its distance moved by more than 0.1 since the last pass, the window
            ' is recentred at half width with half the step. For example, 16..20 with a best of
            ' 18.5 becomes 17.5..19.5 by 0.25.
            If Math.Abs(tab_res_calib(num_serie_max).Z - num_resultats(num_serie_max).Z) > 0.1 Then
                Dim min_DD As Single = num_resultats(num_serie_max).Z - (Fin_DD - Debut_DD) / 4
                Dim max_DD As Single = num_resultats(num_serie_max).Z + (Fin_DD - Debut_DD) / 4
                Debut_DD = min_DD
                Fin_DD = max_DD
                Step_DD /= 2
            Else
                ' The axis has converged, so its range collapses to the best value. The step of
                ' 1000 then makes the For loop visit that one value only.
                Fin_DD = num_resultats(num_serie_max).Z
                Debut_DD = num_resultats(num_serie_max).Z
                Step_DD = 1000

            End If

            ' PC X is refined independently with the same rule. For example, 0..120 by 10 with a
            ' best of 55 becomes 25..85 by 5.
            If Math.Abs(tab_res_calib(num_serie_max).X - num_resultats(num_serie_max).X) > 0.1 Then

                Dim min_pcx As Single = num_resultats(num_serie_max).X - (Fin_PCX - Debut_PCX) / 4
                Dim max_pcx As Single = num_resultats(num_serie_max).X + (Fin_PCX - Debut_PCX) / 4
                Debut_PCX = min_pcx
                Fin_PCX = max_pcx
                Step_PCX /= 2
            Else
                Fin_PCX = num_resultats(num_serie_max).X
                Debut_PCX = num_resultats(num_serie_max).X
                Step_PCX = 1000
            End If
            If Math.Abs(tab_res_calib(num_serie_max).Y - num_resultats(num_serie_max).Y) > 0.1 Then

                Dim min_pcy As Single = num_resultats(num_serie_max).Y - (Fin_PCY - Debut_PCY) / 4
                Dim max_pcy As Single = num_resultats(num_serie_max).Y + (Fin_PCY - Debut_PCY) / 4
                Debut_PCY = min_pcy
                Fin_PCY = max_pcy
                Step_PCY /= 2
            Else
                Fin_PCY = num_resultats(num_serie_max).Y
                Debut_PCY = num_resultats(num_serie_max).Y
                Step_PCY = 1000
            End If

            ' The previous-pass results are kept for the next convergence test. Phases that never
            ' won keep the zero centre left by ReDim.
            For tri = 0 To stop_nbphase - 1
                tab_res_calib(tri) = num_resultats(tri)
            Next

            ' The narrowed window is written back so the controls show the range the next pass
            ' will search.
            NUD_DD_Min.Value = Debut_DD
            NUD_DD_Max.Value = Fin_DD
            NUD_DD_Step.Value = Step_DD

            NUD_PCX_Min.Value = Debut_PCX
            NUD_PCX_Max.Value = Fin_PCX
            NUD_PCX_step.Value = Step_PCX

            NUD_PCY_Min.Value = Debut_PCY
            NUD_PCY_Max.Value = Fin_PCY
            NUD_PCY_step.Value = Step_PCY

            ' Halving both the width and the step keeps each count unchanged, and a collapsed axis
            ' gives 1. The score array sized on the first pass therefore still fits.
            nb_DD = (Fin_DD - Debut_DD) / Step_DD + 1
            nb_pcx = (Fin_PCX - Debut_PCX) / Step_PCX + 1
            nb_pcy = (Fin_PCY - Debut_PCY) / Step_PCY + 1


            ' Styling is reapplied each pass because Series.Clear at the start of the pass removed
            ' the previous series. The count series uses the secondary Y axis.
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
        Next

        Dim taille_lines As Integer = 15

        ' The final centre, converted to picture box pixels, is marked with a crosshair.
        Dim xm As Integer = num_resultats(num_serie_max).X * PB_Pattern_Calib.Width / Largeur
        Dim ym As Integer = num_resultats(num_serie_max).Y * PB_Pattern_Calib.Height / Hauteur

        ' The thick arms run from a third of taille_lines out to its full length, leaving a gap
        ' around the centre. With taille_lines = 15, each arm spans 5 to 15 pixels from the
        ' centre.
        gS.DrawLine(New Pen(Brushes.GhostWhite, 3), New Point(xm, ym - taille_lines), New Point(xm, ym - taille_lines / 3))
        gS.DrawLine(New Pen(Brushes.GhostWhite, 3), New Point(xm, ym + taille_lines / 3), New Point(xm, ym + taille_lines))
        gS.DrawLine(New Pen(Brushes.GhostWhite, 3), New Point(xm - taille_lines, ym), New Point(xm - taille_lines / 3, ym))
        gS.DrawLine(New Pen(Brushes.GhostWhite, 3), New Point(xm + taille_lines / 3, ym), New Point(xm + taille_lines, ym))

        ' Thin full-length lines cross through the gap so the exact centre stays visible.
        gS.DrawLine(New Pen(Brushes.GhostWhite, 1), New Point(xm, ym - taille_lines), New Point(xm, ym + taille_lines)) ' Top, Bottom
        gS.DrawLine(New Pen(Brushes.GhostWhite, 1), New Point(xm - taille_lines, ym), New Point(xm + taille_lines, ym)) 'Left, Right
        gS.Dispose()

        Label_temps.Text = sw.Elapsed.TotalSeconds & " secondes" & " - " & Math.Round(500 / sw.Elapsed.TotalSeconds, 2).ToString
        sw.Stop()
        Label_temps.Text = sw.Elapsed.TotalSeconds & " secondes" & " - " & Math.Round(500 / sw.Elapsed.TotalSeconds, 2).ToString

        fin_PGB_indexation()

        ' The search windows are restored to the full image at a step of 10 and to DD 16..20 by
        ' 0.5, so the next calibration starts from the coarse grid.
        NUD_PCX_Min.Value = 0
        NUD_PCX_Max.Value = param_scan.Calibration_settings_Resolution_X
        NUD_PCY_Min.Value = 0
        NUD_PCY_Max.Value = param_scan.Calibration_settings_Resolution_Y

        NUD_DD_Min.Value = 16
        NUD_DD_Max.Value = 20
        NUD_DD_Step.Value = 0.5

        NUD_PCX_step.Value = 10
        NUD_PCY_step.Value = 10


    End Sub
End Class
