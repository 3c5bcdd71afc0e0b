' Indexes one chosen Kikuchi pattern, picked by its number in the scan, to test the whole indexing
' chain, and can back-project detected Radon bands onto an image. test_indexation2 loads or builds
' the per-pixel calibration and reads the phase thresholds and crystal families. It then reads,
' filters, block-averages and rescales the pattern, runs radon, radon_filtre, findbands_Radon,
' construit_triplets_bandes and Vazy_Indexation once per phase, and keeps the best phase. Most
' data passes through form-level state: param_scan resolutions are shrunk and later restored, and
' Largeur, Hauteur, Le_PC_X, Le_PC_Y, Le_DD and the Hough arrays are shared with the called
' routines. Btn_Radon_Invclick reads Hough_trans_2D, Hough_trans_filtre_2D and
' les_bandes_detectees, so a Radon transform and band search must have run before it.
Imports System
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices.Marshal
Imports System.IO
Imports System.ComponentModel.BackgroundWorker
Imports System.Threading.Thread

Imports TensileTest.HDF5Dll
Imports Accord.Math.Distance
Imports System.Math
Imports Accord.Math.Evaluation
Imports LiveCharts.Wpf
Imports System.Drawing.Drawing2D
Imports LiveCharts
Imports PureHDF

Imports TensileTest.Public_Functions

