''' <summary>
''' Everything read from one file is held in class-level arrays. read_plf feeds Convert_to_TORVATRO,
''' while Read_pvh, read_FW and read_Jiin_txt feed Convert_to_CLMN or Convert_to_CLMN_Jiin. Figure,
''' course and cell indices are 1-based. Every reader reports failure with a message box and returns
''' normally, so a caller cannot tell a failed read from a good one.
''' </summary>
Public Class KU_Velvitec_File
    ''' <summary>
    ''' Highest figure index. Arrays sized (nbe_fig_max) run from 0 to 12 and figures start at 1, so
    ''' 12 figures fit. The same constant also acts as the period 12 in Mdl_cub and gives the degree
    ''' limit 3 * 12 + 10 = 46 in read_FW, so changing it changes those two as well.
    ''' </summary>
    Const nbe_fig_max As Integer = 12
    ''' <summary>
    ''' Highest course index in the per-course arrays. read_plf stores one course per khi ring,
    ''' starting at 1.
    ''' </summary>
    Const nbe_cour_max As Integer = 90
    ''' <summary>
    ''' Highest cell index along phi in the three-dimensional grids. A 2° phi step gives 180 cells
    ''' per ring, which still fits.
    ''' </summary>
    Const nbe_cases_max As Integer = 180
    Public Axis_Name_Internal As String
    Public Axis_Offset As Single
    Public Axis_Position As Single
    Public Axis_Index As Integer
    Public Data_Type As String
    Public ThetaTwoTheta_PF As Single
    Public ThetaTwoTheta_ini As Single
    Public ThetaTwoTheta_end As Single
    ''' <summary>
    ''' Class-level character buffer. read_pvh_bin declares a 42-element local with the same name,
    ''' which hides this field inside that method.
    ''' </summary>
    Private caract(99) As Char
    Private test_caract(3) As Char
    ''' <summary>
    ''' For each figure, slots 0, 1 and 3 take the first three characters of the block's header
    ''' line, and slot 2 is set to "." by read_plf. Convert_to_TORVATRO copies only slots 0, 1 and
    ''' 3.
    ''' </summary>
    Private hkl(nbe_fig_max, 3) As String
    ''' <summary>
    ''' read_plf declares a local array with this name, so that method leaves this field untouched.
    ''' </summary>
    Private Texte_Entier() As String
    ''' <summary>
    ''' Cells per course for each figure. read_plf gives every figure the count measured on the
    ''' first course of the file.
    ''' </summary>
    Private Nbe_cases(nbe_fig_max) As Integer
    Private num_cour As Integer

    ''' <summary>
    ''' Courses per figure. read_plf gives every figure the value worked out from the first figure's
    ''' line count.
    ''' </summary>
    Private nbe_cour(nbe_fig_max) As Integer
    Private tempsCompt(nbe_fig_max) As Single
    ''' <summary>
    ''' Phi step in degrees, equal to 360 divided by the cell count. For example, 72 cells give 5°.
    ''' </summary>
    Private pasphi(nbe_fig_max) As Single
    ''' <summary>
    ''' Khi step, rounded to a whole number by read_plf from the khi range and the course count.
    ''' </summary>
    Private pasKhi(nbe_fig_max) As Single
    ''' <summary>
    ''' Khi per figure, course and cell. read_plf copies one khi value per course into every cell of
    ''' that course.
    ''' </summary>
    Private khi2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    ''' <summary>
    ''' Phi per figure, course and cell. Cell n sits at (n - 1) * pasphi, so cell 1 is always at 0°.
    ''' </summary>
    Private Phix2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    ''' <summary>
    ''' Lower background grid, and bdf_sup2 below is the upper one. read_plf fills both with zeros
    ''' for every cell it covers.
    ''' </summary>
    Private bdf_inf2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Private bdf_sup2(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Private syma As Single
    Private symb As Single
    Private symc As Single
    Private symal As Single
    Private symbe As Single
    Private symga As Single
    Private khi(nbe_fig_max, nbe_cour_max) As Single
    Private bdf_inf(nbe_fig_max, nbe_cour_max) As Single
    Private bdf_sup(nbe_fig_max, nbe_cour_max) As Single
    ''' <summary>
    ''' read_plf sets this to 20, and tet2bdf_sup to 40, for every figure. Convert_to_TORVATRO
    ''' copies both into each Pole_Figure.
    ''' </summary>
    Private tet2bdf_inf(nbe_fig_max) As Single
    Private tet2bdf_sup(nbe_fig_max) As Single
    ''' <summary>
    ''' Intensities indexed (figure, course, cell), which is how Convert_to_TORVATRO reads them.
    ''' read_plf stores each file value multiplied by 1000.
    ''' </summary>
    Private intensite(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Private Title(20) As String
    Private ttt As String
    Private num_case As Integer
    Private num_fig As Integer

    Private idumI(nbe_cour_max) As Single
    Private idumS(nbe_cour_max) As Single
    Private commentaire(5) As String
    ''' <summary>
    ''' Number of figures found by read_plf. Every coefficient reader sets it to -1 instead.
    ''' </summary>
    Private NBpolefigure As Integer
    Private tet2(nbe_fig_max) As Single
    Private tet(nbe_fig_max) As Single
    Private XRY_Collimateur_Largeur(nbe_fig_max) As Single
    Private XRY_Collimateur_Hauteur(nbe_fig_max) As Single
    Private XRY_Fentes_Largeur(nbe_fig_max) As Single
    Private XRY_Fentes_Hauteur(nbe_fig_max) As Single
    Private timeperstep(nbe_fig_max) As Single
    Private hkltcf(nbe_fig_max, 4) As Integer
    Private hkltcfDF(nbe_fig_max, 4) As Integer
    Private nbpftcf As Integer = 0
    Private nbpftcfDF As Integer = 0
    Private defuck(nbe_fig_max, nbe_cour_max) As Single
    Private defucktcf(nbe_fig_max, nbe_cour_max) As Single

    Private nbe_courBG(nbe_fig_max) As Integer
    Private nbe_courDF(nbe_fig_max) As Integer
    Private pasKhiBG(nbe_fig_max) As Single
    Private pasKhiDF(nbe_fig_max) As Single
    Private timeperstepBG(nbe_fig_max) As Single
    Private bdf_inf2read(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single
    Private bdf_sup2read(nbe_fig_max, nbe_cour_max, nbe_cases_max) As Single

    Private Nb_ligne(nbe_fig_max) As Long
    Private Nb_Ligne_Max As Long
    Private Num_ligne_bloc_start(nbe_fig_max) As Long
    Private Num_ligne_bloc_end(nbe_fig_max) As Long
    Public Nb_Ranges As Integer
    Public Nb_Data_Blocs As Integer
    Private Start_Range_header(500) As Integer
    Private End_Range_header(500) As Integer
    Private Start_Range_data(500) As Integer
    Private End_Range_data(500) As Integer

    Private Header() As String
    ' Paramètres utiles pour shématiser le contenu du fichier PRF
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

    Private PRM_codejtx As Integer

    Private XRY_Commentaire As String
    ''' <summary>
    ''' Holds the comment text, one character per element, with 141 slots. Only read_FW limits its
    ''' copy to the array length, so a longer comment is cut there.
    ''' </summary>
    Private PRM_NOTES(140) As String
    ''' <summary>
    ''' Highest even degree read. Convert_to_CLMN and Convert_to_CLMN_Jiin pass it on as Lmaxp and
    ''' lmaxpp.
    ''' </summary>
    Private data_Lmaxpair As Integer
    ''' <summary>
    ''' Highest odd degree read, passed on as lmaxi by both conversion functions.
    ''' </summary>
    Private data_Lmaximpair As Integer
    ''' <summary>
    ''' Flattened real coefficients. Entry (l, k, m) sits at (l - 1) + (k - 1) * 46 + m * 46 * 46,
    ''' where 46 is Lmax + 1 in the readers. The top index 99451 equals 45 + 45 * 46 + 46 * 2116, so
    ''' l and k run from 1 to 46 and m from 0 to 46. Example: l = 6, k = 1, m = 2 gives 5 + 0 + 4232
    ''' = 4237. Nothing in this class clears the array, so a reused instance keeps any entries the
    ''' latest read did not overwrite.
    ''' </summary>
    Private data_CLMN_R(99451) As Single
    ''' <summary>
    ''' Imaginary coefficients, using the same layout and index formula as data_CLMN_R.
    ''' </summary>
    Private data_CLMN_I(99451) As Single
    ''' <summary>
    ''' Coefficients indexed (l, m, k - 1). The text readers fill these alongside the flat arrays,
    ''' while read_pvh_bin fills only the flat arrays. Both conversion functions copy only the flat
    ''' arrays.
    ''' </summary>
    Private Creel(46, 46, 46) As Single
    Private Cimag(46, 46, 46) As Single
    ' Paramètres permettant de définir les propriétés de la phase
    Dim ph_sym_a As Single
    Dim ph_sym_b As Single
    Dim ph_sym_c As Single
    Dim ph_sym_alpha As Single
    Dim ph_sym_beta As Single
    Dim ph_sym_gamma As Single
    ''' <summary>
    ''' Set only by read_FW, from the first token of its symmetry line. read_FW tests it with InStr,
    ''' but Convert_to_CLMN compares whole strings. So only an exact "CUBI" or "HEXA" selects a
    ''' phase setup there, and a stale value from an earlier read_FW on the same instance still
    ''' applies.
    ''' </summary>
    Private La_Sym As String             'Type de symétrie: CUBI, HEXA
    ''' <summary>
    ''' Second token of read_FW's symmetry line. read_FW looks for ANORT or ORTHO anywhere inside
    ''' it.
    ''' </summary>
    Private La_Sym_Ech As String         'Type de symétrie d'échantillon: ANORT, ORTHO

    ''' <summary>
    ''' Reads the figures in two passes. The first pass counts figures and lines. The whole file is
    ''' then loaded into tablines and parsed by line index. Each block is a header line, then
    ''' courses of data lines each closed by a short line, then a "********" line. The grid shape is
    ''' measured on the first course and first figure and applied to every figure. Khi_min and
    ''' khi_max give the khi range that the course count divides.
    ''' </summary>
    Public Sub read_plf(Nom_Fichier As String, Khi_min As Single, khi_max As Single)
        ' Lecture de la figure de pôles au format KU Velvitec
        Dim Khi_tr(nbe_fig_max) As Single
        Dim bdf_inf3(nbe_fig_max, nbe_cour_max) As Single
        Dim bdf_sup3(nbe_fig_max, nbe_cour_max) As Single
        Dim khi3(nbe_fig_max, nbe_cour_max) As Single
        Dim ligne_texte_entete As String
        Dim Texte_Entier(5) As String
        Dim nombre_chaines_courtes As Integer
        Dim tablines() As String
        Dim chaine(1000) As String
        Dim ifile As Integer
        Try
            ifile = FreeFile()
            Try
                ' A failed open only shows the path. The EOF call that follows then throws on the
                ' unopened handle, and the outer Catch reports the failure.
                FileOpen(ifile, Nom_Fichier, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            Catch ex As Exception
                MsgBox(Nom_Fichier)
            End Try
            ' nextline counts every line read across both loops, so after the first pass it equals
            ' the file's total line count.
            Dim nextline As Integer = 0
            Dim id_fig As Integer = 0
            ' Each pass of this loop reads one header line, then lines up to and including one
            ' starting with "********". So id_fig counts blocks, and a trailing line after the
            ' last separator would count as one more figure.
            While Not EOF(ifile)
                id_fig = id_fig + 1
                ligne_texte_entete = LineInput(ifile) ' Lecture entête SBD1000 ou SBD1039
                ' PAS D'INFOS INTERESSANTES ??
                nextline = nextline + 1
                ' The first three characters of the header become the figure's indices, one
                ' character each. For example, a header starting with 200 gives "2", "0", "." and
                ' "0".
                hkl(id_fig, 0) = Mid(ligne_texte_entete, 1, 1)
                hkl(id_fig, 1) = Mid(ligne_texte_entete, 2, 1)
                hkl(id_fig, 2) = "."
                hkl(id_fig, 3) = Mid(ligne_texte_entete, 3, 1)
                ' Texte_Entier here is the local array, which hides the class field, so this
                ' header text stays inside the method.
                Texte_Entier(1) = Mid(ligne_texte_entete, 5, Len(ligne_texte_entete))
                ' The test also runs on the header itself, so a header that starts with "********"
                ' ends its block at once.
                While (Mid(ligne_texte_entete, 1, 8) <> "********" And Not EOF(ifile))
                    ligne_texte_entete = LineInput(ifile)
                    nextline = nextline + 1
                End While
            End While
            FileClose(ifile)

            ' Convert_to_TORVATRO builds one Pole_Figure per figure counted here.
            NBpolefigure = id_fig

            Dim nblignes = nextline
            ' Reopens the file from the start to hold every line in memory. The count from the
            ' first pass sizes the array, which then has exactly nblignes elements.
            FileOpen(ifile, Nom_Fichier, OpenMode.Input, OpenAccess.Read)
            tablines = New String(nblignes - 1) {} ' minimum 1 line
            Dim i As Integer
            ' tablines is 0-based, so tablines(0) is the first header and data starts at index 1.
            For i = 0 To nblignes - 1
                tablines(i) = LineInput(ifile)
            Next
            FileClose(ifile)
            ' On cherche la première ligne qui a au plus 2 caractères (ligne blanche)
            For i = 1 To nblignes - 1
                If tablines(i).Length <= 2 Then
                    Exit For
                End If
            Next
            Dim depart As Integer = i
            Dim suml As Integer = 0
            ' Adds up the token counts of every line of the first course. The split is limited to
            ' 8 pieces, so each data line may hold at most 8 values. Example: 72 values on 9 lines
            ' give depart = 10, suml = 72 and pasphi = 5.
            For ilig = 1 To depart
                chaine = tablines(ilig).Split({" "c}, 8, StringSplitOptions.RemoveEmptyEntries)
                suml = suml + chaine.Length
            Next
            ' Every figure gets the cell count and phi step measured on the first course, so all
            ' figures must share that grid.
            For id_fig = 1 To NBpolefigure
                Nbe_cases(id_fig) = suml
                pasphi(id_fig) = 360 / suml
                Khi_tr(id_fig) = 1
            Next
            ' pas en khi
            For i = 1 To nblignes - 1
                If tablines(i) = "********" Then
                    Exit For
                End If
            Next
            ' nblignes_fig contient maintenant le nombre de lignes pour chaque figure
            Dim nblignes_fig As Integer = i
            ' A course takes ceiling(cells / 8) data lines plus one blank line, and the first
            ' figure also has one header line. Example: 72 cells give 9 + 1 = 10 lines per course,
            ' and 191 lines before the separator give CInt(19.1) = 19 courses. With 75 cells,
            ' Int(9.375 + 2) = 11 lines per course.
            If Nbe_cases(1) Mod 8 > 0 Then
                nombre_chaines_courtes = CInt(nblignes_fig / Int((Nbe_cases(1) / 8) + 2))
            Else
                nombre_chaines_courtes = CInt(nblignes_fig / Int((Nbe_cases(1) / 8) + 1))
            End If
            For id_fig = 1 To NBpolefigure
                nbe_cour(id_fig) = nombre_chaines_courtes
                ' Khi step rounded to the nearest whole degree. For example, khi 0 to 90 over 19
                ' courses gives Int(4.74 + 0.5) = 5.
                pasKhi(id_fig) = Int((khi_max - Khi_min) / nombre_chaines_courtes + 0.5)
            Next

            For id_fig = 1 To NBpolefigure
                For ncour = 1 To nbe_cour(id_fig)
                    bdf_sup3(id_fig, ncour) = 0
                    bdf_inf3(id_fig, ncour) = 0
                    tet2bdf_inf(id_fig) = 20
                    tet2bdf_sup(id_fig) = 40
                    ' Course n sits at Khi_min + (n - 1) * pasKhi. With the example above, courses
                    ' 1 to 19 run from 0 to 90.
                    khi3(id_fig, ncour) = -pasKhi(id_fig) * (1 - ncour) + Khi_min
                Next
            Next
            ' Lecture de la figure de pôles 'KUVelvitec'
            Dim ifig As Integer = 1
            Dim icour As Integer = 1
            Dim icase As Integer = 1
            While ifig < nextline
                ' A separator starts the next figure. The code skips the separator and the
                ' following header, then restarts at course 1.
                If tablines(ifig) = "********" Then
                    icour = icour + 1
                    ifig = ifig + 2
                    icase = 1
                End If
                ' If a separator is the last line, ifig has moved past the end, so this guard
                ' stops the loop before indexing.
                If ifig >= nextline Then Exit While
                ' A short line closes the current course and moves to the next one.
                If tablines(ifig).Length <= 2 Then
                    ifig = ifig + 1
                    icase = icase + 1
                    Continue While
                End If
                ' unecol restarts at 0 for each course, so cell numbers run from 1 to the cell
                ' count.
                Dim unecol As Integer = 0
                ' Reads depart - 1 lines as one course without checking their content. Every
                ' course of every figure must therefore have as many data lines as the first
                ' course.
                For il = 1 To depart - 1
                    chaine = tablines(ifig).Split({" "c}, 8, StringSplitOptions.RemoveEmptyEntries)
                    ifig = ifig + 1
                    For jj = 1 To chaine.Length
                        unecol = unecol + 1
                        ' Convert_to_TORVATRO copies these scaled values unchanged.
                        intensite(icour, icase, unecol) = 1000 * CSng(chaine(jj - 1))
                    Next
                Next
            End While

            ' Spreads the per-course khi and background values over every cell, and places cells
            ' evenly in phi from 0°. For example, with a 5° step, cell 72 lands at 355°.
            For id_fig = 1 To NBpolefigure
                For ncour = 1 To nbe_cour(id_fig)
                    For ncase = 1 To Nbe_cases(id_fig)
                        khi2(id_fig, ncour, ncase) = khi3(id_fig, ncour)
                        Phix2(id_fig, ncour, ncase) = (ncase - 1) * pasphi(id_fig)
                        bdf_inf2(id_fig, ncour, ncase) = bdf_inf3(id_fig, ncour)
                        bdf_sup2(id_fig, ncour, ncase) = bdf_sup3(id_fig, ncour)
                    Next
                Next
            Next

        Catch ex As Exception
            ' Any exception ends here: the message is shown, the file is closed, and the method
            ' returns as if it had finished. Whatever arrays were already filled stay as they are.
            MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "TORVATRO")
            FileClose(ifile)
        End Try
        ' Replaces the line buffer with a one-element array so the file text is no longer held.
        tablines = New String(0) {}

    End Sub


    ''' <summary>
    ''' Builds one Pole_Figure per figure from the grids read_plf left in the class, using a cubic
    ''' default phase. Arrays are sized (Nbe_Cour, Nbe_Cases), so the 1-based indices used here fit
    ''' and row and column 0 stay empty.
    ''' </summary>
    Public Function Convert_to_TORVATRO() As XIPF
        ' conversion du fichier lu en objet pole_Figure d'TORVATRO
        Convert_to_TORVATRO = New XIPF
        Convert_to_TORVATRO.Lo_Sample.la_Phase.Set_Phase_to_default_Cubic()
        Convert_to_TORVATRO.NBpolefigure = NBpolefigure
        ' icourIPF is the figure index. When NBpolefigure is -1 or 0, the loop does not run and
        ' the returned XIPF holds no figures.
        For icourIPF = 1 To NBpolefigure
            Dim newPole_Figure As Pole_Figure = New Pole_Figure
            With newPole_Figure
                ' le type du fichier
                .PF_Type = "EXP"
                .Regular_Grid = True
                .Nbe_Cour = nbe_cour(icourIPF)
                .Nbe_Cases = Nbe_cases(icourIPF)
                .Temps_Pas = timeperstep(icourIPF)
                .hkl(0) = hkl(icourIPF, 0)
                .hkl(1) = hkl(icourIPF, 1)
                ' Slot 2 is not copied, so the "." placed there by read_plf stays in this class.
                .hkl(3) = hkl(icourIPF, 3)
                .tet = tet(icourIPF)
                .tet2 = tet2(icourIPF)
                .PasKhi = pasKhi(icourIPF)
                .PasPhi = pasphi(icourIPF)
                .tet2bdf_inf = tet2bdf_inf(icourIPF)
                .tet2bdf_sup = tet2bdf_sup(icourIPF)
                ' The largest khi comes from the last course, first cell. read_plf set that to
                ' Khi_min + (courses - 1) * pasKhi.
                .Max_Khi = khi2(icourIPF, nbe_cour(icourIPF), 1)
                .Fentes_Hauteur = XRY_Fentes_Hauteur(icourIPF)
                ReDim .khi_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .Phi_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .intensite_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .bdf_inf_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .bdf_sup_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .Coef_Cor_reg(.Nbe_Cour, .Nbe_Cases)
                ReDim .Coef_Defocalisation(.Nbe_Cour)
                For jj = 1 To nbe_cour(icourIPF)
                    For ii = 1 To Nbe_cases(icourIPF)
                        .khi_reg(jj, ii) = khi2(icourIPF, jj, ii)
                        .Phi_reg(jj, ii) = Phix2(icourIPF, jj, ii)
                        .intensite_reg(jj, ii) = intensite(icourIPF, jj, ii)
                        .bdf_inf_reg(jj, ii) = bdf_inf2(icourIPF, jj, ii)
                        .bdf_sup_reg(jj, ii) = bdf_sup2(icourIPF, jj, ii)
                        ' Every correction coefficient starts at 1.
                        .Coef_Cor_reg(jj, ii) = 1
                    Next
                Next
            End With
            ' Figures are added in file order, so list position i - 1 holds figure i.
            Convert_to_TORVATRO.Les_figure_pole.Add(newPole_Figure)
        Next
    End Function

    ''' <summary>
    ''' Chooses between the text and binary readers from the second line: five or more
    ''' space-separated tokens mean text. The file is closed before dispatch, so the chosen reader
    ''' opens it again from the start.
    ''' </summary>
    Public Sub Read_pvh(ByVal Nom_Fichier As String)
        ' SWITCH Between text or Binary File
        Dim ifile As Integer
        Dim test_bin() As String = New String(1000) {}
        Try
            ' Dir returns an empty string when no file matches the name, which is what this
            ' existence test relies on.
            If Dir(Nom_Fichier) <> "" Then
                ifile = FreeFile()
                FileOpen(ifile, Nom_Fichier, OpenMode.Input, OpenAccess.Read)
            Else
                MsgBox("Unable to open the file : " + Nom_Fichier)
                Exit Sub
            End If
            ' Read Comment
            LineInput(ifile)
            ' Read c Lmaxpair
            test_bin = LineInput(ifile).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            FileClose(ifile)
            ' The text header holds six numbers on this line. Any line with fewer than five tokens
            ' therefore goes to read_pvh_bin.
            If test_bin.Length >= 5 Then
                read_pvh_txt(Nom_Fichier)
            Else
                read_pvh_bin(Nom_Fichier)
            End If
        Catch ex As Exception
            ' Same failure handling as the other readers: show a message, close the file, and
            ' return normally.
            MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "TORVATRO")
            FileClose(ifile)
        End Try
    End Sub
    ''' <summary>
    ''' Reads a text file of harmonic coefficients. The layout is a comment line, a header line, the
    ''' zero-order coefficient, then one coefficient per line ordered by degree, then order m, then
    ''' k. Each value is scaled and written both to Creel/Cimag and to the flat arrays that the
    ''' conversion functions use.
    ''' </summary>
    Private Sub read_pvh_txt(ByVal Nom_Fichier As String)
        ' Lmax + 1 = 46 is the stride of the flat coefficient arrays.
        Const Lmax As Integer = 45
        Dim ifile As Integer
        Dim ii As Integer
        Dim jj As Integer
        Dim kloc As Integer
        Dim test_ent As Integer
        Dim ms As Integer
        Dim mc As Integer
        Dim nb_coef_pair As Integer
        Dim nb_coef_impair As Integer
        Dim dataligne() As String
        Dim Fact_mult As Single
        Try
            'OPEN FILE
            If Dir(Nom_Fichier) <> "" Then
                ifile = FreeFile()
                FileOpen(ifile, Nom_Fichier, OpenMode.Input, OpenAccess.Read)
            Else
                MsgBox("Unable to open the file : " + Nom_Fichier, MsgBoxStyle.Critical, "TORVATRO")
                Exit Sub
            End If
            ' READ FILE
            ' Read Comment
            XRY_Commentaire = LineInput(ifile)
            ' The added Chr(13) ends the stored comment. Each character then goes into its own
            ' PRM_NOTES slot.
            XRY_Commentaire = XRY_Commentaire + Chr(13)
            For ii = 1 To XRY_Commentaire.Length
                PRM_NOTES(ii - 1) = Mid(XRY_Commentaire, ii, 1)
            Next
            ' Read c Lmaxpair
            dataligne = LineInput(ifile).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' Header tokens, in order: highest even degree, a flag for whether imaginary lines
            ' follow, ms, the m step mc, then the expected counts of even and odd coefficients.
            ' They are converted implicitly, so a non-numeric token throws into the Catch.
            data_Lmaxpair = dataligne(0)
            test_ent = dataligne(1)
            ms = dataligne(2)
            mc = dataligne(3)
            nb_coef_pair = dataligne(4)
            nb_coef_impair = dataligne(5)
            ' Rejects degrees above 34 and any ms other than 4. The method then returns without
            ' setting NBpolefigure.
            If data_Lmaxpair > 34 Or ms <> 4 Then
                MsgBox("Unable to read this file, please contact the TORVATRO team.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "TORVATRO")
                FileClose(ifile)
                Exit Sub
            End If
            ' With a count of 1, the split returns the whole line as one element. Each coefficient
            ' line must therefore hold a single number that the conversion can read.
            dataligne = LineInput(ifile).Split({" "c}, 1, StringSplitOptions.RemoveEmptyEntries)
            Creel(0, 0, 0) = dataligne(0) ' c0r0
            kloc = 0
            ' Loops over even degrees from 4 upward. For each m from 0 in steps of mc, Mdl_cub(l)
            ' coefficients follow. Example with mc = 1: l = 4 has five m values with one k each,
            ' so five coefficients. l = 12 has 13 m values with two k each, so 26.
            For ii = 4 To data_Lmaxpair Step 2
                For jj = 0 To ii Step mc
                    ' Whatever the flag, m = 0 keeps its value and any m above 0 is multiplied by
                    ' 1 / Sqrt(2), about 0.7071.
                    If test_ent = 1 Then
                        If jj = 0 Then
                            Fact_mult = 1
                        Else
                            Fact_mult = 1 / Math.Sqrt(2)
                        End If
                    Else
                        If jj = 0 Then
                            Fact_mult = 1
                        Else
                            Fact_mult = 1 / Math.Sqrt(2)
                        End If

                    End If
                    ' Mdl_cub(l) gives the number of k values for each (l, m); for example, l = 24
                    ' gives 3.
                    For jk = 1 To Mdl_cub(ii)
                        kloc = kloc + 1
                        dataligne = LineInput(ifile).Split({" "c}, 1, StringSplitOptions.RemoveEmptyEntries)
                        Creel(ii, jj, jk - 1) = Fact_mult * CSng(dataligne(0))
                        ' Flat index for l = ii, k = jk, m = jj. For example, l = 4, k = 1, m = 1
                        ' gives 3 + 0 + 2116 = 2119.
                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = Fact_mult * CSng(dataligne(0))
                        ' An imaginary value on the next line follows each real value only when
                        ' the flag is above 1.
                        If test_ent > 1 Then
                            dataligne = LineInput(ifile).Split({" "c}, 1, StringSplitOptions.RemoveEmptyEntries)
                            Cimag(ii, jj, jk - 1) = Fact_mult * CSng(dataligne(0))
                            data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = Fact_mult * CSng(dataligne(0))
                        End If
                    Next
                Next
            Next
            ' A count mismatch only shows a message; reading carries on with the odd degrees.
            If kloc <> nb_coef_pair Then MsgBox("There is a problem during reading the even c-coefficients, please contact the TORVATRO team.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "TORVATRO")
            kloc = 0
            ' Odd degrees stop one below the even maximum, for example at 33 when the even maximum
            ' is 34.
            data_Lmaximpair = data_Lmaxpair - 1
            ' Odd degrees start at 9 and skip 11, where Mdl_cub is 0, so the file holds no lines
            ' for l = 11.
            For ii = 9 To data_Lmaximpair Step 2
                If ii <> 11 Then
                    For jj = 0 To ii Step mc
                        If test_ent = 1 Then
                            If jj = 0 Then
                                Fact_mult = 1
                            Else
                                Fact_mult = 1 / Math.Sqrt(2)
                            End If
                        Else
                            If jj = 0 Then
                                Fact_mult = 1
                            Else
                                Fact_mult = 1 / Math.Sqrt(2)
                            End If

                        End If
                        ' Same per-(l, m) layout and scaling as the even part. kloc now counts odd
                        ' coefficients against nb_coef_impair.
                        For jk = 1 To Mdl_cub(ii)
                            kloc = kloc + 1
                            dataligne = LineInput(ifile).Split({" "c}, 1, StringSplitOptions.RemoveEmptyEntries)
                            Creel(ii, jj, jk - 1) = Fact_mult * CSng(dataligne(0))
                            data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = Fact_mult * CSng(dataligne(0))
                            If test_ent > 1 Then
                                dataligne = LineInput(ifile).Split({" "c}, 1, StringSplitOptions.RemoveEmptyEntries)
                                Cimag(ii, jj, jk - 1) = Fact_mult * CSng(dataligne(0))
                                data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = Fact_mult * CSng(dataligne(0))
                            End If
                        Next
                    Next
                End If
            Next
            ' As for the even part, a mismatch only warns and the data already stored is kept.
            If kloc <> nb_coef_impair Then MsgBox("There is a problem during reading the odd c-coefficients, please contact the TORVATRO team.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "TORVATRO")

            FileClose(ifile)
            ' -1 marks that coefficients, not pole figures, were read, so Convert_to_TORVATRO builds
            ' no figures.
            NBpolefigure = -1
        Catch ex As Exception
            MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "TORVATRO")
            FileClose(ifile)
        End Try
        Return
    End Sub
    ''' <summary>
    ''' Reads a text coefficient file whose header names the crystal and sample symmetry. The sample
    ''' symmetry decides which m values appear and whether imaginary lines follow. Each coefficient
    ''' line is split on spaces and "=", leading label tokens are skipped, and several k values
    ''' share one line. The number of values per line comes from Mdl_cub for cubic and from l for
    ''' hexagonal. Any crystal symmetry other than cubic or hexagonal is refused with a message.
    ''' </summary>
    Public Sub read_FW(Nom_Fichier As String)
        ' 46 = Lmax + 1 is the stride of the flat arrays.
        Const Lmax As Integer = 45
        Dim ifile As Integer
        Dim ii As Integer
        Dim jj As Integer
        Dim jk As Integer
        Dim test_ent As Integer
        Dim data_chaine As String
        Dim datastring() As String = New String(1000) {}
        Try
            'OPEN FILE
            If Dir(Nom_Fichier) <> "" Then
                ifile = FreeFile()
                FileOpen(ifile, Nom_Fichier, OpenMode.Input, OpenAccess.Read)
            Else
                MsgBox("Unable to open the file : " + Nom_Fichier)
                Exit Sub
            End If
            ' READ FILE
            XRY_Commentaire = LineInput(ifile)
            data_chaine = LineInput(ifile)
            ' The two comment lines are joined with Chr(13) between them.
            XRY_Commentaire = XRY_Commentaire + Chr(13) + data_chaine
            ' Copies at most 141 characters, the length of PRM_NOTES.
            For ii = 1 To Math.Min(XRY_Commentaire.Length, PRM_NOTES.Count)
                PRM_NOTES(ii - 1) = Mid(XRY_Commentaire, ii, 1)
            Next
            ' line ==="" (This is an MTEX-Hexagonal file
            data_chaine = LineInput(ifile)
            ' A third line that is neither empty nor a single space gives the even degree as its
            ' second token. A later line sets the degree again in any case.
            If data_chaine <> "" And data_chaine <> " " Then
                datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                ' Implicit conversion to Integer: a non-numeric token throws into the Catch.
                data_Lmaxpair = datastring(1)
            End If
            ' Skip 8 lines
            For ii = 0 To 7
                data_chaine = LineInput(ifile)
            Next
            ' line give structure phase name and type of symmetry
            data_chaine = LineInput(ifile)
            datastring = data_chaine.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' The first token is matched against CUBI and HEXA, and the second against ANORT and
            ' ORTHO. A line with fewer than two tokens throws into the Catch.
            La_Sym = datastring(0)
            La_Sym_Ech = datastring(1)
            ' For an unsupported crystal symmetry, the message is shown and the method still
            ' closes the file and sets NBpolefigure to -1.
            If InStr(La_Sym, "CUBI") = 0 And InStr(La_Sym, "HEXA") = 0 Then
                MsgBox("This crystal symmetry:" + La_Sym + "  is not supported, contact the TORVATRO team", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "TORVATRO")
            Else

                ' line c=1 r=0
                Creel(0, 0, 0) = 1
                ' The second token of this line is the even degree that drives the loops below.
                data_chaine = LineInput(ifile)
                datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                data_Lmaxpair = datastring(1)
                ' 3 * 12 + 10 = 46 is the largest degree whose index fits Creel, Cimag and
                ' Mdl_cub.
                If data_Lmaxpair > (3 * nbe_fig_max) + 10 Then
                    MsgBox(" Unable to read this file, please contact the TORVATRO team.")
                    FileClose(ifile)
                    Exit Sub
                End If
                ' Read the Phase symmetry parameter
                If InStr(La_Sym, "CUBI") > 0 Then
                    ' Pour l'instant que pour les symétries CUBIQUES
                    ph_sym_a = 1
                    ph_sym_b = 1
                    ph_sym_c = 1
                    ph_sym_alpha = 90
                    ph_sym_beta = 90
                    ph_sym_gamma = 90

                    ' ANORT: every m from 0 to l. For each (l, m), one line holds Mdl_cub(l) real
                    ' values from the fourth token on, and the next line holds the same number of
                    ' imaginary values from the first token.
                    If InStr(La_Sym_Ech, "ANORT") > 0 Then
                        test_ent = 1
                        For ii = 4 To data_Lmaxpair Step 2
                            ' jj is m, and test_ent is its step, here 1.
                            For jj = 0 To ii Step test_ent
                                ' For even l from 4 to 46, Mdl_cub gives 1 to 4, so these four
                                ' cases cover every count. For example, l = 16 gives 2, read from
                                ' tokens 3 and 4.
                                Select Case Mdl_cub(ii)
                                    Case 1
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        ' Assigning a token to a Single converts it implicitly, so
                                        ' a label where a number is expected throws into the
                                        ' Catch.
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                    Case 2
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                    Case 3
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(5)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(5)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                    Case 4
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(5)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(5)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(6)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(6)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)

                                End Select
                            Next
                        Next
                        ' odd coeff
                        data_chaine = LineInput(ifile)
                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                        data_Lmaximpair = datastring(1)
                        test_ent = 1
                        For ii = 9 To data_Lmaximpair Step 2
                            For jj = 0 To ii Step test_ent
                                ' Odd cubic lines carry real values from the third token on, one
                                ' token earlier than even lines. For l = 11, Mdl_cub is 0 and its
                                ' two lines per m are read and discarded.
                                Select Case Mdl_cub(ii)
                                    Case 0
                                        ' Among odd degrees from 9 to 45, this case arises only
                                        ' for l = 11.
                                        data_chaine = LineInput(ifile)
                                        data_chaine = LineInput(ifile)
                                    Case 1
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                    Case 2
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                    Case 3
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                    Case 4
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(5)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(5)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                End Select
                            Next
                        Next
                    End If
                    ' ORTHO: only even m (step 2), and only a real line for each (l, m). The odd
                    ' part below is read like the ANORT one, with every m and with imaginary
                    ' lines. A sample token matching neither ANORT nor ORTHO reads no cubic
                    ' coefficients and shows no message.
                    If InStr(La_Sym_Ech, "ORTHO") > 0 Then
                        test_ent = 2
                        For ii = 4 To data_Lmaxpair Step 2
                            For jj = 0 To ii Step test_ent
                                Select Case Mdl_cub(ii)
                                    Case 1
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                    Case 2
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                    Case 3
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(5)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(5)
                                    Case 4
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(5)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(5)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(6)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(6)
                                End Select
                            Next
                        Next
                        ' odd coeff
                        data_chaine = LineInput(ifile)
                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                        ' Second token of the odd header line gives the odd maximum for the loop
                        ' below.
                        data_Lmaximpair = datastring(1)

                        test_ent = 1
                        For ii = 9 To data_Lmaximpair Step 2
                            For jj = 0 To ii Step test_ent
                                Select Case Mdl_cub(ii)
                                    Case 0
                                        data_chaine = LineInput(ifile)
                                        data_chaine = LineInput(ifile)
                                    Case 1
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                    Case 2
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                    Case 3
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                    Case 4
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(5)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(5)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                End Select
                            Next
                        Next
                    End If

                End If
                ' Hexagonal: lattice c/a of 1.578 and gamma of 120. Only the ANORT sample symmetry
                ' is read.
                If InStr(La_Sym, "HEXA") > 0 Then
                    'Pour l'instant que pour les symétries HEXAGONALES
                    ph_sym_a = 1
                    ph_sym_b = 1
                    ph_sym_c = 1.578
                    ph_sym_alpha = 90
                    ph_sym_beta = 90
                    ph_sym_gamma = 120
                    If InStr(La_Sym_Ech, "ANORT") > 0 Then
                        test_ent = 1
                        ' Even degrees from 2, with every m. Each line carries Int(l / 6) + 1
                        ' values: l = 2 gives 1, l = 6 gives 2, and l = 30 gives 6. Degrees whose
                        ' count would exceed 6 (l of 36 and up) match no case and read no lines.
                        For ii = 2 To data_Lmaxpair Step 2
                            For jj = 0 To ii Step test_ent
                                ' Hexagonal counts come directly from l instead of from Mdl_cub.
                                Select Case Int(ii / 6) + 1
                                    Case 1
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                    Case 2
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                    Case 3
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(5)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(5)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                    Case 4
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(5)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(5)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(6)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(6)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                    Case 5
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(5)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(5)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(6)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(6)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(7)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(7)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                    Case 6
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(5)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(5)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(6)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(6)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(7)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(7)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(8)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(8)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(5)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(5)
                                End Select

                            Next
                        Next
                        ' odd coeff
                        data_chaine = LineInput(ifile)
                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                        data_Lmaximpair = datastring(1)
                        test_ent = 1
                        ' Odd degrees from 7, with Int(l / 6) values per line: l = 7 or 11 gives
                        ' 1, l = 13 gives 2, and l = 41 gives 6. Unlike the cubic odd part, values
                        ' start at the fourth token.
                        For ii = 7 To data_Lmaximpair Step 2
                            For jj = 0 To ii Step test_ent
                                Select Case Int(ii / 6)
                                    Case 1
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                    Case 2
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                    Case 3
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(5)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(5)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                    Case 4
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(5)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(5)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(6)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(6)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                    Case 5
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(5)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(5)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(6)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(6)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(7)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(7)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                    Case 6
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Creel(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(5)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(5)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(6)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(6)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(7)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(7)
                                        jk = jk + 1
                                        Creel(ii, jj, jk - 1) = datastring(8)
                                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(8)
                                        jk = 1
                                        data_chaine = LineInput(ifile)
                                        datastring = data_chaine.Split({" "c, "="c}, StringSplitOptions.RemoveEmptyEntries)
                                        Cimag(ii, jj, jk - 1) = datastring(0)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(0)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(1)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(1)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(2)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(2)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(3)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(3)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(4)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(4)
                                        jk = jk + 1
                                        Cimag(ii, jj, jk - 1) = datastring(5)
                                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = datastring(5)
                                End Select

                            Next
                        Next
                    Else
                        ' Any hexagonal sample symmetry other than ANORT leaves the coefficients
                        ' unread after this message.
                        MsgBox("This sample symmetry:" + La_Sym_Ech + "  is not supported, contact the TORVATRO team", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "TORVATRO")
                    End If
                End If
            End If
            ' Reached on every path that neither threw nor exited early, including the
            ' refused-symmetry paths. NBpolefigure therefore becomes -1 for those paths too.
            FileClose(ifile)
            NBpolefigure = -1
        Catch ex As Exception
            MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "TORVATRO")
            FileClose(ifile)
        End Try
    End Sub

#Region " Lecture des binaires"
    ''' <summary>
    ''' Reads the binary form. The layout is a 42-character comment, four integers (even degree, a
    ''' real/complex flag, ms, m step), three skipped integers, then records. Each record is a
    ''' one-byte tag, a one-byte length in bytes, and that many bytes of Singles. All Singles are
    ''' gathered into Charge_data and then dealt out into four blocks: even real, even imaginary,
    ''' odd real and odd imaginary.
    ''' </summary>
    Private Sub read_pvh_bin(ByVal Nom_Fichier As String)
        Const Lmax As Integer = 45
        Dim ifile As Integer
        Dim caract(41) As Char
        Dim Issymun As Byte
        Dim NumffY1 As Byte
        Dim Nbmc As Integer
        Dim Nbms As Integer
        Dim Ntest_Entier_Reel As Integer
        Dim jj As Integer
        Dim jstop As Integer
        Dim idata As Integer
        Dim Fact_mult As Single
        Dim Charge_data() As Single
        Try
            'OPEN FILE
            If Dir(Nom_Fichier) <> "" Then
                ifile = FreeFile()
                FileOpen(ifile, Nom_Fichier, OpenMode.Binary, OpenAccess.Read)
            Else
                MsgBox("Unable to open the file : " + Nom_Fichier)
                Exit Sub
            End If
            XRY_Commentaire = ""
            ' In binary mode, each FileGet reads the next value of the variable's type from the
            ' current position. The order of these reads is therefore the file layout.
            For ii = 0 To 41
                FileGet(ifile, caract(ii))
                XRY_Commentaire = XRY_Commentaire + caract(ii)
            Next
            XRY_Commentaire = XRY_Commentaire + Chr(13)
            FileGet(ifile, data_Lmaxpair)
            FileGet(ifile, Ntest_Entier_Reel)
            FileGet(ifile, Nbms)
            FileGet(ifile, Nbmc)
            ' Same limits as the text reader: degree at most 34 and ms equal to 4.
            If data_Lmaxpair > 34 Or Nbms <> 4 Then
                MsgBox(" Unable to read this file, please contact the TORVATRO team.")
                FileClose(ifile)
                Exit Sub
            End If
            ' The three integers are read only to move the position forward.
            For ii = 1 To 3
                FileGet(ifile, jstop)
            Next
            ' jstop counts the (l, m, k) triples for even l from 4 to 34 with every m: 5 + 7 + 9 +
            ' 11 + 26 + ... + 105 = 746. That total matches the start of the even imaginary block
            ' below.
            jstop = 0
            For ii = 4 To 34 Step 2
                For jj = 0 To ii
                    For jc = 1 To Mdl_cub(ii)
                        jstop = jstop + 1
                    Next
                Next
            Next
            ' 2986 slots. A file with more values throws on the next FileGet and goes to the
            ' Catch.
            ReDim Charge_data(2985)
            idata = -1 ' pour pvh
            ' Values from all records are laid end to end. The tag byte is read past, and the
            ' length byte divided by 4 gives the number of Singles.
            While Not EOF(ifile)
                FileGet(ifile, Issymun)  ' -1 = Cc ; 1 = Rc
                FileGet(ifile, NumffY1)
                ' For example, a length byte of 64 gives 16 Singles.
                For kk = 1 To NumffY1 / 4
                    idata = idata + 1
                    ' A record cut short by the end of the file stops reading.
                    If EOF(ifile) Then Exit While
                    FileGet(ifile, Charge_data(idata))
                Next
            End While
            ' The file is closed and NBpolefigure set to -1 before the values are placed, so a
            ' later exception still leaves it at -1.
            FileClose(ifile)
            NBpolefigure = -1
            ' Block starts are fixed: even real at 0, even imaginary at 746, odd real at 1493, odd
            ' imaginary at 2239. With a degree below 34 or an m step above 1, each block reads
            ' only its leading slots.
            idata = -1
            For ii = 4 To data_Lmaxpair Step 2
                ' m advances by the file's m step. As in the text reader, every m above 0 is
                ' scaled by 1 / Sqrt(2).
                For jj = 0 To ii Step Nbmc
                    ' prise en compte de la symetrie
                    If jj = 0 Then
                        Fact_mult = 1
                    Else
                        Fact_mult = 1 / Math.Sqrt(2)
                    End If
                    For jk = 1 To Mdl_cub(ii)
                        idata = idata + 1
                        data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = Fact_mult * Charge_data(idata)
                    Next
                Next
            Next
            idata = 745 '(L) pour 'C'
            For ii = 4 To data_Lmaxpair Step 2
                For jj = 0 To ii Step Nbmc
                    ' prise en compte de la symetrie
                    If jj = 0 Then
                        Fact_mult = 1
                    Else
                        Fact_mult = 1 / Math.Sqrt(2)
                    End If
                    For jk = 1 To Mdl_cub(ii)
                        idata = idata + 1
                        data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = Fact_mult * Charge_data(idata)
                    Next
                Next
            Next
            idata = 1492 '(L) pour 'C'
            data_Lmaximpair = data_Lmaxpair - 1
            ' Odd degrees from 9 up to one below the even maximum, skipping 11 as read_pvh_txt
            ' does.
            For ii = 9 To data_Lmaximpair Step 2
                If ii <> 11 Then
                    For jj = 0 To ii Step Nbmc
                        ' prise en compte de la symetrie
                        If jj = 0 Then
                            Fact_mult = 1
                        Else
                            Fact_mult = 1 / Math.Sqrt(2)
                        End If
                        For jk = 1 To Mdl_cub(ii)
                            idata = idata + 1
                            data_CLMN_R(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = Fact_mult * Charge_data(idata)
                        Next
                    Next
                End If
            Next
            idata = 2238 '(L) pour 'C'
            For ii = 9 To data_Lmaximpair Step 2
                If ii <> 11 Then
                    For jj = 0 To ii Step Nbmc
                        ' prise en compte de la symetrie
                        If jj = 0 Then
                            Fact_mult = 1
                        Else
                            Fact_mult = 1 / Math.Sqrt(2)
                        End If
                        For jk = 1 To Mdl_cub(ii)
                            idata = idata + 1
                            data_CLMN_I(ii - 1 + (jk - 1) * (Lmax + 1) + jj * (Lmax + 1) * (Lmax + 1)) = Fact_mult * Charge_data(idata)
                        Next
                    Next
                End If
            Next

        Catch ex As Exception
            MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "TORVATRO")
            FileClose(ifile)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a CLMN from the flat arrays and degrees left by read_pvh_txt, read_pvh_bin or
    ''' read_FW, choosing the phase from La_Sym. An empty La_Sym, as after the pvh readers on a
    ''' fresh instance, is treated as cubic.
    ''' </summary>
    Public Function Convert_to_CLMN() As CLMN
        ' conversion du fichier lu en objet CLMN d'TORVATRO
        Convert_to_CLMN = New CLMN
        If La_Sym = "" Then
            La_Sym = "CUBI"
        End If
        With Convert_to_CLMN
            Select Case La_Sym
                Case "CUBI"
                    With Convert_to_CLMN
                        .la_phase.Set_Phase_to_default_Cubic()
                    End With
                ' Hexagonal starts from the cubic default, then sets a = b = 1, c = 1.578, angles
                ' of 90, 90 and 120, and space group 194, before building the structure from that
                ' group.
                Case "HEXA"
                    With Convert_to_CLMN
                        .la_phase.Set_Phase_to_default_Cubic()
                        .la_phase.latt_a = 1
                        .la_phase.Latt_b = 1
                        .la_phase.latt_c = 1.578
                        .la_phase.latt_al = 90
                        .la_phase.latt_be = 90
                        .la_phase.latt_ga = 120
                        .la_phase.Spatial_Grp = 194
                        .la_phase.rempli_structure_phase_from_space_groupe(.la_phase.Spatial_Grp)
                    End With
            End Select
            .Isotropic_Part = 0
            .Lmaxp = data_Lmaxpair
            .lmaxpp = .Lmaxp
            .lmaxi = data_Lmaximpair
            ' Copies all 99452 entries of each flat array, whatever degree was read.
            For i = 0 To data_CLMN_R.Count - 1
                .CLMN_R(i) = data_CLMN_R(i)
                .CLMN_I(i) = data_CLMN_I(i)
            Next
            ' The spectrum arrays run from 0 to lmaxpp - 2, for example 0 to 32 for degree 34.
            ReDim .Spectre_Reel(.lmaxpp - 2)
            ReDim .Spectre_Imag(.lmaxpp - 2)
            .Texture_Index = 2
            .Nb_Iteration = 1
            ' With one iteration, Sum_Neg_Values has a single element.
            ReDim .Sum_Neg_Values(.Nb_Iteration - 1)
            .Fdeg_Max = -1001
            .Fdeg_Min = -1001
        End With
    End Function
#End Region


    ''' <summary>
    ''' Reads a coefficient listing: an eight-line header, then one coefficient per line. Each line
    ''' has five tokens: degree l, a second index that is stored minus one in the k position, an m
    ''' code, and the real and imaginary values. Reading stops at the first line with fewer than
    ''' five tokens, or at the end of the file.
    ''' </summary>
    Public Sub read_Jiin_txt(Nom_Fichier As String)
#Region " chargement des données "
        Const Lmax As Integer = 45
        Dim jj As Integer
        Dim data() As String = New String(1000) {}
        Dim data_Cl As Integer
        Dim ifile As Integer
        Try
            'OPEN FILE
            If Dir(Nom_Fichier) <> "" Then
                ifile = FreeFile()
                FileOpen(ifile, Nom_Fichier, OpenMode.Input, OpenAccess.Read)
            Else
                MsgBox("Unable to open the file : " + Nom_Fichier)
                Exit Sub
            End If

            ' Read Comment
            XRY_Commentaire = LineInput(ifile)  ' Dates and times the file is saved
            ' The six lines after the comment are read past without parsing, so the degree comes
            ' only from the data lines.
            LineInput(ifile)                    ' Lm =
            LineInput(ifile)                    ' Ln =
            LineInput(ifile)                    ' Ms =
            LineInput(ifile)                    ' Mc =
            LineInput(ifile)                    ' Lmax =
            LineInput(ifile)                    ' Symmetry of specimen =
            ' Copies the first header line into PRM_NOTES, one character per slot.
            For jj = 1 To XRY_Commentaire.Length
                PRM_NOTES(jj - 1) = Mid(XRY_Commentaire, jj, 1)
            Next
            LineInput(ifile)                    ' Block Format:C
            ' READ MAIN FILE
            jj = 1
            While Not EOF(ifile)
                ' jj only counts data lines.
                jj = jj + 1
                data = LineInput(ifile).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                ' The GoTo skips the cubic lattice values below, so they are set only when the
                ' file ends without a short line.
                If data.Length < 5 Then GoTo Fin_Lecture
                data_Cl = data(0)
                ' The second token, minus one, goes in the k - 1 position of the flat index.
                Dim L As Integer = data(1)
                L = L - 1
                Dim m As Integer = data(2)
                ' Only odd m codes are stored: 1 maps to m = 0, 3 to 1, 5 to 2, and so on. Lines
                ' with an even code are read and discarded. Example: tokens 6 2 5 give 5 + 1 * 46
                ' + 2 * 2116 = 4283.
                If m Mod 2 = 0 Then
                    m = m \ 2
                Else
                    If m > 1 Then
                        m = m \ 2
                    Else
                        m = (m - 1) * 1
                    End If
                    ' Real and imaginary values share the same flat index, so both arrays stay
                    ' aligned.
                    data_CLMN_R(data_Cl - 1 + L * (Lmax + 1) + m * (Lmax + 1) * (Lmax + 1)) = data(3)
                    data_CLMN_I(data_Cl - 1 + L * (Lmax + 1) + m * (Lmax + 1) * (Lmax + 1)) = data(4)
                End If
            End While
            ph_sym_a = 1
            ph_sym_b = 1
            ph_sym_c = 1
            ph_sym_alpha = 90
            ph_sym_beta = 90
            ph_sym_gamma = 90
' Both the short-line exit and the normal end of file arrive here.
Fin_Lecture:
            FileClose(ifile)
            ' data_Cl is set on every full line, stored or not. The degree of the last full line
            ' therefore becomes the even maximum, and one less the odd maximum.
            data_Lmaxpair = data_Cl
            data_Lmaximpair = data_Cl - 1
            NBpolefigure = -1
        Catch ex As Exception
            MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "TORVATRO")
            FileClose(ifile)
        End Try
#End Region
    End Sub

    ''' <summary>
    ''' Builds a CLMN from read_Jiin_txt's data with a hexagonal lattice (c = 1.57, gamma = 120) set
    ''' field by field. Unlike Convert_to_CLMN, it sets no space group and does not call
    ''' Set_Phase_to_default_Cubic first.
    ''' </summary>
    Public Function Convert_to_CLMN_Jiin() As CLMN
        ' conversion du fichier lu en objet CLMN d'TORVATRO
        Convert_to_CLMN_Jiin = New CLMN
        With Convert_to_CLMN_Jiin
            .la_phase.latt_a = 1
            .la_phase.Latt_b = 1
            .la_phase.latt_c = 1.57 ' Titane
            .la_phase.latt_al = 90
            .la_phase.latt_be = 90
            .la_phase.latt_ga = 120
            .Isotropic_Part = 0
            .Lmaxp = data_Lmaxpair
            .lmaxpp = .Lmaxp
            .lmaxi = data_Lmaximpair
            For i = 0 To data_CLMN_R.Count - 1
                .CLMN_R(i) = data_CLMN_R(i)
                .CLMN_I(i) = data_CLMN_I(i)
            Next
            ReDim .Spectre_Reel(.lmaxpp - 2)
            ReDim .Spectre_Imag(.lmaxpp - 2)
            .Texture_Index = 2
            .Nb_Iteration = 1
            ReDim .Sum_Neg_Values(.Nb_Iteration - 1)
            ' The limits here are 2 and 0.7, whereas Convert_to_CLMN sets both to -1001.
            .Fdeg_Max = 2
            .Fdeg_Min = 0.7
        End With
    End Function


    ''' <summary>
    ''' Returns the number of k values for degree L, as the readers use it. The table is fixed for 1
    ''' to 12, then each degree gets one more than the degree 12 below. Examples: 16 gives iii(4) +
    ''' 1 = 2, 28 gives 3, and 40 gives 4. L = 0 returns 0, and L above 46 or below 0 throws. The
    ''' table is rebuilt on every call.
    ''' </summary>
    Public Function Mdl_cub(ByVal L As Integer) As Integer
        Dim iii(46) As Integer
        iii(1) = 0
        iii(2) = 0
        iii(3) = 0
        iii(4) = 1
        iii(5) = 0
        iii(6) = 1
        iii(7) = 0
        iii(8) = 1
        iii(9) = 1
        iii(10) = 1
        iii(11) = 0
        ' This sets iii(12) = 2, since nbe_fig_max is 12.
        iii(nbe_fig_max) = 2

        ' Fills 13 to 46 from the entry 12 lower, so each step of 12 adds one.
        For llm As Integer = 13 To 46
            iii(llm) = iii(llm - nbe_fig_max) + 1
        Next
        Mdl_cub = iii(L)
    End Function
End Class
