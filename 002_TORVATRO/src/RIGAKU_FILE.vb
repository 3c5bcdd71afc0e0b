' Parses pole figure measurements from several text layouts, and profile scans, into the
' class-level arrays, then builds XIPF or PROF objects from them. readPF_rigaku_TXT looks at the
' opening lines of the first file and hands the whole file list to readPF_rigaku_RAS_New,
' readPF_rigaku_TXT_Ligne, readPF_rigaku_TXT_Colonne or readPF_rigaku_TXT_sans_entete;
' read_rigaku_XPA, Read_text and readPF_rigaku_ASC are separate entry points. read_rigaku_RAS
' loads whole files into Texte_Entier, records block bounds and sets Code_Scan, and
' readPF_rigaku_RAS or readProfil_rigaku_RAS then walk those blocks. Every header lookup reads the
' shared Header array, so a reader must copy the current header lines into it before calling
' extract_from_RAS_header or Look_For_in_RAS_header. Correction files from
' readPF_rigaku_ASC_Defuck are accepted only once pole figures are loaded, and
' Add_Defuck_to_TORVATRO attaches them by file order.
#Region "Imports"

Imports System.IO
Imports System.Drawing.Imaging
Imports System.Math
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices

#End Region

''' <summary>
''' Reader for one diffractometer's pole figure and profile files. State lives in fixed arrays for
''' figures 1 to 12, rings 1 to 91 and cells 1 to 361, with index 0 unused. A reader fills them,
''' then Convert_to_TORVATRO, Convert_to_TORVATRO_Prof or Add_Defuck_to_TORVATRO copies them out, so every call
''' for one import must go through the same instance.
''' </summary>
Public Class RIGAKU_FILE

