''' <summary>
''' Loads experimental pole figures from HPF or EPF text files into fixed-size class arrays and
''' turns them into an XIPF object. It can also apply per-ring correction coefficients read from a
''' TCF file. Read_HPF or Read_EPF must run first: each resets NBpolefigure and fills the hkl, step,
''' count and grid arrays at indices 1 to NBpolefigure, while the lattice fields keep whatever the
''' last file set. Convert_to_TORVATRO copies that state into new Pole_Figure objects whose
''' corrections are 1. Add_to_XIPF then uses the records stored by Read_TCF to overwrite the
''' corrections of figures whose h, k and l match a record.
''' </summary>
Public Class RESMAT_File
    ''' <summary>
    ''' Pole figures occupy slots 1 to 12 and slot 0 stays unused, so a thirteenth file raises an
    ''' index error that the reader's Catch reports as a bad file.
    ''' </summary>
    Const nbe_fig_max = 12
    ''' <summary>
    ''' Rings are stored from index 1, while defucktcf uses indices 0 to 90 for one TCF row.
    ''' </summary>
    Private Const nbe_cour_max = 90
    Private Const nbe_cases_max = 180
    Dim num_cour As Integer
    Dim tempsCompt(nbe_fig_max) As Single
    Dim Nbe_cases(nbe_fig_max) As Integer
    Dim nbe_cour(nbe_fig_max) As Integer
    Dim pasphi(nbe_fig_max) As Single
    Dim pasKhi(nbe_fig_max) As Single
    Dim khi(nbe_fig_max, nbe_cour_max) As Single
    Dim bdf_inf(nbe_fig_max, nbe_cour_max) As Single
    Dim bdf_sup(nbe_fig_max, nbe_cour_max) As Single
    ''' <summary>
    ''' khi2, Phix2, bdf_inf2 and bdf_sup2 are the regular grid per figure, ring and phi cell. The
    ''' angles are computed from the steps, and the readers set the backgrounds to zero.
    ''' </summary>
    Dim khi2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim Phix2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim bdf_inf2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim bdf_sup2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim tet2(nbe_fig_max) As Single
    Dim tet(nbe_fig_max) As Single
    Dim tet2bdf_inf(nbe_fig_max) As Single
    Dim tet2bdf_sup(nbe_fig_max) As Single
    Dim intensite(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim Title(20) As String
    Dim ttt As String
    Dim caract(99) As Char
    Dim test_caract(3) As Char
    Dim kk As Integer
    Dim num_fig As Integer
    Dim idumI(nbe_cour_max) As Single
    Dim idumS(nbe_cour_max) As Single
    Dim commentaire(5) As String
    Dim Nb_ligne As Integer
    Dim compt As Integer
    Dim ligne() As String
    Dim Nb_Ligne_PF As Integer
    Dim Nb_Ligne_Cour As Integer
    Dim Nb_Ligne_Tot As Integer
    Dim Khi_Min As Single
    Dim Khi_Max As Single
    ''' <summary>
    ''' Columns 0, 1 and 3 hold the three Miller indices as text, and column 2 is always "0".
    ''' </summary>
    Dim hkl(nbe_fig_max, 3) As String
    Dim NBpolefigure As Integer
    ''' <summary>
    ''' These lattice values are shared by all figures and overwritten by each file read, so the
    ''' last file read decides the phase.
    ''' </summary>
    Dim syma, symb, symc As Single
    Dim symal, symbe, symga As Single
    ''' <summary>
    ''' Holds the index of the last TCF record, with records stored from 0 (unlike the 1-based
    ''' figures); -1 means none.
    ''' </summary>
    Dim nbpftcfDF As Integer
    Dim hkltcfDF(nbe_fig_max, 3) As Integer
    ''' <summary>
    ''' One row per TCF record holds its correction values indexed by ring minus one.
    ''' </summary>
    Dim defucktcf(nbe_fig_max, nbe_cour_max) As Single
    Dim lest As Single
    Dim lest_tcf(nbe_fig_max) As Single
    ''' <summary>
    ''' Appends each readable, non-duplicate HPF file as a pole figure, renumbering from 1 on every
    ''' call.
    ''' </summary>
    Sub Read_HPF(ByVal Nom_Fichiers() As String)
        Dim Nbficher As Integer
        Dim i As Integer
        Dim strng As String
        Dim imax As Integer
        Dim j, k As Integer
        Dim str_temp(1000) As String

        NBpolefigure = 0
        Nbficher = Nom_Fichiers.Count

        For imax = 1 To Nbficher
            Dim fichier As New System.IO.StreamReader(Nom_Fichiers(imax - 1))
            Try

                ' The counter is raised before parsing so that a duplicate or a failed read can
                ' step it back and free the slot.
                NBpolefigure += 1
                ' The first line is skipped; only the second header line is parsed.
                strng = fichier.ReadLine

                ' Lecture du 2ème ligne de commentaire
                strng = fichier.ReadLine

                ' Commas and brackets are removed so the header splits on spaces alone, e.g.
                ' "(1,1,0)" becomes "110" before splitting.
                strng = virechar(strng, ",")
                strng = virechar(strng, "(")
                strng = virechar(strng, ")")

                str_temp = strng.Split(New String() {" "}, StringSplitOptions.RemoveEmptyEntries)

                ' A figure already loaded with the same tokens 1, 2 and 3 is skipped and its file
                ' is closed.
                If NBpolefigure > 1 Then
                    For j = 1 To NBpolefigure - 1
                        If str_temp(1) = hkl(j, 0) And str_temp(2) = hkl(j, 1) And str_temp(3) = hkl(j, 3) Then
                            MsgBox("This pole figure is already loaded", MsgBoxStyle.Information, "TORVATRO")
                            NBpolefigure -= 1
                            GoTo Fichier_Suivant
                        End If
                    Next
                End If

                hkl(NBpolefigure, 0) = str_temp(1)
                hkl(NBpolefigure, 1) = str_temp(2)
                hkl(NBpolefigure, 2) = "0"
                hkl(NBpolefigure, 3) = str_temp(3)
                ' A single step is used for both khi and phi.
                pasKhi(NBpolefigure) = CSng(str_temp(4))
                pasphi(NBpolefigure) = pasKhi(NBpolefigure)
                nbe_cour(NBpolefigure) = CInt(str_temp(5))
                ' For example, a token 7 of 73 gives 72 cells, and with a step of 5 the phi values
                ' run from 0 to 355.
                Nbe_cases(NBpolefigure) = CInt(str_temp(7)) - 1

                syma = CSng(str_temp(8))
                symb = CSng(str_temp(9))
                symc = CSng(str_temp(10))
                symal = CSng(str_temp(11))
                symbe = CSng(str_temp(12))
                symga = CSng(str_temp(13))

                ' Each data line is one ring, and its tokens are the phi cells in order.
                For i = 1 To nbe_cour(NBpolefigure)
                    strng = fichier.ReadLine

                    str_temp = strng.Split(New String() {vbTab, " "}, StringSplitOptions.RemoveEmptyEntries)
                    For k = 1 To Nbe_cases(NBpolefigure)
                        intensite(NBpolefigure, i, k) = CSng(str_temp(k - 1))
                        ' Ring 1 is khi 0, so with a step of 5 ring 4 sits at khi 15.
                        khi2(NBpolefigure, i, k) = (i - 1) * pasKhi(NBpolefigure)
                        Phix2(NBpolefigure, i, k) = (k - 1) * pasphi(NBpolefigure)
                        bdf_inf2(NBpolefigure, i, k) = 0
                        bdf_sup2(NBpolefigure, i, k) = 0
                    Next
                Next
