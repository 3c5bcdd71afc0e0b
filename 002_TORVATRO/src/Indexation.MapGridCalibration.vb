' Calibrates detector geometry (pattern centre PCX, PCY and distance DD) at each point of a
' regular grid over the scanned area and writes one result row per point to calibrationX.txt. For
' each point it loads the pattern and a background, flat-fields and bins the pattern, then runs
' the Radon band search once. It then scores an indexation at every PCX, PCY and DD on a search
' grid and keeps the DD whose tied best-score cells are most numerous, with their mean PCX and
' PCY. Twenty refinement passes then narrow or freeze each range around that estimate. Form
' controls and shared fields carry the search ranges between steps, so the saved start values are
' written back before every point.
Imports System.IO
Imports System.Math


Imports Accord.Video.FFMPEG
Imports Accord.Math
Imports Accord.MachineLearning
Imports Microsoft.VisualBasic.Logging
Imports Accord.Controls.ComplexChart

Imports Accord.Math.Optimization.Losses
Imports System.Net.Mail
Imports WpfControlLibrary3D
Imports System.Drawing.Imaging
Imports TORVATRO.Public_Functions

Imports Microsoft.VisualBasic.Devices
Imports Microsoft.VisualBasic.CompilerServices

Partial Public Class Indexation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the UI thread and redraws through CreateGraphics. Application.DoEvents inside the
    ''' loops keeps labels, the chart and the abort flag live during the long search.
    ''' </summary>
    Private Sub calibration_3()
        Dim rect As Rectangle
        Dim BdF_ref As Double()
        Dim kiku_corr As Double()
        lbl_totalprog.Visible = True


        ' Map step in scan pixels along X; the map grid runs from NUD_Xmap_min to NUD_Xmap_max in
        ' these steps.
        Dim pas_mapX As Integer = NUD_Xmap_stp.Value
        Dim pas_mapY As Integer = NUD_Ymap_stp.Value
        Dim g As Graphics = PB_calibration_map.CreateGraphics
        ' Integer division gives the number of map columns, e.g. min 1, max 100, step 10 gives 99
        ' \ 10 + 1 = 10 columns with the last at 91.
        Dim nb_pas_X_map As Integer = (NUD_Xmap_max.Value - NUD_Xmap_min.Value) \ pas_mapX + 1
        Dim nb_pas_Y_map As Integer = (NUD_Ymap_max.Value - NUD_Ymap_min.Value) \ pas_mapY + 1
        Dim numero_kiku_scan As Integer
        ' Opened before the loops and closed in the Finally after L30. L30 is reached both at the
        ' normal end and on abort.
        Dim cliche_brut As StreamWriter = New StreamWriter(mypath + "\calibrationX.txt")
        Try
        ' Per-point results indexed by map column and row; filled when a refinement pass finds its
        ' best DD and written out at the end of that point.
        Dim PCX(nb_pas_X_map - 1, nb_pas_Y_map - 1), PCY(nb_pas_X_map - 1, nb_pas_Y_map - 1), DD(nb_pas_X_map - 1, nb_pas_Y_map - 1) As Single

        ' Starting resolution and search ranges, kept because the per-point work overwrites the
        ' calibration resolution and the PCX, PCY and DD controls; they are written back at the
        ' top of every map point.
        Dim temp_resoX As Integer = param_scan.Calibration_settings_Resolution_X
        Dim temp_resoY As Integer = param_scan.Calibration_settings_Resolution_Y
        Dim temp_pcx_min As Single = NUD_PCX_Min.Value
        Dim temp_pcx_max As Single = NUD_PCX_Max.Value
        Dim temp_pcx_step As Single = NUD_PCX_step.Value
        Dim temp_pcy_min As Single = NUD_PCY_Min.Value
        Dim temp_pcy_max As Single = NUD_PCY_Max.Value
        Dim temp_pcy_step As Single = NUD_PCY_step.Value
        Dim temp_dd_min As Single = NUD_DD_Min.Value
        Dim temp_dd_max As Single = NUD_DD_Max.Value
        Dim temp_dd_step As Single = NUD_DD_Step.Value

        ' Repaints the map image so markers from a previous run are wiped before the grid overlay
        ' is drawn.
        PB_calibration_map.Refresh()
        ' Scale from scan pixels to picture pixels, e.g. a 400 px image over a 200-pixel-wide scan
        ' gives 2.
        Dim fact_zoom As Single = PB_calibration_map.Image.Width / param_scan.area_NbpixX
        rect.Width = Microsoft.VisualBasic.Int(pas_mapX * fact_zoom)
        rect.Height = Microsoft.VisualBasic.Int(pas_mapY * fact_zoom)
        For i = 0 To nb_pas_X_map - 1
            ' Centre = (index * step + min - 1) * zoom, shifted by half the marker so the disc is
            ' centred on the point.
            rect.X = i * pas_mapX * fact_zoom + (NUD_Xmap_min.Value - 1) * fact_zoom - rect.Width / 2
            For j = 0 To nb_pas_Y_map - 1
                rect.Y = j * pas_mapY * fact_zoom + (NUD_Ymap_min.Value - 1) * fact_zoom - rect.Height / 2
                ' Half-transparent blue disc (alpha 128) marks each planned point, with a cross
                ' through its centre drawn next.
                Using pinceau As New SolidBrush(Color.FromArgb(128, 33, 144, 255))
                    g.FillPie(pinceau, rect, 0.0, 360.0)
                End Using
                g.DrawLine(Pens.DodgerBlue, New Point(rect.X + rect.Width / 2, rect.Y), New Point(rect.X + rect.Width / 2, rect.Y + rect.Height))
                g.DrawLine(Pens.DodgerBlue, New Point(rect.X, rect.Y + rect.Height / 2), New Point(rect.X + rect.Width, rect.Y + rect.Height / 2))
            Next
        Next

        ' Running count of points done, shown as the progress text against the total grid size.
        Dim ij As Integer = 0
        cliche_brut.WriteLine("X" & "  " & "Y" & "  " & "PCX" & "  " & "PCY" & "  " & "DD")
        For xi = 0 To nb_pas_X_map - 1
            For yj = 0 To nb_pas_Y_map - 1
                ij = ij + 1
                rect.X = xi * pas_mapX * fact_zoom + (NUD_Xmap_min.Value - 1) * fact_zoom - rect.Width / 2
                rect.Y = yj * pas_mapY * fact_zoom + (NUD_Ymap_min.Value - 1) * fact_zoom - rect.Height / 2
                ' Solid fill over the planned marker shows which map point is being calibrated
                ' now.
                g.FillPie(Brushes.GreenYellow, rect, 0.0, 360.0)
                ' Row-major pattern index in the scan, with the 1-based map minimum turned into a
                ' 0-based offset, e.g. width 100, mins 1, steps 10, xi 2, yj 3 gives 30 * 100 + 20
                ' = 3020.
                numero_kiku_scan = (yj * pas_mapY + NUD_Ymap_min.Value - 1) * param_scan.area_NbpixX + (xi * pas_mapX + NUD_Xmap_min.Value - 1)


                lbl_totalprog.Text = "Progress: " & ij.ToString & " / " & (nb_pas_X_map * nb_pas_Y_map).ToString

                ' Restore the full calibration resolution and the user's search ranges, undoing
                ' what the previous point left in them after binning and refinement.
                param_scan.Calibration_settings_Resolution_X = temp_resoX
                param_scan.Calibration_settings_Resolution_Y = temp_resoY
                NUD_PCX_Min.Value = temp_pcx_min
                NUD_PCX_Max.Value = temp_pcx_max
                NUD_PCX_step.Value = temp_pcx_step
                NUD_PCY_Min.Value = temp_pcy_min
                NUD_PCY_Max.Value = temp_pcy_max
                NUD_PCY_step.Value = temp_pcy_step
                NUD_DD_Min.Value = temp_dd_min
                NUD_DD_Max.Value = temp_dd_max
                NUD_DD_Step.Value = temp_dd_step



                debut_PGB_indexation("Calibration will start")

                Select Case FILETYPE
                    Case "TORVATRO"
                        ' TORVATRO data: the pattern comes from the scan at the map point and the
                        ' background is copied from BdF_1D over the full calibration resolution.
                        kiku_corr = get_value_kiku1D_Double(numero_kiku_scan)
                        ReDim BdF_ref(param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1)
                        For tt = 0 To param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1
                            BdF_ref(tt) = BdF_1D(tt)
                        Next
                    Case "NORDIF"
                        ' NORDIF data: the pattern file is chosen by Nud_Num_Pattern_Calib
                        ' (1-based) and the background is read from a fixed bitmap in DirName.
                        Dim bmp As Bitmap = CType(Image.FromFile(param_scan.Calibration_patterns_File_Name(Nud_Num_Pattern_Calib.Value - 1)), Bitmap)
                        kiku_corr = get_data_from_bmp(bmp)
                        bmp.Dispose()
                        bmp = CType(Image.FromFile(DirName + "\Background calibration pattern.bmp"), Bitmap)
                        BdF_ref = get_data_from_bmp(bmp)
                        bmp.Dispose()
                End Select

                ' Sum pattern and background pixels to get their means over the full resolution.
                Dim meankiku As Double = 0
                Dim meanfond As Double = 0
                For tt = 0 To param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1
                    meankiku = meankiku + kiku_corr(tt)
                    meanfond = meanfond + BdF_ref(tt)
                Next
                meankiku = meankiku / param_scan.Calibration_settings_Resolution_X / param_scan.Calibration_settings_Resolution_Y

                meanfond = meanfond / param_scan.Calibration_settings_Resolution_X / param_scan.Calibration_settings_Resolution_Y
                For tt = 0 To param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1
                    ' Equals pattern/meankiku minus background/meanfond, so both are
                    ' mean-normalised before subtraction, e.g. 120/100 - 50/40 = 1.2 - 1.25 =
                    ' -0.05.
                    kiku_corr(tt) = (kiku_corr(tt) * meanfond - BdF_ref(tt) * meankiku) / meankiku / meanfond
                Next

                Dim Nb_pat_ZR_X As Integer
                Dim Nb_pat_ZR_Y As Integer
                Dim Nb_pat_ZR_H As Integer
                Dim somme As Single
                Dim indice As Integer
                ' Nb_pat_ZR_X is the square block size for binning; Nb_pat_ZR_Y and Nb_pat_ZR_H
                ' are the binned width and height, e.g. width 480 with Taille_cliche_desire 120
                ' gives block 4 and width 120.
                Nb_pat_ZR_X = Microsoft.VisualBasic.Int(param_scan.Calibration_settings_Resolution_X / Taille_cliche_desire)
                Nb_pat_ZR_Y = Microsoft.VisualBasic.Int(param_scan.Calibration_settings_Resolution_X / Nb_pat_ZR_X)
                Nb_pat_ZR_H = Microsoft.VisualBasic.Int(param_scan.Calibration_settings_Resolution_Y / Nb_pat_ZR_X)
                ' Binned pattern, one mean value per block, filled row by row in the same order as
                ' the original.
                Dim kiku_corr_redlin(Nb_pat_ZR_Y * Nb_pat_ZR_H - 1) As Double
                Dim compteur = -1
                ' The loop bounds stop before a partial block, so a 350-pixel height with block 4
                ' gives rows 0 to 344, which is 87 rows and matches Int(350 / 4).
                For j = 0 To param_scan.Calibration_settings_Resolution_Y - Nb_pat_ZR_X Step Nb_pat_ZR_X
                    For i = 0 To param_scan.Calibration_settings_Resolution_X - Nb_pat_ZR_X Step Nb_pat_ZR_X
                        compteur = compteur + 1
                        somme = 0
                        indice = i + j * param_scan.Calibration_settings_Resolution_X
                        For k = 0 To Nb_pat_ZR_X - 1
                            For l = 0 To Nb_pat_ZR_X - 1
                                ' Sums the block whose top-left pixel is indice, stepping one full
                                ' original row for each k.
                                somme = somme + kiku_corr(indice + l + k * param_scan.Calibration_settings_Resolution_X)
                            Next
                        Next
                        somme = somme / Nb_pat_ZR_X / Nb_pat_ZR_X
                        kiku_corr_redlin(compteur) = somme
                    Next
                Next

                ' Full resolution kept in shared fields before the calibration resolution is
                ' replaced by the binned size below.
                sav_calib_reso_X = param_scan.Calibration_settings_Resolution_X
                sav_calib_reso_Y = param_scan.Calibration_settings_Resolution_Y

                ReDim kiku_corr(Nb_pat_ZR_Y * Nb_pat_ZR_H - 1)

                ' From here the calibration resolution, Largeur, Hauteur and the PC ranges all
                ' refer to the binned pattern, so every PC value found is in binned pixels until
                ' scaled back.
                param_scan.Calibration_settings_Resolution_X = Nb_pat_ZR_Y
                param_scan.Calibration_settings_Resolution_Y = Nb_pat_ZR_H
                Largeur = param_scan.Calibration_settings_Resolution_X
                Hauteur = param_scan.Calibration_settings_Resolution_Y
                NUD_PCX_Min.Value = 0
                NUD_PCX_Max.Value = param_scan.Calibration_settings_Resolution_X
                NUD_PCY_Min.Value = 0
                NUD_PCY_Max.Value = param_scan.Calibration_settings_Resolution_Y


                ' Current PC and DD taken from the controls, so the band search below runs with
                ' that geometry.
                Le_PC_X = NUD_PC_X.Value
                Le_PC_Y = NUD_PC_Y.Value
                Le_DD = NUD_DD.Value
                For t = 0 To param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1
                    kiku_corr(t) = kiku_corr_redlin(t)
                Next

                Dim val_max As Double = Maxifromarray1Ddouble(kiku_corr)
                Dim val_min As Double = Minifromarray1Ddouble(kiku_corr)


                For t = 0 To param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1
                    ' Stretch the binned values to 0..255, e.g. min -0.2, max 0.3 and value 0.05
                    ' give 0.25 / 0.5 * 255 = 127.5.
                    kiku_corr(t) = (kiku_corr(t) - val_min) / (val_max - val_min) * 255
                Next
                ' kiku_brut and kiku_corr_sav refer to the same array as kiku_corr; only the
                ' thresholded result from seuillage_kiku goes into
                ' Declaration_indexation.kiku_corr.
                kiku_brut = kiku_corr
                kiku_corr_sav = kiku_corr
                Declaration_indexation.kiku_corr = seuillage_kiku(kiku_corr_sav)
                trace_image_1D(kiku_corr_sav, Largeur, Hauteur, PB_Pattern_Calib, "V")
                Radon_Step_rho = nud_step_rho.Value
                Radon_Step_theta = nud_step_theta.Value
                Nb_Bandes = NUD_Nb_bande.Value
                ' Per-phase thresholds come from grid columns 2 and 3 for the first NbPhases rows.
                For k = 0 To NbPhases - 1
                    les_phases(k).seuil_dhkl = DGW_Indexation_Phases.Rows(k).Cells(2).Value
                    les_phases(k).seuil_fact_struct = DGW_Indexation_Phases.Rows(k).Cells(3).Value
                Next

                ' Plane families, plane triplets and the Radon setup are built only on the first
                ' map point and reused for all later points.
                If xi = 0 And yj = 0 Then
                    Generation_Familles_newHEXA(3, False)
                    construit_triplets_plans()
                    Pre_Radon()

                End If

                Dim el As Stopwatch = New Stopwatch()
                el.Start()

                Dim Num_Kiku_scan As Integer = Nud_Numero_Kiku.Value
                Dim Positiony As Integer = Microsoft.VisualBasic.Int(Num_Kiku_scan / param_scan.area_NbpixX)
                Dim Positionx As Integer = Num_Kiku_scan Mod param_scan.area_NbpixX
                ' These take no arguments, so they work from the shared pattern, sizes and Radon
                ' settings set above; the bands found are then reused for every PCX, PCY and DD
                ' tried below.
                radon()

                radon_filtre()
                findbands_Radon(NUD_Nb_bande.Value)
                If (cb_show_all_results.Checked = True) Then
                    trace_bandes_trouvees(NUD_Nb_bande.Value, PB_Pattern_Calib)
                End If

                ' Grid counts from the controls, e.g. PCX 0 to 120 in steps of 10 gives 13 values;
                ' they size the score array.
                Dim nb_cal_PCX As Integer = (NUD_PCX_Max.Value - NUD_PCX_Min.Value) / NUD_PCX_step.Value + 1
                Dim nb_cal_DD As Integer = (NUD_DD_Max.Value - NUD_DD_Min.Value) / NUD_DD_Step.Value + 1
                Dim nb_cal_PCY As Integer = (NUD_PCY_Max.Value - NUD_PCY_Min.Value) / NUD_PCY_step.Value + 1

                ' Scores by phase, then DD index, PCX index and PCY index; posi_pcx, posi_pcy and
                ' posi_ang below count DD, PCX and PCY steps in that order.
                Dim resu_pre_calib(NbPhases - 1, nb_cal_DD - 1, nb_cal_PCX - 1, nb_cal_PCY - 1) As Single


                Dim posi_dd As Integer = -1
                Dim posi_pcx As Integer = -1
                Dim posi_pcy As Integer = -1
                Dim posi_ang As Integer = -1
                Dim g1 As Graphics

                g1 = PB_Pattern_Calib.CreateGraphics
                debut_PGB_indexation("Calibration")
                Dim dd_min_tempo As Single = NUD_DD_Min.Value
                Dim dd_max_tempo As Single = NUD_DD_Max.Value
                Dim dd_step_tempo As Single = NUD_DD_Step.Value
                Dim pcX_min_tempo As Single = NUD_PCX_Min.Value
                Dim pcX_max_tempo As Single = NUD_PCX_Max.Value
                Dim pcX_step_tempo As Single = NUD_PCX_step.Value
                Dim pcY_min_tempo As Single = NUD_PCY_Min.Value
                Dim pcY_max_tempo As Single = NUD_PCY_Max.Value
                Dim pcY_step_tempo As Single = NUD_PCY_step.Value


                ' Recomputed from the Single copies; these copies are what the loops and
                ' refinement change.
                nb_cal_DD = (dd_max_tempo - dd_min_tempo) / dd_step_tempo + 1
                nb_cal_PCX = (pcX_max_tempo - pcX_min_tempo) / pcX_step_tempo + 1
                nb_cal_PCY = (pcY_max_tempo - pcY_min_tempo) / pcY_step_tempo + 1

                Dim Le_resu_pre_calib(NbPhases - 1) As vecteur


                Panel_res_calib.Visible = True


                ' -5 marks every phase result as not yet found.
                For n = 0 To NbPhases - 1
                    Le_resu_pre_calib(n).X = -5
                    Le_resu_pre_calib(n).Y = -5
                    Le_resu_pre_calib(n).Z = -5
                Next

                Dim Zphase As Integer = 0
                Dim nb As Integer = NbPhases
                Dim coord_ang_pre(,) As vecteur
                Dim compteur_pre(,) As Integer
                Dim la_pre_calibration() As vecteur


                ' With several phases, every phase is scored on the whole grid so the phase with
                ' the most tied best cells can be chosen before refinement.
                If NbPhases > 1 Then 'Scan des phases

                    posi_dd = -1
                    For phas = 0 To nb - 1

                        posi_dd += 1
                        g1.Dispose()
                        g1 = PB_Pattern_Calib.CreateGraphics
                        posi_pcx = -1
                        For proj_dd = dd_min_tempo To dd_max_tempo Step dd_step_tempo

                            posi_pcx = posi_pcx + 1

                            PB_Pattern_Calib.Refresh()


                            ' Progress advances once per DD value out of nb_cal_DD.
                            active_PGB_indexation(posi_pcx, nb_cal_DD)

                            If (cb_show_all_results.Checked = True) Then trace_image_1D(kiku_corr_sav, Largeur, Hauteur, PB_Pattern_Calib, "V")

                            posi_pcy = -1
                            For proj_pcx = pcX_min_tempo To pcX_max_tempo Step pcX_step_tempo
                                posi_pcy = posi_pcy + 1
                                posi_ang = -1
                                For proj_pcy = pcY_min_tempo To pcY_max_tempo Step pcY_step_tempo
                                    posi_ang = posi_ang + 1
                                    Le_PC_X = proj_pcx
                                    Le_PC_Y = proj_pcy
                                    Le_DD = proj_dd
                                    ' Rebuild band triplets for the PC and DD just set in the
                                    ' shared fields, then index them; les_resultats.BS(0, 0) is
                                    ' the score kept for this cell.
                                    construit_triplets_bandes(NUD_Nb_bande.Value)
                                    Vazy_Indexation(phas, NUD_Ang_Seuil.Value * Math.PI / 180.0, 0, 0, NUD_Seuil_Rho.Value, NUD_Seuil_Theta.Value * Math.PI / 180.0, NUD_Nb_Bande_Lim.Value)
                                    Dim couleur As System.Drawing.Color = jetcolorbar(3, 10, les_resultats.BS(0, 0))

                                    ' Draws a translucent cell coloured by score at the PC
                                    ' position on the pattern; skipped once a range is frozen with
                                    ' step 1000.
                                    If pcX_step_tempo < 1000 And pcY_step_tempo < 1000 Then
                                        Dim texture_map As RectangleF
                                        ' Binned-pattern coordinates scaled to the picture box,
                                        ' e.g. PCX 30 with Largeur 120 on a 480 px box gives x =
                                        ' 120.
                                        texture_map.X = proj_pcx * PB_Pattern_Calib.Width / Largeur
                                        texture_map.Y = proj_pcy * PB_Pattern_Calib.Height / Hauteur
                                        texture_map.Width = pcX_step_tempo * PB_Pattern_Calib.Width / Largeur
                                        texture_map.Height = pcY_step_tempo * PB_Pattern_Calib.Height / Hauteur
                                        Using pinceau As New SolidBrush(Color.FromArgb(96, couleur.R, couleur.G, couleur.B))
                                            g1.FillRectangle(pinceau, texture_map)
                                        End Using
                                    End If


                                    Label_pcX.Text = "PC. X = " & proj_pcx.ToString
                                    Label_pcY.Text = "PC. Y = " & proj_pcy.ToString
                                    Label_DD.Text = "DD = " & proj_dd.ToString
                                    System.Windows.Forms.Application.DoEvents()
                                    resu_pre_calib(phas, posi_pcx, posi_pcy, posi_ang) = les_resultats.BS(0, 0)
                                    ' Leaves every loop at once; the Finally still closes the
                                    ' output file and the map graphics.
                                    If abort Then GoTo L30
                                Next
                            Next
                        Next
                    Next
                    ' One maximum over all phases, so only cells matching the global best score
                    ' count below.
                    Dim val_max_pre_calib = Maxifromarray4Dsingle(resu_pre_calib)

                    ReDim coord_ang_pre(NbPhases - 1, nb_cal_DD - 1)
                    ReDim compteur_pre(NbPhases - 1, nb_cal_DD - 1)
                    ReDim la_pre_calibration(NbPhases - 1)

                    posi_dd = -1
                    Dim val_phase_max As Integer = -1000
                    Dim posx As Integer
                    For dak = 0 To nb - 1
                        posi_dd = posi_dd + 1
                        posi_pcx = -1

                        For proj_dd = dd_min_tempo To dd_max_tempo Step dd_step_tempo
                            posi_pcx = posi_pcx + 1
                            posi_pcy = -1
                            For proj_pcx = pcX_min_tempo To pcX_max_tempo Step pcX_step_tempo
                                posi_pcy = posi_pcy + 1

                                posi_ang = -1
                                For proj_pcy = pcY_min_tempo To pcY_max_tempo Step pcY_step_tempo
                                    posi_ang = posi_ang + 1

                                    ' Exact equality counts every cell tied with the maximum; all
                                    ' other cells are set to zero.
                                    If resu_pre_calib(dak, posi_pcx, posi_pcy, posi_ang) = val_max_pre_calib Then
                                        compteur_pre(dak, posi_pcx) += 1
                                        coord_ang_pre(dak, posi_pcx).X += proj_pcx
                                        coord_ang_pre(dak, posi_pcx).Y += proj_pcy
                                    Else
                                        resu_pre_calib(dak, posi_pcx, posi_pcy, posi_ang) = 0
                                    End If
                                    If abort Then GoTo L30
                                Next
                            Next
                            ' Turns the sums into the mean PCX and PCY of the tied cells for this
                            ' phase and DD; 0 when there were none.
                            If compteur_pre(dak, posi_pcx) > 0 Then
                                coord_ang_pre(dak, posi_pcx).X /= compteur_pre(dak, posi_pcx)
                                coord_ang_pre(dak, posi_pcx).Y /= compteur_pre(dak, posi_pcx)
                            Else
                                coord_ang_pre(dak, posi_pcx).X = 0
                                coord_ang_pre(dak, posi_pcx).Y = 0
                            End If


                            ' val_phase_max is shared across phases, so Zphase ends as the phase
                            ' and DD with the most tied cells; the strict test keeps the first one
                            ' found on ties.
                            If compteur_pre(dak, posi_pcx) > val_phase_max Then
                                val_phase_max = compteur_pre(dak, posi_pcx)
                                la_pre_calibration(dak).Z = proj_dd
                                posx = posi_pcx
                                Zphase = dak
                                la_pre_calibration(dak).X = coord_ang_pre(dak, posx).X
                                la_pre_calibration(dak).Y = coord_ang_pre(dak, posx).Y

                                Label_DD.Text = "DD = " & la_pre_calibration(dak).Z.ToString
                                Label_pcX.Text = "PC. X = " & la_pre_calibration(dak).X.ToString & " (" & (la_pre_calibration(dak).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X).ToString & ")"
                                Label_pcY.Text = "PC. Y = " & la_pre_calibration(dak).Y.ToString & " (" & (la_pre_calibration(dak).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y).ToString & ")"

                                ' PC values scaled from binned to acquisition pixels, e.g. 30 *
                                ' 480 / 120 = 120.
                                NUD_PC_X.Value = la_pre_calibration(dak).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X
                                NUD_PC_Y.Value = la_pre_calibration(dak).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y
                                NUD_DD.Value = la_pre_calibration(dak).Z

                            End If
                        Next
                        Le_resu_pre_calib(dak) = la_pre_calibration(dak)
                    Next
                    fin_PGB_indexation()

                End If

                posi_dd = Zphase
                ' Reset to -5 so that, unless a best value falls within 0.1 of -5, the first
                ' refinement pass narrows each range instead of freezing it.
                For n = 0 To NbPhases - 1
                    Le_resu_pre_calib(n).X = -5
                    Le_resu_pre_calib(n).Y = -5
                    Le_resu_pre_calib(n).Z = -5
                Next


                debut_PGB_indexation("Calibration")

                ' Twenty passes over the chosen phase only, each scoring the current grid and then
                ' narrowing or freezing each range.
                For gng = 1 To 20

                    g1.Dispose()
                    g1 = PB_Pattern_Calib.CreateGraphics
                    ' Clears the last pass's scores so old cells cannot tie with the new maximum.
                    Array.Clear(resu_pre_calib, 0, resu_pre_calib.Length)
                    posi_pcx = -1

                    For proj_dd = dd_min_tempo To dd_max_tempo Step dd_step_tempo
                        posi_pcx = posi_pcx + 1

                        PB_Pattern_Calib.Refresh()


                        active_PGB_indexation(posi_pcx, nb_cal_DD)

                        If (cb_show_all_results.Checked = True) Then trace_image_1D(kiku_corr_sav, Largeur, Hauteur, PB_Pattern_Calib, "V")

                        posi_pcy = -1
                        For proj_pcx = pcX_min_tempo To pcX_max_tempo Step pcX_step_tempo
                            posi_pcy = posi_pcy + 1
                            posi_ang = -1
                            For proj_pcy = pcY_min_tempo To pcY_max_tempo Step pcY_step_tempo
                                posi_ang = posi_ang + 1

                                Le_PC_X = proj_pcx
                                Le_PC_Y = proj_pcy
                                Le_DD = proj_dd
                                construit_triplets_bandes(NUD_Nb_bande.Value)
                                Vazy_Indexation(Zphase, NUD_Ang_Seuil.Value * Math.PI / 180.0, 0, 0, NUD_Seuil_Rho.Value, NUD_Seuil_Theta.Value * Math.PI / 180.0, NUD_Nb_Bande_Lim.Value)

                                ' Colour scale runs from 0 to the band count.
                                Dim couleur As System.Drawing.Color = jetcolorbar(0, NUD_Nb_bande.Value, les_resultats.BS(0, 0))


                                If pcX_step_tempo < 1000 And pcY_step_tempo < 1000 Then
                                    Dim texture_map As RectangleF
                                    texture_map.X = proj_pcx * PB_Pattern_Calib.Width / Largeur
                                    texture_map.Y = proj_pcy * PB_Pattern_Calib.Height / Hauteur
                                    texture_map.Width = pcX_step_tempo * PB_Pattern_Calib.Width / Largeur
                                    texture_map.Height = pcY_step_tempo * PB_Pattern_Calib.Height / Hauteur
                                    Using pinceau As New SolidBrush(Color.FromArgb(96, couleur.R, couleur.G, couleur.B))
                                        g1.FillRectangle(pinceau, texture_map)
                                    End Using
                                End If

                                ' Checked before the score is stored, so an aborted cell is never
                                ' recorded.
                                If abort Then GoTo L30
                                Label_pcX.Text = "PC. X = " & Math.Round(proj_pcx, 2).ToString
                                Label_pcY.Text = "PC. Y = " & Math.Round(proj_pcy, 2).ToString
                                Label_DD.Text = "DD = " & Math.Round(proj_dd, 2).ToString
                                System.Windows.Forms.Application.DoEvents()
                                resu_pre_calib(Zphase, posi_pcx, posi_pcy, posi_ang) = les_resultats.BS(0, 0)
                            Next
                        Next
                    Next
                    ' The chart is rebuilt each pass: series 0 is mean PCX, series 1 mean PCY and
                    ' series 2 the tied-cell count, each plotted against DD.
                    Chart1.Series.Clear

                    Chart1.Series.Add(0)
                    Chart1.Series.Add(1)
                    Chart1.Series.Add(2)

                    ' PRECALIBRATION DÉBUT

                    Dim val_max_pre_calib = Maxifromarray4Dsingle(resu_pre_calib)

                    ReDim coord_ang_pre(NbPhases - 1, nb_cal_DD - 1)
                    ReDim compteur_pre(NbPhases - 1, nb_cal_DD - 1)
                    ReDim la_pre_calibration(NbPhases - 1)

                    Dim val_phase_max As Integer = -1000
                    Dim posx As Integer
                    posi_pcx = -1

                    For proj_dd = dd_min_tempo To dd_max_tempo Step dd_step_tempo

                        posi_pcx += 1
                        posi_pcy = -1

                        For proj_pcx = pcX_min_tempo To pcX_max_tempo Step pcX_step_tempo
                            posi_pcy = posi_pcy + 1

                            posi_ang = -1
                            For proj_pcy = pcY_min_tempo To pcY_max_tempo Step pcY_step_tempo
                                posi_ang = posi_ang + 1


                                ' Same selection as the multi-phase branch, limited to Zphase.
                                If resu_pre_calib(Zphase, posi_pcx, posi_pcy, posi_ang) = val_max_pre_calib Then
                                    compteur_pre(Zphase, posi_pcx) += 1
                                    coord_ang_pre(Zphase, posi_pcx).X += proj_pcx
                                    coord_ang_pre(Zphase, posi_pcx).Y += proj_pcy
                                Else
                                    resu_pre_calib(Zphase, posi_pcx, posi_pcy, posi_ang) = 0
                                End If
                                If abort Then GoTo L30
                            Next
                        Next
                        If compteur_pre(Zphase, posi_pcx) > 0 Then
                            coord_ang_pre(Zphase, posi_pcx).X /= compteur_pre(Zphase, posi_pcx)
                            coord_ang_pre(Zphase, posi_pcx).Y /= compteur_pre(Zphase, posi_pcx)
                        Else
                            coord_ang_pre(Zphase, posi_pcx).X = 0
                            coord_ang_pre(Zphase, posi_pcx).Y = 0
                        End If


                        ' The DD with the most cells tied at the best score wins; its mean PCX and
                        ' PCY become this pass's estimate and are stored for the map point.
                        If compteur_pre(Zphase, posi_pcx) > val_phase_max Then
                            val_phase_max = compteur_pre(Zphase, posi_pcx)
                            la_pre_calibration(Zphase).Z = proj_dd

                            posx = posi_pcx
                            la_pre_calibration(Zphase).X = coord_ang_pre(Zphase, posx).X
                            la_pre_calibration(Zphase).Y = coord_ang_pre(Zphase, posx).Y


                            Label_DD.Text = "DD = " & Math.Round(la_pre_calibration(Zphase).Z, 2).ToString
                            Label_pcX.Text = "PC. X = " & Math.Round(la_pre_calibration(Zphase).X, 2).ToString
                            Label_pcY.Text = "PC. Y = " & Math.Round(la_pre_calibration(Zphase).Y, 2).ToString

                            NUD_PC_X.Value = la_pre_calibration(Zphase).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X
                            NUD_PC_Y.Value = la_pre_calibration(Zphase).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y
                            NUD_DD.Value = la_pre_calibration(Zphase).Z
                            ' Map results are kept in acquisition pixels for PC and as found for
                            ' DD.
                            PCX(xi, yj) = la_pre_calibration(Zphase).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X
                            PCY(xi, yj) = la_pre_calibration(Zphase).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y
                            DD(xi, yj) = la_pre_calibration(Zphase).Z

                            lbl_dd_sol.Text = "DD = " & Math.Round(la_pre_calibration(Zphase).Z, 2).ToString
                            lbl_pcx_sol.Text = "PC. X = " & Math.Round(la_pre_calibration(Zphase).X * param_scan.Acquisition_settings_Resolution_X / param_scan.Calibration_settings_Resolution_X, 2).ToString
                            lbl_pcy_sol.Text = "PC. Y = " & Math.Round(la_pre_calibration(Zphase).Y * param_scan.Acquisition_settings_Resolution_Y / param_scan.Calibration_settings_Resolution_Y, 2).ToString


                        End If
                        ' DD values with no tied cell add no chart point.
                        If compteur_pre(Zphase, posi_pcx) > 0 Then
                            Chart1.Series(0).Points.AddXY(proj_dd, coord_ang_pre(Zphase, posi_pcx).X)
                            Chart1.Series(1).Points.AddXY(proj_dd, coord_ang_pre(Zphase, posi_pcx).Y)
                            Chart1.Series(2).Points.AddXY(proj_dd, compteur_pre(Zphase, posi_pcx))
                        End If

                    Next
                    ' If DD moved more than 0.1 since the last pass, the range is halved around
                    ' the new value and the step halved, so the count stays the same, e.g. 16 to
                    ' 20 step 0.5 with best 18.2 gives 17.2 to 19.2 step 0.25, both 9 values.
                    ' Otherwise min = max and step 1000 leave one value.
                    If CDbl(Abs(Le_resu_pre_calib(Zphase).Z - la_pre_calibration(Zphase).Z)) > 0.1 Then
                        ' Computed before dd_max_tempo changes, so both bounds use the old width.
                        Dim dd_min_new As Single = la_pre_calibration(Zphase).Z - (dd_max_tempo - dd_min_tempo) / 4
                        dd_max_tempo = la_pre_calibration(Zphase).Z + (dd_max_tempo - dd_min_tempo) / 4
                        dd_min_tempo = dd_min_new
                        dd_step_tempo /= 2
                    Else
                        dd_max_tempo = la_pre_calibration(Zphase).Z
                        dd_min_tempo = la_pre_calibration(Zphase).Z
                        dd_step_tempo = 1000
                    End If

                    ' Same narrow-or-freeze rule for PCX.
                    If CDbl(Abs(Le_resu_pre_calib(Zphase).X - la_pre_calibration(Zphase).X)) > 0.1 Then
                        Dim pcX_min_new As Single = la_pre_calibration(Zphase).X - (pcX_max_tempo - pcX_min_tempo) / 4
                        pcX_max_tempo = la_pre_calibration(Zphase).X + (pcX_max_tempo - pcX_min_tempo) / 4
                        pcX_min_tempo = pcX_min_new
                        pcX_step_tempo /= 2
                    Else
                        pcX_max_tempo = la_pre_calibration(Zphase).X
                        pcX_min_tempo = la_pre_calibration(Zphase).X
                        pcX_step_tempo = 1000
                    End If
                    ' Same narrow-or-freeze rule for PCY.
                    If CDbl(Abs(Le_resu_pre_calib(Zphase).Y - la_pre_calibration(Zphase).Y)) > 0.1 Then
                        Dim pcY_min_new As Single = la_pre_calibration(Zphase).Y - (pcY_max_tempo - pcY_min_tempo) / 4
                        pcY_max_tempo = la_pre_calibration(Zphase).Y + (pcY_max_tempo - pcY_min_tempo) / 4
                        pcY_min_tempo = pcY_min_new

                        pcY_step_tempo /= 2
                    Else
                        pcY_max_tempo = la_pre_calibration(Zphase).Y
                        pcY_min_tempo = la_pre_calibration(Zphase).Y

                        pcY_step_tempo = 1000
                    End If

                    ' This pass's estimate becomes the reference for the 0.1 tests in the next
                    ' pass.
                    Le_resu_pre_calib(Zphase) = la_pre_calibration(Zphase)
                    ' Shows the new ranges in the controls; the next pass reads its bounds from
                    ' the Single copies.
                    NUD_DD_Min.Value = dd_min_tempo
                    NUD_DD_Max.Value = dd_max_tempo
                    NUD_DD_Step.Value = dd_step_tempo
                    NUD_PCX_Min.Value = pcX_min_tempo
                    NUD_PCX_Max.Value = pcX_max_tempo
                    NUD_PCX_step.Value = pcX_step_tempo
                    NUD_PCY_Min.Value = pcY_min_tempo
                    NUD_PCY_Max.Value = pcY_max_tempo
                    NUD_PCY_step.Value = pcY_step_tempo

                    ' A frozen range gives 0 / 1000 + 1 = 1 value; nb_cal_DD also scales the
                    ' progress bar.
                    nb_cal_DD = (dd_max_tempo - dd_min_tempo) / dd_step_tempo + 1
                    nb_cal_PCX = (pcX_max_tempo - pcX_min_tempo) / pcX_step_tempo + 1
                    nb_cal_PCY = (pcY_max_tempo - pcY_min_tempo) / pcY_step_tempo + 1
                    ' The count uses the secondary axis because its scale differs from the PC
                    ' coordinates.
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
                    Chart1.Series(0).LabelForeColor = System.Drawing.Color.OrangeRed
                    Chart1.Series(1).LabelForeColor = System.Drawing.Color.GreenYellow
                    Chart1.Series(2).LabelForeColor = System.Drawing.Color.DodgerBlue
                    Chart1.Series(0).Color = System.Drawing.Color.OrangeRed
                    Chart1.Series(1).Color = System.Drawing.Color.GreenYellow
                    Chart1.Series(2).Color = System.Drawing.Color.DodgerBlue
                    Chart1.Series(0).MarkerColor = System.Drawing.Color.OrangeRed
                    Chart1.Series(1).MarkerColor = System.Drawing.Color.GreenYellow
                    Chart1.Series(2).MarkerColor = System.Drawing.Color.DodgerBlue

                    ' Lets the chart and labels repaint between passes.
                    System.Windows.Forms.Application.DoEvents()
                Next

                Dim kount As Integer = 15
                ' Final PC estimate converted to picture-box pixels for the crosshair.
                Dim aaa As Integer = la_pre_calibration(Zphase).X * PB_Pattern_Calib.Width / Largeur
                Dim bbb As Integer = la_pre_calibration(Zphase).Y * PB_Pattern_Calib.Height / Hauteur
                ' Thick arms reach from 15 px to 5 px from the centre, leaving a gap; the thin
                ' lines drawn next span the full 15 px.
                g1.DrawLine(New Pen(Brushes.GreenYellow, 3), New Point(aaa, bbb - kount), New Point(aaa, bbb - kount / 3))
                g1.DrawLine(New Pen(Brushes.GreenYellow, 3), New Point(aaa, bbb + kount / 3), New Point(aaa, bbb + kount))
                g1.DrawLine(New Pen(Brushes.GreenYellow, 3), New Point(aaa - kount, bbb), New Point(aaa - kount / 3, bbb))
                g1.DrawLine(New Pen(Brushes.GreenYellow, 3), New Point(aaa + kount / 3, bbb), New Point(aaa + kount, bbb))
                g1.DrawLine(New Pen(Brushes.GreenYellow, 1), New Point(aaa, bbb - kount), New Point(aaa, bbb + kount))
                g1.DrawLine(New Pen(Brushes.GreenYellow, 1), New Point(aaa - kount, bbb), New Point(aaa + kount, bbb))
                g1.Dispose()


                Label_temps.Text = el.Elapsed.TotalSeconds & " secondes - " & Math.Round(500 / el.Elapsed.TotalSeconds, 2).ToString
                el.Stop()

                Label_temps.Text = el.Elapsed.TotalSeconds & " secondes - " & Math.Round(500 / el.Elapsed.TotalSeconds, 2).ToString
                fin_PGB_indexation()

                ' Fixed defaults placed in the controls after each point; the next point
                ' overwrites them with the saved start values.
                NUD_PCX_Min.Value = 0
                NUD_PCX_Max.Value = param_scan.Calibration_settings_Resolution_X
                NUD_PCY_Min.Value = 0
                NUD_PCY_Max.Value = param_scan.Calibration_settings_Resolution_Y
                NUD_DD_Min.Value = 16
                NUD_DD_Max.Value = 20
                NUD_DD_Step.Value = 0.5

                NUD_PCX_step.Value = 10
                NUD_PCY_step.Value = 10
                ' Writes the scan offset from the map minimum, then PCX and PCY in acquisition
                ' pixels and DD, separated by spaces under the header written before the loops.
                cliche_brut.WriteLine(xi * pas_mapX & " " & yj * pas_mapY & " " & PCX(xi, yj).ToString & " " & PCY(xi, yj).ToString & " " & DD(xi, yj).ToString)
            Next
        Next
' The Finally below closes the writer on every exit path.
L30:
        Finally
            ' Closes the result file and releases the map graphics whether the loops finished,
            ' were aborted or threw.
            cliche_brut.Close()
            g.Dispose()
        End Try
    End Sub


End Class
