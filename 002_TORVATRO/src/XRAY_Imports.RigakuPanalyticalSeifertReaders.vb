' Imports pole-figure, correction, defocussing and coefficient files from several measurement
' formats into the form's shared import object, Lo_XIPF_imported, and updates the form to show the
' result. Most routines take the current selection from the form-level fields DataFileFullXray,
' DataFileFullXrayS and filenb and hand the path or paths to a format-specific reader object. That
' reader's conversion then replaces Lo_XIPF_imported, and the routine refills the grid through
' rempligridview_XIPF and sets the notes box, status labels and output file name. The correction,
' defocussing and coefficient routines instead write into the import already held in
' Lo_XIPF_imported, so they work on the result of an earlier pole-figure import. The routines wrap
' their work in Try blocks that show a message on any exception and return, and controls changed
' before the failure keep their new values.
Partial Public Class XRAY_Imports
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Scans the selected RAS files to learn which kinds of scan they hold, and reads pole figures
    ''' only when the scan result allows it.
    ''' </summary>
    Private Sub read_rigaku_RAS()
        Try
            Dim read_rigaku_file As New RIGAKU_FILE
            Dim flag As Integer
            ' Only the first filenb paths are copied, so DataFileFullXrayS may hold more entries
            ' than are read. With filenb of zero the array is empty and the copy loop does not
            ' run.
            Dim rigakustringS(filenb - 1) As String
            For Literation = 0 To filenb - 1
                rigakustringS(Literation) = DataFileFullXrayS(Literation)
            Next
            ' The Select below branches on the value flag holds after this call. Before the call,
            ' flag holds 0.
            read_rigaku_file.read_rigaku_RAS(flag, rigakustringS)
            ' Only case 2 reads pole figures. Cases 0 and 1 leave before conversion, so
            ' Lo_XIPF_imported is untouched. Any other value goes straight to conversion without
            ' the pole-figure read.
            Select Case flag
                Case 1
                    ' The status label is set before the message box, so it still describes the
                    ' file after the routine exits.
                    lbl_pfloaded.Text = "No Pole Figure(s) loaded. This file contains 'TwoThetaTheta' scans. Try to import it as 'Profile'."
                    lbl_pfloaded.ForeColor = Color.GreenYellow
                    lbl_pfloaded.Visible = True
                    MsgBox("No 'Phi' scans neither 'TwoThetaTheta' scans in this file")
                    Exit Sub
                Case 2
                    read_rigaku_file.readPF_rigaku_RAS()
                Case 0
                    MsgBox("No 'Phi' scans neither 'TwoThetaTheta' scans in this file")
                    Exit Sub
            End Select

            ' Assigning the converted result replaces the reference in Lo_XIPF_imported, so the
            ' form no longer sees an earlier import or any correction or defocussing data merged
            ' into it.
            Lo_XIPF_imported = read_rigaku_file.Convert_to_TORVATRO()
            rempligridview_XIPF(Lo_XIPF_imported)
            TB_JTEX_Notes.Text = ""
            ' Joins the names without extension, separated by "; " and with no trailing separator.
            ' For example, three files A, B and C give "A; B; C", and a single file gives just
            ' "A".
            For Literation = 0 To filenb - 1
                If Literation = filenb - 1 Then
                    TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(Literation)
                Else
                    TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(Literation) + "; "
                End If
            Next
            ' The count comes from the converted result's NBpolefigure, so it reports what the
            ' reader produced rather than the number of files selected.
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            TB_outfilename.Text = FileSansExtXray
            ' Shrinks the shared Texte_Entier buffer to one element once the import has succeeded.
            ' In this file, only the RAS routine does this.
            ReDim Texte_Entier(0)
        Catch ex As Exception
            ' A failure anywhere above, in the reader or in conversion, ends here. Labels and
            ' notes already changed keep their new values.
            MsgBox("The 'RAS' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Reads ASC pole figures directly, with no scan-type check, then follows the same convert,
    ''' grid, notes and label steps as the RAS routine. It does not reset Texte_Entier.
    ''' </summary>
    Private Sub read_rigaku_ASC()
        Try
            Dim read_rigaku_file As New RIGAKU_FILE
            Dim rigakustringS(filenb - 1) As String
            For Literation = 0 To filenb - 1
                rigakustringS(Literation) = DataFileFullXrayS(Literation)
            Next
            ' The reader receives the first filenb paths and does all parsing. Any format problem
            ' surfaces as an exception caught below.
            read_rigaku_file.readPF_rigaku_ASC(rigakustringS)
            Lo_XIPF_imported = read_rigaku_file.Convert_to_TORVATRO()
            rempligridview_XIPF(Lo_XIPF_imported)
            TB_JTEX_Notes.Text = ""
            For Literation = 0 To filenb - 1
                If Literation = filenb - 1 Then
                    TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(Literation)
                Else
                    TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(Literation) + "; "
                End If
            Next
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            TB_outfilename.Text = FileSansExtXray
        Catch ex As Exception
            MsgBox("The 'ASC' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Reads ASC files through the Defuck reader and merges them into the import already held in
    ''' Lo_XIPF_imported instead of replacing it. The grid is not refilled here.
    ''' </summary>
    Private Sub read_rigaku_ASC_Defuck()
        Try
            Dim read_rigaku_file As New RIGAKU_FILE
            Dim rigakustringS(filenb - 1) As String
            For Literation = 0 To filenb - 1
                rigakustringS(Literation) = DataFileFullXrayS(Literation)
            Next
            read_rigaku_file.readPF_rigaku_ASC_Defuck(rigakustringS)
            ' The reader adds its data to the current import object, so the pole-figure import
            ' made earlier stays in place. The label's count therefore comes from that import, not
            ' from this read.
            read_rigaku_file.Add_Defuck_to_TORVATRO(Lo_XIPF_imported)
            ' Overwrites the notes box with this file list, replacing the pole-figure file names
            ' written by the earlier import.
            TB_JTEX_Notes.Text = ""
            For Literation = 0 To filenb - 1
                If Literation = filenb - 1 Then
                    TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(Literation)
                Else
                    TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(Literation) + "; "
                End If
            Next
            lbl_defuckloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Defocussing File(s) loaded"
            lbl_defuckloaded.ForeColor = Color.GreenYellow
            lbl_defuckloaded.Visible = True
        Catch ex As Exception
            MsgBox("The 'ASC' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Reads the single path DataFileFullXray. The notes loop below still lists filenb names from
    ''' DataFileFullXrayS, so the notes come from the multi-selection fields, not from the path
    ''' read.
    ''' </summary>
    Private Sub read_rigaku_XPA()
        Try
            Dim read_rigaku_file As New RIGAKU_FILE
            read_rigaku_file.read_rigaku_XPA(DataFileFullXray)
            Lo_XIPF_imported = read_rigaku_file.Convert_to_TORVATRO()
            rempligridview_XIPF(Lo_XIPF_imported)
            TB_JTEX_Notes.Text = ""
            For Literation = 0 To filenb - 1
                If Literation = filenb - 1 Then
                    TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(Literation)
                Else
                    TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(Literation) + "; "
                End If
            Next
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            TB_outfilename.Text = FileSansExtXray
        Catch ex As Exception
            MsgBox("The 'XPA' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as the ASC pole-figure routine, but parses the files with the TXT
    ''' reader.
    ''' </summary>
    Private Sub read_rigaku_TXT()
        Try
            Dim read_rigaku_file As New RIGAKU_FILE
            Dim rigakustringS(filenb - 1) As String
            For Literation = 0 To filenb - 1
                rigakustringS(Literation) = DataFileFullXrayS(Literation)
            Next
            read_rigaku_file.readPF_rigaku_TXT(rigakustringS)
            Lo_XIPF_imported = read_rigaku_file.Convert_to_TORVATRO()
            rempligridview_XIPF(Lo_XIPF_imported)
            TB_JTEX_Notes.Text = ""
            For Literation = 0 To filenb - 1
                If Literation = filenb - 1 Then
                    TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(Literation)
                Else
                    TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(Literation) + "; "
                End If
            Next
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            TB_outfilename.Text = FileSansExtXray
        Catch ex As Exception
            MsgBox("The 'TXT' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' panaflag chooses the role of the selected CSV files. Value 1 starts a fresh pole-figure
    ''' import, while 2 and 3 merge correction or defocussing data into the import already in
    ''' Lo_XIPF_imported. Any other value does nothing.
    ''' </summary>
    Private Sub read_Panalytical_csv()
        Dim Texte(50) As String
        Dim PF_Pana As New PANALYTICAL_File

        Select Case panaflag
            Case 1
                Try
                    Dim pana_string_S(filenb - 1) As String
                    For Literation = 0 To filenb - 1
                        pana_string_S(Literation) = DataFileFullXrayS(Literation)
                    Next
                    ' The same panaflag is handed to read_csv, so the reader gets the role along
                    ' with the paths.
                    PF_Pana.read_csv(panaflag, pana_string_S)
                    ' Conversion replaces Lo_XIPF_imported, dropping any correction or defocussing
                    ' data merged into the previous import.
                    Lo_XIPF_imported = PF_Pana.Convert_to_TORVATRO()
                    rempligridview_XIPF(Lo_XIPF_imported)
                    TB_JTEX_Notes.Text = ""
                    For Literation = 0 To filenb - 1
                        If Literation = filenb - 1 Then
                            TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(Literation)
                        Else
                            TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(Literation) + "; "
                        End If
                    Next
                    lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
                    lbl_pfloaded.ForeColor = Color.GreenYellow
                    lbl_pfloaded.Visible = True
                    ' Only a successful case-1 import reaches these lines. In this file, it is the
                    ' point where the controls for loading correction and defocussing files become
                    ' enabled. An exception earlier leaves them as they were.
                    btn_load_corr_file.Enabled = True
                    CB_filetypeCR.Enabled = True
                    btn_load_defuck_file.Enabled = True
                    CB_filetypeDF.Enabled = True
                    TB_outfilename.Text = FileSansExtXray
                Catch ex As Exception
                    MsgBox("The 'CSV' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                    Exit Sub
                End Try
            Case 2
                Try
                    Dim pana_string_S(filenb - 1) As String
                    For Literation = 0 To filenb - 1
                        pana_string_S(Literation) = DataFileFullXrayS(Literation)
                    Next
                    ' The order matters. The reader is first loaded from the current import, then
                    ' reads the correction files, then writes the correction back into that same
                    ' import. The grid is refilled so the merged values show.
                    PF_Pana.Read_From_XIPF(Lo_XIPF_imported)
                    PF_Pana.read_csv(panaflag, pana_string_S)
                    PF_Pana.Add_Correct_to_TORVATRO(Lo_XIPF_imported)
                    rempligridview_XIPF(Lo_XIPF_imported)
                    lbl_corrloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Correction File(s) Loaded"
                    lbl_corrloaded.ForeColor = Color.GreenYellow
                    lbl_corrloaded.Visible = True
                Catch ex As Exception
                    MsgBox("The 'CSV' Background file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                    Exit Sub
                End Try
            Case 3
                Try
                    Dim pana_string_S(filenb - 1) As String
                    For Literation = 0 To filenb - 1
                        pana_string_S(Literation) = DataFileFullXrayS(Literation)
                    Next
                    ' Uses the same load, read and write-back order as case 2, but merges the data
                    ' as defocussing data and does not refill the grid.
                    PF_Pana.Read_From_XIPF(Lo_XIPF_imported)
                    PF_Pana.read_csv(panaflag, pana_string_S)
                    PF_Pana.Add_Defuck_to_TORVATRO(Lo_XIPF_imported)
                    lbl_defuckloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Defocussing File(s) Loaded"
                    lbl_defuckloaded.ForeColor = Color.GreenYellow
                    lbl_defuckloaded.Visible = True
                Catch ex As Exception
                    MsgBox("The 'CSV'defocussing file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                    Exit Sub
                End Try
        End Select
    End Sub


    ''' <summary>
    ''' Mirrors the CSV routine for xrdml files, with the same panaflag meanings, the same call
    ''' order in each case and the same control updates.
    ''' </summary>
    Private Sub read_Panalytical_xrdml()
        Dim Texte(50) As String
        Dim PF_Pana As New PANALYTICAL_File

        Select Case panaflag
            Case 1
                Try
                    Dim pana_string_S(filenb - 1) As String
                    For Literation = 0 To filenb - 1
                        pana_string_S(Literation) = DataFileFullXrayS(Literation)
                    Next
                    ' Case 1 replaces Lo_XIPF_imported with a new converted import, just as the
                    ' CSV path does.
                    PF_Pana.read_xrdml(panaflag, pana_string_S)
                    Lo_XIPF_imported = PF_Pana.Convert_to_TORVATRO()
                    rempligridview_XIPF(Lo_XIPF_imported)
                    TB_JTEX_Notes.Text = ""
                    For Literation = 0 To filenb - 1
                        If Literation = filenb - 1 Then
                            TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(Literation)
                        Else
                            TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + FileSansExtXrayS(Literation) + "; "
                        End If
                    Next
                    lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
                    lbl_pfloaded.ForeColor = Color.GreenYellow
                    lbl_pfloaded.Visible = True
                    btn_load_corr_file.Enabled = True
                    CB_filetypeCR.Enabled = True
                    btn_load_defuck_file.Enabled = True
                    CB_filetypeDF.Enabled = True
                    TB_outfilename.Text = FileSansExtXray
                Catch ex As Exception
                    MsgBox("The 'DML' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                    Exit Sub
                End Try
            Case 2
                Try
                    Dim pana_string_S(filenb - 1) As String
                    For Literation = 0 To filenb - 1
                        pana_string_S(Literation) = DataFileFullXrayS(Literation)
                    Next
                    ' The reader must be seeded from the current import before read_xrdml, so the
                    ' write-back merges into the existing pole figures.
                    PF_Pana.Read_From_XIPF(Lo_XIPF_imported)
                    PF_Pana.read_xrdml(panaflag, pana_string_S)
                    PF_Pana.Add_Correct_to_TORVATRO(Lo_XIPF_imported)
                    rempligridview_XIPF(Lo_XIPF_imported)
                    lbl_corrloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Correction File(s) Loaded"
                    lbl_corrloaded.ForeColor = Color.GreenYellow
                    lbl_corrloaded.Visible = True
                Catch ex As Exception
                    MsgBox("The 'DML' Background file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                    Exit Sub
                End Try
            Case 3
                Try
                    Dim pana_string_S(filenb - 1) As String
                    For Literation = 0 To filenb - 1
                        pana_string_S(Literation) = DataFileFullXrayS(Literation)
                    Next
                    ' The defocussing merge leaves the grid as it was, matching the CSV
                    ' defocussing case.
                    PF_Pana.Read_From_XIPF(Lo_XIPF_imported)
                    PF_Pana.read_xrdml(panaflag, pana_string_S)
                    PF_Pana.Add_Defuck_to_TORVATRO(Lo_XIPF_imported)
                    lbl_defuckloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Defocussing File(s) Loaded"
                    lbl_defuckloaded.ForeColor = Color.GreenYellow
                    lbl_defuckloaded.Visible = True
                Catch ex As Exception
                    MsgBox("The 'DML'defocussing file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                    Exit Sub
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Reads a single KU Velvitec plf file, with Khi_min and Khi_max from the form passed to the
    ''' reader.
    ''' </summary>
    Private Sub read_KU_Velvitec_plf()
        Dim Khi_min As Single
        Dim Khi_max As Single
        Try
            ' Both Khi boxes must hold numbers CSng can parse in the current culture. A failure
            ' here ends in the message below.
            Khi_min = CSng(TB_Khi_Min.Text)
            Khi_max = CSng(TB_Khi_Max.Text)
            Dim read_KU_Velvitec_file As New KU_Velvitec_File
            With read_KU_Velvitec_file
                ' Both Khi limits are parsed before the reader is created, so a bad entry stops
                ' the import before the grid or labels change. The notes box then gets only the
                ' single file name.
                .read_plf(DataFileFullXray, Khi_min, Khi_max)
                Lo_XIPF_imported = .Convert_to_TORVATRO()
                rempligridview_XIPF(Lo_XIPF_imported)
                TB_JTEX_Notes.Text = FileSansExtXray
                lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
                lbl_pfloaded.ForeColor = Color.GreenYellow
                lbl_pfloaded.Visible = True
                TB_outfilename.Text = FileSansExtXray
            End With
        Catch ex As Exception
            MsgBox("The 'FAS' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Reads a KU Velvitec pvh coefficient file into the current import and switches the form to
    ''' coefficient mode, filling the lattice parameters from the loaded phase.
    ''' </summary>
    Private Sub Read_KU_Velvitec_pvh()
        Dim Sfile As String
        Try
            Dim read_KU_Velvitec_ODF_file As New KU_Velvitec_File
            ' The coefficient file is the single path in DataFileFullXray.
            Sfile = DataFileFullXray
            With read_KU_Velvitec_ODF_file
                .Read_pvh(Sfile)
                ' Only the l_ODF part of the existing import is replaced, and the rest of
                ' Lo_XIPF_imported stays. If Lo_XIPF_imported is Nothing, this assignment throws
                ' and the generic message below is shown.
                Lo_XIPF_imported.l_ODF = .Convert_to_CLMN()
                ' Switches the form to coefficient mode. It hides the Khi inputs and related
                ' controls, shows the loaded panels, and fills and locks the notes box with
                ' XRY_Commentaire.
                Lbl_Khi_Max.Visible = False
                Lbl_Khi_Min.Visible = False
                TB_Khi_Max.Visible = False
                TB_Khi_Min.Visible = False
                btn_RAZ.Visible = False
                Label116.Visible = False
                TB_JTEX_Notes.Text = XRY_Commentaire
                TB_JTEX_Notes.Enabled = False
                Panel6.Visible = True
                Panel_xray_loaded.Visible = True
                Btn_importxray.Enabled = True
                lbl_pfloaded.Text = "KU Velvitec C(l,m,n) coefficients loaded and converted to ATX file."
                lbl_pfloaded.ForeColor = Color.GreenYellow
                lbl_pfloaded.Visible = True
                TB_outfilename.Text = FileSansExtXray
                ' Sets the form-level NBpolefigure and the import's NBpolefigure to the same
                ' value, -1000, in place of a pole-figure count. Both are set together so the two
                ' stay equal.
                NBpolefigure = -1000
                Lo_XIPF_imported.NBpolefigure = -1000
                ' The six lattice values come from l_ODF.la_phase. They are written with CStr, so
                ' their decimal separator follows the current culture.
                Dim Strucphase As Structure_Phase = Lo_XIPF_imported.l_ODF.la_phase
                With Strucphase
                    TB_a.Text = CStr(.latt_a)
                    TB_b.Text = CStr(.Latt_b)
                    TB_c.Text = CStr(.latt_c)
                    TB_al.Text = CStr(.latt_al)
                    TB_be.Text = CStr(.latt_be)
                    TB_ga.Text = CStr(.latt_ga)
                End With
                Panel_structure.Visible = True
            End With

        Catch ex As Exception
            MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
        End Try
    End Sub

    Private Sub read_seifert_NJA()
        Try
            Dim read_seifert_file As New SEIFERT_File
            Dim nja_S() As String
            ' When filenb is above zero, the first filenb paths of the multi-selection are used.
            ' Otherwise the single path DataFileFullXray is wrapped in a one-element array. For
            ' example, filenb of 0 gives nja_S with exactly one entry, so the reader always
            ' receives at least one path.
            If filenb > 0 Then
                ReDim nja_S(filenb - 1)
                For i = 0 To filenb - 1
                    nja_S(i) = DataFileFullXrayS(i)
                Next
            Else
                ReDim nja_S(0)
                nja_S(0) = DataFileFullXray
            End If
            read_seifert_file.read_PF_NJA(nja_S)
            Lo_XIPF_imported = read_seifert_file.Convert_to_TORVATRO()
            rempligridview_XIPF(Lo_XIPF_imported)
            ' The notes box shows only FileSansExtXray, even when several files were read.
            TB_JTEX_Notes.Text = FileSansExtXray
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            TB_outfilename.Text = FileSansExtXray
        Catch ex As Exception
            Dim str As String
            str = "One of the 'NJA' files: " + vbCrLf
            ' The message lists the entries of Declaration.Nom_Fichier, not nja_S, so its file
            ' list comes from that shared array.
            For i = 0 To Declaration.Nom_Fichier.Length - 1
                str = str + CStr(Declaration.Nom_Fichier(i)) + vbCrLf
            Next
            str = str + "could not be properly read, please check the format or contact the TORVATRO team."
            Dim msgdlg As DialogResult
            ' This MessageBox is created with New and shown with ShowDialog, taking the text and
            ' three further arguments. Its result is stored but not read.
            msgdlg = New MessageBox(str, False, False, "echec").ShowDialog()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Reads one DAT file through Bruker_DAT.Read_text and converts it. Apart from the file type
    ''' named in the error text, it matches readSiemens_PTX.
    ''' </summary>
    Private Sub readSiemens()
        Try
            Dim bruker_tex_file As New Bruker_DAT
            bruker_tex_file.Read_text(DataFileFullXray)
            Lo_XIPF_imported = bruker_tex_file.Convert_to_TORVATRO()
            rempligridview_XIPF(Lo_XIPF_imported)
            TB_JTEX_Notes.Text = FileSansExtXray
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            TB_outfilename.Text = FileSansExtXray
        Catch ex As Exception
            Dim str As String
            ' The message names the single path that failed, taken from DataFileFullXray.
            str = "The 'DAT' file: " + DataFileFullXray + vbCrLf + " could not be properly read, please check the format or contact the TORVATRO team."
            Dim msgdlg As DialogResult
            msgdlg = New MessageBox(str, False, False, "echec").ShowDialog()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Reads a PTX file with the same reader and steps as readSiemens. Only the error text differs,
    ''' so a change to one routine likely belongs in both.
    ''' </summary>
    Private Sub readSiemens_PTX()
        Try
            Dim bruker_tex_file As New Bruker_DAT
            bruker_tex_file.Read_text(DataFileFullXray)
            Lo_XIPF_imported = bruker_tex_file.Convert_to_TORVATRO()
            rempligridview_XIPF(Lo_XIPF_imported)
            TB_JTEX_Notes.Text = FileSansExtXray
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            TB_outfilename.Text = FileSansExtXray
        Catch ex As Exception
            Dim str As String
            str = "The 'PTX' file: " + DataFileFullXray + vbCrLf + " could not be properly read, please check the format or contact the TORVATRO team."
            Dim msgdlg As DialogResult
            msgdlg = New MessageBox(str, False, False, "echec").ShowDialog()
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Passes the whole DataFileFullXrayS array to the reader, not just the first filenb entries as
    ''' the routines above do. The notes box still shows only FileSansExtXray.
    ''' </summary>
    Private Sub readBruker_TXT()
        Try
            Dim bruker_txt_file As New Bruker_TXT
            bruker_txt_file.Read_text(DataFileFullXrayS)
            Lo_XIPF_imported = bruker_txt_file.Convert_to_TORVATRO()
            rempligridview_XIPF(Lo_XIPF_imported)
            TB_JTEX_Notes.Text = FileSansExtXray
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            TB_outfilename.Text = FileSansExtXray
        Catch ex As Exception
            Dim str As String
            str = "One of the 'TXT' files: " + vbCrLf
            ' The error text lists every entry of DataFileFullXrayS, one per line, since any of
            ' them may have caused the failure.
            For i = 0 To DataFileFullXrayS.Length - 1
                str = str + DataFileFullXrayS(i) + vbCrLf
            Next
            str = str + "could not be properly read, please check the format or contact the TORVATRO team."
            Dim msgdlg As DialogResult
            msgdlg = New MessageBox(str, False, False, "echec").ShowDialog()
            Exit Sub
        End Try
    End Sub

End Class