Fichier_Suivant:
                fichier.Close()
            Catch ex As Exception
                fichier.Close()
                NBpolefigure -= 1
                MsgBox("The 'HPF' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Reads EPF files into the same arrays as Read_HPF, but takes the grid size from fixed-width
    ''' header columns.
    ''' </summary>
    Sub Read_EPF(ByVal Nom_Fichiers() As String)
        Dim Nbficher As Integer
        Dim i As Integer
        Dim strng As String
        Dim imax As Integer
        Dim j, k As Integer
        Dim str_temp(1000) As String
        Dim str_temp2(2) As String
        NBpolefigure = 0
        Nbficher = Nom_Fichiers.Count

        For imax = 1 To Nbficher
            Dim fichier As New System.IO.StreamReader(Nom_Fichiers(imax - 1))
            Try
                NBpolefigure += 1
                strng = fichier.ReadLine

                ' Lecture du 2ème ligne de commentaire
                strng = fichier.ReadLine

                str_temp = strng.Split(New String() {" "}, StringSplitOptions.RemoveEmptyEntries)
                ' The Miller indices come from characters 2 to 4 of the first token, one digit
                ' each.
                str_temp2(0) = Mid(str_temp(0), 2, 1)
                str_temp2(1) = Mid(str_temp(0), 3, 1)
                str_temp2(2) = Mid(str_temp(0), 4, 1)

                If NBpolefigure > 1 Then
                    For j = 1 To NBpolefigure - 1
                        If str_temp2(0) = hkl(j, 0) And str_temp2(1) = hkl(j, 1) And str_temp2(2) = hkl(j, 3) Then
                            MsgBox("This pole figure is already loaded", MsgBoxStyle.Information, "TORVATRO")
                            NBpolefigure -= 1
                            GoTo Fichier_Suivant
                        End If
                    Next
                End If

                hkl(NBpolefigure, 0) = str_temp2(0)
                hkl(NBpolefigure, 1) = str_temp2(1)
                hkl(NBpolefigure, 2) = "0"
                hkl(NBpolefigure, 3) = str_temp2(2)
                ' Characters 6-10, 11-15, 16-20 and 21-25 hold the khi step, khi maximum, phi step
                ' and phi maximum; the text is converted implicitly.
                pasKhi(NBpolefigure) = Mid(strng, 6, 5) ' Step
                Khi_Max = Mid(strng, 11, 5) 'KhiMax
                ' The quotient is rounded to an Integer, e.g. a maximum of 80 with a step of 5
                ' gives 16 rings.
                nbe_cour(NBpolefigure) = Khi_Max / pasKhi(NBpolefigure)  'KhiMax/KhiStep
                pasphi(NBpolefigure) = Mid(strng, 16, 5) ' Step
                Dim Phi_Max As Single
                Phi_Max = Mid(strng, 21, 5) 'PhiMax
                Nbe_cases(NBpolefigure) = Phi_Max / pasphi(NBpolefigure)  'PhiMax/PhiStep

                ' EPF headers carry no lattice, so a cubic cell with unit edges and 90° angles is
                ' assumed.
                syma = 1
                symb = 1
                symc = 1
                symal = 90
                symbe = 90
                symga = 90


                ' The layout is transposed relative to HPF: each line is one phi cell, and its
                ' tokens are the rings.
                For k = 1 To Nbe_cases(NBpolefigure)
                    strng = fichier.ReadLine

                    str_temp = strng.Split(New String() {vbTab, " "}, StringSplitOptions.RemoveEmptyEntries)

                    For i = 1 To nbe_cour(NBpolefigure)
                        intensite(NBpolefigure, i, k) = CSng(str_temp(i - 1))
                        khi2(NBpolefigure, i, k) = (i - 1) * pasKhi(NBpolefigure)
                        Phix2(NBpolefigure, i, k) = (k - 1) * pasphi(NBpolefigure)
                        bdf_inf2(NBpolefigure, i, k) = 0
                        bdf_sup2(NBpolefigure, i, k) = 0
                    Next
                Next
Fichier_Suivant:
                fichier.Close()
            Catch ex As Exception
                fichier.Close()
                NBpolefigure -= 1
                MsgBox("The 'EPF' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Builds an XIPF from the loaded arrays. If an error occurs, it shows a message and returns
    ''' the object filled so far.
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
                    ' The crystal system is derived from the lattice parameters, then used to pick
                    ' a space group, which in turn fills the phase structure; the order matters.
                    .SystemCrist = detectsym(.latt_a, .Latt_b, .latt_c, .latt_al, .latt_be, .latt_ga)
                    .space_group_from_Laue(.SystemCrist)
                    .rempli_structure_phase_from_space_groupe(.Spatial_Grp)
                End With
            End With

            For i = 1 To NBpolefigure
                Dim pftemp As New Pole_Figure
                With pftemp
                    .Experimental = True
                    .Normalized = False
                    .Regular_Grid = True
                    .PF_Type = "EXP"
                    ' hkl index 2 is not set, because column 2 of the field only ever holds "0".
                    .hkl(0) = CInt(hkl(i, 0).ToString)
                    .hkl(1) = CInt(hkl(i, 1).ToString)
                    .hkl(3) = CInt(hkl(i, 3).ToString)
                    ' Fixed instrument values are used because the files supply none.
                    .tet = 24
                    .tet2 = 48
                    .Fentes_Largeur = 12 '"??"
                    .Fentes_Hauteur = 10 '"??"
                    .Collimateur_Largeur = 0.8 '"??"
                    .Collimateur_Hauteur = 0.8 '"??"
                    .PasKhi = pasKhi(i)
                    .PasPhi = pasphi(i)
                    .Nbe_Cour = nbe_cour(i)
                    .Nbe_Cases = Nbe_cases(i)

                    ' ReDim takes upper bounds, so these arrays accept the 1-based ring and cell
                    ' indices used below, and index 0 stays empty.
                    ReDim .intensite_reg(nbe_cour(i), Nbe_cases(i))
                    ReDim .khi_reg(nbe_cour(i), Nbe_cases(i))
                    ReDim .Phi_reg(nbe_cour(i), Nbe_cases(i))
                    ReDim .bdf_inf_reg(nbe_cour(i), Nbe_cases(i))
                    ReDim .bdf_sup_reg(nbe_cour(i), Nbe_cases(i))
                    ReDim .Coef_Cor_reg(nbe_cour(i), Nbe_cases(i))

                    For i2 = 1 To nbe_cour(i)
                        For j2 = 1 To Nbe_cases(i)
                            .khi_reg(i2, j2) = khi2(i, i2, j2)
                            .Phi_reg(i2, j2) = Phix2(i, i2, j2)
                            .intensite_reg(i2, j2) = intensite(i, i2, j2)
                            .bdf_inf_reg(i2, j2) = bdf_inf2(i, i2, j2)
                            .bdf_sup_reg(i2, j2) = bdf_sup2(i, i2, j2)
                            ' A correction of 1 is neutral; Add_to_XIPF may replace it later.
                            .Coef_Cor_reg(i2, j2) = 1
                        Next
                    Next

                End With
                lo_XIPF_local.Les_figure_pole.Add(pftemp)
            Next
        Catch ex As Exception
            MsgBox("Something went wrong during data conversion, please contact the TORVATRO team.")
        End Try
        Return lo_XIPF_local
    End Function

    ''' <summary>
    ''' Returns a copy of letext with every occurrence of the one-character lechar removed, built
    ''' one character at a time. A longer lechar never equals a single character, so nothing is
    ''' removed in that case.
    ''' </summary>
    Private Function virechar(ByRef letext As String, ByVal lechar As String) As String
        Dim lenvers As String
        Dim i As Integer
        lenvers = ""
        For i = 1 To Len(letext)
            If (Mid(letext, i, 1) <> lechar) Then lenvers = lenvers + Mid(letext, i, 1)
        Next i
        Return lenvers
    End Function

    ''' <summary>
    ''' Stores each TCF record's hkl, step and ring coefficients for Add_to_XIPF; the first two
    ''' lines are headers.
    ''' </summary>
    Sub Read_TCF(ByVal Nom_Fichier As String)
        Dim strng As String
        Dim fichier As New System.IO.StreamReader(Nom_Fichier)
        Dim str_temp(1000) As String
        Dim imax As Integer
        Dim j As Integer

        Try
            ' Lecture du 1er ligne de commentaire
            strng = fichier.ReadLine

            ' Lecture du 2ème ligne de commentaire
            strng = fichier.ReadLine

            ' Starting at -1 means the first record lands in row 0.
            nbpftcfDF = -1
            For imax = 1 To 100000

                strng = fichier.ReadLine
                ' An empty line or the end of the stream ends the list of records.
                If strng = "" Or strng Is Nothing Then Exit For
                If strng = "" Then
                    MsgBox("The number of pole figures in the TCF file does not corespond to the number of experimental pole figures loaded", MsgBoxStyle.Information, "TORVATRO")
                    Exit For
                End If
                nbpftcfDF += 1
                ' Record line: token 0 is ignored, tokens 1-3 are h, k and l, and token 4 is the
                ' khi step.
                str_temp = strng.Split(New Char() {","c})
                hkltcfDF(nbpftcfDF, 0) = CInt(str_temp(1))
                hkltcfDF(nbpftcfDF, 1) = CInt(str_temp(2))
                hkltcfDF(nbpftcfDF, 2) = CInt("0")
                hkltcfDF(nbpftcfDF, 3) = CInt(str_temp(3))
                ' lest holds the step of the current record, and lest_tcf keeps each record's
                ' step for Add_to_XIPF to check.
                lest = CSng(str_temp(4))
                lest_tcf(nbpftcfDF) = lest
                ' Of the next three lines, only the third, which holds the comma-separated
                ' coefficients, is kept.
                strng = fichier.ReadLine
                strng = fichier.ReadLine
                strng = fichier.ReadLine
                str_temp = strng.Split(New Char() {","c})
                ' One value is read per ring from khi 0 to 90, e.g. a step of 5 gives 19 values. A
                ' step below 1 needs more than the 91 slots, which ends in the Catch.
                For j = 1 To CInt(90 / lest) + 1
                    defucktcf(nbpftcfDF, j - 1) = CSng(str_temp(j - 1))
                Next
            Next
        Catch ex As Exception
            MsgBox("The 'TCF' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
        End Try

        ' The reader is closed after the Try, so it is closed on success and after an error alike.
        fichier.Close()
    End Sub
    ''' <summary>
    ''' For each pole figure, finds the TCF record with the same h, k and l and copies its ring
    ''' coefficients into Coef_Cor_reg.
    ''' </summary>
    Sub Add_to_XIPF(ByRef lo_XIPF_local As XIPF)
        For Each pftemp In lo_XIPF_local.Les_figure_pole
            Dim tr As Boolean
            Dim ind As Integer
            tr = False
            ' The search does not stop at a match, so when records repeat, the last matching one
            ' wins.
            For i = 0 To nbpftcfDF
                If hkltcfDF(i, 0) = pftemp.hkl(0) And hkltcfDF(i, 1) = pftemp.hkl(1) And hkltcfDF(i, 3) = pftemp.hkl(3) Then
                    tr = True
                    ind = i
                End If
            Next
            If tr = True Then
                ' A step mismatch only warns; the coefficients are still applied ring by ring.
                If pftemp.PasKhi <> lest_tcf(ind) Then MsgBox("The Khi step in the TCF file does not corespond to the loaded experimental pole figures.", MsgBoxStyle.Information, "TORVATRO")
                For c = 1 To pftemp.Nbe_Cases
                    For r = 1 To pftemp.Nbe_Cour
                        ' The coefficient depends only on the ring, so every phi cell of ring r
                        ' gets stored value r - 1, the one for its khi.
                        pftemp.Coef_Cor_reg(r, c) = defucktcf(ind, r - 1)
                    Next
                Next
            Else
                ' An unmatched figure keeps its coefficients of 1 from the conversion.
                MsgBox("The list of pole figures in the TCF file does not corespond to the experimental pole figures loaded", MsgBoxStyle.Information, "TORVATRO")
            End If
        Next

    End Sub
End Class
