' Reads pole-figure intensity files, either POL text grids or LLB scans, into fixed-size class
' arrays indexed by figure, khi ring and phi case, and builds an XIPF from those arrays. A Read_
' method must run before its matching Convert_ method, because the converter only copies what the
' reader left in the shared fields (khi2, Phix2, intensite, bdf_inf2, bdf_sup2, hkl, steps and
' counts). The two readers disagree on NBpolefigure: Read_POL leaves it as the last figure index,
' Read_LLB_PF as the figure count, and each converter adjusts for its own reader. A file that
' fails to read is reported in a dialog, and its slot is given back by decrementing the counter so
' the next file reuses it. Sample and phase settings in the output are fixed defaults.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Runtime.InteropServices
Imports HDF5DotNet

Public Class Neutron_File

    ''' <summary>
    ''' These equal the upper bounds used in the array declarations below, for figure, ring and
    ''' case.
    ''' </summary>
    Const nbe_fig_max = 12
    Const nbe_cour_max = 90
    Const nbe_cases_max = 180

    ''' <summary>
    ''' Figure counter shared by readers and converters: after Read_POL it is the last figure index
    ''' (-1 when none was read), and after Read_LLB_PF it is the number of figures read.
    ''' </summary>
    Dim NBpolefigure As Integer

    ' XRD Data
    Dim caract(99) As Char
    Dim test_caract(3) As Char
    Dim entete_1(10) As Char
    Dim entete_fig(20) As Char
    Dim entete_nom_echantillon(80) As Char
    Dim date_heure(20) As Char
    Dim entete_commentaire(240) As Char
    Dim Type_Tube_RX(4) As Char
    Dim Type_Gonio(4) As Char
    Dim car_seul As Char
    Dim car_hkl(,) As Char

    Dim XRY_Commentaire As String
    Dim TB_JTEX_Notes As String

    Dim Haute_tension As Integer
    Dim Courant As Integer
    Dim Coeff_multi As Integer

    ''' <summary>
    ''' Per-figure khi and phi limits and steps; the readers fill the ones they use, and the
    ''' converters copy only the steps.
    ''' </summary>
    Dim Khi_min(12) As Single
    Dim khi_max(12) As Single
    Dim pas_Khi(12) As Single
    Dim Phi_min(12) As Single
    Dim Phi_max(12) As Single
    Dim pas_Phi(12) As Single
    Dim Vitesse_phi(12) As Single
    Dim XRY_Collimateur_Largeur(12) As Single
    Dim XRY_Collimateur_Hauteur(12) As Single
    Dim XRY_Fentes_Largeur(12) As Single
    Dim XRY_Fentes_Hauteur(12) As Single
    Dim BDF_Lu(,) As Single

    Dim Nbe_donnees() As Integer
    Dim I_dummy As Integer
    Dim Dummy_float As Single
    Dim offset_dat As Integer
    Dim offset_cal As Integer
    Dim offset_bgd As Integer
    Dim offset_fdp As Integer
    Dim num_manip As Integer
    Dim num_cour As Integer
    ''' <summary>
    ''' Per-figure grid sizes: Nbe_cases is the number of phi positions per ring, nbe_cour the
    ''' number of khi rings.
    ''' </summary>
    Dim Nbe_cases(12) As Integer
    Dim nbe_cour(12) As Integer
    Dim tempsCompt(12) As Single
    ''' <summary>
    ''' Per-grid-point khi angle indexed (figure, ring, case); the readers write rings and cases
    ''' from 1, so index 0 of those dimensions is never filled.
    ''' </summary>
    Dim khi2(12, 90, 180) As Single
    Dim Phix2(12, 90, 180) As Single
    ''' <summary>
    ''' Background per grid point: Read_POL copies it from the per-ring bdf_inf/bdf_sup, Read_LLB_PF
    ''' sets it to zero.
    ''' </summary>
    Dim bdf_inf2(12, 90, 180) As Single
    Dim bdf_sup2(12, 90, 180) As Single
    Dim khi(12, 90) As Single
    Dim bdf_inf(12, 90) As Single
    Dim bdf_sup(12, 90) As Single
    Dim tet2bdf_inf(12) As Single
    Dim tet2bdf_sup(12) As Single

    ''' <summary>
    ''' Measured counts per (figure, ring, case), the main data that the Convert_ functions copy
    ''' into each Pole_Figure.
    ''' </summary>
    Dim intensite(12, 90, 180) As Single
    Dim Title(20) As String
    Dim ttt As String
    Dim num_fig As Integer
    Dim idumI(90) As Single
    Dim idumS(90) As Single
    ''' <summary>
    ''' Four Miller index strings per figure; both readers store "0" in all four positions.
    ''' </summary>
    Dim hkl(12, 3) As String
    Dim commentaire(5) As String
    Dim syma As Single
    Dim symb As Single
    Dim symc As Single
    Dim symal As Single
    Dim symbe As Single
    Dim symga As Single
    ''' <summary>
    ''' Per-figure 2-theta and theta; only Read_LLB_PF fills them, from the header 2_Theta and Omega
    ''' lines.
    ''' </summary>
    Dim tet2(12) As Single
    Dim tet(12) As Single
    Dim phi_crm(,) As Single
    Dim khi_crm(,) As Single
    Dim dphi_crm(,) As Single
    Dim dkhi_crm(,) As Single
    Dim FWHM_crm(,) As Single
    Dim Int_crm(,) As Single
    Dim d2T_crm(,) As Single
    Dim FormFact_crm(,) As Single
    Dim Dyss_crm(,) As Single
    Dim WRP_crm(,) As Single
    Dim BkG_crm(,) As Single
    Dim nbpo_crm(12) As Integer
    Dim Nb_colonne_crm As Integer
    Dim Nb_Header(12) As Integer
    Dim Colonne_Khi_crm As Integer
    Dim Colonne_Phi_crm As Integer
    Dim Colonne_Intens_crm As Integer
    Dim radians_crm As Integer
    Dim Khi_90_crm As Integer
    Dim Import_crm_OK As Boolean
    Dim err_Import_crm As Integer

    Dim Nb_ligne(12) As Long
    Dim Nb_Ligne_Max As Long
    Dim Num_ligne_bloc_start(12) As Long
    Dim Num_ligne_bloc_end(12) As Long
    Public XRY_Canal_BkG As Boolean


    ''' <summary>
    ''' Reads each POL file as one figure made of a flat stream of whitespace-separated numbers on a
    ''' fixed grid, then derives the angle grid for every figure read; run it before
    ''' Convert_POL_to_TORVATRO.
    ''' </summary>
    Public Sub Read_POL(Nom_Fichiers As String())

        Dim Nbe_Fichiers As Integer
        Dim i As Integer
        Dim X As String()
        Dim j As Integer
        Dim z As Integer
        Dim pastouraNO As Integer
        Dim ITOURA As Integer
        Dim base As Integer
        Dim I1 As Integer
        Dim Msg As String

        '///////////////////////////////////////////////////////////////////////
        '                 LECTURE DES DONNEES ASCII POL
        '///////////////////////////////////////////////////////////////////////
        Nbe_Fichiers = Nom_Fichiers.GetLength(0)
        ReDim X(1000)

        ' Starting at -1 puts the first successful file at index 0; afterwards the counter holds
        ' the last used index, not the count.
        NBpolefigure = -1

        For j = 1 To Nbe_Fichiers

            Try
                'READ ASCII
                z = FreeFile()

                Try
                    ' If the open fails, only the file name is shown; the EOF call below then
                    ' raises, and the outer Catch drops the figure.
                    FileOpen(z, Nom_Fichiers(j - 1), OpenMode.Input, OpenAccess.Read)
                Catch ex As Exception
                    MsgBox(Nom_Fichiers(j - 1))
                End Try

                NBpolefigure = NBpolefigure + 1
                num_fig = NBpolefigure ' number of pole figure


                ' The grid is fixed rather than read from the file: 72 cases of 5 degrees cover
                ' phi 0 to 355, and 19 rings of 5 degrees cover khi 0 to 90.
                Nbe_cases(num_fig) = 72

                pas_Phi(num_fig) = 5.0#

                ' determiner le nbe cour et la variation de khi
                nbe_cour(num_fig) = 19
                pas_Khi(num_fig) = 5.0#
                tempsCompt(num_fig) = 1.0#

                Khi_min(num_fig) = 0.0#
                khi_max(num_fig) = 90.0#
                I1 = -1
                ' Running count of values over all lines, so line breaks in the file have no
                ' effect on where a value lands.
                pastouraNO = 0

                Do While Not EOF(z)
                    I1 = I1 + 1
                    X = LineInput(z).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    For i = 1 To X.Length
                        pastouraNO = pastouraNO + 1
                        ' Maps the running count to a 1-based ring and case, filling each ring
                        ' before the next: value 73 goes to ring 2, case 1; value 150 gives ring 1
                        ' + Int(149 / 72) = 3 and case (149 Mod 72) + 1 = 6.
                        ITOURA = (1 + Int((pastouraNO - 1) / Nbe_cases(num_fig)))
                        base = ((pastouraNO - 1) Mod Nbe_cases(num_fig)) + 1

                        intensite(num_fig, ITOURA, base) = CSng(X(i - 1))
                    Next
                Loop

                FileClose(z)
                ' POL files carry no Miller indices, so every figure gets 0 0 0 0.
                hkl(num_fig, 0) = "0"
                hkl(num_fig, 1) = "0"
                hkl(num_fig, 2) = "0"
                hkl(num_fig, 3) = "0"

            Catch ex As Exception
                ' Frees the file number, writes zero indices and decrements the counter, so the
                ' next file reuses this figure slot.
                FileClose(z)
                hkl(NBpolefigure, 0) = "0"
                hkl(NBpolefigure, 1) = "0"
                hkl(NBpolefigure, 2) = "0"
                hkl(NBpolefigure, 3) = "0"
                NBpolefigure -= 1
                Dim msg_frfr As String = "The file: " + Nom_Fichiers(j - 1) + " could not be properly read, please check the format or contact the TORVATRO team"
                Dim ReturnValue As DialogResult
                Dim dontShowPref As Boolean = False, canCancelPref As Boolean = False
                Dim MsgBoxAT As New MessageBox(msg_frfr, dontShowPref, canCancelPref, "echec")
                ReturnValue = MsgBoxAT.ShowDialog()
            End Try

        Next

        ' Builds per-point angles as khi2 = (i - 1) * pas_Khi + Khi_min and Phix2 = (j - 1) *
        ' pas_Phi, so ring 19 gets 90 and case 72 gets 355. The background copies run before the
        ' zeroing loop below, so they take bdf_inf/bdf_sup as they stood on entry, which is zero
        ' on a fresh instance.
        For n = 0 To NBpolefigure

            For i = 1 To nbe_cour(n)

                For j = 1 To Nbe_cases(n)
                    khi2(n, i, j) = -pas_Khi(n) * (1 - i) + Khi_min(n)
                    Phix2(n, i, j) = (j - 1) * (pas_Phi(n))
                    bdf_inf2(n, i, j) = bdf_inf(n, i)
                    bdf_sup2(n, i, j) = bdf_sup(n, i)
                Next
            Next

        Next


        ' Resets the per-ring backgrounds to zero, sets the background 2-theta bounds to 20 and 40
        ' for each figure, and fills the one-dimensional ring angle khi with the same formula as
        ' khi2.
        For n = 0 To NBpolefigure
            For i = 1 To nbe_cour(n)

                bdf_inf(n, i) = 0.0#
                bdf_sup(n, i) = 0.0#
                tet2bdf_inf(n) = 20.0#
                tet2bdf_sup(n) = 40.0#
                khi(n, i) = -pas_Khi(n) * (1 - i) + Khi_min(n)

            Next

        Next


        Dim a(0) As String

    End Sub

    ''' <summary>
    ''' Converts .POL file to a XIPF file
    ''' </summary>
    Function Convert_POL_to_TORVATRO() As XIPF

        Dim XIPF_from_file = New XIPF  'creating new instance of exported data

        Try
            ' Read_POL leaves the last index, so one is added to get the figure count, and the
            ' loop below runs to NBpolefigure inclusive.
            XIPF_from_file.NBpolefigure = NBpolefigure + 1

            'SAMPLES
            With XIPF_from_file.Lo_Sample

                .Nom = Trim(commentaire(3))
                .Coef_Abs = 1.0#

                .Height = 1.0#
                .Width = 1.0#
                .Thickness = 1.0#
                .Rotation_Z = 0.0#
                .Sample_Symmetry = "None"
                .la_Phase.Set_Phase_to_default_Cubic()
            End With

            ' Les figures de poles
            For i = 0 To NBpolefigure
                Dim F_Pol_Figj As New Pole_Figure

                With F_Pol_Figj
                    .Experimental = True
                    .Normalized = False
                    .Regular_Grid = True

                    .PF_Type = "EXP"
                    .hkl(0) = hkl(i, 0).ToString
                    .hkl(1) = hkl(i, 1).ToString
                    .hkl(2) = hkl(i, 2).ToString
                    .hkl(3) = hkl(i, 3).ToString

                    ' Diffraction angles, slit and collimator sizes are fixed constants here,
                    ' since Read_POL reads none of them.
                    .tet = 24.0#
                    .tet2 = 48.0#
                    .Fentes_Largeur = 12.0#
                    .Fentes_Hauteur = 10.0#
                    .Collimateur_Largeur = 0.8#
                    .Collimateur_Hauteur = 0.8#

                    .PasKhi = pas_Khi(i)
                    .PasPhi = pas_Phi(i)
                    .Nbe_Cour = nbe_cour(i)
                    .Nbe_Cases = Nbe_cases(i)

                    ' The arrays are sized (nbe_cour, nbe_cases), so indices run from 0 to the
                    ' count; the copy starts at 1 to match the readers' 1-based rings and cases,
                    ' leaving row and column 0 at zero.
                    ReDim .intensite_reg(nbe_cour(i), Nbe_cases(i))
                    ReDim .khi_reg(nbe_cour(i), Nbe_cases(i))
                    ReDim .Phi_reg(nbe_cour(i), Nbe_cases(i))
                    ReDim .bdf_inf_reg(nbe_cour(i), Nbe_cases(i))
                    ReDim .bdf_sup_reg(nbe_cour(i), Nbe_cases(i))
                    ReDim .Coef_Cor_reg(nbe_cour(i), Nbe_cases(i))

                    For j = 1 To nbe_cour(i)
                        For k = 1 To Nbe_cases(i)
                            .khi_reg(j, k) = khi2(i, j, k)
                            .Phi_reg(j, k) = Phix2(i, j, k)
                            .intensite_reg(j, k) = intensite(i, j, k)
                            .bdf_inf_reg(j, k) = bdf_inf2(i, j, k)
                            .bdf_sup_reg(j, k) = bdf_sup2(i, j, k)
                            ' No correction is applied: every point gets a factor of 1.
                            .Coef_Cor_reg(j, k) = 1.0#

                        Next

                    Next

                End With
                XIPF_from_file.Les_figure_pole.Add(F_Pol_Figj)

            Next i
        Catch ex As Exception
            MsgBox("Something went wrong during data conversion, please contact the TORVATRO team.")
        End Try
        ' The XIPF is returned even after a failure, then holding only the figures added before
        ' it.
        Return XIPF_from_file

    End Function


    ''' <summary>
    ''' Reads each LLB file into one figure. It scans the first 50 lines for header values, sizes
    ''' the grid from them, then reads data blocks that each start with a "***** Step's Chi (Phi)"
    ''' line. Run it before Convert_LLB_PF_to_TORVATRO.
    ''' </summary>
    Public Sub Read_LLB_PF(ByVal Nom_Fichiers() As String)


        Dim Nbe_Fichiers As Integer
        Dim z As Integer
        Dim Ligne(1000) As String
        Dim Ligne2(4000) As String
        Dim LIGNmax As Integer
        Dim i As Integer
        Dim NomLU As Integer
        Dim ligh As Integer

        '///////////////////////////////////////////////////////////////////////
        '                 LECTURE DES DONNEES LLB  PF
        '///////////////////////////////////////////////////////////////////////
        Nbe_Fichiers = Nom_Fichiers.GetLength(0)

        ' Unlike Read_POL, the counter here is the number of figures read, and the current figure
        ' index is one less.
        NBpolefigure = 0
        For j = 1 To Nbe_Fichiers
            Try
                z = FreeFile()
                Try
                    FileOpen(z, Nom_Fichiers(j - 1), OpenMode.Input, OpenAccess.Read)
                Catch ex As Exception
                    MsgBox(Nom_Fichiers(j - 1))
                End Try

                NBpolefigure = NBpolefigure + 1
                num_fig = NBpolefigure - 1


                ' Buffers at most 4000 lines (indices 0 to 3999); LIGNmax keeps the last index
                ' filled.
                i = -1
                Do While i < 3999 And Not EOF(z)
                    i = i + 1
                    Ligne2(i) = LineInput(z)
                Loop

                LIGNmax = i
                FileClose(z)

                i = 0
                Do
                    If Mid(Ligne2(i), 1, 13) = "2_Theta     =" Then
                        ' Mid from column 13 keeps the "=", so splitting on single spaces yields
                        ' "=" and then the value: "2_Theta     = 4800" gives Ligne(1) = "4800" and
                        ' 2-theta 48. The value must follow the "=" after exactly one space, and
                        ' every header value is divided by 100.
                        Ligne = Mid(Ligne2(i), 13, Len(Ligne2(i))).Split(" ")
                        tet2(num_fig) = CSng(Ligne(1)) / 100.0#
                    End If

                    If Mid(Ligne2(i), 1, 13) = "Omega       =" Then
                        Ligne = Mid(Ligne2(i), 13, Len(Ligne2(i))).Split(" ")
                        tet(num_fig) = CSng(Ligne(1)) / 100.0#
                    End If

                    ' The 10-character keys are cut at column 10, which again is the "=", so
                    ' Ligne(1) is the value.
                    If Mid(Ligne2(i), 1, 10) = "CHI_Step =" Then
                        Ligne = Mid(Ligne2(i), 10, Len(Ligne2(i))).Split(" ")
                        pas_Khi(num_fig) = CSng(Ligne(1)) / 100.0#
                    End If
                    If Mid(Ligne2(i), 1, 10) = "CHI_Min  =" Then
                        Ligne = Mid(Ligne2(i), 10, Len(Ligne2(i))).Split(" ")
                        Khi_min(num_fig) = CSng(Ligne(1)) / 100.0#
                    End If
                    If Mid(Ligne2(i), 1, 10) = "CHI_Max  =" Then
                        Ligne = Mid(Ligne2(i), 10, Len(Ligne2(i))).Split(" ")
                        khi_max(num_fig) = CSng(Ligne(1)) / 100.0#
                    End If

                    If Mid(Ligne2(i), 1, 10) = "PHI_Step =" Then
                        Ligne = Mid(Ligne2(i), 10, Len(Ligne2(i))).Split(" ")
                        pas_Phi(num_fig) = CSng(Ligne(1)) / 100.0#
                    End If
                    If Mid(Ligne2(i), 1, 10) = "PHI_Min  =" Then
                        Ligne = Mid(Ligne2(i), 10, Len(Ligne2(i))).Split(" ")
                        Phi_min(num_fig) = CSng(Ligne(1)) / 100.0#
                    End If
                    If Mid(Ligne2(i), 1, 10) = "PHI_Max  =" Then
                        Ligne = Mid(Ligne2(i), 10, Len(Ligne2(i))).Split(" ")
                        Phi_max(num_fig) = CSng(Ligne(1)) / 100.0#
                    End If
                    i = i + 1
                Loop While i <= 49
                ' A zero in any of these is taken to mean there is no pole figure: the figure is
                ' dropped and the whole call ends, so later files in the list are not read.
                If (tet2(num_fig) = 0.0#) Or (tet(num_fig) = 0.0#) Or (pas_Khi(num_fig) = 0.0#) Or
                    (khi_max(num_fig) = 0.0#) Or (pas_Phi(num_fig) = 0.0#) Or (Phi_max(num_fig) = 0.0#) Then
                    NBpolefigure -= 1
                    MsgBox("The *.LLB file does not contain pole figures!")
                    Exit Sub
                End If

                ' Counts include both ends: phi 0 to 355 in steps of 5 gives (355 - 0) / 5 + 1 =
                ' 72 cases, and khi 0 to 90 in steps of 5 gives 19 rings; CInt rounds any ratio
                ' that is not whole.
                Nbe_cases(num_fig) = CInt((Phi_max(num_fig) - Phi_min(num_fig)) / pas_Phi(num_fig) + 1)
                nbe_cour(num_fig) = CInt((khi_max(num_fig) - Khi_min(num_fig)) / pas_Khi(num_fig) + 1)

                ' recherche de "***** Step's Chi (Phi)"
                For i = 0 To LIGNmax - 1
                    If Mid(Ligne2(i), 1, 22) = "***** Step's Chi (Phi)" Then Exit For
                Next
                If i = LIGNmax - 1 Then
                    MsgBox("There are no pole figure data in this file")
                    Exit Sub
                End If



                'recherche après "***** Step's Chi (Phi)"

                ligh = i
                num_cour = 0
                ' Each block is the marker line, one line that is not read, then Nbe_cases data
                ' lines, so blocks are Nbe_cases + 2 lines apart; any stride position without the
                ' marker ends the whole call.
                For i = ligh To LIGNmax Step Nbe_cases(num_fig) + 2
                    If InStr(Ligne2(i), "***** Step's Chi (Phi)") = 0 Then
                        MsgBox("Something went wrong during reading of *.LLB file")
                        Exit Sub
                    End If
                    num_cour = num_cour + 1

                    ' The scan runs back and forth: odd blocks fill cases 1 to Nbe_cases in file
                    ' order, and even blocks fill them from Nbe_cases down to 1, so every ring is
                    ' stored in the same phi order. With 72 cases, the first data line of block 2
                    ' goes to case 72.
                    If (num_cour Mod 2 = 1) Then
                        ligh = 0
                        For NomLU = i + 2 To i + 2 + Nbe_cases(num_fig) - 1
                            ligh = ligh + 1
                            ' Splits the line into at most 9 non-empty fields; fields 2 and 3 are
                            ' khi and phi, divided by 100, and field 4 is the intensity, taken as
                            ' is.
                            Ligne = Ligne2(NomLU).Split(New Char() {" "c}, 9, StringSplitOptions.RemoveEmptyEntries)
                            khi2(num_fig, num_cour, ligh) = CSng(Ligne(2)) / 100.0#
                            Phix2(num_fig, num_cour, ligh) = CSng(Ligne(3)) / 100.0#
                            intensite(num_fig, num_cour, ligh) = CSng(Ligne(4))
                            bdf_inf2(num_fig, num_cour, ligh) = 0.0
                            bdf_sup2(num_fig, num_cour, ligh) = 0.0
                        Next
                    Else
                        ligh = Nbe_cases(num_fig) + 1
                        For NomLU = i + 2 To i + 2 + Nbe_cases(num_fig) - 1
                            ligh = ligh - 1
                            Ligne = Ligne2(NomLU).Split(New Char() {" "c}, 9, StringSplitOptions.RemoveEmptyEntries)
                            khi2(num_fig, num_cour, ligh) = CSng(Ligne(2)) / 100.0#
                            Phix2(num_fig, num_cour, ligh) = CSng(Ligne(3)) / 100.0#
                            intensite(num_fig, num_cour, ligh) = CSng(Ligne(4))

                            bdf_inf2(num_fig, num_cour, ligh) = 0.0
                            bdf_sup2(num_fig, num_cour, ligh) = 0.0
                        Next
                    End If

                Next
                hkl(num_fig, 0) = "0"
                hkl(num_fig, 1) = "0"
                hkl(num_fig, 2) = "0"
                hkl(num_fig, 3) = "0"

            Catch ex As Exception
                hkl(NBpolefigure, 0) = "0"
                hkl(NBpolefigure, 1) = "0"
                hkl(NBpolefigure, 2) = "0"
                hkl(NBpolefigure, 3) = "0"
                ' Decrementing the counter lets the next file take over the slot of the one that
                ' failed.
                NBpolefigure -= 1


                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            End Try
        Next
        Dim a(0) As String

        Ligne2 = a

    End Sub

    ''' <summary> Convertit les figures de pôles d'un fichier LLB en XIPF
    ''' </summary>
    ''' <returns>un XIPF</returns>
    Function Convert_LLB_PF_to_TORVATRO() As XIPF

        Dim XIPF_from_file = New XIPF  'creating new instance of exported data

        Try
            ' Read_LLB_PF leaves the count itself, so there is no + 1 here, and the loop stops at
            ' NBpolefigure - 1.
            XIPF_from_file.NBpolefigure = NBpolefigure

            'SAMPLES
            With XIPF_from_file.Lo_Sample

                .Nom = Trim(commentaire(3))
                .Coef_Abs = 1.0#
                .Height = 1.0#
                .Width = 1.0#
                .Thickness = 1.0#
                .Rotation_Z = 0.0#
                .Sample_Symmetry = "None"
                .la_Phase.Set_Phase_to_default_Cubic()
            End With

            ' Les figures de poles
            For i = 0 To NBpolefigure - 1
                Dim F_Pol_Figj As New Pole_Figure

                With F_Pol_Figj
                    .Experimental = True
                    .Normalized = False
                    .Regular_Grid = True

                    .PF_Type = "EXP"
                    .hkl(0) = hkl(i, 0).ToString
                    .hkl(1) = hkl(i, 1).ToString
                    .hkl(2) = hkl(i, 2).ToString
                    .hkl(3) = hkl(i, 3).ToString

                    ' Unlike the POL conversion, the diffraction angles come from the file header;
                    ' slit and collimator sizes are still fixed.
                    .tet = tet(i)
                    .tet2 = tet2(i)
                    .Fentes_Largeur = 12.0#
                    .Fentes_Hauteur = 10.0#
                    .Collimateur_Largeur = 0.8#
                    .Collimateur_Hauteur = 0.8#

                    .PasKhi = pas_Khi(i)
                    .PasPhi = pas_Phi(i)
                    .Nbe_Cour = nbe_cour(i)
                    .Nbe_Cases = Nbe_cases(i)

                    ' Same layout as the POL conversion: sized to the counts and filled from index
                    ' 1.
                    ReDim .intensite_reg(nbe_cour(i), Nbe_cases(i))
                    ReDim .khi_reg(nbe_cour(i), Nbe_cases(i))
                    ReDim .Phi_reg(nbe_cour(i), Nbe_cases(i))
                    ReDim .bdf_inf_reg(nbe_cour(i), Nbe_cases(i))
                    ReDim .bdf_sup_reg(nbe_cour(i), Nbe_cases(i))
                    ReDim .Coef_Cor_reg(nbe_cour(i), Nbe_cases(i))

                    For j = 1 To nbe_cour(i)
                        For k = 1 To Nbe_cases(i)
                            .khi_reg(j, k) = khi2(i, j, k)

                            .Phi_reg(j, k) = Phix2(i, j, k)

                            .intensite_reg(j, k) = intensite(i, j, k)
                            .bdf_inf_reg(j, k) = bdf_inf2(i, j, k)
                            .bdf_sup_reg(j, k) = bdf_sup2(i, j, k)
                            .Coef_Cor_reg(j, k) = 1.0#
                        Next
                    Next

                End With
                XIPF_from_file.Les_figure_pole.Add(F_Pol_Figj)

            Next i
        Catch ex As Exception
            MsgBox("Something went wrong during data conversion, please contact the TORVATRO team.")
        End Try
        ' The XIPF is returned even after a failure, then holding only the figures added before
        ' it.
        Return XIPF_from_file

    End Function


End Class
