' Runs the full indexation chain on one diffraction pattern, chosen by number, and shows the
' result. Detector and Radon settings are copied from the form controls into shared fields, and
' plane families and plane triplets are built. The pattern is then loaded, background-corrected or
' filtered, reduced by block averaging and rescaled to 0..255. Next come the Radon transform, its
' filtering, the band search, band triplets and an indexation per phase. The solution at the
' pattern's map position is drawn if requested, and the elapsed time is shown.
Imports System.Windows.Forms.DataVisualization.Charting
Imports TORVATRO.Indexation
Imports TORVATRO.Declaration_indexation
Imports TORVATRO.Fn
Partial Public Class Indexation
    Inherits System.Windows.Forms.Form

    Public Sub test_indexation()
        Dim jjj, i_x, i_y As Integer
        Dim temps As System.Diagnostics.Stopwatch
        Dim No_pat As Integer
        Radon_Step_rho = nud_step_rho.Value
        Radon_Step_theta = nud_step_theta.Value

        param_scan.Acquisition_settings_DD = NUD_DD.Value
        param_scan.Acquisition_settings_PC_X = NUD_PC_X.Value
        param_scan.Acquisition_settings_PC_Y = NUD_PC_Y.Value
        ' Largeur and Hauteur start at the acquisition resolution and size the full-size buffers
        ' below; they are replaced by the reduced size later in this sub.
        Largeur = CInt(param_scan.Acquisition_settings_Resolution_X)
        Hauteur = CInt(param_scan.Acquisition_settings_Resolution_Y)
        Le_PC_X = NUD_PC_X.Value
        Le_PC_Y = NUD_PC_Y.Value
        Le_DD = NUD_DD.Value
        Nb_Bandes = NUD_Nb_bande.Value
        ''lit les seuil HKL et struct factor dans DGW
        For i = 0 To NbPhases - 1
            ' Columns 2 and 3 of grid row i hold the d-spacing and structure-factor thresholds of
            ' phase i, so the grid needs at least NbPhases rows.
            les_phases(i).seuil_dhkl = DGW_Indexation_Phases.Rows(i).Cells(2).Value
            les_phases(i).seuil_fact_struct = DGW_Indexation_Phases.Rows(i).Cells(3).Value
        Next
        ' Families, plane triplets and Pre_Radon run before the stopwatch starts, so their cost is
        ' left out of the time shown at the end.
        Generation_Familles_newHEXA(3, False) '' idem sub chargement inventaire libre
        construit_triplets_plans()
        Pre_Radon()
        temps = New Stopwatch
        temps.Start()

        No_pat = Nud_Numero_Kiku.Value
        Dim PosYimage, PosXimage As Integer
        ' Patterns are numbered row by row over area_NbpixX columns: with 512 columns, pattern
        ' 1030 gives Int(2.01) = 2 for Y and 1030 Mod 512 = 6 for X.
        PosYimage = Int(No_pat / param_scan.area_NbpixX)
        PosXimage = No_pat Mod param_scan.area_NbpixX
        Dim kiku_solide(Largeur * Hauteur - 1) As Double
        Dim kiku_filtree_solide(Largeur * Hauteur - 1) As Double
        Dim kiku_brut_Single(Largeur * Hauteur - 1) As Single
        Dim WData2D_kiku_corr_Single(Largeur * Hauteur - 1) As Single

        Dim couche As Integer = 1
        Dim kiku_seuil_solide(Largeur * Hauteur - 1) As Single
        read_options_background()
        kiku_brut_Single = Pattern___Sng1D_from_BinaryFile(No_pat)
        Dim Re_dimmed_BDF() As Single

        ' With a loaded background image, BdF_1D is converted to Single and applied through
        ' correction_BDF. Otherwise the raw pattern and the filter options go to
        ' SHOWPATTERN_SNG1D, which writes kiku_seuil_solide; the first elements of both arrays are
        ' passed as the buffer starts.
        If BkgdImage_IsLoaded = True And FilterName = "Background Image" Then
            ReDim Re_dimmed_BDF(Hauteur * Largeur - 1)

            For jjj = 0 To (Hauteur * Largeur) - 1
                Re_dimmed_BDF(jjj) = CSng(BdF_1D(jjj))
            Next

            WData2D_kiku_corr_Single = correction_BDF(kiku_brut_Single, Re_dimmed_BDF)
            For jjj = 0 To (Hauteur * Largeur) - 1
                kiku_seuil_solide(jjj) = CSng(WData2D_kiku_corr_Single(jjj))
            Next
        Else
            ShowKiku.SHOWPATTERN_SNG1D(Largeur, Hauteur, kiku_brut_Single(0), 1, IsNormalised, NormThreshold, FilterCodeNb, DLL_Opt1, DLL_Opt2, DLL_Opt3, DLL_Opt4, kiku_seuil_solide(0), couche)
        End If

        PB_Pattern_Calib.Width = PB_Pattern_Calib.Image.Width
        PB_Pattern_Calib.Height = PB_Pattern_Calib.Image.Height
        ' Copies the Single result into Double buffers; kiku_solide is the input of the reduction
        ' below.
        For jjj = 0 To (Largeur * Hauteur - 1)
            kiku_filtree_solide(jjj) = kiku_seuil_solide(jjj)
            kiku_solide(jjj) = kiku_seuil_solide(jjj)
        Next

        ''on doit sous echantilloner le kiku car le nb de pixel total est trop grand : 962462*962462*8 => 7.4To
        '' 1e etape determiner le coeff de reduction
        '' Calibration_settings_Resolution_X doit etre entier et doit rester un multiple de area_NbpixX (puissance de 2)
        Dim Coef_sous_echants_calib, nb_pixel_kiku_small_calib_X, nb_pixel_kiku_small_calib_Y As Integer

        ' Coef_sous_echants_calib must be at least 1. It is held at 1 when Taille_cliche_desire is
        ' larger than Calibration_settings_Resolution_X, since the divisions and loop steps below
        ' need it nonzero. For example, 640 / 120 gives Int(5.33) = 5.
        Coef_sous_echants_calib = Math.Max(1, Int(param_scan.Calibration_settings_Resolution_X / Taille_cliche_desire))
        ''1/k du cliche original 
        nb_pixel_kiku_small_calib_X = Int(param_scan.Calibration_settings_Resolution_X / Coef_sous_echants_calib)
        nb_pixel_kiku_small_calib_Y = Int(param_scan.Calibration_settings_Resolution_Y / Coef_sous_echants_calib)

        Dim kiku_brut_calib_small(nb_pixel_kiku_small_calib_X * nb_pixel_kiku_small_calib_Y - 1) As Double
        Dim moyenne As Single
        moyenne = 0
        Dim ll As Integer = -1
        Dim i_start As Integer
        ' Each output pixel is the mean of a Coef by Coef block, written in row order through ll.
        ' For example, 640 by 480 with a coefficient of 5 gives 96 rows of 128 pixels. The
        ' indexing uses the calibration width as the row stride of kiku_solide, which was sized
        ' from the acquisition resolution.
        For i = 0 To param_scan.Calibration_settings_Resolution_Y - Coef_sous_echants_calib Step Coef_sous_echants_calib
            For j = 0 To param_scan.Calibration_settings_Resolution_X - Coef_sous_echants_calib Step Coef_sous_echants_calib
                ll += 1
                moyenne = 0
                i_start = CInt(j + i * param_scan.Calibration_settings_Resolution_X)
                For i_y = 0 To Coef_sous_echants_calib - 1
                    For i_x = 0 To Coef_sous_echants_calib - 1
                        moyenne = moyenne + kiku_solide(i_start + i_x + i_y * param_scan.Calibration_settings_Resolution_X)
                    Next
                Next
                moyenne = moyenne / Coef_sous_echants_calib / Coef_sous_echants_calib
                kiku_brut_calib_small(ll) = moyenne
            Next
        Next
        ' The original calibration size is saved before param_scan, Largeur and Hauteur are
        ' overwritten with the reduced size used by the Radon steps.
        sav_calib_reso_X = param_scan.Calibration_settings_Resolution_X
        sav_calib_reso_Y = param_scan.Calibration_settings_Resolution_Y
        ' ReDim without Preserve discards the full-size data, and the loop refills the array from
        ' the reduced copy.
        ReDim kiku_solide(nb_pixel_kiku_small_calib_X * nb_pixel_kiku_small_calib_Y - 1)
        param_scan.Calibration_settings_Resolution_X = nb_pixel_kiku_small_calib_X
        param_scan.Calibration_settings_Resolution_Y = nb_pixel_kiku_small_calib_Y

        Largeur = CInt(param_scan.Calibration_settings_Resolution_X)
        Hauteur = CInt(param_scan.Calibration_settings_Resolution_Y)

        For ii = 0 To (param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1)
            kiku_solide(ii) = kiku_brut_calib_small(ii)
        Next
        Dim Maxi As Double
        Dim Mini As Double
        Maxi = Maxifromarray1Ddouble(kiku_solide)
        Mini = Minifromarray1Ddouble(kiku_solide)
        For ii = 0 To (param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1)
            ' Rescales to 0..255. A uniform image gives Maxi = Mini, and every value is set to 0
            ' instead of 0/0.
            If Maxi > Mini Then
                kiku_solide(ii) = (kiku_solide(ii) - Mini) / (Maxi - Mini) * (2 ^ 8 - 1)
            Else
                kiku_solide(ii) = 0
            End If
        Next
        ' kiku_brut and kiku_corr_sav refer to the same array as kiku_solide; only seuillage_kiku
        ' returns the array stored in kiku_corr.
        kiku_brut = kiku_solide
        kiku_corr_sav = kiku_solide
        kiku_corr = seuillage_kiku(kiku_corr_sav)

        radon()
        If cb_show_all_results.Checked = True Then
            trace_image_1D(Hough_trans_1D, NB_Theta, Nb_Rho, PB_Hough, "H")
        End If
        radon_filtre()
        If cb_show_all_results.Checked = True Then
            trace_image_1D(Hough_trans_filtre_1D, NB_Theta, Nb_Rho, PB_Hough_Filtre, "H")
        End If

        ' The requested band count is passed to the band search, the band plot and the band
        ' triplets.
        findbands_Radon(NUD_Nb_bande.Value)

        If cb_show_all_results.Checked = True Then
            trace_bandes_trouvees(NUD_Nb_bande.Value, PB_kiku_corr)
        End If
        construit_triplets_bandes(NUD_Nb_bande.Value)

        For i = 0 To NbPhases - 1

            ' Angular thresholds are entered in degrees and passed in radians, so 2 degrees
            ' becomes about 0.0349. Each phase is indexed at the same map position.
            Vazy_Indexation(i, NUD_Ang_Seuil.Value * Math.PI / 180.0, PosXimage, PosYimage, NUD_Seuil_Rho.Value, NUD_Seuil_Theta.Value * Math.PI / 180.0, NUD_Nb_Bande_Lim.Value)

        Next

        If cb_show_all_results.Checked = True Then
            ' A phase value above 0 counts as an indexed point, and that value minus one is passed
            ' as the zero-based phase index for drawing the simulated pattern.
            If Les_resultats.phase(PosXimage, PosYimage) > 0 Then
                Using g_kiku As Graphics = PB_kiku_corr.CreateGraphics()
                    Trace_Kikuchi_graphics(g_kiku, Les_resultats.phase(PosXimage, PosYimage) - 1, Les_resultats.Phi1(PosXimage, PosYimage), Les_resultats.Phi0(PosXimage, PosYimage), Les_resultats.Phi2(PosXimage, PosYimage), PB_kiku_corr)
                End Using
            End If
        End If
        Label_temps.Text = temps.Elapsed.TotalSeconds & " secondes - " & Math.Round((500 / temps.Elapsed.TotalSeconds), 2).ToString
        temps.Stop()
        ' The label is written again after Stop with the final elapsed seconds and with 500
        ' divided by those seconds.
        Label_temps.Text = temps.Elapsed.TotalSeconds & " secondes - " & Math.Round((500 / temps.Elapsed.TotalSeconds), 2).ToString
        fin_PGB_indexation()
        FileClose(0)


    End Sub

End Class
