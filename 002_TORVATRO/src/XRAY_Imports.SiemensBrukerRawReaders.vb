' Reads pole-figure measurements from several instrument file layouts and loads them into the form
' for display. readSiemens_GPOL (text) and readSiemens_RRW_H (binary) parse the file themselves.
' They fill the shared arrays (intensite, khi2, Phix2, bdf_inf2, bdf_sup2, nbe_cour, Nbe_cases,
' pasphi, pasKhi, hkl), set NBpolefigure and only then call rempligridview. The other readers hand
' the paths in DataFileFullXray or DataFileFullXrayS to a reader object and pass its converted
' result, Lo_XIPF_imported, to rempligridview_XIPF. Each reader then updates the notes box, the
' loaded-count label and the output file name. Any exception shows a message box whose answer is
' not acted on.
Imports System.Windows.Forms.DataVisualization.Charting
Imports NationalInstruments.DAQmx
Imports System.Numerics
Imports System.Threading.Thread
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Windows.Threading
Imports TORVATRO.DXImaging
Imports HDF.PInvoke
Imports HDF5DotNet
Imports PureHDF
Imports PureHDF.Filters
Imports PureHDF.VOL.Native
Imports PureHDF.Selections
Imports System.IO.Compression
Imports Flee
Imports System.Speech.Synthesis
Partial Public Class XRAY_Imports
    Inherits System.Windows.Forms.Form

    '' DATA RELATED TO XRDML FILES
    'XRDML code
    ''data related to g pole figure
    'end XRDML code

    'routine to efciently import xdml files
    'correctif : 20190610
    'state of codding : VALIDATED
    'the fucntion have been heavily modified
    Private Sub readSiemens_GPOL()
        'XRDML code
        Dim i, j, ii As Integer
        ' Local buffers sized for pole-figure indices up to 12 and khi rings up to 90; index 0 is
        ' not filled because the counters i and j start from 1.
        Dim eff_bdf_inf(12) As Single
        Dim khi(12, 90) As Single
        Dim eff_int(12, 90) As Single
        Dim eff_bdf_sup(12, 90) As Single
        ' Holds four characters despite its name; a line shorter than four characters yields a
        ' shorter array, so the indexing below throws and the outer Catch reports the file.
        Dim first_2_char(3) As Char
        Dim ligne_start As String
        ' Each pass opens and parses DataFileFullXray, and restarts the figure counter i at 0.
        For NumCurrentFile = 1 To filenb  'loop on each file name
            'end XRDML code
            Dim Num_file As Integer = 0
            Try
                'XRDML code
                Num_file = FreeFile()
                i = 0
                ' A failed FileOpen is passed to the outer Catch, which reports it.
                Do
                    Try
                        FileOpen(Num_file, DataFileFullXray, OpenMode.Input, OpenAccess.Read)
                        Exit Do
                    Catch ex As Exception
                        Throw
                    End Try
                Loop
                Dim Id1, Id2 As String
                Dim pasphi_temp As Single
                Dim tet2_temp, tet_temp As Single
                ' The header is two identification lines, the second shown in the notes box, then
                ' a line with 2theta, theta and the phi step in 7-character fields at columns 31,
                ' 41 and 54; Val gives 0 when a field has no leading number.
                Id1 = LineInput(Num_file)
                Id2 = LineInput(Num_file)
                TB_JTEX_Notes.Text = Id2
                ligne_start = LineInput(Num_file)
                tet2_temp = Val(Mid(ligne_start, 31, 7))
                tet_temp = Val(Mid(ligne_start, 41, 7))
                pasphi_temp = Val(Mid(ligne_start, 54, 7))
                ' Figures are read only if this fourth line starts with "*Pol"; otherwise the If
                ' is skipped and NBpolefigure ends as 0.
                ligne_start = LineInput(Num_file)
                first_2_char = Mid(ligne_start, 1, 4)
