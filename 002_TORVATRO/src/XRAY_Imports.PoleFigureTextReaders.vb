' Imports pole-figure measurements from delimited text files into the form's shared per-file
' arrays, or hands the file list to a SELBEVEL_File reader for the TXT and LST formats.
' Try_readPF_txt reads each file twice: once to count lines, then to detect the header length,
' separator, column count, angle unit and column order. It fills the form's controls with these
' guesses so the user can check them before the import. readPF_txt then reads the header count and
' settings back and passes them to SELBEVEL_File, whose result is converted into the imported
' objects shown in the grid. readPF_txt_old fills the arrays directly and readPF_lst uses the LST
' reader.
Imports System.IO
Imports System.Math

Partial Public Class XRAY_Imports
    Inherits System.Windows.Forms.Form

    ' Variables communes a toutes les fonctions READ XRAY

    ' Imports des Pole Figures au format "CRM"

#Region "  OK - Read txt file format   "
    ''' <summary>
    ''' First pass over the selected files: it counts the lines, guesses the import settings from
    ''' the content and shows each file's first lines in its own tab. Controls turn OrangeRed while
    ''' they are unset and DodgerBlue once a value has been guessed. Errors are counted in
    ''' err_Import_crm and clear Import_crm_OK, while most problems still let the loop go on to the
    ''' next file.
    ''' </summary>
    Private Sub Try_readPF_txt()
        Dim i_pf, num_ligne As Long
        ' Khi_Max and Phi_Max are declared outside the file loop and are reset for each file.
        Dim Khi_Max, Phi_Max As Single
        Dim Khi_Min, Phi_Min, Phi_Max_limit, Khi_90_limit As Single
        Dim Onglet_ID As Integer, Temp As Single
        ' Column counts for the 20 lines that follow the header, used to check that the column
        ' layout stays the same.
        Dim ND(19) As Integer

        ' nbpo_crm is 1-based by pole figure; index 0 is left unused.
        ReDim nbpo_crm(filenb)
        For i_pf = 1 To filenb
            nbpo_crm(i_pf) = 0
        Next

        ' Preparation TABPAGES ==================================
        btn_load_data_file.Enabled = False

        NUD_Khi.BackColor = Color.OrangeRed
        NUD_Phi.BackColor = Color.OrangeRed
        NUD_Intens.BackColor = Color.OrangeRed
        TextBoxNbLineHeader.BackColor = Color.OrangeRed
        ComboBox1.BackColor = Color.OrangeRed

        Import_crm_OK = False
        err_Import_crm = 0

        ' One tab is created per file, so tab index i_pf - 1 matches file i_pf in the second pass.
        TabControl1.TabPages.Clear()
        Panel3.Visible = True

        For i_pf = 1 To filenb
            TabControl1.TabPages.Add("File #" + i_pf.ToString)
        Next

        ' Start Reading Files 
        For i_pf = 1 To filenb
            Try
                ' Counting pass: ReadLine returns Nothing at end of file, and Nothing = "" is True
                ' in VB, so the loop stops at the end of the file or at the first empty line,
                ' whichever comes first.
                Dim fi As New StreamReader(DataFileFullXrayS(i_pf - 1))
                num_ligne = 0
                While True
                    sline = fi.ReadLine()
                    If sline = "" Then Exit While
                    num_ligne += 1
                    If num_ligne > 10000000 Then Exit While
                End While
                ' Nb_ligne is 1-based by file and sets how many lines the second pass reads back.
                Nb_ligne(i_pf) = num_ligne
                fi.Close()
            Catch ex As Exception
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            End Try

        Next

        ' The start value -100 lets the first file's count always replace it, so Nb_Ligne_Max ends
        ' up as the largest line count of any file.
        Nb_Ligne_Max = -100
        For i_pf = 1 To filenb
            If Nb_Ligne_Max < Nb_ligne(i_pf) Then Nb_Ligne_Max = Nb_ligne(i_pf)
            If Nb_ligne(i_pf) < 20 Then
                MsgBox("The number of detected lines is very low, please check your data file : " + DataFileFullXrayS(i_pf - 1).ToString, MsgBoxStyle.Information, "TORVATRO")
            End If
        Next

        ' Every file gets a row as long as the longest file. This is needed because values are
        ' stored at their line index in the file, not packed from 0.
        ReDim phi_crm(filenb, Nb_Ligne_Max)
        ReDim khi_crm(filenb, Nb_Ligne_Max)
        ReDim dphi_crm(filenb, Nb_Ligne_Max)
        ReDim dkhi_crm(filenb, Nb_Ligne_Max)
        ReDim Int_crm(filenb, Nb_Ligne_Max)

        For i_pf = 1 To filenb
            Try
                Dim fi As New StreamReader(DataFileFullXrayS(i_pf - 1))
                Onglet_ID = i_pf - 1
                TabControl1.TabPages(Onglet_ID).BackColor = Color.FromArgb(255, 93, 112, 130)
                Dim Data_file(Nb_ligne(i_pf)) As String
                ' Reads Nb_ligne + 1 entries, so the last entry is the line after the counted
                ' block, or Nothing at end of file.
                For num_ligne = 0 To Nb_ligne(i_pf)
                    Data_file(num_ligne) = fi.ReadLine()
                Next
                fi.Close()

                ' NBpolefigure is a class-level counter that grows by one per file and is not
                ' reset here, so the array row used for each file depends on its value before this
                ' call.
                NBpolefigure += 1
                Nb_Header(i_pf) = 0
                Dim Zone_txt = ""

                ' Header detection looks at no more than the first 500 lines. It counts every line
                ' that starts with #, % or *, or whose first token is not numeric, wherever that
                ' line sits in the scan. The same lines, numbered from 001, fill the preview text.
                For num_ligne = 0 To Min(499, Nb_ligne(i_pf) - 1)
                    sline = Trim(Data_file(num_ligne))
                    words = sline.Split(New Char() {";", Chr(9), Chr(32), ":", "/", ","})
                    If Mid(sline, 1, 1) = "#" Or Mid(sline, 1, 1) = "%" Or Mid(sline, 1, 1) = "*" Or (Not IsNumeric(words(0))) Then
                        Nb_Header(i_pf) = Nb_Header(i_pf) + 1
                    End If
                    Zone_txt += (num_ligne + 1).ToString("000") + " :     " + sline + vbNewLine
                Next

                ' The text box keeps only the latest file's header count; after the loop it is set
                ' back to file 1's value.
                TextBoxNbLineHeader.Text = Nb_Header(i_pf)
                TextBoxNbLineHeader.BackColor = Color.DodgerBlue

                TabControl1.TabPages(Onglet_ID).Controls.Add(New TextBox() With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .ForeColor = Color.DodgerBlue, .BackColor = Color.FromArgb(255, 93, 112, 130), .Text = Zone_txt, .Dock = DockStyle.Fill})

                ' The separator is guessed from the third line after the header. The order of the
                ' tests sets priority: "/" beats ";", then ":", then tab, then ",", and space
                ' comes last because it can appear beside any of the others.
                sline = Data_file(Nb_Header(i_pf) + 2)
                If InStr(sline, "/") > 0 Then
                    Separateur(i_pf) = "/"
                    ' Combo items 1 to 6 are matched to tab, space, ";", ":", "/" and ",", so the
                    ' order of the combo list must stay in step with these indices.
                    ComboBox1.SelectedItem = ComboBox1.Items(5)
                    ComboBox1.BackColor = Color.DodgerBlue
                ElseIf InStr(sline, ";") > 0 Then
                    Separateur(i_pf) = ";"
                    ComboBox1.SelectedItem = ComboBox1.Items(3)
                    ComboBox1.BackColor = Color.DodgerBlue
                ElseIf InStr(sline, ":") > 0 Then
                    Separateur(i_pf) = ":"
                    ComboBox1.SelectedItem = ComboBox1.Items(4)
                    ComboBox1.BackColor = Color.DodgerBlue
                ElseIf InStr(sline, Chr(9)) > 0 Then
                    Separateur(i_pf) = Chr(9)
                    ComboBox1.SelectedItem = ComboBox1.Items(1)
                    ComboBox1.BackColor = Color.DodgerBlue
                ElseIf InStr(sline, ",") > 0 Then
                    Separateur(i_pf) = ","
                    ComboBox1.SelectedItem = ComboBox1.Items(6)
                    ComboBox1.BackColor = Color.DodgerBlue
                ElseIf InStr(sline, " ") > 0 Then
                    Separateur(i_pf) = " "
                    ComboBox1.SelectedItem = ComboBox1.Items(2)
                    ComboBox1.BackColor = Color.DodgerBlue
                Else
                    MsgBox("Could not find the separator")
                    Separateur(i_pf) = Chr(9)
                    ComboBox1.SelectedItem = ComboBox1.Items(1)
                    err_Import_crm += 1
                    Import_crm_OK = False
                    ' A line with no known separator ends the whole routine, so later files are
                    ' neither read nor shown.
                    Exit Sub
                End If

                For num_ligne = 0 To 19
                    sline = Trim(Data_file(Nb_Header(i_pf) + num_ligne))
                    words = sline.Split(New Char() {Separateur(i_pf)}, StringSplitOptions.RemoveEmptyEntries)
                    ND(num_ligne) = words.Length
                    ' Dropping the last character and recounting lowers ND only when that character
                    ' is not numeric, so "10;20;5;0" keeps 4 fields. An empty line here makes Mid
                    ' throw, which lands in the per-file Catch.
                    sline = Mid(sline, 1, Len(sline) - 1)
                    words = sline.Split(New Char() {Separateur(i_pf)}, StringSplitOptions.RemoveEmptyEntries)
                    ' Example: "10;20;5;a" gives 4 fields, the trimmed "10;20;5;" gives 3, and
                    ' because "a" is not numeric ND becomes 3.
                    If ND(num_ligne) - words.Length > 0 And Not IsNumeric(Strings.Right(Trim(Data_file(Nb_Header(i_pf) + num_ligne)), 1)) Then
                        ND(num_ligne) = words.Length
                    End If
                Next
                For num_ligne = 0 To 18
                    ' A non-zero difference converts to True, so any change in column count
                    ' between neighbouring lines raises the message, once for each change.
                    If ND(num_ligne) - ND(num_ligne + 1) Then
                        MsgBox("The number of columns is not constant all along the data blocks.")
                        err_Import_crm += 1
                        Import_crm_OK = False
                    End If
                Next
                Nb_colonne_crm = ND(0)
                If Nb_colonne_crm < 3 Then
                    MsgBox("The number of detected columns is lower than 3, that means the data file does not contain the mandatory information (Khi, Phi, Intens).")
                    err_Import_crm += 1
                    Import_crm_OK = False
                End If

                ' Only the first three fields are read, as Khi, Phi and intensity, and they are
                ' converted to Single by implicit conversion. Blank lines are skipped without
                ' taking an index, and the widths default to 1.
                For num_ligne = Nb_Header(i_pf) To Nb_ligne(i_pf) - 1
                    sline = Trim(Data_file(num_ligne))
                    If sline = "" Then Continue For
                    words = sline.Split(New Char() {Separateur(i_pf)}, StringSplitOptions.RemoveEmptyEntries)
                    nbpo_crm(NBpolefigure) += 1
                    khi_crm(NBpolefigure, num_ligne) = words(0)
                    phi_crm(NBpolefigure, num_ligne) = words(1)
                    dkhi_crm(NBpolefigure, num_ligne) = 1.0
                    dphi_crm(NBpolefigure, num_ligne) = 1.0
                    Int_crm(NBpolefigure, num_ligne) = words(2)
                Next

                ' The maxima start at 0, so columns that contain only negative values give a
                ' maximum of 0.
                Khi_Max = 0
                Phi_Max = 0
                For num_ligne = Nb_Header(i_pf) To Nb_ligne(i_pf) - 1
                    If khi_crm(NBpolefigure, num_ligne) > Khi_Max Then Khi_Max = khi_crm(NBpolefigure, num_ligne)
                    If phi_crm(NBpolefigure, num_ligne) > Phi_Max Then Phi_Max = phi_crm(NBpolefigure, num_ligne)
                Next

                ' Values below 7 are taken as radians (a full turn of 2π is about 6.28), and 360
                ' as degrees. Both limits are scaled by rad in the radian case so they are
                ' compared in the data's own unit.
                If Max(Khi_Max, Phi_Max) < 7 Then
                    RdBtonRadian.Checked = True
                    Khi_90_limit = 95 * rad
                    Phi_Max_limit = 87 * rad
                Else
                    RdBtonDegre.Checked = True
                    Khi_90_limit = 95
                    Phi_Max_limit = 87
                End If
                Khi_Min = 10000
                Phi_Min = 10000
                For num_ligne = Nb_Header(i_pf) To Nb_ligne(i_pf) - 1
                    If khi_crm(NBpolefigure, num_ligne) < Khi_Min Then Khi_Min = khi_crm(NBpolefigure, num_ligne)
                    If phi_crm(NBpolefigure, num_ligne) < Phi_Min Then Phi_Min = phi_crm(NBpolefigure, num_ligne)
                Next

                ' An inclination should stay near or below 90. If the first column goes above 95,
                ' for example because it holds azimuths up to 355, the Khi and Phi values, their
                ' widths and their ranges are all swapped. The column pickers then show Khi as
                ' column 2.
                If Khi_Max > Khi_90_limit Then
                    For num_ligne = Nb_Header(i_pf) To Nb_ligne(i_pf) - 1
                        Temp = khi_crm(NBpolefigure, num_ligne)
                        khi_crm(NBpolefigure, num_ligne) = phi_crm(NBpolefigure, num_ligne)
                        phi_crm(NBpolefigure, num_ligne) = Temp
                        Temp = dkhi_crm(NBpolefigure, num_ligne)
                        dkhi_crm(NBpolefigure, num_ligne) = dphi_crm(NBpolefigure, num_ligne)
                        dphi_crm(NBpolefigure, num_ligne) = Temp
                    Next
                    Temp = Phi_Max
                    Phi_Max = Khi_Max
                    Khi_Max = Temp
                    Temp = Phi_Min
                    Phi_Min = Khi_Min
                    Khi_Min = Temp

                    NUD_Khi.Value = 2
                    NUD_Phi.Value = 1
                    NUD_Intens.Value = 3
                Else
                    NUD_Khi.Value = 1
                    NUD_Phi.Value = 2
                    NUD_Intens.Value = 3
                End If
                NUD_Khi.BackColor = Color.DodgerBlue
                NUD_Phi.BackColor = Color.DodgerBlue
                NUD_Intens.BackColor = Color.DodgerBlue

                ' A Khi maximum above 87, for example a grid measured to 90, ticks the 90-degree
                ' Khi option.
                If Khi_Max > Phi_Max_limit Then
                    Chk_Box_90_Khi.Checked = True
                Else
                    Chk_Box_90_Khi.Checked = False
                End If

            Catch ex As Exception
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                err_Import_crm += 1
                Import_crm_OK = False
            End Try
        Next

        ' Compares each file's header count with the next one's, so a message appears once for
        ' each pair that differs.
        For i_pf = 1 To filenb - 1
            ' Any header count that differs from one file to the next triggers the message.
            If Nb_Header(i_pf) - Nb_Header(i_pf + 1) <> 0 Then
                MsgBox(" The header is different from file to file, the import routine takes care of this.")
            End If
        Next
        ' After the loop the controls show file 1, whatever the last tab filled in.
        TabControl1.SelectedIndex = 0
        TextBoxNbLineHeader.Text = Nb_Header(1)
        Lbl_Nb_Lignes.Text = "Lines # : " + Nb_ligne(1).ToString
        Label14.Text = "File : " + DataFileFullXrayS(0).ToString
        Panel7.Top = 154
        Panel7.Left = 8
        Panel7.Visible = True

    End Sub
    ''' <summary>
    ''' Import step that runs after the user has checked the settings: it hands every file to
    ''' SELBEVEL_File.read_TXT with the chosen separator, unit flag, 90-degree flag and column
    ''' numbers.
    ''' </summary>
    Private Sub readPF_txt()
        Try

            Dim LO_CRM As New SELBEVEL_File
            Dim CRMFichiers(filenb - 1) As String
            ' nbl is 1-based to match the file indices. Every file gets the single header count
            ' typed in TextBoxNbLineHeader, so files whose headers differ all use that one value.
            Dim nbl(filenb) As Integer
            For i = 0 To filenb - 1
                CRMFichiers(i) = DataFileFullXrayS(i)
                nbl(i + 1) = TextBoxNbLineHeader.Text
            Next
            ' Separateur is passed as the per-file array that Try_readPF_txt filled, so that
            ' routine must have run for these files first.
            LO_CRM.read_TXT(CRMFichiers, nbl, Separateur, radians_crm, Khi_90_crm, Colonne_Phi_crm, Colonne_Khi_crm, Colonne_Intens_crm)
            ' Two results are built from the same reader: the TORVATRO object, used for the grid,
            ' and the experimental pole-figure set. The set takes its sample name and phase from
            ' the first.
            Lo_XIPF_imported = LO_CRM.Convert_CRM_to_TORVATRO
            Lo_EXPF_imported = LO_CRM.Convert_CRM_to_EXPF
            Lo_EXPF_imported.Sample = Lo_XIPF_imported.Lo_Sample.Nom
            Lo_EXPF_imported.User = "Unknown"
            Lo_EXPF_imported.Comment = "No Comments"
            Lo_EXPF_imported.Datte = "Unknown"
            Lo_EXPF_imported.Heure = "Unknown"
            Lo_EXPF_imported.Origine_Data = "Imported Experimental Pole Figures."
            Lo_EXPF_imported.Type_Gonio = "Unknown"
            Lo_EXPF_imported.Type_Optics = "Unknown"
            Lo_EXPF_imported.Type_Detector = "Unknown"
            Lo_EXPF_imported.la_phase = Lo_XIPF_imported.l_ODF.la_phase
            ' Each pole figure gets the set's phase so that all figures in the set share one
            ' phase.
            For Each lo_pf In Lo_EXPF_imported.List_PF
                lo_pf.la_phase = Lo_EXPF_imported.la_phase
            Next

            rempligridview_XIPF(Lo_XIPF_imported)
            TB_JTEX_Notes.Text = FileSansExtXray
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            TB_outfilename.Text = FileSansExtXray

        Catch ex As Exception
            Dim texte = "The 'TXT' file could not be properly read, please check the format or contact the TORVATRO team"
            Dim reponse As DialogResult
            Dim afficher_toujours As Boolean = False
            Dim stay_on_top As Boolean = False
            ' Any exception in the import ends up in this custom dialog. The reply is read, but
            ' both branches are empty, so the outcome is the same either way.
            Dim msg_box_custom As New MessageBox(texte, afficher_toujours, stay_on_top, "echec")
            reponse = msg_box_custom.ShowDialog() ' présentation de la fenêtre
            If reponse = DialogResult.Yes Then
            ElseIf reponse = DialogResult.No Then
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Direct reader that fills the shared arrays itself, with no settings chosen beforehand. Rows
    ''' hold up to 300001 points, and ReDim Preserve keeps any data already there.
    ''' </summary>
    Private Sub readPF_txt_old()
        ReDim nbpo_crm(filenb)
        For i = 1 To filenb
            nbpo_crm(i) = 0
        Next
        ReDim Preserve phi_crm(filenb, 300000)
        ReDim Preserve khi_crm(filenb, 300000)
        ReDim Preserve dphi_crm(filenb, 300000)
        ReDim Preserve dkhi_crm(filenb, 300000)
        ReDim Preserve Int_crm(filenb, 300000)
        TB_JTEX_Notes.Text = " "
        For i_pf = 1 To filenb
            Dim fi As New StreamReader(DataFileFullXrayS(i_pf - 1))
            Try
                NBpolefigure += 1
                Dim num_ligne = 0

                While True
                    sline = fi.ReadLine()
                    ' Reading stops at the first empty line or at end of file. Lines starting with
                    ' #, % or * are skipped, but num_ligne still goes up, so data sits at the
                    ' line's index within the file.
                    If sline = "" Then Exit While
                    sline = Trim(sline)
                    If Mid(sline, 1, 1) <> "#" And Mid(sline, 1, 1) <> "%" And Mid(sline, 1, 1) <> "*" Then
                        ' The line is split on ";", tab and space together. Runs of spaces make
                        ' empty tokens, and an empty first token ends the file.
                        words = sline.Split(New Char() {";", Chr(9), Chr(32)})
                        If words(0) = "" Then Exit While
                        nbpo_crm(NBpolefigure) += 1
                        ' Lines with five or more fields give Khi, Phi, their widths and the
                        ' intensity. Khi and Phi each get a random offset of up to 0.05, from
                        ' Rnd()/20. Shorter lines give Khi as 90 minus the first column, so 30
                        ' becomes 60.
                        If words.Length > 4 Then
                            khi_crm(NBpolefigure, num_ligne) = CSng(words(0)) + Rnd() / 20
                            phi_crm(NBpolefigure, num_ligne) = CSng(words(1)) + Rnd() / 20
                            dkhi_crm(NBpolefigure, num_ligne) = words(2)
                            dphi_crm(NBpolefigure, num_ligne) = words(3)
                            Int_crm(NBpolefigure, num_ligne) = words(4)
                        Else
                            khi_crm(NBpolefigure, num_ligne) = 90 - CSng(words(0))
                            phi_crm(NBpolefigure, num_ligne) = words(1)
                            dkhi_crm(NBpolefigure, num_ligne) = 1.0
                            dphi_crm(NBpolefigure, num_ligne) = 1.0
                            Int_crm(NBpolefigure, num_ligne) = words(2)
                        End If
                    End If
                    num_ligne += 1
                    If num_ligne > 10000000 Then Exit While
                End While
                Dim Khi_max As Single = 0
                For i = 0 To nbpo_crm(NBpolefigure) - 1
                    If khi_crm(NBpolefigure, i) > Khi_max Then Khi_max = khi_crm(NBpolefigure, i)
                Next

                ' If the Khi column goes above 95 it is treated as azimuth and the columns are
                ' swapped. The explanation dialog is shown only for the first pole figure.
                If Khi_max > 95 Then
                    If NBpolefigure = 1 Then
                        JTEX_Information.avec_retour = True
                        JTEX_Information.text = "The first colomn is supposed to contain the inclination angle, it seems that here it contains the azimuth angle, the first and second olomns are interchanged."
                        Information.ShowDialog()
                    End If
                    Dim Temp As Single
                    For i = 0 To nbpo_crm(NBpolefigure) - 1
                        Temp = khi_crm(NBpolefigure, i)
                        khi_crm(NBpolefigure, i) = phi_crm(NBpolefigure, i)
                        phi_crm(NBpolefigure, i) = Temp
                        Temp = dkhi_crm(NBpolefigure, i)
                        dkhi_crm(NBpolefigure, i) = dphi_crm(NBpolefigure, i)
                        dphi_crm(NBpolefigure, i) = Temp
                    Next
                End If
                rempligridview()
                ' Estimates the angular step: each pair of neighbouring points becomes two unit
                ' vectors, and the angle between them is the Acos of their dot product. Only
                ' angles under 10 degrees (in radians) are averaged, which leaves out jumps
                ' between scan rings.
                Dim dkhi_moy As Single = 0, nbignifs As Integer = 0
                For i = 0 To nbpo_crm(NBpolefigure) - 2
                    Dim vtr1x As Single, vtr1y As Single, vtr1z As Single
                    Dim vtr2x As Single, vtr2y As Single, vtr2z As Single
                    vtr1x = Sin(khi_crm(NBpolefigure, i) * rad) * Cos(phi_crm(NBpolefigure, i) * rad)
                    vtr1y = Sin(khi_crm(NBpolefigure, i) * rad) * Sin(phi_crm(NBpolefigure, i) * rad)
                    vtr1z = Cos(khi_crm(NBpolefigure, i) * rad)
                    vtr2x = Sin(khi_crm(NBpolefigure, i + 1) * rad) * Cos(phi_crm(NBpolefigure, i + 1) * rad)
                    vtr2y = Sin(khi_crm(NBpolefigure, i + 1) * rad) * Sin(phi_crm(NBpolefigure, i + 1) * rad)
                    vtr2z = Cos(khi_crm(NBpolefigure, i + 1) * rad)
                    Dim angle_lu As Single = Acos(vtr1x * vtr2x + vtr1y * vtr2y + vtr1z * vtr2z)
                    If angle_lu < 10 * rad Then
                        dkhi_moy += angle_lu
                        nbignifs += 1
                    End If
                Next
                dkhi_moy /= nbignifs
                ' The mean step is divided by rad and written as both the Khi and Phi width of
                ' every point, replacing the widths read from the file.
                For i = 0 To nbpo_crm(NBpolefigure) - 1
                    dkhi_crm(NBpolefigure, i) = dkhi_moy / rad
                    dphi_crm(NBpolefigure, i) = dkhi_moy / rad
                Next
                TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + " ; " + FileSansExtXrayS(i_pf - 1)
                fi.Close()
                lbl_pfloaded.Text = NBpolefigure.ToString + " Pole Figure(s) loaded"
                lbl_pfloaded.ForeColor = Color.GreenYellow
                lbl_pfloaded.Visible = True
                CB_filetypeCR.Enabled = True
                btn_load_corr_file.Enabled = True
            Catch ex As Exception
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            Finally
                ' The reader is closed again in Finally so it is also closed when an exception
                ' skips the close in the Try block.
                fi.Close()
            End Try

        Next
    End Sub


    ''' <summary>
    ''' Hands every selected file to SELBEVEL_File.read_LST, converts the result to the TORVATRO
    ''' object and shows it in the grid. Any failure is reported through the same custom dialog,
    ''' whose reply is not used.
    ''' </summary>
    Private Sub readPF_lst()
        Try
            Dim LO_CRM As New SELBEVEL_File
            Dim CRMFichiers(filenb - 1) As String
            For i = 0 To filenb - 1
                CRMFichiers(i) = DataFileFullXrayS(i)
            Next
            LO_CRM.read_LST(CRMFichiers)
            Lo_XIPF_imported = LO_CRM.Convert_CRM_to_TORVATRO
            rempligridview_XIPF(Lo_XIPF_imported)
            TB_JTEX_Notes.Text = FileSansExtXray
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            TB_outfilename.Text = FileSansExtXray
        Catch ex As Exception
            Dim texte = "The 'LST' file could not be properly read, please check the format or contact the TORVATRO team"
            Dim reponse As DialogResult
            Dim afficher_toujours As Boolean = False
            Dim stay_on_top As Boolean = False
            Dim msg_box_custom As New MessageBox(texte, afficher_toujours, stay_on_top, "echec")
            reponse = msg_box_custom.ShowDialog() ' présentation de la fenêtre
            If reponse = DialogResult.Yes Then
            ElseIf reponse = DialogResult.No Then
            End If
        End Try
    End Sub

#End Region


End Class
