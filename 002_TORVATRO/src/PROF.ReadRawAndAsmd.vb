' Loads diffraction scans from two binary layouts into the shared PROF state: a RAW1.01 file that
' the caller has already opened by number, and a Pulstec-style file that is opened here by name.
' readRAW checks the version tag and reads the header blocks in a fixed order. For each scan it
' then reads a fixed-size scan header and the intensities, builds an evenly spaced 2θ axis, sets
' default fit settings and appends a Scan to les_scans. ReadPULSETEC_ASMD checks a three-byte
' marker, reads a section name and hands the same file position to section readers, so the order
' of FileGet calls is the file layout itself.
Imports System.Math
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class PROF

    ''' <summary>
    ''' Read .raw file (version RAW1.01)
    ''' </summary>
    Public Sub readRAW(ByVal Num_Fich As Integer)
        Dim Entete As Char()

        ' This buffer holds 218 characters, indices 0 to 217. It shadows the Me.Entete field,
        ' which is why that field is written through Me below.
        Entete = New Char(217) {}

        Dim Unit() As Char
        Unit = New Char(161) {}
        Dim Titre As Char()
        Titre = New Char(71) {}
        Dim titre_comment As Char()
        titre_comment = New Char(59) {}

        Dim in_char As Char 'Dummy pour lecture

        Dim pas(5) As Char
        Dim pas_theo(5) As Char
        Dim mue(3) As Char


        Dim Complement(3) As Char
        Dim Complement2(3) As Char

        Dim X_Route(10) As Single
        Dim Y_Route(10) As Single

        Dim XX!(10, 45)
        Dim YY!(10, 45)

        Dim Res_Type_Char As Char

        Dim res_int As Integer

        Dim RES_smallint As Integer

        Dim tension As Integer
        Dim courant As Integer
        Dim couche As Integer
        Dim cc As Integer

        Dim i As Integer

        Dim RES_Om As Single
        Dim RES_Chi As Single
        Dim res_centre_x As Integer
        Dim res_centre_y As Integer
        Dim res_centre_z As Single
        Dim res_param As Integer
        Dim x_mue As Integer
        Dim RES_RayonD4 As Integer
        Dim Tesp As Integer
        Dim RES_theta_param As Double

        Dim RES_somme_integ_intens As Single

        Dim RES_marge_beta As Single

        Dim RES_Quality As Single

        Dim Res_Type_Scan As Integer

        Dim ResD1 As Integer
        Dim RES_phi_param As Double
        Dim RES_chi_param As Double
        Dim RES_x_mot As Double
        Dim RES_y_mot As Double
        Dim RES_z_mot As Double
        Dim lambda_min As Double
        Dim lambda_max As Double
        Dim res_pas_2theta As Double
        Dim RES_2th_offset As Integer
        Dim Res_Nb_Param_Profil_Asym As Integer

        Dim Version_Lu(10) As Char

        ' Strain data is switched off for every RAW load, whatever the previous file held.
        Avec_Strain = 0

        ' Eight characters are consumed but only seven are compared, so the next field starts at
        ' the ninth character.
        For i = 0 To 7
            FileGet(Num_Fich, Version_Lu(i))
        Next
        If CStr(Version_Lu(0) & Version_Lu(1) & Version_Lu(2) & Version_Lu(3) & Version_Lu(4) & Version_Lu(5) & Version_Lu(6)) <> "RAW1.01" Then
            ' A tag starting with "RAW H" is closed without a message; any other unknown tag shows
            ' an error first.
            If CStr(Version_Lu(0) & Version_Lu(1) & Version_Lu(2) & Version_Lu(3) & Version_Lu(4)) <> "RAW H" Then
                MsgBox("Pb during reading RAW file, incorrect version")
                FileClose(Num_Fich)
                Exit Sub
            Else
                FileClose(Num_Fich)
                Exit Sub
            End If
        End If

        ' This integer is read only to step past it. res_int is reused later as the point count of
        ' each scan.
        FileGet(Num_Fich, res_int)
        FileGet(Num_Fich, Nb_Scans)
        ' The scan count is bounded by the bytes left in the file, LOF − Seek + 1, since Seek is
        ' 1-based. With LOF 5000 and Seek 21, at most 4980 scans are accepted. A count of 0 passes
        ' and leaves khi and phi empty.
        If Nb_Scans < 0 OrElse Nb_Scans > LOF(Num_Fich) - Seek(Num_Fich) + 1 Then
            MsgBox("Pb during reading RAW file, incorrect number of scans")
            FileClose(Num_Fich)
            Exit Sub
        End If
        NB_Zones = 1
        ' khi and phi are indexed by numscan − 1, so they are sized to the scan count.
        ReDim khi(Nb_Scans - 1)
        ReDim phi(Nb_Scans - 1)

        For i = 0 To 9
            FileGet(Num_Fich, Datte(i))
        Next
        Remplace_Ctl_ASCII(Datte)

        For i = 0 To 9
            FileGet(Num_Fich, Heure(i))
        Next
        Remplace_Ctl_ASCII(Heure)
        For i = 0 To 71

            FileGet(Num_Fich, Titre(i))


        Next

        Remplace_Ctl_ASCII(Titre)


        ' The 72-character title becomes the comment text.
        For i = 0 To 71

            Commentaires(i) = Titre(i)

        Next

        For i = 0 To 217
            FileGet(Num_Fich, Entete(i))

        Next

        Remplace_Ctl_ASCII(Entete)

        ' Only the first 10 of the 218 header characters are kept on the object.
        For i = 0 To 9
            Me.Entete(i) = Entete(i)
        Next
        For i = 0 To 59
            FileGet(Num_Fich, titre_comment(i))
        Next
        Remplace_Ctl_ASCII(titre_comment)
        For i = 0 To 59
            Echantillon(i) = titre_comment(i)
        Next


        For i = 0 To 161
            FileGet(Num_Fich, Unit(i))
        Next

        Remplace_Ctl_ASCII(Unit)


        ' These reads must stay in exactly this order, because each FileGet consumes the byte size
        ' of the variable's type (4 for Integer and Single). Changing a declared type shifts every
        ' later field.
        FileGet(Num_Fich, tension)
        FileGet(Num_Fich, courant)
        FileGet(Num_Fich, couche)
        FileGet(Num_Fich, cc)
        FileGet(Num_Fich, Rayon_gonio)
        FileGet(Num_Fich, RES_Chi)
        FileGet(Num_Fich, RES_Om)
        FileGet(Num_Fich, res_centre_x)
        FileGet(Num_Fich, res_centre_y)
        FileGet(Num_Fich, res_centre_z)
        FileGet(Num_Fich, RES_somme_integ_intens)

        FileGet(Num_Fich, RES_RayonD4)
        FileGet(Num_Fich, x_mue)
        FileGet(Num_Fich, res_param)
        FileGet(Num_Fich, Tesp)

        For i = 0 To 3
            FileGet(Num_Fich, tube(i))

        Next

        Remplace_Ctl_ASCII(tube)
        For i = 0 To 3
            FileGet(Num_Fich, mue(i))
        Next
        FileGet(Num_Fich, Long_Onde_Moy)
        FileGet(Num_Fich, Long_Onde_Ka1)
        FileGet(Num_Fich, Long_Onde_Ka2)
        FileGet(Num_Fich, Long_Onde_Kb)
        FileGet(Num_Fich, Ratio_Long_Onde)

        For i = 0 To 3
            FileGet(Num_Fich, Unite_Long_Onde(i))
        Next
        Remplace_Ctl_ASCII(Unite_Long_Onde)
        ' The wavelengths are kept in Å as the file gives them: every reader of Long_Onde_Moy
        ' takes Å and divides by 10 itself, as for the .xrdml and text files.
        FileGet(Num_Fich, RES_marge_beta)
        Ratio_Long_Onde_Beta = RES_marge_beta

        FileGet(Num_Fich, RES_Quality)

        ' 43 filler characters are skipped before the scan type character.
        For i = 0 To 42
            FileGet(Num_Fich, in_char)

        Next
        FileGet(Num_Fich, Res_Type_Char)

        RES_theta_param = 0


        Nb_Donnees_lu = 0
        ' Every scan header has the same fixed layout, apart from the variable skip driven by
        ' Res_Nb_Param_Profil_Asym.
        For numscan = 1 To Nb_Scans


            ' The progress bar is updated only on every tenth scan.
            If numscan Mod 10 = 0 Then active_PGB(numscan, Nb_Scans, 0, 0)

            Dim Scan_Lit As New Scan

            With Scan_Lit


                FileGet(Num_Fich, ResD1)
                FileGet(Num_Fich, res_int)
                ' At least three points are required, because the fit defaults below index
                ' Deux_theta(2) and Deux_theta(N − 3). The upper bound again uses the bytes
                ' remaining in the file.
                If res_int < 3 OrElse res_int > LOF(Num_Fich) - Seek(Num_Fich) + 1 Then
                    MsgBox("Pb during reading RAW file, incorrect number of data")
                    FileClose(Num_Fich)
                    Exit Sub
                End If
                .Nb_Donnees_lu = res_int
                .Zone_Index = 1

                .Pas_Regulier = True

                FileGet(Num_Fich, .Theta_Lu)

                .Theta_Lu_R4 = .Theta_Lu

                FileGet(Num_Fich, RES_theta_param)
                .Deux_theta_Ini = RES_theta_param

                FileGet(Num_Fich, RES_chi_param)
                FileGet(Num_Fich, RES_phi_param)

                FileGet(Num_Fich, RES_x_mot)
                FileGet(Num_Fich, RES_y_mot)
                FileGet(Num_Fich, RES_z_mot)

                ' The tilt angles are stored twice: in the shared khi/phi arrays at position
                ' numscan − 1, and on the scan itself.
                khi(numscan - 1) = RES_chi_param
                phi(numscan - 1) = RES_phi_param
                .Khi = RES_chi_param
                .Phi = RES_phi_param

                ' These shared fields are overwritten by each scan, so after the loop they hold
                ' the values from the last scan.
                Me.X_gonio = RES_x_mot
                Me.Y_gonio = RES_y_mot
                Me.Z_gonio = RES_z_mot


                FileGet(Num_Fich, lambda_min)

                ' The fixed runs of filler characters around these fields keep the reader aligned
                ' with the scan header layout.
                For i = 0 To 5
                    FileGet(Num_Fich, pas(i))
                Next

                For i = 0 To 1
                    FileGet(Num_Fich, in_char)
                Next

                FileGet(Num_Fich, lambda_max)

                For i = 0 To 5
                    FileGet(Num_Fich, pas_theo(i))
                Next

                For i = 0 To 1
                    FileGet(Num_Fich, in_char)
                Next

                FileGet(Num_Fich, RES_smallint)


                For i = 0 To 67
                    FileGet(Num_Fich, in_char)
                Next

                FileGet(Num_Fich, Res_Type_Scan)
                ' Like the goniometer positions, type_scan ends up holding the last scan's value.
                Me.type_scan = Res_Type_Scan

                For i = 0 To 3
                    FileGet(Num_Fich, in_char)

                Next
                FileGet(Num_Fich, res_pas_2theta)
                .Pas2theta = res_pas_2theta

                For i = 0 To 7
                    FileGet(Num_Fich, in_char)
                Next

                FileGet(Num_Fich, .Temps_PPas)

                FileGet(Num_Fich, RES_2th_offset)

                For i = 0 To 55
                    FileGet(Num_Fich, in_char)

                Next

                FileGet(Num_Fich, Res_Nb_Param_Profil_Asym)

                ' The skip length grows with the asymmetric profile parameter count:
                ' Res_Nb_Param_Profil_Asym + 44 characters, so a count of 4 skips 48.
                For i = 0 To Res_Nb_Param_Profil_Asym + 43
                    FileGet(Num_Fich, in_char)
                Next

                ' All per-point arrays get N elements, indices 0 to N − 1.
                ReDim .X_intensTOUT(.Nb_Donnees_lu - 1)
                ReDim .Deux_theta(.Nb_Donnees_lu - 1)
                ReDim .BkGd_intens(.Nb_Donnees_lu - 1)
                ReDim .BkGd_2theta(.Nb_Donnees_lu - 1)
                ReDim .I_Calcul(.Nb_Donnees_lu - 1)
                ReDim .DeuxTheta_Calcul(.Nb_Donnees_lu - 1)

                For i = 0 To .Nb_Donnees_lu - 1
                    ' The axis is built from the start angle and the step rather than read from
                    ' the file. With Deux_theta_Ini 20 and Pas2theta 0.02, point 3 lies at 20.06.
                    .Deux_theta(i) = i * .Pas2theta + .Deux_theta_Ini
                Next
                .Deux_theta_Fin = .Deux_theta(.Nb_Donnees_lu - 1)

                ' The intensities follow the scan header directly, one value per point in the
                ' element type of X_intensTOUT.
                For i = 0 To res_int - 1
                    FileGet(Num_Fich, .X_intensTOUT(i))

                Next
                .Deux_theta_Offset = 0
            End With

            With Scan_Lit

                ReDim .BkGd_intens(.Nb_Donnees_lu - 1)
                ReDim .BkGd_2theta(.Nb_Donnees_lu - 1)
                ReDim .I_Calcul(.Nb_Donnees_lu - 1)
                ReDim .DeuxTheta_Calcul(.Nb_Donnees_lu - 1)

                ReDim .BkGd_intens(.Nb_Donnees_lu - 1)
                ReDim .BkGd_2theta(.Nb_Donnees_lu - 1)
                ' These are the default fit controls given to every newly read scan.
                .Fit_Nb_Calls = 5000
                .Fit_Loops = 5
                .Fit_Big_Loops = 5
                .Fit_precision = 0.00001
                Dim i_phase As Integer
                Dim i_pk As Integer
                ' Every phase slot and peak slot gets the same defaults. Each peak window runs
                ' from Deux_theta(2) to Deux_theta(N − 3), trimming two points at each end; with N
                ' = 100 it covers indices 2 to 97.
                For i_phase = 0 To .Code_Phase.Length - 1
                    .Code_Phase(i_phase) = 7
                    .fit_delta_param_a(i_phase) = 0.5
                    .fit_delta_param_b(i_phase) = 0.5
                    .fit_delta_param_c(i_phase) = 0.5
                    .fit_delta_param_alpha(i_phase) = 0.5
                    .fit_delta_param_beta(i_phase) = 0.5
                    .fit_delta_param_gamma(i_phase) = 0.5
                    .fit_delta_fact_form(i_phase) = 0.002
                    .Fit_nb_planParPhase(i_phase) = 1
                    For i_pk = 0 To .Fit_peak_deb.GetLength(1) - 1
                        .Fit_peak_deb(i_phase, i_pk) = .Deux_theta(2)
                        .Fit_peak_fin(i_phase, i_pk) = .Deux_theta(.Nb_Donnees_lu - 3)
                        .Fit_hkl(i_phase, i_pk, 0) = 1
                        .Fit_hkl(i_phase, i_pk, 1) = 1
                        .Fit_hkl(i_phase, i_pk, 3) = 1
                        .Fit_FWHM(i_phase, i_pk) = 2
                        .Fit_intens(i_phase, i_pk) = 33
                        .fit_delta_FWHM(i_phase, i_pk) = 50
                        .fit_delta_intens(i_phase, i_pk) = 50
                    Next

                Next

                ' Only one phase is declared active, and phase 0 is set again explicitly.
                .Fit_nb_phase = 1
                .Code_Phase(0) = 7
                .fit_delta_param_a(0) = 0.5
                .fit_delta_param_b(0) = 0.5
                .fit_delta_param_c(0) = 0.5
                .fit_delta_param_alpha(0) = 0.5
                .fit_delta_param_beta(0) = 0.5
                .fit_delta_param_gamma(0) = 0.5
                .fit_delta_fact_form(0) = 0.002
                .Fit_nb_planParPhase(0) = 1
                .Fit_peak_deb(0, 0) = .Deux_theta(2)
                .Fit_peak_fin(0, 0) = .Deux_theta(.Nb_Donnees_lu - 3)
                .Fit_hkl(0, 0, 0) = 1
                .Fit_hkl(0, 0, 1) = 1
                .Fit_hkl(0, 0, 3) = 1

                .fit_delta_FWHM(0, 0) = 50
                .fit_delta_intens(0, 0) = 50
                ' The region of interest covers the whole scan. Its indices are 1-based, from 1 to
                ' N, while the angles come from array positions 0 and N − 1.
                .ROI_deb = .Deux_theta(0)
                .ROI_fin = .Deux_theta(.Nb_Donnees_lu - 1)
                .ROI_Indice_debut = 1
                .ROI_Indice_fin = .Nb_Donnees_lu
                .Deux_theta_Offset = 0

                ' Each scan gets the wavelengths as read, in Å.
                .Long_Onde_Moy = Long_Onde_Moy
                .Long_Onde_Ka1 = Long_Onde_Ka1
                .Long_Onde_Ka2 = Long_Onde_Ka2
                .Long_Onde_Kb = Long_Onde_Kb
                .Ratio_Long_Onde = Ratio_Long_Onde

                .Ratio_Long_Onde_Beta = Ratio_Long_Onde_Beta
            End With


            les_scans.Add(Scan_Lit)
            ' Nb_Donnees_lu tracks the longest scan, so La_Somme below can hold any scan's points.
            Nb_Donnees_lu = Math.Max(Nb_Donnees_lu, res_int)


        Next


        ' With zero scans this sizes La_Somme's arrays with an upper bound of −1, leaving them
        ' empty.
        ReDim La_Somme.X_intensTOUT(Nb_Donnees_lu - 1)


        ReDim La_Somme.Deux_theta(Nb_Donnees_lu - 1)

    End Sub

    ''' <summary>
    ''' Opens its own file, checks the marker and reads the section name. It then runs every section
    ''' reader whose key appears in that name, in the order listed, and closes the file on both the
    ''' error path and the normal path.
    ''' </summary>
    Private Sub ReadPULSETEC_ASMD(Nom_Fichier As String)
        'la premiere donnee se resume à un header de trois octects : 255.254.255
        Dim num_fich As Integer = FreeFile()

        Dim ichar As Byte
        Dim head0, head1, head2 As Byte
        Dim head_lu(2) As Byte
        head0 = 255 : head1 = 254 : head2 = 255

        FileOpen(num_fich, Nom_Fichier, OpenMode.Binary)

        FileGet(num_fich, head_lu)
        ' The byte after the marker gives the length of the section name.
        If head_lu(0) = head0 AndAlso head_lu(1) = head1 AndAlso head_lu(2) = head2 Then
            FileGet(num_fich, ichar)
        Else
            MsgBox("From Pulstec reading routine : the file is supposed to begin with a header.")
            FileClose(num_fich)
            Exit Sub
        End If
        Dim ichar_lu As Byte
        Dim ichar_car As Char
        Dim ichar_total As String
        ichar_total = ""
        ' Each name character is followed by a byte that is read and discarded; a length of 8
        ' reads 8 such pairs.
        For i = 0 To ichar - 1
            FileGet(num_fich, ichar_car)
            FileGet(num_fich, ichar_lu)
            ichar_total &= ichar_car
        Next


        ' These tests are independent, so a name containing several keys runs several readers one
        ' after another from the current position.
        If InStr(ichar_total, "ResultProfileData") > 0 Then
            ReadPULSETEC_ASMD_Profile(num_fich)
        End If
        If InStr(ichar_total, "ResultMeadData") > 0 Then
            ReadPULSETEC_ASMD_MeadData(num_fich)
        End If
        If InStr(ichar_total, "ResultOptimize") > 0 Then
            ReadPULSETEC_ASMD_Optimize(num_fich)
        End If

        If InStr(ichar_total, "TestCond") > 0 Then
            ReadPULSETEC_ASTP_TestCond_log(num_fich)

        End If
        If InStr(ichar_total, "CalibCoeff") > 0 Then
            ReadPULSETEC_SAI_CalibCoeff_Log(num_fich)
        End If
        FileClose(num_fich)

    End Sub

    ''' <summary>
    ''' Continues from the position left by ReadPULSETEC_ASMD. The first Nb_Scans value read here is
    ''' replaced by the per-block counts below.
    ''' </summary>
    Private Sub ReadPULSETEC_ASMD_Profile(Num_Fichier As Integer)
        Dim ichar As Integer
        FileGet(Num_Fichier, ichar)
        FileGet(Num_Fichier, Nb_Scans)

        FileGet(Num_Fichier, ichar)
        Dim Head_zone As Integer
        Dim ichar2 As Integer


        FileGet(Num_Fichier, ichar)
        NB_Zones = 1
        Dim Tab_Int() As Integer
        Dim ichar_car As Byte
        ' There are two zone blocks. Each holds ichar sub-blocks, and each sub-block has two
        ' bytes, a scan count and that many scans.
        For Head_zone = 0 To 1
            FileGet(Num_Fichier, ichar)

            For i = 0 To ichar - 1
                FileGet(Num_Fichier, ichar_car)
                FileGet(Num_Fichier, ichar_car)
                FileGet(Num_Fichier, Nb_Scans)


                For ind_scan = 0 To Nb_Scans - 1
                    Dim Scan_Lit As New Scan
                    With Scan_Lit
                        FileGet(Num_Fichier, ichar2)
                        FileGet(Num_Fichier, ichar)
                        ' Each point is a 4-byte Integer. The product is taken as Long so that a
                        ' large count cannot overflow; 600 points need 2400 bytes left. On failure
                        ' the method returns to ReadPULSETEC_ASMD, which still closes the file.
                        If ichar2 < 0 OrElse CLng(ichar2) * 4 > LOF(Num_Fichier) - Seek(Num_Fichier) + 1 Then
                            MsgBox("From Pulstec reading routine : incorrect number of data.")
                            Exit Sub
                        End If
                        .Nb_Donnees_lu = ichar2
                        .Pas_Regulier = False


                        ReDim .X_intensTOUT(.Nb_Donnees_lu - 1)
                        ReDim .Deux_theta(.Nb_Donnees_lu - 1)
                        ReDim .BkGd_intens(.Nb_Donnees_lu - 1)
                        ReDim .BkGd_2theta(.Nb_Donnees_lu - 1)
                        ReDim .I_Calcul(.Nb_Donnees_lu - 1)
                        ReDim .DeuxTheta_Calcul(.Nb_Donnees_lu - 1)
                        ReDim Tab_Int(.Nb_Donnees_lu - 1)

                        ' FileGet fills Tab_Int at the size set just above, reading one Integer
                        ' per point.
                        FileGet(Num_Fichier, Tab_Int)

                        For j = 0 To .Nb_Donnees_lu - 1
                            ' The points are stored in reverse order and divided by 100. Raw value
                            ' 12345 at j = 0 becomes 123.45 at the last index.
                            .X_intensTOUT(.Nb_Donnees_lu - 1 - j) = Tab_Int(j) / 100.0F
                        Next

                        .Deux_theta_Offset = 0
                    End With
                    ' Only scans from the first sub-block of zone PULSETEC_Data_Set are kept. The
                    ' others are still read, so that the file position advances past them.
                    If i = 0 And Head_zone = PULSETEC_Data_Set Then
                        les_scans.Add(Scan_Lit)
                    End If
                Next

            Next
        Next


    End Sub


End Class