Partial Public Class Indexation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaves the chosen pixel's phase and Euler angles in Les_resultats, draws them on the map and
    ''' reports the indexing time; every other pixel of the result arrays stays at zero.
    ''' </summary>
    Sub test_indexation2()

        la_calibration = New Indexation_Module.structure_calibration
        'si le fichier ".cali.torvatro" existe alors on le lit sinon on crée la structure standard
        Dim motif As String
        ' Drops the last 10 characters of the pattern file path and appends ".cali.torvatro". The path
        ' must be at least 10 characters long, or Substring throws.
        motif = datafilefull_KIKU.Substring(0, datafilefull_KIKU.Length - 10) + ".cali.torvatro"
        If File.Exists(motif) Then
            la_calibration = read_calibration(motif)
        Else
            ' With no calibration file, every map pixel gets the current dialog PC_X, PC_Y and DD,
            ' so the per-pixel lookups further down return the dialog values.
            With la_calibration
                .CurrentVersion = 20210200
                .lecodefichier = lo_EBSD.lecodefichier
                .Map_NbPixX = lo_EBSD.NbpixX
                .Map_NbPixY = lo_EBSD.NbpixY
                .PCX_avrg = NUD_PC_X.Value
                .PCY_avrg = NUD_PC_Y.Value
                .DD_avrg = NUD_DD.Value
                ReDim .PCX_pix(.Map_NbPixX - 1, .Map_NbPixY - 1)
                ReDim .PCY_pix(.Map_NbPixX - 1, .Map_NbPixY - 1)
                ReDim .DD_pix(.Map_NbPixX - 1, .Map_NbPixY - 1)
                For i = 0 To .Map_NbPixX - 1
                    For j = 0 To .Map_NbPixY - 1
                        .PCX_pix(i, j) = NUD_PC_X.Value
                        .PCY_pix(i, j) = NUD_PC_Y.Value
                        .DD_pix(i, j) = NUD_DD.Value
                    Next
                Next
            End With
        End If


        ' ReDim without Preserve discards earlier results. The arrays follow the EBSD map size,
        ' and only the chosen pixel is filled below.
        ReDim Les_resultats.phase(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.Phi1(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.Phi0(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.Phi2(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.BC(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.BS(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim Les_resultats.MAD(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        abort = False


        '=======================
        '   Initialisations    
        '=======================
        NUD_Nb_bande.Enabled = True
        CB_torvatro_kiku_file.Enabled = True

        ' This check comes after the calibration load and the result allocation, so both still
        ' happen when the method stops here.
        If NbPhases = 0 Then
            MsgBox("Please first load at least one phase")
            Exit Sub
        End If

        Label11.Visible = True
        Label6.Visible = True
        Label10.Visible = True
        lbl_indexation_rate.Visible = True
        Panel12.Visible = True
        lbl_mapsize.Visible = True

        Radon_Step_rho = nud_step_rho.Value
        Radon_Step_theta = nud_step_theta.Value

        'le dd est important pour calibrer l'indexation"
        param_scan.Acquisition_settings_DD = NUD_DD.Value
        param_scan.Acquisition_settings_PC_X = NUD_PC_X.Value
        param_scan.Acquisition_settings_PC_Y = NUD_PC_Y.Value


        Largeur = param_scan.Acquisition_settings_Resolution_X
        Hauteur = param_scan.Acquisition_settings_Resolution_Y
        Le_PC_X = NUD_PC_X.Value
        Le_PC_Y = NUD_PC_Y.Value
        Le_DD = NUD_DD.Value

        Nb_Bandes = NUD_Nb_bande.Value

        ' The maker is forced here and again before the pattern read, so only the SELBEVEL__
        ' branches run in this method.
        lo_EBSD.Constructeur_cliches = "SELBEVEL__"
        ' Taille_cliche_desire equals the calibration width, so the block size is Int(X / X) = 1
        ' for any nonzero width. For example, a width of 540 gives taille_elementaire 1, le_divi
        ' 540 and an unchanged height.
        Taille_cliche_desire = param_scan.Calibration_settings_Resolution_X
        Select Case lo_EBSD.Constructeur_cliches
            Case "SELBEVEL__"
                ' pas de binning : donc en chaque îlot : 5x5 pixels pour faire du 108x108
                Dim taille_elementaire As Integer
                taille_elementaire = Int(param_scan.Calibration_settings_Resolution_X / Taille_cliche_desire)
                Dim le_divi As Integer
                le_divi = Int(param_scan.Calibration_settings_Resolution_X / taille_elementaire)
                Dim calib_reso_X As Integer
                calib_reso_X = Int(param_scan.Calibration_settings_Resolution_Y / taille_elementaire)
                ' The full size is saved before param_scan is shrunk, so the family, triplet and
                ' Pre_Radon steps below run at the reduced size. The next Select restores it
                ' before the pattern is read.
                sav_calib_reso_X = param_scan.Calibration_settings_Resolution_X
                sav_calib_reso_Y = param_scan.Calibration_settings_Resolution_Y
                param_scan.Calibration_settings_Resolution_X = le_divi
                param_scan.Calibration_settings_Resolution_Y = calib_reso_X
                Largeur = param_scan.Calibration_settings_Resolution_X
                Hauteur = param_scan.Calibration_settings_Resolution_Y

            Case "BRUKER"

            Case "OXFORD"

            Case "EDAX__"

            Case "NTNU__"

        End Select

        'lecture des seuils d'indexations des phases
        For nb As Integer = 0 To NbPhases - 1
            ' Columns 2 and 3 of row nb go to phase nb, so the grid rows must be in the same order
            ' as les_phases, with at least NbPhases rows.
            les_phases(nb).seuil_dhkl = DGW_Indexation_Phases.Rows(nb).Cells(2).Value
            les_phases(nb).seuil_fact_struct = DGW_Indexation_Phases.Rows(nb).Cells(3).Value
        Next nb

        'lecture des familles cristallographiques
        read_famille()
        construit_triplets_plans()

        'si existe fichier radon binaire ne pas le re-calculer
        If File.Exists("radon.bin") = False Then
            '=============
            '   preRadon si radon.bin n'existe pas
            'si le fichier radon existe ne pas le regénérer (ça prend un temps fou)
            Pre_Radon()
        End If


        Select Case lo_EBSD.Constructeur_cliches
            Case "SELBEVEL__"
                param_scan.Calibration_settings_Resolution_X = sav_calib_reso_X
                param_scan.Calibration_settings_Resolution_Y = sav_calib_reso_Y

            Case "BRUKER"

            Case "OXFORD"

            Case "EDAX__"

            Case "NTNU__"

        End Select

        'kiku = pattern de Kikuchi
        'kiku_corr = pattern de Kikuchi corrigé
        'kiku_corr_sav = idem sauvegardé pour trace
        'hough = pattern de Hough
        'hough_filtre= pattern de Hough filtré

        '==========================================
        '    debut boucle indexation
        '==========================================

        debut_PGB_indexation("Indexation")

        Dim zeStopwatch As New Stopwatch
        zeStopwatch.Start()

        Dim x_off, y_off As Single
        x_off = param_scan.area_NbpixX / 2 * param_scan.area_step_size / 1000
        y_off = param_scan.area_NbpixY / 2 * param_scan.area_step_size / 1000
        Dim p, XXX, YYY, XX, YY As Integer
        p = 0
        lo_EBSD.Constructeur_cliches = "SELBEVEL__"
        Dim numero_fichier As Integer
        numero_fichier = Nud_Numero_Kiku.Value
        YY = Int(numero_fichier / param_scan.area_NbpixX)
        XX = numero_fichier Mod param_scan.area_NbpixX

        numero_fichier = YY * param_scan.area_NbpixX + XX

        ' For any number in range, XXX and YYY equal XX and YY, so results written at one pair and
        ' read at the other refer to the same pixel.
        YYY = Int((XX + YY * param_scan.area_NbpixX) / param_scan.area_NbpixX)
        XXX = (XX + YY * param_scan.area_NbpixX) Mod param_scan.area_NbpixX
        Dim lePC_X, lePC_Y, leDD As Single
        Dim fi1, fi, fi2 As Single
        Select Case lo_EBSD.Constructeur_cliches
            Case "SELBEVEL__"

                ' The calibration arrays are sized from lo_EBSD's map, but XX and YY come from
                ' area_NbpixX. The scan area must fit inside the map, or these reads throw
                ' IndexOutOfRangeException.
                lePC_X = la_calibration.PCX_pix(XX, YY)
                lePC_Y = la_calibration.PCY_pix(XX, YY)
                leDD = la_calibration.DD_pix(XX, YY)

                Dim kiku_travail As Double()
                Dim kiku_corr_sav_1D As Double()

                ReDim kiku_travail(Largeur * Hauteur - 1)
                ReDim kiku_corr_sav_1D(Largeur * Hauteur - 1)
                Dim kiku_1D As Single()
                ReDim kiku_1D(Largeur * Hauteur - 1)
                Dim kiku_corr_reduction_bande_sphère As Single()
                ReDim kiku_corr_reduction_bande_sphère(Largeur * Hauteur - 1)
                Dim affiche As Integer = 1
                Dim kiku_filtre As Single()
                ReDim kiku_filtre(Largeur * Hauteur - 1)


                read_options_background()
                kiku_1D = Pattern___Sng1D_from_BinaryFile(numero_fichier)

                ' With a loaded background image and the "Background Image" filter, the pattern is
                ' corrected against a copy of BdF_1D. Otherwise the DLL filter is used.
                If BkgdImage_IsLoaded = True And FilterName = "Background Image" Then
                    Dim BI_1D(Hauteur * Largeur - 1) As Single
                    For i = 0 To (Hauteur * Largeur - 1) Step 1
                        BI_1D(i) = BdF_1D(i)
                    Next
                    kiku_corr_reduction_bande_sphère = correction_BDF(kiku_1D, BI_1D)
                    For i = 0 To (Hauteur * Largeur - 1) Step 1
                        kiku_filtre(i) = kiku_corr_reduction_bande_sphère(i)
                    Next
                Else
                    ' The DLL receives the first elements of kiku_1D and kiku_filtre along with
                    ' the normalisation and filter options. kiku_filtre is then read as the
                    ' filtered pattern.
                    ShowKiku.SHOWPATTERN_SNG1D(Largeur, Hauteur, kiku_1D(0), 1, IsNormalised, NormThreshold, FilterCodeNb, DLL_Opt1, DLL_Opt2, DLL_Opt3, DLL_Opt4, kiku_filtre(0), affiche)
                End If

                ' Sizing the picture box from its Image requires that an image is already
                ' assigned; a Nothing image raises NullReferenceException here.
                PB_Pattern_Calib.Width = PB_Pattern_Calib.Image.Width
                PB_Pattern_Calib.Height = PB_Pattern_Calib.Image.Height


                ' The filtered Single pattern is copied into Double working arrays for the
                ' averaging and scaling steps that follow.
                For i = 0 To Largeur * Hauteur - 1
                    kiku_corr_sav_1D(i) = kiku_filtre(i)
                    kiku_travail(i) = kiku_filtre(i)
                Next
                ' Uses the same formula as the block size computed earlier. The calibration width
                ' has been restored by now, so debut_x is again 1.
                Dim debut_x As Integer = Int(param_scan.Calibration_settings_Resolution_X / Taille_cliche_desire)
                Dim le_divi As Integer
                le_divi = Int(param_scan.Calibration_settings_Resolution_X / debut_x)
                Dim calib_reso_X As Integer
                calib_reso_X = Int(param_scan.Calibration_settings_Resolution_Y / debut_x)

                Dim kiku_1D_corr(le_divi * calib_reso_X - 1) As Double

                Dim cpt_pix As Single
                cpt_pix = 0
                Dim index As Integer = -1
                ' Each debut_x by debut_x block is summed and divided by debut_x squared, filling
                ' kiku_1D_corr row by row. For example, with debut_x 2 and width 4, block i=2, j=0
                ' averages pixels 2, 3, 6 and 7.
                For j = 0 To param_scan.Calibration_settings_Resolution_Y - debut_x Step debut_x
                    For i = 0 To param_scan.Calibration_settings_Resolution_X - debut_x Step debut_x
                        index += 1
                        cpt_pix = 0
                        Dim index_rese As Integer = i + j * param_scan.Calibration_settings_Resolution_X
                        For ii = 0 To debut_x - 1 Step 1
                            For jj = 0 To debut_x - 1 Step 1
                                cpt_pix += kiku_travail(index_rese + jj + ii * param_scan.Calibration_settings_Resolution_X)
                            Next
                        Next
                        cpt_pix = cpt_pix / debut_x / debut_x
                        kiku_1D_corr(index) = cpt_pix
                    Next
                Next
                ' Full resolution is saved before switching to the reduced size. Radon, band
                ' search and indexing all run on the reduced Largeur/Hauteur. It is restored
                ' further down only when FILETYPE is "TORVATRO".
                sav_calib_reso_X = param_scan.Calibration_settings_Resolution_X
                sav_calib_reso_Y = param_scan.Calibration_settings_Resolution_Y

                ' ReDim without Preserve empties kiku_travail and resizes it to the reduced image;
                ' the next loop refills it from the averaged values.
                ReDim kiku_travail(le_divi * calib_reso_X - 1)
                param_scan.Calibration_settings_Resolution_X = le_divi
                param_scan.Calibration_settings_Resolution_Y = calib_reso_X
                Largeur = param_scan.Calibration_settings_Resolution_X
                Hauteur = param_scan.Calibration_settings_Resolution_Y

                For i = 0 To (param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1)
                    kiku_travail(i) = kiku_1D_corr(i)
                Next

                ' Min-max scaling to 0–255. With min 20 and max 220, a pixel of 120 becomes 127.5.
                ' A flat pattern gives 0/0, which yields NaN for every pixel in Double arithmetic.
                Dim Maxima, Minima As Double
                Maxima = Maxifromarray1Ddouble(kiku_travail)
                Minima = Minifromarray1Ddouble(kiku_travail)


                For i = 0 To (param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1)
                    kiku_travail(i) = ((kiku_travail(i) - Minima) / (Maxima - Minima)) * 255
                Next

                ' .NET arrays are reference types, so kiku_brut and kiku_corr_sav now point to the
                ' same array as kiku_travail; a change through one shows in all three.
                kiku_brut = kiku_travail

                kiku_corr_sav = kiku_travail  ' on force kiku_corr à la valeur de kiku_brut puisqu'on n'utilise pas la correction
                kiku_corr = seuillage_kiku(kiku_corr_sav)


            Case "BRUKER"

            Case "OXFORD"

            Case "EDAX__"

            Case "NTNU__"
                kiku_brut = Pattern___Dble1D_from_BinaryFile(numero_fichier)
                kiku_corr_sav = correction_fond(kiku_brut)

                'nécessaire pour que la méthode origine de déterminer les seuils soit le Auto canny
                kiku_corr = seuillage_kiku(kiku_corr_sav)

        End Select


        If cb_show_all_results.Checked Then
            trace_image_1D(kiku_corr_sav, Largeur, Hauteur, PB_kiku_corr, "V")
        End If

        ' abort was cleared at the start, and the Radon and indexing steps run only if it is still
        ' False. Otherwise fin_PGB_indexation and the control re-enabling below are skipped as
        ' well.
        If abort Then
        Else


            ' The Hough buffers are sized from NB_Theta and Nb_Rho as they stand at this point;
            ' radon and radon_filtre write into them.
            ReDim Hough_trans_2D(NB_Theta - 1, Nb_Rho - 1)
            ReDim Hough_trans_filtre_2D(NB_Theta - 1, Nb_Rho - 1)
            ReDim Hough_trans_filtre_1D(NB_Theta * Nb_Rho - 1)
            ReDim Hough_trans_1D(NB_Theta * Nb_Rho - 1)
            radon()
            If cb_show_all_results.Checked Then
                trace_image_1D(Hough_trans_1D, NB_Theta, Nb_Rho, PB_Hough, "H")
            End If
            radon_filtre()

            If cb_show_all_results.Checked Then
                trace_image_1D(Hough_trans_filtre_1D, NB_Theta, Nb_Rho, PB_Hough_Filtre, "H")
            End If


            Dim X_pix, Y_pix As Single
            X_pix = XX * param_scan.area_step_size / 1000
            Y_pix = YY * param_scan.area_step_size / 1000


            ' Replaces the dialog values stored at the start with this pixel's calibration. These
            ' globals then hold the pixel's values for the band search and indexing that follow.
            Le_PC_X = lePC_X
            Le_PC_Y = lePC_Y
            Le_DD = leDD
            findbands_Radon(NUD_Nb_bande.Value)
            If cb_show_all_results.Checked Then
                trace_bandes_trouvees(NUD_Nb_bande.Value, PB_kiku_corr)
            End If
            construit_triplets_bandes(NUD_Nb_bande.Value)


            Dim Phases(), Phis1(), Phis0(), Phis2(), bcs(), bss(), mads() As Single
            ReDim Phases(NbPhases - 1)
            ReDim Phis1(NbPhases - 1)
            ReDim Phis0(NbPhases - 1)
            ReDim Phis2(NbPhases - 1)
            ReDim bcs(NbPhases - 1)
            ReDim bss(NbPhases - 1)
            ReDim mads(NbPhases - 1)

            For Nb_Phases As Integer = 0 To NbPhases - 1 Step 1
                ' The angle tolerances are converted from degrees to radians. Each call writes
                ' into Les_resultats at this pixel, so each phase's result is copied out before
                ' the next phase overwrites it.
                Vazy_Indexation(Nb_Phases, NUD_Ang_Seuil.Value * Math.PI / 180, XX, YY, NUD_Seuil_Rho.Value, NUD_Seuil_Theta.Value * Math.PI / 180, NUD_Nb_Bande_Lim.Value)
                Phases(Nb_Phases) = Les_resultats.phase(XXX, YYY)
                Phis1(Nb_Phases) = Les_resultats.Phi1(XXX, YYY)
                Phis0(Nb_Phases) = Les_resultats.Phi0(XXX, YYY)
                Phis2(Nb_Phases) = Les_resultats.Phi2(XXX, YYY)
                bcs(Nb_Phases) = Les_resultats.BC(XXX, YYY)
                bss(Nb_Phases) = Les_resultats.BS(XXX, YYY)
                mads(Nb_Phases) = Les_resultats.MAD(XXX, YYY)
            Next
            ' Keeps the phase with the largest BS/MAD among those with a nonzero phase. The <=
            ' means a tie goes to the later phase. For example, 40/0.5 = 80 loses to 30/0.3 = 100.
            ' If no phase qualifies, Les_resultats keeps the last phase's output and fi1, fi and
            ' fi2 stay 0.
            Dim rapport As Single
            rapport = -1000
            For Nb_Phases As Integer = 0 To NbPhases - 1 Step 1
                If (rapport <= bss(Nb_Phases) / mads(Nb_Phases)) And (Phases(Nb_Phases) > 0) Then
                    rapport = bss(Nb_Phases) / mads(Nb_Phases)
                    Les_resultats.phase(XXX, YYY) = Phases(Nb_Phases)
                    Les_resultats.Phi1(XXX, YYY) = Phis1(Nb_Phases)
                    Les_resultats.Phi0(XXX, YYY) = Phis0(Nb_Phases)
                    Les_resultats.Phi2(XXX, YYY) = Phis2(Nb_Phases)
                    Les_resultats.BC(XXX, YYY) = bcs(Nb_Phases)
                    Les_resultats.BS(XXX, YYY) = bss(Nb_Phases)
                    Les_resultats.MAD(XXX, YYY) = mads(Nb_Phases)
                    fi1 = Phis1(Nb_Phases)
                    fi = Phis0(Nb_Phases)
                    fi2 = Phis2(Nb_Phases)


                    Dim Mat1, Mat2, Mat3 As Single(,)
                    ReDim Mat1(2, 2)
                    ReDim Mat2(2, 2)
                    ReDim Mat3(2, 2)
                    Dim ux, uy, uz, l_angle, norme, cosinus, sinusive As Single
                    ' The axis (1,0,0) has unit length, so the normalisation leaves it unchanged.
                    ' The 20° angle always passes the tolerance test, so each chosen orientation
                    ' is rotated 20° about that axis.
                    ux = 1
                    uy = 0
                    uz = 0
                    l_angle = 20
                    norme = Sqrt(ux * ux + uy * uy + uz * uz)
                    ux = ux / norme
                    uy = uy / norme
                    uz = uz / norme

                    ' Now, process angle tolerance.
                    If (Math.Abs(l_angle) > 0.000001) Then
                        l_angle = l_angle * Math.PI / 180.0

                        Mat1 = ROTW(ux, uy, uz, l_angle)

                        Mat2 = EULER(Les_resultats.Phi1(XXX, YYY), Les_resultats.Phi0(XXX, YYY), Les_resultats.Phi2(XXX, YYY))
                        ' Mat3(i,j) sums Mat1(i,k)·Mat2(j,k), which is Mat1 times the transpose of
                        ' Mat2. Mat2 is rebuilt each time from the phase's unrotated angles, so
                        ' the rotation is applied only once.
                        For l_ideltaIdice = 0 To 2 Step 1
                            For l_jdeltaIdice = 0 To 2 Step 1
                                Mat3(l_ideltaIdice, l_jdeltaIdice) = 0

                                For l_kdeltaIdice = 0 To 2 Step 1
                                    'nouvelle matrice ( versus matrice initiale Mat3(l_ideltaIdice, l_jdeltaIdice) )
                                    ' avec ajout du produit( + ) de l'initiale par celle resultant de la rotation
                                    Mat3(l_ideltaIdice, l_jdeltaIdice) = Mat3(l_ideltaIdice, l_jdeltaIdice) + Mat1(l_ideltaIdice, l_kdeltaIdice) * Mat2(l_jdeltaIdice, l_kdeltaIdice)
                                Next
                            Next
                        Next
                        Dim Eulerss As TripletEuler
                        ' The product is converted back to Euler angles and overwrites this
                        ' pixel's stored angles; fi1, fi and fi2 keep the unrotated values.
                        Eulerss = MatToEul(Mat3)
                        Les_resultats.Phi1(XXX, YYY) = Eulerss.fi1
                        Les_resultats.Phi0(XXX, YYY) = Eulerss.fi
                        Les_resultats.Phi2(XXX, YYY) = Eulerss.fi2
                    End If

                End If

            Next

            ' Phase numbers are 1-based here (0 means not indexed), so the phase index passed is
            ' phase - 1. The overlay uses the unrotated fi1, fi and fi2, and CreateGraphics
            ' drawing is lost when the box repaints.
            If cb_show_all_results.Checked = True AndAlso Les_resultats.phase(XX, YY) > 0 Then
                Using g_kiku As Graphics = PB_kiku_corr.CreateGraphics
                    Trace_Kikuchi_graphics(g_kiku, Les_resultats.phase(XX, YY) - 1, fi1, fi, fi2, PB_kiku_corr)
                End Using
            End If

            ' The map is drawn with the rotated angles now stored in Les_resultats.
            Trace_Carto(XXX, YYY, Les_resultats.phase(XX, YY), Les_resultats.Phi1(XX, YY), Les_resultats.Phi0(XX, YY), Les_resultats.Phi2(XX, YY), Les_resultats)

            If Les_resultats.phase(XX, YY) = 0 Then p += 1
            ' p is 0 or 1 here, so the rate for this one pattern is 100% or 0%.
            ' The rate counts the single pattern indexed, whatever its number.
            lbl_indexation_rate.Text = "Indexation Rate: " + Math.Round((1 - p) * 100, 2).ToString + "%"


            Select Case FILETYPE
                Case "TORVATRO"
                    param_scan.Calibration_settings_Resolution_X = sav_calib_reso_X
                    param_scan.Calibration_settings_Resolution_Y = sav_calib_reso_Y
                Case "NORDIF"

            End Select
            zeStopwatch.Stop()
            ' Reports elapsed seconds and their inverse, that is patterns per second; 0.25 s shows
            ' as 4.
            Label_temps.Text = zeStopwatch.Elapsed.TotalSeconds & " secondes - " & Math.Round(1 / zeStopwatch.Elapsed.TotalSeconds, 2).ToString

            '==========================================
            '    fin boucle indexation
            '==========================================
            fin_PGB_indexation()
            NUD_Nb_bande.Enabled = True
            CB_torvatro_kiku_file.Enabled = True
        End If
    End Sub


    Private Sub Test_calibration(ByVal PC_XX_min As Single, ByVal PC_XX_max As Single, ByVal PC_YY_min As Single, ByVal PC_YY_max As Single, ByVal DD_DD_min As Single, ByVal DD_DD_max As Single)

    End Sub

    Public Sub Btn_Radon_Invclick()
        ' pour faire une transformée de radon inverse
        Dim position As Long

        ' The table named Hough_sin receives cosines and Hough_cos receives sines, so a pixel's
        ' projected distance is rx·cosθ + ry·sinθ.
        Dim Hough_sin, Hough_cos As Double()

        ReDim Hough_sin(NB_Theta - 1)
        ReDim Hough_cos(NB_Theta - 1)


        ' Overwrites the shared Largeur and Hauteur with the full acquisition size, which sets the
        ' size of the back-projected image.
        Largeur = param_scan.Acquisition_settings_Resolution_X
        Hauteur = param_scan.Acquisition_settings_Resolution_Y
        Dim H_1D(Largeur * Hauteur - 1) As Double
        Dim ty, i As Integer

        Dim theta As Double
        For ty = 0 To NB_Theta - 1
            theta = ty * Radon_Step_theta * Math.PI / 180
            Hough_sin(ty) = Math.Cos(theta)
            Hough_cos(ty) = Math.Sin(theta)
        Next

        Dim xx0 As Integer
        ' Integer assignment rounds Nb_Rho / 2 + 1. For example, Nb_Rho 200 gives 101, the rho
        ' index of a line through the image centre.
        xx0 = Nb_Rho / 2 + 1

        Dim Max_Hough, Min_Hough As Double, Intensite_Radon_bande As Double()
        Max_Hough = Public_Functions.MaxifromarrayDouble(Hough_trans_2D)
        Min_Hough = Public_Functions.MinifromarrayDouble(Hough_trans_2D)
        ReDim Intensite_Radon_bande(Nb_Rho * NB_Theta - 1)

        Dim compteur As Integer = -1

        ' Tests every (theta, rho) cell against every pixel, so the cost is NB_Theta × Nb_Rho ×
        ' width × height. For example, 180 × 200 × 100 × 100 gives 360 million tests.
        For ty = 0 To NB_Theta - 1
            For tx = 0 To Nb_Rho - 1
                compteur += 1
                For y = 0 To Hauteur - 1
                    Dim ry As Integer
                    ry = y - Hauteur / 2
                    For x = 0 To Largeur - 1

                        Dim rx As Integer
                        rx = x - Largeur / 2

                        position = x + y * Largeur

                        ' A pixel lies on a cell's line when its projected distance plus xx0 is
                        ' within half a rho step of tx. Only cells whose filtered value is below
                        ' -900 add their unfiltered Radon value to the pixel.
                        If Math.Abs(rx * Hough_sin(ty) + ry * Hough_cos(ty) + xx0 - tx) < 0.5 AndAlso Hough_trans_filtre_2D(ty, tx) < -900 Then
                            Intensite_Radon_bande(compteur) =
                        Hough_trans_2D(ty, tx)
                            H_1D(position) = H_1D(position) + Hough_trans_2D(ty, tx)
                        End If
                    Next
                Next
            Next
        Next

        ' rept transfo radon inverse 
        For ty = 0 To Nb_Bandes - 1
            ' Each detected band adds its Radon value to the pixels on its line. Nb_Bandes must not
            ' exceed the number of detected bands.
            Dim num_theta, num_rho As Integer
            num_theta = les_bandes_detectees(ty).Ind_theta
            num_rho = les_bandes_detectees(ty).Ind_rho
            For y = 0 To Hauteur - 1
                Dim ry As Integer
                ry = y - Hauteur / 2
                For x = 0 To Largeur - 1

                    Dim rx As Integer
                    rx = x - Largeur / 2

                    position = x + y * Largeur
                    If Math.Abs(rx * Hough_sin(num_theta) + ry * Hough_cos(num_theta) + xx0 - num_rho) < 0.5 Then
                        H_1D(position) = H_1D(position) + Hough_trans_2D(num_theta, num_rho)
                    End If
                Next
            Next
        Next

        ' Shows the summed back-projection in PB_kiku_corr with the same drawing call used for the
        ' corrected pattern.
        trace_image_1D(H_1D, Largeur, Hauteur, PB_kiku_corr, "V")
    End Sub
End Class
