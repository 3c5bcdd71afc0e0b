' Imports a Pulstec ASTS archive into the PROF class. The archive is unzipped to a temporary
' folder under mypath, and its measurement, condition and calibration files are passed to
' ReadPULSETEC_ASMD and ReadPULSETEC_TXT. An optional CCD image is then copied next to the output.
' Next, the PULSETEC_ values drive the rest: lattice parameters go to each phase, elastic and
' geometry constants go to Les_Strains, and every scan in les_scans gets its header, wavelengths,
' 2θ axis and fit setup. Finally the header fields of the first scan are copied to the class-level
' fields.
Imports System.IO
Imports System.Math
Imports System.Text.Encoding
Imports System.Runtime.InteropServices
Imports Accord.Video.FFMPEG
Imports System.Drawing.Imaging
Imports Accord.Controls
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Imaging
Imports Accord.Imaging.Filters
Imports Accord.Math.Optimization
Imports System.IO.Ports
Imports System.Runtime.InteropServices.Marshal
Imports Accord.MachineLearning.DecisionTrees.Learning
Imports System.Xml.Schema
Imports System.Runtime.CompilerServices
Imports HDF.PInvoke
Imports System.Security.Cryptography

Partial Public Class PROF

    ''' <summary>
    ''' Success is assigned only at the very end, so any exception not caught inside leaves it at
    ''' the value the caller passed in.
    ''' </summary>
    Public Sub ReadPULSETEC_ASTS(Nom_Fichier As String, ByRef Success As Boolean)

        Dim increment As Single
        Dim iii As Integer
        Dim outstring As String
        Dim iprof As Integer
        Dim ix As Integer
        ' Defaults to a single space so the later character copy into Nom_Fichier_Calibration has
        ' something to write when no CCD image exists.
        Dim FileName_CCD_Jpg As String = " "
        Dim scan_SCAN As Scan


        ' unziping !

        Try

            ' ExtractToDirectory refuses to overwrite existing files, so a folder left by an
            ' earlier import makes this call throw.
            System.IO.Compression.ZipFile.ExtractToDirectory(Nom_Fichier, mypath + "\PULSTEC_TEMP")

        Catch ex As Exception

            ' Clearing the temporary folder and extracting again handles leftovers; a second
            ' failure is not caught and ends the import.
            MOD_File_and_Directory.Directory___Clear_Folder_including_Child(mypath + "\PULSTEC_TEMP", True)
            System.IO.Compression.ZipFile.ExtractToDirectory(Nom_Fichier, mypath + "\PULSTEC_TEMP")

        End Try

        ' These reads run before anything that uses les_scans, les_Phases or the PULSETEC_ values
        ' below, so this order must stay.
        ReadPULSETEC_ASMD(mypath + "\PULSTEC_TEMP\ResProfileData.ASMD")

        ReadPULSETEC_ASMD(mypath + "\PULSTEC_TEMP\ResMeasData.ASMD")

        ReadPULSETEC_ASMD(mypath + "\PULSTEC_TEMP\MeasCond.ASTP")

        ReadPULSETEC_ASMD(mypath + "\PULSTEC_TEMP\MeasCalibCoeff.SAI")

        ReadPULSETEC_TXT(mypath + "\PULSTEC_TEMP\MeasureCtrLog.txt")

        ' Copying the CCD.jpg file Pulstec

        Try

            ' Lets the window process pending messages during the import.
            Application.DoEvents()

            If System.IO.File.Exists(mypath + "\PULSTEC_TEMP\CCD.jpg") Then

                ' The image name is FileSansExt plus "_CCD.jpg", so "part" becomes "part_CCD.jpg"
                ' in DirName_TORVATRO, overwriting any existing copy.
                If InStr(FileSansExt, ".prof") > 0 Then

                    FileName_CCD_Jpg = Mid(FileSansExt, 1, FileSansExt.Length) + "_CCD.jpg"

                Else

                    FileName_CCD_Jpg = FileSansExt + "_CCD.jpg"

                End If

                My.Computer.FileSystem.CopyFile(mypath + "\PULSTEC_TEMP\CCD.jpg", DirName_TORVATRO + "\" + FileName_CCD_Jpg, True)

            End If

        Catch ex As Exception
            ' A failed copy resets the name to a single space, so scans are not given a name with
            ' no file behind it.
            FileName_CCD_Jpg = " "
        End Try

        ' Le kain alpha des profiles
        ' and the phi
        ReDim khi(Nb_Scans - 1)
        ' khi and phi get one slot per scan, indexed by ind_Scan - 1 in the loop below.
        ReDim phi(Nb_Scans - 1)

        ' LATTICE PARAMETERS OF ALL THE PHASES

        For iii = 0 To (les_Phases.Count - 1)
            ' Values are divided by 10 before being stored as phase lattice parameters.
            les_Phases.Item(iii).latt_a = PULSETEC_Param_a(iii) / 10
            les_Phases.Item(iii).Latt_b = PULSETEC_Param_a(iii) / 10
            les_Phases.Item(iii).latt_c = PULSETEC_Param_a(iii) / 10
        Next

        ' Manip_grains
        Nb_Phases = les_Phases.Count

        ' Strains
        ' Par defaut on calcule les strains (en prenant l'option Elastic Isotrop)
        Avec_Strain = 1
        Les_Strains.Elas_Isotrop_E = PULSETEC_Module_E(0)
        Les_Strains.Elas_Isotrop_Nu = PULSETEC_Module_Poisson(0)
        Les_Strains.Incidence_Angle = PULSETEC_Incidence_Angle
        Les_Strains.Distance_Detec_Sample = PULSETEC_Distance
        ' The four calibration coefficients are reordered: slot 0 takes source 1, slot 1 takes 3,
        ' slot 2 takes 0 and slot 3 takes 2.
        Les_Strains.Coeff_Calibration_Pulstec(0) = PULSETEC_Coeff_Calib(1)
        Les_Strains.Coeff_Calibration_Pulstec(1) = PULSETEC_Coeff_Calib(3)
        Les_Strains.Coeff_Calibration_Pulstec(2) = PULSETEC_Coeff_Calib(0)
        Les_Strains.Coeff_Calibration_Pulstec(3) = PULSETEC_Coeff_Calib(2)

        ' One-based counter of the current scan; minus one it serves as the array index and sets
        ' the phi angle.
        Dim ind_Scan As Integer = 0
        For Each scan_SCAN In les_scans

            ind_Scan += 1
            With scan_SCAN

                If (ind_Scan Mod 10) = 0 Then
                End If

                .Code_Calibration = 0
                .Num_Manip = 1001


                ' Placeholder header text; only the first characters of each array are written,
                ' the rest keep whatever they held.
                .Commentaires(0) = "I"c
                .Commentaires(1) = "m"c
                .Commentaires(2) = "p"c
                .Commentaires(3) = "o"c
                .Commentaires(4) = "r"c
                .Commentaires(5) = "t"c

                .Datte(0) = "D"c
                .Datte(1) = "a"c
                .Datte(2) = "t"c
                .Datte(3) = "e"c

                .Heure(0) = "H"c
                .Heure(1) = "o"c
                .Heure(2) = "u"c
                .Heure(3) = "r"c

                .Echantillon(0) = "S"c
                .Echantillon(1) = "a"c
                .Echantillon(2) = "m"c
                .Echantillon(3) = "p"c
                .Echantillon(4) = "l"c
                .Echantillon(5) = "e"c

                .Theta_Lu_R4 = 0.0F

                .Theta_Lu = .Theta_Lu_R4

                .Zone_Index = 1


                .largColl = 3.0F
                .hautColl = 3.0F
                .kV = kV
                .mA = mA

                ' Copies the tube name character by character; .tube must hold at least as many
                ' characters as PULSETEC_Tube.
                For iprof = 0 To PULSETEC_Tube.Length - 1
                    .tube(iprof) = CChar(Mid(PULSETEC_Tube, iprof + 1, 1))
                Next
                .Unite_Long_Onde(0) = "A"c
                .Unite_Long_Onde(1) = " "c
                .Unite_Long_Onde(2) = " "c
                .Unite_Long_Onde(3) = " "c


                ' Picks characteristic wavelengths in angstroms for the anode, accepting several
                ' spellings and paddings of the element symbol; a name matching no Case leaves the
                ' wavelength fields as they were.
                Select Case PULSETEC_Tube

                    Case "Cu", "CU", "Cu  ", "CU  ", "  Cu", " Cu ", " CU ", "  CU", "Cuam", "CUam"

                        .Long_Onde_Moy = 1.541847974
                        .Long_Onde_Ka1 = 1.540573922
                        .Long_Onde_Ka2 = 1.54440241
                        .Long_Onde_Kb = 1.392228664
                        .Ratio_Long_Onde = 0.5
                        .Ratio_Long_Onde_Beta = 0.3

                    Case "Co", "CO", "Co  ", "CO  ", "  Co", " Co ", " CO ", "  CO", "Coam", "COam"

                        .Long_Onde_Moy = 1.790272787
                        .Long_Onde_Ka1 = 1.788979441
                        .Long_Onde_Ka2 = 1.792865096
                        .Long_Onde_Kb = 1.620800504
                        .Ratio_Long_Onde = 0.5
                        .Ratio_Long_Onde_Beta = 0.3

                    Case "Cr", "CR", "Cr  ", "CR  ", "  Cr", " Cr ", " CR ", "  CR", "Cram", "CRam"

                        .Long_Onde_Moy = 2.29102044
                        .Long_Onde_Ka1 = 2.289721352
                        .Long_Onde_Ka2 = 2.293623043
                        .Long_Onde_Kb = 2.084883911
                        .Ratio_Long_Onde = 0.5
                        .Ratio_Long_Onde_Beta = 0.3

                    Case "Fe", "FE", "Fe  ", "FE  ", "  Fe", " Fe ", " FE ", "  FE", "Feam", "FEam"

                        .Long_Onde_Moy = 1.937368089
                        .Long_Onde_Ka1 = 1.936057116
                        .Long_Onde_Ka2 = 1.939995368
                        .Long_Onde_Kb = 1.756621583
                        .Ratio_Long_Onde = 0.5
                        .Ratio_Long_Onde_Beta = 0.3

                    Case "Mo", "MO", "Mo  ", "MO  ", "  Mo", " Mo ", " MO ", "  MO", "Moam", "MOam"

                        .Long_Onde_Moy = 0.710729639
                        .Long_Onde_Ka1 = 0.709305958
                        .Long_Onde_Ka2 = 0.713594217
                        .Long_Onde_Kb = 0.632293468
                        .Ratio_Long_Onde = 0.5
                        .Ratio_Long_Onde_Beta = 0.3

                    Case "Ag", "AG", "Ag  ", "AG  ", "  Ag", " Ag ", " AG ", "  AG", "Agam", "AGam"

                        .Long_Onde_Moy = 0.560867988
                        .Long_Onde_Ka1 = 0.559411846
                        .Long_Onde_Ka2 = 0.563803131
                        .Long_Onde_Kb = 0.497073257
                        .Ratio_Long_Onde = 0.5
                        .Ratio_Long_Onde_Beta = 0.3

                    Case "V", "V   ", "v   ", "   V", " v  ", " V  ", "   v", "Vam ", "vam "

                        .Long_Onde_Moy = 2.504848798
                        .Long_Onde_Ka1 = 2.503574169
                        .Long_Onde_Ka2 = 2.507401954
                        .Long_Onde_Kb = 2.28441819
                        .Ratio_Long_Onde = 0.5
                        .Ratio_Long_Onde_Beta = 0.3

                    Case "Sy", "Sy   "

                        ' All four wavelengths are equal in this case, so there is a single line
                        ' with no Kα/Kβ split.
                        .Long_Onde_Moy = 0.120034
                        .Long_Onde_Ka1 = 0.120034
                        .Long_Onde_Ka2 = 0.120034
                        .Long_Onde_Kb = 0.120034
                        .Ratio_Long_Onde = 0.5
                        .Ratio_Long_Onde_Beta = 0.3

                End Select

                .Temps_PPas = 1

                .Vitesse = 1

                .Rayon_gonio = PULSETEC_Distance
                .Khi = PULSETEC_Incidence_Angle


                ' Every scan gets the same khi, the incidence angle, while phi spreads the scans
                ' evenly round the circle: with Nb_Scans = 4 the values are 0, 90, 180 and 270.
                khi(ind_Scan - 1) = .Khi
                phi(ind_Scan - 1) = (ind_Scan - 1) * 360.0F / Nb_Scans

                ' Radii are taken as evenly spaced between PULSETEC_Rayon_min and
                ' PULSETEC_Rayon_max across the Nb_Donnees_lu points; a single point makes the
                ' divisor zero.
                increment = (PULSETEC_Rayon_max - PULSETEC_Rayon_min) / (.Nb_Donnees_lu - 1)

                ' Each radius r maps to 2θ = 180 − atan(r / distance) in degrees, written from the
                ' end so the array rises: with radii 10, 20, 30 and distance 40 the stored values
                ' are 143.13, 153.43, 165.96.
                For iprof = 0 To .Nb_Donnees_lu - 1
                    .Deux_theta(.Nb_Donnees_lu - 1 - iprof) = 180 - Atan((PULSETEC_Rayon_min + increment * iprof) / PULSETEC_Distance) * 180 / PI
                Next

                .Deux_theta_Fin = .Deux_theta(.Nb_Donnees_lu - 1)
                .Deux_theta_Ini = .Deux_theta(0)
                ' Steps are uneven, 10.30 then 12.53 in that example, so Pas2theta is only the
                ' mean step: (165.96 − 143.13) / 2 = 11.42.
                .Pas_Regulier = False
                .Pas2theta = (.Deux_theta_Fin - .Deux_theta_Ini) / (.Nb_Donnees_lu - 1)


                ' The CCD image name is stored as characters in every scan.
                For ix = 0 To FileName_CCD_Jpg.Length - 1
                    .Nom_Fichier_Calibration(ix) = CChar(Mid(FileName_CCD_Jpg, ix + 1, 1))
                Next


                .type_scan = 101
                .type_gonio = 101
                .type_optics = 101
                .type_detector = 101


                ' Optimiser settings are the same for every scan.
                .Fit_Nb_Calls = 5000
                .Fit_Loops = 5
                .Fit_Big_Loops = 5
                .Fit_precision = 0.00001


                .Fit_nb_phase = les_Phases.Count


                ' One fit setup per phase, each with a single reflection at plane index 0.
                For iph As Integer = 0 To .Fit_nb_phase - 1

                    .Code_Phase(iph) = 7
                    .fit_delta_param_a(iph) = 0.5
                    .fit_delta_param_b(iph) = 0.5
                    .fit_delta_param_c(iph) = 0.5
                    .fit_delta_param_alpha(iph) = 0.5
                    .fit_delta_param_beta(iph) = 0.5
                    .fit_delta_param_gamma(iph) = 0.5
                    .fit_delta_fact_form(iph) = 0.0001
                    .Fit_fact_form(iph) = 2.2

                    .Fit_param_a(iph) = les_Phases(iph).latt_a
                    .Fit_param_b(iph) = les_Phases(iph).Latt_b
                    .Fit_param_c(iph) = les_Phases(iph).latt_c
                    .Fit_param_alpha(iph) = les_Phases(iph).latt_al
                    .Fit_param_beta(iph) = les_Phases(iph).latt_be
                    .Fit_param_gamma(iph) = les_Phases(iph).latt_ga
                    ' The 7 assigned above is replaced here by the code derived from the phase
                    ' itself.
                    .Code_Phase(iph) = .detectCode_Phase(les_Phases(iph))

                    .Fit_nb_planParPhase(iph) = 1
                    ' The fit window spans 3 degrees centred on the phase's peak position: a peak
                    ' at 156.0 gives 154.5 to 157.5.
                    .Fit_peak_deb(iph, 0) = PULSETEC_2Theta(iph) - 1.5
                    .Fit_peak_fin(iph, 0) = PULSETEC_2Theta(iph) + 1.5

                    .Fit_hkl(iph, 0, 0) = PULSETEC_hkl(iph, 0)
                    .Fit_hkl(iph, 0, 1) = PULSETEC_hkl(iph, 1)

                    .Fit_hkl(iph, 0, 3) = PULSETEC_hkl(iph, 2)


                    .Fit_FWHM(iph, 0) = 2    ' AL ?

                    ' Initial peak height is 80% of the scan's highest intensity, so X_intensTOUT
                    ' must already be filled for this scan.
                    .Fit_intens(iph, 0) = System.Linq.ParallelEnumerable.Max(.X_intensTOUT.AsParallel) * 0.8 ' AL ?

                    .fit_delta_FWHM(iph, 0) = 50
                    .fit_delta_intens(iph, 0) = 50

                    ' The same phase object from les_Phases is added to each scan.
                    .Phases.Add(les_Phases(iph))


                Next
                ' The region of interest covers the whole 2θ range, with one-based indices 1 to
                ' Nb_Donnees_lu.
                .ROI_deb = .Deux_theta(0)
                .ROI_fin = .Deux_theta(.Nb_Donnees_lu - 1)

                .ROI_Indice_debut = 1
                .ROI_Indice_fin = .Nb_Donnees_lu

                .Deux_theta_Offset = 0.0


            End With

        Next

        ' Sized from the class-level Nb_Donnees_lu, not from a per-scan count.
        ReDim La_Somme.X_intensTOUT(Nb_Donnees_lu - 1)
        ReDim La_Somme.Deux_theta(Nb_Donnees_lu - 1)

        ' Header fields of the first scan become the class-level ones; les_scans must contain at
        ' least one scan.
        With les_scans.Item(0)

            Num_Manip = .Num_Manip


            ' Fixed loop bounds need Commentaires to hold 90 characters, Datte and Heure 10,
            ' Echantillon 240, tube and Unite_Long_Onde 4, on both sides.
            For iprof = 0 To 89
                Commentaires(iprof) = .Commentaires(iprof)
            Next

            For iprof = 0 To 9
                Datte(iprof) = .Datte(iprof)
            Next

            For iprof = 0 To 9
                Heure(iprof) = .Heure(iprof)
            Next

            For iprof = 0 To 239
                Echantillon(iprof) = .Echantillon(iprof)
            Next

            For iprof = 0 To 3
                tube(iprof) = .tube(iprof)
            Next

            For iprof = 0 To 3
                Unite_Long_Onde(iprof) = .Unite_Long_Onde(iprof)
            Next

            Long_Onde_Moy = .Long_Onde_Moy
            Long_Onde_Ka1 = .Long_Onde_Ka1
            Long_Onde_Ka2 = .Long_Onde_Ka2
            Long_Onde_Kb = .Long_Onde_Kb
            Ratio_Long_Onde = .Ratio_Long_Onde
            Ratio_Long_Onde_Beta = .Ratio_Long_Onde_Beta

            Theta_Lu_R4 = .Theta_Lu_R4
            Theta_Lu = .Theta_Lu

            Rayon_gonio = .Rayon_gonio
            largColl = .largColl
            hautColl = .hautColl
            kV = .kV
            mA = .mA
            type_scan = .type_scan
            type_gonio = .type_gonio
            type_optics = .type_optics
            type_detector = .type_detector

        End With

        ' SuccesS
        Success = True

    End Sub

End Class
