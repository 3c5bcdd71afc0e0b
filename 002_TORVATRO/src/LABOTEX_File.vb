' Loads pole figure measurements from a space-delimited text file into fixed-size class arrays and
' turns them into an XIPF object, then applies per-ring correction coefficients read from a
' second, fixed-column file. Read_PPF, or Read_From_XIPF for data already in an XIPF, must run
' first, because Read_POW checks its header against the NBpolefigure, nbe_cour, Nbe_cases and hkl
' values they store. Read_POW fills hkltcfDF and defucktcf, and Add_to_XIPF later copies these
' into each figure's Coef_Cor_reg. Read and conversion failures are reported in message boxes
' rather than thrown to the caller.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal

Public Class LABOTEX_File
  ''' <summary>
  ''' Array bounds for the class fields; every loop starts at index 1, so slot 0 of each figure,
  ''' ring and cell dimension is left unused.
  ''' </summary>
  Const nbe_fig_max = 12
    Const nbe_cour_max = 90
    Const nbe_cases_max = 180

    Private num_cour As Integer
    Private tempsCompt(nbe_fig_max) As Single
    Private Nbe_cases(nbe_fig_max) As Integer
    Private nbe_cour(nbe_fig_max) As Integer
    Private pasphi(nbe_fig_max), pasKhi(nbe_fig_max) As Single

    Private khi(nbe_fig_max, nbe_cour_max), bdf_inf(nbe_fig_max, nbe_cour_max), bdf_sup(nbe_fig_max, nbe_cour_max) As Single
    Private khi2(nbe_fig_max, nbe_cour_max, nbe_cases_max), Phix2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single

    Private tet2(nbe_fig_max), tet(nbe_fig_max) As Single
    Private bdf_inf2(nbe_fig_max, nbe_cour_max, nbe_cases_max), bdf_sup2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Private tet2bdf_inf(nbe_fig_max), tet2bdf_sup(nbe_fig_max) As Single
    ''' <summary>
    ''' The 7 extra cells per ring absorb the overflow of the last eight-value line when a ring's
    ''' cell count is not a multiple of 8.
    ''' </summary>
    Private intensite(nbe_fig_max, 90, nbe_cases_max + 7) As Single
    Private Title(20), ttt As String
    Private caract(99), test_caract(3) As Char

    Private kk, num_fig As Integer
    Private idumI(nbe_cour_max), idumS(nbe_cour_max) As Single
    Private commentaire(5) As String

    Private Nb_ligne, compt As Integer
    Private ligne() As String
    Private Nb_Ligne_PF, Nb_Ligne_Cour, Nb_Ligne_Tot As Integer
    Private Khi_Min, Khi_Max As Single

    Private hkl(nbe_fig_max, 3) As String
    Private NBpolefigure As Integer
    Private syma, symb, symc, symal, symbe, symga As Single
    Private nbpftcfDF As Integer
    Private hkltcfDF(nbe_fig_max, 3) As Integer
    ''' <summary>
    ''' Holds, per figure and ring, the mean of the corrected intensities that Read_POW reads;
    ''' Add_to_XIPF spreads each mean over every cell of that ring.
    ''' </summary>
    Private defucktcf(nbe_fig_max, nbe_cour_max) As Single
    Private lest As Single
    ''' <summary>
    ''' The file is read in order: three skipped lines, a lattice line whose tokens 1 to 6 give the
    ''' cell, a line whose first token is the figure count, one skipped line, one header line per
    ''' figure, and then the intensity blocks.
    ''' </summary>
    Sub Read_PPF(ByVal Nom_Fichier As String)
        Dim Ligne As String
        Dim separator() As String
        ReDim separator(1000)
        Dim FileNum As Integer

        Try
            FileNum = FreeFile()

            Try
                FileOpen(FileNum, Nom_Fichier, OpenMode.Input, OpenAccess.Read)
            Catch ex As Exception
                MsgBox(Nom_Fichier)
                Exit Sub
            End Try

            Ligne = LineInput(FileNum)
            Ligne = LineInput(FileNum)
            Ligne = LineInput(FileNum)

            ' Input reads one delimited field rather than a whole line, so the lattice values must
            ' sit in a single field that is then split on spaces.
            Input(FileNum, Ligne)
            separator = Ligne.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            syma = CSng(separator(1))
            symb = CSng(separator(2))
            symc = CSng(separator(3))
            symal = CSng(separator(4))
            symbe = CSng(separator(5))
            symga = CSng(separator(6))

            Input(FileNum, Ligne)
            separator = Ligne.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            NBpolefigure = CInt(separator(0))
            Ligne = LineInput(FileNum)

            Dim khi_ini As Single
            Dim Phi_ini As Single
            Dim Phi_final As Single
            Dim khi_final As Single
            For k = 1 To NBpolefigure

                Input(FileNum, Ligne)
                separator = Ligne.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

                tet2(k) = CSng(separator(0))
                khi_ini = CSng(separator(1))
                khi_final = CSng(separator(2))
                pasKhi(k) = CSng(separator(3))
                Phi_ini = CSng(separator(4))
                Phi_final = CSng(separator(5))
                pasphi(k) = CSng(separator(6))

                hkl(k, 0) = separator(8)
                hkl(k, 1) = separator(9)
                hkl(k, 2) = "0"
                hkl(k, 3) = separator(10)
                ' Counts are derived from the final angle and the step, so the grid is assumed to
                ' start at zero; for example, khi_final 75 with step 5 gives CInt(15)+1 = 16
                ' rings, and Phi_final 355 with step 5 gives 72 cells.
                nbe_cour(k) = CInt(khi_final / pasKhi(k)) + 1
                Nbe_cases(k) = CInt(Phi_final / pasphi(k)) + 1

            Next
            Dim pas As Single
            Dim h, i As Integer

            For k = 1 To NBpolefigure
                For j = 1 To nbe_cour(k)
                    ' Each ring is stored as lines of eight values; with 72 cells, i takes the
                    ' values 1, 9, ..., 65, which means 9 lines per ring.
                    For i = 1 To Nbe_cases(k) Step 8

                        Ligne = LineInput(FileNum)
                        separator = Ligne.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                        intensite(k, j, i) = Val(separator(0))
                        intensite(k, j, i + 1) = Val(separator(1))
                        intensite(k, j, i + 2) = Val(separator(2))
                        intensite(k, j, i + 3) = Val(separator(3))
                        intensite(k, j, i + 4) = Val(separator(4))
                        intensite(k, j, i + 5) = Val(separator(5))
                        intensite(k, j, i + 6) = Val(separator(6))
                        intensite(k, j, i + 7) = Val(separator(7))
                    Next
                Next
            Next
            For k = 1 To NBpolefigure
                For j = 1 To nbe_cour(k)
                    For h = 1 To Nbe_cases(k)
                        ' Grid angles are rebuilt from the index and the step, ignoring khi_ini;
                        ' ring 1 is always at khi 0.
                        khi2(k, j, h) = (j - 1) * pasKhi(k)
                        Phix2(k, j, h) = (h - 1) * pasphi(k)
                    Next
                Next
            Next
        Catch ex As Exception
            MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
        End Try
        ' This is always reached once the file is opened, because every exception is caught above.
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Builds a new XIPF from the arrays that Read_PPF filled; if an exception occurs, the partly
    ''' filled object is still returned.
    ''' </summary>
    Function Convert_to_TORVATRO() As XIPF
        Dim lo_XIPF_local As New XIPF
        Try

            lo_XIPF_local.NBpolefigure = NBpolefigure
            With lo_XIPF_local.Lo_Sample
                .Nom = Trim(commentaire(3))
                .Coef_Abs = 1
                .Height = 1
                .Width = 1
                .Thickness = 1
                .Rotation_Z = 0
                .Sample_Symmetry = "None"
                With .la_Phase
                    .latt_a = syma
                    .Latt_b = symb
                    .latt_c = symc
                    .latt_al = symal
                    .latt_be = symbe
                    .latt_ga = symga
                    ' The order matters: the crystal system is found from the lattice parameters,
                    ' the space group comes from that system, and the structure comes from the
                    ' space group.
                    .SystemCrist = detectsym(.latt_a, .Latt_b, .latt_c, .latt_al, .latt_be, .latt_ga)
                    .space_group_from_Laue(.SystemCrist)
                    .rempli_structure_phase_from_space_groupe(.Spatial_Grp)
                End With
                End With

                For i = 1 To NBpolefigure
                    Dim lafiguredepole As New Pole_Figure
                With lafiguredepole
                    .Experimental = True
                    .Normalized = False
                    .Regular_Grid = True
                    .PF_Type = "EXP"
                    ' Only Miller index positions 0, 1 and 3 are copied; the stored position 2 is
                    ' the constant "0" set by Read_PPF.
                    .hkl(0) = CInt(hkl(i, 0).ToString)
                    .hkl(1) = CInt(hkl(i, 1).ToString)
                    .hkl(3) = CInt(hkl(i, 3).ToString)
                    ' The angle and the slit and collimator sizes are fixed values, not read from
                    ' the file.
                    .tet = 24
                    .tet2 = tet2(i)
                    .Fentes_Largeur = 12
                    .Fentes_Hauteur = 10
                    .Collimateur_Largeur = 0.8
                    .Collimateur_Hauteur = 0.8
                    .PasKhi = pasKhi(i)
                    .PasPhi = pasphi(i)
                    .Nbe_Cour = nbe_cour(i)
                    .Nbe_Cases = Nbe_cases(i)
                    ' Arrays are sized to the counts and filled from index 1, matching the 1-based
                    ' class arrays.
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
                            ' Every coefficient starts at 1 so the figure is uncorrected until
                            ' Add_to_XIPF overwrites Coef_Cor_reg.
                            .Coef_Cor_reg(j, k) = 1
                        Next
                    Next
                End With
                lo_XIPF_local.Les_figure_pole.Add(lafiguredepole)
            Next
        Catch ex As Exception
            MsgBox("Something went wrong during data conversion, please contact the TORVATRO team.")
        End Try
        Convert_to_TORVATRO = lo_XIPF_local
    End Function

    ''' <summary>
    ''' Returns letext with every occurrence of lechar removed, comparing one character at a time;
    ''' for example, ("1,2,3", ",") gives "123". If lechar is longer than one character, nothing
    ''' matches and the text comes back unchanged.
    ''' </summary>
    Private Function virechar(ByRef letext As String, ByVal lechar As String) As String
        Dim newtext As String

        Dim i As Integer
        newtext = ""
        For i = 1 To Len(letext)
            If Mid(letext, i, 1) <> lechar Then
                newtext = newtext & Mid(letext, i, 1)
            End If
        Next i
        virechar = newtext
    End Function

    ''' <summary>
    ''' Reads a fixed-column correction file and checks it against the figures already loaded; any
    ''' mismatch shows a message and stops, and Finally still closes the file.
    ''' </summary>
    Sub Read_POW(ByVal Nom_Fichier As String)
        Dim Ligne As String
        Dim separator() As String
        ReDim separator(1000)
        Dim FileNum As Integer

        Dim therrdf_Max As Single

        Dim khi_ini As Single
        Dim Phi_final As Single
        Dim khi_final As Single
        Dim hh As Single
        Dim NB_CAS, NB_COURBE As Single
        Dim intensitecor(12, 90, 180 + 7) As Single
        Try
            FileNum = FreeFile()

            Try
                FileOpen(FileNum, Nom_Fichier, OpenMode.Input, OpenAccess.Read)
            Catch ex As Exception
                MsgBox(Nom_Fichier)
                Exit Sub
            End Try

            Ligne = LineInput(FileNum)
            Ligne = LineInput(FileNum)
            Ligne = LineInput(FileNum)
            Ligne = LineInput(FileNum)
            Ligne = LineInput(FileNum)
            ' The figure count is taken from the first two characters of the fifth line and must
            ' equal NBpolefigure from an earlier Read_PPF or Read_From_XIPF.
            nbpftcfDF = Val(Mid(Ligne, 1, 2))
            If nbpftcfDF <> NBpolefigure Then
                MsgBox("The number of measured pole figures does not correspond to the number of pole figures in the POW file", MsgBoxStyle.Information, "TORVATRO")
            Else
                Ligne = LineInput(FileNum)
                For k = 1 To nbpftcfDF
                    Ligne = LineInput(FileNum)
                    ' Each header line is fixed-width; values are cut by character position with
                    ' Mid, and Val turns an empty or non-numeric slice into 0.
                    tet2bdf_sup(k) = Val(Mid(Ligne, 1, 6))
                    tet2bdf_inf(k) = tet2bdf_sup(k)
                    Dim ttt As Single
                    ttt = Val(Mid(Ligne, 7, 7))
                    khi_ini = Val(Mid(Ligne, 17, 7))
                    khi_final = Val(Mid(Ligne, 25, 7))
                    Dim intervallephi As Single
                    intervallephi = Val(Mid(Ligne, 34, 7))
                    Phi_final = Val(Mid(Ligne, 44, 7))
                    Dim pasphi As Single
                    pasphi = Val(Mid(Ligne, 52, 7))
                    hkltcfDF(k, 0) = CInt(Val(Mid(Ligne, 72, 2)))
                    hkltcfDF(k, 1) = CInt(Val(Mid(Ligne, 74, 2)))
                    hkltcfDF(k, 2) = "0"
                    hkltcfDF(k, 3) = CInt(Val(Mid(Ligne, 76, 2)))
                    NB_COURBE = CInt(khi_ini / khi_final) + 1
                    NB_CAS = CInt(Phi_final / pasphi) + 1
                    ' Comparison is left-associative, so each half reads (count = stored count) =
                    ' False, and the sub exits if either the ring count or the cell count differs.
                    If NB_COURBE = nbe_cour(k) = False Or NB_CAS = Nbe_cases(k) = False Then
                        MsgBox("It seems that corrected data grid does not match with the experimental ones", MsgBoxStyle.Information, "TORVATRO")
                        Exit Sub
                    End If
                Next
                For k = 1 To nbpftcfDF
                    ' The Miller index values are compared with the string values in hkl through
                    ' implicit conversion; position 2 is not compared.
                    If (hkltcfDF(k, 0) = hkl(k, 0) And hkltcfDF(k, 1) = hkl(k, 1) And hkltcfDF(k, 3) = hkl(k, 3)) = False Then
                        MsgBox("The Miller indices in the POW file do not correspond to the experimental pole figures", MsgBoxStyle.Information, "TORVATRO")
                        Exit Sub
                    End If
                Next
                Dim pas As Single
                For k = 1 To nbpftcfDF
                    For j = 1 To NB_COURBE
                        ' Each line holds eight values in 13-character columns starting at column
                        ' 6, each read as a 12-character slice.
                        For i = 1 To NB_CAS Step 8
                            Ligne = LineInput(FileNum)
                            intensitecor(k, j, i) = Val(Mid(Ligne, 6, nbe_fig_max))
                            intensitecor(k, j, i + 1) = Val(Mid(Ligne, 19, nbe_fig_max))
                            intensitecor(k, j, i + 2) = Val(Mid(Ligne, 32, nbe_fig_max))
                            intensitecor(k, j, i + 3) = Val(Mid(Ligne, 45, nbe_fig_max))
                            intensitecor(k, j, i + 4) = Val(Mid(Ligne, 58, nbe_fig_max))
                            intensitecor(k, j, i + 5) = Val(Mid(Ligne, 71, nbe_fig_max))
                            intensitecor(k, j, i + 6) = Val(Mid(Ligne, 84, nbe_fig_max))
                            intensitecor(k, j, i + 7) = Val(Mid(Ligne, 97, nbe_fig_max))

                        Next


                    Next
                Next
                ' The ring coefficient is the mean over its cells; for example, 72 cells summing
                ' to 36 give 0.5. The sum is added to whatever defucktcf already holds.
                For k = 1 To nbpftcfDF
                    For j = 1 To NB_COURBE
                        For i = 1 To NB_CAS
                            defucktcf(k, j) = defucktcf(k, j) + intensitecor(k, j, i)
                        Next
                        defucktcf(k, j) = defucktcf(k, j) / NB_CAS
                    Next


                Next
            End If

        Catch ex As Exception
            MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
        Finally
            FileClose(FileNum)
        End Try
    End Sub

    ''' <summary>
    ''' For each pole figure, this searches the POW Miller indices for a match on positions 0, 1 and
    ''' 3; if several rows match, the last one found is used.
    ''' </summary>
    Sub Add_to_XIPF(ByRef lo_XIPF_local As XIPF)
        Dim num_sp As Integer
        Dim boolfig As Boolean
        For Each pole_figure In lo_XIPF_local.Les_figure_pole
            boolfig = False
            For num = 0 To nbpftcfDF

                If hkltcfDF(num, 0) = pole_figure.hkl(0) And hkltcfDF(num, 1) = pole_figure.hkl(1) And hkltcfDF(num, 3) = pole_figure.hkl(3) Then
                    boolfig = True
                    num_sp = num
                End If
            Next
            If boolfig = True Then
                For i = 1 To pole_figure.Nbe_Cases
                    For j = 1 To pole_figure.Nbe_Cour
                        ' The same ring mean is written to every cell of ring j, so the correction
                        ' varies with khi only.
                        pole_figure.Coef_Cor_reg(j, i) = defucktcf(num_sp, j)
                    Next
                Next i

            Else
                ' A figure with no match keeps its existing coefficients; only a message is shown.
                MsgBox("The list of pole figures in the POW file does not corespond to the experimental pole figures loaded", MsgBoxStyle.Information, "TORVATRO")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies the figure count, grid sizes and Miller indices from an XIPF so that Read_POW and
    ''' Add_to_XIPF can check against them without reading a PPF file; the XIPF list is 0-based,
    ''' while the class arrays are 1-based.
    ''' </summary>
    Sub Read_From_XIPF(ByRef Le_XIPF As XIPF)
        NBpolefigure = Le_XIPF.NBpolefigure
        For k = 0 To Le_XIPF.NBpolefigure - 1
            nbe_cour(k + 1) = Le_XIPF.Les_figure_pole(k).Nbe_Cour
            Nbe_cases(k + 1) = Le_XIPF.Les_figure_pole(k).Nbe_Cases
            hkl(k + 1, 0) = Le_XIPF.Les_figure_pole(k).hkl(0)
            hkl(k + 1, 1) = Le_XIPF.Les_figure_pole(k).hkl(1)
            hkl(k + 1, 2) = Le_XIPF.Les_figure_pole(k).hkl(2)
            hkl(k + 1, 3) = Le_XIPF.Les_figure_pole(k).hkl(3)
        Next
    End Sub

End Class
