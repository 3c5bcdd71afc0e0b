' Runs map indexation from a button click. It first loads a per-pixel pattern-centre calibration,
' or builds a uniform one from the spin boxes. It then walks the chosen X/Y window of the map. For
' each pixel it reads the pattern, corrects or filters it, averages it into blocks, stretches it
' to 0–255 and thresholds it. It then runs the Radon transform and band search, indexes the pixel
' against every loaded phase and keeps the phase with the best BS/MAD ratio. The steps share
' form-level state: param_scan resolutions, Largeur/Hauteur, Le_PC_X/Y/DD and Les_resultats. The
' calibration resolution is shrunk for the pattern work and must be put back afterwards. The
' results are then written to a ".ebsd.torvatro" file.
Imports Accord.Video
Imports Accord.Video.FFMPEG
Imports HDF5DotNet
Imports NationalInstruments
Imports System.IO
Imports System.Net.Mail
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class Indexation
    Inherits System.Windows.Forms.Form


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        ' The local values hold the pattern centre and detector distance of the current pixel,
        ' read from the calibration. E1–E3 keep the Euler angles of the last accepted phase as
        ' indexed, before the repositioning rotation below, and are used for the Kikuchi overlay.
        Dim PCX_local, PCY_local, DD_local As Single
        Dim E1, E2, E3 As Single

        ' A fresh calibration is made on each click, so values from an earlier run never carry
        ' over.
        la_calibration = New structure_calibration
        Dim calibration_file_name_one As String
        ' The calibration file name is the pattern file name with its last 10 characters
        ' replaced by ".cali.torvatro".
        calibration_file_name_one = datafilefull_KIKU.Substring(0, datafilefull_KIKU.Length - 10) + ".cali.torvatro"

        ' Without a calibration file every pixel gets the same pattern centre and distance, taken
        ' from the spin boxes, so per-pixel reads later behave exactly like the global settings.
        If File.Exists(calibration_file_name_one) Then
            la_calibration = read_calibration(calibration_file_name_one)
        Else

            With la_calibration
                .CurrentVersion = 20210200
                .lecodefichier = lo_EBSD.lecodefichier
                .Map_NbPixX = lo_EBSD.NbpixX
                .Map_NbPixY = lo_EBSD.NbpixY
                .PCX_avrg = NUD_PC_X.Value
                .PCY_avrg = NUD_PC_Y.Value
                .DD_avrg = NUD_DD.Value
                ' The arrays are indexed (x, y) over the whole map. The loop below reads them with
                ' the window coordinates, so the X/Y window must lie inside the map size.
                ReDim .PCX_pix(.Map_NbPixX - 1, .Map_NbPixY - 1)
                ReDim .PCY_pix(.Map_NbPixX - 1, .Map_NbPixY - 1)
                ReDim .DD_pix(.Map_NbPixX - 1, .Map_NbPixY - 1)
                For ipi = 0 To .Map_NbPixX - 1
                    For ipj = 0 To .Map_NbPixY - 1
                        .PCX_pix(ipi, ipj) = NUD_PC_X.Value
                        .PCY_pix(ipi, ipj) = NUD_PC_Y.Value
                        .DD_pix(ipi, ipj) = NUD_DD.Value
                    Next
                Next
            End With
        End If


        ' ReDim without Preserve drops the previous map and zeroes every cell, so a phase value of
        ' 0 means the pixel is not indexed.
        ReDim les_resultats.phase(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim les_resultats.Phi1(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim les_resultats.Phi0(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim les_resultats.Phi2(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim les_resultats.BC(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim les_resultats.BS(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim les_resultats.MAD(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        ' The two controls stay disabled while indexing runs. They are enabled again on each exit
        ' path: no phase loaded, abort, or normal end.
        abort = False
        NUD_Nb_bande.Enabled = False
        CB_torvatro_kiku_file.Enabled = False


        ' This check comes after the result arrays are reallocated, so leaving here still clears
        ' any earlier results.
        If NbPhases = 0 Then
            MsgBox("Please first load at least one phase")
            NUD_Nb_bande.Enabled = True
            CB_torvatro_kiku_file.Enabled = True
            Exit Sub
        End If

        Label11.Visible = True
        Label6.Visible = True
        Label10.Visible = True
        lbl_indexation_rate.Visible = True
        Panel12.Visible = True
        lbl_mapsize.Visible = True


        ' The Radon steps go into shared variables that Pre_Radon and radon read later.
        Radon_Step_rho = nud_step_rho.Value
        Radon_Step_theta = nud_step_theta.Value
        param_scan.Acquisition_settings_DD = NUD_DD.Value
        param_scan.Acquisition_settings_PC_X = NUD_PC_X.Value
        param_scan.Acquisition_settings_PC_Y = NUD_PC_Y.Value


        ' These acquisition sizes are replaced by the reduced calibration size in the SELBEVEL__
        ' branch below.
        Largeur = param_scan.Acquisition_settings_Resolution_X
        Hauteur = param_scan.Acquisition_settings_Resolution_Y

        Le_PC_X = NUD_PC_X.Value
        Le_PC_Y = NUD_PC_Y.Value
        Le_DD = NUD_DD.Value


        Nb_Bandes = NUD_Nb_bande.Value


        ' The maker is set to SELBEVEL__ here, so only that branch of each Select below runs.
        lo_EBSD.Constructeur_cliches = "SELBEVEL__"


        ' With the target size taken from the calibration width itself, facteurone works out to
        ' Int(480/480) = 1 for a width of 480. The reduced size then equals the full size.
        Taille_cliche_desire = param_scan.Calibration_settings_Resolution_X


        Select Case lo_EBSD.Constructeur_cliches

            Case "SELBEVEL__"

                Dim facteurone, facteurtwo, facteurthree As Integer

                ' facteurone is the side of the square block averaged into one pixel. For example,
                ' 480/240 gives 2, which turns a 480×360 pattern into 240×180.
                facteurone = Int(param_scan.Calibration_settings_Resolution_X / Taille_cliche_desire)

                facteurtwo = Int(param_scan.Calibration_settings_Resolution_X / facteurone)
                facteurthree = Int(param_scan.Calibration_settings_Resolution_Y / facteurone)

                ' The full resolution is saved so that it can be restored once the per-run tables
                ' are built at the reduced size.
                sav_calib_reso_X = param_scan.Calibration_settings_Resolution_X
                sav_calib_reso_Y = param_scan.Calibration_settings_Resolution_Y

                param_scan.Calibration_settings_Resolution_X = facteurtwo
                param_scan.Calibration_settings_Resolution_Y = facteurthree
                Largeur = param_scan.Calibration_settings_Resolution_X
                Hauteur = param_scan.Calibration_settings_Resolution_Y

            Case "BRUKER"

            Case "OXFORD"

            Case "EDAX__"

            Case "NTNU__"

        End Select


        ' Each phase's d-spacing and structure-factor thresholds come from columns 2 and 3 of the
        ' phase grid, so the grid needs at least NbPhases rows.
        For ip = 0 To NbPhases - 1
            les_phases(ip).seuil_dhkl = DGW_Indexation_Phases.Rows(ip).Cells(2).Value
            les_phases(ip).seuil_fact_struct = DGW_Indexation_Phases.Rows(ip).Cells(3).Value
        Next

        ' These three setup calls run while the calibration resolution is the reduced one. They
        ' must therefore come before it is restored just below.
        read_famille()
        construit_triplets_plans()
        Pre_Radon()

        Select Case lo_EBSD.Constructeur_cliches

            Case "SELBEVEL__"

                param_scan.Calibration_settings_Resolution_X = sav_calib_reso_X
                param_scan.Calibration_settings_Resolution_Y = sav_calib_reso_Y

            Case "BRUKER"

            Case "OXFORD"

            Case "EDAX__"

            Case "NTNU__"

        End Select

        debut_PGB_indexation("Indexation")

        Dim MyTimer As New Stopwatch()
        MyTimer.Start()

        Dim Largeur_PC As Single
        Dim Hauteur_PC As Single

        Dim le_compt As Integer
        Dim nb_pix_traites As Integer = 0



        ' This start value is half the map extent in step units divided by 1000. For example, 200
        ' pixels at step 500 gives 50. Each pixel later overwrites it with its own position.
        Largeur_PC = param_scan.area_NbpixX / 2 * param_scan.area_step_size / 1000
        Hauteur_PC = param_scan.area_NbpixY / 2 * param_scan.area_step_size / 1000


        le_compt = 0

        lo_EBSD.Constructeur_cliches = "SELBEVEL__"
        Dim IndexFile As StreamWriter
        ' The file always gets its header line. Data rows are added only when the briveren
        ' export box is checked.
        IndexFile = New StreamWriter(DirName_TORVATRO & "\briveren.txt")
        ' Columns are separated by two spaces. Rows below follow the same order: position, band
        ' intensity, width, rho, theta and the three Miller indices.
        IndexFile.WriteLine("X" & "  " & "Y" & "  " & "Intensite" & "  " & "Largeur" & "  " & "Rho" & "  " & "Theta" & "  " & "H" & "  " & "K" & "  " & "L")

        ' Both loops stop one short of the maximum spin box value, so the maximum itself is
        ' excluded. The progress bar advances once per row, counted from NUD_Y_min.
        For pic_indexy = NUD_Y_min.Value To NUD_Y_max.Value - 1

            active_PGB_indexation(pic_indexy - NUD_Y_min.Value, NUD_Y_max.Value - NUD_Y_min.Value)

            For pic_indexX = NUD_X_min.Value To NUD_X_max.Value - 1

                Dim Compt_File As Integer

                ' The pattern index is row-major over the map. For a map 100 wide, x = 3 and y = 2
                ' give 203. The mod and integer division below turn 203 back into x = 3 and y = 2.
                Compt_File = pic_indexy * param_scan.area_NbpixX + pic_indexX

                Dim Compt_Ebsd As Integer

                Compt_Ebsd = pic_indexX + pic_indexy * param_scan.area_NbpixX
                Dim ixebsd As Integer
                Dim iyebsd As Integer

                ixebsd = Compt_Ebsd Mod param_scan.area_NbpixX
                iyebsd = Int(Compt_Ebsd / param_scan.area_NbpixX)

                Select Case lo_EBSD.Constructeur_cliches

                    Case "SELBEVEL__"

                        ' The per-pixel calibration values are kept here and copied into the
                        ' shared Le_ variables just before the band search.
                        PCX_local = la_calibration.PCX_pix(pic_indexX, pic_indexy)

                        PCY_local = la_calibration.PCY_pix(pic_indexX, pic_indexy)

                        DD_local = la_calibration.DD_pix(pic_indexX, pic_indexy)


                        Dim done_image(Largeur * Hauteur - 1) As Double
                        Dim done_kiku(Largeur * Hauteur - 1) As Double
                        Dim donedecal_kiku(Largeur * Hauteur - 1) As Single
                        Dim donefiltre_kiku(Largeur * Hauteur - 1) As Single

                        Dim padd As Int32

                        padd = 1

                        Dim done1_kiku(Largeur * Hauteur - 1) As Single

                        ' Background options are re-read for every pixel, so a change to them
                        ' applies from the next pixel on.
                        read_options_background()
                        donedecal_kiku = Pattern___Sng1D_from_BinaryFile(Compt_File)
                        ' Only the background-image filter path uses correction_BDF, with a Single
                        ' copy of BdF_1D as the background. Every other case goes through
                        ' SHOWPATTERN_SNG1D, which fills done1_kiku from the raw pattern.
                        If BkgdImage_IsLoaded = True And FilterName = "Background Image" Then

                            Dim mim8(Hauteur * Largeur - 1) As Single
                            For pgi = 0 To Hauteur * Largeur - 1
                                mim8(pgi) = BdF_1D(pgi)
                            Next
                            donefiltre_kiku = correction_BDF(donedecal_kiku, mim8)
                            For pgi = 0 To Hauteur * Largeur - 1
                                done1_kiku(pgi) = donefiltre_kiku(pgi)
                            Next
                        Else
                            ShowKiku.SHOWPATTERN_SNG1D(Largeur, Hauteur, donedecal_kiku(0), 1, IsNormalised, NormThreshold, FilterCodeNb, DLL_Opt1, DLL_Opt2, DLL_Opt3, DLL_Opt4, done1_kiku(0), padd)
                        End If

                        PB_Pattern_Calib.Width = PB_Pattern_Calib.Image.Width
                        PB_Pattern_Calib.Height = PB_Pattern_Calib.Image.Height

                        For pgi = 0 To Largeur * Hauteur - 1
                            done_kiku(pgi) = done1_kiku(pgi)
                            done_image(pgi) = done1_kiku(pgi)
                        Next

                        ' The factors are recomputed from the calibration width as it stands now.
                        ' It was restored before the loop, and for TORVATRO files it is restored
                        ' again at the end of each pixel.
                        Dim facteurone, facteurtwo, facteurthree As Integer

                        facteurone = Int(param_scan.Calibration_settings_Resolution_X / Taille_cliche_desire)
                        facteurtwo = Int(param_scan.Calibration_settings_Resolution_X / facteurone)
                        facteurthree = Int(param_scan.Calibration_settings_Resolution_Y / facteurone)

                        Dim stockima(facteurtwo * facteurthree - 1) As Double

                        Dim intens_image As Single
                        Dim le_comptfac As Integer

                        intens_image = 0
                        le_comptfac = -1
                        ' Each facteurone×facteurone block is averaged into one value, and
                        ' le_comptfac counts blocks row by row. With a factor of 2, a 4×4 pattern
                        ' becomes 2×2, each value the mean of 4 pixels. The loop limits stop at
                        ' Resolution − facteurone, so a partial block at the right or bottom edge
                        ' is left out.
                        For pgi = 0 To param_scan.Calibration_settings_Resolution_Y - facteurone Step facteurone
                            For pgj = 0 To param_scan.Calibration_settings_Resolution_X - facteurone Step facteurone

                                le_comptfac = le_comptfac + 1
                                intens_image = 0
                                Dim comp_tempo As Int32
                                comp_tempo = pgj + pgi * param_scan.Calibration_settings_Resolution_X

                                For pgk = 0 To facteurone - 1
                                    For pgl = 0 To facteurone - 1
                                        intens_image = intens_image + done_image(comp_tempo + pgl + pgk * param_scan.Calibration_settings_Resolution_X)
                                    Next
                                Next
                                intens_image = intens_image / facteurone / facteurone
                                stockima(le_comptfac) = intens_image


                            Next
                        Next

                        sav_calib_reso_X = param_scan.Calibration_settings_Resolution_X
                        sav_calib_reso_Y = param_scan.Calibration_settings_Resolution_Y


                        ' done_image is replaced by a new array of the reduced size and filled
                        ' from the block averages.
                        done_image = New Double(facteurtwo * facteurthree - 1) {}

                        ' From here on the pattern is handled at the reduced size. For TORVATRO
                        ' files the full size is put back at the end of each pixel, so the
                        ' factor for the next pixel is computed from the original width.
                        param_scan.Calibration_settings_Resolution_X = facteurtwo
                        param_scan.Calibration_settings_Resolution_Y = facteurthree
                        Largeur = param_scan.Calibration_settings_Resolution_X
                        Hauteur = param_scan.Calibration_settings_Resolution_Y


                        For pgi = 0 To param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1
                            done_image(pgi) = stockima(pgi)
                        Next

                        Dim valmin8ger As Double
                        Dim valmax8ger As Double

                        ' A min–max stretch maps the pattern onto 0–255. With min 10 and max 60, a
                        ' value of 35 becomes (35−10)/50×255 = 127.5.
                        valmax8ger = Maxifromarray1Ddouble(done_image)
                        valmin8ger = Minifromarray1Ddouble(done_image)

                        For pgi = 0 To param_scan.Calibration_settings_Resolution_X * param_scan.Calibration_settings_Resolution_Y - 1
                            done_image(pgi) = (done_image(pgi) - valmin8ger) / (valmax8ger - valmin8ger) * 255
                        Next

                        ' kiku_brut and kiku_corr_sav point to the same array, since assigning an
                        ' array copies only the reference. seuillage_kiku then produces the
                        ' thresholded pattern used by the Radon step.
                        kiku_brut = done_image


                        kiku_corr_sav = done_image
                        kiku_corr = seuillage_kiku(kiku_corr_sav)

                    Case "BRUKER"


                    Case "OXFORD"


                    Case "EDAX__"


                    Case "NTNU__"

                        kiku_brut = Pattern___Dble1D_from_BinaryFile(Compt_File)
                        kiku_corr_sav = correction_fond(kiku_brut)
                        kiku_corr = seuillage_kiku(kiku_corr_sav)

                End Select


                If cb_show_all_results.Checked = True Then
                    trace_image_1D(kiku_corr_sav, Largeur, Hauteur, PB_kiku_corr, "V")
                End If


                ' Abort is checked once per pixel, after the pattern is prepared. Leaving here
                ' closes the band file and restores the full calibration size, but no results file
                ' is written.
                If abort = True Then
                    IndexFile.Close()
                    param_scan.Calibration_settings_Resolution_X = sav_calib_reso_X
                    param_scan.Calibration_settings_Resolution_Y = sav_calib_reso_Y
                    NUD_Nb_bande.Enabled = True
                    CB_torvatro_kiku_file.Enabled = True
                    Exit Sub
                End If


                ' The Hough buffers are reallocated for every pixel, so radon and radon_filtre
                ' always start from zero-filled arrays of Nb_Theta × Nb_Rho.
                ReDim Hough_trans_2D(Nb_Theta - 1, Nb_Rho - 1)
                ReDim Hough_trans_filtre_2D(Nb_Theta - 1, Nb_Rho - 1)
                ReDim Hough_trans_filtre_1D(Nb_Theta * Nb_Rho - 1)
                ReDim Hough_trans_1D(Nb_Theta * Nb_Rho - 1)

                radon()

                If cb_show_all_results.Checked = True Then
                    trace_image_1D(Hough_trans_1D, NB_Theta, Nb_Rho, PB_Hough, "H")
                End If

                radon_filtre()

                If cb_show_all_results.Checked = True Then
                    trace_image_1D(Hough_trans_filtre_1D, NB_Theta, Nb_Rho, PB_Hough_Filtre, "H")
                End If

                Largeur_PC = (pic_indexX * param_scan.area_step_size) / 1000
                Hauteur_PC = (pic_indexy * param_scan.area_step_size) / 1000


                ' The band search and indexation read the shared Le_ values, so this pixel's own
                ' calibration must be copied in before findbands_Radon.
                Le_PC_X = PCX_local
                Le_PC_Y = PCY_local
                Le_DD = DD_local

                findbands_Radon(NUD_Nb_bande.Value)

                If cb_show_all_results.Checked = True Then
                    trace_bandes_trouvees(NUD_Nb_bande.Value, PB_kiku_corr)
                End If


                ' Band triplets are built from the same band count passed to the band search.
                construit_triplets_bandes(NUD_Nb_bande.Value)

                ' One slot per phase holds that phase's candidate result. This lets all phases be
                ' compared before one is written back.
                Dim bc(NbPhases - 1) As Single
                Dim Vphi(NbPhases - 1) As Single
                Dim VPhi1(NbPhases - 1) As Single
                Dim Vphi2(NbPhases - 1) As Single
                Dim VCC(NbPhases - 1) As Single
                Dim Vbs(NbPhases - 1) As Single
                Dim mad(NbPhases - 1) As Single

                For ip = 0 To NbPhases - 1

                    ' Angle thresholds are converted from degrees to radians. Vazy_Indexation
                    ' writes its result into Les_resultats at this pixel, so each phase's values
                    ' are copied out before the next phase overwrites them.
                    Vazy_Indexation(ip, (NUD_Ang_Seuil.Value * Math.PI / 180), pic_indexX, pic_indexy, NUD_Seuil_Rho.Value, (NUD_Seuil_Theta.Value * Math.PI / 180), NUD_Nb_Bande_Lim.Value)

                    bc(ip) = Les_resultats.phase(ixebsd, iyebsd)
                    VPhi1(ip) = Les_resultats.Phi1(ixebsd, iyebsd)

                    Vphi(ip) = Les_resultats.Phi0(ixebsd, iyebsd)
                    Vphi2(ip) = Les_resultats.Phi2(ixebsd, iyebsd)

                    VCC(ip) = Les_resultats.BC(ixebsd, iyebsd)
                    Vbs(ip) = Les_resultats.BS(ixebsd, iyebsd)
                    mad(ip) = Les_resultats.MAD(ixebsd, iyebsd)


                Next

                ' Only bands with positive intensity are written, each as one row with this
                ' pixel's coordinates.
                If CB_export_file_briveren.Checked = True Then

                    For li = 0 To BRIVEREN_INDEXATION.nb_bande - 1
                        If BRIVEREN_INDEXATION.intensite_bande(li) > 0 Then
                            IndexFile.WriteLine(pic_indexX.ToString + "  " + pic_indexy.ToString + "  " + BRIVEREN_INDEXATION.intensite_bande(li).ToString + "  " + BRIVEREN_INDEXATION.largeur_bande(li).ToString + "  " + BRIVEREN_INDEXATION.rho_bande(li).ToString + "  " + BRIVEREN_INDEXATION.tht_bande(li).ToString + "  " + BRIVEREN_INDEXATION.miller_1_bande(li).ToString + "  " + BRIVEREN_INDEXATION.miller_2_bande(li).ToString + "  " + BRIVEREN_INDEXATION.miller_3_bande(li).ToString)
                        End If

                    Next

                End If


                '==================SELECTION======================


                Dim MAD_pheno As Single
                ' The phase with the largest BS/MAD ratio wins, among phases whose phase value is
                ' above 0. For example, 0.8/0.4 = 2 beats 0.9/0.6 = 1.5. Because the test is <=, a
                ' tie goes to the later phase. If no phase qualifies, the values left by the last
                ' phase's indexation stay in place.
                MAD_pheno = -1000

                For ip = 0 To NbPhases - 1

                    If MAD_pheno <= (Vbs(ip) / mad(ip)) And bc(ip) > 0 Then
                        MAD_pheno = Vbs(ip) / mad(ip)

                        Les_resultats.phase(ixebsd, iyebsd) = bc(ip)
                        Les_resultats.Phi1(ixebsd, iyebsd) = VPhi1(ip)
                        Les_resultats.Phi0(ixebsd, iyebsd) = Vphi(ip)
                        Les_resultats.Phi2(ixebsd, iyebsd) = Vphi2(ip)
                        Les_resultats.BC(ixebsd, iyebsd) = VCC(ip)
                        Les_resultats.BS(ixebsd, iyebsd) = Vbs(ip)
                        Les_resultats.MAD(ixebsd, iyebsd) = mad(ip)


                        ' These are the angles as indexed. The map receives the rotated angles
                        ' computed below, while the Kikuchi overlay uses these unrotated ones.
                        E1 = VPhi1(ip)
                        E2 = Vphi(ip)
                        E3 = Vphi2(ip)


                        Dim Vze(0 To 2, 0 To 2) As Single
                        Dim Vzz(0 To 2, 0 To 2) As Single
                        Dim Vzi(0 To 2, 0 To 2) As Single

                        'rotation de repositionnement

                        Dim Vnx As Single
                        Dim Vny As Single
                        Dim Vnz As Single

                        'angle: angle de rotation en degres
                        'n axe decrit par la rotation

                        Vnx = 1
                        Vny = 0
                        Vnz = 0

                        ' A fixed 20° rotation about the x axis is applied. The axis is normalised
                        ' first, which leaves (1, 0, 0) unchanged.
                        Dim angle_crit As Single
                        angle_crit = 20

                        Dim NNn As Single

                        NNn = Math.Sqrt(Vnx * Vnx + Vny * Vny + Vnz * Vnz)
                        Vnx = Vnx / NNn
                        Vny = Vny / NNn
                        Vnz = Vnz / NNn
                        Dim VTemp As TripletEuler


                        ' The rotation is skipped only for a near-zero angle. Otherwise the angle
                        ' is converted to radians and the indexed Euler angles are turned into a
                        ' matrix.
                        If Math.Abs(angle_crit) > 0.000001 Then
                            angle_crit = angle_crit * Math.PI / 180
                            Vze = ROTW(Vnx, Vny, Vnz, angle_crit)
                            Vzi = EULER(Les_resultats.Phi1(ixebsd, iyebsd), Les_resultats.Phi0(ixebsd, iyebsd), Les_resultats.Phi2(ixebsd, iyebsd))
                            Dim Pi As Integer = 0
                            Dim Pj As Integer = 0
                            Dim Pk As Integer = 0

                            'matrice grains

                            Do
                                Pj = 0
                                Do
                                    Vzz(Pi, Pj) = 0
                                    Pk = 0
                                    Do
                                        ' The triple loop sums Vze(i,k)·Vzi(j,k) over k. This is
                                        ' the product of the rotation matrix with the transpose of
                                        ' the orientation matrix.
                                        Vzz(Pi, Pj) = Vzz(Pi, Pj) + Vze(Pi, Pk) * Vzi(Pj, Pk) 'matrice de change d orientation du grain
                                        Pk = Pk + 1
                                    Loop Until Pk > 2

                                    Pj = Pj + 1
                                Loop Until Pj > 2

                                Pi = Pi + 1
                            Loop Until Pi > 2


                            ' The combined matrix is converted back to Euler angles. These replace
                            ' the indexed angles for this pixel in Les_resultats.
                            VTemp = MatToEul(Vzz)
                            Les_resultats.Phi1(ixebsd, iyebsd) = VTemp.fi1
                            Les_resultats.Phi0(ixebsd, iyebsd) = VTemp.fi
                            Les_resultats.Phi2(ixebsd, iyebsd) = VTemp.fi2


                        End If



                    End If

                Next


                If cb_show_all_results.Checked = True Then

                    ' Only pixels with a phase are drawn. The phase value minus 1 is passed as a
                    ' zero-based phase index, and pic_indexX/pic_indexy equal ixebsd/iyebsd here.
                    If Les_resultats.phase(pic_indexX, pic_indexy) > 0 Then
                        Using g_kiku As Graphics = PB_kiku_corr.CreateGraphics
                            Trace_Kikuchi_graphics(g_kiku, Les_resultats.phase(pic_indexX, pic_indexy) - 1, E1, E2, E3, PB_kiku_corr)
                        End Using
                    End If
                End If

                ' The map pixel is drawn from the final phase and rotated angles, whether or not
                ' the pixel was indexed.
                Trace_Carto(ixebsd, iyebsd, Les_resultats.phase(pic_indexX, pic_indexy),
                                            Les_resultats.Phi1(pic_indexX, pic_indexy),
                                            Les_resultats.Phi0(pic_indexX, pic_indexy),
                                            Les_resultats.Phi2(pic_indexX, pic_indexy), Les_resultats)

                ' The count of unindexed pixels is divided by the number of pixels processed
                ' so far. With 5 unindexed pixels out of 100, the label shows 95%.
                If Les_resultats.phase(pic_indexX, pic_indexy) = 0 Then le_compt = le_compt + 1
                nb_pix_traites = nb_pix_traites + 1
                lbl_indexation_rate.Text = "Indexation Rate: " & Math.Round((1 - le_compt / nb_pix_traites) * 100, 2).ToString & "%"

                ' NORDIF files make no change here. Only TORVATRO files get the full calibration
                ' size back.
                Select Case FILETYPE

                    Case "TORVATRO"

                        param_scan.Calibration_settings_Resolution_X = sav_calib_reso_X
                        param_scan.Calibration_settings_Resolution_Y = sav_calib_reso_Y

                    Case "NORDIF"

                End Select


            Next

            ' Elapsed seconds and pixels per second are refreshed after each row and again once
            ' the loop ends.
            Label_temps.Text = MyTimer.Elapsed.TotalSeconds & " secondes - " & Math.Round((nb_pix_traites) / MyTimer.Elapsed.TotalSeconds, 2).ToString

        Next

        MyTimer.Stop()

        Label_temps.Text = MyTimer.Elapsed.TotalSeconds & " secondes - " & Math.Round((nb_pix_traites) / MyTimer.Elapsed.TotalSeconds, 2).ToString

        Dim fichier As Integer

        Dim pred_speed As String
        ' The path built from the program folder is replaced on the next line by one derived from
        ' the source file's folder and name.
        pred_speed = DirName_TORVATRO + "\results.ebsd.torvatro"
        ' The results file is written next to the source file, named from its name without
        ' extension plus ".ebsd.torvatro".
        pred_speed = TORVATRO_File_Info.folder + TORVATRO_File_Info.filename_sans_ext + ".ebsd.torvatro"

        Dim torvatro_bswp As Boolean
        torvatro_bswp = False
        ' writeTORVATRO receives the output path and a flag passed as False. It runs only after
        ' the full window has been processed.
        writeTORVATRO(pred_speed, torvatro_bswp)


        fin_PGB_indexation()
        FileClose(fichier)

        ' The band file is closed only here or on abort. Its rows are complete only after the loop
        ' ends.
        IndexFile.Close()


        ' The controls disabled at the start are enabled again on normal completion.
        NUD_Nb_bande.Enabled = True
        CB_torvatro_kiku_file.Enabled = True


        Exit Sub


    End Sub

End Class