' Control returns here whenever a line in the ring loop is not a "*Khi" header, so a new "*Pol"
' line starts the next figure and any other line ends the parse.
D:
                If first_2_char(0) = "*" And first_2_char(1) = "P" And first_2_char(2) = "o" And first_2_char(3) = "l" Then
                    i = i + 1
                    pasphi(i) = pasphi_temp
                    ' The phi step from the header is used for every figure; for example, a step
                    ' of 5 gives 360 / 5 = 72 cells per ring.
                    Nbe_cases(i) = 360 / pasphi(i)
                    eff_bdf_inf(i) = 1
                    ' The Miller indices are the single characters at columns 15, 16 and 17; slot
                    ' 3 is always set to "0".
                    hkl(i, 1) = Mid(ligne_start, 15, 1)
                    hkl(i, 2) = Mid(ligne_start, 16, 1)
                    hkl(i, 4) = Mid(ligne_start, 17, 1)
                    hkl(i, 3) = "0"
                    j = 0
                    Do
                        ' Input reads one comma-delimited field, not a whole line, before the
                        ' "*Khi" test.
                        Input(Num_file, ligne_start)
                        first_2_char = Mid(ligne_start, 1, 4)
                        If first_2_char(0) = "*" And first_2_char(1) = "K" And first_2_char(2) = "h" And first_2_char(3) = "i" Then
                            j = j + 1
                            ' A ring block is a "*Khi" line with khi at column 7, then two lines
                            ' whose columns 42 and 51 give the low and high background 2theta and
                            ' count; tet2bdf_inf and tet2bdf_sup are overwritten per ring, so the
                            ' last ring's values remain.
                            khi(i, j) = Val(Mid(ligne_start, 7, 7))
                            ligne_start = LineInput(Num_file)
                            tet2bdf_inf(i) = Mid(ligne_start, 42, 7)
                            eff_int(i, j) = Mid(ligne_start, 51, nbe_fig_max)
                            ligne_start = LineInput(Num_file)
                            tet2bdf_sup(i) = Mid(ligne_start, 42, 7)
                            eff_bdf_sup(i, j) = Mid(ligne_start, 51, nbe_fig_max)
                            ' Intensities come eight per line in 8-character fields; with 72 cells
                            ' ii takes 1, 9, …, 65, so 9 lines are read and the last fills cells
                            ' 65 to 72.
                            For ii = 1 To Nbe_cases(i) Step 8
                                ligne_start = LineInput(Num_file)
                                intensite(i, j, ii) = Mid(ligne_start, 1, 8)
                                intensite(i, j, ii + 1) = Mid(ligne_start, 9, 8)
                                intensite(i, j, ii + 2) = Mid(ligne_start, 17, 8)
                                intensite(i, j, ii + 3) = Mid(ligne_start, 25, 8)
                                intensite(i, j, ii + 4) = Mid(ligne_start, 33, 8)
                                intensite(i, j, ii + 5) = Mid(ligne_start, 41, 8)
                                intensite(i, j, ii + 6) = Mid(ligne_start, 49, 8)
                                intensite(i, j, ii + 7) = Mid(ligne_start, 57, 8)
                            Next
                            ' After the loop this holds the number of rings read for figure i.
                            nbe_cour(i) = j
                        Else
                            GoTo D
                        End If
                    Loop Until EOF(Num_file)
                End If

                FileClose(Num_file)
                ' i now holds the count of "*Pol" blocks parsed.
                NBpolefigure = i
                For i = 1 To NBpolefigure
                    ' The khi step is taken from the first two rings; for example, khi 0 then 5
                    ' gives 5.
                    pasKhi(i) = khi(i, 2) - khi(i, 1)
                Next
                For i = 1 To NBpolefigure
                    For j = 1 To nbe_cour(i)
                        ' Expands per-ring values to every phi cell. Phi is (ii-1)*pasphi, so with
                        ' a 5-degree step cell 1 is 0 and cell 72 is 355. The background arrays
                        ' take the counts read at column 51 of the two lines after each "*Khi".
                        For ii = 1 To Nbe_cases(i)
                            khi2(i, j, ii) = khi(i, j)
                            Phix2(i, j, ii) = (ii - 1) * pasphi(i)
                            bdf_inf2(i, j, ii) = eff_int(i, j)
                            bdf_sup2(i, j, ii) = eff_bdf_sup(i, j)
                        Next
                    Next
                Next
                ' The grid is filled from the shared arrays, so this call must come after all of
                ' them and NBpolefigure are set.
                rempligridview()
                'XRDML code
                lbl_pfloaded.Text = NBpolefigure.ToString() + " Pole Figure(s) loaded"
                lbl_pfloaded.ForeColor = Color.GreenYellow
                lbl_pfloaded.Visible = True
                TB_outfilename.Text = FileSansExtXray
            Catch ex As Exception
                ' Num_file is 0 until FreeFile returns a number.
                If Num_file > 0 Then FileClose(Num_file)
                Dim MB As New MessageBox("The file: " & DataFileFullXray & vbNewLine & " could not be properly read, please check the format or contact the TORVATRO team.", False, False, "echec")
                ' Both branches are empty, so after the message the For loop goes on to its next
                ' pass.
                Dim a As Windows.Forms.DialogResult = MB.ShowDialog()
                If a = Windows.Forms.DialogResult.Yes Then
                ElseIf a = Windows.Forms.DialogResult.No Then
                End If
            End Try
        Next
    End Sub

    'routine to import Bruker Raw V4 files
    'state of codding : TEST
    Private Sub read_Bruker_Raw_V4()

        ' Reads the single file DataFileFullXray, then converts it into Lo_XIPF_imported; the
        ' progress bar is opened and closed around each of the two steps.
        Try
            Dim tmp_XRAY_RawV4 As New Bruker_RAW_4
            debut_PGB("Importing Pole Figures in progress", 0, 0)
            tmp_XRAY_RawV4.Read_bin(DataFileFullXray)
            fin_PGB()
            debut_PGB("Converting Pole Figures in progress", 0, 0)
            Lo_XIPF_imported = tmp_XRAY_RawV4.Convert_to_TORVATRO_PF()
            fin_PGB()
            ' The grid is filled from the converted object, not from the shared arrays that
            ' readSiemens_GPOL uses.
            rempligridview_XIPF(Lo_XIPF_imported)
            TB_JTEX_Notes.Text = FileSansExtXray
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString() + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            TB_outfilename.Text = FileSansExtXray
        Catch ex As Exception
            Dim MB As New MessageBox("The 'RRW4.00' file: " & DataFileFullXray & vbNewLine & " could not be properly read, please check the format or contact the TORVATRO team.", False, False, "echec")
            Dim a As Windows.Forms.DialogResult = MB.ShowDialog()
            If a = Windows.Forms.DialogResult.Yes Then
            ElseIf a = Windows.Forms.DialogResult.No Then
            End If
        End Try
    End Sub

    'routine to import siemens Raw files
    'state of codding : VALIDATED
    Private Sub readSiemens_Raw()

        Try


            ' All filenb selected files are read together, so the area conversion builds its pole
            ' figures from the whole set.
            Dim Tmp_RAW As New Bruker_RAW

            ' A zero-based copy of the filenb paths in DataFileFullXrayS.
            Dim File_bin(filenb - 1) As String
            For i = 0 To filenb - 1
                File_bin(i) = DataFileFullXrayS(i)
            Next

            Tmp_RAW.Read_bin_Area(File_bin)
            Lo_XIPF_imported = Tmp_RAW.Convert_Area_to_TORVATRO
            rempligridview_XIPF(Lo_XIPF_imported)
            TB_JTEX_Notes.Text = ""
            ' Lists each file name without extension, one per line; with filenb = 3, names 0 and 1
            ' are followed by a newline and name 2 is appended without one.
            For i = 0 To filenb - 2
                TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(i) + vbNewLine
            Next
            TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(filenb - 1)

            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString() + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            ' The output name comes from FileSansExtXray, not from the per-file list above.
            TB_outfilename.Text = FileSansExtXray
        Catch ex As Exception
            Dim MB As New MessageBox("The 'RAW' file: " & DataFileFullXray & vbNewLine & " could not be properly read, please check the format or contact the TORVATRO team.", False, False, "echec")
            Dim a As Windows.Forms.DialogResult = MB.ShowDialog()
            If a = Windows.Forms.DialogResult.Yes Then
            ElseIf a = Windows.Forms.DialogResult.No Then
            End If
        End Try
    End Sub

    'routine to convert Bruker RRW pole figures into TORVATRO file
    'state of codding : VALIDATED
    Private Sub readSiemens_RRW()
        Try

            ' Same multi-file pattern as readSiemens_Raw, but one read yields two conversions:
            ' Lo_XIPF_imported fills the grid and Lo_EXPF_imported is only stored.
            Dim Tmp_RRW As New Bruker_RRW

            Dim File_bin(filenb - 1) As String
            For i = 0 To filenb - 1
                File_bin(i) = DataFileFullXrayS(i)
            Next

            Tmp_RRW.Read_bin(File_bin)
            Lo_XIPF_imported = Tmp_RRW.Convert_to_TORVATRO
            Lo_EXPF_imported = Tmp_RRW.Convert_to_EXPF
            rempligridview_XIPF(Lo_XIPF_imported)
            TB_JTEX_Notes.Text = FileSansExtXray
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString() + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            TB_outfilename.Text = FileSansExtXray
        Catch ex As Exception
            ' This message names Nom_Fichier rather than the paths in DataFileFullXrayS.
            Dim MB As New MessageBox("The 'RRW' file: " & Nom_Fichier & vbNewLine & " could not be properly read, please check the format or contact the TORVATRO team.", False, False, "echec")
            Dim a As Windows.Forms.DialogResult = MB.ShowDialog()
            If a = Windows.Forms.DialogResult.Yes Then
            ElseIf a = Windows.Forms.DialogResult.No Then
            End If
        End Try
    End Sub


    'routine to convert Bruker RRW pole figures into TORVATRO file
    'state of codding : VALIDATED
    Private Sub readSiemens_RRW_old_qui_marche()
        Try
            ' Unlike readSiemens_RRW, no Read_bin call comes before Convert_to_TORVATRO on this
            ' new Bruker_RRW.
            Dim Tmp_RRW As New Bruker_RRW
            Lo_XIPF_imported = Tmp_RRW.Convert_to_TORVATRO
            rempligridview_XIPF(Lo_XIPF_imported)
            TB_JTEX_Notes.Text = FileSansExtXray
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString() + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            TB_outfilename.Text = FileSansExtXray
        Catch ex As Exception
            Dim MB As New MessageBox("The 'RRW' file: " & DataFileFullXray & vbNewLine & " could not be properly read, please check the format or contact the TORVATRO team.", False, False, "echec")
            Dim a As Windows.Forms.DialogResult = MB.ShowDialog()
            If a = Windows.Forms.DialogResult.Yes Then
            ElseIf a = Windows.Forms.DialogResult.No Then
            End If
        End Try
    End Sub
    'CALL BY REMPLIGRID ROUTINE
    'correctif : 20190610
    'state of codding : VALIDATED
    'the routine have been modified to fix a problem that occured when the goniometer value was changing during the acquisition period
    Private Sub readSiemens_RRW_H()
        ' Reads a binary file as a run of records, each tagged "RAW ", with a header and n33
        ' Single intensities; the first block without that tag is a trailer holding Miller
        ' indices, and it ends the read.
        Dim fichier1, i, j, ii, debut, jj, n33 As Integer
        Dim DataStart, tmpt, tmpcur, deltatet As Single
        Dim titre(10), wholeentete(59) As Char
        Dim code_pole As Char
        Dim first_8_char(7) As Char
        Dim ax2(1000), tet2_lu(1000) As Single
        Dim stepphi, bdf_inf, bdf_sup As Single
        Dim total(12) As Integer
        Dim PC1(90, 361) As Single
        Dim tet2_temp, tet_temp As Single
        Try
            fichier1 = FreeFile()
            ' The Catch is empty, so a failed open is tried again and the loop ends only once
            ' FileOpen succeeds.
            Do
                Try
                    FileOpen(fichier1, DataFileFullXray, OpenMode.Binary, OpenAccess.Read)
                    Exit Do
                Catch ex As Exception

                End Try
            Loop
            ' j counts records from 0 and indexes ax2 and tet2_lu (1001 entries each). jj is the
            ' zero-based figure index, so stored figure numbers are jj+1. tmpt and tmpcur start at
            ' -999 until the first record sets them.
            j = -1
            tmpt = -999.0
            tmpcur = -999.0
            jj = 0
            Do
                j = j + 1
                For i = 0 To 3
                    FileGet(fichier1, titre(i))
                Next
                ' In the trailer, the first three characters are figure 1's indices and four
                ' characters are skipped. Seven 8-character groups follow for figures 2 to 8; a
                ' group starting with three blanks leaves that figure's hkl as it was.
                If titre(0) + titre(1) + titre(2) + titre(3) <> "RAW " Then
                    hkl(1, 1) = titre(0)
                    hkl(1, 2) = titre(1)
                    hkl(1, 4) = titre(2)
                    For i = 0 To 3
                        FileGet(fichier1, first_8_char(i))


                    Next
                    For ii = 2 To 8
                        For i = 0 To 7
                            FileGet(fichier1, first_8_char(i))
                        Next
                        If first_8_char(0) = " " And first_8_char(1) = " " And first_8_char(2) = " " Then
                        Else
                            hkl(ii, 1) = first_8_char(0)
                            hkl(ii, 2) = first_8_char(1)
                            hkl(ii, 4) = first_8_char(2)

                        End If
                    Next
                    Exit Do
                End If
                ' Header order: cell count n33, DataStart, phi step, two Singles that are
                ' discarded, theta, 2theta, khi into ax2(j), a second 2theta into tet2_lu(j), then
                ' 32 characters of text.
                FileGet(fichier1, n33)
                FileGet(fichier1, DataStart)
                FileGet(fichier1, stepphi)
                FileGet(fichier1, deltatet)
                FileGet(fichier1, deltatet)
                FileGet(fichier1, tet_temp)
                FileGet(fichier1, tet2_temp)
                FileGet(fichier1, ax2(j))
                FileGet(fichier1, tet2_lu(j))
                For i = 0 To 31
                    FileGet(fichier1, wholeentete(i))
                Next

                ' Sixty characters are shown but only the first 32 were read in; the notes box is
                ' overwritten with the file name at the end anyway.
                TB_JTEX_Notes.Text = ""
                For i = 0 To 59
                    TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + wholeentete(i)
                Next

                ' bdf_inf and bdf_sup are not used later. Then nbe_fig_max + 1 Singles and 24
                ' characters are skipped, which places the read position at the intensities.
                FileGet(fichier1, bdf_inf)
                FileGet(fichier1, bdf_sup)
                For i = 1 To nbe_fig_max
                    FileGet(fichier1, deltatet)
                Next
                FileGet(fichier1, deltatet)
                For i = 0 To 23

                    FileGet(fichier1, code_pole)
                Next

                ' Intensities go to row debut+1 of figure jj+1 before the 2theta test below
                ' updates debut or jj.
                For ii = 1 To n33
                    FileGet(fichier1, intensite(jj + 1, debut + 1, ii))
                Next
                ' The first record sets the reference angles, and debut = -1 lets the equality
                ' test below raise it to 0.
                If j = 0 Then
                    tmpt = tet2_temp
                    tmpcur = tet_temp
                    debut = -1
                End If
                ' Records stay in one figure while their 2theta is within 0.001 of the figure's
                ' first record; for example, 28.440 and 28.4405 stay together, while 28.44 then
                ' 33.0 closes the figure.
                If Math.Abs(tmpt - tet2_temp) < 0.001 Then
                    debut = debut + 1
                Else
                    ' Closing a figure: rings = debut, cells = n33, and pasKhi = ax2(2) - ax2(1),
                    ' i.e. the second and third records' khi. tet takes the stored 2theta and tet2
                    ' the stored theta. Fixed collimator 1 x 1 and slit 6 x 10 are applied.
                    nbe_cour(jj + 1) = debut
                    Nbe_cases(jj + 1) = n33
                    total(jj + 1) = nbe_cour(jj + 1) * Nbe_cases(jj + 1)
                    pasKhi(jj + 1) = ax2(2) - ax2(1)
                    pasphi(jj + 1) = stepphi
                    tet(jj + 1) = tmpt
                    tet2(jj + 1) = tmpcur
                    XRY_Collimateur_Largeur(jj + 1) = 1.0
                    XRY_Collimateur_Hauteur(jj + 1) = 1.0
                    XRY_Fentes_Largeur(jj + 1) = 6.0
                    XRY_Fentes_Hauteur(jj + 1) = 10.0
                    ' The next figure starts from the current record with debut reset to 0.
                    jj = jj + 1
                    tmpt = tet2_temp
                    tmpcur = tet_temp
                    debut = 0
                End If
            Loop

            ' Only row debut+1 of the last figure gets khi2, Phix2 and the fixed backgrounds 20
            ' and 40; phi is stepphi*(ii-1), so a step of 5 gives 0, 5, 10 and so on.
            For ii = 1 To n33
                khi2(jj + 1, debut + 1, ii) = ax2(j)
                Phix2(jj + 1, debut + 1, ii) = stepphi * (ii - 1)
                bdf_inf2(jj + 1, debut + 1, ii) = 20
                bdf_sup2(jj + 1, debut + 1, ii) = 40
            Next

            ' The last figure is closed here rather than in the loop, using the final record's
            ' angles, so the count is jj+1.
            NBpolefigure = (jj + 1)
            FileClose(fichier1)
            nbe_cour(jj + 1) = debut
            Nbe_cases(jj + 1) = n33
            total(jj + 1) = nbe_cour(jj + 1) * Nbe_cases(jj + 1)
            pasKhi(jj + 1) = ax2(2) - ax2(1)
            pasphi(jj + 1) = stepphi
            tet(jj + 1) = tet2_temp
            tet2(jj + 1) = tet_temp
            XRY_Collimateur_Largeur(jj + 1) = 1.0
            XRY_Collimateur_Hauteur(jj + 1) = 1.0
            XRY_Fentes_Largeur(jj + 1) = 6.0
            XRY_Fentes_Hauteur(jj + 1) = 10.0
            For i = 1 To nbe_cour(jj)
                For ii = 1 To Nbe_cases(jj)
                    PC1(i, ii) = 0.0
                Next

            Next
            rempligridview()
            TB_JTEX_Notes.Text = FileSansExtXray
            lbl_pfloaded.Text = NBpolefigure.ToString() + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            TB_outfilename.Text = FileSansExtXray
            Exit Sub
        Catch ex As Exception
            Dim MB As New MessageBox("The file: " & DataFileFullXray & vbNewLine & " could not be properly read, please check the format or contact the TORVATRO team.", False, False, "echec")
            Dim a As Windows.Forms.DialogResult = MB.ShowDialog()
            If a = Windows.Forms.DialogResult.Yes Then
            ElseIf a = Windows.Forms.DialogResult.No Then
            End If
            ' The file is closed only after the user dismisses the message.
            FileClose(fichier1)
        End Try
    End Sub


End Class
