' Reads pole-figure measurements from comma-separated exports (read_csv) or xrdml XML files
' (read_xrdml) into fixed-size arrays indexed by figure slot, ring (psi/khi step) and cell (phi
' step), then hands them to an XIPF object. panaflag selects the kind of file: 1 loads pole
' figures counted by NBpolefigure, 2 loads background corrections counted by nbpftcf, and 3 loads
' defocusing corrections counted by nbpftcfDF. A correction file is accepted only when its
' reflection matches one already in hkl, so pole figures must be read, or restored with
' Read_From_XIPF, first. Convert_to_TORVATRO builds the XIPF with zero background and unit
' correction. Add_Correct_to_TORVATRO and Add_Defuck_to_TORVATRO then overwrite those values,
' pairing the n-th figure of the list with correction slot n.
Option Explicit On

Public Class PANALYTICAL_File
    ''' <summary>
    ''' These three limits size every per-figure array below as 0..limit. Figure slots, rings and
    ''' cells are filled from index 1, so at most 12 figures, 91 rings and 180 cells per ring fit.
    ''' read_xrdml also uses nbe_cases_max to decide when counts along phi are binned. read_csv uses
    ''' nbe_fig_max as the 12-character prefix length of the scan-count key.
    ''' </summary>
    Const nbe_fig_max = 12
    Const nbe_cour_max = 91
    Const nbe_cases_max = 180
    Private Texte_Entier() As String
    Dim num_cour As Integer
    ''' <summary>
    ''' Cells (phi steps) per ring for each figure slot. read_csv stores the header's point count
    ''' minus one plus I_Williams; read_xrdml stores the count left after any binning.
    ''' </summary>
    Private Nbe_cases(nbe_fig_max) As Integer
    ''' <summary>
    ''' Rings per figure slot. read_xrdml first stores the number of scan elements, then divides it
    ''' by the azimuths per ring when several scans share one psi.
    ''' </summary>
    Private nbe_cour(nbe_fig_max) As Integer
    Private tempsCompt(nbe_fig_max) As Single
    ''' <summary>
    ''' Angular steps along phi and along khi per figure slot. They set the positions written into
    ''' Phix2 and khi2 and are passed on as PasPhi and PasKhi.
    ''' </summary>
    Private pasphi(nbe_fig_max) As Single
    Private pasKhi(nbe_fig_max) As Single
    ''' <summary>
    ''' A single value for the whole object, set by the last figure read. Convert_to_TORVATRO copies it
    ''' into every figure's ICode_Scan.
    ''' </summary>
    Private I_Williams As Integer
    ''' <summary>
    ''' Per-point arrays indexed (figure slot, ring, cell): khi2 holds the ring angle and Phix2 the
    ''' azimuth of each cell. read_xrdml also parks each ring's angle in cell 0 of khi2 before
    ''' copying it to cells 1..n. bdf_inf2 and bdf_sup2 are set to zero by both readers and become
    ''' the converted background arrays.
    ''' </summary>
    Private khi2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Private Phix2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Private bdf_inf2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Private bdf_sup2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim syma, symb, symc, symal, symbe, symga As Single
    Private khi(nbe_fig_max, nbe_cour_max) As Single
    Private bdf_inf(nbe_fig_max, nbe_cour_max) As Single
    Private bdf_sup(nbe_fig_max, nbe_cour_max) As Single
    ''' <summary>
    ''' Two-theta of the lower and upper background positions, indexed by background slot.
    ''' Add_Correct_to_TORVATRO copies slot n to the n-th figure.
    ''' </summary>
    Private tet2bdf_inf(nbe_fig_max) As Single
    Private tet2bdf_sup(nbe_fig_max) As Single
    ''' <summary>
    ''' Measured intensity per (figure slot, ring, cell). read_csv stores raw counts, while
    ''' read_xrdml stores counts divided by the counting time.
    ''' </summary>
    Private intensite(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Private Title(20) As String
    Private ttt As String
    Private caract(99) As Char
    Private test_caract(3) As Char
    Private num_case As Integer
    Private num_fig As Integer
    Private idumI(nbe_cour_max) As Single
    Private idumS(nbe_cour_max) As Single
    ''' <summary>
    ''' Reflection indices per figure slot, kept as strings. The readers put the indices in columns
    ''' 0, 1 and 3 and "0" in column 2. All duplicate and match checks compare columns 0, 1 and 3
    ''' only.
    ''' </summary>
    Private hkl(nbe_fig_max, 3) As String
    Private commentaire(5) As String
    ''' <summary>
    ''' Number of pole figures held; slots 1..NBpolefigure are valid. read_csv adds to it across
    ''' calls, while read_xrdml resets it to zero first. A file that is rejected gives its slot back
    ''' by decrementing it.
    ''' </summary>
    Private NBpolefigure As Integer
    ''' <summary>
    ''' Two-theta and omega per figure slot, taken from header lines (csv) or from position elements
    ''' (xrdml).
    ''' </summary>
    Private tet2(nbe_fig_max) As Single
    Private tet(nbe_fig_max) As Single
    Private XRY_Collimateur_Largeur(nbe_fig_max) As Single
    Private XRY_Collimateur_Hauteur(nbe_fig_max) As Single
    ''' <summary>
    ''' Both are set from the same 'Diverg' header value by read_csv; Convert_to_TORVATRO passes on
    ''' the height only.
    ''' </summary>
    Private XRY_Fentes_Largeur(nbe_fig_max) As Single
    Private XRY_Fentes_Hauteur(nbe_fig_max) As Single
    ''' <summary>
    ''' Counting time per step of each pole figure. Background data are multiplied by this time and
    ''' divided by their own counting time, so both end up on one time base.
    ''' </summary>
    Private timeperstep(nbe_fig_max) As Single
    ''' <summary>
    ''' Reflection indices of background (hkltcf) and defocusing (hkltcfDF) files, stored as
    ''' Integers in the same column layout as hkl. Comparing them with the string hkl relies on
    ''' implicit conversion.
    ''' </summary>
    Private hkltcf(nbe_fig_max, 4) As Integer
    Private hkltcfDF(nbe_fig_max, 4) As Integer
    ''' <summary>
    ''' Counts of background and defocusing slots loaded; slot n is later applied to the n-th pole
    ''' figure.
    ''' </summary>
    Private nbpftcf As Integer = 0
    Private nbpftcfDF As Integer = 0
    Private defuck(nbe_fig_max, nbe_cour_max) As Single
    ''' <summary>
    ''' Defocusing coefficient per (defocusing slot, ring). It is a field of the csv data line, or
    ''' the mean count of one xrdml scan.
    ''' </summary>
    Private defucktcf(nbe_fig_max, nbe_cour_max) As Single
    ''' <summary>
    ''' Ring counts, khi steps and counting times read from background (BG) and defocusing (DF)
    ''' files, per slot.
    ''' </summary>
    Private nbe_courBG(nbe_fig_max) As Integer
    Private nbe_courDF(nbe_fig_max) As Integer
    Private pasKhiBG(nbe_fig_max) As Single
    Private pasKhiDF(nbe_fig_max) As Single
    Private timeperstepBG(nbe_fig_max) As Single
    ''' <summary>
    ''' Lower and upper background per (background slot, ring, cell), already scaled to the pole
    ''' figure's counting time. Add_Correct_to_TORVATRO copies them into the converted figures.
    ''' </summary>
    Private bdf_inf2read(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Private bdf_sup2read(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Private Nb_ligne(nbe_fig_max) As Long
    Private Nb_Ligne_Max As Long
    Private Num_ligne_bloc_start(nbe_fig_max) As Long
    Private Num_ligne_bloc_end(nbe_fig_max) As Long
    Private Start_Range_header(500) As Integer
    Private End_Range_header(500) As Integer
    Private Start_Range_data(500) As Integer
    Private End_Range_data(500) As Integer
    Private Header() As String
    Public Nb_Ranges, Nb_Data_Blocs As Integer
    Private PRF_Khi() As Single
    Private PRF_Phi() As Single
    Private PRF_Rayon_gonio As Single
    Private PRF_Long_Onde_Moy As Single
    Private PRF_mA As Single
    Private PRF_kV As Single
    Private PRF_Pas2theta As Single
    Private PRF_2theta_Ini As Single
    Private PRF_2theta_Fin As Single
    Private PRF_Nb_Donnees_lu As Integer
    Private PRF_Temps_PPas As Single
    Private PRF_intensTOUT(,) As Single
    Public Axis_Name_Internal As String
    Public Axis_Offset As Single
    Public Axis_Position As Single
    Public Axis_Index As Integer
    Public Data_Type As String
    Public ThetaTwoTheta_PF As Single
    Public ThetaTwoTheta_ini As Single
    Public ThetaTwoTheta_end As Single
    ''' <summary>
    ''' Reads the header of each file up to the first line starting with 'Time per step', then reads
    ''' the data lines that follow. Header values come from keyed lines, by fixed columns or by
    ''' comma fields. Each file takes the next slot of its counter, and a rejected or failing file
    ''' gives the slot back. Background and defocusing files must carry a reflection already present
    ''' in hkl.
    ''' </summary>
    Public Sub read_csv(ByVal panaflag As Integer, ByVal Nom_Fichier() As String)



        Dim file_number, index, i, j As Integer
        Dim chi_deb, chi_fin, Phideb1, Phi1fin1 As Single
        ' This local count of phi steps comes from the 'Phi range' line and hides the field of the
        ' same name. When a header lacks that line, it keeps the value from an earlier file in the
        ' same call.
        Dim Nb_ligne As Integer

        Dim stringSeparators() As String
        Dim result() As String

        ' Header buffer with room for 51 lines (0..50); the header loops stop at index 50.
        Dim text_complet(50) As String
        Dim resultat_text() As String

        Select Case panaflag
            Case 1
                For i = 1 To Nom_Fichier.Count 'boucle principale qui reprend fichier par fichier
                    Try

                        ' FreeFile returns an unused file number. If FileOpen fails, only the file
                        ' name is shown; the first LineInput then throws, and the outer Catch
                        ' releases the slot.
                        file_number = FreeFile()

                        Try
                            FileOpen(file_number, Nom_Fichier(i - 1), OpenMode.Input, OpenAccess.Read)
                        Catch ex As Exception
                            MsgBox(Nom_Fichier(i - 1))
                        End Try

                        'ici on a ouvert le fichier, dans le fichier, on gagne le premier 'Time per step' qui nous interesse. Apres, il y a un autre 'time per step' dans le bloc de data.
                        NBpolefigure = NBpolefigure + 1
                        ' The slot is taken before parsing, so every header value lands in slot
                        ' NBpolefigure; each rejection path below decrements it again.
                        index = -1
                        ' Reads lines until one starts with 'Time per step' or 51 lines are
                        ' buffered. That key line is kept at text_complet(index) and parsed with
                        ' the rest, and the data lines follow it directly.
                        Do
                            index = index + 1
                            text_complet(index) = LineInput(file_number)
                        Loop Until Mid(text_complet(index), 1, 13) = "Time per step" Or index = 50


                        ' Index 50 means no key line was found among the first 51 lines. The slot
                        ' is released and the whole Sub ends, so files after this one in
                        ' Nom_Fichier are not read.
                        If index = 50 Then
                            MsgBox("The header of the file is much larger than expected. Unable to read the file.", vbInformation, "TORVATRO")
                            NBpolefigure = NBpolefigure - 1
                            FileClose(file_number)
                            Exit Sub
                        End If

                        ' Every buffered line is tested against each key; a later line with the
                        ' same key overwrites an earlier value.
                        For j = 0 To index

                            ' Characters 23–26 are read with Val, which stops at the first
                            ' non-numeric character and gives 0 when no number starts there.
                            If Mid(text_complet(j), 1, 6) = "Diverg" Then
                                XRY_Fentes_Hauteur(NBpolefigure) = Val(Mid(text_complet(j), 23, 4))
                                XRY_Fentes_Largeur(NBpolefigure) = XRY_Fentes_Hauteur(NBpolefigure)
                            End If

                            ' Characters 7–8, 9–10 and 11–12 give h, k and l. For 'h k l, 1 1 1'
                            ' each two-character piece is ' 1', which Val reads as 1. Column 2 is
                            ' forced to "0".
                            If Mid(text_complet(j), 1, 6) = "h k l," Then
                                hkl(NBpolefigure, 0) = Val(Mid(text_complet(j), 7, 2))
                                hkl(NBpolefigure, 1) = Val(Mid(text_complet(j), 9, 2))
                                hkl(NBpolefigure, 2) = "0"
                                hkl(NBpolefigure, 3) = Val(Mid(text_complet(j), 11, 2))
                            End If
                            ' nbe_fig_max (12) serves here as the length of 'No. of scans'. The
                            ' ring count is then read from characters 14–16.
                            If Mid(text_complet(j), 1, nbe_fig_max) = "No. of scans" Then
                                nbe_cour(NBpolefigure) = Val(Mid(text_complet(j), 14, 3))
                            End If
                            ' Comma fields 1, 2 and 3 are the psi start, end and step, converted
                            ' implicitly to Single. A line with fewer fields throws, and the outer
                            ' Catch drops the file.
                            If Mid(text_complet(j), 1, 9) = "Psi range" Then
                                result = text_complet(j).Split(","c)
                                chi_deb = result(1)
                                chi_fin = result(2)
                                pasKhi(NBpolefigure) = result(3)
                            End If
                            ' Nb_ligne is the number of phi steps between start and end: 0 to 355
                            ' in steps of 5 gives 71. It is compared with the point count below to
                            ' choose I_Williams.
                            If Mid(text_complet(j), 1, 9) = "Phi range" Then
                                result = text_complet(j).Split(","c)
                                Phideb1 = result(1)
                                Phi1fin1 = result(2)
                                pasphi(NBpolefigure) = result(3)
                                Nb_ligne = CInt((Phi1fin1 - Phideb1) / pasphi(NBpolefigure))
                            End If
                            ' Characters 24–26 give the points per scan. Fewer than two rejects
                            ' the figure: its hkl is cleared and the slot released. Exit Try then
                            ' jumps past the duplicate check and the data read to the FileClose
                            ' after End Try.
                            If Mid(text_complet(j), 1, 13) = "No. of points" Then
                                If Val(Mid(text_complet(j), 24, 3)) < 2 Then
                                    hkl(NBpolefigure, 0) = "0"
                                    hkl(NBpolefigure, 1) = "0"
                                    hkl(NBpolefigure, 2) = "0"
                                    hkl(NBpolefigure, 3) = "0"
                                    NBpolefigure = NBpolefigure - 1
                                    Exit Try
                                Else
                                    Nbe_cases(NBpolefigure) = Val(Mid(text_complet(j), 24, 3))
                                End If
                            End If
                            ' The 2Theta, Omega and 'Time per' lines each give their value in
                            ' comma field 1. The 'Time per' test also matches the 'Time per step'
                            ' line that ended the header.
                            If Mid(text_complet(j), 1, 6) = "2Theta" Then
                                result = text_complet(j).Split(","c)
                                tet2(NBpolefigure) = result(1)
                            End If
                            If Mid(text_complet(j), 1, 5) = "Omega" Then
                                result = text_complet(j).Split(","c)
                                tet(NBpolefigure) = result(1)
                            End If
                            If Mid(text_complet(j), 1, 8) = "Time per" Then
                                result = text_complet(j).Split(","c)
                                timeperstep(NBpolefigure) = result(1)
                            End If

                        Next j
                        ' A figure whose h, k and l strings equal those of an earlier slot is
                        ' reported and its slot released, before any of its data lines are read.
                        If NBpolefigure > 1 Then
                            For j = 1 To NBpolefigure - 1
                                If hkl(NBpolefigure, 0) = hkl(j, 0) And hkl(NBpolefigure, 1) = hkl(j, 1) And hkl(NBpolefigure, 3) = hkl(j, 3) Then
                                    MsgBox("This pole figure is already loaded", MsgBoxStyle.Information, "TORVATRO")
                                    NBpolefigure = NBpolefigure - 1
                                    Exit Try


                                End If
                            Next j

                        End If


                        ' Example: phi 0 to 360 in steps of 5 gives Nb_ligne 72. If the header
                        ' gives 72 points, I_Williams is 1, Nbe_cases stays 72, and the cells sit
                        ' at 2.5, 7.5 ... 357.5. If it gives 73 points, I_Williams is 0, Nbe_cases
                        ' becomes 72, only 72 data lines are read, and the cells sit at 0, 5 ...
                        ' 355.
                        If Nb_ligne = Nbe_cases(NBpolefigure) Then
                            I_Williams = 1 'boucle compliquee si le periphero donne un nombre de point par ligne pair et non impair comme PANALYTICAL pour les figures avec progressive scan.
                        Else
                            I_Williams = 0
                        End If
                        Nbe_cases(NBpolefigure) = Nbe_cases(NBpolefigure) - 1 + I_Williams

                        ' Each data line is one phi cell, and its comma fields are the rings in
                        ' order, so field index-1 goes to ring index. Ring angles start at 0 and
                        ' grow by pasKhi, whatever psi start the header gave.
                        For j = 1 To Nbe_cases(NBpolefigure) Step 1

                            ' The first LineInput here returns the line right after 'Time per
                            ' step', so no line may separate the header from the data.
                            stringSeparators = LineInput(file_number).Split(","c)
                            For index = 1 To nbe_cour(NBpolefigure)
                                ' The string field is converted implicitly. A line with fewer than
                                ' nbe_cour fields, or with a non-numeric field, throws, and the
                                ' Catch drops the whole figure.
                                intensite(NBpolefigure, index, j) = stringSeparators(index - 1)
                                khi2(NBpolefigure, index, j) = (index - 1) * pasKhi(NBpolefigure)
                                Phix2(NBpolefigure, index, j) = (j - 1 + 0.5 * I_Williams) * pasphi(NBpolefigure)
                                ' Background starts at zero here. Corrections are applied later to
                                ' the converted figures by Add_Correct_to_TORVATRO.
                                bdf_inf2(NBpolefigure, index, j) = 0
                                bdf_sup2(NBpolefigure, index, j) = 0
                            Next index
                        Next j


                    Catch ex As Exception
                        ' On any failure the file is closed, the slot's hkl cleared and the slot
                        ' released, so a half-read figure is not counted in NBpolefigure.
                        FileClose(file_number)
                        hkl(NBpolefigure, 0) = "0"
                        hkl(NBpolefigure, 1) = "0"
                        hkl(NBpolefigure, 2) = "0"
                        hkl(NBpolefigure, 3) = "0"
                        NBpolefigure = NBpolefigure - 1
                    End Try
                    ' Runs after every path through the Try, including Exit Try, so the file
                    ' number is closed before the next file is opened.
                    FileClose(file_number)
                Next i

            ' Background files: each takes slot nbpftcf, which Add_Correct_to_TORVATRO later pairs
            ' with the pole figure of the same number.
            Case 2
                For i = 1 To Nom_Fichier.Count 'boucle principale qui reprend fichier par fichier
                    Try
                        nbpftcf = nbpftcf + 1
                        file_number = FreeFile()
                        Try
                            FileOpen(file_number, Nom_Fichier(i - 1), OpenMode.Input, OpenAccess.Read)
                        Catch ex As Exception
                            MsgBox(Nom_Fichier(i - 1))
                        End Try

                        index = -1
                        Do
                            index = index + 1
                            text_complet(index) = LineInput(file_number)
                        Loop Until Mid(text_complet(index), 1, 13) = "Time per step" Or index = 50


                        If index = 50 Then
                            MsgBox("The header of the file is much larger than expected. Unable to read the file.", vbInformation, "TORVATRO")
                            FileClose(file_number)
                            Exit Sub
                        End If

                        For j = 0 To index
                            If Mid(text_complet(j), 1, 6) = "h k l," Then
                                hkltcf(nbpftcf, 0) = Val(Mid(text_complet(j), 7, 2))
                                hkltcf(nbpftcf, 1) = Val(Mid(text_complet(j), 9, 2))
                                hkltcf(nbpftcf, 2) = "0"
                                hkltcf(nbpftcf, 3) = Val(Mid(text_complet(j), 11, 2))
                            End If
                            If Mid(text_complet(j), 1, nbe_fig_max) = "No. of scans" Then
                                nbe_courBG(nbpftcf) = Val(Mid(text_complet(j), 14, 3))
                            End If
                            If Mid(text_complet(j), 1, 9) = "Psi range" Then
                                result = text_complet(j).Split(","c)
                                chi_deb = result(1)
                                chi_fin = result(2)
                                pasKhiBG(nbpftcf) = result(3)

                            End If
                            If Mid(text_complet(j), 1, 13) = "No. of points" Then
                                ' The test is reversed here: more than two points per scan marks
                                ' the file as something other than a background file. It is
                                ' rejected and its slot released.
                                If Val(Mid(text_complet(j), 24, 3)) > 2 Then
                                    hkltcf(nbpftcf, 0) = 0
                                    hkltcf(nbpftcf, 1) = 0
                                    hkltcf(nbpftcf, 2) = 0
                                    hkltcf(nbpftcf, 3) = 0
                                    nbpftcf = nbpftcf - 1
                                    Exit Try
                                End If
                            End If
                            ' A single 2Theta value serves as both the lower and the upper
                            ' background position.
                            If Mid(text_complet(j), 1, 6) = "2Theta" Then
                                result = text_complet(j).Split(","c)
                                tet2bdf_inf(nbpftcf) = result(1)
                                tet2bdf_sup(nbpftcf) = tet2bdf_inf(nbpftcf)
                            End If
                            If Mid(text_complet(j), 1, 8) = "Time per" Then
                                result = text_complet(j).Split(","c)
                                timeperstepBG(nbpftcf) = result(1)
                            End If


                        Next j

                        ' A reflection repeated among background slots is rejected: hkltcf is
                        ' cleared and the slot released.
                        If nbpftcf > 1 Then
                            For j = 1 To nbpftcf - 1
                                If hkltcf(nbpftcf, 0) = hkltcf(j, 0) And hkltcf(nbpftcf, 1) = hkltcf(j, 1) And hkltcf(nbpftcf, 3) = hkltcf(j, 3) Then
                                    MsgBox("This file is already loaded", MsgBoxStyle.Information, "TORVATRO")
                                    hkltcf(nbpftcf, 0) = 0
                                    hkltcf(nbpftcf, 1) = 0
                                    hkltcf(nbpftcf, 2) = 0
                                    hkltcf(nbpftcf, 3) = 0
                                    nbpftcf = nbpftcf - 1
                                    Exit Try
                                End If
                            Next j
                        End If
                        ' Only the existence of the reflection among the loaded figures is
                        ' checked. The data stay in slot nbpftcf, and Add_Correct_to_TORVATRO applies
                        ' slot j to the j-th figure, so background files must be given in the same
                        ' order as the pole figures.
                        Dim DoesthehklexistsOK As Boolean = False
                        For j = 1 To NBpolefigure
                            If hkltcf(nbpftcf, 0) = hkl(j, 0) And hkltcf(nbpftcf, 1) = hkl(j, 1) And hkltcf(nbpftcf, 3) = hkl(j, 3) Then
                                DoesthehklexistsOK = True
                            End If
                        Next
                        If DoesthehklexistsOK = False Then
                            MsgBox("The (hkl) red in the correction file does not exists in the pole figure list.", MsgBoxStyle.Information, "TORVATRO")
                            Exit Try
                        End If

                        ' Only one data line is read. Its fields are background counts, laid out
                        ' in one of the three ways chosen below.
                        resultat_text = LineInput(file_number).Split(","c)
                        ' One value per ring: psi 0 to 75 in steps of 5 with 16 scans gives (75 −
                        ' 0)/5 + 1 = 16, which matches. Each value fills every cell of its ring on
                        ' both sides, scaled to the figure's time, so 200 counts at 20 s for a 5 s
                        ' figure become 50. Cell count and time come from the pole figure in slot
                        ' nbpftcf.
                        If (chi_fin - chi_deb) / pasKhiBG(nbpftcf) + 1 = nbe_courBG(nbpftcf) Then
                            For index = 1 To nbe_courBG(nbpftcf)
                                For j = 1 To Nbe_cases(nbpftcf)
                                    bdf_inf2read(nbpftcf, index, j) = resultat_text(index - 1) / timeperstepBG(nbpftcf) * timeperstep(nbpftcf)
                                    bdf_sup2read(nbpftcf, index, j) = bdf_inf2read(nbpftcf, index, j)
                                Next j
                            Next index
                        ElseIf nbe_courBG(nbpftcf) Mod 2 = 0 Then
                            For index = 1 To nbe_courBG(nbpftcf) / 2
                                For j = 1 To Nbe_cases(nbpftcf)
                                    bdf_inf2read(nbpftcf, index, j) = resultat_text(index - 1) / timeperstepBG(nbpftcf) * timeperstep(nbpftcf)
                                    bdf_sup2read(nbpftcf, index, j) = resultat_text(index + nbe_courBG(nbpftcf) / 2 - 1) / timeperstepBG(nbpftcf) * timeperstep(nbpftcf)
                                Next j
                            Next index
                        Else
                            ' Odd count: Int(n/2) rings take their lower values from the first
                            ' fields. Upper values come from field index + Int(n/2), and only for
                            ' rings below Int(n/2). With 33 values, 16 rings get lower fields
                            ' 0–15, and rings 1–15 get upper fields 17–31.
                            For index = 1 To Int(nbe_courBG(nbpftcf) / 2)
                                For j = 1 To Nbe_cases(nbpftcf)
                                    bdf_inf2read(nbpftcf, index, j) = resultat_text(index - 1) / timeperstepBG(nbpftcf) * timeperstep(nbpftcf)
                                    If index < Int(nbe_courBG(nbpftcf) / 2) Then bdf_sup2read(nbpftcf, index, j) = resultat_text(index + Int(nbe_courBG(nbpftcf) / 2)) / timeperstepBG(nbpftcf) * timeperstep(nbpftcf)

                                Next j
                            Next index
                        End If


                    Catch ex As Exception
                        ' A read or conversion failure clears the slot, releases it and reports a
                        ' format problem; the remaining files are still read.
                        hkltcf(nbpftcf, 0) = 0
                        hkltcf(nbpftcf, 1) = 0
                        hkltcf(nbpftcf, 2) = 0
                        hkltcf(nbpftcf, 3) = 0
                        nbpftcf = nbpftcf - 1
                        FileClose(file_number)
                        MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", vbInformation, "TORVATRO")
                    End Try
                    FileClose(file_number)
                Next i


            Case 3
                For i = 1 To Nom_Fichier.Count 'boucle principale qui reprend fichier par fichier
                    Try
                        nbpftcfDF = nbpftcfDF + 1
                        file_number = FreeFile()
                        Try
                            FileOpen(file_number, Nom_Fichier(i - 1), OpenMode.Input, OpenAccess.Read)
                        Catch ex As Exception
                            MsgBox(Nom_Fichier(i - 1))
                        End Try

                        index = -1
                        Do
                            index = index + 1
                            text_complet(index) = LineInput(file_number)
                        Loop Until Mid(text_complet(index), 1, 13) = "Time per step" Or index = 50


                        If index = 50 Then
                            MsgBox("The header of the file is much larger than expected. Unable to read the file.", vbInformation, "TORVATRO")
                            FileClose(file_number)
                            Exit Sub
                        End If

                        For j = 0 To index
                            If Mid(text_complet(j), 1, 6) = "h k l," Then
                                hkltcfDF(nbpftcfDF, 0) = Val(Mid(text_complet(j), 7, 2))
                                hkltcfDF(nbpftcfDF, 1) = Val(Mid(text_complet(j), 9, 2))
                                hkltcfDF(nbpftcfDF, 2) = "0"
                                hkltcfDF(nbpftcfDF, 3) = Val(Mid(text_complet(j), 11, 2))
                            End If
                            If Mid(text_complet(j), 1, nbe_fig_max) = "No. of scans" Then
                                nbe_courDF(nbpftcfDF) = Val(Mid(text_complet(j), 14, 3))
                            End If
                            If Mid(text_complet(j), 1, 9) = "Psi range" Then
                                result = text_complet(j).Split(","c)
                                chi_deb = result(1)
                                chi_fin = result(2)
                                pasKhiDF(nbpftcfDF) = result(3)

                            End If
                            If Mid(text_complet(j), 1, 13) = "No. of points" Then
                                ' As for background files, more than two points per scan rejects
                                ' the file.
                                If Val(Mid(text_complet(j), 24, 3)) > 2 Then
                                    hkltcfDF(nbpftcfDF, 0) = 0
                                    hkltcfDF(nbpftcfDF, 1) = 0
                                    hkltcfDF(nbpftcfDF, 2) = 0
                                    hkltcfDF(nbpftcfDF, 3) = 0
                                    nbpftcfDF = nbpftcfDF - 1
                                    Exit Try
                                End If
                            End If

                        Next j

                        If nbpftcfDF > 1 Then
                            For j = 1 To nbpftcfDF - 1
                                If hkltcfDF(nbpftcfDF, 0) = hkltcfDF(j, 0) And hkltcfDF(nbpftcfDF, 1) = hkltcfDF(j, 1) And hkltcfDF(nbpftcfDF, 3) = hkltcfDF(j, 3) Then
                                    MsgBox("This file is already loaded", MsgBoxStyle.Information, "TORVATRO")
                                    hkltcfDF(nbpftcfDF, 0) = 0
                                    hkltcfDF(nbpftcfDF, 1) = 0
                                    hkltcfDF(nbpftcfDF, 2) = 0
                                    hkltcfDF(nbpftcfDF, 3) = 0
                                    nbpftcfDF = nbpftcfDF - 1
                                    Exit Try
                                End If
                            Next j
                        End If
                        Dim DoesthehklexistsOK As Boolean = False
                        For j = 1 To NBpolefigure
                            If hkltcfDF(nbpftcfDF, 0) = hkl(j, 0) And hkltcfDF(nbpftcfDF, 1) = hkl(j, 1) And hkltcfDF(nbpftcfDF, 3) = hkl(j, 3) Then
                                DoesthehklexistsOK = True
                            End If
                        Next
                        If DoesthehklexistsOK = False Then
                            MsgBox("The (hkl) red in the defocussing file does not exists in the pole figure list.", MsgBoxStyle.Information, "TORVATRO")
                            Exit Try
                        End If

                        ' The line after the header holds nbe_courDF comma fields; field index-1
                        ' becomes the coefficient of ring index.
                        resultat_text = LineInput(file_number).Split(","c)

                        For index = 1 To nbe_courDF(nbpftcfDF)
                            defucktcf(nbpftcfDF, index) = resultat_text(index - 1)
                        Next

                    Catch ex As Exception
                        hkltcfDF(nbpftcfDF, 0) = 0
                        hkltcfDF(nbpftcfDF, 1) = 0
                        hkltcfDF(nbpftcfDF, 2) = 0
                        hkltcfDF(nbpftcfDF, 3) = 0
                        nbpftcfDF = nbpftcfDF - 1
                        FileClose(file_number)
                        MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", vbInformation, "TORVATRO")
                    End Try
                    FileClose(file_number)
                Next i
        End Select
        ' Closes the last file number used; the FileClose calls inside the loops have already run
        ' for each file.
        FileClose(file_number)
    End Sub


    ''' <summary>
    ''' All three counters are reset to zero, so each call replaces the slots it fills rather than
    ''' adding to them. Each scan element is one psi position, or one azimuth at that position, with
    ''' its counts along phi. A single Try surrounds all files: any exception stops the remaining
    ''' files, closes the stream in use and shows one message.
    ''' </summary>
    Public Sub read_xrdml(ByVal panaflag As Integer, ByVal Nom_Fichier() As String)

        ' Read xrdml (2017) format

        Dim texte As String
        Dim deb, fin As Single
        Dim j, asize As Integer
        Dim nb_azimuths As Integer
        ' Per-scan buffers, 1-based by scan: tsum_phi holds each scan's psi or chi, and tempsBG
        ' holds the background counting time by slot.
        Dim tsum_phi(600) As Single
        Dim tempsBG(600) As Single
        Dim InnerTextSplitted() As String
        Dim doc As New Xml.XmlDocument
        Dim greatgrandchild, child, grandchild As Xml.XmlNode
        Dim nodeList As Xml.XmlNodeList
        Dim attrColl As Xml.XmlAttributeCollection
        Dim attr As Xml.XmlAttribute
        Dim i As Integer
        Dim somme As Single
        Dim current_stream As System.IO.FileStream = Nothing


        Dim phi(90), tsum2(180) As Single
        ' intens is filled as (scan, cell) for pole figures but as (cell, scan) for background
        ' files; each case reads it back in its own order.
        Dim intens(600, 180) As Single

        Dim tsum_data() As Single

        Dim StepSize As Integer

        ' With no resolver, doc.Load does not fetch DTDs or other external resources named in the
        ' file.
        doc.XmlResolver = Nothing

        Try
            Select Case panaflag
                Case 1

                    NBpolefigure = 0
                    ' file_number is only the 1-based position in Nom_Fichier here; the files are
                    ' read through a FileStream.
                    For file_number = 1 To Nom_Fichier.Count
                        NBpolefigure += 1
                        '
                        'Open the XRDML file and load the contents
                        Dim filename As String = Nom_Fichier(file_number - 1)
                        Dim Filestream As New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                        ' current_stream lets the outer Catch close whichever file was open when
                        ' an exception occurred.
                        current_stream = Filestream
                        doc.Load(Filestream)

                        nodeList = doc.GetElementsByTagName("sample")
                        ' Only one sample element is expected. More than one only raises a
                        ' message, and all of them are still walked.
                        If (nodeList.Count > 1) Then
                            MsgBox("This version is limited to one 'sample' tag")
                        End If
                        For i = 0 To nodeList.Count - 1
                            attrColl = nodeList(i).Attributes
                            For Each attr In attrColl
                                Select Case attr.Name
                                    Case "type"
                                        texte = " type : " & attr.Value
                                End Select
                            Next
                            For Each child In nodeList(i).ChildNodes
                                Select Case child.Name
                                    Case "id"
                                        If child.InnerText <> "" Then
                                            texte = texte & " id : " & child.InnerText.Trim
                                        Else
                                            texte = texte & " id : 1111 "
                                        End If
                                    Case "name"
                                        If child.InnerText <> "" Then
                                            texte = texte & " sample : " & child.InnerText.Trim
                                        Else
                                            texte = texte & " Sample "
                                        End If
                                    Case "preparedBy"
                                        If child.InnerText <> "" Then
                                            texte = texte & " prepared by : " & child.InnerText.Trim
                                        Else
                                            texte = texte & " User: Nobody "
                                        End If
                                End Select
                            Next
                        Next
                        'retrieve all the 'scan' nodes


                        nodeList = doc.GetElementsByTagName("scan")

                        ' A file with fewer than two scan elements cannot make a pole figure; its
                        ' slot is released and only its stream is closed.
                        If nodeList.Count < 2 Then
                            NBpolefigure -= 1
                        Else
                            nbe_cour(NBpolefigure) = nodeList.Count

                            For i = 0 To nodeList.Count - 1
                                'retrieve and combine the reflection, dataPoints: positions and CommonCountingTime
                                For Each child In nodeList(i).ChildNodes
                                    Select Case child.Name
                                        Case "reflection"
                                            'to retrieve the hkl
                                            For Each grandchild In child

                                                Select Case grandchild.Name
                                                    Case "hkl"
                                                        ' The first three child nodes of the hkl element
                                                        ' give h, k and l as trimmed text. Each scan holding
                                                        ' a reflection overwrites the slot's indices.
                                                        hkl(NBpolefigure, 0) = grandchild.ChildNodes.Item(0).InnerText.Trim
                                                        hkl(NBpolefigure, 1) = grandchild.ChildNodes.Item(1).InnerText.Trim
                                                        hkl(NBpolefigure, 2) = "0"
                                                        hkl(NBpolefigure, 3) = grandchild.ChildNodes.Item(2).InnerText.Trim
                                                End Select
                                            Next


                                        Case "dataPoints"

                                            For Each grandchild In child
                                                Select Case grandchild.Name
                                                    Case "positions"
                                                        attrColl = grandchild.Attributes
                                                        For Each attr In attrColl
                                                            ' The positions element is chosen by the value of
                                                            ' any of its attributes, so an attribute equal to an
                                                            ' axis name such as '2Theta' or 'Phi' selects that
                                                            ' axis.
                                                            Select Case attr.Value
                                                                Case "2Theta"
                                                                    ' The element's whole inner text is converted to
                                                                    ' Single, so these axes must hold a single number;
                                                                    ' anything else throws and ends the read.
                                                                    tet2(NBpolefigure) = grandchild.InnerText
                                                                Case "Omega"
                                                                    tet(NBpolefigure) = grandchild.InnerText
                                                                Case "Phi"
                                                                    ' The start and end of the phi scan go to deb and
                                                                    ' fin. Every scan overwrites them, so the last
                                                                    ' scan's range is the one used.
                                                                    For Each greatgrandchild In grandchild
                                                                        Select Case greatgrandchild.Name
                                                                            Case "startPosition"
                                                                                deb = greatgrandchild.InnerText
                                                                            Case "endPosition"
                                                                                fin = greatgrandchild.InnerText
                                                                        End Select
                                                                    Next
                                                                ' Scan i (0-based) stores its psi or chi at
                                                                ' tsum_phi(i + 1); these values become the ring
                                                                ' angles.
                                                                Case "Psi", "Chi"
                                                                    tsum_phi(i + 1) = grandchild.InnerText ' thetasum is Chi, which will be the Phi angle of TORVATRO.
                                                            End Select
                                                        Next
                                                    Case "commonCountingTime"
                                                        ' Counting time used below to turn counts into
                                                        ' counts per second.
                                                        timeperstep(NBpolefigure) = grandchild.InnerText
                                                    Case "intensities", "counts"
                                                        texte = grandchild.InnerText
                                                        ' The text is split on single spaces. Doubled or
                                                        ' trailing spaces give empty strings, and converting
                                                        ' those to Single throws.
                                                        InnerTextSplitted = texte.Split(" ") 'split text into substrings
                                                        asize = InnerTextSplitted.Length ' calculate the array size
                                                        ReDim tsum_data(asize)
                                                        For ii = 1 To asize
                                                            tsum_data(ii) = InnerTextSplitted(ii - 1) ' convert to numbers
                                                        Next ii

                                                        ' Counts along phi are binned to fit nbe_cases_max:
                                                        ' up to 180 values are kept, 181–360 are averaged in
                                                        ' pairs, and 361–720 in fours. 360 values give 180
                                                        ' cells; 361 values give 90 cells, leaving the last
                                                        ' value out. More than 720 values only shows a
                                                        ' message and leaves Nbe_cases as it was.
                                                        Select Case asize
                                                            Case Is <= nbe_cases_max 'if less than max number of possible steps, then data are not integrated
                                                                Nbe_cases(NBpolefigure) = asize
                                                                For tt = 1 To asize
                                                                    intens(i + 1, tt) = tsum_data(tt)
                                                                Next
                                                            Case 181 To 360 'else, they are integrated by 2 (it means that there are 2x more steps in data and phi)
                                                                Nbe_cases(NBpolefigure) = asize \ 2
                                                                j = 0
                                                                ' Pairs (1,2), (3,4) ... are averaged; with an odd
                                                                ' count such as 181, the last value is left out and
                                                                ' 90 cells remain.
                                                                For tt = 1 To asize - 1 Step 2
                                                                    j += 1
                                                                    intens(i + 1, j) = (tsum_data(tt) + tsum_data(tt + 1)) / 2
                                                                Next
                                                            Case 361 To 720
                                                                Nbe_cases(NBpolefigure) = asize \ 4
                                                                j = 0
                                                                For tt = 1 To asize - 3 Step 4
                                                                    j += 1
                                                                    intens(i + 1, j) = (tsum_data(tt) + tsum_data(tt + 1) + tsum_data(tt + 2) + tsum_data(tt + 3)) / 4
                                                                Next
                                                            Case Else
                                                                MsgBox("The step size in Phi is too small. Please contact the TORVATRO team.")
                                                        End Select
                                                End Select
                                            Next
                                    End Select
                                Next
                            Next

                            ' check whether or not there are multiple azimuths in each scan and how many
                            Dim kk As Integer
                            ' Looks for the first scan among the first ten whose psi exceeds the
                            ' first scan's by more than 1 degree; nb_azimuths is the number of
                            ' scans before it. Psi 0, 0, 0, 5 ... gives 3. If no such scan is
                            ' found, nb_azimuths keeps its previous value; it is not reset between
                            ' files and starts at 0.
                            For kk = 1 To 10
                                If tsum_phi(kk) - tsum_phi(1) > 1 Then
                                    nb_azimuths = kk - 1
                                    Exit For
                                End If
                            Next
                            ' Several scans per psi: each group of nb_azimuths consecutive scans
                            ' is averaged into one ring, which takes the psi of a scan inside the
                            ' group. The first two ring angles are set first so that pasKhi can be
                            ' derived from them.
                            If nb_azimuths > 1 Then

                                khi2(NBpolefigure, 1, 0) = tsum_phi(1)
                                khi2(NBpolefigure, 2, 0) = tsum_phi(1 + nb_azimuths)
                                'adding all intensities for the corresponding azimuths
                                For tt = 1 To Nbe_cases(NBpolefigure)

                                    ' StepSize counts the rings written, and j is the first scan
                                    ' of each group.
                                    StepSize = 0
                                    For j = 1 To nbe_cour(NBpolefigure) - nb_azimuths Step nb_azimuths
                                        StepSize += 1
                                        somme = 0
                                        For i = 1 To nb_azimuths
                                            somme = somme + (intens(j + i - 1, tt))

                                        Next

                                        intensite(NBpolefigure, StepSize, tt) = somme / nb_azimuths
                                        khi2(NBpolefigure, StepSize, 0) = tsum_phi(j + nb_azimuths / 2)

                                    Next
                                Next

                                ' The ring count becomes the number of azimuth groups: 12 scans
                                ' with 3 azimuths give 4. The division result is converted to
                                ' Integer.
                                nbe_cour(NBpolefigure) = nbe_cour(NBpolefigure) / nb_azimuths
                            Else
                                ' One scan per psi: each scan becomes a ring as it stands, with
                                ' its own psi in cell 0 of khi2.
                                For tt = 1 To Nbe_cases(NBpolefigure)
                                    For j = 1 To nbe_cour(NBpolefigure)
                                        intensite(NBpolefigure, j, tt) = intens(j, tt)
                                        khi2(NBpolefigure, j, 0) = tsum_phi(j)
                                    Next
                                Next
                                nbe_cour(NBpolefigure) = nbe_cour(NBpolefigure)
                            End If

                            ' A repeated reflection asks the user through the project's MessageBox
                            ' dialog. Yes keeps the new figure in its own slot; No or Cancel
                            ' releases the slot and skips the conversion below.
                            Dim skip_figure As Boolean = False
                            If NBpolefigure > 1 Then
                                For i = 1 To NBpolefigure - 1
                                    If hkl(NBpolefigure, 0) = hkl(i, 0) And hkl(NBpolefigure, 1) = hkl(i, 1) And hkl(NBpolefigure, 3) = hkl(i, 3) Then

                                        Dim ff As System.Windows.Forms.DialogResult
                                        Dim msg As String
                                        msg = "This pole figure is already loaded, continue loading?"
                                        Dim x As MessageBox = New MessageBox(msg, True, True, "info")
                                        ff = x.ShowDialog
                                        Select Case ff
                                            Case System.Windows.Forms.DialogResult.Yes

                                            Case System.Windows.Forms.DialogResult.No
                                                NBpolefigure -= 1
                                                skip_figure = True
                                                Exit For
                                            Case System.Windows.Forms.DialogResult.Cancel
                                                NBpolefigure -= 1
                                                skip_figure = True
                                                Exit For
                                        End Select
                                    End If
                                Next
                            End If

                            ' continue after user clicks yes
                            If Not skip_figure Then

                                ' convert the values to TORVATRO
                                If deb = 0 Then
                                    I_Williams = 0
                                Else
                                    I_Williams = 1
                                End If


                                ' The khi step is the difference between the first two ring angles
                                ' kept in cell 0.
                                pasKhi(NBpolefigure) = khi2(NBpolefigure, 2, 0) - khi2(NBpolefigure, 1, 0)

                                ' The phi step spreads the scanned range over the cells: start
                                ' 2.5, end 357.5 and 72 cells give 355/71 = 5. After binning the
                                ' cell count is the binned one, so the step grows to match.
                                pasphi(NBpolefigure) = (fin - deb) / (Nbe_cases(NBpolefigure) - 1)

                                For j = 1 To Nbe_cases(NBpolefigure)
                                    For ii = 1 To nbe_cour(NBpolefigure)
                                        ' Counts become counts per second; the ring angle and phi
                                        ' position are written into cells 1..Nbe_cases, and the
                                        ' background is zeroed.
                                        intensite(NBpolefigure, ii, j) = intensite(NBpolefigure, ii, j) / timeperstep(NBpolefigure)
                                        khi2(NBpolefigure, ii, j) = khi2(NBpolefigure, ii, 0)
                                        Phix2(NBpolefigure, ii, j) = (j - 1) * pasphi(NBpolefigure) + deb
                                        bdf_inf2(NBpolefigure, ii, j) = 0
                                        bdf_sup2(NBpolefigure, ii, j) = 0
                                    Next
                                Next
                                For i = 1 To Nbe_cases(NBpolefigure)
                                    tsum2(i) = Phix2(NBpolefigure, 1, i)
                                Next
                                For ii = 1 To nbe_cour(NBpolefigure)
                                    phi(ii) = khi2(NBpolefigure, ii, 1)
                                Next
                            End If

                        End If
                        ' The stream is closed for every file, whether or not it produced a
                        ' figure.
                        Filestream.Close()
                        Filestream.Dispose()

                    Next file_number

                ' Background files: the slot counter nbpftcf is reset, so slot n again pairs with
                ' pole figure n.
                Case 2
                    nbpftcf = 0
                    For file_number = 1 To Nom_Fichier.Count
                        nbpftcf += 1
                        '
                        'Open the XRDML file and load the contents
                        Dim filename As String = Nom_Fichier(file_number - 1)
                        Dim Filestream As New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                        current_stream = Filestream
                        doc.Load(Filestream)

                        nodeList = doc.GetElementsByTagName("sample")
                        If (nodeList.Count > 1) Then
                            MsgBox("This version is limited to one 'sample' tag")
                        End If
                        For i = 0 To nodeList.Count - 1
                            attrColl = nodeList(i).Attributes
                            For Each attr In attrColl
                                Select Case attr.Name
                                    Case "type"
                                        texte = " type : " & attr.Value
                                End Select
                            Next
                            For Each child In nodeList(i).ChildNodes
                                Select Case child.Name
                                    Case "id"
                                        If child.InnerText <> "" Then
                                            texte = texte & " id : " & child.InnerText.Trim
                                        Else
                                            texte = texte & " id : 1111 "
                                        End If
                                    Case "name"
                                        If child.InnerText <> "" Then
                                            texte = texte & " sample : " & child.InnerText.Trim
                                        Else
                                            texte = texte & " Sample "
                                        End If
                                    Case "preparedBy"
                                        If child.InnerText <> "" Then
                                            texte = texte & " prepared by : " & child.InnerText.Trim
                                        Else
                                            texte = texte & " User: Nobody "
                                        End If
                                End Select
                            Next
                        Next
                        'retrieve all the 'scan' nodes

                        nodeList = doc.GetElementsByTagName("scan")
                        If nodeList.Count < 2 Then
                            nbpftcf -= 1
                        Else
                            ' True when the background file has more scans than the pole figure in
                            ' the same slot has rings. The file then holds separate scans for the
                            ' lower and the upper side.
                            Dim ifcount_dif_InAtobeg As Boolean
                            If nbe_cour(nbpftcf) < nodeList.Count Then ifcount_dif_InAtobeg = True Else ifcount_dif_InAtobeg = False

                            nbe_courBG(nbpftcf) = nodeList.Count


                            For i = 0 To nodeList.Count - 1
                                'retrieve and combine the reflection, dataPoints: positions and CommonCountingTime
                                For Each child In nodeList(i).ChildNodes
                                    Select Case child.Name
                                        Case "reflection"

                                            For Each grandchild In child

                                                Select Case grandchild.Name
                                                    Case "hkl"
                                                        hkltcf(nbpftcf, 0) = grandchild.ChildNodes(0).InnerText.Trim
                                                        hkltcf(nbpftcf, 1) = grandchild.ChildNodes(1).InnerText.Trim
                                                        hkltcf(nbpftcf, 2) = "0"
                                                        hkltcf(nbpftcf, 3) = grandchild.ChildNodes(2).InnerText.Trim
                                                End Select
                                            Next


                                        Case "dataPoints"

                                            For Each grandchild In child
                                                Select Case grandchild.Name
                                                    Case "positions"
                                                        attrColl = grandchild.Attributes
                                                        For Each attr In attrColl
                                                            Select Case attr.Value
                                                                Case "2Theta"
                                                                    If ifcount_dif_InAtobeg = True Then
                                                                        ' With split scans, the first half of the scans sets
                                                                        ' the upper background two-theta and the second half
                                                                        ' the lower one; otherwise one value sets both.
                                                                        If (i) < nodeList.Count / 2 Then
                                                                            tet2bdf_sup(nbpftcf) = grandchild.InnerText
                                                                        Else
                                                                            tet2bdf_inf(nbpftcf) = grandchild.InnerText

                                                                        End If
                                                                    Else
                                                                        tet2bdf_inf(nbpftcf) = grandchild.InnerText
                                                                        tet2bdf_sup(nbpftcf) = grandchild.InnerText
                                                                    End If
                                                                Case "Omega"
                                                                Case "Phi"
                                                                    For Each greatgrandchild In grandchild
                                                                        Select Case greatgrandchild.Name
                                                                            Case "startPosition"
                                                                                deb = greatgrandchild.InnerText
                                                                            Case "endPosition"
                                                                                fin = greatgrandchild.InnerText
                                                                        End Select

                                                                    Next
                                                                Case "Psi", "Chi"
                                                                    tsum_phi(i + 1) = grandchild.InnerText
                                                            End Select
                                                        Next
                                                    Case "commonCountingTime"
                                                        ' Background counting time per slot, used below to
                                                        ' rescale to the figure's time.
                                                        tempsBG(nbpftcf) = grandchild.InnerText
                                                    Case "intensities", "counts"
                                                        texte = grandchild.InnerText
                                                        InnerTextSplitted = texte.Split(" ") 'split text into substrings
                                                        asize = InnerTextSplitted.Length ' calculate the array size
                                                        ReDim tsum_data(asize)
                                                        For ii = 1 To asize
                                                            tsum_data(ii) = InnerTextSplitted(ii - 1) ' convert to numbers
                                                        Next ii


                                                        ' Same binning thresholds as for pole figures, but
                                                        ' the values are stored as intens(cell, scan) and
                                                        ' Nbe_cases is left unchanged; the figure's own cell
                                                        ' count is used later.
                                                        Select Case asize
                                                            Case Is <= nbe_cases_max
                                                                For tt = 1 To asize
                                                                    intens(tt, i + 1) = tsum_data(tt)
                                                                Next
                                                            Case 181 To 360
                                                                j = 0
                                                                For tt = 1 To asize Step 2
                                                                    j += 1
                                                                    intens(j, i + 1) = (tsum_data(tt) + tsum_data(tt + 1)) / 2
                                                                Next
                                                            Case 361 To 720
                                                                j = 0
                                                                For tt = 1 To asize Step 4
                                                                    j += 1
                                                                    intens(j, i + 1) = (tsum_data(tt) + tsum_data(tt + 1) + tsum_data(tt + 2) + tsum_data(tt + 3)) / 4
                                                                Next
                                                            Case Else

                                                                MsgBox("The step size in Phi is too small. Please contact the TORVATRO team.")
                                                        End Select
                                                End Select
                                            Next
                                    End Select
                                Next
                            Next

                            Dim kk As Integer
                            For kk = 1 To 10
                                If tsum_phi(kk) - tsum_phi(1) > 1 Then
                                    nb_azimuths = kk - 1
                                    Exit For
                                End If
                            Next

                            ' Background rings are built like pole-figure rings, grouping
                            ' nb_azimuths scans. The loop over tt runs up to asize, the value
                            ' count of the last scan read.
                            khi2(nbpftcf, 1, 0) = tsum_phi(1)
                            khi2(nbpftcf, 2, 0) = tsum_phi(1 + nb_azimuths)
                            'adding all intensities for the corresponding azimuths
                            For tt = 1 To asize

                                StepSize = 0
                                For j = 1 To nbe_courBG(nbpftcf) - nb_azimuths Step nb_azimuths
                                    StepSize += 1
                                    somme = 0
                                    For i = 1 To nb_azimuths
                                        somme = somme + (intens(tt, j + i - 1))

                                    Next


                                    ' With split scans, the lower side comes from scan j +
                                    ' nbe_cour of the matching figure and the upper side from scan
                                    ' j. For example, a 16-ring figure with 32 scans and one
                                    ' azimuth takes ring 1 from scans 17 and 1. Otherwise both
                                    ' sides take the group mean.
                                    If ifcount_dif_InAtobeg = True Then

                                        bdf_inf2read(nbpftcf, StepSize, tt) = intens(tt, j + nbe_cour(nbpftcf))
                                        bdf_sup2read(nbpftcf, StepSize, tt) = intens(tt, j)
                                    Else
                                        bdf_inf2read(nbpftcf, StepSize, tt) = somme / nb_azimuths
                                        bdf_sup2read(nbpftcf, StepSize, tt) = somme / nb_azimuths
                                    End If
                                Next
                            Next

                            nbe_courBG(nbpftcf) = nbe_courBG(nbpftcf) / nb_azimuths

                            ' A reflection repeated among background slots releases the slot
                            ' without asking the user.
                            Dim skip_figure As Boolean = False
                            If nbpftcf > 1 Then
                                For i = 1 To nbpftcf - 1
                                    If hkltcf(nbpftcf, 0) = hkltcf(i, 0) And hkltcf(nbpftcf, 1) = hkltcf(i, 1) And hkltcf(nbpftcf, 3) = hkltcf(i, 3) Then
                                        MsgBox("This pole figure is already loaded", MsgBoxStyle.Information, "TORVATRO")
                                        nbpftcf -= 1
                                        skip_figure = True
                                        Exit For

                                    End If
                                Next
                            End If
                            If Not skip_figure Then
                                Dim DoesthehklexistsOK As Boolean = False
                                For j = 1 To NBpolefigure
                                    If hkltcf(nbpftcf, 0) = hkl(j, 0) And hkltcf(nbpftcf, 1) = hkl(j, 1) And hkltcf(nbpftcf, 3) = hkl(j, 3) Then
                                        DoesthehklexistsOK = True
                                    End If
                                Next
                                If DoesthehklexistsOK = False Then
                                    MsgBox("The (hkl) red in the correction file does not exists in the pole figure list.", MsgBoxStyle.Information, "TORVATRO")
                                Else

                                    ' Cell 1 of each ring is copied to every cell, up to the cell
                                    ' count of the figure in the same slot, so the background is
                                    ' constant along phi.
                                    For j = 1 To Nbe_cases(nbpftcf)
                                        For ii = 1 To nbe_courBG(nbpftcf)
                                            bdf_inf2read(nbpftcf, ii, j) = bdf_inf2read(nbpftcf, ii, 1)
                                            bdf_sup2read(nbpftcf, ii, j) = bdf_sup2read(nbpftcf, ii, 1)
                                        Next
                                    Next
                                    'In case the backgrounds are recorded with a count time different from the actual diffraction data.
                                    For j = 1 To Nbe_cases(nbpftcf)
                                        For ii = 1 To nbe_courBG(nbpftcf)
                                            ' Rescales to the figure's counting time; a 20 s
                                            ' background against 5 s per step is multiplied by
                                            ' 0.25. The time comes from the local tempsBG.
                                            ' timeperstepBG, which Add_Correct_to_TORVATRO copies to
                                            ' Temps_BDF, is set only by read_csv.
                                            bdf_inf2read(nbpftcf, ii, j) = bdf_inf2read(nbpftcf, ii, j) / tempsBG(nbpftcf) * timeperstep(nbpftcf)
                                            bdf_sup2read(nbpftcf, ii, j) = bdf_sup2read(nbpftcf, ii, j) / tempsBG(nbpftcf) * timeperstep(nbpftcf)
                                        Next
                                    Next
                                End If
                            End If

                        End If
                        ' The stream is closed for every background file, whether or not it was
                        ' accepted.
                        Filestream.Close()
                        Filestream.Dispose()

                    Next file_number

                ' Defocusing files: the slot counter is reset, and each scan's counts are averaged
                ' into one coefficient for that scan's ring.
                Case 3
                    nbpftcfDF = 0
                    For file_number = 1 To Nom_Fichier.Count
                        nbpftcfDF += 1

                        '
                        'Open the XRDML file and load the contents
                        Dim filename As String = Nom_Fichier(file_number - 1)
                        Dim Filestream As New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                        current_stream = Filestream
                        doc.Load(Filestream)

                        nodeList = doc.GetElementsByTagName("sample")
                        If (nodeList.Count > 1) Then
                            MsgBox("This version is limited to one 'sample' tag")
                        End If
                        For i = 0 To nodeList.Count - 1
                            attrColl = nodeList(i).Attributes
                            For Each attr In attrColl
                                Select Case attr.Name
                                    Case "type"
                                        texte = " type : " & attr.Value
                                End Select
                            Next
                            For Each child In nodeList(i).ChildNodes
                                Select Case child.Name
                                    Case "id"
                                        If child.InnerText <> "" Then
                                            texte = texte & " id : " & child.InnerText.Trim
                                        Else
                                            texte = texte & " id : 1111 "
                                        End If
                                    Case "name"
                                        If child.InnerText <> "" Then
                                            texte = texte & " sample : " & child.InnerText.Trim
                                        Else
                                            texte = texte & " Sample "
                                        End If
                                    Case "preparedBy"
                                        If child.InnerText <> "" Then
                                            texte = texte & " prepared by : " & child.InnerText.Trim
                                        Else
                                            texte = texte & " User: Nobody "
                                        End If
                                End Select
                            Next
                        Next
                        'retrieve all the 'scan' nodes
                        nodeList = doc.GetElementsByTagName("scan")
                        If nodeList.Count < 2 Then
                            nbpftcfDF -= 1
                        Else

                            nbe_courDF(nbpftcfDF) = nodeList.Count

                            For i = 0 To nodeList.Count - 1
                                'retrieve and combine the reflection, dataPoints: positions and CommonCountingTime
                                For Each child In nodeList(i).ChildNodes
                                    Select Case child.Name
                                        Case "reflection"

                                            For Each grandchild In child

                                                Select Case grandchild.Name
                                                    Case "hkl"
                                                        hkltcfDF(nbpftcfDF, 0) = grandchild.ChildNodes.Item(0).InnerText.Trim
                                                        hkltcfDF(nbpftcfDF, 1) = grandchild.ChildNodes.Item(1).InnerText.Trim
                                                        hkltcfDF(nbpftcfDF, 2) = "0"
                                                        hkltcfDF(nbpftcfDF, 3) = grandchild.ChildNodes.Item(2).InnerText.Trim
                                                End Select
                                            Next


                                        Case "dataPoints"

                                            For Each grandchild In child
                                                Select Case grandchild.Name
                                                    Case "positions"
                                                        attrColl = grandchild.Attributes
                                                        For Each attr In attrColl
                                                            Select Case attr.Value
                                                                Case "2Theta"
                                                                Case "Omega"
                                                                Case "Phi"
                                                                    For Each greatgrandchild In grandchild
                                                                        Select Case greatgrandchild.Name
                                                                            Case "startPosition"
                                                                            Case "endPosition"
                                                                        End Select
                                                                    Next
                                                                Case "Psi"
                                                                Case "Chi"
                                                            End Select
                                                        Next
                                                    Case "commonCountingTime"
                                                        ' The counting time is stored for the slot; the
                                                        ' coefficient below is a plain mean of counts and is
                                                        ' not scaled by it.
                                                        tempsCompt(nbpftcfDF) = grandchild.InnerText
                                                    Case "intensities", "counts"
                                                        texte = grandchild.InnerText
                                                        InnerTextSplitted = texte.Split(" ") 'split text into substrings
                                                        asize = InnerTextSplitted.Length ' calculate the array size
                                                        ReDim tsum_data(asize)
                                                        For j = 1 To asize
                                                            tsum_data(j) = InnerTextSplitted(j - 1) ' convert to numbers
                                                        Next j

                                                        ' Mean count of scan i: values 10, 20 and 30 give
                                                        ' 20. No binning is applied here.
                                                        defucktcf(nbpftcfDF, i + 1) = 0
                                                        For j = 1 To asize
                                                            defucktcf(nbpftcfDF, i + 1) += tsum_data(j)
                                                        Next

                                                        defucktcf(nbpftcfDF, i + 1) = defucktcf(nbpftcfDF, i + 1) / (asize)

                                                End Select
                                            Next
                                    End Select
                                Next
                            Next

                            Dim skip_figure As Boolean = False
                            If nbpftcfDF > 1 Then
                                For i = 1 To nbpftcfDF - 1
                                    If hkltcfDF(nbpftcfDF, 0) = hkltcfDF(i, 0) And hkltcfDF(nbpftcfDF, 1) = hkltcfDF(i, 1) And hkltcfDF(nbpftcfDF, 3) = hkltcfDF(i, 3) Then
                                        MsgBox("This pole figure is already loaded", MsgBoxStyle.Information, "TORVATRO")
                                        nbpftcfDF -= 1
                                        skip_figure = True
                                        Exit For
                                    End If
                                Next
                            End If

                            If Not skip_figure Then
                                Dim DoesthehklexistsOK As Boolean = False
                                ' Matches against the pole figures currently held. A missing
                                ' reflection is only reported, and the slot keeps the coefficients
                                ' just read.
                                For j = 1 To NBpolefigure
                                    If hkltcfDF(nbpftcfDF, 0) = hkl(j, 0) And hkltcfDF(nbpftcfDF, 1) = hkl(j, 1) And hkltcfDF(nbpftcfDF, 3) = hkl(j, 3) Then
                                        DoesthehklexistsOK = True
                                    End If
                                Next
                                If DoesthehklexistsOK = False Then
                                    MsgBox("The (hkl) red in the defocussing file does not exists in the pole figure list.", MsgBoxStyle.Information, "TORVATRO")
                                Else
                                    Filestream.Close()
                                    Filestream.Dispose()
                                End If
                            End If

                        End If
                        Filestream.Close()
                        Filestream.Dispose()

                    Next file_number


            End Select
        Catch ex As Exception
            ' Closes the stream in use when the failure happened and reports once; files after it
            ' in Nom_Fichier are not read.
            If current_stream IsNot Nothing Then current_stream.Close()
            MsgBox("An unexpected error occured during reading the *.xrdml file.")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a new XIPF with a default cubic phase and one experimental Pole_Figure per slot
    ''' 1..NBpolefigure, added in slot order. The correction methods rely on that order to pair
    ''' figures with slots.
    ''' </summary>
    Public Function Convert_to_TORVATRO() As XIPF
        Dim Le_XIPF As New XIPF
        Le_XIPF.Lo_Sample.la_Phase.Set_Phase_to_default_Cubic()
        Le_XIPF.NBpolefigure = Me.NBpolefigure

        For i = 1 To Me.NBpolefigure

            Dim Pole_figure As New Pole_Figure
            With Pole_figure
                .PF_Type = "EXP"
                .Experimental = True
                .Regular_Grid = True
                .Nbe_Cour = Me.nbe_cour(i)
                .Nbe_Cases = Me.Nbe_cases(i)
                .Temps_Pas = Me.timeperstep(i)
                .hkl(0) = Me.hkl(i, 0)
                .hkl(1) = Me.hkl(i, 1)
                .hkl(3) = Me.hkl(i, 3)
                .tet = Me.tet(i)
                .tet2 = Me.tet2(i)
                .PasKhi = Me.pasKhi(i)
                .PasPhi = Me.pasphi(i)
                .tet2bdf_inf = Me.tet2bdf_inf(i)
                .tet2bdf_sup = Me.tet2bdf_sup(i)
                ' Max_Khi is the angle of the last ring, taken from cell 1.
                .Max_Khi = Me.khi2(i, Me.nbe_cour(i), 1)
                .Fentes_Hauteur = Me.XRY_Fentes_Hauteur(i)
                .ICode_Scan = Me.I_Williams
                .Norme = 1


                ' Regular arrays are sized 0..Nbe_Cour by 0..Nbe_Cases and filled from index 1.
                ' Add_Correct_to_TORVATRO and Add_Defuck_to_TORVATRO write into these same arrays,
                ' so they must run after this conversion.
                ReDim .khi_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .Phi_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .intensite_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .bdf_inf_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .bdf_sup_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .Coef_Cor_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .Coef_Defocalisation(.Nbe_Cour)

                For ii = 1 To Me.nbe_cour(i)
                    For j = 1 To Me.Nbe_cases(i)
                        .khi_reg(ii, j) = Me.khi2(i, ii, j)
                        .Phi_reg(ii, j) = Me.Phix2(i, ii, j)
                        .intensite_reg(ii, j) = Me.intensite(i, ii, j)
                        .bdf_inf_reg(ii, j) = Me.bdf_inf2(i, ii, j)
                        .bdf_sup_reg(ii, j) = Me.bdf_sup2(i, ii, j)
                        ' The correction coefficient starts at 1 for every point;
                        ' Add_Defuck_to_TORVATRO may replace it ring by ring.
                        .Coef_Cor_reg(ii, j) = 1
                    Next
                Next
                .Intens_Max = Maxifromarray(.intensite_reg)
                .Intens_Min = Minifromarray(.intensite_reg)
            End With
            Le_XIPF.Les_figure_pole.Add(Pole_figure)

        Next
        Return Le_XIPF
    End Function

    ''' <summary>
    ''' Copies background slot j to the j-th figure of Le_XIPF. The loop bounds come from
    ''' pole-figure slot j (its rings and cells), not from the background's ring count. Figures
    ''' beyond the slots read receive the default zero values of the unfilled slots.
    ''' </summary>
    Public Sub Add_Correct_to_TORVATRO(ByRef Le_XIPF As XIPF)
        Dim j = 0

        ' A Nothing argument shows a message and returns without changing anything.
        If Le_XIPF Is Nothing Then MsgBox("No way to add corrections to an empty pole figure file, please load pole figures first.") : Exit Sub


        For Each pole_figure As Pole_Figure In Le_XIPF.Les_figure_pole
            j += 1
            pole_figure.Temps_BDF = Me.timeperstepBG(j)
            pole_figure.tet2bdf_inf = Me.tet2bdf_inf(j)
            pole_figure.tet2bdf_sup = Me.tet2bdf_sup(j)


            For m = 1 To Me.nbe_cour(j)
                For l = 1 To Me.Nbe_cases(j)
                    pole_figure.bdf_inf_reg(m, l) = Me.bdf_inf2read(j, m, l)
                    pole_figure.bdf_sup_reg(m, l) = Me.bdf_sup2read(j, m, l)

                Next
            Next



        Next


    End Sub
    ''' <summary>
    ''' Copies each ring's defocusing coefficient to Coef_Defocalisation and to every point of that
    ''' ring in Coef_Cor_reg. Figures are paired with slots by position, as in Add_Correct_to_TORVATRO.
    ''' </summary>
    Public Sub Add_Defuck_to_TORVATRO(ByRef Le_XIPF As XIPF)
        ' j counts the figures in list order and selects the defocusing slot with the same number.
        Dim j = 0

        If Le_XIPF Is Nothing Then MsgBox("No way to add corrections to an empty pole figure file, please load pole figures first.") : Exit Sub


        For Each pole_figure As Pole_Figure In Le_XIPF.Les_figure_pole
            j += 1
            ' Defocalisation is set to 2 on every figure in the list, including any figure with no
            ' defocusing slot read.
            pole_figure.Defocalisation = 2
            For ii = 1 To Me.nbe_cour(j)
                ' Coef_Defocalisation and Coef_Cor_reg were sized by Convert_to_TORVATRO, and the
                ' loop bounds come from pole-figure slot j.
                pole_figure.Coef_Defocalisation(ii) = Me.defucktcf(j, ii)
                For tt = 1 To Me.Nbe_cases(j)
                    pole_figure.Coef_Cor_reg(ii, tt) = Me.defucktcf(j, ii)
                Next


            Next


        Next


    End Sub
    ''' <summary>
    ''' Refills slots 1..n from the zero-based figure list of Le_XIPF: ring and cell counts, all
    ''' four hkl columns and the step time. Angles, steps and intensities are not copied back. These
    ''' values let correction files find their reflection and be rescaled to timeperstep.
    ''' </summary>
    Public Sub Read_From_XIPF(ByRef Le_XIPF As XIPF)

        Dim i As Integer

        Me.NBpolefigure = Le_XIPF.NBpolefigure
        For i = 0 To Le_XIPF.NBpolefigure - 1
            nbe_cour(i + 1) = Le_XIPF.Les_figure_pole.Item(i).Nbe_Cour
            Nbe_cases(i + 1) = Le_XIPF.Les_figure_pole.Item(i).Nbe_Cases
            hkl(i + 1, 0) = Le_XIPF.Les_figure_pole.Item(i).hkl(0)
            hkl(i + 1, 1) = Le_XIPF.Les_figure_pole.Item(i).hkl(1)
            hkl(i + 1, 2) = Le_XIPF.Les_figure_pole.Item(i).hkl(2)
            hkl(i + 1, 3) = Le_XIPF.Les_figure_pole.Item(i).hkl(3)
            timeperstep(i + 1) = Le_XIPF.Les_figure_pole.Item(i).Temps_Pas
        Next

    End Sub
End Class
