' Reads binary diffraction raw files and turns their measured ranges into pole figures held in
' class-level arrays. Two layouts are read: 'RAW1.01', and an older layout of 'RAW ' records. Each
' range is one khi ring of phi steps. Consecutive ranges whose theta differs by less than 0.001
' belong to the same figure, and a theta change starts the next one. A trailing byte area is then
' searched for each figure's hkl indices and background angles. Convert_to_TORVATRO or
' Convert_to_EXPF must run after a read, because they only copy the arrays that the last read
' filled.
Imports TORVATRO.Commun_JTEX
Imports TORVATRO.Commun_TORVATRO

Public Class Bruker_RRW

    ''' <summary>
    ''' These are upper bounds, not counts: arrays declared with (12), (91) and (361) hold 13
    ''' figures, 92 rings and 362 steps. The readers write rings and steps from index 1.
    ''' </summary>
    Private Const nbe_fig_max As Integer = 12
    Private Const nbe_cour_max As Integer = 91
    Private Const nbe_cases_max As Integer = 361

    ''' <summary>
    ''' Ring counter inside the figure being filled. Read_bin and read_RRW_H share this field across
    ''' ranges, while Read_bin_old_qui_marche and readSiemens_RRW_Complet shadow it with a local of
    ''' the same name.
    ''' </summary>
    Private num_cour As Integer

    ''' <summary>
    ''' Per-figure values, indexed by figure number. They are written when a theta change closes a
    ''' figure, and again for the last figure once the range loop has ended.
    ''' </summary>
    Private tempsCompt(nbe_fig_max) As Single
    Private Nbe_cases(nbe_fig_max) As Integer
    Private nbe_cour(nbe_fig_max) As Integer
    Private pasphi(nbe_fig_max) As Single
    Private pasKhi(nbe_fig_max) As Single
    ''' <summary>
    ''' Per-cell grids indexed (figure, ring, step). khi2 repeats the range's khi on every step, and
    ''' Phix2 holds each step's phi. bdf_inf2 and bdf_sup2 hold the range's two background values,
    ''' copied from step 1 to every step.
    ''' </summary>
    Private khi2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Private Phix2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Private bdf_inf2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Private bdf_sup2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Private tet(nbe_fig_max) As Single
    Private tet2(nbe_fig_max) As Single

    ''' <summary>
    ''' Beam-geometry values per figure. Read_bin copies three of them from header fields and sets
    ''' the fourth to 10. The other readers write the constants 1, 1, 6 and 10.
    ''' </summary>
    Private XRY_Collimateur_Largeur(nbe_fig_max) As Single
    Private XRY_Collimateur_Hauteur(nbe_fig_max) As Single
    Private XRY_Fentes_Largeur(nbe_fig_max) As Single
    Private XRY_Fentes_Hauteur(nbe_fig_max) As Single

    Private khi(nbe_fig_max, nbe_cour_max) As Single
    Private bdf_inf(nbe_fig_max, nbe_cour_max) As Single
    Private bdf_sup(nbe_fig_max, nbe_cour_max) As Single
    ''' <summary>
    ''' Background angles per figure. In Read_bin they come first from the type 1900 supplementary
    ''' header. They are then replaced by the doubles found after 'Peak and background' in the
    ''' trailing bytes, or by 20 and 40 when that text is not found.
    ''' </summary>
    Private tet2bdf_inf(nbe_fig_max) As Single
    Private tet2bdf_sup(nbe_fig_max) As Single
    ''' <summary>
    ''' Intensity per (figure, ring, step). The RAW1.01 readers divide it by the per-step time, and
    ''' read_RRW_H floors it at 0.1. Both converters treat a value below -999 as the end of the
    ''' valid rings.
    ''' </summary>
    Private intensite(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    ''' <summary>
    ''' Fixed-width text buffers of the file header, filled one Char at a time. Each read loop
    ''' covers exactly one field's width, so changing a loop bound shifts every later field.
    ''' </summary>
    Private caract(99) As Char
    Private test_caract(3) As Char
    Private entete_1(10) As Char
    Private entete_fig(20) As Char
    Private entete_nom_echantillon(59) As Char
    Private date_heure(20) As Char
    Private entete_commentaire(161) As Char
    Private Type_Tube_RX(4) As Char
    Private Type_Gonio(4) As Char
    Private car_seul As Char
    Private car_hkl(4) As Char
    Private Utilisateur(71) As Char
    Private Organisme(217) As Char
    Private caract_4(3) As Char
    Private Unite_Long_Onde(3) As Char
    Private Portabilite As Char
    Private car43(42) As Char
    Private Control_Diverg(5) As Char
    Private Control_Antiscat(5) As Char
    Private car2(1) As Char
    Private Balise(255, 512) As Char
    Private Arg_Balise(255, 512) As Byte
    Private Str_Balise(255) As String
    Private Nb_bal As Integer

    Private idumI(91) As Single
    Private idumS(91) As Single
    Private Khi_min(nbe_fig_max) As Single
    Private khi_max(nbe_fig_max) As Single
    Private Phi_min(nbe_fig_max) As Single
    Private Phi_max(nbe_fig_max) As Single
    Private Vitesse_phi(nbe_fig_max) As Single
    ''' <summary>
    ''' Cleared by the two 'RAW ' record readers over the last figure's rings and steps.
    ''' </summary>
    Private BDF_Lu(91, 361) As Single
    Private Nbe_donnees(nbe_fig_max) As Integer
    Private i_fig As Integer

    Private IStatus_Fichier As Integer
    Private Nb_Ranges As Integer
    Private ICode_Gonio As Integer
    Private ICode_Platine As Integer
    Private ICode_Passeur As Integer
    Private ICode_DACO As Integer
    Private ICode_Soller As Integer
    Private ICode_MonoChro_Avant As Integer
    Private ICode_Soller_Ar As Integer
    Private ICode_Film As Integer
    Private ICode_Beta As Integer
    Private ICode_MonoChro_Ar As Integer
    Private Long_Entete As Integer
    Private Nb_Donnees_lu As Integer
    Private ICode_Detecteur As Integer
    Private ICode_Scan As Integer
    Private ICode_Mvt As Integer


    Private Lon_totale_Entete_Sup As Integer
    Private Lon_Entete_Sup As Integer
    Private I_dummy As Integer
    ''' <summary>
    ''' Header values from the file or range read last. Many are read only to move the file position
    ''' past their bytes, and each new range overwrites them.
    ''' </summary>
    Private Rayon_Gonio As Single
    Private Fente_Divergence As Single
    Private Fente_Echant As Single
    Private Fente_Antiscat_Fix As Single
    Private Fente_Echant_Fix As Single
    Private Temps_PPas As Single
    Private Ratio_Long_Onde_Ter As Single
    Private Temps_Total_lu As Single
    Private Long_Onde_Moy As Double
    Private Long_Onde_Ka1 As Double
    Private Long_Onde_Ka2 As Double
    Private Long_Onde_Kb As Double
    Private Ratio_Long_Onde As Double
    Private Theta_Lu As Double
    Private DTheta As Double
    Private Theta_Lu_old As Double
    Private Dtheta_old As Double
    ''' <summary>
    ''' Khi and phi of each range, indexed from 1 by range or record number. In every reader, pasKhi
    ''' comes from Khi_RAW(2) - Khi_RAW(1), that is, from the first two ranges of the file.
    ''' </summary>
    Private Khi_RAW(361) As Double
    Private Phi_RAW(361) As Double
    Private X_RAW As Double
    Private Y_RAW As Double
    Private Z_RAW As Double
    Private Diverg_Slits As Double
    Private Antiscat_Slits As Double
    Private Pas_De_Mesure As Double
    Private Pas_De_Mesure_Secondaire As Double
    Private DelayBeforeMeas As Single
    Private TypeOfSuplHeader As Integer
    Private Compteur_Entete As Integer
    Private Mvt_Oscillation As Integer
    Private BfonfG As Single
    Private BfonfD As Single
    Private DThBfonfG As Single
    Private DThBfonfD As Single
    ''' <summary>
    ''' Miller indices per figure, stored as strings. The readers fill columns 0, 1 and 3, and both
    ''' converters copy those same three columns into Pole_Figure.hkl.
    ''' </summary>
    Private hkl(nbe_fig_max, 3) As String
    ''' <summary>
    ''' Figure count of the last read. Both converters loop from 0 to NBpolefigure - 1 over the
    ''' per-figure arrays.
    ''' </summary>
    Private NBpolefigure As Integer


    ''' <summary>
    ''' Reads each named file in turn into the shared arrays and hands files starting with 'RAW ' to
    ''' read_RRW_H. A failed check or any exception jumps to Lerreur after the file loop, so the
    ''' files after a bad one are not read.
    ''' </summary>
    Public Sub Read_bin(Nom_Fichier() As String)

        Dim Num_Fich As Integer
        Dim octet As Byte
        ' i_fig is set to -1 only here, before the file loop, and figures are written at i_fig +
        ' 1. The first figure is therefore index 0, and i_fig is not reset between files.
        i_fig = -1

        Dim totalsequence As Integer : Dim Nb_decal_sequence As Integer
        ' Base index for hkl and background angles. It grows by each file's sequence count at the
        ' end of that file's iteration.
        Dim sequence_num As Integer = 0
        Dim i As Integer : Dim ifich As Integer
        For ifich = 0 To Nom_Fichier.Count - 1
            Try
                Num_Fich = FreeFile()
                While True
                    Try
                        FileOpen(Num_Fich, Nom_Fichier(ifich), OpenMode.Binary, OpenAccess.Read)
                        Exit While
                    Catch ex As Exception
                        ' The Catch rethrows, so an open failure leaves the loop at once and
                        ' reaches the outer Catch, which jumps to Lerreur.
                        Throw
                    End Try
                End While
                ' Eight signature characters are read, but only the first seven are compared with
                ' 'RAW1.01'. A file whose first four characters are 'RAW ' takes the older record
                ' path instead.
                For i = 0 To 7
                    FileGet(Num_Fich, entete_1(i))
                Next
                If entete_1(0) & entete_1(1) & entete_1(2) & entete_1(3) & entete_1(4) & entete_1(5) & entete_1(6) <> "RAW1.01" Then

                    If entete_1(0) & entete_1(1) & entete_1(2) & entete_1(3) <> "RAW " Then
                        MsgBox("Pb during reading RRW file, incorrect version")
                        GoTo Lerreur
                    Else
                        'we have the old version 'RAW H'
                        FileClose(Num_Fich)
                        ' read_RRW_H reopens the file by name from its start, so the handle is
                        ' closed first. Continue For also skips the sequence_num update at the end
                        ' of this iteration.
                        read_RRW_H(Nom_Fichier(ifich))
                        Continue For
                    End If
                End If
                ' The status field must be exactly 1; any other value is treated as an unreadable
                ' file.
                FileGet(Num_Fich, IStatus_Fichier)
                If IStatus_Fichier <> 1 Then
                    MsgBox("Pb during reading RRW file, incorrect File Status")
                    GoTo Lerreur
                End If
                ' Khi_RAW and Phi_RAW are resized to slots 0 to Nb_Ranges, and ranges use slots 1
                ' upward. ReDim without Preserve drops the values of an earlier file.
                FileGet(Num_Fich, Nb_Ranges)
                ReDim Khi_RAW(Nb_Ranges)
                ReDim Phi_RAW(Nb_Ranges)
                ' Text fields are read one character at a time into fixed buffers, each loop bound
                ' being the field width.
                For i = 0 To 19
                    FileGet(Num_Fich, date_heure(i))
                Next
                For i = 0 To 71
                    FileGet(Num_Fich, Utilisateur(i))
                Next

                For i = 0 To 217
                    FileGet(Num_Fich, Organisme(i))
                Next
                For i = 0 To 59
                    FileGet(Num_Fich, entete_nom_echantillon(i))
                Next
                For i = 0 To 161
                    FileGet(Num_Fich, entete_commentaire(i))
                Next
                ' Instrument fields are read in the file's exact order and width: Integer and
                ' Single take four bytes and Double eight. Adding, removing or retyping any of
                ' these variables shifts every later read.
                FileGet(Num_Fich, ICode_Gonio)
                FileGet(Num_Fich, ICode_Platine)
                FileGet(Num_Fich, ICode_Passeur)
                FileGet(Num_Fich, ICode_DACO)
                FileGet(Num_Fich, Rayon_Gonio)
                FileGet(Num_Fich, Fente_Divergence)
                FileGet(Num_Fich, Fente_Echant)
                FileGet(Num_Fich, ICode_Soller)
                FileGet(Num_Fich, ICode_MonoChro_Avant)
                'read Fente_Echant_fixe but not filled by ADA "Experiment Window / Goniometer", so below we read the reading philosophy
                FileGet(Num_Fich, Fente_Antiscat_Fix)
                FileGet(Num_Fich, Fente_Echant_Fix)
                FileGet(Num_Fich, ICode_Soller_Ar)
                FileGet(Num_Fich, ICode_Film)
                FileGet(Num_Fich, ICode_Beta)
                FileGet(Num_Fich, ICode_MonoChro_Ar)
                For i = 0 To 3
                    FileGet(Num_Fich, Type_Tube_RX(i))
                Next
                For i = 0 To 3
                    FileGet(Num_Fich, caract_4(i))
                Next
                FileGet(Num_Fich, Long_Onde_Moy)
                FileGet(Num_Fich, Long_Onde_Ka1)
                FileGet(Num_Fich, Long_Onde_Ka2)
                FileGet(Num_Fich, Long_Onde_Kb)
                FileGet(Num_Fich, Ratio_Long_Onde)
                For i = 0 To 3
                    FileGet(Num_Fich, Unite_Long_Onde(i))
                Next
                FileGet(Num_Fich, Ratio_Long_Onde_Ter)
                FileGet(Num_Fich, Temps_Total_lu)
                ' Forty-three header bytes are read and dropped to reach Portabilite and then the
                ' first range header.
                For i = 0 To 42
                    FileGet(Num_Fich, octet)
                Next

                FileGet(Num_Fich, Portabilite)

                ' -999 marks that there is no reference theta yet; the first range replaces both
                ' values. Nb_decal_sequence starts at -1 and rises once per figure opened after
                ' the first, so + 2 later gives this file's sequence count.
                Theta_Lu_old = -999
                Dtheta_old = -999
                Nb_decal_sequence = -1
                ' Each pass reads one range header and then its Nb_Donnees_lu intensities. The
                ' file pointer must end exactly at the next range header, so every skipped byte
                ' count below keeps that alignment.
                For rg = 1 To Nb_Ranges
                    FileGet(Num_Fich, Long_Entete)
                    FileGet(Num_Fich, Nb_Donnees_lu)
                    FileGet(Num_Fich, Theta_Lu)
                    FileGet(Num_Fich, DTheta)
                    FileGet(Num_Fich, Khi_RAW(rg))
                    FileGet(Num_Fich, Phi_RAW(rg))
                    FileGet(Num_Fich, X_RAW)
                    FileGet(Num_Fich, Y_RAW)
                    FileGet(Num_Fich, Z_RAW)
                    FileGet(Num_Fich, Diverg_Slits)
                    For i = 0 To 5
                        FileGet(Num_Fich, Control_Diverg(i))
                    Next
                    ' The two characters after each six-character control name are read into car2
                    ' and dropped, moving past the rest of that field.
                    FileGet(Num_Fich, car2(0))
                    FileGet(Num_Fich, car2(1))
                    FileGet(Num_Fich, Antiscat_Slits)
                    For i = 0 To 5
                        FileGet(Num_Fich, Control_Antiscat(i))
                    Next
                    FileGet(Num_Fich, car2(0))
                    FileGet(Num_Fich, car2(1))
                    FileGet(Num_Fich, ICode_Detecteur)
                    'Lire en trois fois : 68+4
                    For i = 0 To 67
                        ' These 68 skipped bytes lead to ICode_Scan, which sets the half-step phi
                        ' offset applied to this range.
                        FileGet(Num_Fich, octet)
                    Next
                    FileGet(Num_Fich, ICode_Scan)
                    For i = 0 To 3
                        FileGet(Num_Fich, octet)
                    Next

                    FileGet(Num_Fich, Pas_De_Mesure)
                    FileGet(Num_Fich, Pas_De_Mesure_Secondaire)
                    FileGet(Num_Fich, Temps_PPas)
                    ' A per-step time below 0.001 is replaced by 1. The later division then leaves
                    ' the counts as read instead of dividing by zero or by a tiny value.
                    If Temps_PPas < 0.001 Then
                        Temps_PPas = 1
                    End If

                    FileGet(Num_Fich, ICode_Mvt)
                    ' Only movement code 5 is accepted. Any other code goes to the outer Else and
                    ' so to Lerreur, which abandons this file and all remaining ones.
                    If ICode_Mvt = 5 Then
                        FileGet(Num_Fich, DelayBeforeMeas)
                        For i = 0 To 51
                            FileGet(Num_Fich, octet)
                        Next
                        ' Total byte length of all supplementary header blocks of this range. It
                        ' sits between two skipped areas of 52 and 44 bytes.
                        FileGet(Num_Fich, Lon_totale_Entete_Sup)
                        For i = 1 To 44
                            FileGet(Num_Fich, octet)
                        Next
                        If Lon_totale_Entete_Sup > 0 Then

                            Compteur_Entete = 0

                            ' Blocks are read until the sum of their declared lengths reaches the
                            ' total. Each declared length includes the block's own type and length
                            ' fields.
                            While Compteur_Entete < Lon_totale_Entete_Sup
                                FileGet(Num_Fich, TypeOfSuplHeader)
                                Select Case TypeOfSuplHeader
                                    ' The type, the length, two Singles, four skipped bytes and
                                    ' two more Singles take 28 bytes. The skip loop starting at 29
                                    ' therefore discards the remaining Lon_Entete_Sup - 28 bytes;
                                    ' a 40-byte block leaves 12 to skip.
                                    Case 1900
                                        FileGet(Num_Fich, Lon_Entete_Sup)
                                        FileGet(Num_Fich, DThBfonfG)
                                        FileGet(Num_Fich, DThBfonfD)
                                        For i = 1 To 4
                                            FileGet(Num_Fich, octet)
                                        Next
                                        FileGet(Num_Fich, BfonfG)
                                        FileGet(Num_Fich, BfonfD)
                                        For i = 29 To Lon_Entete_Sup
                                            FileGet(Num_Fich, octet)
                                        Next
                                        Compteur_Entete += Lon_Entete_Sup
                                    Case Else
                                        ' Only the type and length fields (8 bytes) are read, so
                                        ' counting from 9 discards the other Lon_Entete_Sup - 8
                                        ' bytes. For example, a 24-byte block of another type
                                        ' skips 16.
                                        FileGet(Num_Fich, Lon_Entete_Sup)
                                        For i = 9 To Lon_Entete_Sup
                                            FileGet(Num_Fich, octet)
                                        Next
                                        Compteur_Entete += Lon_Entete_Sup
                                End Select
                            End While
                        Else

                            ' With no supplementary headers, the background values are set to zero
                            ' so that those of the previous range do not carry into this one.
                            DThBfonfG = 0
                            DThBfonfD = 0
                            BfonfG = 0
                            BfonfD = 0
                        End If
                        ' On the first range the reference theta and two-theta are taken from it
                        ' and num_cour starts at -1. When more ranges follow, the match test below
                        ' raises it to 0, and the ring is stored at index 1.
                        If rg = 1 Then
                            Theta_Lu_old = Theta_Lu
                            Dtheta_old = DTheta
                            num_cour = -1
                        End If
                        ' A range within 0.001 of the reference theta is the next ring of the
                        ' current figure, unless it is the last range, which always takes the Else
                        ' path. Example with theta A, A, B, B: rings go 0 then 1. Range 3 closes
                        ' figure 0 with nbe_cour 2 and opens figure 1 at ring 0. Range 4 closes
                        ' figure 1 with nbe_cour 2.
                        If Math.Abs(Theta_Lu_old - Theta_Lu) < 0.001 And rg < Nb_Ranges Then
                            num_cour += 1
                        Else

                            If rg = Nb_Ranges Then
                                num_cour += 1
                            End If
                            ' Summary of the figure being closed. The + 1 turns the 0-based ring
                            ' counter into a ring count.
                            nbe_cour(i_fig + 1) = num_cour + 1
                            Nbe_cases(i_fig + 1) = Nb_Donnees_lu
                            Nbe_donnees(i_fig + 1) = nbe_cour(i_fig + 1) * Nbe_cases(i_fig + 1)
                            ' The khi step always comes from the file's first two ranges,
                            ' whichever figure is being closed.
                            pasKhi(i_fig + 1) = Khi_RAW(2) - Khi_RAW(1)
                            pasphi(i_fig + 1) = Pas_De_Mesure
                            tet(i_fig + 1) = Theta_Lu_old
                            tet2(i_fig + 1) = Dtheta_old


                            tet2bdf_inf(i_fig + 1) = DThBfonfG
                            tet2bdf_sup(i_fig + 1) = DThBfonfD

                            XRY_Collimateur_Largeur(i_fig + 1) = Fente_Divergence
                            XRY_Collimateur_Hauteur(i_fig + 1) = Fente_Antiscat_Fix

                            XRY_Fentes_Largeur(i_fig + 1) = Antiscat_Slits
                            XRY_Fentes_Hauteur(i_fig + 1) = 10

                            Theta_Lu_old = Theta_Lu
                            Dtheta_old = DTheta


                            ' A new figure is opened only when theta changes before the last
                            ' range. The last range stays in the current figure after that
                            ' figure's summary is written.
                            If rg < Nb_Ranges Then
                                num_cour = 0
                                i_fig += 1
                                Nb_decal_sequence += 1
                            End If

                        End If
                        ' Background values go into step 1 first, and the loop below then copies
                        ' them to every step of the ring.
                        bdf_inf2(i_fig + 1, num_cour + 1, 1) = BfonfG
                        bdf_sup2(i_fig + 1, num_cour + 1, 1) = BfonfD

                        For cpt = 1 To Nb_Donnees_lu

                            ' Intensities follow the range header directly, one Single per step,
                            ' in step order.
                            FileGet(Num_Fich, intensite(i_fig + 1, num_cour + 1, cpt))

                        Next
                        For cpt = 1 To Nb_Donnees_lu
                            intensite(i_fig + 1, num_cour + 1, cpt) = intensite(i_fig + 1, num_cour + 1, cpt) / Temps_PPas
                        Next
                        For cpt = 1 To Nb_Donnees_lu
                            khi2(i_fig + 1, num_cour + 1, cpt) = Khi_RAW(rg)
                            ' Phi is the step size times the step's 0-based index, shifted by half
                            ' a step per unit of ICode_Scan. With Pas_De_Mesure 5 and ICode_Scan 1
                            ' the phis are 2.5, 7.5, 12.5 and so on; with ICode_Scan 0 they are 0,
                            ' 5, 10.
                            Phix2(i_fig + 1, num_cour + 1, cpt) = Pas_De_Mesure * (ICode_Scan * 0.5 + (cpt - 1))
                            bdf_inf2(i_fig + 1, num_cour + 1, cpt) = bdf_inf2(i_fig + 1, num_cour + 1, 1)
                            bdf_sup2(i_fig + 1, num_cour + 1, cpt) = bdf_sup2(i_fig + 1, num_cour + 1, 1)
                        Next
                        ' After the last range num_cour is raised once more. The post-loop summary
                        ' stores num_cour as is, and this makes it the ring count: 2 in the A, A,
                        ' B, B example.
                        If rg = Nb_Ranges Then
                            num_cour += 1
                        End If

                    Else

                        GoTo Lerreur
                    End If


                Next

                ' The last figure stays at index i_fig + 1, because i_fig is not raised after it,
                ' so i_fig + 2 figures exist. totalsequence counts this file's figures by the same
                ' rule.
                NBpolefigure = i_fig + 1 + 1
                totalsequence = Nb_decal_sequence + 1 + 1

                Nb_bal = 0
                i = 0
                Dim bytes(20000) As Byte
                Dim val As Integer
                Dim Str_bytes As String
                Dim offset As Integer

                Str_bytes = ""
                i = 0
                Dim Ipos(10) As Integer
                Dim Ipos_t As Integer
                ' Everything after the last range, up to 19999 bytes, goes into bytes and is
                ' mirrored one character per byte in Str_bytes. A 1-based InStr position p in the
                ' string therefore matches bytes(p - 1).
                While (Not EOF(Num_Fich)) And i < 19999
                    FileGet(Num_Fich, bytes(i))
                    Str_bytes = Str_bytes & Chr(bytes(i))

                    i += 1
                End While

                FileClose(Num_Fich)

                'First offset and next offset depends on gonio code
                val = 94 : offset = 1
                'We read hkl in array 'bytes' for every sequences (i=0 to i=total-1)

                For i = 0 To totalsequence - 1
                    ' Each search starts at offset, which is moved past the previous match, so the
                    ' i-th search finds the i-th 'Pole Figure ' block.
                    Ipos_t = InStr(offset, Str_bytes, "Pole Figure ")
                    ' When no block is found, offset is left unchanged, so every later search in
                    ' this file also fails. The remaining figures get 7 in their hkl columns and
                    ' keep Ipos at 0.
                    If Ipos_t = 0 Then
                        MsgBox("(hkl) is missing for pole figure num. " & i.ToString())
                        hkl(sequence_num + i, 0) = 7
                        hkl(sequence_num + i, 1) = 7
                        hkl(sequence_num + i, 3) = 7
                    Else
                        ' offset - 1 is the 0-based index of the byte 94 places after the match's
                        ' first letter, and that byte's value moves offset on to the index data.
                        ' Example: a match at position 101 gives offset 195; if bytes(194) is 6,
                        ' offset becomes 201 and the indices are read from bytes(201) to
                        ' bytes(212).
                        offset = Ipos_t + val
                        offset += bytes(offset - 1)
                        Ipos(i) = offset
                        ' Each index is a 4-byte little-endian integer: bytes 03 00 00 00 give 3.
                        ' k starts four bytes later and l eight bytes later, and l goes into
                        ' column 3.
                        I_dummy = (CInt(bytes(offset))) + (CInt(bytes(offset + 1))) * 256 + (CInt(bytes(offset + 2))) * 256 * 256 + (CInt(bytes(offset + 3))) * 256 * 256 * 256
                        hkl(sequence_num + i, 0) = I_dummy.ToString()
                        I_dummy = (CInt(bytes(offset + 4))) + (CInt(bytes(offset + 5))) * 256 + (CInt(bytes(offset + 6))) * 256 * 256 + (CInt(bytes(offset + 7))) * 256 * 256 * 256
                        hkl(sequence_num + i, 1) = I_dummy.ToString()
                        I_dummy = (CInt(bytes(offset + 8))) + (CInt(bytes(offset + 9))) * 256 + (CInt(bytes(offset + 10))) * 256 * 256 + (CInt(bytes(offset + 11))) * 256 * 256 * 256
                        hkl(sequence_num + i, 3) = I_dummy.ToString()
                    End If
                Next
                val = 53 : offset = 1
                For i = 0 To totalsequence - 1
                    ' Each figure's search starts at the position recorded for its hkl block, so
                    ' it finds the first 'Peak and background' text after that block. A figure
                    ' whose Ipos is 0 skips the search and takes the defaults 20 and 40.
                    Ipos_t = If(Ipos(i) = 0, 0, InStr(Ipos(i), Str_bytes, "Peak and background"))
                    If Ipos_t = 0 Then
                        MsgBox("Peak and background is missing for pole figure num. " & i.ToString())
                        tet2bdf_inf(sequence_num + i) = 20
                        tet2bdf_sup(sequence_num + i) = 40
                    Else
                        ' The two doubles start 61 and 69 bytes after the match's first letter:
                        ' offset + 7 equals Ipos_t + 60, used as a 0-based index. They replace the
                        ' angles taken from the type 1900 header.
                        offset = Ipos_t + val
                        tet2bdf_inf(sequence_num + i) = BitConverter.ToDouble(bytes, offset + 7)
                        tet2bdf_sup(sequence_num + i) = BitConverter.ToDouble(bytes, offset + 15)
                    End If
                Next


                ' Writes the last figure's summary again, this time with the last range's theta.
                ' num_cour already holds the ring count here.
                nbe_cour(i_fig + 1) = num_cour
                Nbe_cases(i_fig + 1) = Nb_Donnees_lu
                Nbe_donnees(i_fig + 1) = nbe_cour(i_fig + 1) * Nbe_cases(i_fig + 1)
                pasKhi(i_fig + 1) = Khi_RAW(2) - Khi_RAW(1)
                pasphi(i_fig + 1) = Pas_De_Mesure
                tet(i_fig + 1) = Theta_Lu
                tet2(i_fig + 1) = DTheta

                XRY_Collimateur_Largeur(i_fig + 1) = Fente_Divergence
                XRY_Collimateur_Hauteur(i_fig + 1) = Fente_Antiscat_Fix

                XRY_Fentes_Largeur(i_fig + 1) = Antiscat_Slits
                XRY_Fentes_Hauteur(i_fig + 1) = 10

            Catch ex As Exception
                GoTo Lerreur
            End Try

            ' Moves the base index for hkl and background angles past this file's figures before
            ' the next file.
            sequence_num += totalsequence
        Next

        Exit Sub
' Reached from any failed check or exception. The dialog's answer changes nothing that follows,
' and the file is closed before the method returns.
Lerreur:
        Dim txt_mess As String = "The 'RRW' file could not be properly read, please check the format or contact the TORVATRO team."
        Dim Is_Continue As Boolean = False
        Dim Is_Exit As Boolean = False
        Dim my_message As New MessageBox(txt_mess, Is_Continue, Is_Exit, "echec")
        Dim result As System.Windows.Forms.DialogResult = my_message.ShowDialog()

        If result = DialogResult.Yes Then
        ElseIf result = DialogResult.No Then

        Else

        End If

        FileClose(Num_Fich)

    End Sub
    ''' <summary>
    ''' Reads one RAW1.01 file. Each range must carry exactly one supplementary header, of type
    ''' 1900. Compared with Read_bin it writes constant beam-geometry values, applies no half-step
    ''' phi shift, and indexes hkl and background angles directly by figure number.
    ''' </summary>
    Public Sub Read_bin_old_qui_marche(ByVal Nom_Fichier As String)

        Dim i As Integer

        Dim Num_Fich As Integer
        Num_Fich = FreeFile()
        Try

            ' The Catch is empty, so a failing open is retried in the loop until it succeeds.
            While True
                Try
                    FileOpen(Num_Fich, Nom_Fichier, OpenMode.Binary, OpenAccess.Read)
                    Exit While
                Catch ex As Exception
                End Try
            End While

            For i = 0 To 7
                FileGet(Num_Fich, entete_1(i))
            Next
            If entete_1(0) & entete_1(1) & entete_1(2) & entete_1(3) & entete_1(4) & entete_1(5) & entete_1(6) <> "RAW1.01" Then
                ' Here the fallback test compares five characters, 'RAW H', rather than four.
                If entete_1(0) & entete_1(1) & entete_1(2) & entete_1(3) & entete_1(4) <> "RAW H" Then
                    MsgBox("Pb during reading RAW file, incorrect version")
                    GoTo Lerreur
                Else 'Version plus ancienne 'RAW H', cas dans JEX test_set_Siemens2
                    FileClose(Num_Fich)
                    read_RRW_H(Nom_Fichier)
                    Exit Sub
                End If

            End If
            FileGet(Num_Fich, IStatus_Fichier)
            If IStatus_Fichier <> 1 Then
                MsgBox("Pb during reading RRW file, incorrect File Status")
                GoTo Lerreur
            End If
            FileGet(Num_Fich, Nb_Ranges)
            ReDim Khi_RAW(Nb_Ranges)
            ReDim Phi_RAW(Nb_Ranges)
            For i = 0 To 19
                FileGet(Num_Fich, date_heure(i))
            Next
            For i = 0 To 71
                FileGet(Num_Fich, Utilisateur(i))
            Next

            For i = 0 To 217
                FileGet(Num_Fich, Organisme(i))
            Next
            For i = 0 To 59
                FileGet(Num_Fich, entete_nom_echantillon(i))
            Next
            For i = 0 To 161
                FileGet(Num_Fich, entete_commentaire(i))
            Next

            FileGet(Num_Fich, ICode_Gonio)
            ' Only code 21 fills Type_Gonio; any other code leaves its previous contents.
            If ICode_Gonio = 21 Then
                Type_Gonio(0) = " "c
                Type_Gonio(1) = "D"
                Type_Gonio(2) = "8"
                Type_Gonio(3) = " "
            End If
            FileGet(Num_Fich, ICode_Platine)
            FileGet(Num_Fich, ICode_Passeur)
            FileGet(Num_Fich, ICode_DACO)
            FileGet(Num_Fich, Rayon_Gonio)
            FileGet(Num_Fich, Fente_Divergence)
            FileGet(Num_Fich, Fente_Echant)
            FileGet(Num_Fich, ICode_Soller)
            FileGet(Num_Fich, ICode_MonoChro_Avant)
            'read Fente_Echant_fixe but not filled by ADA "Experiment Window / Goniometer", so below we read the reading philosophy
            FileGet(Num_Fich, Fente_Antiscat_Fix)
            FileGet(Num_Fich, Fente_Echant_Fix)
            FileGet(Num_Fich, ICode_Soller_Ar)
            FileGet(Num_Fich, ICode_Film)
            FileGet(Num_Fich, ICode_Beta)
            FileGet(Num_Fich, ICode_MonoChro_Ar)
            For i = 0 To 3
                FileGet(Num_Fich, Type_Tube_RX(i))
            Next
            For i = 0 To 3
                FileGet(Num_Fich, caract_4(i))
            Next
            FileGet(Num_Fich, Long_Onde_Moy)
            FileGet(Num_Fich, Long_Onde_Ka1)
            FileGet(Num_Fich, Long_Onde_Ka2)
            FileGet(Num_Fich, Long_Onde_Kb)
            FileGet(Num_Fich, Ratio_Long_Onde)
            For i = 0 To 3
                FileGet(Num_Fich, Unite_Long_Onde(i))
            Next
            FileGet(Num_Fich, Ratio_Long_Onde_Ter)
            FileGet(Num_Fich, Temps_Total_lu)
            For i = 0 To 42
                FileGet(Num_Fich, car43(i))
            Next

            FileGet(Num_Fich, Portabilite)
            Dim num_cour As Integer

            Theta_Lu_old = -999
            Dtheta_old = -999
            i_fig = -1
            For rg = 1 To Nb_Ranges
                FileGet(Num_Fich, Long_Entete)
                FileGet(Num_Fich, Nb_Donnees_lu)
                FileGet(Num_Fich, Theta_Lu)
                FileGet(Num_Fich, DTheta)
                FileGet(Num_Fich, Khi_RAW(rg))
                FileGet(Num_Fich, Phi_RAW(rg))
                FileGet(Num_Fich, X_RAW)
                FileGet(Num_Fich, Y_RAW)
                FileGet(Num_Fich, Z_RAW)
                FileGet(Num_Fich, Diverg_Slits)
                For i = 0 To 5
                    FileGet(Num_Fich, Control_Diverg(i))
                Next
                FileGet(Num_Fich, car2(0))
                FileGet(Num_Fich, car2(1))
                FileGet(Num_Fich, Antiscat_Slits)
                For i = 0 To 5
                    FileGet(Num_Fich, Control_Antiscat(i))
                Next
                FileGet(Num_Fich, car2(0))
                FileGet(Num_Fich, car2(1))
                FileGet(Num_Fich, ICode_Detecteur)
                'Lire en trois fois : 68+4
                For i = 0 To 67
                    FileGet(Num_Fich, car_seul)
                Next
                FileGet(Num_Fich, ICode_Scan)
                For i = 0 To 3
                    FileGet(Num_Fich, car_seul)
                Next

                FileGet(Num_Fich, Pas_De_Mesure)
                FileGet(Num_Fich, Pas_De_Mesure_Secondaire)
                FileGet(Num_Fich, Temps_PPas)
                If Temps_PPas < 0.001 Then
                    Temps_PPas = 1
                End If

                FileGet(Num_Fich, ICode_Mvt)
                If ICode_Mvt = 5 Then
                    FileGet(Num_Fich, DelayBeforeMeas)
                    For i = 0 To 51
                        FileGet(Num_Fich, car_seul)
                    Next
                    ' This is the total supplementary length, but the block's own length read
                    ' below overwrites it.
                    FileGet(Num_Fich, Lon_Entete_Sup)
                    For i = 1 To 44
                        FileGet(Num_Fich, car_seul)
                    Next
                    ' A single block is read and must be type 1900. After its 28 bytes, exactly
                    ' nbe_fig_max (12) bytes are skipped, so the file stays aligned only when that
                    ' block is 40 bytes long.
                    FileGet(Num_Fich, TypeOfSuplHeader)
                    If TypeOfSuplHeader <> 1900 Then
                        GoTo Lerreur
                    End If
                    FileGet(Num_Fich, Lon_Entete_Sup)
                    FileGet(Num_Fich, DThBfonfG)
                    FileGet(Num_Fich, DThBfonfD)
                    For i = 1 To 4
                        FileGet(Num_Fich, car_seul)
                    Next
                    FileGet(Num_Fich, BfonfG)
                    FileGet(Num_Fich, BfonfD)

                    For i = 1 To nbe_fig_max
                        FileGet(Num_Fich, car_seul)
                    Next
                    If rg = 1 Then
                        Theta_Lu_old = Theta_Lu
                        Dtheta_old = DTheta
                        num_cour = -1
                    End If
                    ' With no last-range test, a matching final range simply becomes the next
                    ' ring. A theta change closes the previous figure with num_cour + 1 rings and
                    ' starts the new one at ring 0.
                    If Math.Abs(Theta_Lu_old - Theta_Lu) < 0.001 And rg < Nb_Ranges Then
                        num_cour += 1
                    Else

                        nbe_cour(i_fig + 1) = num_cour + 1
                        Nbe_cases(i_fig + 1) = Nb_Donnees_lu
                        Nbe_donnees(i_fig + 1) = nbe_cour(i_fig + 1) * Nbe_cases(i_fig + 1)
                        pasKhi(i_fig + 1) = Khi_RAW(2) - Khi_RAW(1)
                        pasphi(i_fig + 1) = Pas_De_Mesure
                        tet(i_fig + 1) = Theta_Lu_old
                        tet2(i_fig + 1) = Dtheta_old


                        tet2bdf_inf(i_fig + 1) = DThBfonfG
                        tet2bdf_sup(i_fig + 1) = DThBfonfD

                        XRY_Collimateur_Largeur(i_fig + 1) = 1
                        XRY_Collimateur_Hauteur(i_fig + 1) = 1

                        XRY_Fentes_Largeur(i_fig + 1) = 6
                        XRY_Fentes_Hauteur(i_fig + 1) = 10

                        i_fig += 1
                        Theta_Lu_old = Theta_Lu
                        Dtheta_old = DTheta
                        num_cour = 0
                    End If
                    bdf_inf2(i_fig + 1, num_cour + 1, 1) = BfonfG
                    bdf_sup2(i_fig + 1, num_cour + 1, 1) = BfonfD

                    For cpt = 1 To Nb_Donnees_lu
                        FileGet(Num_Fich, intensite(i_fig + 1, num_cour + 1, cpt))
                    Next
                    For cpt = 1 To Nb_Donnees_lu
                        intensite(i_fig + 1, num_cour + 1, cpt) = intensite(i_fig + 1, num_cour + 1, cpt) / Temps_PPas
                    Next
                    For cpt = 1 To Nb_Donnees_lu
                        khi2(i_fig + 1, num_cour + 1, cpt) = Khi_RAW(rg)
                        ' Phi starts at 0 for step 1, without the ICode_Scan half-step shift used
                        ' by Read_bin.
                        Phix2(i_fig + 1, num_cour + 1, cpt) = Pas_De_Mesure * (cpt - 1)
                        bdf_inf2(i_fig + 1, num_cour + 1, cpt) = bdf_inf2(i_fig + 1, num_cour + 1, 1)
                        bdf_sup2(i_fig + 1, num_cour + 1, cpt) = bdf_sup2(i_fig + 1, num_cour + 1, 1)
                    Next
                Else

                    GoTo Lerreur
                End If


            Next


            NBpolefigure = i_fig + 1


            Nb_bal = 0
            i = 0
            Dim bytes(20000) As Byte
            Dim val As Integer
            Dim Str_bytes As String
            Dim offset As Integer

            Str_bytes = ""
            i = 0
            Dim Ipos(10) As Integer
            Dim Ipos_t As Integer
            While (Not EOF(Num_Fich)) And i < 19999
                FileGet(Num_Fich, bytes(i))
                Str_bytes = Str_bytes & Chr(bytes(i))

                i += 1
            End While

            FileClose(Num_Fich)

            'First offset and next offset depends on gonio code
            val = 94 : offset = 1
            'We read hkl in array 'bytes' for every sequences (i=0 to i=total-1)

            For i = 0 To NBpolefigure - 1
                Ipos_t = InStr(offset, Str_bytes, "Pole Figure ")
                If Ipos_t = 0 Then
                    MsgBox("(hkl) is missing for pole figure num. " & i.ToString())
                    hkl(i, 0) = 7
                    hkl(i, 1) = 7
                    hkl(i, 3) = 7
                Else
                    offset = Ipos_t + val
                    offset += bytes(offset - 1)
                    Ipos(i) = offset
                    I_dummy = (CInt(bytes(offset))) + (CInt(bytes(offset + 1))) * 256 + (CInt(bytes(offset + 2))) * 256 * 256 + (CInt(bytes(offset + 3))) * 256 * 256 * 256
                    hkl(i, 0) = I_dummy.ToString()
                    I_dummy = (CInt(bytes(offset + 4))) + (CInt(bytes(offset + 5))) * 256 + (CInt(bytes(offset + 6))) * 256 * 256 + (CInt(bytes(offset + 7))) * 256 * 256 * 256
                    hkl(i, 1) = I_dummy.ToString()
                    I_dummy = (CInt(bytes(offset + 8))) + (CInt(bytes(offset + 9))) * 256 + (CInt(bytes(offset + 10))) * 256 * 256 + (CInt(bytes(offset + 11))) * 256 * 256 * 256
                    hkl(i, 3) = I_dummy.ToString()
                End If
            Next
            val = 53 : offset = 1
            For i = 0 To NBpolefigure - 1
                Ipos_t = InStr(Ipos(i), Str_bytes, "Peak and background")
                If Ipos_t = 0 Then
                    MsgBox("Peak and background is missing for pole figure num. " & i.ToString())
                    tet2bdf_inf(i) = 20
                    tet2bdf_sup(i) = 40
                Else
                    offset = Ipos_t + val
                    tet2bdf_inf(i) = BitConverter.ToDouble(bytes, offset + 7)
                    tet2bdf_sup(i) = BitConverter.ToDouble(bytes, offset + 15)
                End If
            Next

            nbe_cour(i_fig + 1) = num_cour
            Nbe_cases(i_fig + 1) = Nb_Donnees_lu
            Nbe_donnees(i_fig + 1) = nbe_cour(i_fig + 1) * Nbe_cases(i_fig + 1)
            pasKhi(i_fig + 1) = Khi_RAW(2) - Khi_RAW(1)
            pasphi(i_fig + 1) = Pas_De_Mesure
            tet(i_fig + 1) = Theta_Lu
            tet2(i_fig + 1) = DTheta

            XRY_Collimateur_Largeur(i_fig + 1) = 1
            XRY_Collimateur_Hauteur(i_fig + 1) = 1

            XRY_Fentes_Largeur(i_fig + 1) = 6
            XRY_Fentes_Hauteur(i_fig + 1) = 10
        Catch ex As Exception
            ' The exception text is shown first; the general failure message then follows at
            ' Lerreur.
            MsgBox("erreur old : " & ex.ToString())
            GoTo Lerreur

        End Try
        ' The jump to Lnorm skips the error message on success, so Lerreur runs only after an
        ' explicit GoTo.
        GoTo Lnorm
Lerreur:

        MsgBox("The 'RRW' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
        FileClose(Num_Fich)
Lnorm:
    End Sub
    '# vb.net logicpart # BRUKER RRW

    Private Sub readSiemens_RRW_Complet(ByVal Nom_Fichier As String)

        ' Reads a RAW1.01 file, decoding the whole range header field by field and naming
        ' supplementary header types 1900, 100, 110 and 120. It uses local i_fig and num_cour, and
        ' i_fig starts at 0, so the first figure is written at index 1; hkl and background angles
        ' are also indexed from 1.
        Dim Num_Fich As Integer
        Num_Fich = FreeFile()
        Dim i As Integer

        Dim Theta_Lu_precedent As Double
        Dim DTheta_precedent As Double
        Dim i_fig As Integer
        Dim num_cour As Integer
        Dim i_dummy1 As Integer

        Dim entete_1(7) As Char
        Dim car_4(3) As Char
        Dim car_8(7) As Char
        Dim Control_File_Name(5) As Char

        Dim Theta_Count_Max_F1 As Single
        Dim Time_Count_Max_F1 As Single
        Dim Theta_Count_Min_F1 As Single
        Dim Time_Count_Min_F1 As Single
        Dim Theta_min_F1 As Integer
        Dim Muisp_X_Max_F1 As Single
        Dim Muisp_Y_Max_F1 As Single
        Dim BlocFin As Single
        Dim TypeBlocFin As Single
        Dim Type1700 As Single

        Dim Mvt_Reel_1 As Single
        Dim Mvt_Reel_2 As Single
        Dim Mvt_Reel_3 As Single
        Dim Mvt_Reel_4 As Single
        Dim Mvt_Reel_5 As Single
        Dim Mvt_Reel_6 As Single
        Dim Mvt_Reel_7 As Single
        Dim Mvt_Entier_1 As Integer
        Dim Mvt_Double_1 As Double
        Dim Mvt_Entier_2 As Integer
        Dim Mvt_Entier_3 As Integer
        Dim Lon_Entetes_Sup As Integer
        Dim Mvt_Reel_8 As Single
        Dim Mvt_Entier_4 As Integer
        Dim Mvt_Double_2 As Double
        Dim Compteur_Sup As Integer

        Try

            Num_Fich = FreeFile()
            While True
                Try
                    FileOpen(Num_Fich, Nom_Fichier, OpenMode.Binary, OpenAccess.Read)
                    Exit While
                Catch ex As Exception
                End Try
            End While

            For i = 0 To 7
                FileGet(Num_Fich, entete_1(i))
            Next
            If entete_1(0) & entete_1(1) & entete_1(2) & entete_1(3) & entete_1(4) & entete_1(5) & entete_1(6) <> "RAW1.01" Then
                ' As in Read_bin_old_qui_marche, the fallback test compares the five characters
                ' 'RAW H'.
                If entete_1(0) & entete_1(1) & entete_1(2) & entete_1(3) & entete_1(4) <> "RAW H" Then
                    MsgBox("Pb during reading RAW file, incorrect version, should be 'RAW1.01' or 'RAW H'")
                    GoTo Lerreur
                Else

                    'we have the old version 'RAW H'
                    FileClose(Num_Fich)
                    read_RRW_H(Nom_Fichier)
                    Exit Sub
                End If
            End If
            FileGet(Num_Fich, IStatus_Fichier)
            If IStatus_Fichier <> 1 Then
                MsgBox("Pb during reading RRW file, incorrect File Status")
                GoTo Lerreur
            End If
            FileGet(Num_Fich, Nb_Ranges)
            ReDim Khi_RAW(Nb_Ranges)
            ReDim Phi_RAW(Nb_Ranges)
            For i = 0 To 19
                FileGet(Num_Fich, date_heure(i))
            Next
            For i = 0 To 71
                FileGet(Num_Fich, Utilisateur(i))
            Next

            For i = 0 To 217
                FileGet(Num_Fich, Organisme(i))
            Next
            For i = 0 To 59
                FileGet(Num_Fich, entete_nom_echantillon(i))
            Next
            For i = 0 To 161
                FileGet(Num_Fich, entete_commentaire(i))
            Next

            FileGet(Num_Fich, ICode_Gonio)
            FileGet(Num_Fich, ICode_Platine)
            FileGet(Num_Fich, ICode_Passeur)
            FileGet(Num_Fich, ICode_DACO)
            FileGet(Num_Fich, Rayon_Gonio)
            FileGet(Num_Fich, Fente_Divergence)
            ' Fente_Echant_Fix and Fente_Echant are read in each other's positions compared with
            ' Read_bin, so the same bytes land in different fields.
            FileGet(Num_Fich, Fente_Echant_Fix)
            FileGet(Num_Fich, ICode_Soller)
            FileGet(Num_Fich, ICode_MonoChro_Avant)
            'read Fente_Antiscat_Fix but not filled by ADA "Experiment Window / Goniometer", so below we read the reading philosophy
            FileGet(Num_Fich, Fente_Antiscat_Fix)
            FileGet(Num_Fich, Fente_Echant)
            FileGet(Num_Fich, ICode_Soller_Ar)
            FileGet(Num_Fich, ICode_Film)
            FileGet(Num_Fich, ICode_Beta)
            FileGet(Num_Fich, ICode_MonoChro_Ar)
            For i = 0 To 3
                FileGet(Num_Fich, Type_Tube_RX(i))
            Next
            For i = 0 To 3
                FileGet(Num_Fich, car_4(i))
            Next
            FileGet(Num_Fich, Long_Onde_Moy)
            FileGet(Num_Fich, Long_Onde_Ka1)
            FileGet(Num_Fich, Long_Onde_Ka2)
            FileGet(Num_Fich, Long_Onde_Kb)
            FileGet(Num_Fich, Ratio_Long_Onde)
            For i = 0 To 3
                FileGet(Num_Fich, Unite_Long_Onde(i))
            Next
            FileGet(Num_Fich, Ratio_Long_Onde_Ter)
            FileGet(Num_Fich, Temps_Total_lu)
            For i = 0 To 42
                FileGet(Num_Fich, car43(i))
            Next

            FileGet(Num_Fich, Portabilite)
            Theta_Lu_precedent = -999
            DTheta_precedent = -999
            ' The first figure is written at i_fig + 1 = 1, leaving index 0 of the per-figure
            ' arrays untouched by this reader.
            i_fig = 0
            For rg = 1 To Nb_Ranges
                FileGet(Num_Fich, Long_Entete)
                FileGet(Num_Fich, Nb_Donnees_lu)
                FileGet(Num_Fich, Theta_Lu)
                FileGet(Num_Fich, DTheta)
                FileGet(Num_Fich, Khi_RAW(rg))
                FileGet(Num_Fich, Phi_RAW(rg))
                FileGet(Num_Fich, X_RAW)
                FileGet(Num_Fich, Y_RAW)
                FileGet(Num_Fich, Z_RAW)
                FileGet(Num_Fich, Diverg_Slits)
                For i = 0 To 5
                    FileGet(Num_Fich, Control_Diverg(i))
                Next
                FileGet(Num_Fich, car2(0))
                FileGet(Num_Fich, car2(1))
                FileGet(Num_Fich, Antiscat_Slits)
                For i = 0 To 5
                    FileGet(Num_Fich, Control_Antiscat(i))
                Next
                FileGet(Num_Fich, car2(0))
                FileGet(Num_Fich, car2(1))
                FileGet(Num_Fich, ICode_Detecteur)
                FileGet(Num_Fich, Theta_Count_Max_F1)
                FileGet(Num_Fich, Time_Count_Max_F1)
                FileGet(Num_Fich, Theta_Count_Min_F1)
                FileGet(Num_Fich, Time_Count_Min_F1)
                FileGet(Num_Fich, Theta_min_F1)

                'Skip ICode_detector and "MultiXtals_Creat_Time(81)"
                For i = 0 To 7
                    FileGet(Num_Fich, car_8(i))
                Next

                FileGet(Num_Fich, Muisp_X_Max_F1)
                FileGet(Num_Fich, Muisp_Y_Max_F1)

                For i = 0 To 5
                    FileGet(Num_Fich, Control_File_Name(i))
                Next
                FileGet(Num_Fich, car2(0))
                FileGet(Num_Fich, car2(1))
                FileGet(Num_Fich, BlocFin)
                FileGet(Num_Fich, TypeBlocFin)
                FileGet(Num_Fich, Type1700)
                FileGet(Num_Fich, ICode_Scan)
                For i = 0 To 3
                    FileGet(Num_Fich, car_seul)
                Next

                FileGet(Num_Fich, Pas_De_Mesure)
                FileGet(Num_Fich, Pas_De_Mesure_Secondaire)
                FileGet(Num_Fich, Temps_PPas)
                If Temps_PPas < 0.001 Then
                    Temps_PPas = 1
                End If

                FileGet(Num_Fich, ICode_Mvt)
                ' Every range must use movement code 5; any other code aborts the read.
                If ICode_Mvt <> 5 Then
                    GoTo Lerreur
                End If
                FileGet(Num_Fich, DelayBeforeMeas)
                FileGet(Num_Fich, Mvt_Reel_1)
                FileGet(Num_Fich, Mvt_Reel_2)
                FileGet(Num_Fich, Mvt_Reel_3)
                FileGet(Num_Fich, Mvt_Reel_4)
                FileGet(Num_Fich, Mvt_Reel_5)
                FileGet(Num_Fich, Mvt_Reel_6)
                FileGet(Num_Fich, Mvt_Reel_7)
                FileGet(Num_Fich, Mvt_Entier_1)
                For i = 0 To 3
                    FileGet(Num_Fich, car_seul)
                Next
                FileGet(Num_Fich, Mvt_Double_1)
                FileGet(Num_Fich, Mvt_Entier_2)
                FileGet(Num_Fich, Mvt_Entier_3)
                ' Inside the movement block, this gives the total length of the supplementary
                ' headers that follow the 24 skipped bytes.
                FileGet(Num_Fich, Lon_Entetes_Sup)
                FileGet(Num_Fich, Mvt_Reel_8)
                FileGet(Num_Fich, Mvt_Entier_4)
                For i = 0 To 3
                    FileGet(Num_Fich, car_seul)
                Next
                FileGet(Num_Fich, Mvt_Double_2)
                For i = 1 To 24
                    FileGet(Num_Fich, car_seul)
                Next

                'Global sup headers for every multiXtal
                If Lon_Entetes_Sup > 0 Then
                    ' Blocks are consumed until their declared lengths add up to Lon_Entetes_Sup,
                    ' each length including its own 8-byte type and length fields.
                    Compteur_Sup = 0
                    While Compteur_Sup < Lon_Entetes_Sup
                        FileGet(Num_Fich, TypeOfSuplHeader)
                        Select Case TypeOfSuplHeader
                            Case 1900 'Bruker D8 & D8_adv : Bottom-half and top-half peak intensity
                                FileGet(Num_Fich, Lon_Entete_Sup)
                                FileGet(Num_Fich, DThBfonfG)
                                FileGet(Num_Fich, DThBfonfD)
                                'Skip "Type_Mnochromatic comp (char*4)
                                For i = 1 To 4
                                    FileGet(Num_Fich, car_seul)
                                Next
                                FileGet(Num_Fich, BfonfG)
                                FileGet(Num_Fich, BfonfD)
                                'Skip the rest of the header
                                For i = 29 To Lon_Entete_Sup
                                    FileGet(Num_Fich, car_seul)
                                Next
                                Compteur_Sup += Lon_Entete_Sup

                            Case 100 'Oscillation TORVATRO
                                ' The type, the length and the Integer Mvt_Oscillation take 12
                                ' bytes, hence the skip counting from 13.
                                FileGet(Num_Fich, Lon_Entete_Sup)
                                FileGet(Num_Fich, Mvt_Oscillation)
                                'Skip the rest of the header
                                For i = 13 To Lon_Entete_Sup
                                    FileGet(Num_Fich, car_seul)
                                Next
                                Compteur_Sup += Lon_Entete_Sup

                            Case 110 'Optics settings TORVATRO
                                ' Types 110 and 120 are consumed like unknown types: 8 bytes are
                                ' read and the rest of the declared length is discarded.
                                FileGet(Num_Fich, Lon_Entete_Sup)
                                For i = 9 To Lon_Entete_Sup
                                    FileGet(Num_Fich, car_seul)
                                Next
                                Compteur_Sup += Lon_Entete_Sup
                            Case 120 'Recons TORVATRO
                                FileGet(Num_Fich, Lon_Entete_Sup)
                                For i = 9 To Lon_Entete_Sup
                                    FileGet(Num_Fich, car_seul)
                                Next
                                Compteur_Sup += Lon_Entete_Sup
                            Case Else
                                FileGet(Num_Fich, Lon_Entete_Sup)
                                For i = 9 To Lon_Entete_Sup
                                    FileGet(Num_Fich, car_seul)
                                Next
                                Compteur_Sup += Lon_Entete_Sup
                        End Select
                    End While
                Else
                    ' With no supplementary headers, the background values are reset so that the
                    ' previous range's values are not reused.
                    DThBfonfG = 0
                    DThBfonfD = 0
                    BfonfG = 0
                    BfonfD = 0
                End If

                If rg = 1 Then
                    Theta_Lu_precedent = Theta_Lu
                    DTheta_precedent = DTheta
                    num_cour = -1
                End If
                ' There is no last-range test here: a matching range is always the next ring. A
                ' theta change closes the previous figure, storing num_cour itself as its ring
                ' count.
                If Math.Abs(Theta_Lu_precedent - Theta_Lu) < 0.001 Then
                    num_cour += 1
                Else
                    nbe_cour(i_fig + 1) = num_cour
                    Nbe_cases(i_fig + 1) = Nb_Donnees_lu
                    Nbe_donnees(i_fig + 1) = nbe_cour(i_fig + 1) * Nbe_cases(i_fig + 1)
                    pasKhi(i_fig + 1) = Khi_RAW(2) - Khi_RAW(1)
                    pasphi(i_fig + 1) = Pas_De_Mesure
                    tet(i_fig + 1) = Theta_Lu_precedent
                    tet2(i_fig + 1) = DTheta_precedent
                    XRY_Collimateur_Largeur(i_fig + 1) = 1
                    XRY_Collimateur_Hauteur(i_fig + 1) = 1
                    XRY_Fentes_Largeur(i_fig + 1) = 6
                    XRY_Fentes_Hauteur(i_fig + 1) = 10

                    i_fig += 1
                    Theta_Lu_precedent = Theta_Lu
                    DTheta_precedent = DTheta
                    num_cour = 0
                End If
                bdf_inf2(i_fig + 1, num_cour + 1, 1) = BfonfG
                bdf_sup2(i_fig + 1, num_cour + 1, 1) = BfonfD
                For cpt = 1 To Nb_Donnees_lu
                    FileGet(Num_Fich, intensite(i_fig + 1, num_cour + 1, cpt))
                Next
                For cpt = 1 To Nb_Donnees_lu
                    intensite(i_fig + 1, num_cour + 1, cpt) = intensite(i_fig + 1, num_cour + 1, cpt) / Temps_PPas
                Next
                For cpt = 1 To Nb_Donnees_lu
                    khi2(i_fig + 1, num_cour + 1, cpt) = Khi_RAW(rg)
                    ' Phi starts at 0 for step 1, with no ICode_Scan shift.
                    Phix2(i_fig + 1, num_cour + 1, cpt) = Pas_De_Mesure * (cpt - 1)
                    bdf_inf2(i_fig + 1, num_cour + 1, cpt) = bdf_inf2(i_fig + 1, num_cour + 1, 1)
                    bdf_sup2(i_fig + 1, num_cour + 1, cpt) = bdf_sup2(i_fig + 1, num_cour + 1, 1)
                Next
            Next


            NBpolefigure = i_fig + 1
            Nb_bal = 0
            i = 0
            Dim bytes(20000) As Byte
            Dim val As Integer
            Dim Str_bytes As String
            Dim offset As Integer

            Str_bytes = ""
            i = 0
            Dim Ipos(10) As Integer
            Dim Ipos_t As Integer
            While (Not EOF(Num_Fich)) And i < 19999
                FileGet(Num_Fich, bytes(i))
                Str_bytes = Str_bytes & Chr(bytes(i))

                i += 1
            End While

            FileClose(Num_Fich)

            'First offset and next offset depends on gonio code
            val = 94 : offset = 1
            'We read hkl in array 'bytes' for every sequences (i=1 to i=total)

            For i = 1 To NBpolefigure
                ' Figures are numbered from 1 in these trailer loops, matching the range loop that
                ' writes the first figure at index 1.
                Ipos_t = InStr(offset, Str_bytes, "Pole Figure ")
                If Ipos_t = 0 Then
                    MsgBox("(hkl) is missing for pole figure num. " & i.ToString())
                    hkl(i, 0) = 7
                    hkl(i, 1) = 7
                    hkl(i, 3) = 7
                Else
                    offset = Ipos_t + val
                    offset += bytes(offset - 1)
                    Ipos(i) = offset
                    i_dummy1 = (CInt(bytes(offset))) + (CInt(bytes(offset + 1))) * 256 + (CInt(bytes(offset + 2))) * 256 * 256 + (CInt(bytes(offset + 3))) * 256 * 256 * 256
                    hkl(i, 0) = i_dummy1.ToString()
                    i_dummy1 = (CInt(bytes(offset + 4))) + (CInt(bytes(offset + 5))) * 256 + (CInt(bytes(offset + 6))) * 256 * 256 + (CInt(bytes(offset + 7))) * 256 * 256 * 256
                    hkl(i, 1) = i_dummy1.ToString()
                    i_dummy1 = (CInt(bytes(offset + 8))) + (CInt(bytes(offset + 9))) * 256 + (CInt(bytes(offset + 10))) * 256 * 256 + (CInt(bytes(offset + 11))) * 256 * 256 * 256
                    hkl(i, 3) = i_dummy1.ToString()
                End If
            Next
            val = 53 : offset = 1
            For i = 1 To NBpolefigure
                Ipos_t = InStr(Ipos(i), Str_bytes, "Peak and background")
                If Ipos_t = 0 Then
                    MsgBox("Peak and background is missing for pole figure num. " & i.ToString())
                    tet2bdf_inf(i) = 20
                    tet2bdf_sup(i) = 40
                Else
                    offset = Ipos_t + val
                    ' The doubles start 61 and 69 bytes after the first letter of 'Peak and
                    ' background', the same layout as in Read_bin.
                    tet2bdf_inf(i) = BitConverter.ToDouble(bytes, offset + 7)
                    tet2bdf_sup(i) = BitConverter.ToDouble(bytes, offset + 15)
                End If
            Next


            nbe_cour(i_fig + 1) = num_cour
            Nbe_cases(i_fig + 1) = Nb_Donnees_lu
            Nbe_donnees(i_fig + 1) = nbe_cour(i_fig + 1) * Nbe_cases(i_fig + 1)
            pasKhi(i_fig + 1) = (Khi_RAW(2) - Khi_RAW(1))
            pasphi(i_fig + 1) = Pas_De_Mesure
            tet(i_fig + 1) = Theta_Lu
            tet2(i_fig + 1) = DTheta

            XRY_Collimateur_Largeur(i_fig + 1) = 1
            XRY_Collimateur_Hauteur(i_fig + 1) = 1

            XRY_Fentes_Largeur(i_fig + 1) = 6
            XRY_Fentes_Hauteur(i_fig + 1) = 10

        Catch ex As Exception
            GoTo Lerreur
        End Try
        GoTo Lnorm
Lerreur:

        MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "JTEX")

        FileClose(Num_Fich)
Lnorm:

    End Sub

    ''' <summary>
    ''' Reads the record layout: the file is a run of records, each beginning with the 4 characters
    ''' 'RAW ', followed by a trailer of hkl text. Records are grouped into figures by theta as in
    ''' the RAW1.01 readers, but rings count from 1 and intensities are floored at 0.1. The khi, phi
    ''' and fixed 20/40 backgrounds of all figures are filled after the whole file has been read.
    ''' </summary>
    Private Sub read_RRW_H(ByVal Nom_Fichier As String)
        Dim entete_2(7) As Char
        Dim Num_Fich As Integer
        Num_Fich = FreeFile()

        Try

            While True
                Try
                    FileOpen(Num_Fich, Nom_Fichier, OpenMode.Binary, OpenAccess.Read)
                    Exit While
                Catch ex As Exception
                    ' The rethrow sends an open failure to the outer Catch and on to Lerreur.
                    Throw
                End Try
            End While
            Dim croft As Integer : Dim i As Integer : Dim j As Integer
            Dim reel As Single
            Dim i_fig As Integer

            ' croft counts records from 1 and indexes Khi_RAW and Phi_RAW, so the n-th record's
            ' khi is Khi_RAW(n).
            croft = 0
            Theta_Lu_old = -999
            Dtheta_old = -999
            i_fig = -1
            ' The loop has no end test. It leaves only when a record marker is not 'RAW ', or
            ' through an exception, which goes to Lerreur.
            While True
                croft += 1
                ' The first marker read is the file's own 'RAW ' signature, so the first record
                ' begins right after it.
                For i = 0 To 3
                    FileGet(Num_Fich, entete_1(i))
                Next
                ' The trailer's first three characters give figure 0's hkl. After 4 skipped
                ' characters, seven 8-character groups give figures 1 to 7, and an all-blank group
                ' leaves that figure's hkl unchanged.
                If entete_1(0) & entete_1(1) & entete_1(2) & entete_1(3) <> "RAW " Then
                    hkl(0, 0) = entete_1(0)
                    hkl(0, 1) = entete_1(1)
                    hkl(0, 3) = entete_1(2)
                    For i = 0 To 3
                        FileGet(Num_Fich, entete_2(i))
                    Next
                    For j = 1 To 7
                        For i = 0 To 7
                            FileGet(Num_Fich, entete_2(i))
                        Next
                        If Not (entete_2(0) = " " And entete_2(1) = " " And entete_2(2) = " ") Then
                            hkl(j, 0) = entete_2(0)
                            hkl(j, 1) = entete_2(1)
                            hkl(j, 3) = entete_2(2)
                        End If
                    Next
                    Exit While
                End If
                ' Record header: point count, per-step time and phi step, then two reals that are
                ' read and dropped, then DTheta, theta, khi and phi, all read as Singles.
                FileGet(Num_Fich, Nb_Donnees_lu)
                FileGet(Num_Fich, Temps_PPas)
                FileGet(Num_Fich, reel)
                Pas_De_Mesure = reel
                FileGet(Num_Fich, reel)
                FileGet(Num_Fich, reel)
                FileGet(Num_Fich, reel)
                DTheta = reel
                FileGet(Num_Fich, reel)
                Theta_Lu = reel
                FileGet(Num_Fich, reel)
                Khi_RAW(croft) = reel
                FileGet(Num_Fich, reel)
                Phi_RAW(croft) = reel

                For i = 0 To 31
                    FileGet(Num_Fich, entete_nom_echantillon(i))
                Next
                FileGet(Num_Fich, reel)
                Long_Onde_Ka1 = reel
                FileGet(Num_Fich, reel)
                Long_Onde_Ka2 = reel

                ' Twelve reals (the count comes from nbe_fig_max), one more real and 24 characters
                ' are skipped to reach the intensities.
                For i = 1 To nbe_fig_max
                    FileGet(Num_Fich, reel)
                Next
                FileGet(Num_Fich, reel)
                For i = 0 To 23
                    FileGet(Num_Fich, car_seul)
                Next
                ' Rings are 1-based here: the first record sets num_cour to 0, and the match test
                ' raises it to 1. A theta change stores num_cour as the ring count and restarts at
                ' 1. Records at theta A, A, B give figure 0 two rings, and figure 1 opens with
                ' one.
                If croft = 1 Then
                    Theta_Lu_old = Theta_Lu
                    Dtheta_old = DTheta
                    num_cour = 0
                End If
                If Math.Abs(Theta_Lu_old - Theta_Lu) < 0.001 Then
                    num_cour += 1
                Else
                    nbe_cour(i_fig + 1) = num_cour
                    Nbe_cases(i_fig + 1) = Nb_Donnees_lu
                    Nbe_donnees(i_fig + 1) = nbe_cour(i_fig + 1) * Nbe_cases(i_fig + 1)
                    pasKhi(i_fig + 1) = Math.Abs(Khi_RAW(2) - Khi_RAW(1))
                    pasphi(i_fig + 1) = Pas_De_Mesure
                    tet(i_fig + 1) = Theta_Lu_old
                    tet2(i_fig + 1) = Dtheta_old
                    XRY_Collimateur_Largeur(i_fig + 1) = 1
                    XRY_Collimateur_Hauteur(i_fig + 1) = 1
                    XRY_Fentes_Largeur(i_fig + 1) = 6
                    XRY_Fentes_Hauteur(i_fig + 1) = 10
                    i_fig += 1
                    Theta_Lu_old = Theta_Lu
                    Dtheta_old = DTheta
                    num_cour = 1
                End If
                For cpt = 1 To Nb_Donnees_lu

                    FileGet(Num_Fich, reel)

                    ' Each value is floored at 0.1 and, unlike in the RAW1.01 readers, not divided
                    ' by Temps_PPas.
                    intensite(i_fig + 1, num_cour, cpt) = Math.Max(0.1, reel)
                Next
            End While

            FileClose(Num_Fich)
            ' The last figure at index i_fig + 1 is never followed by an increment, giving i_fig +
            ' 2 figures. Its summary is written here with the last record's theta.
            NBpolefigure = i_fig + 1 + 1
            nbe_cour(i_fig + 1) = num_cour
            Nbe_cases(i_fig + 1) = Nb_Donnees_lu
            Nbe_donnees(i_fig + 1) = nbe_cour(i_fig + 1) * Nbe_cases(i_fig + 1)
            pasKhi(i_fig + 1) = Math.Abs(Khi_RAW(2) - Khi_RAW(1))
            pasphi(i_fig + 1) = Pas_De_Mesure
            tet(i_fig + 1) = Theta_Lu
            tet2(i_fig + 1) = DTheta
            XRY_Collimateur_Largeur(i_fig + 1) = 1
            XRY_Collimateur_Hauteur(i_fig + 1) = 1
            XRY_Fentes_Largeur(i_fig + 1) = 6
            XRY_Fentes_Hauteur(i_fig + 1) = 10
            ' A falling khi between the first two records selects the 90 - khi mapping. With
            ' Khi_RAW(1) 80 and Khi_RAW(2) 75, ring 1 gets khi 10 and ring 2 gets 15. In both
            ' branches, ring n of every figure takes the khi of the file's n-th record.
            If Khi_RAW(2) < Khi_RAW(1) Then
                For icour = 0 To NBpolefigure - 1
                    For cpt = 1 To Math.Max(num_cour, nbe_cour(icour))
                        For icase = 1 To Nb_Donnees_lu
                            khi2(icour, cpt, icase) = 90 - Khi_RAW(cpt)
                            Phix2(icour, cpt, icase) = Pas_De_Mesure * (icase - 1)
                            bdf_inf2(icour, cpt, icase) = 20
                            bdf_sup2(icour, cpt, icase) = 40
                        Next
                    Next
                Next

                ' The first two khi values are swapped after the grid is filled, so Khi_RAW(2) -
                ' Khi_RAW(1) turns positive for any later use.
                reel = Khi_RAW(2)
                Khi_RAW(2) = Khi_RAW(1)
                Khi_RAW(1) = reel
            Else

                For icour = 0 To NBpolefigure - 1
                    For num_cour = 1 To nbe_cour(icour)
                        For icase = 1 To Nb_Donnees_lu
                            khi2(icour, num_cour, icase) = Khi_RAW(num_cour)
                            Phix2(icour, num_cour, icase) = Pas_De_Mesure * (icase - 1)
                            bdf_inf2(icour, num_cour, icase) = 20
                            bdf_sup2(icour, num_cour, icase) = 40
                        Next

                    Next
                Next
            End If
            ' BDF_Lu is cleared only over the last figure's ring and step ranges.
            For icour = 1 To nbe_cour(i_fig + 1)
                For icase = 1 To Nbe_cases(i_fig + 1)
                    BDF_Lu(icour, icase) = 0
                Next
            Next
        Catch ex As Exception
            GoTo Lerreur
        End Try
        GoTo Lnorm
Lerreur:
        MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
        FileClose(Num_Fich)
Lnorm:

    End Sub

    ''' <summary>
    ''' Record-layout reader with the same field order as read_RRW_H, but a different grid filling.
    ''' Each record's intensities are stored before the theta test updates the figure and ring,
    ''' rings restart at 0 after a theta change, and the khi, phi and background grid is filled only
    ''' for the last figure.
    ''' </summary>
    Private Sub read_RRW_H_old(ByVal Nom_Fichier As String)
        Dim entete_2(7) As Char
        Dim Num_Fich As Integer
        Num_Fich = FreeFile()

        Try

            While True
                Try
                    FileOpen(Num_Fich, Nom_Fichier, OpenMode.Binary, OpenAccess.Read)
                    Exit While
                Catch ex As Exception
                End Try
            End While
            Dim croft As Integer : Dim i As Integer : Dim j As Integer
            Dim reel As Single
            Dim i_fig As Integer

            croft = 0
            Theta_Lu_old = -999
            Dtheta_old = -999
            i_fig = -1
            While True
                croft += 1
                For i = 0 To 3
                    FileGet(Num_Fich, entete_1(i))
                Next
                If entete_1(0) & entete_1(1) & entete_1(2) & entete_1(3) <> "RAW " Then
                    hkl(0, 0) = entete_1(0)
                    hkl(0, 1) = entete_1(1)
                    hkl(0, 3) = entete_1(2)
                    For i = 0 To 3
                        FileGet(Num_Fich, entete_2(i))
                    Next
                    For j = 1 To 7
                        For i = 0 To 7
                            FileGet(Num_Fich, entete_2(i))
                        Next
                        If Not (entete_2(0) = " " And entete_2(1) = " " And entete_2(2) = " ") Then
                            hkl(j, 0) = entete_2(0)
                            hkl(j, 1) = entete_2(1)
                            hkl(j, 3) = entete_2(2)
                        End If
                    Next
                    Exit While
                End If
                FileGet(Num_Fich, Nb_Donnees_lu)
                FileGet(Num_Fich, Temps_PPas)
                FileGet(Num_Fich, reel)
                Pas_De_Mesure = reel
                FileGet(Num_Fich, reel)
                FileGet(Num_Fich, reel)
                FileGet(Num_Fich, reel)
                DTheta = reel
                FileGet(Num_Fich, reel)
                Theta_Lu = reel
                FileGet(Num_Fich, reel)
                Khi_RAW(croft) = reel
                FileGet(Num_Fich, reel)
                Phi_RAW(croft) = reel

                For i = 0 To 31
                    FileGet(Num_Fich, entete_nom_echantillon(i))
                Next
                FileGet(Num_Fich, reel)
                Long_Onde_Ka1 = reel
                FileGet(Num_Fich, reel)
                Long_Onde_Ka2 = reel

                For i = 1 To nbe_fig_max
                    FileGet(Num_Fich, reel)
                Next
                FileGet(Num_Fich, reel)
                For i = 0 To 23
                    FileGet(Num_Fich, car_seul)
                Next
                For cpt = 1 To Nb_Donnees_lu

                    ' The storage position uses i_fig and num_cour as they stand before this
                    ' record's grouping test below.
                    FileGet(Num_Fich, intensite(i_fig + 1, num_cour + 1, cpt))
                Next
                For cpt = 1 To Nb_Donnees_lu

                    intensite(i_fig + 1, num_cour + 1, cpt) = Math.Max(0.1, intensite(i_fig + 1, num_cour + 1, cpt))
                Next
                If croft = 1 Then
                    Theta_Lu_old = Theta_Lu
                    Dtheta_old = DTheta
                    num_cour = 0
                End If
                If Math.Abs(Theta_Lu_old - Theta_Lu) < 0.001 Then
                    num_cour += 1
                Else
                    nbe_cour(i_fig + 1) = num_cour
                    Nbe_cases(i_fig + 1) = Nb_Donnees_lu
                    Nbe_donnees(i_fig + 1) = nbe_cour(i_fig + 1) * Nbe_cases(i_fig + 1)
                    pasKhi(i_fig + 1) = Math.Abs(Khi_RAW(2) - Khi_RAW(1))
                    pasphi(i_fig + 1) = Pas_De_Mesure
                    tet(i_fig + 1) = Theta_Lu_old
                    tet2(i_fig + 1) = Dtheta_old
                    XRY_Collimateur_Largeur(i_fig + 1) = 1
                    XRY_Collimateur_Hauteur(i_fig + 1) = 1
                    XRY_Fentes_Largeur(i_fig + 1) = 6
                    XRY_Fentes_Hauteur(i_fig + 1) = 10
                    i_fig += 1
                    Theta_Lu_old = Theta_Lu
                    Dtheta_old = DTheta
                    num_cour = 0
                End If
            End While
            ' Only figure i_fig + 1 receives khi, phi and fixed backgrounds here, using the same
            ' descending-khi test as read_RRW_H.
            If Khi_RAW(2) < Khi_RAW(1) Then
                For cpt = 1 To Math.Max(num_cour, nbe_cour(i_fig + 1))
                    For icase = 1 To Nb_Donnees_lu
                        khi2(i_fig + 1, cpt, icase) = 90 - Khi_RAW(cpt)
                        Phix2(i_fig + 1, cpt, icase) = Pas_De_Mesure * (icase - 1)
                        bdf_inf2(i_fig + 1, cpt, icase) = 20
                        bdf_sup2(i_fig + 1, cpt, icase) = 40
                    Next
                Next

                reel = Khi_RAW(2)
                Khi_RAW(2) = Khi_RAW(1)
                Khi_RAW(1) = reel
            Else

                For num_cour = 1 To nbe_cour(i_fig + 1)
                    For icour = 1 To Nb_Donnees_lu
                        khi2(i_fig + 1, num_cour + 1, icour) = Khi_RAW(num_cour)
                        Phix2(i_fig + 1, num_cour + 1, icour) = Pas_De_Mesure * (icour - 1)
                        bdf_inf2(i_fig + 1, num_cour + 1, icour) = 20
                        bdf_sup2(i_fig + 1, num_cour + 1, icour) = 40
                    Next
                Next
            End If
            NBpolefigure = i_fig + 1 + 1
            FileClose(Num_Fich)

            nbe_cour(i_fig + 1) = num_cour
            Nbe_cases(i_fig + 1) = Nb_Donnees_lu
            Nbe_donnees(i_fig + 1) = nbe_cour(i_fig + 1) * Nbe_cases(i_fig + 1)
            pasKhi(i_fig + 1) = Khi_RAW(2) - Khi_RAW(1)
            pasphi(i_fig + 1) = Pas_De_Mesure
            tet(i_fig + 1) = Theta_Lu
            tet2(i_fig + 1) = DTheta
            XRY_Collimateur_Largeur(i_fig + 1) = 1
            XRY_Collimateur_Hauteur(i_fig + 1) = 1
            XRY_Fentes_Largeur(i_fig + 1) = 6
            XRY_Fentes_Hauteur(i_fig + 1) = 10
            For icour = 1 To nbe_cour(i_fig + 1)
                For icase = 1 To Nbe_cases(i_fig + 1)
                    BDF_Lu(icour, icase) = 0
                Next
            Next
        Catch ex As Exception
            GoTo Lerreur
        End Try
        GoTo Lnorm
Lerreur:
        MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
        FileClose(Num_Fich)
Lnorm:

    End Sub
    '# vb.net logicpart # RRW BRUKER -> XIPF
    Public Function Convert_to_TORVATRO() As XIPF

        ' Builds a new XIPF from the arrays of the last read. It sets the sample name, default
        ' sample values and a default cubic phase, then adds one Pole_Figure per figure index from
        ' 0 to NBpolefigure - 1, in order. On an exception a dialog is shown and the object is
        ' returned as far as it was filled.
        Dim the_XIPF As New XIPF
        Try

            With the_XIPF
                .NBpolefigure = NBpolefigure
                With .Lo_Sample
                    .Nom = ""
                    ' The 60-character name buffer is joined and trimmed.
                    For i = 0 To 59
                        .Nom = .Nom & entete_nom_echantillon(i)
                    Next
                    .Nom = Trim(.Nom)
                    .Coef_Abs = 1
                    .Height = 1
                    .Width = 1
                    .Thickness = 1
                    .Rotation_Z = 0
                    .Sample_Symmetry = "None"

                    .la_Phase.Set_Phase_to_default_Cubic()
                End With
                For i = 0 To NBpolefigure - 1

                    Dim PF As New Pole_Figure

                    With PF : .Experimental = True : .Normalized = False
                        .Regular_Grid = True
                        .PF_Type = "EXP"
                        .hkl(0) = hkl(i, 0).ToString()
                        .hkl(1) = hkl(i, 1).ToString()
                        .hkl(3) = hkl(i, 3).ToString()
                        .tet = tet(i)
                        .tet2 = tet2(i)
                        .Fentes_Largeur = XRY_Fentes_Largeur(i)
                        .Fentes_Hauteur = XRY_Fentes_Hauteur(i)
                        .Collimateur_Largeur = XRY_Collimateur_Largeur(i)
                        .Collimateur_Hauteur = XRY_Collimateur_Hauteur(i)


                        .tet2bdf_inf = tet2bdf_inf(i)
                        .tet2bdf_sup = tet2bdf_sup(i)
                        .ICode_Scan = ICode_Scan
                        .PasKhi = pasKhi(i)
                        .PasPhi = pasphi(i)
                        .Nbe_Cour = nbe_cour(i)
                        .Nbe_Cases = Nbe_cases(i)

                        ' identifying the real nbe_cour.  This is a temporary solution, as sometimes in RRW the nbe_cour is not the good one and Is contained in the next pol

                        Dim ok_exit As Boolean = False
                        ' A value below -999 marks a ring without valid data. The first such ring
                        ' ends the scan, and Nbe_Cour becomes the number of rings before it; a
                        ' marker in ring 4 gives 3.
                        For icour = 1 To nbe_cour(i)
                            For icase = 1 To Nbe_cases(i)
                                If intensite(i, icour, icase) < -999 Then
                                    .Nbe_Cour = icour - 1
                                    ok_exit = True
                                    Exit For
                                End If
                            Next
                            If ok_exit Then
                                Exit For
                            End If
                        Next

                        ' Max_Khi is the khi of step 1 of the last ring kept by that check.
                        .Max_Khi = khi2(i, .Nbe_Cour, 1)
                        ' The arrays are still sized and filled from nbe_cour(i), so rings past a
                        ' reduced Nbe_Cour are copied too. Index 0 of both dimensions keeps its
                        ' default value.
                        ReDim .intensite_reg(nbe_cour(i), Nbe_cases(i))
                        ReDim .khi_reg(nbe_cour(i), Nbe_cases(i))
                        ReDim .Phi_reg(nbe_cour(i), Nbe_cases(i))
                        ReDim .bdf_inf_reg(nbe_cour(i), Nbe_cases(i))
                        ReDim .bdf_sup_reg(nbe_cour(i), Nbe_cases(i))
                        ReDim .Coef_Cor_reg(nbe_cour(i), Nbe_cases(i))


                        For icour = 1 To nbe_cour(i)
                            For icase = 1 To Nbe_cases(i)
                                .khi_reg(icour, icase) = khi2(i, icour, icase)
                                .Phi_reg(icour, icase) = Phix2(i, icour, icase)
                                .intensite_reg(icour, icase) = intensite(i, icour, icase)
                                .bdf_inf_reg(icour, icase) = bdf_inf2(i, icour, icase)
                                .bdf_sup_reg(icour, icase) = bdf_sup2(i, icour, icase)
                                ' Correction coefficients start at 1 for every cell.
                                .Coef_Cor_reg(icour, icase) = 1
                            Next
                        Next


                    End With
                    .Les_figure_pole.Add(PF)

                Next

            End With
        Catch ex As Exception

            Dim txt_mess As String = "Something went wrong during data conversion, please contact the TORVATRO team."
            Dim Is_Continue As Boolean = False
            Dim Is_Exit As Boolean = False
            Dim my_message As New MessageBox(txt_mess, Is_Continue, Is_Exit, "echec")
            Dim result As System.Windows.Forms.DialogResult = my_message.ShowDialog()

            If result = DialogResult.Yes Then
            ElseIf result = DialogResult.No Then

            Else

            End If

            ' Exit Try leads to the return below, so the caller receives the partly built object
            ' rather than an exception.
            Exit Try
        End Try
        Convert_to_TORVATRO = the_XIPF
    End Function

    Public Function Convert_to_EXPF() As EXPF

        ' Applies the same per-figure mapping as Convert_to_TORVATRO, including the -999 ring
        ' check, but builds an EXPF. No sample data is set, only the figure count, a new figure
        ' list and a default cubic phase.
        Dim EXPF_Siemens As New EXPF

        Try


            ' A new list is created, so the result holds only the figures of the last read.
            EXPF_Siemens.List_PF = New List(Of Pole_Figure)
            EXPF_Siemens.Nb_Pole_Fig = NBpolefigure

            EXPF_Siemens.la_phase.Set_Phase_to_default_Cubic()

            With EXPF_Siemens
                For i = 0 To NBpolefigure - 1
                    Dim PF As New Pole_Figure

                    With PF : .Experimental = True : .Normalized = False
                        .Regular_Grid = True
                        .PF_Type = "EXP"
                        .hkl(0) = hkl(i, 0).ToString()
                        .hkl(1) = hkl(i, 1).ToString()
                        .hkl(3) = hkl(i, 3).ToString()
                        .tet = tet(i)
                        .tet2 = tet2(i)
                        .Fentes_Largeur = XRY_Fentes_Largeur(i)
                        .Fentes_Hauteur = XRY_Fentes_Hauteur(i)
                        .Collimateur_Largeur = XRY_Collimateur_Largeur(i)
                        .Collimateur_Hauteur = XRY_Collimateur_Hauteur(i)


                        .tet2bdf_inf = tet2bdf_inf(i)
                        .tet2bdf_sup = tet2bdf_sup(i)
                        .ICode_Scan = ICode_Scan
                        .PasKhi = pasKhi(i)
                        .PasPhi = pasphi(i)
                        .Nbe_Cour = nbe_cour(i)
                        .Nbe_Cases = Nbe_cases(i)

                        ' identifying the real nbe_cour.  This is a temporary solution, as sometimes in RRW the nbe_cour is not the good one and Is contained in the next pol

                        Dim ok_exit As Boolean = False
                        For icour = 1 To nbe_cour(i)
                            For icase = 1 To Nbe_cases(i)
                                If intensite(i, icour, icase) < -999 Then
                                    .Nbe_Cour = icour - 1
                                    ok_exit = True
                                    Exit For
                                End If
                            Next
                            If ok_exit Then
                                Exit For
                            End If
                        Next

                        ' Takes the khi of step 1 of the last ring that passed the -999 check
                        ' above.
                        .Max_Khi = khi2(i, .Nbe_Cour, 1)
                        ReDim .intensite_reg(nbe_cour(i), Nbe_cases(i))
                        ReDim .khi_reg(nbe_cour(i), Nbe_cases(i))
                        ReDim .Phi_reg(nbe_cour(i), Nbe_cases(i))
                        ReDim .bdf_inf_reg(nbe_cour(i), Nbe_cases(i))
                        ReDim .bdf_sup_reg(nbe_cour(i), Nbe_cases(i))
                        ReDim .Coef_Cor_reg(nbe_cour(i), Nbe_cases(i))


                        For icour = 1 To nbe_cour(i)
                            For icase = 1 To Nbe_cases(i)
                                .khi_reg(icour, icase) = khi2(i, icour, icase)
                                .Phi_reg(icour, icase) = Phix2(i, icour, icase)
                                .intensite_reg(icour, icase) = intensite(i, icour, icase)
                                .bdf_inf_reg(icour, icase) = bdf_inf2(i, icour, icase)
                                .bdf_sup_reg(icour, icase) = bdf_sup2(i, icour, icase)
                                .Coef_Cor_reg(icour, icase) = 1
                            Next
                        Next


                    End With
                    EXPF_Siemens.List_PF.Add(PF)

                Next


            End With
        Catch ex As Exception

            Dim txt_mess As String = "Something went wrong during data conversion, please contact the TORVATRO team."
            Dim Is_Continue As Boolean = False
            Dim Is_Exit As Boolean = False
            Dim my_message As New MessageBox(txt_mess, Is_Continue, Is_Exit, "echec")
            Dim result As System.Windows.Forms.DialogResult = my_message.ShowDialog()

            If result = DialogResult.Yes Then
            ElseIf result = DialogResult.No Then

            Else

            End If

            ' As in Convert_to_TORVATRO, the partly filled object is returned after the dialog.
            Exit Try
        End Try
        Convert_to_EXPF = EXPF_Siemens
    End Function

    '#vb.net uipart function Decode_Gonio_Type 
    Private Function Decode_Gonio_Type(ByVal ICode_G As Integer) As Array

        ' Maps a goniometer code to a 10-character label. Codes 0 to 3 fill all ten characters,
        ' and code 21 fills only the first four, leaving the rest at the default Char value. Any
        ' other code gives 'Unknown' padded with three spaces.
        Dim Char_G(9) As Char
        Select Case ICode_G
            Case 0 ' D500 T-2T
                Char_G(0) = "D"
                Char_G(1) = "5"
                Char_G(2) = "0"
                Char_G(3) = "0"
                Char_G(4) = "0"
                Char_G(5) = " "
                Char_G(6) = "T"
                Char_G(7) = "-"
                Char_G(8) = "2"
                Char_G(9) = "T"
            Case 1 ' D500 T-T MOIR
                Char_G(0) = "D"
                Char_G(1) = "5"
                Char_G(2) = "0"
                Char_G(3) = "0"
                Char_G(4) = "0"
                Char_G(5) = " "
                Char_G(6) = "T"
                Char_G(7) = "-"
                Char_G(8) = "T"
                Char_G(9) = " "
            Case 2 ' D500 T-TA MATIC
                Char_G(0) = "D"
                Char_G(1) = "5"
                Char_G(2) = "0"
                Char_G(3) = "0"
                Char_G(4) = "0"
                Char_G(5) = "M"
                Char_G(6) = "a"
                Char_G(7) = "t"
                Char_G(8) = "i"
                Char_G(9) = "c"
            Case 3 ' D500 A-T MOIR
                Char_G(0) = "D"
                Char_G(1) = "5"
                Char_G(2) = "0"
                Char_G(3) = "0"
                Char_G(4) = "0"
                Char_G(5) = " "
                Char_G(6) = "A"
                Char_G(7) = "-"
                Char_G(8) = "T"
                Char_G(9) = " "
            Case 21 ' D8
                Char_G(0) = "D"
                Char_G(1) = "8"
                Char_G(2) = " "
                Char_G(3) = " "
            Case Else
                Char_G(0) = "U"
                Char_G(1) = "n"
                Char_G(2) = "k"
                Char_G(3) = "n"
                Char_G(4) = "o"
                Char_G(5) = "w"
                Char_G(6) = "n"
                Char_G(7) = " "
                Char_G(8) = " "
                Char_G(9) = " "
        End Select
        ' Assigning to the function name sets the return value; the Char array is returned typed
        ' as Array.
        Decode_Gonio_Type = Char_G
    End Function
End Class
