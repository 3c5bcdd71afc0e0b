' Searches for the PC X, PC Y and DD values under which the indexation of one calibration pattern
' scores best, using a grid search followed by repeated local refinement. The pattern is
' background-corrected, rescaled to 0..255 and passed once through the Radon and band-finding
' routines. After that, each grid point only resets Le_PC_X, Le_PC_Y and Le_DD, rebuilds band
' triplets and calls Vazy_Indexation, then reads the score from Les_resultats.BS(0, 0). A rough
' pass over all phases picks a phase, and twenty refinement passes shrink the DD and PC windows
' around the best cell. The NUD_* controls act as shared state: they supply the ranges, receive
' each narrowed window and the result, and are reset to defaults at the end.
Imports TORVATRO.Public_Functions
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Indexation
    Inherits Form

    ''' <summary>
    ''' Expects BdF_1D and the pattern file to hold Resolution_X * Resolution_Y values, NbPhases to
    ''' be at least 1 and the three NUD step controls to be non-zero, since each step is a divisor
    ''' in the grid-size formulas.
    ''' </summary>
    Private Sub calibration_normale_old()

        'OLD

        debut_PGB_indexation("Calibration will start")

        ' The pattern and the background in kiku_fond are indexed as flat row-major arrays of
        ' Calibration_settings_Resolution_X * Calibration_settings_Resolution_Y values; every loop
        ' below relies on that length.
        Dim pattern As Double() = Pattern___Dble1D_from_BinaryFile(0)
        Dim kiku_fond(CInt(param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1)) As Double
        ' This Single counter serves as the array index in all the per-pixel loops and is
        ' converted to an integer on each access.
        Dim i As Single
        For i = 0 To param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1
            kiku_fond(i) = BdF_1D(i)
        Next

        ' Both sums start at zero and are divided by the pixel count below, which gives the mean
        ' intensity of the pattern and of the background.
        Dim moyenne_kiku_corr As Double
        Dim moyenne_pattern As Double
        For i = 0 To param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1
            moyenne_pattern += pattern(i)
            moyenne_kiku_corr += kiku_fond(i)
        Next

        moyenne_pattern = moyenne_pattern / param_scan.Calibration_settings_Resolution_X / param_scan.Calibration_settings_Resolution_Y
        moyenne_kiku_corr = moyenne_kiku_corr / param_scan.Calibration_settings_Resolution_X / param_scan.Calibration_settings_Resolution_Y

        For i = 0 To param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1
            ' Algebraically this is pattern/mean_pattern - fond/mean_fond, so both images are
            ' brought to a common scale before subtraction. For example, 120/100 - 50/40 = -0.05.
            ' Results cluster around zero and can be negative, and a zero mean gives an infinite
            ' or NaN value.
            pattern(i) = (pattern(i) * moyenne_kiku_corr - kiku_fond(i) * moyenne_pattern) / moyenne_pattern / moyenne_kiku_corr
        Next

        ' The image size and the PC search ranges start at the full calibration resolution, so the
        ' first grid covers every pixel position.
        Largeur = param_scan.Calibration_settings_Resolution_X
        Hauteur = param_scan.Calibration_settings_Resolution_Y
        NUD_PCX_Min.Value = 0
        NUD_PCX_Max.Value = param_scan.Calibration_settings_Resolution_X
        NUD_PCY_Min.Value = 0
        NUD_PCY_Max.Value = param_scan.Calibration_settings_Resolution_Y
        Le_PC_X = NUD_PC_X.Value
        Le_PC_Y = NUD_PC_Y.Value
        Le_DD = NUD_DD.Value

        ' Linear stretch to 0..255. With min -0.5 and max 1.5, a value of 0.5 becomes 1/2 * 255 =
        ' 127.5. A flat image (max = min) divides by zero.
        Dim max As Double = Maxifromarray1Ddouble(pattern)
        Dim min As Double = Minifromarray1Ddouble(pattern)
        For i = 0 To param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1
            pattern(i) = (pattern(i) - min) / (max - min) * 255.0
        Next

        Radon_Step_rho = nud_step_rho.Value
        Radon_Step_theta = nud_step_theta.Value

        ' Families, plane triplets and the Radon pre-computation are built once here, before the
        ' grid loops. Inside the loops, only the band triplets are rebuilt for each PC/DD
        ' candidate.
        Nb_Bandes = NUD_Nb_bande.Value
        Generation_Familles(3)
        construit_triplets_plans()
        Pre_Radon()

        Dim chrono As New Stopwatch

        chrono.Start()

        Dim le_num_pattern As Integer = Nud_Numero_Kiku.Value
        ' Splits the pattern number by the row length area_NbpixX. For number 257 with 100 pixels
        ' per row, the quotient 2 goes to dim_x and the remainder 57 goes to dim_y.
        Dim dim_x_pattern_mos As Integer = Int(le_num_pattern / param_scan.area_NbpixX)
        Dim dim_y_pattern_mos As Integer = le_num_pattern Mod param_scan.area_NbpixX

        ' Array assignment copies the reference, so kiku_brut, kiku_corr_sav and pattern all name
        ' the same normalised array.
        kiku_brut = pattern 'charge l'image dans le tableau image telle qu'elle ( normalisé)
        kiku_corr_sav = pattern


        kiku_corr = seuillage_kiku(kiku_corr_sav) ' normalise le kiku
        trace_image_1D(kiku_corr_sav, Largeur, Hauteur, PB_Pattern_Calib, "V")

        ' The Radon transform and band detection run on the pattern only once. The band list found
        ' here stays fixed while the geometry is varied.
        radon()
        radon_filtre()
        findbands_Radon(NUD_Nb_bande.Value)
        If cb_show_all_results.Checked Then
            trace_bandes_trouvees(NUD_Nb_bande.Value, PB_Pattern_Calib)
        End If

        Dim nb_DD, nb_pcx, nb_pcy As Integer

        ' Grid sizes include both ends. For example, DD 16..20 with step 0.5 gives (20 - 16) / 0.5
        ' + 1 = 9 values. These counts fix the dimensions of le_resultat_err.
        nb_DD = (NUD_DD_Max.Value - NUD_DD_Min.Value) / NUD_DD_Step.Value + 1
        nb_pcx = (NUD_PCX_Max.Value - NUD_PCX_Min.Value) / NUD_PCX_step.Value + 1
        nb_pcy = (NUD_PCY_Max.Value - NUD_PCY_Min.Value) / NUD_PCY_step.Value + 1

        ' One score for each phase and each (DD, PC X, PC Y) cell. Later passes write into this
        ' same array, so their grids must never exceed these sizes.
        Dim le_resultat_err(NbPhases - 1, nb_DD - 1, nb_pcx - 1, nb_pcy - 1) As Single
        Dim id_DD, id_pcx, id_pcy As Integer
        Dim id_DD_full As Integer
        Dim id_phase As Integer

        ' Each index starts at -1 because its loop increments it before first use, so the first
        ' cell is 0.
        id_phase = -1
        id_DD = -1
        id_pcx = -1
        id_pcy = -1
        Dim aire_rectangle As Graphics

        ' CreateGraphics draws straight onto the control surface, so the coloured cells disappear
        ' on the next Refresh or repaint.
        aire_rectangle = PB_Pattern_Calib.CreateGraphics()

        debut_PGB_indexation("Calibration")

        Dim DD_depart As Single
        Dim DD_arrivee As Single
        Dim pas_DD As Single

        Dim pcx_depart As Single
        Dim pcx_arrivee As Single
        Dim pas_pcx As Single

        Dim pcy_depart As Single
        Dim pcy_arrivee As Single
        Dim pas_pcy As Single

        ' These Single copies, rather than the controls, are the window that the refinement loop
        ' narrows after each pass.
        DD_depart = NUD_DD_Min.Value
        DD_arrivee = NUD_DD_Max.Value
        pas_DD = NUD_DD_Step.Value

        pcx_depart = NUD_PCX_Min.Value
        pcx_arrivee = NUD_PCX_Max.Value
        pas_pcx = NUD_PCX_step.Value

        pcy_depart = NUD_PCY_Min.Value
        pcy_arrivee = NUD_PCY_Max.Value
        pas_pcy = NUD_PCY_step.Value

        nb_DD = (DD_arrivee - DD_depart) / pas_DD + 1
        nb_pcx = (pcx_arrivee - pcx_depart) / pas_pcx + 1
        nb_pcy = (pcy_arrivee - pcy_depart) / pas_pcy + 1

        Dim vect_max(NbPhases - 1) As vecteur

        Panel_res_calib.Visible = True
        For i = 0 To NbPhases - 1
            ' The -5 sentinel makes the first convergence check of a pass see a change larger than
            ' 0.1, so the window is narrowed at least once.
            vect_max(i).X = -5
            vect_max(i).Y = -5
            vect_max(i).Z = -5
        Next

        Dim dim_max_phase As Integer
        Dim DD_arrivee_keep As Integer
        ' dim_max_phase defaults to phase 0, which is the phase refined when the rough pass is
        ' skipped. DD_arrivee_keep is used here only as the phase-loop bound.
        dim_max_phase = 0
        DD_arrivee_keep = NbPhases

        ''''''''''''''''''''''let's go !!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!

        ''''''''''''''''''''''''''''''''''' rough calibration '''''''''''''''''''''''''''''''''''

        If NbPhases <= 1 Then GoTo HHH

        ' This rough pass runs only with two or more phases. Otherwise the jump to HHH goes
        ' straight to refinement on phase 0, and the rough pass's fin_PGB_indexation call is
        ' skipped.
        id_phase = -1
        For K = 0 To DD_arrivee_keep - 1
            id_phase += +1
            ' A fresh Graphics is taken for each phase, and the previous one is disposed before
            ' the reference is replaced.
            aire_rectangle.Dispose()
            aire_rectangle = PB_Pattern_Calib.CreateGraphics()
            id_DD = -1

            ' The loop uses a floating-point step. With 16..20 step 0.5 it visits 9 values, which
            ' matches nb_DD, and id_DD keeps step with the loop.
            For DD = DD_depart To DD_arrivee Step pas_DD
                id_DD += +1

                ' Refresh wipes the overlay cells drawn for the previous DD, so the picture shows
                ' one DD slice at a time.
                PB_Pattern_Calib.Refresh()
                active_PGB_indexation(id_DD, nb_DD)

                If cb_show_all_results.Checked Then
                    trace_image_1D(kiku_corr_sav, Largeur, Hauteur, PB_Pattern_Calib, "V")
                End If

                id_pcx = -1
                For PCX = pcx_depart To pcx_arrivee Step pas_pcx
                    id_pcx += +1
                    id_pcy = -1
                    For PCY = pcy_depart To pcy_arrivee Step pas_pcy
                        id_pcy += +1
                        Le_PC_X = PCX
                        Le_PC_Y = PCY
                        Le_DD = DD
                        ' Vazy_Indexation reads the global Le_PC_X, Le_PC_Y and Le_DD, so they
                        ' must be set before the triplets are rebuilt and before the call. The
                        ' angular and theta thresholds are converted from degrees to radians.
                        construit_triplets_bandes(CInt(NUD_Nb_bande.Value))
                        Vazy_Indexation(K, NUD_Ang_Seuil.Value * Math.PI / 180, 0, 0, NUD_Seuil_Rho.Value, NUD_Seuil_Theta.Value * Math.PI / 180, NUD_Nb_Bande_Lim.Value)
                        Dim couleur As Color
                        ' The score is mapped onto a colour scale spanning 3 to 10 for the overlay
                        ' cell.
                        couleur = jetcolorbar(3, 10, Les_resultats.BS(0, 0))

                        ' A step of 1000 marks an axis that refinement has collapsed to a single
                        ' value. The overlay is drawn only while both PC axes still span a grid.
                        If pas_pcx < 1000 And pas_pcy < 1000 Then
                            Dim coin As RectangleF
                            ' Converts grid coordinates to picture-box pixels. With Largeur 100
                            ' and a width of 400, PCX 30 maps to x = 120, and a step of 10 gives a
                            ' cell 40 pixels wide.
                            coin.X = PCX * PB_Pattern_Calib.Width / Largeur
                            coin.Y = PCY * PB_Pattern_Calib.Height / Hauteur
                            coin.Width = pas_pcx * PB_Pattern_Calib.Width / Largeur
                            coin.Height = pas_pcy * PB_Pattern_Calib.Height / Hauteur
                            ' Alpha 96 keeps the cells translucent so that the pattern underneath
                            ' stays visible.
                            Using pinceau As New SolidBrush(Color.FromArgb(96, couleur.R, couleur.G, couleur.B))
                                aire_rectangle.FillRectangle(pinceau, coin)
                            End Using

                        End If

                        Label_pcX.Text = "PC. X = " & PCX.ToString
                        Label_pcY.Text = "PC. Y = " & PCY.ToString
                        Label_DD.Text = "DD = " & DD.ToString

                        ' DoEvents lets pending UI events, including repaints and label updates,
                        ' run before the score is stored and abort is checked.
                        Application.DoEvents()
                        le_resultat_err(id_phase, id_DD, id_pcx, id_pcy) = Les_resultats.BS(0, 0)
                        If abort Then
                            ' Leaving here skips the remaining passes. The progress bar is still
                            ' closed and the default window restored at Fin_calib.
                            GoTo Fin_calib

                        End If
                    Next
                Next
            Next

        Next
        Dim max_globale As Single
        ' The maximum is taken over every phase at once, so only cells that reach the single best
        ' score across all phases count below.
        max_globale = Maxifromarray4Dsingle(le_resultat_err)
        ' Per-phase, per-DD accumulators: vect_pc sums the PC coordinates of the best-scoring
        ' cells, and nb_val counts them.
        Dim vect_pc(NbPhases - 1, nb_DD - 1) As vecteur
        Dim nb_val(NbPhases - 1, nb_DD - 1) As Integer

        Dim vect_grand_max(NbPhases - 1) As vecteur
        id_phase = -1
        Dim nb_val_grand_max As Integer
        ' Starting at -1000 lets the first DD examined become the provisional best, even when it
        ' has no matching cells.
        nb_val_grand_max = -1000
        For K = 0 To DD_arrivee_keep - 1
            id_phase += +1
            id_DD = -1
            For DD = DD_depart To DD_arrivee Step pas_DD
                id_DD += +1
                id_pcx = -1
                For PCX = pcx_depart To pcx_arrivee Step pas_pcx
                    id_pcx += +1
                    id_pcy = -1
                    For PCY = pcy_depart To pcy_arrivee Step pas_pcy
                        id_pcy += +1
                        ' Exact equality with the global maximum. Tied cells are averaged, so hits
                        ' at (40, 50) and (60, 50) give (50, 50) with a count of 2. Cells that
                        ' lose are zeroed in place.
                        If le_resultat_err(id_phase, id_DD, id_pcx, id_pcy) = max_globale Then
                            nb_val(id_phase, id_DD) += +1
                            vect_pc(id_phase, id_DD).X += PCX
                            vect_pc(id_phase, id_DD).Y += PCY
                        Else
                            le_resultat_err(id_phase, id_DD, id_pcx, id_pcy) = 0
                        End If
                        If abort Then
                            GoTo Fin_calib

                        End If
                    Next
                Next

                ' A DD slice with no maximal cell gets PC (0, 0) instead of dividing by zero.
                If nb_val(id_phase, id_DD) > 0 Then
                    vect_pc(id_phase, id_DD).X = vect_pc(id_phase, id_DD).X / nb_val(id_phase, id_DD)
                    vect_pc(id_phase, id_DD).Y = vect_pc(id_phase, id_DD).Y / nb_val(id_phase, id_DD)
                Else
                    vect_pc(id_phase, id_DD).X = 0
                    vect_pc(id_phase, id_DD).Y = 0
                End If

                ' The comparison is strict and the counter is not reset between phases. The DD,
                ' and the phase, with the most maximal cells wins, and on a tie the earliest one
                ' is kept.
                If nb_val(id_phase, id_DD) > nb_val_grand_max Then
                    nb_val_grand_max = nb_val(id_phase, id_DD)
                    vect_grand_max(id_phase).Z = DD
                    id_DD_full = id_DD
                    dim_max_phase = id_phase
                    vect_grand_max(id_phase).X = vect_pc(id_phase, id_DD_full).X
                    vect_grand_max(id_phase).Y = vect_pc(id_phase, id_DD_full).Y

                    Label_DD.Text = "DD = " & vect_grand_max(id_phase).Z.ToString
                    ' Brackets show the PC rescaled from calibration to acquisition resolution.
                    ' For example, 50 at a calibration width of 100 and an acquisition width of
                    ' 400 becomes 200.
                    Label_pcX.Text = "PC. X = " & vect_grand_max(id_phase).X.ToString & " (" & (vect_grand_max(id_phase).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X).ToString & ")"
                    Label_pcY.Text = "PC. Y = " & vect_grand_max(id_phase).Y.ToString & " (" & (vect_grand_max(id_phase).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y).ToString & ")"
                    NUD_PC_X.Value = vect_grand_max(id_phase).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X
                    NUD_PC_Y.Value = vect_grand_max(id_phase).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y
                    NUD_DD.Value = vect_grand_max(id_phase).Z

                End If

            Next
            ' vect_max receives this value only for bookkeeping, because HHH resets every entry to
            ' -5 before refinement.
            vect_max(id_phase) = vect_grand_max(id_phase)
        Next

        fin_PGB_indexation()