#Region " Inputs "

    ''' <summary>
    ''' Upper bounds for figure, ring and cell indexes; every per-figure array below is declared
    ''' with them, so valid indexes run from 0 to the constant. readPF_rigaku_ASC compares a file's
    ''' cell and ring counts with nbe_cases_max and nbe_cour_max before storing anything. Its
    ''' header-key compares also pass nbe_fig_max as a substring length, which matches the
    ''' 12-character keys only while this constant stays 12.
    ''' </summary>
    Private Const nbe_fig_max As Integer = 12
    Private Const nbe_cour_max As Integer = 91
    Private Const nbe_cases_max As Integer = 361

#End Region

#Region " Outputs "


    Public Axis_Name_Internal As String
    Public Axis_Offset As Single
    Public Axis_Position As Single
    Public Axis_Index As Integer
    Public Data_Type As String

    Public ThetaTwoTheta_PF, ThetaTwoTheta_ini, ThetaTwoTheta_end As Single

#End Region

#Region " Internal Variables "

    ''' <summary>
    ''' Whole text of the loaded files, one line per element. read_rigaku_RAS concatenates every
    ''' file into it, while readPF_rigaku_RAS_New reloads it for each file. count_all_from_RAS,
    ''' count_from_RAS and the block readers address it by absolute line index, so the positions
    ''' kept in Num_ligne_bloc_start/end and the Start/End_Range arrays only mean something for the
    ''' text loaded last.
    ''' </summary>
    Dim Texte_Entier() As String

    Private num_cour As Integer

    ''' <summary>
    ''' Per figure, Nbe_cases is the number of cells along each ring and nbe_cour the number of
    ''' rings. Every reader sets both before filling khi2, Phix2, intensite, bdf_inf2 and bdf_sup2,
    ''' and Convert_to_TORVATRO sizes its output arrays from them.
    ''' </summary>
    Private Nbe_cases(nbe_fig_max) As Integer
    Dim nbe_cour(nbe_fig_max) As Integer

    ''' <summary>
    ''' Khi step between rings and phi step between cells, per figure; several readers regenerate
    ''' the khi and phi of each cell from these rather than reading them.
    ''' </summary>
    Private tempsCompt(nbe_fig_max) As Single
    Dim pasphi(nbe_fig_max) As Single
    Private pasKhi(nbe_fig_max) As Single
    Private Icode_Scan As Integer
    ''' <summary>
    ''' Per figure, ring and cell grids that Convert_to_TORVATRO copies one-for-one into the XIPF
    ''' regular-grid arrays. A reader fills only rings 1..nbe_cour by cells 1..Nbe_cases of the
    ''' current figure; cells outside that rectangle keep whatever an earlier read left there.
    ''' </summary>
    Dim khi2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim Phix2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim bdf_inf2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim bdf_sup2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim syma As Single
    Dim symb As Single
    Dim symc As Single
    Dim symal As Single
    Dim symbe As Single
    Dim symga As Single

    Dim khi(nbe_fig_max, nbe_cour_max) As Single
    Dim bdf_inf(nbe_fig_max, nbe_cour_max) As Single
    Dim bdf_sup(nbe_fig_max, nbe_cour_max) As Single
    ''' <summary>
    ''' Background 2theta per figure: the RAS readers take both from the header, while
    ''' read_rigaku_XPA and Read_text set them to 0 for every figure held when they finish.
    ''' </summary>
    Dim tet2bdf_inf(nbe_fig_max) As Single, tet2bdf_sup(nbe_fig_max) As Single
    Dim intensite(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Dim Title(20) As String, ttt As String
    Dim caract(99) As Char, test_caract(3) As Char
    Dim I As Integer, num_case As Integer, num_fig As Integer
    Dim idumI(nbe_cour_max) As Single, idumS(nbe_cour_max) As Single
    ''' <summary>
    ''' Indices kept as strings per figure in columns 0, 1 and 3. Column 2 is set to "0" by
    ''' read_rigaku_XPA, Read_text and the failure rollbacks, and Convert_to_TORVATRO copies columns
    ''' 0, 1 and 3 only.
    ''' </summary>
    Dim hkl(nbe_fig_max, 3) As String
    Dim commentaire(5) As String
    ''' <summary>
    ''' Number of figures currently held. readPF_rigaku_TXT_Ligne, _Colonne, _sans_entete and
    ''' readPF_rigaku_RAS reset it to 0 and readPF_rigaku_RAS_New sets it to the file count, while
    ''' read_rigaku_XPA, Read_text and readPF_rigaku_ASC add to it, so repeated calls to those three
    ''' on one instance append figures after the ones already held.
    ''' </summary>
    Private NBpolefigure As Integer
    ''' <summary>
    ''' 2theta per figure; readPF_rigaku_ASC_Defuck pairs a correction file with a loaded figure
    ''' when their values differ by less than 0.1.
    ''' </summary>
    Private tet2(nbe_fig_max) As Single
    Private tet(nbe_fig_max) As Single   'demi-angle donc la mesure est effectuee
    ''' <summary>
    ''' Collimator and slit sizes per figure; among these four, Convert_to_TORVATRO passes on
    ''' Fentes_Hauteur.
    ''' </summary>
    Private XRY_Collimateur_Largeur(nbe_fig_max) As Single
    Private XRY_Collimateur_Hauteur(nbe_fig_max) As Single
    Private XRY_Fentes_Largeur(nbe_fig_max) As Single
    Private XRY_Fentes_Hauteur(nbe_fig_max) As Single
    Private timeperstep(nbe_fig_max) As Single
    ''' <summary>
    ''' hkltcfDF receives the indices of the figure matched by 2theta in readPF_rigaku_ASC_Defuck;
    ''' storing the string indices into this Integer array converts them implicitly, so a
    ''' non-numeric index raises an exception inside that reader's Try.
    ''' </summary>
    Private hkltcf(nbe_fig_max, 4) As Integer
    Private hkltcfDF(nbe_fig_max, 4) As Integer
    Private nbpftcfDF As Integer
    Private defuck(nbe_fig_max, nbe_cour_max) As Single
    ''' <summary>
    ''' Mean intensity per correction file and ring, written by readPF_rigaku_ASC_Defuck with the
    ''' file's first ring block stored at the highest ring index; Add_Defuck_to_TORVATRO reads it
    ''' back by figure position.
    ''' </summary>
    Private defucktcf(nbe_fig_max, nbe_cour_max) As Single
    ''' <summary>
    ''' Ring count and khi step per correction file, indexed by the order in which
    ''' readPF_rigaku_ASC_Defuck read the files.
    ''' </summary>
    Private nbe_courBG(nbe_fig_max) As Integer, nbe_courDF(nbe_fig_max) As Integer
    Private pasKhiBG(nbe_fig_max) As Single, pasKhiDF(nbe_fig_max) As Single


    ''' <summary>
    ''' Nb_ligne is indexed from 0 by read_rigaku_RAS and from 1 by readPF_rigaku_RAS_New; both
    ''' first store the line count plus one, because their counting loops also count the final
    ''' ReadLine that returns Nothing. Num_ligne_bloc_start/end hold the zero-based positions in
    ''' Texte_Entier of each *RAS_DATA_START and *RAS_DATA_END line.
    ''' </summary>
    Private Nb_ligne(nbe_fig_max) As Long
    Private Nb_Ligne_Max As Long
    Private Num_ligne_bloc_start(nbe_fig_max) As Long
    Private Num_ligne_bloc_end(nbe_fig_max) As Long

    ''' <summary>
    ''' Line bounds within Texte_Entier for each header and intensity range. The pole-figure and
    ''' profile readers index them by range number from 1, readPF_rigaku_RAS_New by file number for
    ''' headers and block number for data, and each new block overwrites earlier entries.
    ''' </summary>
    Private Start_Range_header(1000) As Integer
    Private End_Range_header(1000) As Integer
    Private Start_Range_data(1000) As Integer
    Private End_Range_data(1000) As Integer

    ''' <summary>
    ''' Lines of the header currently being queried; extract_from_RAS_header and
    ''' Look_For_in_RAS_header read only this array, so each reader copies a header slice into it
    ''' right before its lookups.
    ''' </summary>
    Private Header() As String
    ''' <summary>
    ''' Nb_Ranges counts header/intensity ranges, each one ring of a pole figure or one profile
    ''' scan; Nb_Data_Blocs counts data blocks, each one pole figure in readPF_rigaku_RAS.
    ''' </summary>
    Public Nb_Ranges As Integer, Nb_Data_Blocs As Integer

    ''' <summary>
    ''' Khi and phi of each profile scan, 1-based by range; Convert_to_TORVATRO_Prof shifts them to
    ''' 0-based arrays.
    ''' </summary>
    Private PRF_Khi() As Single
    Private PRF_Phi() As Single

    Private PRF_Rayon_gonio As Single

    ''' <summary>
    ''' Wavelengths read from the profile header; PRF_Long_Onde_Moy is derived from alpha1 and
    ''' alpha2 rather than read.
    ''' </summary>
    Private PRF_Long_Onde_Moy As Single, PRF_Long_Onde_Alpha1 As Single, PRF_Long_Onde_Alpha2 As Single, PRF_Long_Onde_Beta As Single
    Private PRF_mA As Single
    Private PRF_kV As Single
    Private PRF_Pas2theta As Single
    Private PRF_2theta_Ini As Single
    Private PRF_2theta_Fin As Single
    Private PRF_Nb_Donnees_lu As Integer
    ''' <summary>
    ''' Seconds per 2theta step, computed from the scan speed and its unit by readProfil_rigaku_RAS.
    ''' </summary>
    Private PRF_Temps_PPas As Single
    ''' <summary>
    ''' Profile intensities: the row is the zero-based range, the column the 1-based data index;
    ''' rows are sized from the count of *RAS_HEADER_START lines in the text.
    ''' </summary>
    Private PRF_intensTOUT(,) As Single   '[ligne,colonne]
    Private PRF_Target_Name As String


#End Region

#Region " General Functions and routines "

    Public Sub Read_General(ByVal Nom_Fichier As String)

    End Sub

#End Region

#Region " Read TORVATRO Type files "

    ''' <summary>
    ''' Reads consecutive fixed-column figure records until the stream ends, appending to the
    ''' figures already held. Each record is a title line, a line whose presence counts a new
    ''' figure, three skipped lines, a line of six lattice values, a fixed-column line with indices
    ''' and angles, the intensity lines, padding lines up to khi 90, and one trailing line. All the
    ''' stream handling goes through one StreamReader, closed on every exit path of the Try.
    ''' </summary>
    Public Sub read_rigaku_XPA(ByRef Nom_Fichier As String)

        Dim Ligne, commentaire As String
        Dim axe1, axe2 As Single, axe4 As Single, axe5 As Single
        Dim pas2, pas3, pas4, pas5 As Single
        Dim Valeurs_champs(1000) As String, res() As String
        Dim Num_Classe_Identification As Integer
        Dim Num_Method_Identification As Integer
        Dim I, J, K, X2, Y2 As Integer
        Dim Reste_a_aligner As Integer

        'On affecte aux variables globales les valeurs lues dans le fichier
        Dim FICLU As New System.IO.StreamReader(Nom_Fichier)

        ' Any conversion or index failure lands in the Catch, which closes the reader and shows a
        ' message; figures counted before the failure stay in NBpolefigure, the one being read
        ' included.
        Try
            Do
                ' Title line; reaching the end of the stream here means there are no more figures,
                ' which is the normal way out.
                Ligne = FICLU.ReadLine()
                If Ligne Is Nothing Then Exit Do

                Ligne = FICLU.ReadLine()
                If Ligne Is Nothing Then Exit Do
                NBpolefigure += 1
                ' A thirteenth record is uncounted and reading ends without a message, keeping the
                ' first twelve figures and skipping the background reset after the loop.
                If NBpolefigure > 12 Then
                    NBpolefigure -= 1
                    FICLU.Close()
                    Return
                End If
                ' CORRESPOND A LA LIGNE :1         1       22     -1.00     34.00      0.00       .00     10.00    100.00     75.00

                Ligne = FICLU.ReadLine()
                ' CORRESPOND A LA LIGNE : MEU 3            P       1      4     90.00   365.00     4.52     1.54     1.54   H   F
                ' A partir de la, on ne se sert plus de la correspondance avec le fichier XPA

                Ligne = FICLU.ReadLine()

                'ON RECUPERE LA SYMETRIE : 1 OU 7...
                'LIGNE : MEU 3            P       1      4     90.00   365.00     4.52     1.54     1.54   H   F


                Ligne = FICLU.ReadLine()
                ' CORRESPOND A LA LIGNE :    4.10000   4.10000   4.10000  90.00000  90.00000  90.00000  P  4/M M M

                Ligne = FICLU.ReadLine()
                ' CORRESPOND A LA LIGNE :     1     0     0     0  0.0000E+00  0.0000E+00  0.0000E+00

                Valeurs_champs = Ligne.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                'On recupere les valeurs de symetrie
                syma = Valeurs_champs(0)
                symb = Valeurs_champs(1)
                symc = Valeurs_champs(2)
                symal = Valeurs_champs(3)
                symbe = Valeurs_champs(4)
                symga = Valeurs_champs(5)

                '------------------------------------------------------------------------------------------
                '--- On lit la ligne de parametres d/acquisition                                        ---
                '------------------------------------------------------------------------------------------
                ' On lit les valeurs numeriques a l'aide de valeur_champs

                'LIGNE : 0   1   2   3   0   0   1.5418760E+00 -1.0000000E+00 -1.0000000E+00        Cr

                Ligne = FICLU.ReadLine()
                ' Fixed 1-based columns, three characters each for h, k and l at 2-4, 5-7 and
                ' 8-10, then five-character fields: ring start angle, ring end angle, ring step, a
                ' value kept only in pas5, the phi range, and the phi step.
                hkl(NBpolefigure, 0) = Mid(Ligne, 2, 3)
                hkl(NBpolefigure, 1) = Mid(Ligne, 5, 3)
                hkl(NBpolefigure, 2) = "0"
                hkl(NBpolefigure, 3) = Mid(Ligne, 8, 3)
                Dim dumR3, dumR4, dumR5 As Single
                Dim DumC3, DumC4 As Single
                DumC3 = Mid(Ligne, 11, 5)
                DumC4 = Mid(Ligne, 16, 5)
                pasKhi(NBpolefigure) = Mid(Ligne, 21, 5)
                pas5 = Mid(Ligne, 26, 5)
                dumR3 = Mid(Ligne, 31, 5)
                pasphi(NBpolefigure) = Mid(Ligne, 36, 5)
                ' Ring count from the angle span, rounded by CInt: start 0, end 75, step 5 gives
                ' 75/5 + 1 = 16 rings. Cell count is the phi range over the phi step, e.g. 360/5 =
                ' 72 cells.
                nbe_cour(NBpolefigure) = CInt((DumC4 - DumC3) / pasKhi(NBpolefigure)) + 1
                Nbe_cases(NBpolefigure) = CInt(dumR3 / pasphi(NBpolefigure))


                Dim debutx1 As Integer = 0
                Dim debutx2 As Integer = 0
                Dim nb_par_ligne As Integer = 18
                Dim NbLigneInitial As Integer
                ' Intensities come 18 per line, so one ring spans cells/18 lines and the whole
                ' figure cells*rings/18 lines: 72 cells and 16 rings give 4 lines per ring and 64
                ' lines in all. Both divisions round with CInt, so a cell count that is not a
                ' multiple of 18 reads a rounded number of lines.
                NbLigneInitial = CInt(Nbe_cases(NBpolefigure) / nb_par_ligne)
                Dim NBLigneTot As Integer
                NBLigneTot = CInt((Nbe_cases(NBpolefigure) * nbe_cour(NBpolefigure)) / nb_par_ligne)

                For I = 1 To NBLigneTot
                    Ligne = FICLU.ReadLine()
                    debutx1 = debutx1 + 1
                    If debutx1 > NbLigneInitial Then
                        debutx2 = debutx2 + 1
                    End If
                    If debutx1 = NbLigneInitial + 1 Then
                        debutx1 = 1
                    End If

                    For J = 1 To nb_par_ligne
                        ' Each value is a 4-character field starting at column 2: value J occupies
                        ' columns 2+4(J-1) to 5+4(J-1), e.g. columns 70-73 for the 18th value.
                        intensite(NBpolefigure, debutx2 + 1, J + (debutx1 - 1) * nb_par_ligne) = Mid(Ligne, 2 + (J - 1) * 4, 4)
                    Next J
                Next I

                '_ si on depasse khi = 90 deg on saute autant de lignes qu'il y a de pas dans 90 deg
                If (DumC4 < 90) Then
                    Dim nbe_cour_90 As Integer
                    nbe_cour_90 = (NBLigneTot + 1)
                    For I = nbe_cour_90 To CInt(Nbe_cases(NBpolefigure) * (90 / pasKhi(NBpolefigure) + 1) / nb_par_ligne)
                        Ligne = FICLU.ReadLine()
                    Next I
                End If

                ' Grid angles are regenerated from the steps, not read: ring 1 is khi 0 whatever
                ' the start angle, cell 1 is phi 0, and both background grids are 0.
                For I = 1 To nbe_cour(NBpolefigure)
                    For J = 1 To Nbe_cases(NBpolefigure)
                        khi2(NBpolefigure, I, J) = (I - 1) * (pasKhi(NBpolefigure))
                        Phix2(NBpolefigure, I, J) = (J - 1) * (pasphi(NBpolefigure))
                        bdf_inf2(NBpolefigure, I, J) = 0
                        bdf_sup2(NBpolefigure, I, J) = 0
                    Next J
                Next I


                ' Consumes one more line after the figure; reaching the end here, or at either of
                ' the two reads at the top of the loop, ends the file normally.
                Ligne = FICLU.ReadLine()
                If Ligne Is Nothing Then Exit Do

            Loop 'jusqu'a fin de fichier

            ' Clears background 2theta for every held figure, including figures appended by
            ' earlier calls on this instance.
            For K = 1 To NBpolefigure
                tet2bdf_inf(K) = 0
                tet2bdf_sup(K) = 0
            Next K
            FICLU.Close()

        Catch ex As Exception
            FICLU.Close()
            MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
        End Try

    End Sub

    ''' <summary>
    ''' Same record layout as read_rigaku_XPA but free-form: spacing is collapsed with vireespace
    ''' before splitting, and no padding lines are skipped after the intensities, so each record
    ''' must hold exactly the rings implied by its own start angle, end angle and step.
    ''' </summary>
    Public Sub Read_text(ByVal Nom_Fichier As String)
        Dim Ligne As String
        Dim axe1, axe2 As Single, axe4 As Single, axe5 As Single
        Dim pas2, pas3, pas4, pas5 As Single
        Dim Valeurs_champs(1000) As String, res() As String
        Dim hkl_tamp As String, nb_bdf_sup As Integer

        'On affecte aux variables globales les valeurs lues dans le fichier
        Dim FICLU As New System.IO.StreamReader(Nom_Fichier)

        Try
            Do
                'Read_pole_Figure_titre
                Ligne = FICLU.ReadLine()
                If Ligne Is Nothing Then Exit Do

                'Read_pole_Figure_conditions
                Ligne = FICLU.ReadLine()
                If Ligne Is Nothing Then Exit Do
                NBpolefigure += 1
                Ligne = FICLU.ReadLine()
                Ligne = FICLU.ReadLine()
                Ligne = FICLU.ReadLine()
                Ligne = FICLU.ReadLine()


                'READ SYMETRY
                Ligne = vireespace(Ligne)
                Ligne = Trim(Ligne)
                ' vireespace leaves single spaces and Trim removes the ends, so splitting on one
                ' space yields the six lattice values with no empty entries.
                Valeurs_champs = Ligne.Split(" ")
                syma = Valeurs_champs(0)
                symb = Valeurs_champs(1)
                symc = Valeurs_champs(2)
                symal = Valeurs_champs(3)
                symbe = Valeurs_champs(4)
                symga = Valeurs_champs(5)
                'Read_info_départ
                Ligne = FICLU.ReadLine()
                Ligne = vireespace(Ligne)
                Ligne = Trim(Ligne)
                Valeurs_champs = Ligne.Split(" ")
                ' Tokens 0-2 are h, k and l, tokens 3-5 the ring start angle, end angle and step,
                ' and token 7 the phi step.
                hkl(NBpolefigure, 0) = Valeurs_champs(0)
                hkl(NBpolefigure, 1) = Valeurs_champs(1)
                hkl(NBpolefigure, 2) = "0"
                hkl(NBpolefigure, 3) = Valeurs_champs(2)
                Dim dumR3, dumR4, dumR5 As Single
                Dim DumC3, DumC4 As Single
                DumC3 = Valeurs_champs(3)
                DumC4 = Valeurs_champs(4)
                pasKhi(NBpolefigure) = Valeurs_champs(5)
                ' Token 6 holds two numbers with no separator: its first three characters go to
                ' dumR4 and the next five to dumR3, the phi range used for the cell count.
                dumR4 = Mid(Valeurs_champs(6), 1, 3)
                dumR3 = Mid(Valeurs_champs(6), 4, 5)
                pasphi(NBpolefigure) = Valeurs_champs(7)
                nbe_cour(NBpolefigure) = CInt((DumC4 - DumC3) / pasKhi(NBpolefigure)) + 1
                Nbe_cases(NBpolefigure) = CInt(dumR3 / pasphi(NBpolefigure))


                Dim debutx1 As Integer = 0
                Dim debutx2 As Integer = 0
                Dim ligne_par_case As Integer
                ' ligne_par_case is the number of 18-value lines per ring (72 cells give 4) and
                ' NBLigneTot the lines for the whole figure; the fill loop below walks them
                ' exactly as in read_rigaku_XPA, four-character fields from column 2.
                ligne_par_case = CInt(Nbe_cases(NBpolefigure) / 18)
                Dim NBLigneTot As Integer
                NBLigneTot = CInt(Nbe_cases(NBpolefigure) * nbe_cour(NBpolefigure) / 18)
                Dim I, J As Integer
                Dim nb_par_ligne As Integer = 18
                For I = 1 To NBLigneTot
                    Ligne = FICLU.ReadLine()
                    debutx1 = debutx1 + 1
                    If debutx1 > ligne_par_case Then
                        debutx2 = debutx2 + 1
                    End If
                    If debutx1 = ligne_par_case + 1 Then
                        debutx1 = 1
                    End If

                    For J = 1 To nb_par_ligne
                        intensite(NBpolefigure, debutx2 + 1, J + (debutx1 - 1) * nb_par_ligne) = Mid(Ligne, 2 + (J - 1) * 4, 4)
                    Next J
                Next I


                For I = 1 To nbe_cour(NBpolefigure)
                    For J = 1 To Nbe_cases(NBpolefigure)
                        khi2(NBpolefigure, I, J) = (I - 1) * (pasKhi(NBpolefigure))
                        Phix2(NBpolefigure, I, J) = (J - 1) * (pasphi(NBpolefigure))
                        bdf_inf2(NBpolefigure, I, J) = 0
                        bdf_sup2(NBpolefigure, I, J) = 0
                    Next J
                Next I


                ' Reads the line after the intensities; the end of the stream here ends the loop
                ' normally.
                Ligne = FICLU.ReadLine()
                If Ligne Is Nothing Then Exit Do

            Loop 'jusqu'a fin de fichier

            For K = 1 To NBpolefigure
                tet2bdf_inf(K) = 0
                tet2bdf_sup(K) = 0
            Next K
            FICLU.Close()

        Catch ex As Exception
            FICLU.Close()
            MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
        End Try

    End Sub


    Public Sub readPF_rigaku_TXT(ByVal Nom_Fichier() As String)


        Const NBentetes As Integer = 20
        Dim FileName As String
        Dim nbre_ligne_entete As Integer
        Dim ToutestigeneStart As Boolean
        Dim j As Integer
        Dim values() As String
        Dim cc As String
        Dim Ligne(1000) As String
        Dim test_RAS, test_PF As Boolean
        Dim TestStep As Boolean
        Dim NumFileHandler As Integer
        Dim Stoperreur As Boolean
        Dim fs As IO.FileStream

        '------------------------------------------------------------------------------
        'PREPARATION LECTURE FICHIER
        '------------------------------------------------------------------------------

        'On affecte aux variables globales les valeurs lues dans le fichier


        NumFileHandler = FreeFile()

        Try
            FileOpen(NumFileHandler, Nom_Fichier(0), OpenMode.Input, OpenAccess.Read)
        Catch ex As Exception
            MsgBox("Could not open the file :" & Nom_Fichier(0))
            Exit Sub
        End Try

        ' LineInput throws at the end of the file, so the first file must have at least 20 lines
        ' for this probe to complete.
        For I = 0 To NBentetes - 1
            Ligne(I) = LineInput(NumFileHandler)
        Next I

        test_RAS = False
        test_PF = False

        For I = 0 To NBentetes - 1
            If InStr(Ligne(I), "*FILE_TYPE ""RAS_RAW""") > 0 Then
                test_RAS = True
            End If
            If InStr(Ligne(I), "*FILE_DATA_TYPE ""RAS_3DE_POLEFIG""") > 0 Then
                test_PF = True
            End If
        Next I


        ' Both markers must be present; either one alone falls through to the text-layout tests.
        If test_RAS = True And test_PF = True Then
            ' IL EST POSSIBLE QUE CA MARCHE QU AVEC LE DERNIER FICHIER INCLUS ICI, MAIS PAS SUR, LE FORMAT EST INCONNU
            FileClose(NumFileHandler)
            readPF_rigaku_RAS_New(Nom_Fichier)
            Exit Sub
        End If

        FileClose(NumFileHandler)

        ' Reopening restarts the file at its first line; the next two reads skip two lines before
        ' the Start search begins.
        Try
            FileOpen(NumFileHandler, Nom_Fichier(0), OpenMode.Input, OpenAccess.Read)
        Catch ex As Exception
            MsgBox("Could not open the file :" & Nom_Fichier(0))
            Exit Sub
        End Try

        nbre_ligne_entete = 0
        Ligne(nbre_ligne_entete) = LineInput(NumFileHandler)
        nbre_ligne_entete += 1
        Ligne(nbre_ligne_entete) = LineInput(NumFileHandler)


        '------------------------------------------------------------------------------
        'TEST FORMAT LIGNE OU NON
        '------------------------------------------------------------------------------

        Dim NBentetes_Start_min As Integer = 20
        Dim RAS_Start_ligne As Boolean = False
        ' Looks at the next 20 lines for one whose first space- or tab-separated token is "Start".
        ' A Start line with more than three tokens carries one start value per ring, which selects
        ' the column layout; with at most three it selects the row layout, e.g. "Start 0" has two
        ' tokens and goes to readPF_rigaku_TXT_Ligne.
        For j = 1 To NBentetes_Start_min
            cc = LineInput(NumFileHandler)
            If cc <> "" Then
                values = cc.Split(New Char() {" "c, Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
                If values(0) = "Start" Then
                    RAS_Start_ligne = True
                    If values.Length > 3 Then
                        ToutestigeneStart = False
                    Else
                        ToutestigeneStart = True
                    End If
                    Exit For
                End If
            End If
        Next j

        FileClose(NumFileHandler)
        If RAS_Start_ligne = True Then
            If ToutestigeneStart = True Then
                readPF_rigaku_TXT_Ligne(Nom_Fichier)
            Else
                readPF_rigaku_TXT_Colonne(Nom_Fichier)
            End If
        Else
            '------------------------------------------------------------------------------
            'FORMAT VALEUR INTENSITE VALEUR INTENSITE SUR UNE LIGNE
            '------------------------------------------------------------------------------
            readPF_rigaku_TXT_sans_entete(Nom_Fichier)
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Row layout: each ring is a block of header lines, from an "X-Ray" line through a "Step"
    ''' line, followed by one phi/intensity line per cell, blocks stacked one after another. The
    ''' Start, Stop and Step values of the first block set the cell count for all rings, and the
    ''' ring count is derived from the file length, so every block must have the same length. Each
    ''' file becomes one figure; a failing file is dropped and the next one is read.
    ''' </summary>
    Public Sub readPF_rigaku_TXT_Ligne(ByVal Nom_Fichier() As String)
        Dim Nombre_de_lignes_entete_max As Integer = 1
        Dim debut_lecture_datas As Integer
        Dim Ligne(Nombre_de_lignes_entete_max) As String
        Dim FileName As String
        Dim nbre_ligne_entete As Integer
        Dim i_last As Integer
        Dim istepphi As Integer
        Dim I, j As Integer
        Dim values() As String
        Dim Start, Finish As Single
        Dim caract As String
        Dim Entete(100) As String
        Dim NumFileHandler As Integer
        Dim j_max As Integer
        Dim fs As IO.FileStream


        '------------------------------------------------------------------------------
        'PREPARATION LECTURE FICHIER
        '------------------------------------------------------------------------------

        NBpolefigure = 0

        For icn = 1 To Nom_Fichier.Count
            Try
                'Catch File Handler
                NumFileHandler = FreeFile()

                'Open File
                Try
                    ' A failure to open only shows the file name; the line count below then fails
                    ' on the unopened handle and the outer Catch removes this figure.
                    FileOpen(NumFileHandler, Nom_Fichier(icn - 1), OpenMode.Input, OpenAccess.Read)
                Catch ex As Exception
                    MsgBox(Nom_Fichier(icn - 1))
                End Try

                'Read number of lines
                NBpolefigure += 1
                nbre_ligne_entete = 0

                ' Counts the lines, then reopens and stores all but the last counted line in
                ' Ligne; Nombre_de_lignes_entete_max becomes the last index of Ligne, whose
                ' element stays Nothing.
                While Not EOF(NumFileHandler)
                    caract = LineInput(NumFileHandler)
                    nbre_ligne_entete += 1
                End While
                'redimension
                Nombre_de_lignes_entete_max = nbre_ligne_entete - 1
                ReDim Ligne(Nombre_de_lignes_entete_max)

                FileClose(NumFileHandler)

                'Re-open
                FileOpen(NumFileHandler, Nom_Fichier(icn - 1), OpenMode.Input, OpenAccess.Read)

                'Read other lines
                For I = 0 To nbre_ligne_entete - 2
                    Ligne(I) = LineInput(NumFileHandler)
                Next I

                'Close file
                FileClose(NumFileHandler)


                'First Read Loop to store values
                I = 0
                ' debut_lecture_datas is the index of the first line containing "X-Ray", or the
                ' last index of Ligne when there is none.
                While InStr(Ligne(I), "X-Ray") <= 0 And I < Nombre_de_lignes_entete_max
                    I += 1
                End While

                debut_lecture_datas = I

                ' Of these fixed settings, Convert_to_TORVATRO passes on tet2 and the indices;
                ' timeperstep, Icode_Scan and the slit width stay in this object.
                tet2(NBpolefigure) = 40.0
                Icode_Scan = 0 'toujours mode Step => gestion Mode Continuous à la main
                timeperstep(NBpolefigure) = 1

                hkl(NBpolefigure, 0) = "0"
                hkl(NBpolefigure, 1) = "0"
                hkl(NBpolefigure, 3) = "0"

                XRY_Fentes_Largeur(NBpolefigure) = 2

                Dim BG_2thetaAdd As Single = 0
                Dim BG_2ThetapAdd As Single = 0

                I = debut_lecture_datas

                'Comments
                While InStr(Ligne(I), "Step") <= 0 And I < Nombre_de_lignes_entete_max
                    ' i_last is the number of header lines per block, counted from the "X-Ray"
                    ' line through the "Step" line: X-Ray at index 3 and Step at index 12 give 10.
                    I += 1
                End While
                i_last = I - debut_lecture_datas + 1

                'First Reading of the commentaries
                For I = 1 To i_last

                    J = I + debut_lecture_datas

                    ' Reads header lines Ligne(debut) to Ligne(debut + i_last - 1); only the first
                    ' block's header is parsed, later blocks are assumed identical.
                    caract = Ligne(J - 1)
                    If caract <> "" Then
                        Entete = caract.Split(New Char() {" "c, Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
                        If Entete(0) = "Start" Then Start = Entete(1)
                        If Entete(0) = "Stop" Then Finish = Entete(1)
                        If Entete(0) = "Step" Then pasphi(NBpolefigure) = Entete(1)

                        ' Any DivH.L.Slit line sets both height and width to 5, whatever value the
                        ' line carries.
                        If Entete(0) = "DivH.L.Slit" Then
                            XRY_Fentes_Hauteur(NBpolefigure) = 5
                            XRY_Fentes_Largeur(NBpolefigure) = XRY_Fentes_Hauteur(NBpolefigure)
                        End If
                    End If
                Next I


                ' Cells = (Stop - Start)/Step + 1, rounded: 0 to 355 step 5 gives 72. Each block
                ' is i_last + cells lines, and the ring count is the lines after debut divided by
                ' that length, rounded, minus one: with 10 header lines, 72 cells and 1312 lines
                ' after the X-Ray line, 1312/82 = 16 and the count is 15.
                Nbe_cases(NBpolefigure) = CInt((Finish - Start) / pasphi(NBpolefigure) + 1)
                nbe_cour(NBpolefigure) = CInt(((Nombre_de_lignes_entete_max - debut_lecture_datas) / (i_last + Nbe_cases(NBpolefigure))) - 1)

                ' The khi step spreads 75 over the ring count: 15 rings give a step of 5.
                pasKhi(NBpolefigure) = 75.0 / (nbe_cour(NBpolefigure) - 0)

                ' The first block in the file goes to the highest ring. For ring r, block
                ' (nbe_cour - r) starts at line debut + (nbe_cour - r)*(cells + i_last), and its
                ' cell p lies i_last + p lines further on; e.g. r = nbe_cour, p = 1 reads
                ' Ligne(debut + i_last), the line just after the first Step line.
                For istepKhi = nbe_cour(NBpolefigure) To 1 Step -1  'on inverse car Khi max est a la 1ere ligne du fichier 
                    For istepphi = 1 To Nbe_cases(NBpolefigure)

                        J = debut_lecture_datas + (nbe_cour(NBpolefigure) - istepKhi) * (Nbe_cases(NBpolefigure) + i_last) + i_last + istepphi
                        values = Ligne(J - 1).Split(New Char() {" "c, Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
                        Phix2(NBpolefigure, istepKhi, istepphi) = values(0)
                        intensite(NBpolefigure, istepKhi, istepphi) = values(1)
                        ' Khi is set at mid-ring, (r - 0.5)*step: with step 5, ring 1 is 2.5 and
                        ' ring 15 is 72.5; phi comes from the line's first token and the intensity
                        ' from its second.
                        khi2(NBpolefigure, istepKhi, istepphi) = (istepKhi - 1 + 0.5) * pasKhi(NBpolefigure)
                        bdf_inf2(NBpolefigure, istepKhi, istepphi) = BG_2thetaAdd
                        bdf_sup2(NBpolefigure, istepKhi, istepphi) = BG_2ThetapAdd
                    Next istepphi
                Next istepKhi
            Catch ex As Exception
                ' Rolls this file back: closes it, zeroes its indices and uncounts it, so the next
                ' file reuses the same figure slot.
                FileClose(NumFileHandler)
                hkl(NBpolefigure, 0) = "0"
                hkl(NBpolefigure, 1) = "0"
                hkl(NBpolefigure, 2) = "0"
                hkl(NBpolefigure, 3) = "0"
                NBpolefigure -= 1
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            End Try
        Next icn
        FileClose(NumFileHandler)

    End Sub


    ''' <summary>
    ''' Column layout: after a header, each line holds one cell for every ring as phi/intensity
    ''' pairs side by side. The header is the two lines read first plus exactly nbe_fig_max (12)
    ''' more lines; Start, Stop and Step give the cells, and the Start line's token count, halved,
    ''' gives the rings when a Start line is present, otherwise 14 rings; the khi step is always 5.
    ''' </summary>
    Public Sub readPF_rigaku_TXT_Colonne(ByVal Nom_Fichier() As String)
        Dim Nombre_de_lignes_entete_max As Integer = 200
        Dim Ligne(Nombre_de_lignes_entete_max) As String
        Dim flag_first_line As Boolean
        Dim FileName As String
        Dim nbre_ligne_entete As Integer
        Dim cc As String
        Dim istepphi As Integer
        Dim I, j As Integer
        Dim values() As String
        Dim Start, Finish As Single
        Dim caract As String
        Dim outstr As String
        Dim BG_2thetaAdd As Single
        Dim BG_2ThetapAdd As Single
        Dim Entete(100) As String
        Dim NumFileHandler As Integer
        Dim J_max As Integer
        Dim fs As IO.FileStream


        '------------------------------------------------------------------------------
        'PREPARATION LECTURE FICHIER
        '------------------------------------------------------------------------------

        NBpolefigure = 0

        For icn = 1 To Nom_Fichier.Count
            Try
                'Open File
                NumFileHandler = FreeFile()
                Try
                    FileOpen(NumFileHandler, Nom_Fichier(icn - 1), OpenMode.Input, OpenAccess.Read)
                Catch ex As Exception
                    MsgBox(Nom_Fichier(icn - 1))
                End Try

                NBpolefigure += 1
                nbre_ligne_entete = 0

                Ligne(nbre_ligne_entete) = LineInput(NumFileHandler)
                nbre_ligne_entete += 1
                Ligne(nbre_ligne_entete) = LineInput(NumFileHandler)


                'First Read Loop to store values
                tet2(NBpolefigure) = 40.0
                Icode_Scan = 0 'toujours mode Step => gestion Mode Continuous à la main
                timeperstep(NBpolefigure) = 1

                hkl(NBpolefigure, 0) = "0"
                hkl(NBpolefigure, 1) = "0"
                hkl(NBpolefigure, 3) = "0"

                XRY_Fentes_Largeur(NBpolefigure) = 2

                nbe_cour(NBpolefigure) = 14
                pasKhi(NBpolefigure) = 5
                BG_2thetaAdd = 0.0
                BG_2ThetapAdd = 0.0
                'Comments
                For I = 1 To nbe_fig_max
                    nbre_ligne_entete += 1
                    cc = LineInput(NumFileHandler)

                    If cc <> "" Then
                        values = cc.Split(New Char() {" "c, Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
                        If values(0) = "Start" Then
                            Start = values(1)
                            ' Half the token count of the Start line, label included, rounded by
                            ' the implicit conversion: 29 tokens give 14.5, which rounds to the
                            ' even 14.
                            nbe_cour(NBpolefigure) = values.Length / 2
                        End If
                        If values(0) = "Stop" Then Finish = values(1)
                        If values(0) = "Step" Then pasphi(NBpolefigure) = values(1)

                        If values(0) = "DivH.L.Slit" Then
                            XRY_Fentes_Hauteur(NBpolefigure) = 5
                            XRY_Fentes_Largeur(NBpolefigure) = XRY_Fentes_Hauteur(NBpolefigure)
                        End If
                    End If
                Next I


                Nbe_cases(NBpolefigure) = CInt((Finish - Start) / pasphi(NBpolefigure) + 1)
                ' Skips one line between the header and the first cell line.
                caract = LineInput(NumFileHandler)
                ' Line p gives cell p for all rings: tokens 2(r-1) and 2(r-1)+1 are ring r's phi
                ' and intensity, so ring 3 reads tokens 4 and 5. Khi is (r-1)*5 here, with ring 1
                ' at 0, unlike the mid-ring values of the row layout. A blank line leaves that
                ' cell as it was.
                For istepphi = 1 To Nbe_cases(NBpolefigure)
                    caract = LineInput(NumFileHandler)
                    If caract <> "" Then

                        Entete = caract.Split(New Char() {" "c, Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
                        For jstepKhi = 1 To nbe_cour(NBpolefigure)
                            Phix2(NBpolefigure, jstepKhi, istepphi) = Entete(0 + (jstepKhi - 1) * 2)
                            intensite(NBpolefigure, jstepKhi, istepphi) = Entete(1 + (jstepKhi - 1) * 2)
                            khi2(NBpolefigure, jstepKhi, istepphi) = (jstepKhi - 1) * pasKhi(NBpolefigure)
                            bdf_inf2(NBpolefigure, jstepKhi, istepphi) = BG_2thetaAdd
                            bdf_sup2(NBpolefigure, jstepKhi, istepphi) = BG_2ThetapAdd
                        Next jstepKhi
                    End If
                Next istepphi
                FileClose(NumFileHandler)
            Catch ex As Exception
                ' Same rollback as the row layout: the figure slot is freed for the next file.
                FileClose(NumFileHandler)
                hkl(NBpolefigure, 0) = "0"
                hkl(NBpolefigure, 1) = "0"
                hkl(NBpolefigure, 2) = "0"
                hkl(NBpolefigure, 3) = "0"
                NBpolefigure -= 1
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            End Try
        Next icn
        FileClose(NumFileHandler)

    End Sub


    ''' <summary>
    ''' Headerless layout with a fixed shape: 15 rings, each of Nbe_cases cell lines holding phi and
    ''' intensity separated by spaces, commas or tabs, then one extra line. Khi is (r-1)*5 with ring
    ''' 1 at 0, and the first ring in the file is ring 1, with no reversal.
    ''' </summary>
    Private Sub readPF_rigaku_TXT_sans_entete(ByVal Nom_Fichier() As String)   ' cette routine est trop timide : il faudrait 
        Dim caract As String
        Dim Ligne(200) As String
        Dim I, J_max As Integer, J, istepphi As Integer
        Dim Start, Figi, Finish, Finj, lastValue As Single
        Dim values(100) As String
        Dim outstr As String
        Dim NumFileHandler As Integer
        Dim fs As IO.FileStream

        NBpolefigure = 0

        For icn = 1 To Nom_Fichier.Count
            Try
                'Catch File Handler
                NumFileHandler = FreeFile()

                'Open File
                Try
                    FileOpen(NumFileHandler, Nom_Fichier(icn - 1), OpenMode.Input, OpenAccess.Read)
                Catch ex As Exception
                    MsgBox(Nom_Fichier(icn - 1))
                End Try

                NBpolefigure += 1

                tet2(NBpolefigure) = 40
                Icode_Scan = 0 'toujours mode Step => gestion Mode Continuous à la main
                timeperstep(NBpolefigure) = 1

                hkl(NBpolefigure, 0) = "0"
                hkl(NBpolefigure, 1) = "0"
                hkl(NBpolefigure, 3) = "0"

                XRY_Fentes_Largeur(NBpolefigure) = 2

                nbe_cour(NBpolefigure) = 15
                pasKhi(NBpolefigure) = 5
                pasphi(NBpolefigure) = 5
                'nbe_case_0 hard coded
                Finj = 0.0
                Figi = 0.0

                Finish = 360.0
                Start = 0.0
                ' (360 - 0)/5 + 1 = 73 cells. Convert_to_TORVATRO later drops the last cell when its
                ' phi read from the file is above 359.
                Nbe_cases(NBpolefigure) = CInt((Finish - Start) / pasphi(NBpolefigure) + 1)

                For jstepKhi = 1 To nbe_cour(NBpolefigure)
                    For istepphi = 1 To Nbe_cases(NBpolefigure)
                        caract = LineInput(NumFileHandler)
                        If caract <> "" Then
                            ' A blank line still uses up one cell position, so cells after it in
                            ' that ring shift onto later lines.
                            values = caract.Split(New Char() {" "c, ","c, Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
                            Phix2(NBpolefigure, jstepKhi, istepphi) = values(0)
                            intensite(NBpolefigure, jstepKhi, istepphi) = values(1)
                            khi2(NBpolefigure, jstepKhi, istepphi) = (jstepKhi - 1) * pasKhi(NBpolefigure)
                            bdf_inf2(NBpolefigure, jstepKhi, istepphi) = Figi
                            bdf_sup2(NBpolefigure, jstepKhi, istepphi) = Finj
                        End If
                    Next istepphi
                    ' One line consumed after every ring, whatever it holds.
                    caract = LineInput(NumFileHandler)
                Next jstepKhi
                FileClose(NumFileHandler)
            Catch ex As Exception
                FileClose(NumFileHandler)
                hkl(NBpolefigure, 0) = "0"
                hkl(NBpolefigure, 1) = "0"
                hkl(NBpolefigure, 2) = "0"
                hkl(NBpolefigure, 3) = "0"
                NBpolefigure -= 1
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            End Try
        Next icn
        FileClose(NumFileHandler)

    End Sub

    ''' <summary>
    ''' Reads one figure per file in a keyed ASCII layout, appending to figures already held. The
    ''' header runs to the first "*COUNT" line; its first two lines must identify a raw pole-figure
    ''' file, lines from index 7 to the *MEMO line give ring settings, and lines after it the
    ''' per-ring scan settings. Intensities are then read ring by ring, four comma-separated values
    ''' per line, each ring block repeating the per-ring header.
    ''' </summary>
    Public Sub readPF_rigaku_ASC(ByVal Nom_Fichier() As String)


        Dim FileName As String
        Dim nbre_ligne_entete As Integer
        Dim First_Char As String
        Dim I, j As Integer
        Dim k As Integer
        Dim values(1000) As String
        Dim Start, Finish As Single
        Dim Start_phi, Stop_phi As Single
        Dim FIN_DUBLOC As String
        Dim BG_2thetaAdd, BG_2ThetapAdd As Single
        Dim nbe_steps_relev As Integer
        Dim Entete(1000) As String
        Dim NumFileHandler As Integer
        Dim nbe_cour_temp As Integer
        Dim Nb_Ranges_khival As Integer
        Dim istepphi As Integer


        '------------------------------------------------------------------------------
        'PREPARATION LECTURE FICHIER
        '------------------------------------------------------------------------------

        For icn = 1 To Nom_Fichier.Count
            Try
                'Catch File Handler
                NumFileHandler = FreeFile()

                'Open file
                Try
                    FileOpen(NumFileHandler, Nom_Fichier(icn - 1), OpenMode.Input, OpenAccess.Read)
                Catch ex As Exception
                    MsgBox(Nom_Fichier(icn - 1))
                End Try


                NBpolefigure += 1

                'Comments
                nbre_ligne_entete = -1
                ' Stops at the line starting with "*COUNT", two tabs and "=", or on reaching index
                ' 1000 (the 1001st line), which aborts the whole method, leaving later files
                ' unread.
                Do
                    nbre_ligne_entete += 1
                    Entete(nbre_ligne_entete) = LineInput(NumFileHandler)
                Loop Until Mid(Entete(nbre_ligne_entete), 1, 9) = "*COUNT" + Chr(9) + Chr(9) + "=" Or nbre_ligne_entete = 1000
                If nbre_ligne_entete = 1000 Then
                    MsgBox("The header of the file is much larger than expected. Unable to read the file.", MsgBoxStyle.Information, "TORVATRO")
                    FileClose(NumFileHandler)
                    Exit Sub
                End If

                FIN_DUBLOC = Entete(0)
                ' Exact matches, tabs included: the first line must be "*TYPE", two tabs, "=  Raw"
                ' and the second "*CLASS", two tabs, "=  Polefig".
                If FIN_DUBLOC <> "*TYPE" + Chr(9) + Chr(9) + "=  Raw" Then
                    MsgBox("Pb with reading pole figures", MsgBoxStyle.Information, "TORVATRO")
                    FileClose(NumFileHandler)
                    Exit Sub
                End If
                FIN_DUBLOC = Entete(1)
                If FIN_DUBLOC <> "*CLASS" + Chr(9) + Chr(9) + "=  Polefig" Then
                    MsgBox("Pb with reading pole figures", MsgBoxStyle.Information, "TORVATRO")
                    FileClose(NumFileHandler)
                    Exit Sub
                End If
                k = 6 'rango de la ultima "ciega" (antes de tirar el primer memo)
                nbe_steps_relev = 0
                For I = (k + 1) To nbre_ligne_entete
                    If Mid(Entete(I), 1, 5) = "*MEMO" Then Exit For
                Next
                nbe_steps_relev = I - k - 1
                For I = (k + 1) To (k + 1 + nbe_steps_relev)
                    If Mid(Entete(I), 1, 10) = "*SCAN_AXIS" Then
                        ' Only a scan axis naming "Phi" or lowercase "beta" is accepted;
                        ' characters 23-26 of that line become the slit height, copied to the
                        ' width.
                        If InStr(Entete(I), "Phi") = 0 And InStr(Entete(I), "beta") = 0 Then
                            MsgBox("Pb with reading pole figures, unexpected SCAN_AXIS", MsgBoxStyle.Information, "TORVATRO")
                            FileClose(NumFileHandler)
                            Exit Sub
                        End If
                        XRY_Fentes_Hauteur(NBpolefigure) = Val(Mid(Entete(I), 23, 4))
                        XRY_Fentes_Largeur(NBpolefigure) = XRY_Fentes_Hauteur(NBpolefigure)
                    End If
                    ' Keys are matched on a fixed-length prefix that includes a tab and the "=  1"
                    ' text, and each value sits at fixed columns or after the first comma:
                    ' *PF_PCOUNT takes the ring count from characters 17-20.
                    If Mid(Entete(I), 1, 15) = "*PF_PCOUNT" + Chr(9) + "=  1" Then
                        nbe_cour(NBpolefigure) = CInt(Val(Mid(Entete(I), 17, 4)))
                    End If
                    ' Comparing nbe_fig_max characters matches because these keys with their tab
                    ' and "=" are 12 characters long, the constant's value.
                    If Mid(Entete(I), 1, nbe_fig_max) = "*SEC_COUNT" + Chr(9) + "=" Then
                        Nb_Ranges_khival = CInt(Val(Mid(Entete(I), 13, 4)))
                    End If
                    If Mid(Entete(I), 1, 14) = "*PF_ASTEP" + Chr(9) + "=  1" Then
                        values = Entete(I).Split(New Char() {","c})
                        pasKhi(NBpolefigure) = values(1)
                    End If
                    If Mid(Entete(I), 1, 15) = "*PF_ASTART" + Chr(9) + "=  1" Then
                        values = Entete(I).Split(New Char() {","c})
                        ' Start and stop are turned into khi as 90 minus the value after the first
                        ' comma; e.g. values 0 and 75 give Start 90 and Finish 15.
                        Start = 90 - values(1)
                    End If
                    If Mid(Entete(I), 1, 15) = "*PF_ASTOP" + Chr(9) + "=  1" Then
                        values = Entete(I).Split(New Char() {","c})
                        Finish = 90 - values(1)
                    End If
                    If Mid(Entete(I), 1, 17) = "*PF_2THANGLE" + Chr(9) + "=  1" Then
                        values = Entete(I).Split(New Char() {","c})
                        tet2(NBpolefigure) = values(1)
                    End If
                    ' Continuous Scanning in the mode line sets Icode_Scan to 1 and any other mode
                    ' to 0.
                    If Mid(Entete(I), 1, nbe_fig_max) = "*MEAS_MODE" + Chr(9) + "=" Then
                        If InStr(Entete(I), "Continuous Scanning") = 0 Then
                            Icode_Scan = 0
                        Else
                            Icode_Scan = 1 'donc le scan est en mode reel
                        End If
                    End If
                Next I
                timeperstep(NBpolefigure) = 1
                ' Ring count fallback when *PF_PCOUNT is absent: the *SEC_COUNT value if it is at
                ' least 1, else (Start - Finish)/step + 1, e.g. (90 - 15)/5 + 1 = 16.
                If nbe_cour(NBpolefigure) < 1 Then ' donc dans le memo ont ne trouve pas le nb de steps pour khi
                    If Nb_Ranges_khival < 1 Then ' donc la on essaie de le calculer comme officiel ou theorique
                        nbe_cour(NBpolefigure) = CInt(((Start - Finish) / pasKhi(NBpolefigure)) + 1)
                    Else
                        nbe_cour(NBpolefigure) = Nb_Ranges_khival
                    End If
                End If

                ' Second header section: from the line after *MEMO up to the *COUNT line.
                ' nbe_cour_temp is its length without the *COUNT line, and the parse loop includes
                ' that line so the cell count is read; e.g. *MEMO at 15 and *COUNT at 24 give a
                ' section starting at 16 and nbe_cour_temp 8.
                nbe_cour_temp = 0
                For I = (k + 1 + nbe_steps_relev + 1) To nbre_ligne_entete
                    If Mid(Entete(I), 1, 6) = "*COUNT" Then Exit For
                Next
                nbe_cour_temp = I - k - 1 - nbe_steps_relev - 1
                For I = (k + 1 + nbe_steps_relev + 1) To (k + 1 + nbe_steps_relev + 1 + nbe_cour_temp)
                    If Mid(Entete(I), 1, 15) = "*SLIT_SPEC" + Chr(9) + "=  3" Then
                        XRY_Fentes_Hauteur(NBpolefigure) = Val(Mid(Entete(I), 18, 1))
                    End If
                    If Mid(Entete(I), 1, 15) = "*PF_PCOUNT" + Chr(9) + "=  1" Then
                        nbe_cour(NBpolefigure) = CInt(Val(Mid(Entete(I), 17, 4)))
                    End If


                    ' *STEP, *START, *STOP and *COUNT values are read with Val from character 10
                    ' on, which skips the blanks after "=" and stops at the first non-numeric
                    ' character; *STEP gives the phi step.
                    If Mid(Entete(I), 1, 5) = "*STEP" Then
                        pasphi(NBpolefigure) = Val(Mid(Entete(I), 10, 4))
                    End If
                    If Mid(Entete(I), 1, 6) = "*START" Then
                        Start_phi = Val(Mid(Entete(I), 10, 9))
                    End If
                    If Mid(Entete(I), 1, 5) = "*STOP" Then
                        Stop_phi = Val(Mid(Entete(I), 10, 4))
                    End If
                    If Mid(Entete(I), 1, 9) = "*COUNT" + Chr(9) + Chr(9) + "=" Then
                        Nbe_cases(NBpolefigure) = CInt(Val(Mid(Entete(I), 10, 5)))
                    End If
                    ' *INDEX is split on commas and spaces into at most nine parts; parts 1 to 3
                    ' are h, k and l.
                    If Mid(Entete(I), 1, 9) = "*INDEX" + Chr(9) + Chr(9) + "=" Then
                        values = Entete(I).Split(New Char() {","c, " "c}, 9, StringSplitOptions.RemoveEmptyEntries)
                        hkl(NBpolefigure, 0) = values(1)
                        hkl(NBpolefigure, 1) = values(2)
                        hkl(NBpolefigure, 3) = values(3)
                    End If
                Next I

                ' Sizes are checked before any intensity is stored: more than 361 cells, a phi
                ' step below 1 or more than 91 rings jumps to trop_grd, which ends the whole
                ' method, so later files are not read.
                If Nbe_cases(NBpolefigure) > nbe_cases_max Or pasphi(NBpolefigure) < 1 Or nbe_cour(NBpolefigure) > nbe_cour_max Then
                    GoTo trop_grd
                End If
                FileClose(NumFileHandler)

                'A la main donc, pour les intensités
                'First Read Loop to store values

                FileOpen(NumFileHandler, Nom_Fichier(icn - 1), OpenMode.Input, OpenAccess.Read)

                ' Reopens and skips through the line after *MEMO, leaving the stream at the
                ' per-ring header: that header is nbe_cour_temp lines ending with the *COUNT line,
                ' and every ring block repeats it.
                For I = 1 To (k + 1 + nbe_steps_relev + 1 + 1)
                    FIN_DUBLOC = LineInput(NumFileHandler)
                Next

                For jstepKhi = 1 To nbe_cour(NBpolefigure)
                    BG_2thetaAdd = 0
                    BG_2ThetapAdd = 0

                    For I = 1 To nbe_cour_temp
                        FIN_DUBLOC = LineInput(NumFileHandler)
                        If Mid(FIN_DUBLOC, 1, 7) = "*LOW" + Chr(9) + Chr(9) + "=" Then
                        End If
                        If Mid(FIN_DUBLOC, 1, 7) = "*HIGH" + Chr(9) + Chr(9) + "=" Then
                        End If
                    Next I

                    BG_2thetaAdd = 0.0
                    BG_2ThetapAdd = 0.0

                    ' The last header line read is "*EOF" when the file holds fewer ring blocks
                    ' than counted; the jump skips the slit width setting and closes the file,
                    ' keeping the rings read so far.
                    If FIN_DUBLOC = "*EOF" Then GoTo fin_fichier
                    ' istepphi holds the ring index here: the first block in the file is stored as
                    ' the highest ring, e.g. block 1 of 16 goes to ring 16.
                    istepphi = nbe_cour(NBpolefigure) - jstepKhi + 1
                    For I = 1 To Nbe_cases(NBpolefigure) \ 4
                        FIN_DUBLOC = LineInput(NumFileHandler)

                        values = FIN_DUBLOC.Split(New Char() {","c})
                        k = (I - 1) * 4 + 1
                        intensite(NBpolefigure, istepphi, k) = values(0)
                        khi2(NBpolefigure, istepphi, k) = (istepphi - 1) * pasKhi(NBpolefigure)
                        Phix2(NBpolefigure, istepphi, k) = (k - 1) * pasphi(NBpolefigure)
                        bdf_inf2(NBpolefigure, istepphi, k) = BG_2thetaAdd
                        bdf_sup2(NBpolefigure, istepphi, k) = BG_2ThetapAdd
                        k = (I - 1) * 4 + 2
                        intensite(NBpolefigure, istepphi, k) = values(1)
                        khi2(NBpolefigure, istepphi, k) = (istepphi - 1) * pasKhi(NBpolefigure)
                        Phix2(NBpolefigure, istepphi, k) = (k - 1) * pasphi(NBpolefigure)
                        bdf_inf2(NBpolefigure, istepphi, k) = BG_2thetaAdd
                        bdf_sup2(NBpolefigure, istepphi, k) = BG_2ThetapAdd
                        k = (I - 1) * 4 + 3
                        intensite(NBpolefigure, istepphi, k) = values(2)
                        khi2(NBpolefigure, istepphi, k) = (istepphi - 1) * pasKhi(NBpolefigure)
                        Phix2(NBpolefigure, istepphi, k) = (k - 1) * pasphi(NBpolefigure)
                        bdf_inf2(NBpolefigure, istepphi, k) = BG_2thetaAdd
                        bdf_sup2(NBpolefigure, istepphi, k) = BG_2ThetapAdd
                        k = (I - 1) * 4 + 4
                        intensite(NBpolefigure, istepphi, k) = values(3)
                        khi2(NBpolefigure, istepphi, k) = (istepphi - 1) * pasKhi(NBpolefigure)
                        Phix2(NBpolefigure, istepphi, k) = (k - 1) * pasphi(NBpolefigure)
                        bdf_inf2(NBpolefigure, istepphi, k) = BG_2thetaAdd
                        bdf_sup2(NBpolefigure, istepphi, k) = BG_2ThetapAdd
                    Next

                    Select Case (Nbe_cases(NBpolefigure) Mod 4)
                        Case (1)
                            FIN_DUBLOC = LineInput(NumFileHandler)
                            values = FIN_DUBLOC.Split(New Char() {","c})
                            k = Nbe_cases(NBpolefigure)
                            intensite(NBpolefigure, istepphi, k) = values(0)
                            khi2(NBpolefigure, istepphi, k) = (istepphi - 1) * pasKhi(NBpolefigure)
                            Phix2(NBpolefigure, istepphi, k) = (k - 1) * pasphi(NBpolefigure)
                            bdf_inf2(NBpolefigure, istepphi, k) = BG_2thetaAdd
                            bdf_sup2(NBpolefigure, istepphi, k) = BG_2ThetapAdd
                        Case (2)
                            FIN_DUBLOC = LineInput(NumFileHandler)
                            values = FIN_DUBLOC.Split(New Char() {","c})
                            k = Nbe_cases(NBpolefigure) - 1
                            intensite(NBpolefigure, istepphi, k) = values(0)
                            khi2(NBpolefigure, istepphi, k) = (istepphi - 1) * pasKhi(NBpolefigure)
                            Phix2(NBpolefigure, istepphi, k) = (k - 1) * pasphi(NBpolefigure)
                            bdf_inf2(NBpolefigure, istepphi, k) = BG_2thetaAdd
                            bdf_sup2(NBpolefigure, istepphi, k) = BG_2ThetapAdd
                            k = Nbe_cases(NBpolefigure)
                            intensite(NBpolefigure, istepphi, k) = values(1)
                            khi2(NBpolefigure, istepphi, k) = (istepphi - 1) * pasKhi(NBpolefigure)
                            Phix2(NBpolefigure, istepphi, k) = (k - 1) * pasphi(NBpolefigure)
                            bdf_inf2(NBpolefigure, istepphi, k) = BG_2thetaAdd
                            bdf_sup2(NBpolefigure, istepphi, k) = BG_2ThetapAdd
                        Case (3)
                            FIN_DUBLOC = LineInput(NumFileHandler)
                            values = FIN_DUBLOC.Split(New Char() {","c})
                            k = Nbe_cases(NBpolefigure) - 2
                            intensite(NBpolefigure, istepphi, k) = values(0)
                            khi2(NBpolefigure, istepphi, k) = (istepphi - 1) * pasKhi(NBpolefigure)
                            Phix2(NBpolefigure, istepphi, k) = (k - 1) * pasphi(NBpolefigure)
                            bdf_inf2(NBpolefigure, istepphi, k) = BG_2thetaAdd
                            bdf_sup2(NBpolefigure, istepphi, k) = BG_2ThetapAdd
                            k = Nbe_cases(NBpolefigure) - 1
                            intensite(NBpolefigure, istepphi, k) = values(1)
                            khi2(NBpolefigure, istepphi, k) = (istepphi - 1) * pasKhi(NBpolefigure)
                            Phix2(NBpolefigure, istepphi, k) = (k - 1) * pasphi(NBpolefigure)
                            bdf_inf2(NBpolefigure, istepphi, k) = BG_2thetaAdd
                            bdf_sup2(NBpolefigure, istepphi, k) = BG_2ThetapAdd
                            k = Nbe_cases(NBpolefigure)
                            intensite(NBpolefigure, istepphi, k) = values(2)
                            khi2(NBpolefigure, istepphi, k) = (istepphi - 1) * pasKhi(NBpolefigure)
                            Phix2(NBpolefigure, istepphi, k) = (k - 1) * pasphi(NBpolefigure)
                            bdf_inf2(NBpolefigure, istepphi, k) = BG_2thetaAdd
                            bdf_sup2(NBpolefigure, istepphi, k) = BG_2ThetapAdd
                        Case (0)
                    End Select
                    FIN_DUBLOC = LineInput(NumFileHandler)  'pour la ligne blanche
                    FIN_DUBLOC = LineInput(NumFileHandler)  'pour le *eof
                Next jstepKhi
                ' Reached only when every counted ring was read; the *EOF jump passes over it.
                XRY_Fentes_Largeur(NBpolefigure) = 2
fin_fichier:
                FileClose(NumFileHandler)
            Catch ex As Exception
                FileClose(NumFileHandler)
                hkl(NBpolefigure, 0) = "0"
                hkl(NBpolefigure, 1) = "0"
                hkl(NBpolefigure, 2) = "0"
                hkl(NBpolefigure, 3) = "0"
                NBpolefigure -= 1
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            End Try
        Next icn
        ' Explicit exit so a normal finish does not fall through into the trop_grd message.
        FileClose(NumFileHandler)
        Exit Sub

trop_grd:
        FileClose(NumFileHandler)
        MsgBox("The file could not be properly read, probably the steps are too low," + Chr(13) + "Please contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")

    End Sub

    ''' <summary>
    ''' Reads correction files in the same keyed layout and reduces each ring to its mean intensity.
    ''' It refuses to run until pole figures are loaded. The Nth file is stored under index N,
    ''' whichever figure it matched, and Add_Defuck_to_TORVATRO pairs index N with the Nth figure of
    ''' the XIPF, so files must be given in figure order. Counting restarts at 1 on each call.
    ''' </summary>
    Public Sub readPF_rigaku_ASC_Defuck(ByVal Nom_Fichier() As String)

        Dim FileName As String
        Dim nbre_ligne_entete As Integer
        Dim j As Integer
        Dim k As Integer
        Dim I, nbe_steps, nbe_lignes, ligne_lue As Integer
        Dim tet2DF(20), pasphiDF(20) As Single
        Dim nbe_casesDF(20) As Integer
        Dim Khi_deb_step, Khi_fin_step As Single
        Dim Figi, Finj As Single
        Dim values(1000) As String
        Dim FIN_DUBLOC As String
        Dim nbe_steps_relev As Integer
        Dim nbe_cour_temp As Integer
        Dim Entete(200) As String
        Dim lesdonnees() As Single
        Dim NumFileHandler As Integer
        Dim NBpolefigureDF As Integer
        Dim istepphi As Integer
        Dim IPF As Integer

        If Me.NBpolefigure = 0 Then
            MsgBox(" Please load first the pole figures files")
            Exit Sub
        End If

        For I = 1 To Me.NBpolefigure
        Next I


        '------------------------------------------------------------------------------
        'PREPARATION LECTURE FICHIER
        '------------------------------------------------------------------------------

        For icn = 1 To Nom_Fichier.Count
            Try
                'Catch File Handler
                NumFileHandler = FreeFile()

                'Open file
                Try
                    FileOpen(NumFileHandler, Nom_Fichier(icn - 1), OpenMode.Input, OpenAccess.Read)
                Catch ex As Exception
                    MsgBox(Nom_Fichier(icn - 1))
                End Try


                NBpolefigureDF += 1

                'Comments
                nbre_ligne_entete = -1
                Do
                    nbre_ligne_entete += 1
                    Entete(nbre_ligne_entete) = LineInput(NumFileHandler)
                Loop Until Mid(Entete(nbre_ligne_entete), 1, 9) = "*COUNT" + Chr(9) + Chr(9) + "=" Or nbre_ligne_entete = 200
                If nbre_ligne_entete = 200 Then
                    MsgBox("The header of the file is much larger than expected. Unable to read the file.", MsgBoxStyle.Information, "TORVATRO")
                    FileClose(NumFileHandler)
                    nbpftcfDF = NBpolefigureDF - 1
                    Exit Sub
                End If

                FIN_DUBLOC = Entete(0)
                If FIN_DUBLOC <> "*TYPE" + Chr(9) + Chr(9) + "=  Raw" Then
                    MsgBox("Pb with reading pole figures", MsgBoxStyle.Information, "TORVATRO")
                    FileClose(NumFileHandler)
                    Exit Sub
                End If
                FIN_DUBLOC = Entete(1)
                If FIN_DUBLOC <> "*CLASS" + Chr(9) + Chr(9) + "=  Polefig" Then
                    MsgBox("Pb with reading pole figures", MsgBoxStyle.Information, "TORVATRO")
                    FileClose(NumFileHandler)
                    Exit Sub
                Else
                    'a priori on peut s'attaquer vraiment à la lecture
                    k = 6 'rango de la ultima "ciega" (antes de tirar el primer memo)
                    nbe_steps_relev = 0
                    For I = (k + 1) To nbre_ligne_entete
                        If Mid(Entete(I), 1, 5) = "*MEMO" Then Exit For
                    Next
                    nbe_steps_relev = I - k - 1
                    For I = (k + 1) To (k + 1 + nbe_steps_relev)
                        If Mid(Entete(I), 1, 10) = "*SCAN_AXIS" Then
                            If InStr(Entete(I), "Phi") = 0 And InStr(Entete(I), "beta") = 0 Then
                                MsgBox("Pb with reading pole figures, unexpected SCAN_AXIS", MsgBoxStyle.Information, "TORVATRO")
                                FileClose(NumFileHandler)
                                Exit Sub
                            End If
                        End If
                        If Mid(Entete(I), 1, 15) = "*PF_PCOUNT" + Chr(9) + "=  1" Then
                            nbe_courDF(NBpolefigureDF) = CInt(Val(Mid(Entete(I), 17, 4)))
                        End If
                        If Mid(Entete(I), 1, 14) = "*PF_ASTEP" + Chr(9) + "=  1" Then
                            values = Entete(I).Split(New Char() {","c})
                            pasKhiDF(NBpolefigureDF) = values(1)
                        End If
                        If Mid(Entete(I), 1, 15) = "*PF_ASTART" + Chr(9) + "=  1" Then
                            values = Entete(I).Split(New Char() {","c})
                            Khi_deb_step = values(1)
                        End If
                        If Mid(Entete(I), 1, 15) = "*PF_ASTOP" + Chr(9) + "=  1" Then
                            values = Entete(I).Split(New Char() {","c})
                            Khi_fin_step = values(1)
                        End If
                        If Mid(Entete(I), 1, 17) = "*PF_2THANGLE" + Chr(9) + "=  1" Then
                            values = Entete(I).Split(New Char() {","c})
                            tet2DF(NBpolefigureDF) = values(1)
                        End If

                        ' Copies the indices of any loaded figure whose 2theta lies within 0.1 of
                        ' this file's; when several match, the last one wins. The check runs after
                        ' every header line, so it repeats until the file's 2theta has been read.
                        For IPF = 1 To Me.NBpolefigure
                            If Abs(tet2DF(NBpolefigureDF) - tet2(IPF)) < 0.1 Then
                                hkltcfDF(NBpolefigureDF, 1) = hkl(IPF, 0)
                                hkltcfDF(NBpolefigureDF, 2) = hkl(IPF, 1)
                                hkltcfDF(NBpolefigureDF, 3) = hkl(IPF, 2)
                                hkltcfDF(NBpolefigureDF, 4) = hkl(IPF, 3)
                            End If
                        Next IPF
                    Next I

                    nbe_cour_temp = 0
                    For I = (k + 1 + nbe_steps_relev + 1) To nbre_ligne_entete
                        If Mid(Entete(I), 1, 6) = "*COUNT" Then Exit For
                    Next
                    nbe_cour_temp = I - k - 1 - nbe_steps_relev - 1
                    For I = (k + 1 + nbe_steps_relev + 1) To (k + 1 + nbe_steps_relev + 1 + nbe_cour_temp)
                        If Mid(Entete(I), 1, 15) = "*SLIT_SPEC" + Chr(9) + "=  3" Then
                        End If
                        If Mid(Entete(I), 1, 15) = "*PF_PCOUNT" + Chr(9) + "=  1" Then
                            nbe_courDF(NBpolefigureDF) = CInt(Val(Mid(Entete(I), 17, 4)))
                        End If
                        If Mid(Entete(I), 1, 5) = "*STEP" Then
                            pasphiDF(NBpolefigureDF) = Val(Mid(Entete(I), 10, 4))
                        End If
                        If Mid(Entete(I), 1, 6) = "*START" Then
                            Figi = Val(Mid(Entete(I), 10, 9))
                        End If
                        If Mid(Entete(I), 1, 5) = "*STOP" Then
                            Finj = Val(Mid(Entete(I), 10, 4))
                        End If
                        If Mid(Entete(I), 1, 9) = "*COUNT" + Chr(9) + Chr(9) + "=" Then
                            nbe_casesDF(NBpolefigureDF) = CInt(Val(Mid(Entete(I), 10, 5)))
                        End If
                    Next I

                    ' Same limits as the pole-figure reader except that the ring limit is 90.
                    If nbe_casesDF(NBpolefigureDF) > nbe_cases_max Or pasphiDF(NBpolefigureDF) < 1 Or nbe_courDF(NBpolefigureDF) > 90 Then
                        GoTo trop_grd
                    End If
                    FileClose(NumFileHandler)

                    'A la main donc, pour les intensités
                    'First Read Loop to store values

                    FileOpen(NumFileHandler, Nom_Fichier(icn - 1), OpenMode.Input, OpenAccess.Read)

                    ' One 1-based buffer of cell values, reused for every ring of this file.
                    ReDim lesdonnees(nbe_casesDF(NBpolefigureDF))
                    For I = 1 To (k + 1 + nbe_steps_relev + 1 + 1)
                        FIN_DUBLOC = LineInput(NumFileHandler)
                    Next

                    For jstepKhi = 1 To nbe_courDF(NBpolefigureDF)
                        For I = 1 To nbe_cour_temp
                            FIN_DUBLOC = LineInput(NumFileHandler)
                            If Mid(FIN_DUBLOC, 1, 7) = "*LOW" + Chr(9) + Chr(9) + "=" Then
                            End If
                            If Mid(FIN_DUBLOC, 1, 7) = "*HIGH" + Chr(9) + Chr(9) + "=" Then
                            End If
                        Next I
                        ' A "*EOF" ends this file's ring loop; rings not reached keep their
                        ' earlier defucktcf values.
                        If FIN_DUBLOC = "*EOF" Then Exit For
                        istepphi = nbe_courDF(NBpolefigureDF) - jstepKhi + 1
                        For I = 1 To nbe_casesDF(NBpolefigureDF) \ 4
                            FIN_DUBLOC = LineInput(NumFileHandler)
                            values = FIN_DUBLOC.Split(New Char() {","c})
                            k = (I - 1) * 4 + 1
                            lesdonnees(k) = values(0)
                            k = (I - 1) * 4 + 2
                            lesdonnees(k) = values(1)
                            k = (I - 1) * 4 + 3
                            lesdonnees(k) = values(2)
                            k = (I - 1) * 4 + 4
                            lesdonnees(k) = values(3)
                        Next

                        Select Case (nbe_casesDF(NBpolefigureDF) Mod 4)
                            Case (1)
                                FIN_DUBLOC = LineInput(NumFileHandler)
                                values = FIN_DUBLOC.Split(New Char() {","c})
                                k = nbe_casesDF(NBpolefigureDF)
                                lesdonnees(k) = values(0)
                            Case (2)
                                FIN_DUBLOC = LineInput(NumFileHandler)
                                values = FIN_DUBLOC.Split(New Char() {","c})
                                k = nbe_casesDF(NBpolefigureDF) - 1
                                lesdonnees(k) = values(0)
                                k = nbe_casesDF(NBpolefigureDF)
                                lesdonnees(k) = values(1)
                            Case (3)
                                FIN_DUBLOC = LineInput(NumFileHandler)
                                values = FIN_DUBLOC.Split(New Char() {","c})
                                k = nbe_casesDF(NBpolefigureDF) - 2
                                lesdonnees(k) = values(0)
                                k = nbe_casesDF(NBpolefigureDF) - 1
                                lesdonnees(k) = values(1)
                                k = nbe_casesDF(NBpolefigureDF)
                                lesdonnees(k) = values(2)
                            Case (0)
                        End Select
                        FIN_DUBLOC = LineInput(NumFileHandler)  'pour la ligne blanche
                        FIN_DUBLOC = LineInput(NumFileHandler)  'pour le *eof

                        ' Mean over all cells, with a non-positive sum stored as 0: 72 cells
                        ' summing 3600 give 50.
                        Dim DumR8 As Single = 0
                        For I = 1 To nbe_casesDF(NBpolefigureDF)
                            DumR8 += lesdonnees(I)
                        Next
                        If DumR8 > 0 Then
                            defucktcf(NBpolefigureDF, istepphi) = DumR8 / nbe_casesDF(NBpolefigureDF)
                        Else
                            defucktcf(NBpolefigureDF, istepphi) = 0
                        End If
                    Next jstepKhi
                    FileClose(NumFileHandler)
                End If
            Catch ex As Exception
                FileClose(NumFileHandler)
                hkltcfDF(NBpolefigureDF, 1) = "0"
                hkltcfDF(NBpolefigureDF, 2) = "0"
                hkltcfDF(NBpolefigureDF, 3) = "0"
                hkltcfDF(NBpolefigureDF, 4) = "0"
                NBpolefigureDF -= 1
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            End Try
        Next icn

        ' The count is published here and on the long-header exit; leaving through trop_grd skips it.
        nbpftcfDF = NBpolefigureDF
        FileClose(NumFileHandler)
        Exit Sub


trop_grd:
        FileClose(NumFileHandler)
        MsgBox("The file could not be properly read, probably the steps are too low," + Chr(13) + "Please contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")

    End Sub

#End Region

#Region " Read RIGAKU Files "

    ''' <summary>
    ''' Builds one pole figure per data block from the text that read_rigaku_RAS left in
    ''' Texte_Entier, using its Nb_Data_Blocs and Num_ligne_bloc_end. Inside a block each
    ''' header/intensity range is one ring: the header gives 2theta, slits, indices, backgrounds and
    ''' the ring's alpha angle, and the intensity lines give phi and counts. After the block the
    ''' rings are reversed and khi is derived from the alpha angles.
    ''' </summary>
    Public Sub readPF_rigaku_RAS()

        Dim M_Header(400) As String
        Dim I, N_Scans, Number_scans, Ligne_Intitial As Integer
        Dim Nb_Scans_temp As Integer
        Dim CC As Long
        Dim RA As String
        Dim Dummy As Single
        Dim Entete() As String, Window As System.Windows.Forms.Form
        Dim tet2_blocx(12, 92) As Single
        Dim Phi_blocx(12, 362) As Single
        Dim BG_Low_Intens_blocx(12, 92) As Single
        Dim BG_High_Intens_blocx(12, 92) As Single
        Dim intensite_blocx(92, 362) As Single
        Dim Final_angle_blocx(12) As Single
        Dim Scan_code_blocx(12) As Single
        Dim tetDummy As Single

        NBpolefigure = 0

        ' CC carries over from block to block; each search starts just after the previous match
        ' and is bounded by the current block's end line.
        CC = -1
        For nbe_bloc = 0 To Nb_Data_Blocs - 1
            NBpolefigure += 1
            Nb_Ranges = 0

            Do
                Nb_Ranges += 1

                Do
                    CC += 1
                Loop Until InStr(Texte_Entier(CC), "*RAS_HEADER_START") <> 0 Or CC = Num_ligne_bloc_end(nbe_bloc)

                ' A block with no further header start or end leaves the block loop altogether:
                ' this figure's grid is not filled and later blocks are not read.
                If CC = Num_ligne_bloc_end(nbe_bloc) Then
                    Exit For
                End If

                Start_Range_header(Nb_Ranges) = CC

                Do
                    CC += 1
                Loop Until InStr(Texte_Entier(CC), "*RAS_HEADER_END") <> 0 Or CC = Num_ligne_bloc_end(nbe_bloc)

                If CC = Num_ligne_bloc_end(nbe_bloc) Then
                    Exit For
                End If

                End_Range_header(Nb_Ranges) = CC

                ' Copies the header lines, markers included, into Header so the lookups below see
                ' only this range.
                ReDim Header(End_Range_header(Nb_Ranges) - Start_Range_header(Nb_Ranges))
                For I = Start_Range_header(Nb_Ranges) To End_Range_header(Nb_Ranges)
                    Header(I - Start_Range_header(Nb_Ranges)) = Texte_Entier(I)
                Next I

                ' File and data type mismatches only warn; the axis checks that follow leave the
                ' method.
                If InStr(extract_from_RAS_header("*FILE_TYPE "), "RAS_RAW") = 0 Then
                    MsgBox("This file type is not supported, please get RAS_RAW files.")
                End If

                If InStr(extract_from_RAS_header("*FILE_DATA_TYPE "), "RAS_3DE_POLEFIG") = 0 Then
                    MsgBox("No pole figures in this file.")
                End If

                If InStr(extract_from_RAS_header("*MEAS_SCAN_AXIS_X "), "Phi") = 0 And InStr(extract_from_RAS_header("*MEAS_SCAN_AXIS_X "), "Beta") = 0 Then
                    MsgBox("Phi scans are needed : " + extract_from_RAS_header("*MEAS_SCAN_AXIS_X "))
                    Exit Sub
                End If

                If InStr(extract_from_RAS_header("*MEAS_COND_AXIS_NAME_INTERNATIONAL-3 "), "Chi") > 0 Then
                    MsgBox("Chi must be on axis 3")
                    Exit Sub
                End If

                ' 2theta must stay within 0.001 of the first range's value; a larger change only
                ' warns, and the last range's value is kept.
                tet2(NBpolefigure) = CSng(extract_from_RAS_header("*MEAS_3DE_TWOTHETA_ANGLE "))
                If Nb_Ranges = 1 Then
                    tetDummy = tet2(NBpolefigure)
                ElseIf Abs(tet2(NBpolefigure) - tetDummy) > 0.001 Then
                    MsgBox(" The theta2theta value varies inside a pole figure.")
                End If

                ' tet takes axis 2's position only when that axis is named Omega; otherwise it
                ' keeps its earlier value.
                If InStr(extract_from_RAS_header("*MEAS_COND_AXIS_NAME_INTERNAL-2 "), "Omega") <> 0 Then
                    tet(NBpolefigure) = CSng(extract_from_RAS_header("*MEAS_COND_AXIS_POSITION-2 "))
                End If

                ' Collimator size is 1 unless axis 20 is the incident slit box axis, in which case
                ' its position is used; height copies width.
                XRY_Collimateur_Largeur(NBpolefigure) = 1
                If InStr(extract_from_RAS_header("*MEAS_COND_AXIS_NAME_INTERNAL-20 "), "IncidentSlitBox-_Axis") <> 0 Then
                    XRY_Collimateur_Largeur(NBpolefigure) = CSng(extract_from_RAS_header("*MEAS_COND_AXIS_POSITION-20 "))
                End If
                XRY_Collimateur_Hauteur(NBpolefigure) = XRY_Collimateur_Largeur(NBpolefigure)

                ' The memo's first three characters are taken as single-digit h, k and l, e.g.
                ' "220" gives 2, 2 and 0; two characters or fewer give indices 0.
                RA = extract_from_RAS_header("*FILE_MEMO ")
                If RA.Length > 2 Then
                    hkl(NBpolefigure, 0) = Mid(RA, 1, 1)
                    hkl(NBpolefigure, 1) = Mid(RA, 2, 1)
                    hkl(NBpolefigure, 3) = Mid(RA, 3, 1)
                Else
                    hkl(NBpolefigure, 0) = "0"
                    hkl(NBpolefigure, 1) = "0"
                    hkl(NBpolefigure, 3) = "0"
                End If

                ' Background angles are kept per figure, so the last range's values remain;
                ' background intensities are kept per range below.
                tet2bdf_inf(NBpolefigure) = CSng(extract_from_RAS_header("*MEAS_3DE_BG_LOW_ANGLE "))
                tet2bdf_sup(NBpolefigure) = CSng(extract_from_RAS_header("*MEAS_3DE_BG_HIGH_ANGLE "))
                pasphi(NBpolefigure) = CSng(extract_from_RAS_header("*MEAS_SCAN_STEP "))
                Dummy = CSng(extract_from_RAS_header("*MEAS_SCAN_START "))
                Dummy = CSng(extract_from_RAS_header("*MEAS_SCAN_STOP "))
                Nbe_cases(NBpolefigure) = CInt(extract_from_RAS_header("*MEAS_DATA_COUNT "))
                Dim DUM1 As Single, DUM2 As Single
                DUM1 = CSng(extract_from_RAS_header("*MEAS_3DE_BG_LOW_INT "))
                DUM2 = CSng(extract_from_RAS_header("*MEAS_3DE_BG_HIGH_INT "))

                ' Continuous scanning sets the per-figure flag to 1, which later drops one cell
                ' and moves every phi forward by half a step.
                If InStr(extract_from_RAS_header("*MEAS_SCAN_MODE "), "CONTINUOUS") <> 0 Then
                    Final_angle_blocx(NBpolefigure) = 1
                Else
                    Final_angle_blocx(NBpolefigure) = 0
                End If


                'AJOUT POUR PRENDRE EN COMPTE LES DERATES XRD INVERSE
                RA = Look_For_in_RAS_header("*MEAS_3DE_ALPHA_ANGLE")
                ' Past 91 ranges the per-range arrays grow, keeping their values; ReDim Preserve
                ' can only change the last dimension, which here is the range.
                If Nb_Ranges > nbe_cour_max Then
                    ReDim Preserve tet2_blocx(12, Nb_Ranges)
                    ReDim Preserve BG_Low_Intens_blocx(12, Nb_Ranges)
                    ReDim Preserve BG_High_Intens_blocx(12, Nb_Ranges)
                End If
                ' The alpha angle is found by substring, so the last header line containing the
                ' key supplies it.
                tet2_blocx(NBpolefigure, Nb_Ranges) = CSng(extract_from_RAS_header("*MEAS_3DE_ALPHA_ANGLE"))

                Do
                    CC += 1
                Loop Until InStr(Texte_Entier(CC), "*RAS_INT_START") <> 0 Or CC = Num_ligne_bloc_end(nbe_bloc)
                Start_Range_data(Nb_Ranges) = CC

                Do
                    CC += 1
                Loop Until InStr(Texte_Entier(CC), "*RAS_INT_END") <> 0 Or CC = Num_ligne_bloc_end(nbe_bloc)
                End_Range_data(Nb_Ranges) = CC

                If End_Range_data(Nb_Ranges) - Start_Range_data(Nb_Ranges) - 1 <> Nbe_cases(NBpolefigure) Then
                    MsgBox("Incompatility in the number of data")
                    Exit Sub
                End If

                If Nbe_cases(NBpolefigure) > nbe_cases_max Then
                    ReDim Preserve Phi_blocx(12, Nbe_cases(NBpolefigure))
                    ReDim Preserve intensite_blocx(91, Nbe_cases(NBpolefigure))
                End If

                ' Phi is stored per figure, so each range overwrites it and the last range's phi
                ' list serves all rings; intensities are stored per range. Each line must be phi
                ' and count separated by a single space.
                For I = Start_Range_data(Nb_Ranges) + 1 To End_Range_data(Nb_Ranges) - 1
                    Number_scans = I - Start_Range_data(Nb_Ranges)
                    Entete = Texte_Entier(I).Split(New Char() {" "c})
                    Phi_blocx(NBpolefigure, Number_scans) = CSng(Entete(0))
                    intensite_blocx(Nb_Ranges, Number_scans) = CSng(Entete(1))
                Next I

                BG_Low_Intens_blocx(NBpolefigure, Nb_Ranges) = DUM1
                BG_High_Intens_blocx(NBpolefigure, Nb_Ranges) = DUM2

            Loop Until CC > Num_ligne_bloc_end(nbe_bloc) - 5


            ' The khi step is the difference of the first two alpha angles; a negative value means
            ' alpha decreases from range to range.
            pasKhi(NBpolefigure) = tet2_blocx(NBpolefigure, 2) - tet2_blocx(NBpolefigure, 1)
            nbe_cour(NBpolefigure) = Nb_Ranges

            ' Step mode drops the last cell only when its phi passes 359, e.g. 0 to 360 step 5: 73
            ' cells become 72. Continuous mode instead always drops one cell: 72 read cells become
            ' 71.
            If Final_angle_blocx(NBpolefigure) < 0.001 Then
                If Phi_blocx(NBpolefigure, Nbe_cases(NBpolefigure)) > 359 Then
                    Nbe_cases(NBpolefigure) = Nbe_cases(NBpolefigure) - 1
                End If
            End If

            Nbe_cases(NBpolefigure) = Nbe_cases(NBpolefigure) - 1 * Final_angle_blocx(NBpolefigure)

            '-----------------------------------------------------------------------------------------
            ' on rempli les POL_Figures_EXP
            '-----------------------------------------------------------------------------------------


            If pasKhi(NBpolefigure) < 0 Then
                pasKhi(NBpolefigure) = Abs(pasKhi(NBpolefigure))
                For I = 1 To nbe_cour(NBpolefigure)
                    Nb_Scans_temp = nbe_cour(NBpolefigure) - I + 1
                    For J = 1 To Nbe_cases(NBpolefigure)
                        ' ON EST BIEN S'ASSURE QUE LE NOMBRE DE MESURES POUR PHI ET KHI EST CELUI QUE L'ON ATTEND
                        'ON A FAIT LE TEST POUR DES PLANS DE TYPE (200) et (440) en IDEM AFPC et MAINTENANT RIGAKU
                        '    LES LAGUES EN PHI SONT AUTOMATIQUEMENT ADAPTEE A KHI
                        khi2(NBpolefigure, Nb_Scans_temp, J) = tet2_blocx(NBpolefigure, I)
                        ' Continuous scans move phi to mid-step: with step 5, a recorded 0 becomes
                        ' 2.5; step scans add 0.
                        Phix2(NBpolefigure, Nb_Scans_temp, J) = Phi_blocx(NBpolefigure, J) + pasphi(NBpolefigure) * Final_angle_blocx(NBpolefigure) / 2
                        bdf_inf2(NBpolefigure, Nb_Scans_temp, J) = BG_Low_Intens_blocx(NBpolefigure, I)
                        bdf_sup2(NBpolefigure, Nb_Scans_temp, J) = BG_High_Intens_blocx(NBpolefigure, I)
                        intensite(NBpolefigure, Nb_Scans_temp, J) = intensite_blocx(I, J)
                    Next J
                Next I
            Else
                For I = 1 To nbe_cour(NBpolefigure)
                    Nb_Scans_temp = nbe_cour(NBpolefigure) - I + 1
                    For J = 1 To Nbe_cases(NBpolefigure)
                        ' ON EST BIEN S'ASSURE QUE LE NOMBRE DE MESURES POUR PHI ET KHI EST CELUI QUE L'ON ATTEND
                        'ON A FAIT LE TEST POUR DES PLANS DE TYPE (200) et (440) en IDEM AFPC et MAINTENANT RIGAKU
                        '    LES LAGUES EN PHI SONT AUTOMATIQUEMENT ADAPTEE A KHI

                        khi2(NBpolefigure, Nb_Scans_temp, J) = 90 - (tet2_blocx(NBpolefigure, I))


                        Phix2(NBpolefigure, Nb_Scans_temp, J) = Phi_blocx(NBpolefigure, J) + pasphi(NBpolefigure) * Final_angle_blocx(NBpolefigure) / 2
                        bdf_inf2(NBpolefigure, Nb_Scans_temp, J) = BG_Low_Intens_blocx(NBpolefigure, I)
                        bdf_sup2(NBpolefigure, Nb_Scans_temp, J) = BG_High_Intens_blocx(NBpolefigure, I)
                        intensite(NBpolefigure, Nb_Scans_temp, J) = intensite_blocx(I, J)
                    Next J
                Next I
            End If


            XRY_Fentes_Largeur(NBpolefigure) = 2


        Next nbe_bloc

    End Sub

    ''' <summary>
    ''' Reads one pole figure per file from a layout where each ring is a block of "*" header lines,
    ''' lines up to one containing "#Attenuator_coefficient=", and then Nbe_cases phi/count lines.
    ''' Each file is loaded whole into Texte_Entier, replacing the previous one, and block headers
    ''' are found as runs of lines starting with "*". After the blocks, rings are reversed and khi
    ''' is derived from alpha as in readPF_rigaku_RAS.
    ''' </summary>
    Public Sub readPF_rigaku_RAS_New(ByRef Nom_Fichier() As String)
        Dim M_Header(1000) As String
        Dim I, N_Scans, Number_scans As Integer
        Dim J_all As Integer
        Dim CC As Long
        Dim RA, RB As String
        Dim Dummy As Single
        Dim Entete() As String, Window As System.Windows.Forms.Form
        Dim tet2_blocx(12, 92) As Single
        Dim Phi_blocx(12, 362) As Single
        Dim BG_Low_Intens_blocx(12, 92) As Single
        Dim BG_High_Intens_blocx(12, 92) As Single
        Dim intensite_blocx(92, 362) As Single
        Dim Final_angle_blocx(12) As Single
        Dim Scan_code_blocx(12) As Single
        Dim Header1, Header2, READ_RAS_PF_EXPforce As Boolean, tetDummy As Single
        Dim tempst As String
        Dim fs As FileStream
        Dim FICLU As System.IO.StreamReader


        ' The figure count is the number of files; figure i comes from file i, so the per-figure
        ' arrays are indexed by icn.
        NBpolefigure = Nom_Fichier.GetLength(0)  ' ATTENTION CA NE POURRA MARCHER QU AVEC UN FICHIER : les N_Scans seront écrasés

        For icn = 1 To NBpolefigure
            'READ RIGAKU RAS

            'Test Number of lines 

            Dim lines As Integer = 0

            Try

                FICLU = New System.IO.StreamReader(Nom_Fichier(icn - 1))

                ' The count includes the final read that returns Nothing, so an N-line file gives
                ' N + 1, and the read loop below fills Texte_Entier(0..N) with the last element
                ' Nothing.
                Do

                    tempst = FICLU.ReadLine

                    lines += 1

                    If tempst Is Nothing Then Exit Do

                Loop

                Nb_ligne(icn) = lines

                FICLU.Close()

            Catch ex As Exception

                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")

            End Try

            ' Texte_Entier is rebuilt for each file, so blocks are located within the current file
            ' only.
            ReDim Texte_Entier(Nb_ligne(icn))

            Try

                FICLU = New System.IO.StreamReader(Nom_Fichier(icn - 1))

                For I = 0 To Nb_ligne(icn) - 1

                    Texte_Entier(I) = FICLU.ReadLine()

                Next I

                FICLU.Close()

            Catch ex As Exception

                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")

                NBpolefigure = icn - 1

                Exit For

            End Try

            ' A block is recognised by its "#Intensity_unit" line; the number of
            ' "#Attenuator_coefficient" lines must match and be nonzero, otherwise the whole
            ' method stops. Each block is one ring.
            Nb_Data_Blocs = count_all_from_RAS("#Intensity_unit")

            If count_all_from_RAS("#Attenuator_coefficient") <> Nb_Data_Blocs Or Nb_Data_Blocs = 0 Then

                MsgBox("invalid number of data bloks, please contact the TORVATRO team.") : Exit Sub

            Else

                Nb_Ranges = Nb_Data_Blocs

                nbe_cour(icn) = Nb_Data_Blocs

            End If

            ' On Place apres la premiere apparition de "*FILE_DATA_TYPE "
            CC = 0

            Start_Range_header(icn) = 0

            For nbe_bloc = 1 To nbe_cour(icn)

                End_Range_header(icn) = Start_Range_header(icn)

                For I = Start_Range_header(icn) To Nb_ligne(icn) - 1

                    If Mid(Texte_Entier(I), 1, 1) <> "*" Then Exit For

                    End_Range_header(icn) += 1

                Next I

                ReDim Header(End_Range_header(icn) - Start_Range_header(icn) - 1)

                For I = Start_Range_header(icn) To End_Range_header(icn) - 1

                    Header(I - Start_Range_header(icn)) = Texte_Entier(I)

                Next I

                ' Any type or axis mismatch here ends the whole method rather than only warning.
                If InStr(extract_from_RAS_header("*FILE_TYPE "), "RAS_RAW") = 0 Then MsgBox("This file type is not supported, please get RAS_RAW files.") : Exit Sub

                If InStr(extract_from_RAS_header("*FILE_DATA_TYPE "), "RAS_3DE_POLEFIG") = 0 Then MsgBox("No pole figures in this file.") : Exit Sub

                If InStr(extract_from_RAS_header("*MEAS_SCAN_AXIS_X "), "Phi") = 0 And InStr(extract_from_RAS_header("*MEAS_SCAN_AXIS_X "), "Beta") = 0 Then

                    MsgBox("Phi scans are needed : " + extract_from_RAS_header("*MEAS_SCAN_AXIS_X ")) : Exit Sub

                End If

                ' 2theta consistency is checked against the first block of the same file; a change
                ' only warns.
                tet2(icn) = CSng(extract_from_RAS_header("*MEAS_3DE_TWOTHETA_ANGLE "))

                If nbe_bloc = 1 Then

                    tetDummy = tet2(icn)

                ElseIf Abs(tet2(icn) - tetDummy) > 0.001 Then

                    MsgBox(" The theta2theta value varies inside a pole figure.")

                End If

                XRY_Collimateur_Largeur(icn) = 1

                If InStr(extract_from_RAS_header("*MEAS_COND_AXIS_NAME_INTERNAL-20 "), "IncidentSlitBox-_Axis") <> 0 Then

                    XRY_Collimateur_Largeur(icn) = CSng(extract_from_RAS_header("*MEAS_COND_AXIS_POSITION-20 "))

                End If

                XRY_Collimateur_Hauteur(icn) = XRY_Collimateur_Largeur(icn)

                'IMPORTANT:

                RA = extract_from_RAS_header("*FILE_MEMO ")

                If RA.Length > 2 Then

                    hkl(icn, 0) = Mid(RA, 1, 1)

                    hkl(icn, 1) = Mid(RA, 2, 1)

                    hkl(icn, 3) = Mid(RA, 3, 1)

                Else

                    hkl(icn, 0) = "0"

                    hkl(icn, 1) = "0"

                    hkl(icn, 3) = "0"

                End If

                tet2bdf_inf(icn) = CSng(extract_from_RAS_header("*MEAS_3DE_BG_LOW_ANGLE "))

                tet2bdf_sup(icn) = CSng(extract_from_RAS_header("*MEAS_3DE_BG_HIGH_ANGLE "))

                Dim DUM1 As Single = CSng(extract_from_RAS_header("*MEAS_3DE_BG_LOW_INT "))

                Dim DUM2 As Single = CSng(extract_from_RAS_header("*MEAS_3DE_BG_HIGH_INT "))

                ' The cell count comes from *MEAS_DATA_COUNT; every block reads that many lines,
                ' and the last block's count is the one kept.
                pasphi(icn) = CSng(extract_from_RAS_header("*MEAS_SCAN_STEP "))

                Dummy = CSng(extract_from_RAS_header("*MEAS_SCAN_START "))

                Dummy = CSng(extract_from_RAS_header("*MEAS_SCAN_STOP "))

                Nbe_cases(icn) = CInt(extract_from_RAS_header("*MEAS_DATA_COUNT "))

                ' Speed in deg/min becomes seconds per step: step 5 at 10 deg/min gives 5*60/10 =
                ' 30. Other units, or a zero speed, leave the raw speed value.
                timeperstep(icn) = CSng(extract_from_RAS_header("*MEAS_SCAN_SPEED "))

                '
                '** Speed => Convert to seconds by step befor change units **
                '

                If InStr(extract_from_RAS_header("*MEAS_SCAN_SPEED_UNIT "), "deg/min") > 0 And timeperstep(icn) <> 0 Then

                    timeperstep(icn) = (pasphi(icn) * 60) / timeperstep(icn)

                End If

                If InStr(extract_from_RAS_header("*MEAS_SCAN_MODE "), "CONTINUOUS") <> 0 Then

                    Final_angle_blocx(icn) = 1

                Else

                    Final_angle_blocx(icn) = 0

                End If

                'AJOUT POUR PRENDRE EN COMPTE LES DERATES XRD INVERSE

                RA = Look_For_in_RAS_header("*MEAS_3DE_ALPHA_ANGLE")

                tet2_blocx(icn, nbe_bloc) = CSng(extract_from_RAS_header(RA))

                tet2_blocx(icn, nbe_bloc) = CSng(extract_from_RAS_header("*MEAS_3DE_ALPHA_ANGLE"))

                ' On Place apres la premiere apparition de "#Attenuator_coefficient="

                CC = End_Range_header(icn)

                ' Data start on the line after the first "#Attenuator_coefficient=" found after
                ' the header and run for exactly Nbe_cases lines; no end marker is checked.
                Do

                    CC += 1

                Loop Until InStr(Texte_Entier(CC), "#Attenuator_coefficient=") <> 0 Or CC = Nb_ligne(icn)


                Start_Range_data(nbe_bloc) = CC + 1

                End_Range_data(nbe_bloc) = Start_Range_data(nbe_bloc) + Nbe_cases(icn)


                For I = Start_Range_data(nbe_bloc) To End_Range_data(nbe_bloc) - 1

                    N_Scans = I - Start_Range_data(nbe_bloc) + 1

                    ' Each data line is split on single spaces: token 0 is phi, token 1 the count;
                    ' phi is kept per file, so the last block's phi list serves every ring.
                    Entete = Texte_Entier(I).Split(" "c)

                    Phi_blocx(icn, N_Scans) = CSng(Entete(0))

                    intensite_blocx(nbe_bloc, N_Scans) = CSng(Entete(1))


                Next I

                BG_Low_Intens_blocx(icn, nbe_bloc) = DUM1

                BG_High_Intens_blocx(icn, nbe_bloc) = DUM2

                Start_Range_header(icn) = End_Range_data(nbe_bloc)

            Next nbe_bloc

            '
            pasKhi(icn) = tet2_blocx(icn, 2) - tet2_blocx(icn, 1)

            ' Same cell trimming as readPF_rigaku_RAS: 73 step-mode cells ending at 360 become 72,
            ' and continuous mode drops one cell.
            If Final_angle_blocx(icn) < 0.001 Then

                If Phi_blocx(icn, Nbe_cases(icn)) > 359 Then
                    Nbe_cases(icn) = Nbe_cases(icn) - 1

                End If

            End If

            Nbe_cases(icn) = Nbe_cases(icn) - 1 * Final_angle_blocx(icn)

            If pasKhi(icn) < 0 Then

                pasKhi(icn) = Abs(pasKhi(icn))


                For nbe_bloc = 1 To nbe_cour(icn)

                    J_all = nbe_cour(icn) - nbe_bloc + 1

                    For J = 1 To Nbe_cases(icn)

                        ' Decreasing alpha keeps khi equal to alpha, increasing alpha gives 90
                        ' minus alpha, and block b lands in ring nbe_cour - b + 1.
                        khi2(icn, J_all, J) = tet2_blocx(icn, nbe_bloc)

                        Phix2(icn, J_all, J) = Phi_blocx(icn, J) + pasphi(icn) * Final_angle_blocx(icn) / 2

                        bdf_inf2(icn, J_all, J) = BG_Low_Intens_blocx(icn, nbe_bloc)

                        bdf_sup2(icn, J_all, J) = BG_High_Intens_blocx(icn, nbe_bloc)

                        intensite(icn, J_all, J) = intensite_blocx(nbe_bloc, J)

                    Next J

                Next nbe_bloc

            Else

                For nbe_bloc = 1 To nbe_cour(icn)

                    J_all = nbe_cour(icn) - nbe_bloc + 1

                    For J = 1 To Nbe_cases(icn)

                        khi2(icn, J_all, J) = 90 - tet2_blocx(icn, nbe_bloc)

                        Phix2(icn, J_all, J) = Phi_blocx(icn, J) + pasphi(icn) * Final_angle_blocx(icn) / 2

                        bdf_inf2(icn, J_all, J) = BG_Low_Intens_blocx(icn, nbe_bloc)

                        bdf_sup2(icn, J_all, J) = BG_High_Intens_blocx(icn, nbe_bloc)

                        intensite(icn, J_all, J) = intensite_blocx(nbe_bloc, J)

                    Next J

                Next nbe_bloc

            End If

            XRY_Fentes_Largeur(icn) = 2

        Next icn

    End Sub


    ''' <summary>
    ''' Reads theta-2theta profile scans from the text that read_rigaku_RAS loaded: every
    ''' header/intensity range is one scan at its own khi and phi, while the instrument values
    ''' (radius, wavelengths, tube, current, voltage, step, range, count, time per step) are
    ''' overwritten by each range, so the last range's values apply to every scan in
    ''' Convert_to_TORVATRO_Prof. Failed searches and the type, axis and count checks leave the
    ''' method with the scans read so far.
    ''' </summary>
    Public Sub readProfil_rigaku_RAS(ByVal Nom_Fichier As String)
        Dim M_Header(400) As String
        Dim I, N_Scans, Nb_Headers As Integer
        Dim CC As Long
        Dim RA As String, RB As String
        Dim Entete(1000) As String, Window As System.Windows.Forms.Form
        Dim tet2_blocx(12, 92) As Single
        Dim Phi_blocx(12, 362) As Single
        Dim BG_Low_Intens_blocx(12, 92) As Single
        Dim BG_High_Intens_blocx(12, 92) As Single
        Dim intensite_blocx(92, 362) As Single
        Dim Header1, Header2 As Boolean
        Dim tempst As String
        Dim fs As FileStream

        CC = -1
        Nb_Ranges = 0
        ' Rows for PRF_intensTOUT: the number of header starts in the whole text, so every range
        ' fits whatever block it sits in.
        Nb_Headers = count_all_from_RAS("*RAS_HEADER_START")

        ' Ranges are numbered from 1 across all blocks, so PRF_Khi, PRF_Phi and the intensity rows
        ' run continuously through the text.
        For nbe_bloc = 0 To Nb_Data_Blocs - 1

            Do
                Nb_Ranges += 1

                ' Grows the per-scan khi and phi arrays by one, keeping earlier values; a scan
                ' whose axis 4 or 5 is not named Chi or Phi keeps 0 there.
                ReDim Preserve PRF_Khi(Nb_Ranges)
                ReDim Preserve PRF_Phi(Nb_Ranges)


                Do
                    CC += 1
                Loop Until InStr(Texte_Entier(CC), "*RAS_HEADER_START") <> 0 Or CC = Num_ligne_bloc_end(nbe_bloc)

                ' No further header in this block ends the whole method, not just the block.
                If CC = Num_ligne_bloc_end(nbe_bloc) Then Exit Sub

                Start_Range_header(Nb_Ranges) = CC

                Do
                    CC += 1
                Loop Until InStr(Texte_Entier(CC), "*RAS_HEADER_END") <> 0 Or CC = Num_ligne_bloc_end(nbe_bloc)

                If CC = Num_ligne_bloc_end(nbe_bloc) Then Exit Sub

                End_Range_header(Nb_Ranges) = CC

                ReDim Header(End_Range_header(Nb_Ranges) - Start_Range_header(Nb_Ranges))

                For I = Start_Range_header(Nb_Ranges) To End_Range_header(Nb_Ranges)
                    Header(I - Start_Range_header(Nb_Ranges)) = Texte_Entier(I)
                Next I

                If InStr(extract_from_RAS_header("*FILE_TYPE "), "RAS_RAW") = 0 Then
                    MsgBox("This file type is not supported, please get RAS_RAW files.")
                    Exit Sub
                End If

                If InStr(extract_from_RAS_header("*MEAS_SCAN_UNIT_X "), "deg") = 0 Then MsgBox("The angular unit should be degres.")

                ' Accepts any scan axis containing "TwoTheta", which also covers "TwoThetaTheta".
                If InStr(extract_from_RAS_header("*MEAS_SCAN_AXIS_X_INTERNAL "), "TwoThetaTheta") = 0 And InStr(extract_from_RAS_header("*MEAS_SCAN_AXIS_X_INTERNAL "), "TwoTheta") = 0 Then
                    MsgBox("Theta-2theta scans are needed : " + Texte_Entier(I))
                    Exit Sub
                End If

                PRF_Rayon_gonio = CSng(extract_from_RAS_header("*HW_GONIOMETER_RADIUS-0 "))
                PRF_Target_Name = extract_from_RAS_header("*HW_XG_TARGET_NAME")
                PRF_Long_Onde_Alpha1 = CSng(extract_from_RAS_header("*HW_XG_WAVE_LENGTH_ALPHA1 "))
                PRF_Long_Onde_Alpha2 = CSng(extract_from_RAS_header("*HW_XG_WAVE_LENGTH_ALPHA2 "))
                ' The mean wavelength weights alpha1 twice: alpha1 1.0 and alpha2 1.3 give (2.0 +
                ' 1.3)/3 = 1.1.
                PRF_Long_Onde_Moy = (2 * PRF_Long_Onde_Alpha1 + PRF_Long_Onde_Alpha2) / 3
                PRF_Long_Onde_Beta = CSng(extract_from_RAS_header("*HW_XG_WAVE_LENGTH_BETA "))
                PRF_mA = CSng(extract_from_RAS_header("*MEAS_COND_XG_CURRENT "))
                PRF_kV = CSng(extract_from_RAS_header("*MEAS_COND_XG_VOLTAGE "))
                PRF_Pas2theta = CSng(extract_from_RAS_header("*MEAS_SCAN_STEP "))
                PRF_2theta_Ini = CSng(extract_from_RAS_header("*MEAS_SCAN_START "))
                PRF_2theta_Fin = CSng(extract_from_RAS_header("*MEAS_SCAN_STOP "))
                PRF_Nb_Donnees_lu = CInt(extract_from_RAS_header("*MEAS_DATA_COUNT "))


                If InStr(extract_from_RAS_header("*MEAS_COND_AXIS_NAME_INTERNATIONAL-4 "), "Chi") <> 0 Then _
                    PRF_Khi(Nb_Ranges) = CSng(extract_from_RAS_header("*MEAS_COND_AXIS_POSITION-4 "))
                If InStr(extract_from_RAS_header("*MEAS_COND_AXIS_NAME_INTERNATIONAL-5 "), "Phi") <> 0 Then _
                    PRF_Phi(Nb_Ranges) = CSng(extract_from_RAS_header("*MEAS_COND_AXIS_POSITION-5 "))


                Dim res_SingleScanSpeed As Single
                res_SingleScanSpeed = CSng(extract_from_RAS_header("*MEAS_SCAN_SPEED "))
                RB = extract_from_RAS_header("*MEAS_SCAN_SPEED_UNIT ")

                ' Time per step from the scan speed, matched on the exact unit text: step 0.02 at
                ' 2 deg/min gives 0.6 s, step 0.02 at 0.1 deg/s gives 0.2 s; any other unit gives
                ' 1.
                Select Case RB
                    Case "deg/min" : PRF_Temps_PPas = PRF_Pas2theta * 60 / res_SingleScanSpeed
                    Case "deg/s" : PRF_Temps_PPas = PRF_Pas2theta / res_SingleScanSpeed
                    Case Else : PRF_Temps_PPas = 1
                End Select

                ' On Place apres la premiere apparition de "*RAS_INT_START"
                Do
                    CC += 1
                Loop Until InStr(Texte_Entier(CC), "*RAS_INT_START") <> 0 Or CC = Num_ligne_bloc_end(nbe_bloc)
                Start_Range_data(Nb_Ranges) = CC

                Do
                    CC += 1
                Loop Until InStr(Texte_Entier(CC), "*RAS_INT_END") <> 0 Or CC = Num_ligne_bloc_end(nbe_bloc)
                End_Range_data(Nb_Ranges) = CC

                ' Counts lines strictly between the markers, as in readPF_rigaku_RAS.
                If End_Range_data(Nb_Ranges) - Start_Range_data(Nb_Ranges) - 1 <> PRF_Nb_Donnees_lu Then
                    MsgBox("Incompatility in the number of data")
                    Exit Sub
                End If

                ' ReDim Preserve can only change the last dimension, so the row count stays
                ' Nb_Headers and the columns follow the current data count.
                ReDim Preserve PRF_intensTOUT(Nb_Headers, PRF_Nb_Donnees_lu) '[ligne,colonne]

                For I = Start_Range_data(Nb_Ranges) + 1 To End_Range_data(Nb_Ranges) - 1
                    N_Scans = I - Start_Range_data(Nb_Ranges)
                    ' Leading blanks are trimmed before splitting on single spaces; token 1 is the
                    ' intensity, and 2theta is rebuilt later from start and step rather than read.
                    Entete = LTrim(Texte_Entier(I)).Split(" "c)
                    PRF_intensTOUT(Nb_Ranges - 1, N_Scans) = CSng(Entete(1))
                Next I

            Loop Until CC > Num_ligne_bloc_end(nbe_bloc) - 5

        Next nbe_bloc

        ' The information window is opened, filled and closed in one go, after all blocks are
        ' read.
        My.Forms.Information.Affiche_MSG("Information", "Information is extracted from the RIGAKU_RAS data file", False)
        My.Forms.Information.Ajoute_Information("A new TORVATRO file is written and saved.")
        System.Windows.Forms.Application.DoEvents()
        My.Forms.Information.Close()

    End Sub

    ''' <summary>
    ''' Loads every file into Texte_Entier back to back, checks each file's first, second and last
    ''' lines, records where each *RAS_DATA_START and *RAS_DATA_END sits, and sets Code_Scan from
    ''' the scan axis of the headers. It only prepares the text: readPF_rigaku_RAS or
    ''' readProfil_rigaku_RAS then parse the blocks. A failed line check reports, sets NBpolefigure
    ''' to 0 and returns.
    ''' </summary>
    Public Sub read_rigaku_RAS(ByRef Code_Scan As Integer, ByVal Nom_Fichier() As String)

        Dim CC As Long, RA As String, RB As String, Valeurs As String
        Dim fs As FileStream
        Dim I, J As Integer

        ' TOUS LES FICHIERS DOIVENT AVOIR LE MÊME NOMBRE DE LIGNES
        For J = 0 To Nom_Fichier.Count - 1
            ' A file that cannot be read only warns here; its Nb_ligne entry keeps whatever value
            ' it held.
            Try
                Dim FICLU As New System.IO.StreamReader(Nom_Fichier(J))

                'Calculate number of lines in the file

                Dim lines As Integer = 0
                Do
                    Valeurs = FICLU.ReadLine
                    lines += 1
                    If Valeurs Is Nothing Then Exit Do
                Loop
                Nb_ligne(J) = lines
                FICLU.Close()
            Catch ex As Exception
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            End Try
        Next

        ' Texte_Entier is sized from the summed counts, each one above the real line count, which
        ' leaves room for the Nothing read at the end of every file.
        Nb_Ligne_Max = 0
        For J = 0 To Nom_Fichier.Count - 1
            Nb_Ligne_Max += Nb_ligne(J)
            If Nb_ligne(J) < 20 Then
                MsgBox("The number of detected lines is very low, please check your data file : " + Nom_Fichier(J).ToString, MsgBoxStyle.Information, "TORVATRO")
            End If
        Next

        ReDim Texte_Entier(Nb_Ligne_Max)
        CC = 0
        ' Puis on récup les données. La premiere loop n'est qu'une sécurité.
        For J = 0 To Nom_Fichier.Count - 1
            Try

                Dim FICLU As New System.IO.StreamReader(Nom_Fichier(J))

                For I = 0 To Nb_ligne(J) - 1

                    ' File J is placed from offset CC; after the checks below CC moves to the slot
                    ' after its last real line, so the next file overwrites the Nothing read at
                    ' this file's end; a 100-line file moves CC on by 100.
                    Texte_Entier(CC + I) = FICLU.ReadLine

                Next I

                FICLU.Close()

            Catch ex As Exception

                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")

                Exit Sub

            End Try

            'Get rid of the last lines if they are empty
            I = -1
            ' Steps back over slots holding Nothing, that is, reads past the end of the file; a
            ' blank line read as "" is not stepped over. For a 100-line file Nb_ligne is 101, two
            ' Nothing slots are passed, and it becomes 99, the offset of the last line.
            Do
                I += 1
            Loop While Texte_Entier(CC + Nb_ligne(J) - I) Is Nothing
            Nb_ligne(J) = Nb_ligne(J) - I

            If InStr(Texte_Entier(CC), "*RAS_DATA_START") = 0 Then
                MsgBox("The first line sould contain ""*RAS_DATA_START"", please check your data file.", MsgBoxStyle.Information, "TORVATRO")
                NBpolefigure = 0 : Exit Sub

            ElseIf InStr(Texte_Entier(CC + 1), "*RAS_HEADER_START") = 0 Then
                MsgBox("The second line sould contain ""*RAS_HEADER_START"", please check your data file.", MsgBoxStyle.Information, "TORVATRO")
                NBpolefigure = 0 : Exit Sub

            ElseIf InStr(Texte_Entier(CC + Nb_ligne(J)), "*RAS_DATA_END") = 0 Then
                MsgBox("The last line should contain ""*RAS_DATA_END"", please check your data file.", MsgBoxStyle.Information, "TORVATRO")
                NBpolefigure = 0 : Exit Sub
            Else
                CC = CC + Nb_ligne(J) + 1
            End If
        Next

        Nb_Data_Blocs = count_all_from_RAS("*RAS_DATA_START")

        RA = count_from_RAS("*RAS_DATA_START")
        Dim values(1000) As String
        values = RA.Split(";"c) 'Seul caractère interdit dans une ligne de rigaku
        Nb_Data_Blocs = values.Length - 1
        ReDim Num_ligne_bloc_start(Nb_Data_Blocs), Num_ligne_bloc_end(Nb_Data_Blocs)

        For I = 0 To Nb_Data_Blocs - 1
            Num_ligne_bloc_start(I) = CInt(values(I))
        Next

        ' End positions pair with start positions by order: the Nth *RAS_DATA_END line closes
        ' block N.
        RA = count_from_RAS("*RAS_DATA_END")
        values = RA.Split(";"c) 'Seul caractère interdit dans une ligne de rigaku
        For I = 0 To Nb_Data_Blocs - 1
            Num_ligne_bloc_end(I) = CInt(values(I))
        Next

        ' Checks the first Nb_Data_Blocs headers found in the text, in order, which need not be
        ' one per block when a block has several ranges. Code_Scan ends as 1 for a theta-2theta
        ' axis and 2 for Phi or Beta according to the last header checked; an empty axis value
        ' sets 0 and stops, and any other value leaves Code_Scan as passed in.
        CC = 0
        For J = 0 To Nb_Data_Blocs - 1
            Nb_Ranges = 1
            Do
                CC += 1
            Loop Until InStr(Texte_Entier(CC), "*RAS_HEADER_START") <> 0 Or CC = Nb_Ligne_Max
            If CC = Nb_Ligne_Max Then
                MsgBox(" Could not find '*RAS_HEADER_START' in the RAS files")
            Else
                Start_Range_header(Nb_Ranges) = CC

                Do
                    CC += 1
                Loop Until InStr(Texte_Entier(CC), "*RAS_HEADER_END") <> 0 Or CC = Nb_Ligne_Max
                If CC = Nb_Ligne_Max Then
                    MsgBox(" Could not find '*RAS_HEADER_END' in the RAS file")
                Else
                    End_Range_header(Nb_Ranges) = CC

                    ReDim Header(End_Range_header(Nb_Ranges) - Start_Range_header(Nb_Ranges))
                    For I = Start_Range_header(Nb_Ranges) To End_Range_header(Nb_Ranges)
                        Header(I - Start_Range_header(Nb_Ranges)) = Texte_Entier(I)
                    Next I

                    If InStr(extract_from_RAS_header("*FILE_TYPE "), "RAS_RAW") = 0 Then
                        MsgBox("This file type is not supported, please get RAS_RAW files.")
                    End If

                    RA = extract_from_RAS_header("*MEAS_SCAN_AXIS_X_INTERNAL ")
                    Select Case RA
                        Case "TwoThetaTheta", "TwoTheta" : Code_Scan = 1

                        Case "Phi", "Beta" : Code_Scan = 2
                        Case "" : Code_Scan = 0 : MsgBox("No 'Phi' scans neither 'TwoThetaTheta' scans in this file") : Exit Sub

                    End Select
                End If
            End If
        Next


    End Sub

    ''' <summary>
    ''' Builds a position key for an axis in the current Header. It reads each
    ''' "*MEAS_COND_AXIS_NAME_INTERNAL-n " value into Header_lu(n), records in Order the axis number
    ''' carrying each known name, takes J as the axis whose name equals code, or 11 if none does,
    ''' and returns "*MEAS_COND_AXIS_POSITION-" &amp; Order(J) &amp; " ". Callers pass
    ''' "*MEAS_3DE_ALPHA_ANGLE", which equals no axis name, so J is 11: with Alpha on axis 7 the
    ''' result is "*MEAS_COND_AXIS_POSITION-7 ", without an Alpha axis it names axis 0.
    ''' </summary>
    Private Function Look_For_in_RAS_header(ByVal code As String) As String
        Dim Header_lu(100) As String
        Dim Order(100) As Integer
        Dim num_order As Integer
        Dim I, J, num_case As Integer
        Dim res As String

        ' num_order counts axis-name lines; axes are taken to be numbered 0 to num_order - 1, and
        ' Header_lu and Order have room for indexes 0-100.
        num_order = 0
        For I = 0 To Header.Length - 1
            If InStr(Header(I), "*MEAS_COND_AXIS_NAME_INTERNAL") <> 0 Then num_order += 1
        Next I

        For I = 0 To Header.Length - 1
            For J = 0 To num_order - 1
                If InStr(Header(I), "*MEAS_COND_AXIS_NAME_INTERNAL-" + J.ToString + " ") <> 0 Then
                    Header_lu(J) = Extract_text(Header(I))
                End If
            Next J
        Next I


        ' Order slot 11 receives the axis number named "Alpha", which is the slot used when code
        ' matches no axis name.
        For I = 0 To num_order - 1

            Select Case Header_lu(I)

                Case "TwoThetaTheta"
                    Order(0) = I
                Case "TwoTheta"
                    Order(1) = I
                Case "Omega"
                    Order(2) = I
                Case "Chi"
                    Order(3) = I
                Case "Phi"
                    Order(4) = I
                Case "Z" : Order(5) = I
                Case "X" : Order(6) = I
                Case "Y" : Order(7) = I
                Case "TwoThetaOmega" : Order(8) = I
                Case "TwoThetaChi" : Order(9) = I
                Case "TwoThetaChiPhi" : Order(10) = I
                Case "Alpha" : Order(11) = I
                Case "Beta" : Order(12) = I
                Case "ThetaS" : Order(13) = I
                Case "ThetaD" : Order(14) = I
                Case "Ts" : Order(15) = I
                Case "CBO" : Order(16) = I
                Case "CBO-M" : Order(17) = I
                Case "IncidentSollerSlit" : Order(18) = I
                Case "IncidentSlitBox" : Order(19) = I
                Case "IncidentSlitBox-_Axis" : Order(20) = I
                Case "Zs" : Order(21) = I
                Case "IncidentMonochromator" : Order(22) = I
                Case "IncidentAxdSlit" : Order(23) = I
                Case "CenterSlit" : Order(24) = I
                Case "Filter" : Order(25) = I
                Case "ReceivingSlitBox1" : Order(26) = I
                Case "ReceivingSlitBox2" : Order(27) = I
                Case "ReceivingOptics" : Order(28) = I
                Case "ReceivingSollerSlit" : Order(29) = I
                Case "ReceivingAxdSlit" : Order(30) = I
                Case "ReceivingSlitBox1-_Axis" : Order(31) = I
                Case "ReceivingSlitBox2-_Axis" : Order(32) = I
                Case "ReceivingSlitBox2-Zd" : Order(33) = I
                Case "Attenuator" : Order(34) = I
                Case "CounterMonochromator" : Order(35) = I
                Case "CounterSlit" : Order(36) = I
                Case "TwoThetaB" : Order(37) = I
                Case "AlphaR" : Order(38) = I
                Case "BetaR" : Order(39) = I
                Case "IncidentPrimary" : Order(40) = I
                Case "PHA" : Order(41) = I
                Case "PSA" : Order(42) = I
                Case "Zr" : Order(43) = I
                Case "RE_ShutterAXrayOnTime" : Order(44) = I
                Case "RE_ShutterATimes" : Order(45) = I
                Case "RE_ShutterAOpenCloseTime" : Order(46) = I
                Case "RE_ShutterACloseOpenTime" : Order(47) = I

                Case "RE_ShutterBXrayOnTime" : Order(48) = I
                Case "RE_ShutterBTimes" : Order(49) = I
                Case "RE_ShutterBOpenCloseTime" : Order(50) = I
                Case "RE_ShutterBCloseOpenTime" : Order(51) = I
                Case "RE_EnclosureTemp" : Order(52) = I
                Case "RE_EnclosureHummidity" : Order(53) = I
                Case "RE_CabinetTemp" : Order(54) = I
            End Select
        Next I

        J = 11
        For num_case = 0 To num_order - 1
            If Header_lu(num_case) = code Then J = num_case : Exit For
        Next num_case

        res = "*MEAS_COND_AXIS_POSITION-" + Trim(Order(J).ToString) + " "
        Look_For_in_RAS_header = res
    End Function


    ''' <summary>
    ''' Substring search over all Header lines; the last line containing code wins and an absent key
    ''' gives "". The trailing space in most keys keeps "-2 " from matching "-20 ".
    ''' </summary>
    Private Function extract_from_RAS_header(ByVal code As String) As String

        Dim res As String
        Dim I As Integer

        res = ""
        For I = 0 To Header.Length - 1
            If InStr(Header(I), code) <> 0 Then
                res = Extract_text(Header(I))
            End If
        Next I
        extract_from_RAS_header = res

    End Function

    ''' <summary>
    ''' Counts every element of Texte_Entier containing code anywhere in the line; elements holding
    ''' Nothing never match.
    ''' </summary>
    Private Function count_all_from_RAS(ByVal code As String) As Integer

        Dim res As Integer
        Dim I As Integer

        res = 0
        For I = 0 To Texte_Entier.GetLength(0) - 1
            If InStr(Texte_Entier(I), code) <> 0 Then
                res += 1
            End If
        Next I
        count_all_from_RAS = res

    End Function

    ''' <summary>
    ''' Returns the zero-based indexes of matching lines, each followed by ";", e.g. "0;250;";
    ''' read_rigaku_RAS splits this to locate blocks.
    ''' </summary>
    Private Function count_from_RAS(ByVal code As String) As String

        Dim res As String
        Dim I As Integer

        res = ""
        For I = 0 To Texte_Entier.GetLength(0) - 1
            If InStr(Texte_Entier(I), code) <> 0 Then
                res = res + I.ToString + ";"
            End If
        Next I
        count_from_RAS = res

    End Function

    ''' <summary>
    ''' Returns everything from the first double quote on with all quotes removed: a line ending in
    ''' "Phi" in quotes gives Phi, and a line with no quote gives "".
    ''' </summary>
    Private Function Extract_text(ByVal Ligne As String) As String   ' pas extract_reel conserve pour extraire le 2th du PHA

        Dim Lu_cc As String, I As Integer
        'extrait la valeur reelle du champs 1

        Lu_cc = ""
        For I = 1 To Len(Ligne)
            'recherche la "
            If Mid(Ligne, I, 1) = """" Then Exit For
        Next I
        For J = I To Len(Ligne)
            'recherche la "
            If Mid(Ligne, J, 1) <> """" Then
                Lu_cc = Lu_cc + Mid(Ligne, J, 1)
            End If
        Next J
        Extract_text = Lu_cc
    End Function

    ''' <summary>
    ''' Same quote stripping as Extract_text; the result is converted to Integer on return, so
    ''' non-numeric text raises an exception.
    ''' </summary>
    Private Function Extract_integer(ByVal Ligne As String) As Integer

        Dim Lu_cc As String, I As Integer
        'extrait la valeur entiere du champs 1
        Lu_cc = ""
        For I = 1 To Len(Ligne)
            'recherche la "
            If Mid(Ligne, I, 1) = """" Then Exit For
        Next I
        For J = I To Len(Ligne)
            'recherche la "
            If Mid(Ligne, J, 1) <> """" Then
                Lu_cc = Lu_cc + Mid(Ligne, J, 1)
            End If
        Next J

        Extract_integer = Lu_cc
    End Function
    ''' <summary>
    ''' Same quote stripping as Extract_text, converted to Single on return.
    ''' </summary>
    Private Function Extract_reel(ByVal Ligne As String) As Single

        Dim Lu_cc As String, I As Integer

        'extrait la valeur reelle du champs 1

        Lu_cc = ""
        For I = 1 To Len(Ligne)
            'recherche la "
            If Mid(Ligne, I, 1) = """" Then Exit For
        Next I

        For J = I To Len(Ligne)
            'recherche la "
            If Mid(Ligne, J, 1) <> """" Then
                Lu_cc = Lu_cc + Mid(Ligne, J, 1)
            End If
        Next J

        Extract_reel = Lu_cc
    End Function

    ''' <summary>
    ''' Keeps a character unless it is a space followed by another space, so each run of spaces
    ''' shrinks to its last space: "a   b" gives "a b", and a leading run also shrinks to one space,
    ''' which callers then Trim.
    ''' </summary>
    Public Shared Function vireespace(ByRef letext As String) As String
        Dim nouv_ligne As String
        Dim Comment As String
        Dim i, j As Integer
        nouv_ligne = ""
        j = Len(letext)

        ' Mid past the end returns "", so the last character is always kept.
        For i = 1 To j
            If Mid(letext, i, 1) <> " " Or Mid(letext, i + 1, 1) <> " " Then
                nouv_ligne = nouv_ligne + Mid(letext, i, 1)
            End If
        Next i
        vireespace = nouv_ligne

    End Function

#End Region

#Region " Convertions to TORVATRO latest format "

    ''' <summary>
    ''' Copies this instance's profile start, step and end 2theta into a new SELBEVEL_DT2; the
    ''' values come from the object the method is called on.
    ''' </summary>
    Public Function Convert_to_DT2(ByVal Le_RAS As RIGAKU_FILE) As SELBEVEL_DT2

        Dim Le_DT2 As New SELBEVEL_DT2

        With Le_DT2
            .ThetaTwoTheta_ini = PRF_2theta_Ini
            .ThetaTwoTheta_step = PRF_Pas2theta
            .ThetaTwoTheta_end = PRF_2theta_Fin
        End With

        Return Le_DT2

    End Function

    ''' <summary>
    ''' Builds a PROF with one scan per range read by readProfil_rigaku_RAS, each carrying the
    ''' single set of instrument values and adding les_Phases item 0, a default cubic phase, to its
    ''' own Phases. Each scan's 2theta grid is rebuilt as start + step*i, and its intensities come
    ''' from row i of PRF_intensTOUT. Any exception ends the build and the structure made so far is
    ''' returned.
    ''' </summary>
    Public Function Convert_to_TORVATRO_Prof() As PROF

        Dim La_Structure As PROF, Scan_Tampon As Scan, Structure_Phase_Tampon As Structure_Phase
        Dim titre_general As String

        La_Structure = New PROF
        Try

            With La_Structure
                ' Nb_Ranges must still hold the count from readProfil_rigaku_RAS; khi and phi move
                ' from its 1-based arrays into 0-based ones.
                .Nb_Scans = Nb_Ranges
                .NB_Zones = 1
                ReDim .khi(.Nb_Scans - 1)
                ReDim .phi(.Nb_Scans - 1)
                titre_general = "Imported from Rigaku RAS file"
                ' Echantillon gets the title one character per slot; slots past the title's length
                ' receive empty strings from Mid.
                For I = 0 To 59
                    .Echantillon(I) = Mid(titre_general, I + 1, 1)
                Next I
                .type_scan = 1
                .Num_Manip = 1

                For I = 0 To .Nb_Scans - 1
                    .khi(I) = PRF_Khi(I + 1)
                    .phi(I) = PRF_Phi(I + 1)
                Next I

                .Rayon_gonio = PRF_Rayon_gonio
                Structure_Phase_Tampon = New Structure_Phase
                Structure_Phase_Tampon.Set_Phase_to_default_Cubic()

                .les_Phases.Add(Structure_Phase_Tampon)

                For num_step = 0 To .Nb_Scans - 1
                    Scan_Tampon = New Scan
                    With Scan_Tampon
                        .Nb_Donnees_lu = PRF_Nb_Donnees_lu
                        .Zone_Index = 1

                        ReDim .X_intensTOUT(.Nb_Donnees_lu - 1)
                        ReDim .Deux_theta(.Nb_Donnees_lu - 1)
                        ReDim .I_Calcul(.Nb_Donnees_lu - 1)
                        ReDim .DeuxTheta_Calcul(.Nb_Donnees_lu - 1)
                        ReDim .BkGd_intens(.Nb_Donnees_lu - 1)
                        ReDim .BkGd_2theta(.Nb_Donnees_lu - 1)

                        .mA = PRF_mA
                        .kV = PRF_kV
                        ' Tube takes up to the first four characters of the target name.
                        For I = 0 To Min(PRF_Target_Name.Length - 1, 3)
                            .tube(I) = Mid(PRF_Target_Name, I + 1, 1)
                        Next I
                        .Long_Onde_Moy = PRF_Long_Onde_Moy
                        .Long_Onde_Ka1 = PRF_Long_Onde_Alpha1
                        .Long_Onde_Ka2 = PRF_Long_Onde_Alpha2
                        .Long_Onde_Kb = PRF_Long_Onde_Beta
                        .Ratio_Long_Onde = 0.5
                        .Temps_PPas = PRF_Temps_PPas
                        ' With start 20 and step 0.02, point i sits at 20 + 0.02i, and its
                        ' intensity is column i + 1 because PRF_intensTOUT columns are 1-based.
                        For step_2theta = 0 To .Nb_Donnees_lu - 1
                            .Deux_theta(step_2theta) = PRF_2theta_Ini + PRF_Pas2theta * step_2theta
                            .X_intensTOUT(step_2theta) = PRF_intensTOUT(num_step, step_2theta + 1)
                        Next step_2theta

                        .Deux_theta_Ini = .Deux_theta(0)
                        .Deux_theta_Fin = .Deux_theta(.Nb_Donnees_lu - 1)

                        .ROI_deb = .Deux_theta(0)
                        .ROI_fin = .Deux_theta(.Nb_Donnees_lu - 1)

                        .ROI_Indice_debut = 1
                        .ROI_Indice_fin = .Nb_Donnees_lu

                        .Deux_theta_Offset = 0.0

                        .Phi = PRF_Phi(num_step + 1)
                        .Khi = PRF_Khi(num_step + 1)
                        .Fit_nb_phase = 1

                        Structure_Phase_Tampon = La_Structure.les_Phases.Item(0)

                        .Phases.Add(Structure_Phase_Tampon)

                        .Fit_Nb_Calls = 5000
                        .Fit_Loops = 5
                        .Fit_Big_Loops = 5
                        .Fit_precision = 0.00001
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

                        ' The default fit window runs from the third point to the third from last,
                        ' so a scan needs at least three points; fewer raise an exception that
                        ' ends the whole conversion.
                        .Fit_peak_deb(0, 0) = .Deux_theta(2)
                        .Fit_peak_fin(0, 0) = .Deux_theta(.Nb_Donnees_lu - 3)
                        .Fit_hkl(0, 0, 0) = 1
                        .Fit_hkl(0, 0, 1) = 1
                        .Fit_hkl(0, 0, 3) = 1
                        .fit_delta_FWHM(0, 0) = 50
                        .fit_delta_intens(0, 0) = 50
                    End With
                    .les_scans.Add(Scan_Tampon)
                Next num_step
                .Nb_Phases = .les_Phases.Count

            End With


        Catch ex As Exception

        End Try

        Return La_Structure

    End Function

    ''' <summary>
    ''' Builds an XIPF with a default cubic phase and one EXP pole figure per held figure, copying
    ''' the grids into arrays bounded by ring and cell count, so loops run from 1 and index 0 stays
    ''' empty, and setting every correction coefficient to 1.
    ''' </summary>
    Public Function Convert_to_TORVATRO() As XIPF

        Dim Le_XIPF = New XIPF
        Dim Pole_Figure_Tampon As Pole_Figure
        Dim I As Integer
        With Le_XIPF.Lo_Sample.la_Phase
            .Set_Phase_to_default_Cubic()
            .rempli_structure_phase_from_space_groupe(.Spatial_Grp)
        End With

        Le_XIPF.NBpolefigure = NBpolefigure


        For I = 1 To NBpolefigure
            Pole_Figure_Tampon = New Pole_Figure
            With Pole_Figure_Tampon
                .PF_Type = "EXP"
                .Regular_Grid = True
                .Nbe_Cour = nbe_cour(I)
                .Nbe_Cases = Nbe_cases(I)
                .hkl(0) = hkl(I, 0)
                .hkl(1) = hkl(I, 1)
                .hkl(3) = hkl(I, 3)
                .tet = tet(I)
                .tet2 = tet2(I)
                .PasKhi = pasKhi(I)
                .PasPhi = pasphi(I)
                .tet2bdf_inf = tet2bdf_inf(I)
                .tet2bdf_sup = tet2bdf_sup(I)
                ' Max_Khi is the khi of the last ring's first cell, e.g. 75 when rings run from 0
                ' to 75 in steps of 5.
                .Max_Khi = khi2(I, nbe_cour(I), 1)
                .Fentes_Hauteur = XRY_Fentes_Hauteur(I)
                ' Drops the last cell when ring 1's last phi is above 359, so a grid recorded from
                ' 0 to 360 keeps 0 to 355; when a RAS reader already dropped it, the last phi is
                ' 355 and nothing changes.
                If Phix2(I, 1, .Nbe_Cases) > 359 Then
                    .Nbe_Cases = .Nbe_Cases - 1
                End If


                ReDim .khi_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .Phi_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .intensite_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .bdf_inf_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .bdf_sup_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .Coef_Cor_reg(.Nbe_Cour, .Nbe_Cases)

                For J_khi = 1 To .Nbe_Cour
                    For K_phi = 1 To .Nbe_Cases
                        .khi_reg(J_khi, K_phi) = khi2(I, J_khi, K_phi)
                        .Phi_reg(J_khi, K_phi) = Phix2(I, J_khi, K_phi)
                        .intensite_reg(J_khi, K_phi) = intensite(I, J_khi, K_phi)
                        .bdf_inf_reg(J_khi, K_phi) = bdf_inf2(I, J_khi, K_phi)
                        .bdf_sup_reg(J_khi, K_phi) = bdf_sup2(I, J_khi, K_phi)
                        .Coef_Cor_reg(J_khi, K_phi) = 1

                    Next K_phi
                Next J_khi
            End With
            Le_XIPF.Les_figure_pole.Add(Pole_Figure_Tampon)

        Next I

        Return Le_XIPF
    End Function
    ''' <summary>
    ''' Attaches per-ring correction values to the figures of Le_XIPF by position: the Nth figure
    ''' receives the rings of the Nth correction file read by readPF_rigaku_ASC_Defuck, in slots 1
    ''' to that file's ring count. A figure with no file at its position gets a one-element array
    ''' and no values.
    ''' </summary>
    Public Sub Add_Defuck_to_TORVATRO(ByRef Le_XIPF As XIPF)
        Dim IPF As Integer = 0
        If Le_XIPF Is Nothing Then MsgBox("No way to add corrections to an empty pole figure file, please load pole figures first.") : Exit Sub

        For Each Pole_Figure_Tampon In Le_XIPF.Les_figure_pole
            IPF += 1
            With Pole_Figure_Tampon
                ' Sized to the correction file's ring count: 16 rings give slots 0-16, with slot 0
                ' left unset.
                ReDim .Coef_Defocalisation(nbe_courDF(IPF))
                For istepKhiDF = 1 To nbe_courDF(IPF)
                    .Coef_Defocalisation(istepKhiDF) = defucktcf(IPF, istepKhiDF)
                Next istepKhiDF
            End With
        Next Pole_Figure_Tampon

    End Sub

#End Region

End Class
