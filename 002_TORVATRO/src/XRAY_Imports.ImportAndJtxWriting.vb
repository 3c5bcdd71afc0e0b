' Handles importing measured pole figures and saving them as a dataset. The read routines parse an
' FP2, FAS, POL or LLB file through a reader object, keep the converted result in
' Lo_XIPF_imported, and fill the grid, notes and status label. The import button reads the grid
' back and can mirror phi for a left-handed frame. It then rebuilds the phi grid positions, wraps
' every pole figure into a new EXPF and saves it. The load buttons set the file dialog's filter
' and multiselect mode, and record the kind of file in panaflag (1 data, 2 correction, 3 defocus).
' writejtxdt2 writes a fixed-layout binary .jtx file with a header and then one record per range.
Imports System.IO

Partial Public Class XRAY_Imports
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sizes the grid to NBpolefigure rows and nbe_fig_max columns. It then sets headers on columns
    ''' 0 to 11, so nbe_fig_max must be at least 12 or the column indexing fails.
    ''' </summary>
    Private Sub rempligridview()

        DataGridView1.Visible = True
        Panel_structure.Visible = True
        CB_Repere_Gauche.Visible = True
        Panel_xray_loaded.Visible = True

        DataGridView1.RowCount = NBpolefigure
        DataGridView1.ColumnCount = nbe_fig_max

        'Gridview headers
        DataGridView1.Columns(0).HeaderText = "h"
        DataGridView1.Columns(1).HeaderText = "k"
        DataGridView1.Columns(2).HeaderText = "l"
        DataGridView1.Columns(3).HeaderText = "Step"
        DataGridView1.Columns(4).HeaderText = "2q (°)"
        ' In the Symbol font the letter q is drawn as theta, so these two headers read 2θ and θ.
        DataGridView1.Columns(4).HeaderCell.Style.Font = New Font("Symbol", 10, FontStyle.Regular)
        DataGridView1.Columns(5).HeaderText = "q (°)"
        DataGridView1.Columns(5).HeaderCell.Style.Font = New Font("Symbol", 10, FontStyle.Regular)
        DataGridView1.Columns(6).HeaderText = "Collimator Height (mm)"
        DataGridView1.Columns(7).HeaderText = "Collimator Width (mm)"
        DataGridView1.Columns(8).HeaderText = "Detector Height (mm)"
        DataGridView1.Columns(9).HeaderText = "Detector Width (mm)"
        DataGridView1.Columns(10).HeaderText = "Bgd 2T inf (°)"
        DataGridView1.Columns(11).HeaderText = "Bgd 2T sup (°)"

        TB_a.Text = syma
        TB_b.Text = symb
        TB_c.Text = symc
        TB_al.Text = symal
        TB_be.Text = symbe
        TB_ga.Text = symga


        ' Grid rows are 0-based while the source arrays are indexed from 1, so row i shows pole
        ' figure i+1.
        For i = 0 To NBpolefigure - 1
            DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString()
            DataGridView1.Rows(i).Cells(4).Value = tet2(i + 1)
            DataGridView1.Rows(i).Cells(5).Value = tet(i + 1)
            DataGridView1.Rows(i).Cells(6).Value = XRY_Collimateur_Hauteur(i + 1)
            DataGridView1.Rows(i).Cells(7).Value = XRY_Collimateur_Largeur(i + 1)
            DataGridView1.Rows(i).Cells(8).Value = XRY_Fentes_Hauteur(i + 1)
            DataGridView1.Rows(i).Cells(9).Value = XRY_Fentes_Largeur(i + 1)
            DataGridView1.Rows(i).Cells(10).Value = tet2bdf_inf(i + 1)
            DataGridView1.Rows(i).Cells(11).Value = tet2bdf_sup(i + 1)
            DataGridView1.Rows(i).Cells(0).Value = hkl(i + 1, 1)
            DataGridView1.Rows(i).Cells(1).Value = hkl(i + 1, 2)
            DataGridView1.Rows(i).Cells(2).Value = hkl(i + 1, 4)
            ' The Step cell joins the khi and phi steps as "khi/phi", for example pasKhi 5 and
            ' pasphi 2.5 give "5/2.5".
            DataGridView1.Rows(i).Cells(3).Value = pasKhi(i + 1).ToString() + "/" + pasphi(i + 1).ToString()


        Next i


        ' Runs the same CtrlDataGridXRAYimport routine that the cell-validation handler calls, now
        ' on the freshly filled grid.
        CtrlDataGridXRAYimport()

    End Sub

    ''' <summary>
    ''' Goes ahead only when at least one pole figure is loaded. Otherwise it shows the "First Load
    ''' Data" dialog and ends.
    ''' </summary>
    Private Sub Btn_importxray_Click_1(sender As Object, e As EventArgs) Handles Btn_importxray.Click

        If Lo_XIPF_imported.Les_figure_pole.Count > 0 Then
            Dim ok_lecture As Integer

            ' lecture_gridview reports through ok_lecture; only a value of 0 lets the import
            ' continue.
            lecture_gridview(ok_lecture)
            If ok_lecture = 0 Then
                ' The order matters. Inverse_Phi chooses its reversal from the ICode_Scan value
                ' each figure already holds, and Integration_Phi_Williams overwrites ICode_Scan
                ' afterwards.
                Inverse_Phi()
                Integration_Phi_Williams()

                ' The output name comes from the text box, and the directory is taken from
                ' DirNameXray. Both are set before Save_un_dataset_h5 runs.
                outfilename = TB_outfilename.Text
                FileSansExt = outfilename
                DirName_TORVATRO = DirNameXray

                lo_EXPF = New EXPF
                lo_EXPF.List_PF = New List(Of Pole_Figure)

                ' Each pole figure is tagged with its origin, the sample name Nom_Fichier and the
                ' sample phase, then added to the new dataset's list.
                For Each Pole_Figure In Lo_XIPF_imported.Les_figure_pole
                    Pole_Figure.Origine_Data = "Pole Figures"
                    Pole_Figure.Sample = Nom_Fichier
                    Pole_Figure.la_phase = Lo_XIPF_imported.Lo_Sample.la_Phase
                    lo_EXPF.List_PF.Add(Pole_Figure)
                Next Pole_Figure

                lo_EXPF.la_phase = Lo_XIPF_imported.Lo_Sample.la_Phase
                ' Nb_Pole_Fig is taken from the list count, so it matches the figures just added.
                lo_EXPF.Nb_Pole_Fig = lo_EXPF.List_PF.Count

                ' After saving, the form closes and disposes itself. Exit Sub skips the failure
                ' dialog below.
                Save_un_dataset_h5(lo_EXPF, True)
                Me.Close()
                Me.Dispose()
                Exit Sub
            End If


            ' Reached only when lecture_gridview returned a nonzero ok_lecture. Every dialog
            ' result ends the sub without importing.
            Dim myform As New MessageBox("Something went wrong during the data importation, please check the inputs.", False, False, "echec")
            Dim result2 = myform.ShowDialog() ' this is to stop reading the code
            If result2 = DialogResult.Yes Then
            ElseIf result2 = DialogResult.No Then
            Else : Exit Sub


            End If
        Else
            Dim myform2 As New MessageBox("First Load Data", False, False, "info")
            Dim result = myform2.ShowDialog() ' this is to stop reading the code
            If result = DialogResult.Yes Then
            ElseIf result = DialogResult.No Then
            Else : Exit Sub
            End If
        End If

    End Sub


    ''' <summary>
    ''' Touches regular-grid figures only. It sets ICode_Scan to 1 when the checkbox is ticked and
    ''' to 0 otherwise, then sets Phi_reg(i, j) = (j - 1 + ICode_Scan * 0.5) * PasPhi. With PasPhi
    ''' 5, point j = 3 gets 10 when unticked and 12.5 when ticked, so ticking moves every point to
    ''' the middle of its step.
    ''' </summary>
    Private Sub Integration_Phi_Williams()

        If Me.CB_I_Williams.Checked Then

            For Each Pole_Figure In Lo_XIPF_imported.Les_figure_pole
                If Pole_Figure.Regular_Grid Then

                    Pole_Figure.ICode_Scan = 1

                    For i = 1 To Pole_Figure.Nbe_Cour
                        For j = 1 To Pole_Figure.Nbe_Cases
                            Pole_Figure.Phi_reg(i, j) = (CSng(j - 1) + (Pole_Figure.ICode_Scan * 0.5)) * Pole_Figure.PasPhi
                        Next j
                    Next i

                End If
                ' Assigning Nothing to the loop variable does not remove the item from
                ' Les_figure_pole.
                Pole_Figure = Nothing
            Next Pole_Figure

        Else


            For Each Pole_Figure In Lo_XIPF_imported.Les_figure_pole
                If Pole_Figure.Regular_Grid Then

                    Pole_Figure.ICode_Scan = 0

                    For i = 1 To Pole_Figure.Nbe_Cour
                        For j = 1 To Pole_Figure.Nbe_Cases
                            Pole_Figure.Phi_reg(i, j) = (CSng(j - 1) + (Pole_Figure.ICode_Scan * 0.5)) * Pole_Figure.PasPhi
                        Next j
                    Next i

                End If
                Pole_Figure = Nothing
            Next Pole_Figure
        End If



    End Sub

    ''' <summary>
    ''' Only acts when the left-handed frame box is checked. For regular grids, each khi ring kk is
    ''' copied into lintens and written back in reverse phi order. For other grids, each listed phi
    ''' is replaced by 360 - phi.
    ''' </summary>
    Private Sub Inverse_Phi()

        '22/05/2023 ajout sur demande
        'inversion Phi
        Dim lintens(,) As Single
        Dim i, j, kk As Integer

        If Me.CB_Repere_Gauche.Checked Then

            For Each Pole_Figure In Lo_XIPF_imported.Les_figure_pole
                If Pole_Figure.Regular_Grid Then

                    ' Allocated once per figure and reused for every ring. Only rows 1 to
                    ' Nbe_Cases and columns 3 to 5 (intensity, lower and upper background) are
                    ' used.
                    ReDim lintens(Pole_Figure.Nbe_Cases, 5)

                    For kk = 1 To Pole_Figure.Nbe_Cour

                        For i = 1 To Pole_Figure.Nbe_Cases
                            lintens(i, 3) = Pole_Figure.intensite_reg(kk, i)
                            lintens(i, 4) = Pole_Figure.bdf_inf_reg(kk, i)
                            lintens(i, 5) = Pole_Figure.bdf_sup_reg(kk, i)
                        Next i


                        Select Case Pole_Figure.ICode_Scan

                            Case 0

                                ' With no half-step offset, the point at phi 0 stays put when the
                                ' grid stops short of a full turn, and point j takes point n - j +
                                ' 2. For example, with n = 4 and step 30, points 2, 3 and 4 take
                                ' 4, 3 and 2. A grid reaching 360, such as n = 73 with step 5, is
                                ' fully reversed instead, so 0 and 360 swap.
                                If (Pole_Figure.Nbe_Cases - 1) * Pole_Figure.PasPhi < 359.99 Then
                                    For j = 2 To Pole_Figure.Nbe_Cases
                                        Pole_Figure.intensite_reg(kk, j) = lintens(Pole_Figure.Nbe_Cases - j + 2, 3)
                                        Pole_Figure.bdf_inf_reg(kk, j) = lintens(Pole_Figure.Nbe_Cases - j + 2, 4)
                                        Pole_Figure.bdf_sup_reg(kk, j) = lintens(Pole_Figure.Nbe_Cases - j + 2, 5)
                                    Next j
                                Else
                                    For j = 1 To Pole_Figure.Nbe_Cases
                                        Pole_Figure.intensite_reg(kk, j) = lintens(Pole_Figure.Nbe_Cases - j + 1, 3)
                                        Pole_Figure.bdf_inf_reg(kk, j) = lintens(Pole_Figure.Nbe_Cases - j + 1, 4)
                                        Pole_Figure.bdf_sup_reg(kk, j) = lintens(Pole_Figure.Nbe_Cases - j + 1, 5)
                                    Next j
                                End If

                            ' Half-step grids are fully reversed. For example, with n = 72 and
                            ' step 5, point 1 (2.5°) takes point 72 (357.5°). Any ICode_Scan value
                            ' other than 0 or 1 leaves the ring unchanged.
                            Case 1
                                For j = 1 To Pole_Figure.Nbe_Cases
                                    Pole_Figure.intensite_reg(kk, j) = lintens(Pole_Figure.Nbe_Cases - j + 1, 3)
                                    Pole_Figure.bdf_inf_reg(kk, j) = lintens(Pole_Figure.Nbe_Cases - j + 1, 4)
                                    Pole_Figure.bdf_sup_reg(kk, j) = lintens(Pole_Figure.Nbe_Cases - j + 1, 5)
                                Next j

                        End Select



                    Next kk

                Else
                    ' For example, 30 becomes 330 and 0 becomes 360.
                    For i = 0 To Pole_Figure.nbpo_crm - 1
                        Pole_Figure.phi_crm(i) = 360 - Pole_Figure.phi_crm(i)
                    Next i
                End If
                Pole_Figure = Nothing
            Next Pole_Figure

        End If

    End Sub

    Private Sub writejtxxray()

    End Sub


    '22 11 2019 fp2 bruker title fix
    Private Sub writejtxdt2()

        'Declaration des variables FP2/UXD
        Dim dt2ouv As Integer        'growing opening on line # tab
        Dim texte() As Char        'title on line ouverture 1-4
        Dim isample(nbe_cour_max - 1) As Char 'sample name
        Dim linstrument(9) As Char 'instrument name
        Dim lfileformat(9) As Char 'file format name
        Dim lLegacy_data_input_for_pattern_recognition(239) As Char
        Dim phi, krenordis, Dphi As Single
        Dim jprimex, iprimex As Integer
        Dim khi, DKhi As Single
        Dim icodscan As Char
        Dim jprime, iprime As Integer
        Dim iprimey As Single
        Dim jprimey, ipx, jpx As Integer
        Dim jpy, dmy, Dtxy As Single
        Dim dmx(9) As Char
        Dim blanc_on_char As Char
        Dim ldiffs() As Char
        Dim ldiffl() As Char
        Dim Fsort(3) As Char        'Name files xrayed
        Dim lblank_fig(nbe_fig_max - 1) As Char
        Dim ixray As Integer
        Dim Hxray As Double
        Dim FPXray As Single
        Dim ComptInten As Object
        Dim kiv As Integer
        Dim icourbe As Integer

        'delete the .jtx file if existing before
        Try
            ' Removes any earlier .jtx file of that name. Any exception is swallowed, so a missing
            ' file does not stop the write.
            Dim TORVATRO_File_XRSD As New IO.FileInfo(DirNameXray & "\" & FileSansExtXray & ".jtx")
            TORVATRO_File_XRSD.Delete()

        Catch ex As Exception
            ' The file could not be deleted...
        End Try


REPOXray:

        'try open the TORVATRO file, otherwise stop
        Try : FileOpen(66, DirNameXray & "\" & FileSansExtXray & ".jtx", OpenMode.Binary)
        Catch : MsgBox("The " & FileSansExtXray & ".jtx file could not be opened.", MsgBoxStyle.Information, "TORVATRO") : Exit Sub
        End Try


        ' Dt2ouv and dt2ouv are the same variable, since Visual Basic ignores case. It is only
        ' ever set here, so the calibration block further down is written for every range.
        Dt2ouv = 0
        ReDim texte(9)

        'Définition Header Fichier XRSD.TORVATRO
        texte(0) = "D"
        texte(1) = "T"
        texte(2) = "H"
        texte(3) = " "
        texte(4) = "2"
        texte(5) = "."
        texte(6) = "1"
        texte(7) = " "
        texte(8) = " "
        texte(9) = " "
        '************************************

        'Write HEADER  ***********************
        For i = 0 To 9
            FilePut(66, texte(i))
        Next i

        ' blanc_on_char is never assigned, so each padding write puts out the default Char value.
        FilePut(66, uxd_nbranges)  ' Number of Ranges

        For j = 0 To 3   ' XRSD Fortran Arrangement
            FilePut(66, blanc_on_char)
        Next j

        ' ReDim without Preserve sizes both arrays to one slot per range and discards anything
        ' they held before.
        ReDim PRF_khi(uxd_nbranges - 1)
        ReDim PRF_phi(uxd_nbranges - 1)

        'Write Data for each Range ***********
        For iprime = 1 To uxd_nbranges
            'write DataSet Number in UXD file 

            FilePut(66, iprime)

            ' iprimex, jprimex, ipx, jpx and icourbe are never assigned, so each record starts
            ' with the range number followed by five zero integers.
            FilePut(66, iprimex)
            FilePut(66, jprimex)
            FilePut(66, ipx)
            FilePut(66, jpx)
            FilePut(66, icourbe)

            'Set Name - Instrument used
            For ick = 0 To 89 'laisser jusqu'à 89 sinon bug sur le fichier
                ' isample is sized nbe_cour_max, and this loop reads indices 0 to 89, so
                ' nbe_cour_max must be at least 90. Like the instrument, format and comment
                ' arrays, isample is never filled, so these fields keep default characters.
                FilePut(66, isample(ick))
            Next ick

            For ick = 0 To 9
                FilePut(66, linstrument(ick)) 'laisser jusqu'à 9 sinon bug sur le fichier
            Next ick
            'Set File Format 
            For ick = 0 To 9
                FilePut(66, lfileformat(ick))
            Next ick

            'Set Genuine Comment Line
            For ick = 0 To 239
                FilePut(66, lLegacy_data_input_for_pattern_recognition(ick))
            Next ick
            '*************************************************


            FilePut(66, uxd_thetalu)
            FilePut(66, iprimey)
            FilePut(66, iprimey)
            FilePut(66, jprimey)
            FilePut(66, jprimey)
            FilePut(66, Dtxy)
            FilePut(66, blanc_on_char)
            FilePut(66, blanc_on_char)
            FilePut(66, uxd_thetalu)
            FilePut(66, uxd_Dtheta)
            ' The end angle is the start plus count times step. For example, Dtheta 20 with 1000
            ' points at 0.02 gives 40.
            Dim FinAngleX = uxd_Dtheta + (uxd_nbdonnees_lu * uxd_thetastep)
            FilePut(66, FinAngleX)
            FilePut(66, uxd_thetastep)
            ' iprime counts from 1 while the uxd_khi and uxd_phi arrays are 0-based, hence iprime
            ' - 1.
            FilePut(66, uxd_khi(iprime - 1))
            FilePut(66, uxd_phi(iprime - 1))
            FilePut(66, jprimey)
            FilePut(66, iprimey)
            FilePut(66, jprimey)
            ' Writes the point count plus one, then the point count itself.
            FilePut(66, (uxd_nbdonnees_lu + 1))
            FilePut(66, uxd_nbdonnees_lu)
            FilePut(66, iprimey)         '|profil
            FilePut(66, iprimey)         '|profil
            FilePut(66, iprimey)         '|profil
            FilePut(66, iprimey)         '|profil
            FilePut(66, iprimey)         '|profil
            FilePut(66, jprimey)        ' value for k12 if bit ,not equival device
            FilePut(66, jprimey)        ' value for k31 if bit ,not equival device
            FilePut(66, jprimey)        ' value for k12 if bit ,not equival device
            FilePut(66, jprimey)        ' value for k31 if bit ,not equival device
            For ick = 0 To 9
                FilePut(66, dmx(ick)) 'tjrs nul 10 fois
            Next ick
            FilePut(66, jprimey)
            For ick = 0 To 9
                FilePut(66, dmx(ick)) 'tjrs nul 10 fois
            Next ick
            FilePut(66, jprimey)
            For ick = 0 To 9
                FilePut(66, dmx(ick)) 'tjrs nul 10 fois
            Next ick
            FilePut(66, jprimey)
            FilePut(66, jprimey)
            FilePut(66, jprimey)
            ' Forms a four-character field from the first two characters of uxd_anode padded with
            ' two spaces.
            Fsort(0) = uxd_anode(0)
            Fsort(1) = uxd_anode(1)
            Fsort(2) = " "
            Fsort(3) = " "
            For k = 0 To 3
                FilePut(66, Fsort(k))
            Next k
            FilePut(66, iprimey) 'toujour nul
            FilePut(66, iprimey) 'toujours nul
            For k = 0 To 61
                FilePut(66, blanc_on_char)
            Next k
            For k = 0 To uxd_nbdonnees_lu - 1
                ' PROF is indexed with a 0-based point number first and the 1-based range number
                ' second.
                FilePut(66, PROF(k, iprime))
            Next k
            ' The loop further down writes Coef_Calibration indices 0 to nbe_fig_max inclusive, so
            ' that array needs at least nbe_fig_max + 1 slots. Only the first two are set here.
            Coef_Calibration(0) = uxd_thetastart
            Coef_Calibration(1) = uxd_thetastep
            For ick = 0 To 11
                ' lblank_fig holds nbe_fig_max characters, so this 12-character field again relies
                ' on nbe_fig_max being at least 12.
                FilePut(66, lblank_fig(ick))
            Next ick
            If dt2ouv = 0 Then
                Degre_Calibration = 1
                FilePut(66, Degre_Calibration)
                For i = 0 To nbe_fig_max
                    FilePut(66, Coef_Calibration(i))
                Next i
                FilePut(66, uxd_thetastart)
                ' Hxray is never assigned, so it is written as zero.
                FilePut(66, Hxray)
            End If
            FilePut(66, jprimey)
            For ick = 0 To 139                             'fin enreg 380 octets I1020
                FilePut(66, blanc_on_char)
            Next ick
        Next iprime
        ' The file stays open across all ranges and is closed only once every record is written.
        FileClose(66)

        Dim myChoice As MsgBoxResult
        myChoice = MsgBox("The " & FileSansExtXray & ".TORVATRO file has been created in your data directory, do you want to see corresponding the profiles ?", MsgBoxStyle.YesNo, "TORVATRO")
        ' Answering Yes closes and disposes the form; No leaves it open.
        If myChoice = MsgBoxResult.Yes Then
            Me.Close()
            Me.Dispose()

        End If

    End Sub

    Private Sub btn_RAZ_Click(sender As Object, e As EventArgs) Handles btn_RAZ.Click
        ' Discards the form without importing anything.
        Me.Dispose()
        Me.Close()


    End Sub

    ''' <summary>
    ''' Multiselect is turned on only for the listed instrument and extension pairs. PANA data and
    ''' RIGAKU ASC data also set panaflag to 1 and copy the chosen extension to the correction and
    ''' defocus combos.
    ''' </summary>
    Private Sub btn_load_data_file_Click(sender As Object, e As EventArgs) Handles btn_load_data_file.Click

        If letype = "PANA" Or letype = "RESMAT" Or letype = "PHIKHI" Or (letype = "BRUKER" And (CB_filetypePF.SelectedItem Is "GPOL" Or CB_filetypePF.SelectedItem Is "RRW" Or CB_filetypePF.SelectedItem Is "RAW" Or CB_filetypePF.SelectedItem Is "TXT")) Or (letype = "RIGAKU" And CB_filetypePF.SelectedItem Is "ASC") Or letype = "NEUTRON" Or (letype = "RIGAKU" And CB_filetypePF.SelectedItem Is "RAS") Or (letype = "RIGAKU" And CB_filetypePF.SelectedItem Is "TXT") Or letype = "SEIFERT" Then
            OpenFileDialogXRAY.Multiselect = True
            If letype = "PANA" Or (letype = "RIGAKU" And CB_filetypePF.SelectedItem Is "ASC") Then
                panaflag = 1
                CB_filetypeCR.Text = CB_filetypePF.SelectedItem
                CB_filetypeDF.Text = CB_filetypePF.SelectedItem
            End If
        End If


        ' Builds a filter such as "*.RAW|*.RAW". It needs an item selected in CB_filetypePF,
        ' because ToString is called on the selection.
        SelectedEXT = "*." & CB_filetypePF.SelectedItem.ToString
        OpenFileDialogXRAY.Filter = SelectedEXT & "|" & SelectedEXT
        OpenFileDialogXRAY.ShowDialog()
        ' Multiselect is reset after the dialog closes, so the next dialog starts in single-file
        ' mode unless a handler turns it on again. The dialog's return value is not read here.
        OpenFileDialogXRAY.Multiselect = False

    End Sub

    Private Sub btn_load_corr_file_Click(sender As Object, e As EventArgs) Handles btn_load_corr_file.Click

        ' Only PANA correction files allow multiselect, and they mark panaflag as 2.
        If letype = "PANA" Then OpenFileDialogXRAY.Multiselect = True : panaflag = 2

        SelectedEXT = "*." & CB_filetypeCR.SelectedItem.ToString
        OpenFileDialogXRAY.Filter = SelectedEXT & "|" & SelectedEXT
        OpenFileDialogXRAY.ShowDialog()
        OpenFileDialogXRAY.Multiselect = False

    End Sub

    Private Sub btn_load_defuck_file_Click(sender As Object, e As EventArgs) Handles btn_load_defuck_file.Click

        If letype = "PANA" Then
            OpenFileDialogXRAY.Multiselect = True : panaflag = 3
        ElseIf letype = "RIGAKU" And CB_filetypeDF.SelectedItem Is "ASC" Then
            OpenFileDialogXRAY.Multiselect = True : panaflag = 3
            CtrlDataGridXRAYimport()
            If errhkl = 1 Then MsgBox(" Please first fill the (hkl).") : Exit Sub
        End If

        SelectedEXT = "*." & CB_filetypeDF.SelectedItem.ToString
        OpenFileDialogXRAY.Filter = SelectedEXT & "|" & SelectedEXT
        OpenFileDialogXRAY.ShowDialog()
        OpenFileDialogXRAY.Multiselect = False

    End Sub

    ''' <summary>
    ''' Re-runs the grid check after every edited cell is validated.
    ''' </summary>
    Private Sub DataGridView1_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValidated

        CtrlDataGridXRAYimport()

    End Sub

    ''' <summary>
    ''' Reads the file named by DataFileFullXray, converts it, and fills the grid through
    ''' rempligridview_XIPF. On success it sets the notes, loaded count and output name. Any
    ''' exception in these steps only shows a message, and Lo_XIPF_imported keeps its old value if
    ''' the failure comes before the conversion.
    ''' </summary>
    Private Sub readFP2()

        Try
            Dim lo_FP2 As New SELBEVEL_File

            lo_FP2.Read_FP2(DataFileFullXray)

            Lo_XIPF_imported = lo_FP2.Convert_FP2_to_TORVATRO

            rempligridview_XIPF(Lo_XIPF_imported)

            TB_JTEX_Notes.Text = FileSansExtXray
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True

            TB_outfilename.Text = FileSansExtXray


        Catch ex As Exception
            MsgBox("The 'FP2' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
        End Try

    End Sub


    ''' <summary>
    ''' Follows the same read, convert and display path as readFP2, but through the FAS reader.
    ''' </summary>
    Private Sub readFAS()

        Try
            Dim lo_FAS As New SELBEVEL_File

            lo_FAS.Read_FAS(DataFileFullXray)

            Lo_XIPF_imported = lo_FAS.Convert_FAS_to_TORVATRO

            rempligridview_XIPF(Lo_XIPF_imported)

            TB_JTEX_Notes.Text = FileSansExtXray
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True

            TB_outfilename.Text = FileSansExtXray


        Catch ex As Exception
            MsgBox("The 'FAS' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
        End Try

    End Sub


    Private Sub read_Neutron_POL()

        Try
            Dim lo_NeutronPOL As New SELBEVEL_File

            ' Unlike readFP2, this passes DataFileFullXrayS to the POL reader, while the notes and
            ' output name still use FileSansExtXray.
            lo_NeutronPOL.Read_POL(DataFileFullXrayS)

            Lo_XIPF_imported = lo_NeutronPOL.Convert_POL_to_TORVATRO

            rempligridview_XIPF(Lo_XIPF_imported)

            TB_JTEX_Notes.Text = FileSansExtXray
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True

            TB_outfilename.Text = FileSansExtXray


        Catch ex As Exception
            MsgBox("The 'POL' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
        End Try

    End Sub


    Private Sub read_Neutron_LLB()

        Try
            Dim Lo_Neutron_File As New Neutron_File

            ' Copies the first filenb selected paths. A filenb of 0 gives an empty array.
            Dim lesfiles(filenb - 1) As String
            For i = 0 To filenb - 1
                lesfiles(i) = DataFileFullXrayS(i)
            Next i

            Lo_Neutron_File.Read_LLB_PF(lesfiles)

            Lo_XIPF_imported = Lo_Neutron_File.Convert_LLB_PF_to_TORVATRO

            rempligridview_XIPF(Lo_XIPF_imported)

            TB_JTEX_Notes.Text = ""

            ' Joins the file names with "; " and adds no separator after the last one, giving for
            ' example "a; b; c".
            For i = 0 To filenb - 1
                If i = filenb - 1 Then
                    TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(i)
                Else
                    TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(i) + "; "
                End If
            Next i


            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True

            ' The output name uses the single FileSansExtXray value, not one of the listed names.
            TB_outfilename.Text = FileSansExtXray

        Catch ex As Exception
            MsgBox("The 'LLB' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
        End Try

    End Sub


End Class
