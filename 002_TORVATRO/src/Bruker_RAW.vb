' Reads one or more binary RAW measurement files into fixed-size arrays kept in the class fields,
' then builds an XIPF holding one Pole_Figure per figure found. Read_bin and Read_bin_Area walk
' each file's header and its ranges in strict read order. Consecutive ranges with the same theta
' become the rings of one figure, and single-point ranges are routed to background arrays.
' Read_bin_Area can also record rings of different lengths. Convert_to_TORVATRO builds regular
' grids, while Convert_Area_to_TORVATRO builds flat point lists when area mode was detected;
' fields such as PasKhi_Khi and Bdf_est_Lu keep their values from one call to the next.
Option Explicit On

''' <summary>
''' Parser state lives in these fields. Read_bin or Read_bin_Area fills them, then Convert_to_TORVATRO
''' or Convert_Area_to_TORVATRO builds objects from them, so the matching read must run first on the
''' same instance. Measured data are stored from index 1: figures up to nbe_fig_max, rings up to
''' nbe_cour_max, cells up to nbe_cases_max.
''' </summary>
Public Class Bruker_RAW
    ''' <summary>
    ''' These constants are the upper bounds of the arrays below, so each dimension runs from 0 to
    ''' its bound. The readers store from index 1 and stop opening new figures once the
    ''' closed-figure counter reaches nbe_fig_max - 1, which is 11.
    ''' </summary>
    Const nbe_fig_max = 12
    Const nbe_cour_max = 90
    Const nbe_cases_max = 180
    ''' <summary>
    ''' Zero-based ring counter for the figure being filled. It is set to -1 at a file's first range
    ''' so that this range becomes ring 0 and is stored at array index 1.
    ''' </summary>
    Dim num_cour As Integer
    Dim tempsCompt(nbe_fig_max) As Single
    Dim Nbe_cases(nbe_fig_max) As Integer
    Dim nbe_cour(nbe_fig_max) As Integer
    Dim pasphi(nbe_fig_max) As Single
    Dim pasKhi(nbe_fig_max) As Single
    ''' <summary>
    ''' Indexed by figure, ring and cell: khi is the range's khi, shared by every cell of a ring,
    ''' and phi is computed from the cell position and the range's measuring step.
    ''' </summary>
    Dim khi2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim Phix2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    ''' <summary>
    ''' Background values indexed by figure, ring and cell. A single-point range below the figure's
    ''' theta fills the inf array, and any other single-point range fills the sup array. In the
    ''' non-area path each data cell is first set to 20 and 40.
    ''' </summary>
    Dim bdf_inf2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim bdf_sup2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    ''' <summary>
    ''' Per figure, these hold the Theta_Lu and DTheta of the ranges that formed it; they are handed
    ''' to each Pole_Figure as .tet and .tet2.
    ''' </summary>
    Dim tet(nbe_fig_max) As Single
    Dim tet2(nbe_fig_max) As Single
    ''' <summary>
    ''' These four values are not read from the file; every figure close in both readers writes the
    ''' fixed values 1, 1, 6 and 10.
    ''' </summary>
    Dim XRY_Collimateur_Largeur(nbe_fig_max) As Single
    Dim XRY_Collimateur_Hauteur(nbe_fig_max) As Single
    Dim XRY_Fentes_Largeur(nbe_fig_max) As Single
    Dim XRY_Fentes_Hauteur(nbe_fig_max) As Single
    Dim khi(nbe_fig_max, nbe_cour_max) As Single
    Dim bdf_inf(nbe_fig_max, nbe_cour_max) As Single
    Dim bdf_sup(nbe_fig_max, nbe_cour_max) As Single
    ''' <summary>
    ''' Indexed by i_fig rather than i_fig + 1. A background range therefore writes its DTheta under
    ''' the slot of the last closed figure, not the one being filled.
    ''' </summary>
    Dim tet2bdf_inf(nbe_fig_max) As Single
    Dim tet2bdf_sup(nbe_fig_max) As Single
    ''' <summary>
    ''' Cell values per figure, ring and cell, each stored already divided by the Temps_PPas of its
    ''' range.
    ''' </summary>
    Dim intensite(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    ''' <summary>
    ''' Text buffers for the fixed-length header fields. The read loops fill only as many elements
    ''' as they ask for, such as 8 of entete_1 and 60 of entete_nom_echantillon. The sample name is
    ''' the only one the conversions use.
    ''' </summary>
    Dim caract(99) As Char
    Dim test_caract(3) As Char
    Dim entete_1(10) As Char
    Dim entete_fig(20) As Char
    Dim entete_nom_echantillon(59) As Char
    Dim date_heure(20) As Char
    Dim entete_commentaire(161) As Char
    Dim Type_Tube_RX(4) As Char
    Dim Type_Gonio(4) As Char
    Dim car_seul As Char
    Dim car_hkl(4) As Char
    Dim Utilisateur(71) As Char
    Dim Organisme(217) As Char
    Dim caract_4(3) As Char
    Dim Unite_Long_Onde(3) As Char
    Dim Portabilite As Char
    Dim car43(42) As Char
    Dim Control_Diverg(5) As Char
    Dim Control_Antiscat(5) As Char
    Dim car2(1) As Char
    Dim idumI(90) As Single
    Dim idumS(90) As Single
    Dim Khi_min(nbe_fig_max) As Single
    Dim khi_max(nbe_fig_max) As Single
    Dim Phi_min(nbe_fig_max) As Single
    Dim Phi_max(nbe_fig_max) As Single
    Dim Vitesse_phi(nbe_fig_max) As Single
    ''' <summary>
    ''' Written only by the zeroing pass at the end of a read, which runs when no background range
    ''' has been seen.
    ''' </summary>
    Dim BDF_Lu(90, 180) As Single
    ''' <summary>
    ''' Product of ring count and cell count for each figure; for example, 19 rings of 72 cells give
    ''' 1368.
    ''' </summary>
    Dim Nbe_donnees(nbe_fig_max) As Integer
    Dim i_fig As Integer
    Dim IStatus_Fichier As Integer
    Dim Nb_Ranges As Integer
    Dim ICode_Gonio As Integer
    Dim ICode_Platine As Integer
    Dim ICode_Passeur As Integer
    Dim ICode_DACO As Integer
    Dim ICode_Soller As Integer
    Dim ICode_MonoChro_Avant As Integer
    Dim ICode_Soller_Ar As Integer
    Dim ICode_Film As Integer
    Dim ICode_Beta As Integer
    Dim ICode_MonoChro_Ar As Integer
    Dim Long_Entete As Integer
    Dim Nb_Donnees_lu As Integer
    Dim ICode_Detecteur As Integer
    Dim ICode_Scan As Integer
    Dim ICode_Mvt As Integer
    Dim Lon_Entete_Sup As Integer
    Dim Rayon_Gonio As Single
    Dim Fente_Divergence As Single
    Dim Fente_Echant As Single
    Dim Fente_Antiscat_Fix As Single
    Dim Fente_Echant_Fix As Single
    Dim Temps_PPas As Single
    Dim Ratio_Long_Onde_Ter As Single
    Dim Temps_Total_lu As Single
    Dim X_dummy As Single
    Dim Long_Onde_Moy As Double
    Dim Long_Onde_Ka1 As Double
    Dim Long_Onde_Ka2 As Double
    Dim Long_Onde_Kb As Double
    Dim Ratio_Long_Onde As Double
    ''' <summary>
    ''' Theta_Lu and DTheta come from the current range header, and the _old copies hold those of
    ''' the figure being filled. The _old copies start at -999 and are replaced at each file's first
    ''' range. A change of Theta_Lu by 0.001 or more closes the figure.
    ''' </summary>
    Dim Theta_Lu As Double
    Dim DTheta As Double
    Dim Theta_Lu_old As Double
    Dim Dtheta_old As Double
    ''' <summary>
    ''' Khi and phi of each range. They are resized per file to upper bound Nb_Ranges and filled
    ''' from index 1. Khi_RAW(2) - Khi_RAW(1) is used as each figure's khi step, so a file with a
    ''' single range goes out of bounds there and ends in the read error message.
    ''' </summary>
    Dim Khi_RAW() As Double
    Dim Phi_RAW() As Double
    Dim X_RAW As Double
    Dim Y_RAW As Double
    Dim Z_RAW As Double
    Dim Diverg_Slits As Double
    Dim Antiscat_Slits As Double
    Dim Pas_De_Mesure As Double
    ''' <summary>
    ''' Khi step used to map a background range to a ring. It persists across calls and stays 0
    ''' until a data ring with num_cour above 2 is read; until then every background maps to ring
    ''' index 2.
    ''' </summary>
    Dim PasKhi_Khi As Single
    ''' <summary>
    ''' N_cour_BdF is the zero-based ring a background range belongs to. In the non-area path,
    ''' Nb_Case_Case is how many cells of that ring receive the value.
    ''' </summary>
    Dim N_cour_BdF As Integer
    Dim Nb_Case_Case As Integer
    ''' <summary>
    ''' Set to True by any background range and never reset by the readers. After one file with
    ''' backgrounds, the end-of-read zeroing is skipped for the rest of this instance's life.
    ''' </summary>
    Dim Bdf_est_Lu As Boolean = False
    ''' <summary>
    ''' hkl of each figure as text. The readers write "0" into each slot that receives data, and the
    ''' conversions parse it with CInt.
    ''' </summary>
    Dim hkl(12, 3) As String
    Dim NBpolefigure As Integer
    ''' <summary>
    ''' Area-mode state. Constant_Area is raised when a file's first range holds a single point.
    ''' Nbe_cases_Area and Pas_Phi_Area hold the cell count and phi step per figure and ring, and
    ''' Nbpo_Area holds the total point count summed by Convert_Area_to_TORVATRO.
    ''' </summary>
    Dim Constant_Area As Boolean
    Dim Nbe_cases_Area(12, 90) As Integer
    Dim Nbe_cour_Area(12) As Integer
    Dim Nbpo_Area(12) As Integer
    Dim Intens_Area(12, 16200) As Single
    Dim Pas_Phi_Area(12, 90) As Single

    ''' <summary>
    ''' Reads each listed file in turn, placing its figures after those of the previous file in the
    ''' field arrays; NBpolefigure ends as the number of slots used. Any exception, or a range whose
    ''' ICode_Mvt is not 5, jumps to the message at the end. That path closes the current file
    ''' number and leaves the remaining files unread, while the arrays keep whatever was stored so
    ''' far.
    ''' </summary>
    <Diagnostics.CodeAnalysis.SuppressMessage("Globalization", "CA1303:Ne pas passer d'arguments de chaînes littérales à des éléments d'interface utilisateur localisés", Justification:="<En attente>")>
    Public Sub Read_bin(ByVal Nom_Fichier() As String)
        Dim fileNumber As Integer
        Dim nbtot_donnees As Integer
        Dim nbe_fig_fichier As Integer
        Dim ires As Integer
        Dim idum As Byte

        ' i_fig counts closed figures from zero, and the figure being filled always lives in slot
        ' i_fig + 1.
        i_fig = 0
        nbtot_donnees = 0

        For k As Integer = 0 To Nom_Fichier.Count - 1
            Try
                ' The While loop body runs once. A failed open is rethrown to the outer Catch,
                ' which jumps to the error message.
                fileNumber = FreeFile()
                While True
                    Try
                        FileOpen(fileNumber, Nom_Fichier(k), OpenMode.Binary, OpenAccess.Read)
                        Exit While
                    Catch ex As Exception
                        Throw
                    End Try
                End While
                ' In binary mode, FileGet reads one value of the target's type from the current
                ' position and advances past it. These calls must therefore keep this exact order
                ' and these variable types, because any change shifts every later field.
                For j = 0 To 7
                    FileGet(fileNumber, entete_1(j))
                Next

                ' Only the first seven of the eight characters read are compared. A mismatch only
                ' shows a message, and reading goes on.
                If (entete_1(0) & entete_1(1) & entete_1(2) & entete_1(3) & entete_1(4) & entete_1(5) & entete_1(6)) <> "RAW1.01" Then
                    MsgBox("Pb during reading RAW file, incorrect version")
                End If

                ' As with the version check, a status other than 1 is reported but does not stop
                ' the read.
                FileGet(fileNumber, IStatus_Fichier)
                If IStatus_Fichier <> 1 Then
                    MsgBox("Pb during reading RAW file, incorrect File Status")
                End If

                ' Nb_Ranges sets both the size of the per-range khi and phi arrays and the number
                ' of range records read below.
                FileGet(fileNumber, Nb_Ranges)
                ReDim Khi_RAW(Nb_Ranges)
                ReDim Phi_RAW(Nb_Ranges)

                For j = 0 To 19
                    FileGet(fileNumber, date_heure(j))
                Next j

                For j = 0 To 71
                    FileGet(fileNumber, Utilisateur(j))
                Next j

                For j = 0 To 217
                    FileGet(fileNumber, Organisme(j))
                Next j

                For j = 0 To 59
                    FileGet(fileNumber, entete_nom_echantillon(j))
                Next j

                For j = 0 To 161
                    FileGet(fileNumber, entete_commentaire(j))
                Next j

                FileGet(fileNumber, ICode_Gonio)
                ' Type_Gonio is written only for code 21; for any other code it keeps its earlier
                ' content.
                If ICode_Gonio = 21 Then Type_Gonio(0) = " "
                If ICode_Gonio = 21 Then Type_Gonio(1) = "D"
                If ICode_Gonio = 21 Then Type_Gonio(2) = "8"
                If ICode_Gonio = 21 Then Type_Gonio(3) = " "

                FileGet(fileNumber, ICode_Platine)
                FileGet(fileNumber, ICode_Passeur)
                FileGet(fileNumber, ICode_DACO)
                FileGet(fileNumber, Rayon_Gonio)
                FileGet(fileNumber, Fente_Divergence)
                FileGet(fileNumber, Fente_Echant)
                FileGet(fileNumber, ICode_Soller)
                FileGet(fileNumber, ICode_MonoChro_Avant)
                FileGet(fileNumber, Fente_Antiscat_Fix)
                FileGet(fileNumber, Fente_Echant_Fix)
                FileGet(fileNumber, ICode_Soller_Ar)
                FileGet(fileNumber, ICode_Film)
                FileGet(fileNumber, ICode_Beta)
                FileGet(fileNumber, ICode_MonoChro_Ar)

                For j = 0 To 3
                    FileGet(fileNumber, Type_Tube_RX(j))
                Next
                For j = 0 To 3
                    FileGet(fileNumber, caract_4(j))
                Next
                ' The wavelength values are read to keep the file position in step, but the
                ' conversions do not pass them on.
                FileGet(fileNumber, Long_Onde_Moy)
                FileGet(fileNumber, Long_Onde_Ka1)
                FileGet(fileNumber, Long_Onde_Ka2)
                FileGet(fileNumber, Long_Onde_Kb)
                FileGet(fileNumber, Ratio_Long_Onde)
                For j = 0 To 3
                    FileGet(fileNumber, Unite_Long_Onde(j))
                Next

                FileGet(fileNumber, Ratio_Long_Onde_Ter)
                FileGet(fileNumber, Temps_Total_lu)
                ' idum is a Byte, so each of these loops skips exactly that many bytes of header
                ' not used here.
                For j = 0 To 42
                    FileGet(fileNumber, idum)
                Next
                FileGet(fileNumber, Portabilite)

                ' These sentinels are replaced at the file's first range before any comparison
                ' reads them.
                Theta_Lu_old = -999.0
                Dtheta_old = -999.0
                nbe_fig_fichier = 0

                '       ****************************************************
                '       Lecture des enregistrements suivant chaque RANGE    *
                '       ****************************************************
                For kr = 1 To Nb_Ranges
                    ' Start of the per-range header. Every field is read even when unused, so that
                    ' the position reaches the range's data.
                    FileGet(fileNumber, Long_Entete)
                    FileGet(fileNumber, Nb_Donnees_lu)
                    ' Theta_Lu decides which figure a range belongs to, and DTheta is stored as
                    ' the figure's tet2.
                    FileGet(fileNumber, Theta_Lu)
                    FileGet(fileNumber, DTheta)
                    FileGet(fileNumber, Khi_RAW(kr))
                    FileGet(fileNumber, Phi_RAW(kr))
                    FileGet(fileNumber, X_RAW)
                    FileGet(fileNumber, Y_RAW)
                    FileGet(fileNumber, Z_RAW)
                    FileGet(fileNumber, Diverg_Slits)

                    For j = 0 To 5
                        FileGet(fileNumber, Control_Diverg(j))
                    Next

                    FileGet(fileNumber, car2(0))
                    FileGet(fileNumber, car2(1))
                    FileGet(fileNumber, Antiscat_Slits)

                    For j = 0 To 5
                        FileGet(fileNumber, Control_Antiscat(j))
                    Next

                    FileGet(fileNumber, car2(0))
                    FileGet(fileNumber, car2(1))
                    FileGet(fileNumber, ICode_Detecteur)

                    For j = 0 To 67
                        FileGet(fileNumber, idum)
                    Next
                    FileGet(fileNumber, ICode_Scan)
                    For j = 0 To 3
                        FileGet(fileNumber, idum)
                    Next
                    ' Pas_De_Mesure is the phi step between consecutive cells of this range.
                    FileGet(fileNumber, Pas_De_Mesure)

                    For j = 0 To 7
                        FileGet(fileNumber, idum)
                    Next
                    FileGet(fileNumber, Temps_PPas)

                    ' Cell values are divided by Temps_PPas below, so a value under 0.0001 is
                    ' replaced by 1.0 to keep the divisor away from zero.
                    If Temps_PPas < 0.0001 Then
                        Temps_PPas = 1.0
                    End If

                    FileGet(fileNumber, ICode_Mvt)

                    ' Only ICode_Mvt 5 is accepted; any other value stops the whole read,
                    ' including the files still to come.
                    If ICode_Mvt <> 5 Then GoTo Problem_Lecture_RAW 'on sort pour faire un message derreur

                    For j = 0 To 55
                        FileGet(fileNumber, idum)
                    Next
                    FileGet(fileNumber, Lon_Entete_Sup)
                    For j = 1 To 44
                        FileGet(fileNumber, idum)
                    Next
                    ' Skips Lon_Entete_Sup extra header bytes; a value of zero or less skips
                    ' nothing.
                    For j = 1 To Lon_Entete_Sup
                        FileGet(fileNumber, idum)
                    Next

                    ' Setting num_cour to -1 lets the first data range pass the same-theta test
                    ' below and become ring 0.
                    If kr = 1 Then
                        Theta_Lu_old = Theta_Lu
                        Dtheta_old = DTheta
                        num_cour = -1
                    End If

                    ' A single-point range with ICode_Scan 0 or 1 is a background measurement, not
                    ' a ring. For example, Khi_RAW of 15 with PasKhi_Khi of 5 gives Int(3) = 3, so
                    ' the value goes to ring index 4. While PasKhi_Khi is still 0, the value goes
                    ' to ring index 2.
                    If Nb_Donnees_lu = 1 And ICode_Scan <= 1 Then
                        If PasKhi_Khi > 0.0 Then
                            N_cour_BdF = Int(Khi_RAW(kr) / PasKhi_Khi)
                            Bdf_est_Lu = True
                        Else
                            N_cour_BdF = Nb_Donnees_lu
                            Bdf_est_Lu = True
                        End If

                        ' A theta below the figure's theta selects the lower background, otherwise
                        ' the upper one. The value read is divided by Temps_PPas and copied into
                        ' cells 1 to Nb_Case_Case of that ring in slot i_fig + 1. If Nb_Case_Case
                        ' is 0 nothing is stored, but the value is still consumed from the file.
                        If Theta_Lu < Theta_Lu_old Then
                            FileGet(fileNumber, X_dummy)
                            For j = 1 To Nb_Case_Case
                                bdf_inf2(i_fig + 1, N_cour_BdF + 1, j) = DTheta 'valeur inventée ne servira pas
                                tet2bdf_inf(i_fig) = DTheta
                                bdf_inf2(i_fig + 1, N_cour_BdF + 1, j) = X_dummy / Temps_PPas
                            Next

                        Else
                            FileGet(fileNumber, X_dummy)
                            For j = 1 To Nb_Case_Case
                                bdf_sup2(i_fig + 1, N_cour_BdF + 1, j) = DTheta
                                tet2bdf_sup(i_fig) = DTheta
                                bdf_sup2(i_fig + 1, N_cour_BdF + 1, j) = X_dummy / Temps_PPas
                            Next
                        End If
                    Else

                        ' Within 0.001 of the current figure's theta, the range is the next ring
                        ' of the same figure.
                        If Math.Abs(Theta_Lu_old - Theta_Lu) < 0.001 Then
                            'On est en train de lire les donnees pour Theta_Lu_old='meme Theta 
                            num_cour = num_cour + 1
                            ' From the fourth ring on (num_cour of 3 or more), the khi step used
                            ' for background mapping comes from the file's first two ranges. The
                            ' ring length comes from this range.
                            If num_cour > 2 Then
                                PasKhi_Khi = Khi_RAW(2) - Khi_RAW(1)
                                Nb_Case_Case = Nb_Donnees_lu
                            End If
                        Else
                            '***********************************************
                            'ENREGISTREMENT DE L'INTENSITE ET FERMETURE FIG
                            '***********************************************
                            'Enregistrement de l'intensite et fermeture FIG !!!
                            '**************************************************

                            nbe_cour(i_fig + 1) = num_cour + 1
                            ' Closing the figure: it received num_cour + 1 rings. Nbe_cases takes
                            ' the length of the range that opens the next figure, and the
                            ' conversion copies that many cells per ring.
                            Nbe_cases(i_fig + 1) = Nb_Donnees_lu
                            Nbe_donnees(i_fig + 1) = nbe_cour(i_fig + 1) * Nbe_cases(i_fig + 1)

                            pasKhi(i_fig + 1) = (Khi_RAW(2) - Khi_RAW(1))
                            pasphi(i_fig + 1) = Pas_De_Mesure
                            ' Theta comes from the _old copies because the current range already
                            ' belongs to the next figure.
                            tet(i_fig + 1) = Theta_Lu_old
                            tet2(i_fig + 1) = Dtheta_old

                            XRY_Collimateur_Largeur(i_fig + 1) = 1
                            XRY_Collimateur_Hauteur(i_fig + 1) = 1
                            XRY_Fentes_Largeur(i_fig + 1) = 6
                            XRY_Fentes_Hauteur(i_fig + 1) = 10

                            ' Moves to the next slot, and the current range becomes ring 0 of the
                            ' new figure.
                            i_fig = i_fig + 1
                            nbe_fig_fichier = nbe_fig_fichier + 1

                            '*****************************************************
                            'FIN ENREGISTREMENT DE L'INTENSITE ET FERMETURE FIG
                            '*****************************************************

                            Theta_Lu_old = Theta_Lu
                            Dtheta_old = DTheta
                            num_cour = 0

                            ' The loop stops after 11 closed figures so that slot i_fig + 1 stays
                            ' within the bound of 12. The range that triggered this close is left
                            ' unread.
                            If i_fig >= nbe_fig_max - 1 Then
                                Exit For
                            End If

                        End If

                        '------------------------------------------------------------------------------
                        'LECTURE DE L'INTENSITE
                        '------------------------------------------------------------------------------
                        For j = 1 To Nb_Donnees_lu
                            ' Reads Nb_Donnees_lu Single values into ring num_cour + 1 of slot
                            ' i_fig + 1. A ring of more than 180 cells or a ring index above 90 is
                            ' out of bounds and ends the read through the Catch.
                            FileGet(fileNumber, intensite(i_fig + 1, num_cour + 1, j))
                        Next

                        For j = 1 To Nb_Donnees_lu
                            ' For example, a value of 500 with Temps_PPas of 2 is stored as 250.
                            intensite(i_fig + 1, num_cour + 1, j) = intensite(i_fig + 1, num_cour + 1, j) / Temps_PPas
                        Next

                        For j = 1 To Nb_Donnees_lu
                            ' Every cell of a ring takes the range's khi. Phi is Pas_De_Mesure ×
                            ' (ICode_Scan × 0.5 + cell offset), so a step of 5 gives 0, 5, 10 for
                            ' ICode_Scan 0 and 2.5, 7.5, 12.5 for ICode_Scan 1.
                            khi2(i_fig + 1, num_cour + 1, j) = Khi_RAW(kr)
                            Phix2(i_fig + 1, num_cour + 1, j) = Pas_De_Mesure * (ICode_Scan * 0.5 + (j - 1))

                            ' Placeholder backgrounds of 20 and 40 for each data cell. A
                            ' background range that maps to this ring afterwards replaces them.
                            bdf_inf2(i_fig + 1, num_cour + 1, j) = 20
                            bdf_sup2(i_fig + 1, num_cour + 1, j) = 40
                        Next

                        'ON INITIALISE LES DONNEES DE LECTURE DE LA PF

                        hkl(i_fig + 1, 0) = "0"
                        ' The file supplies no hkl, so these entries are set to "0" for the
                        ' figure, which CInt later turns into 0.
                        hkl(i_fig + 1, 1) = "0"
                        hkl(i_fig + 1, 2) = "0"
                        hkl(i_fig + 1, 3) = "0"

                    End If
                Next kr  'BOUCLE DE LECTURE  POUR CHAQUE RANGE

                ' The last figure of the file is closed after the loop. Unlike the in-loop close,
                ' it takes theta from the last range read rather than from the _old copies.
                FileClose(fileNumber)

                '*****************
                'FERMETURE FIG
                '*****************
                '
                'ON SAUVEGARDE LES PARAMETRES POUR LE DERNIER FIGURE
                '
                nbe_cour(i_fig + 1) = num_cour + 1
                ' Same bookkeeping as the in-loop close, applied to the final figure in slot i_fig
                ' + 1.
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
                '
                'GESTION DES DONNEES DU BACKGROUND et ERREUR
                '
                If Bdf_est_Lu = False Then
                    ' Runs only when no background range has ever been seen on this instance. It
                    ' sets rows 1 to nbe_cour and cells 1 to Nbe_cases of slot i_fig to 0 in both
                    ' background arrays.
                    For j = 1 To nbe_cour(i_fig)
                        For i = 1 To Nbe_cases(i_fig)
                            BDF_Lu(j, i) = 0
                            bdf_inf2(i_fig, j, i) = 0
                            bdf_sup2(i_fig, j, i) = 0
                        Next
                    Next
                End If

                '
                'INITIALISATION FINALE DE MON FIX_PF
                ' on voit <nbtot_donnees> Pole figures Counts(figure,num_cour,num_case)
                ' et 6 char de texte hkl
                '
                '
                NBpolefigure = i_fig + 1

                ires = nbe_fig_fichier + 1
                ' NBpolefigure was set to i_fig + 1, which counts the slots used by this and every
                ' earlier file. i_fig then moves past the final figure so the next file starts in
                ' a fresh slot.
                i_fig = i_fig + 1

            Catch ex As Exception
                GoTo Problem_Lecture_RAW 'on sort pour faire un message derreur
            End Try

            nbtot_donnees = nbtot_donnees + ires
        Next

        ' On success the method returns here, so the block below runs only when reached by GoTo.
        Exit Sub

Problem_Lecture_RAW:
        MsgBox("The 'RAW' file could not be properly read, please check the format or contact the TORVATRO team", vbInformation + vbOKOnly, "TORVATRO")
        FileClose(fileNumber)

    End Sub

    ''' <summary>
    ''' Builds a new XIPF from the arrays of the last Read_bin: the sample header first, then one
    ''' regular-grid Pole_Figure for each slot from 1 to NBpolefigure. An exception shows a message,
    ''' and the object is still returned with the figures added before the failure.
    ''' </summary>
    Public Function Convert_to_TORVATRO() As XIPF

        Dim ires As Integer
        ' This local i_fig hides the field, so the conversion leaves the reader's counter
        ' untouched.
        Dim i_fig As Integer
        Dim XIPF1 As New XIPF

        Try

            '
            '      INITIALISATION FINALE DE MON FIX_PF
            '      on voit <NBpolefigure> Pole figures Counts(figure,num_cour,num_case)
            '      et 6 char de texte hkl
            '
            XIPF1.NBpolefigure = NBpolefigure

            With XIPF1.Lo_Sample
                '
                .Nom = ""
                ' The sample name is all 60 header characters joined and trimmed of surrounding
                ' spaces.
                ires = 0
                Do While (ires < 60)
                    .Nom = .Nom + entete_nom_echantillon(ires)
                    ires = ires + 1
                Loop
                .Nom = Trim(.Nom)
                ' Sample size, absorption and rotation are not in the file, so neutral defaults of
                ' 1 and 0 are used and the phase is put to its default cubic setting.
                .Coef_Abs = 1.0
                .Height = 1.0
                .Width = 1.0
                .Thickness = 1.0
                .Rotation_Z = 0.0
                .Sample_Symmetry = "None"
                .la_Phase.Set_Phase_to_default_Cubic()
            End With

            For i_fig = 1 To NBpolefigure

                Dim newPolefigure As New Pole_Figure

                'Initialisation of variables' values in the newPolefigure object
                With newPolefigure

                    .Experimental = True
                    .Normalized = False
                    .Regular_Grid = True
                    .PF_Type = "EXP"
                    ' CInt of "0" gives 0. A slot whose hkl was never written holds Nothing, so
                    ' ToString throws and the conversion ends through the Catch.
                    .hkl(0) = CInt(hkl(i_fig, 0).ToString)
                    .hkl(1) = CInt(hkl(i_fig, 1).ToString)
                    .hkl(3) = CInt(hkl(i_fig, 3).ToString)
                    .tet = tet(i_fig)
                    .tet2 = tet2(i_fig)
                    .Fentes_Largeur = XRY_Fentes_Largeur(i_fig)
                    .Fentes_Hauteur = XRY_Fentes_Hauteur(i_fig)
                    .Collimateur_Largeur = XRY_Collimateur_Largeur(i_fig)
                    .Collimateur_Hauteur = XRY_Collimateur_Hauteur(i_fig)
                    .ICode_Scan = ICode_Scan
                    ' Multiplying by the Double literal 1.0 widens the Single steps to Double.
                    .PasKhi = pasKhi(i_fig) * 1.0
                    .PasPhi = pasphi(i_fig) * 1.0
                    .Nbe_Cour = nbe_cour(i_fig)
                    .Nbe_Cases = Nbe_cases(i_fig)
                    ' The arrays are ReDimmed with upper bounds nbe_cour and Nbe_cases. The copy
                    ' below starts at index 1, so row 0 and column 0 keep their default values.
                    ReDim .intensite_reg(nbe_cour(i_fig), Nbe_cases(i_fig))
                    ReDim .khi_reg(nbe_cour(i_fig), Nbe_cases(i_fig))
                    ReDim .Phi_reg(nbe_cour(i_fig), Nbe_cases(i_fig))
                    ReDim .bdf_inf_reg(nbe_cour(i_fig), Nbe_cases(i_fig))
                    ReDim .bdf_sup_reg(nbe_cour(i_fig), Nbe_cases(i_fig))
                    ReDim .Coef_Cor_reg(nbe_cour(i_fig), Nbe_cases(i_fig))

                    '------------------------------------------------------------------------------
                    'LECTURE DE L'INTENSITE
                    '------------------------------------------------------------------------------
                    For j = 1 To nbe_cour(i_fig)
                        For i = 1 To Nbe_cases(i_fig)
                            ' Copies ring j, cell i of the figure unchanged and sets the
                            ' correction coefficient of each cell to 1.
                            .khi_reg(j, i) = khi2(i_fig, j, i)
                            .Phi_reg(j, i) = Phix2(i_fig, j, i)

                            .intensite_reg(j, i) = intensite(i_fig, j, i)

                            .bdf_inf_reg(j, i) = bdf_inf2(i_fig, j, i)
                            .bdf_sup_reg(j, i) = bdf_sup2(i_fig, j, i)

                            .Coef_Cor_reg(j, i) = 1.0
                        Next i
                    Next j
                End With

                ' Each figure is added as soon as it is complete, so a later failure still leaves
                ' the earlier ones in the result.
                XIPF1.Les_figure_pole.Add(newPolefigure)

            Next i_fig
        Catch ex As Exception
            MsgBox("Something went wrong during data conversion, please contact the TORVATRO team.")
        End Try

        Return XIPF1

    End Function

    ''' <summary>
    ''' Performs the same header and range walk as Read_bin, but switches to area mode when a file's
    ''' first range holds one point. In area mode each ring records its own cell count and phi step,
    ''' so rings may differ in length; backgrounds attach to the ring just read, and no 20/40
    ''' placeholders are written. Constant_Area is cleared only at the start of the call, so once
    ''' one file raises it, the later files of the same call are also read in area mode.
    ''' </summary>
    <Diagnostics.CodeAnalysis.SuppressMessage("Globalization", "CA1303:Ne pas passer d'arguments de chaînes littérales à des éléments d'interface utilisateur localisés", Justification:="<En attente>")>
    Public Sub Read_bin_Area(ByVal Nom_Fichier() As String)
        Dim fileNumber As Integer
        Dim nbtot_donnees As Integer
        Dim nbe_fig_fichier As Integer
        Dim ires As Integer
        Dim idum As Byte

        Constant_Area = False
        i_fig = 0
        nbtot_donnees = 0

        For k As Integer = 0 To Nom_Fichier.Count - 1
            Try

                fileNumber = FreeFile()
                While True
                    Try
                        FileOpen(fileNumber, Nom_Fichier(k), OpenMode.Binary, OpenAccess.Read)
                        Exit While
                    Catch ex As Exception
                        Throw
                    End Try
                End While
                For j = 0 To 7
                    FileGet(fileNumber, entete_1(j))
                Next

                ' As in Read_bin, only seven characters are compared and a mismatch is only
                ' reported.
                If (entete_1(0) & entete_1(1) & entete_1(2) & entete_1(3) & entete_1(4) & entete_1(5) & entete_1(6)) <> "RAW1.01" Then
                    MsgBox("Pb during reading RAW file, incorrect version")
                End If

                FileGet(fileNumber, IStatus_Fichier)
                If IStatus_Fichier <> 1 Then
                    MsgBox("Pb during reading RAW file, incorrect File Status")
                End If

                ' The header layout and order are identical to Read_bin, so any change there must
                ' be mirrored here to keep the two readers in step with the file.
                FileGet(fileNumber, Nb_Ranges)
                ReDim Khi_RAW(Nb_Ranges)
                ReDim Phi_RAW(Nb_Ranges)

                For j = 0 To 19
                    FileGet(fileNumber, date_heure(j))
                Next j

                For j = 0 To 71
                    FileGet(fileNumber, Utilisateur(j))
                Next j

                For j = 0 To 217
                    FileGet(fileNumber, Organisme(j))
                Next j

                For j = 0 To 59
                    FileGet(fileNumber, entete_nom_echantillon(j))
                Next j

                For j = 0 To 161
                    FileGet(fileNumber, entete_commentaire(j))
                Next j

                FileGet(fileNumber, ICode_Gonio)
                If ICode_Gonio = 21 Then Type_Gonio(0) = " "
                If ICode_Gonio = 21 Then Type_Gonio(1) = "D"
                If ICode_Gonio = 21 Then Type_Gonio(2) = "8"
                If ICode_Gonio = 21 Then Type_Gonio(3) = " "

                FileGet(fileNumber, ICode_Platine)
                FileGet(fileNumber, ICode_Passeur)
                FileGet(fileNumber, ICode_DACO)
                FileGet(fileNumber, Rayon_Gonio)
                FileGet(fileNumber, Fente_Divergence)
                FileGet(fileNumber, Fente_Echant)
                FileGet(fileNumber, ICode_Soller)
                FileGet(fileNumber, ICode_MonoChro_Avant)
                FileGet(fileNumber, Fente_Antiscat_Fix)
                FileGet(fileNumber, Fente_Echant_Fix)
                FileGet(fileNumber, ICode_Soller_Ar)
                FileGet(fileNumber, ICode_Film)
                FileGet(fileNumber, ICode_Beta)
                FileGet(fileNumber, ICode_MonoChro_Ar)

                For j = 0 To 3
                    FileGet(fileNumber, Type_Tube_RX(j))
                Next
                For j = 0 To 3
                    FileGet(fileNumber, caract_4(j))
                Next
                FileGet(fileNumber, Long_Onde_Moy)
                FileGet(fileNumber, Long_Onde_Ka1)
                FileGet(fileNumber, Long_Onde_Ka2)
                FileGet(fileNumber, Long_Onde_Kb)
                FileGet(fileNumber, Ratio_Long_Onde)
                For j = 0 To 3
                    FileGet(fileNumber, Unite_Long_Onde(j))
                Next

                FileGet(fileNumber, Ratio_Long_Onde_Ter)
                FileGet(fileNumber, Temps_Total_lu)
                For j = 0 To 42
                    FileGet(fileNumber, idum)
                Next
                FileGet(fileNumber, Portabilite)

                Theta_Lu_old = -999.0
                Dtheta_old = -999.0
                nbe_fig_fichier = 0

                '       ****************************************************
                '       Lecture des enregistrements suivant chaque RANGE    *
                '       ****************************************************
                For kr = 1 To Nb_Ranges
                    FileGet(fileNumber, Long_Entete)
                    FileGet(fileNumber, Nb_Donnees_lu)
                    FileGet(fileNumber, Theta_Lu)
                    FileGet(fileNumber, DTheta)
                    FileGet(fileNumber, Khi_RAW(kr))
                    FileGet(fileNumber, Phi_RAW(kr))
                    FileGet(fileNumber, X_RAW)
                    FileGet(fileNumber, Y_RAW)
                    FileGet(fileNumber, Z_RAW)
                    FileGet(fileNumber, Diverg_Slits)

                    For j = 0 To 5
                        FileGet(fileNumber, Control_Diverg(j))
                    Next

                    FileGet(fileNumber, car2(0))
                    FileGet(fileNumber, car2(1))
                    FileGet(fileNumber, Antiscat_Slits)

                    For j = 0 To 5
                        FileGet(fileNumber, Control_Antiscat(j))
                    Next

                    FileGet(fileNumber, car2(0))
                    FileGet(fileNumber, car2(1))
                    FileGet(fileNumber, ICode_Detecteur)

                    For j = 0 To 67
                        FileGet(fileNumber, idum)
                    Next
                    FileGet(fileNumber, ICode_Scan)
                    For j = 0 To 3
                        FileGet(fileNumber, idum)
                    Next
                    FileGet(fileNumber, Pas_De_Mesure)

                    For j = 0 To 7
                        FileGet(fileNumber, idum)
                    Next
                    FileGet(fileNumber, Temps_PPas)

                    If Temps_PPas < 0.0001 Then
                        Temps_PPas = 1.0
                    End If

                    FileGet(fileNumber, ICode_Mvt)

                    ' Any ICode_Mvt other than 5 stops the whole read with the error message.
                    If ICode_Mvt <> 5 Then GoTo Problem_Lecture_RAW 'on sort pour faire un message derreur

                    For j = 0 To 55
                        FileGet(fileNumber, idum)
                    Next
                    FileGet(fileNumber, Lon_Entete_Sup)
                    For j = 1 To 44
                        FileGet(fileNumber, idum)
                    Next
                    For j = 1 To Lon_Entete_Sup
                        FileGet(fileNumber, idum)
                    Next

                    If kr = 1 Then
                        Theta_Lu_old = Theta_Lu
                        Dtheta_old = DTheta
                        num_cour = -1
                    End If

                    ' At kr = 1 num_cour is -1, so this first single-point range is not treated as
                    ' a background below; it becomes ring 0 of the figure instead.
                    If kr = 1 And Nb_Donnees_lu = 1 Then
                        Constant_Area = True
                    End If

                    If Constant_Area Then
                        ' Later single-point ranges with ICode_Scan 0 or 1 are backgrounds for the
                        ' ring just read, and num_cour is that ring's zero-based index.
                        If Nb_Donnees_lu = 1 And ICode_Scan <= 1 And num_cour >= 0 Then
                            N_cour_BdF = num_cour
                            ' The lower or upper side is chosen by comparing DTheta with the
                            ' figure's DTheta, whereas the non-area branch compares Theta_Lu.
                            If DTheta < Dtheta_old Then
                                FileGet(fileNumber, X_dummy)

                                tet2bdf_inf(i_fig) = DTheta
                                ' Only cell 1 of the row receives the background.
                                ' Convert_Area_to_TORVATRO reads cell 1 for the whole ring.
                                bdf_inf2(i_fig + 1, N_cour_BdF + 1, 1) = X_dummy / Temps_PPas
                            Else
                                FileGet(fileNumber, X_dummy)

                                tet2bdf_sup(i_fig) = DTheta
                                bdf_sup2(i_fig + 1, N_cour_BdF + 1, 1) = X_dummy / Temps_PPas
                            End If
                        Else

                            ' A range within 0.001 of the figure's theta is the next ring of the
                            ' same figure.
                            If Math.Abs(Theta_Lu_old - Theta_Lu) < 0.001 Then
                                'On est en train de lire les donnees pour Theta_Lu_old='meme Theta 
                                num_cour = num_cour + 1
                                Nb_Case_Case = Nb_Donnees_lu
                                ' These values are written again after the branch for the same
                                ' slot. That second write also covers the first ring of a newly
                                ' opened figure.
                                Nbe_cases_Area(i_fig + 1, num_cour + 1) = Nb_Donnees_lu
                                Pas_Phi_Area(i_fig + 1, num_cour + 1) = Pas_De_Mesure
                            Else
                                '***********************************************
                                'ENREGISTREMENT DE L'INTENSITE ET FERMETURE FIG
                                '***********************************************
                                'Enregistrement de l'intensite et fermeture FIG !!!
                                '**************************************************
                                Nbe_cour_Area(i_fig + 1) = num_cour

                                ' Area close: Nbe_cour_Area keeps the zero-based index of the last
                                ' ring and nbe_cour the ring count. Nbe_cases and pasphi are not
                                ' set here, because the per-ring arrays carry that information.
                                nbe_cour(i_fig + 1) = num_cour + 1
                                Nbe_donnees(i_fig + 1) = nbe_cour(i_fig + 1) * Nbe_cases(i_fig + 1)

                                pasKhi(i_fig + 1) = (Khi_RAW(2) - Khi_RAW(1))
                                tet(i_fig + 1) = Theta_Lu_old
                                tet2(i_fig + 1) = Dtheta_old

                                XRY_Collimateur_Largeur(i_fig + 1) = 1
                                XRY_Collimateur_Hauteur(i_fig + 1) = 1
                                XRY_Fentes_Largeur(i_fig + 1) = 6
                                XRY_Fentes_Hauteur(i_fig + 1) = 10

                                i_fig = i_fig + 1
                                nbe_fig_fichier = nbe_fig_fichier + 1

                                '*****************************************************
                                'FIN ENREGISTREMENT DE L'INTENSITE ET FERMETURE FIG
                                '*****************************************************

                                Theta_Lu_old = Theta_Lu
                                Dtheta_old = DTheta
                                num_cour = 0

                                ' The same limit of 11 closed figures as in Read_bin keeps slot
                                ' i_fig + 1 inside the arrays.
                                If i_fig >= nbe_fig_max - 1 Then
                                    Exit For
                                End If
                            End If

                            '------------------------------------------------------------------------------
                            'LECTURE DE L'INTENSITE
                            '------------------------------------------------------------------------------

                            Nbe_cases_Area(i_fig + 1, num_cour + 1) = Nb_Donnees_lu
                            ' Records the cell count and phi step of the ring about to be read.
                            ' For example, rings of 1, 6 and 12 cells give Nbe_cases_Area values
                            ' of 1, 6 and 12.
                            Pas_Phi_Area(i_fig + 1, num_cour + 1) = Pas_De_Mesure

                            For j = 1 To Nb_Donnees_lu
                                ' Reads Nb_Donnees_lu values into ring num_cour + 1; a ring may be
                                ' shorter than its neighbours because its own length was recorded
                                ' above.
                                FileGet(fileNumber, intensite(i_fig + 1, num_cour + 1, j))
                            Next

                            For j = 1 To Nb_Donnees_lu
                                intensite(i_fig + 1, num_cour + 1, j) = intensite(i_fig + 1, num_cour + 1, j) / Temps_PPas
                            Next

                            For j = 1 To Nb_Donnees_lu
                                khi2(i_fig + 1, num_cour + 1, j) = Khi_RAW(kr)
                                ' No background placeholders are written here. Cells not reached
                                ' by a background range keep their previous content, which is 0 on
                                ' a fresh instance.
                                Phix2(i_fig + 1, num_cour + 1, j) = Pas_De_Mesure * (ICode_Scan * 0.5 + (j - 1))
                            Next

                            'ON INITIALISE LES DONNEES DE LECTURE DE LA PF

                            hkl(i_fig + 1, 0) = "0"
                            hkl(i_fig + 1, 1) = "0"
                            hkl(i_fig + 1, 2) = "0"
                            hkl(i_fig + 1, 3) = "0"

                        End If
                    Else
                        ' Non-area branch: its range handling matches Read_bin step for step,
                        ' including the 20/40 placeholders and the Theta_Lu test for the
                        ' background side.
                        If Nb_Donnees_lu = 1 And ICode_Scan <= 1 Then
                            If PasKhi_Khi > 0.0 Then
                                N_cour_BdF = Int(Khi_RAW(kr) / PasKhi_Khi)
                                Bdf_est_Lu = True
                            Else
                                N_cour_BdF = Nb_Donnees_lu
                                Bdf_est_Lu = True
                            End If
                            If Theta_Lu < Theta_Lu_old Then
                                FileGet(fileNumber, X_dummy)
                                For j = 1 To Nb_Case_Case
                                    bdf_inf2(i_fig + 1, N_cour_BdF + 1, j) = DTheta 'valeur inventée ne servira pas
                                    tet2bdf_inf(i_fig) = DTheta
                                    bdf_inf2(i_fig + 1, N_cour_BdF + 1, j) = X_dummy / Temps_PPas
                                Next

                            Else
                                FileGet(fileNumber, X_dummy)
                                For j = 1 To Nb_Case_Case
                                    bdf_sup2(i_fig + 1, N_cour_BdF + 1, j) = DTheta
                                    tet2bdf_sup(i_fig) = DTheta
                                    bdf_sup2(i_fig + 1, N_cour_BdF + 1, j) = X_dummy / Temps_PPas
                                Next
                            End If

                        Else

                            If Math.Abs(Theta_Lu_old - Theta_Lu) < 0.001 Then
                                'On est en train de lire les donnees pour Theta_Lu_old='meme Theta 
                                num_cour = num_cour + 1
                                If num_cour > 2 Then
                                    PasKhi_Khi = Khi_RAW(2) - Khi_RAW(1)
                                    Nb_Case_Case = Nb_Donnees_lu
                                End If
                            Else
                                '***********************************************
                                'ENREGISTREMENT DE L'INTENSITE ET FERMETURE FIG
                                '***********************************************
                                'Enregistrement de l'intensite et fermeture FIG !!!
                                '**************************************************

                                nbe_cour(i_fig + 1) = num_cour + 1
                                Nbe_cases(i_fig + 1) = Nb_Donnees_lu
                                Nbe_donnees(i_fig + 1) = nbe_cour(i_fig + 1) * Nbe_cases(i_fig + 1)

                                pasKhi(i_fig + 1) = (Khi_RAW(2) - Khi_RAW(1))
                                pasphi(i_fig + 1) = Pas_De_Mesure
                                tet(i_fig + 1) = Theta_Lu_old
                                tet2(i_fig + 1) = Dtheta_old

                                XRY_Collimateur_Largeur(i_fig + 1) = 1
                                XRY_Collimateur_Hauteur(i_fig + 1) = 1
                                XRY_Fentes_Largeur(i_fig + 1) = 6
                                XRY_Fentes_Hauteur(i_fig + 1) = 10

                                i_fig = i_fig + 1
                                nbe_fig_fichier = nbe_fig_fichier + 1

                                '*****************************************************
                                'FIN ENREGISTREMENT DE L'INTENSITE ET FERMETURE FIG
                                '*****************************************************

                                Theta_Lu_old = Theta_Lu
                                Dtheta_old = DTheta
                                num_cour = 0

                                If i_fig >= nbe_fig_max - 1 Then
                                    Exit For
                                End If
                            End If

                            '------------------------------------------------------------------------------
                            'LECTURE DE L'INTENSITE
                            '------------------------------------------------------------------------------
                            For j = 1 To Nb_Donnees_lu
                                FileGet(fileNumber, intensite(i_fig + 1, num_cour + 1, j))
                            Next

                            For j = 1 To Nb_Donnees_lu
                                intensite(i_fig + 1, num_cour + 1, j) = intensite(i_fig + 1, num_cour + 1, j) / Temps_PPas
                            Next

                            For j = 1 To Nb_Donnees_lu
                                khi2(i_fig + 1, num_cour + 1, j) = Khi_RAW(kr)
                                Phix2(i_fig + 1, num_cour + 1, j) = Pas_De_Mesure * (ICode_Scan * 0.5 + (j - 1))

                                bdf_inf2(i_fig + 1, num_cour + 1, j) = 20
                                bdf_sup2(i_fig + 1, num_cour + 1, j) = 40
                            Next

                            'ON INITIALISE LES DONNEES DE LECTURE DE LA PF

                            hkl(i_fig + 1, 0) = "0"
                            hkl(i_fig + 1, 1) = "0"
                            hkl(i_fig + 1, 2) = "0"
                            hkl(i_fig + 1, 3) = "0"

                        End If
                    End If
                Next kr  'BOUCLE DE LECTURE  POUR CHAQUE RANGE

                ' The final close below is shared by both modes. It sets Nbe_cases and pasphi from
                ' the last range even in area mode, where Convert_Area_to_TORVATRO does not read
                ' them.
                FileClose(fileNumber)

                '*****************
                'FERMETURE FIG
                '*****************
                '
                'ON SAUVEGARDE LES PARAMETRES POUR LE DERNIER FIGURE
                '
                nbe_cour(i_fig + 1) = num_cour + 1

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
                '
                'GESTION DES DONNEES DU BACKGROUND et ERREUR
                '
                If Bdf_est_Lu = False Then
                    ' Runs only when no background range has been seen on this instance. It sets
                    ' slot i_fig of both background arrays to 0 over nbe_cour rows and Nbe_cases
                    ' cells.
                    For j = 1 To nbe_cour(i_fig)
                        For i = 1 To Nbe_cases(i_fig)
                            BDF_Lu(j, i) = 0
                            bdf_inf2(i_fig, j, i) = 0
                            bdf_sup2(i_fig, j, i) = 0
                        Next
                    Next
                End If

                '
                'INITIALISATION FINALE DE MON FIX_PF
                ' on voit <nbtot_donnees> Pole figures Counts(figure,num_cour,num_case)
                ' et 6 char de texte hkl
                '
                '
                NBpolefigure = i_fig + 1

                ires = nbe_fig_fichier + 1
                i_fig = i_fig + 1

            Catch ex As Exception
                GoTo Problem_Lecture_RAW 'on sort pour faire un message derreur
            End Try

            nbtot_donnees = nbtot_donnees + ires
        Next

        Exit Sub

Problem_Lecture_RAW:
        MsgBox("The 'RAW' file could not be properly read, please check the format or contact the TORVATRO team", vbInformation + vbOKOnly, "TORVATRO")
        FileClose(fileNumber)

    End Sub

    ''' <summary>
    ''' Constant-area data become a flat list of points in the *_crm arrays. Otherwise the same
    ''' regular-grid conversion as Convert_to_TORVATRO runs. On an exception the object is returned with
    ''' the figures added so far.
    ''' </summary>
    Public Function Convert_Area_to_TORVATRO() As XIPF
        ' Expects Read_bin_Area to have run, because only that reader sets Constant_Area and fills
        ' the per-ring area arrays; after a Read_bin alone, Constant_Area keeps its earlier value.
        Dim ires As Integer
        Dim i_fig As Integer

        Dim XIPF1 As New XIPF

        Try

            If Constant_Area = True Then
                '
                '      INITIALISATION FINALE DE MON FIX_PF
                '      on voit <NBpolefigure> Pole figures Counts(figure,num_cour,num_case)
                '      et 6 char de texte hkl
                '
                XIPF1.NBpolefigure = NBpolefigure

                With XIPF1.Lo_Sample
                    .Nom = ""
                    ires = 0
                    Do While (ires < 60)
                        .Nom = .Nom + entete_nom_echantillon(ires)
                        ires = ires + 1
                    Loop
                    .Nom = Trim(.Nom)
                    .Coef_Abs = 1.0
                    .Height = 1.0
                    .Width = 1.0
                    .Thickness = 1.0
                    .Rotation_Z = 0.0
                    .Sample_Symmetry = "None"
                    .la_Phase.Set_Phase_to_default_Cubic()
                End With

                For i_fig = 1 To NBpolefigure

                    Dim newPolefigure As New Pole_Figure

                    'Initialisation of variables' values in the newPolefigure object
                    With newPolefigure

                        .Experimental = True
                        .Normalized = False
                        ' The points do not form a regular grid, so Nbe_Cour and Nbe_Cases are 0
                        ' and the data go to the *_crm lists instead.
                        .Regular_Grid = False
                        .PF_Type = "EXP"
                        .hkl(0) = CInt(hkl(i_fig, 0).ToString)
                        .hkl(1) = CInt(hkl(i_fig, 1).ToString)
                        .hkl(3) = CInt(hkl(i_fig, 3).ToString)
                        .tet = tet(i_fig)
                        .tet2 = tet2(i_fig)
                        .Fentes_Largeur = XRY_Fentes_Largeur(i_fig)
                        .Fentes_Hauteur = XRY_Fentes_Hauteur(i_fig)
                        .Collimateur_Largeur = XRY_Collimateur_Largeur(i_fig)
                        .Collimateur_Hauteur = XRY_Collimateur_Hauteur(i_fig)
                        .ICode_Scan = ICode_Scan
                        .PasKhi = pasKhi(i_fig) * 1.0
                        ' Both PasKhi and PasPhi are filled from pasKhi here; the per-point phi
                        ' step goes to dphi_crm instead.
                        .PasPhi = pasKhi(i_fig) * 1.0
                        .Nbe_Cour = 0
                        .Nbe_Cases = 0

                        ' The total point count is the sum of the per-ring cell counts. For
                        ' example, rings of 1, 6 and 12 cells give 19, and every *_crm array then
                        ' has indices 0 to 18.
                        Nbpo_Area(i_fig) = 0
                        For j = 1 To nbe_cour(i_fig)
                            Nbpo_Area(i_fig) += Nbe_cases_Area(i_fig, j)
                        Next
                        .nbpo_crm = Nbpo_Area(i_fig)

                        ReDim .phi_crm(Nbpo_Area(i_fig) - 1)
                        ReDim .khi_crm(Nbpo_Area(i_fig) - 1)
                        ReDim .dphi_crm(Nbpo_Area(i_fig) - 1)
                        ReDim .dkhi_crm(Nbpo_Area(i_fig) - 1)
                        ' FWHM_crm, FormFact_crm, Dyss_crm and WRP_crm are sized but not filled
                        ' here, so they hold 0.
                        ReDim .FWHM_crm(Nbpo_Area(i_fig) - 1)
                        ReDim .Int_crm(Nbpo_Area(i_fig) - 1)
                        ReDim .d2T_crm(Nbpo_Area(i_fig) - 1)
                        ReDim .FormFact_crm(Nbpo_Area(i_fig) - 1)
                        ReDim .Dyss_crm(Nbpo_Area(i_fig) - 1)
                        ReDim .WRP_crm(Nbpo_Area(i_fig) - 1)
                        ReDim .BkG_crm(Nbpo_Area(i_fig) - 1)

                        ' Running index into the flat lists. It advances ring by ring and cell by
                        ' cell in the order the file supplied them.
                        Dim iCount As Integer = -1

                        '------------------------------------------------------------------------------
                        'LECTURE DE L'INTENSITE
                        '------------------------------------------------------------------------------
                        For j = 1 To nbe_cour(i_fig)
                            For i = 1 To Nbe_cases_Area(i_fig, j)
                                iCount += 1

                                .khi_crm(iCount) = khi2(i_fig, j, i)
                                .phi_crm(iCount) = Phix2(i_fig, j, i)

                                ' The khi step is the difference between the first cells of rings
                                ' 1 and 2, and it is the same for every point of the figure.
                                .dkhi_crm(iCount) = khi2(i_fig, 2, 1) - khi2(i_fig, 1, 1)
                                ' The phi step is taken from the point's own ring, so rings
                                ' measured with different steps keep them.
                                .dphi_crm(iCount) = Pas_Phi_Area(i_fig, j)
                                .Int_crm(iCount) = intensite(i_fig, j, i)
                                .d2T_crm(iCount) = tet2(i_fig)

                                ' The background is the mean of the lower and upper values stored
                                ' in cell 1 of the ring; for example, 10 and 14 give 12.
                                .BkG_crm(iCount) = (bdf_inf2(i_fig, j, 1) + bdf_sup2(i_fig, j, 1)) / 2.0

                            Next i

                        Next j
                        ' Max and Min are LINQ calls over the filled lists. With zero points the
                        ' lists are empty, Max throws InvalidOperationException, and the Catch
                        ' shows the message.
                        .Intens_Max = .Int_crm.Max
                        .Intens_Min = .Int_crm.Min
                        .Max_Khi = .khi_crm.Max

                    End With

                    ' Each figure is added only after its point lists and extremes are set.
                    XIPF1.Les_figure_pole.Add(newPolefigure)

                Next i_fig

            Else
                '----------------------------------------------------------------------
                '
                '      INITIALISATION FINALE DE MON FIX_PF
                '      on voit <NBpolefigure> Pole figures Counts(figure,num_cour,num_case)
                '      et 6 char de texte hkl
                '
                XIPF1.NBpolefigure = NBpolefigure

                With XIPF1.Lo_Sample
                    '
                    .Nom = ""
                    ires = 0
                    Do While (ires < 60)
                        .Nom = .Nom + entete_nom_echantillon(ires)
                        ires = ires + 1
                    Loop
                    .Nom = Trim(.Nom)
                    .Coef_Abs = 1.0
                    .Height = 1.0
                    .Width = 1.0
                    .Thickness = 1.0
                    .Rotation_Z = 0.0
                    .Sample_Symmetry = "None"
                    .la_Phase.Set_Phase_to_default_Cubic()
                End With

                For i_fig = 1 To NBpolefigure

                    Dim newPolefigure As New Pole_Figure

                    'Initialisation of variables' values in the newPolefigure object
                    With newPolefigure

                        .Experimental = True
                        .Normalized = False
                        ' Fallback when the first range had more than one point: the same
                        ' regular-grid copy as Convert_to_TORVATRO.
                        .Regular_Grid = True
                        .PF_Type = "EXP"
                        .hkl(0) = CInt(hkl(i_fig, 0).ToString)
                        .hkl(1) = CInt(hkl(i_fig, 1).ToString)
                        .hkl(3) = CInt(hkl(i_fig, 3).ToString)
                        .tet = tet(i_fig)
                        .tet2 = tet2(i_fig)
                        .Fentes_Largeur = XRY_Fentes_Largeur(i_fig)
                        .Fentes_Hauteur = XRY_Fentes_Hauteur(i_fig)
                        .Collimateur_Largeur = XRY_Collimateur_Largeur(i_fig)
                        .Collimateur_Hauteur = XRY_Collimateur_Hauteur(i_fig)
                        .ICode_Scan = ICode_Scan
                        .PasKhi = pasKhi(i_fig) * 1.0
                        ' Unlike the area branch above, PasPhi here comes from pasphi.
                        .PasPhi = pasphi(i_fig) * 1.0
                        .Nbe_Cour = nbe_cour(i_fig)
                        .Nbe_Cases = Nbe_cases(i_fig)
                        ReDim .intensite_reg(nbe_cour(i_fig), Nbe_cases(i_fig))
                        ReDim .khi_reg(nbe_cour(i_fig), Nbe_cases(i_fig))
                        ReDim .Phi_reg(nbe_cour(i_fig), Nbe_cases(i_fig))
                        ReDim .bdf_inf_reg(nbe_cour(i_fig), Nbe_cases(i_fig))
                        ReDim .bdf_sup_reg(nbe_cour(i_fig), Nbe_cases(i_fig))
                        ReDim .Coef_Cor_reg(nbe_cour(i_fig), Nbe_cases(i_fig))

                        '------------------------------------------------------------------------------
                        'LECTURE DE L'INTENSITE
                        '------------------------------------------------------------------------------
                        For j = 1 To nbe_cour(i_fig)
                            ' Copies Nbe_cases cells per ring from index 1, setting each
                            ' correction coefficient to 1, exactly as Convert_to_TORVATRO does.
                            For i = 1 To Nbe_cases(i_fig)
                                .khi_reg(j, i) = khi2(i_fig, j, i)
                                .Phi_reg(j, i) = Phix2(i_fig, j, i)

                                .intensite_reg(j, i) = intensite(i_fig, j, i)

                                .bdf_inf_reg(j, i) = bdf_inf2(i_fig, j, i)
                                .bdf_sup_reg(j, i) = bdf_sup2(i_fig, j, i)

                                .Coef_Cor_reg(j, i) = 1.0
                            Next i

                        Next j
                    End With

                    XIPF1.Les_figure_pole.Add(newPolefigure)

                Next i_fig
            End If

        Catch ex As Exception
            MsgBox("Something went wrong during data conversion, please contact the TORVATRO team.")
        End Try

        Return XIPF1

    End Function

End Class