HHH:
        ' From here on, only dim_max_phase is scored. id_phase is aligned with it so that scores
        ' land in that phase's slice.
        id_phase = dim_max_phase

        For i = 0 To NbPhases - 1
            vect_max(i).X = -5
            vect_max(i).Y = -5
            vect_max(i).Z = -5
        Next
        debut_PGB_indexation("Calibration")

        Dim analogue As Integer
        analogue = 1
        ' Runs exactly 20 passes. Once every axis has collapsed, the remaining passes re-evaluate
        ' a single cell.
        Do
            aire_rectangle.Dispose()
            aire_rectangle = PB_Pattern_Calib.CreateGraphics()
            ' Resets the best score for each pass, so each pass is judged only against its own
            ' cells.
            Dim max_passe As Single = Single.MinValue

            id_DD = -1
            For DD = DD_depart To DD_arrivee Step pas_DD
                id_DD += +1

                PB_Pattern_Calib.Refresh()
                active_PGB_indexation(id_DD, nb_DD)

                If cb_show_all_results.Checked Then
                    trace_image_1D(kiku_corr_sav, Largeur, Hauteur, PB_Pattern_Calib, "V")
                End If

                id_pcx = -1
                For PCX = pcx_depart To pcx_arrivee Step pas_pcx
                    id_pcx += +1
                    id_pcy = -1
                    For PCY = pcy_depart To pcy_arrivee Step pas_pcy
                        id_pcy += +1
                        Le_PC_X = PCX
                        Le_PC_Y = PCY
                        Le_DD = DD
                        construit_triplets_bandes(CInt(NUD_Nb_bande.Value))
                        ' Only the phase chosen by the rough pass is indexed here, which is why
                        ' single-phase runs that skip the rough pass can use phase 0 directly.
                        Vazy_Indexation(dim_max_phase, NUD_Ang_Seuil.Value * Math.PI / 180, 0, 0, NUD_Seuil_Rho.Value, NUD_Seuil_Theta.Value * Math.PI / 180, NUD_Nb_Bande_Lim.Value)
                        Dim couleur As Color
                        couleur = jetcolorbar(3, 10, Les_resultats.BS(0, 0))
                        If Les_resultats.BS(0, 0) > max_passe Then max_passe = Les_resultats.BS(0, 0)
                        If pas_pcx < 1000 And pas_pcy < 1000 Then
                            Dim coin As RectangleF
                            coin.X = PCX * PB_Pattern_Calib.Width / Largeur
                            coin.Y = PCY * PB_Pattern_Calib.Height / Hauteur
                            coin.Width = pas_pcx * PB_Pattern_Calib.Width / Largeur
                            coin.Height = pas_pcy * PB_Pattern_Calib.Height / Hauteur
                            Using pinceau As New SolidBrush(Color.FromArgb(96, couleur.R, couleur.G, couleur.B))
                                aire_rectangle.FillRectangle(pinceau, coin)
                            End Using
                        End If

                        If abort Then
                            GoTo Fin_calib
                        End If

                        Label_pcX.Text = "PC. X = " & Math.Round(PCX, 2).ToString
                        Label_pcY.Text = "PC. Y = " & Math.Round(PCY, 2).ToString
                        Label_DD.Text = "DD = " & Math.Round(DD, 2).ToString

                        Application.DoEvents()
                        ' Grid sizes never grow between passes: halving both the window and the
                        ' step keeps the count, for example 9 points over 16..20 and again over
                        ' 17..19. A collapsed axis has 1 point. So these indices stay inside
                        ' le_resultat_err.
                        le_resultat_err(id_phase, id_DD, id_pcx, id_pcy) = Les_resultats.BS(0, 0)


                    Next


                Next
            Next


            '''''''''''''''''''chart''''''''''''''''''''''''''''''''''''
            Chart1.Series.Clear()
            ' Three series plotted against DD: the averaged PC X, the averaged PC Y, and the
            ' number of maximal cells.
            Chart1.Series.Add(0)
            Chart1.Series.Add(1)
            Chart1.Series.Add(2)
            ' The reference score is this pass's maximum, not the rough pass's global maximum, so
            ' the cells are compared against their own grid.
            max_globale = max_passe

            ' ReDim clears the accumulators, so sums and counts from the previous pass do not leak
            ' into this one.
            ReDim vect_pc(NbPhases - 1, nb_DD - 1)
            ReDim nb_val(NbPhases - 1, nb_DD - 1)

            ReDim vect_grand_max(NbPhases - 1)
            nb_val_grand_max = -1000
            id_DD = -1
            For DD = DD_depart To DD_arrivee Step pas_DD
                id_DD += +1
                id_pcx = -1
                For PCX = pcx_depart To pcx_arrivee Step pas_pcx
                    id_pcx += +1
                    id_pcy = -1
                    For PCY = pcy_depart To pcy_arrivee Step pas_pcy
                        id_pcy += +1
                        If le_resultat_err(dim_max_phase, id_DD, id_pcx, id_pcy) = max_globale Then
                            nb_val(dim_max_phase, id_DD) += +1
                            vect_pc(dim_max_phase, id_DD).X += PCX
                            vect_pc(dim_max_phase, id_DD).Y += PCY
                        Else
                            le_resultat_err(dim_max_phase, id_DD, id_pcx, id_pcy) = 0
                        End If

                        If abort Then
                            GoTo Fin_calib
                        End If
                    Next
                Next

                If nb_val(dim_max_phase, id_DD) > 0 Then
                    vect_pc(dim_max_phase, id_DD).X = vect_pc(dim_max_phase, id_DD).X / nb_val(dim_max_phase, id_DD)
                    vect_pc(dim_max_phase, id_DD).Y = vect_pc(dim_max_phase, id_DD).Y / nb_val(dim_max_phase, id_DD)
                Else
                    vect_pc(dim_max_phase, id_DD).X = 0
                    vect_pc(dim_max_phase, id_DD).Y = 0


                End If

                ' Same selection rule as the rough pass: the DD with the most maximal cells wins,
                ' the earliest DD is kept on a tie, and the NUD and solution labels receive the PC
                ' in acquisition resolution.
                If nb_val(dim_max_phase, id_DD) > nb_val_grand_max Then
                    nb_val_grand_max = nb_val(dim_max_phase, id_DD)
                    vect_grand_max(dim_max_phase).Z = DD
                    id_DD_full = id_DD
                    vect_grand_max(dim_max_phase).X = vect_pc(dim_max_phase, id_DD_full).X
                    vect_grand_max(dim_max_phase).Y = vect_pc(dim_max_phase, id_DD_full).Y

                    Label_DD.Text = "DD = " & Math.Round(vect_grand_max(dim_max_phase).Z, 2).ToString
                    Label_pcX.Text = "PC. X = " & Math.Round(vect_grand_max(dim_max_phase).X, 2).ToString
                    Label_pcY.Text = "PC. Y = " & Math.Round(vect_grand_max(dim_max_phase).Y, 2).ToString
                    NUD_PC_X.Value = vect_grand_max(dim_max_phase).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X
                    NUD_PC_Y.Value = vect_grand_max(dim_max_phase).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y
                    NUD_DD.Value = vect_grand_max(dim_max_phase).Z
                    lbl_dd_sol.Text = "DD = " & Math.Round(vect_grand_max(dim_max_phase).Z, 2).ToString
                    lbl_pcx_sol.Text = "PC. X = " & Math.Round(vect_grand_max(dim_max_phase).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X, 2).ToString
                    lbl_pcy_sol.Text = "PC. Y = " & Math.Round(vect_grand_max(dim_max_phase).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y, 2).ToString
                End If


                ''''''''''''chart''''''''''''''
                If nb_val(dim_max_phase, id_DD) > 0 Then
                    ' DD values with no maximal cell are left off the chart rather than being
                    ' plotted at (0, 0).
                    Chart1.Series(0).Points.AddXY(DD, vect_pc(dim_max_phase, id_DD).X)
                    Chart1.Series(1).Points.AddXY(DD, vect_pc(dim_max_phase, id_DD).Y)
                    Chart1.Series(2).Points.AddXY(DD, nb_val(dim_max_phase, id_DD))
                End If


            Next

            '''''''''''''''''check if we must restart'''

            If Math.Abs(vect_max(dim_max_phase).Z - vect_grand_max(dim_max_phase).Z) > 0.1 Then
                ' If DD moved by more than 0.1 since the last pass, the window is recentred on the
                ' best value with half its width and half its step. For example, 16..20 with step
                ' 0.5 and best 18 becomes 17..19 with step 0.25. Otherwise DD is fixed, and step
                ' 1000 makes the loop run once.
                Dim DD_depart_nouveau As Single = vect_grand_max(dim_max_phase).Z - (DD_arrivee - DD_depart) / 4
                DD_arrivee = vect_grand_max(dim_max_phase).Z + (DD_arrivee - DD_depart) / 4
                DD_depart = DD_depart_nouveau
                pas_DD = pas_DD / 2
            Else
                DD_arrivee = vect_grand_max(dim_max_phase).Z
                DD_depart = vect_grand_max(dim_max_phase).Z
                pas_DD = 1000
            End If

            ' Same narrowing rule for PC X. The 1000 step also turns off the overlay rectangles in
            ' later passes.
            If Math.Abs(vect_max(dim_max_phase).X - vect_grand_max(dim_max_phase).X) > 0.1 Then
                Dim pcx_depart_nouveau As Single = vect_grand_max(dim_max_phase).X - (pcx_arrivee - pcx_depart) / 4
                pcx_arrivee = vect_grand_max(dim_max_phase).X + (pcx_arrivee - pcx_depart) / 4
                pcx_depart = pcx_depart_nouveau
                pas_pcx = pas_pcx / 2
            Else
                pcx_arrivee = vect_grand_max(dim_max_phase).X
                pcx_depart = vect_grand_max(dim_max_phase).X
                pas_pcx = 1000

            End If

            ' Same narrowing rule for PC Y, applied independently, so each axis can converge in a
            ' different pass.
            If Math.Abs(vect_max(dim_max_phase).Y - vect_grand_max(dim_max_phase).Y) > 0.1 Then
                Dim pcy_depart_nouveau As Single = vect_grand_max(dim_max_phase).Y - (pcy_arrivee - pcy_depart) / 4
                pcy_arrivee = vect_grand_max(dim_max_phase).Y + (pcy_arrivee - pcy_depart) / 4
                pcy_depart = pcy_depart_nouveau
                pas_pcy = pas_pcy / 2
            Else
                pcy_arrivee = vect_grand_max(dim_max_phase).Y
                pcy_depart = vect_grand_max(dim_max_phase).Y
                pas_pcy = 1000

            End If

            ' Stores this pass's best so that the next pass measures its change against it.
            vect_max(dim_max_phase) = vect_grand_max(dim_max_phase)

            ' The narrowed window is shown in the controls after every pass, and Fin_calib
            ' overwrites it at the end.
            NUD_DD_Min.Value = DD_depart
            NUD_DD_Max.Value = DD_arrivee
            NUD_DD_Step.Value = pas_DD
            NUD_PCX_Min.Value = pcx_depart
            NUD_PCX_Max.Value = pcx_arrivee
            NUD_PCX_step.Value = pas_pcx
            NUD_PCY_Min.Value = pcy_depart
            NUD_PCY_Max.Value = pcy_arrivee
            NUD_PCY_step.Value = pas_pcy

            ' Recomputes the counts for the progress bar. With halved width and halved step they
            ' stay equal, or drop to 1 for a collapsed axis.
            nb_DD = (DD_arrivee - DD_depart) / pas_DD + 1
            nb_pcx = (pcx_arrivee - pcx_depart) / pas_pcx + 1
            nb_pcy = (pcy_arrivee - pcy_depart) / pas_pcy + 1


            ' The match count goes on the secondary axis because its scale differs from the PC
            ' coordinates in the other two series.
            Chart1.Series(2).YAxisType = AxisType.Secondary
            Chart1.Series(0).ChartType = SeriesChartType.Line
            Chart1.Series(1).ChartType = SeriesChartType.Line
            Chart1.Series(2).ChartType = SeriesChartType.Line
            Chart1.Series(0).MarkerStyle = MarkerStyle.Star4
            Chart1.Series(1).MarkerStyle = MarkerStyle.Star4
            Chart1.Series(2).MarkerStyle = MarkerStyle.Star4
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

            analogue += +1
        Loop While analogue <= 20

        Dim xxx, yyy As Integer
        Dim dim_spot As Integer

        ' Crosshair at the best PC, scaled to the picture box. Each thick arm spans 15 to 5 pixels
        ' from the centre, and thin lines cross the full 30 pixels.
        dim_spot = 15
        xxx = vect_grand_max(dim_max_phase).X * PB_Pattern_Calib.Width / Largeur
        yyy = vect_grand_max(dim_max_phase).Y * PB_Pattern_Calib.Height / Hauteur


        Using la_plume_3 As New Pen(Brushes.GreenYellow, 3), la_plume_1 As New Pen(Brushes.GreenYellow, 1)
            aire_rectangle.DrawLine(la_plume_3, New Point(xxx, yyy - dim_spot), New Point(xxx, yyy - dim_spot / 3))
            aire_rectangle.DrawLine(la_plume_3, New Point(xxx, yyy + dim_spot / 3), New Point(xxx, yyy + dim_spot))
            aire_rectangle.DrawLine(la_plume_3, New Point(xxx - dim_spot, yyy), New Point(xxx - dim_spot / 3, yyy))
            aire_rectangle.DrawLine(la_plume_3, New Point(xxx + dim_spot / 3, yyy), New Point(xxx + dim_spot, yyy))
            aire_rectangle.DrawLine(la_plume_1, New Point(xxx, yyy - dim_spot), New Point(xxx, yyy + dim_spot))
            aire_rectangle.DrawLine(la_plume_1, New Point(xxx - dim_spot, yyy), New Point(xxx + dim_spot, yyy))
        End Using
        ' Shows the elapsed seconds and 500 divided by them. The text is set again after Stop with
        ' the final reading.
        Label_temps.Text = chrono.Elapsed.TotalSeconds & " secondes - " & Math.Round(500 / chrono.Elapsed.TotalSeconds, 2).ToString
        chrono.Stop()
        Label_temps.Text = chrono.Elapsed.TotalSeconds & " secondes - " & Math.Round(500 / chrono.Elapsed.TotalSeconds, 2).ToString

' Reached at the end of the search and also on abort. Either way, the drawing surface is released,
' the progress bar is closed, and the search windows go back to defaults, while NUD_PC_X, NUD_PC_Y
' and NUD_DD keep the last best values.
Fin_calib:
        aire_rectangle.Dispose()
        fin_PGB_indexation()

        NUD_PCX_Min.Value = 0
        NUD_PCX_Max.Value = param_scan.Calibration_settings_Resolution_X
        NUD_PCY_Min.Value = 0
        NUD_PCY_Max.Value = param_scan.Calibration_settings_Resolution_Y
        ' The default DD window is 16..20 with step 0.5, and the PC windows cover the full
        ' calibration resolution with step 10.
        NUD_DD_Min.Value = 16
        NUD_DD_Max.Value = 20
        NUD_DD_Step.Value = 0.5
        NUD_PCX_step.Value = 10
        NUD_PCY_step.Value = 10

    End Sub

End Class
