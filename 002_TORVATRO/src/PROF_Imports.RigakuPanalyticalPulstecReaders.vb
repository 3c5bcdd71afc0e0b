' Imports X-ray scan files from several instrument formats into TORVATRO profiles. Each reader
' builds a PROF object and copies the current X-ray file path, directory and base name into the
' shared TORVATRO fields. It then converts the profile with PROF_to_TORVATRO under a format label,
' updates the loaded-status label and shows the loaded panel. The RAS, XRDML, CSV and ASTS readers
' finish by passing the profile to Save_un_dataset_h5. The RAS reader hands parsing to RIGAKU_FILE
' and branches on the kind of data found, while the load button only sets up and shows the file
' dialog.
Partial Public Class PROF_Imports
    Inherits System.Windows.Forms.Form


    Private Sub read_rigaku_RAS()
        Dim myRIGAKU_FILE As RIGAKU_FILE
        Dim data_found As Integer
        Try
            myRIGAKU_FILE = New RIGAKU_FILE()
            Dim DataFileFullXrayo() As String
            Dim PF As New PROF()
            Dim Label_Prof As String = "RAS"

            ' When filenb is 0, the single file DataFileFullXray is used and filenb becomes 1, so
            ' the later notes loop runs once. Otherwise the first filenb entries of
            ' DataFileFullXrayS are copied; for example, filenb 3 copies indices 0 to 2.
            If filenb = 0 Then
                filenb = 1
                ReDim DataFileFullXrayo(0 To filenb - 1)
                DataFileFullXrayo(0) = DataFileFullXray
            Else
                ReDim DataFileFullXrayo(0 To filenb - 1)
                For i = 0 To filenb - 1
                    DataFileFullXrayo(i) = DataFileFullXrayS(i)
                Next
            End If
            datafilefull_TORVATRO = DataFileFullXray
            DirName_TORVATRO = DirNameXray
            FileSansExt = FileSansExtXray

            myRIGAKU_FILE.read_rigaku_RAS(data_found, DataFileFullXrayo)
            ' A data_found of 1 means theta-2theta scans, which are then read as a profile from
            ' DataFileFullXray. A value of 2 means pole figures and 0 means neither, and both
            ' leave the method before any conversion or saving.
            Select Case data_found
                Case 1
                    myRIGAKU_FILE.readProfil_rigaku_RAS(DataFileFullXray)
                Case 2
                    lbl_pfloaded.Text = "No Theta-2Theta scan(s) loaded. This file contains 'Pole figures'. Try to import it as 'Pole figure'."
                    lbl_pfloaded.ForeColor = System.Drawing.Color.GreenYellow
                    lbl_pfloaded.Visible = True

                    Dim MsgInfo As New MessageBox("No Theta-2Theta scan(s) loaded. This file contains 'Pole figures'. Try to import it as 'Pole figure'.", False, False, "info")
                    ' Neither dialog result triggers an action, so the dialog only informs the
                    ' user.
                    Select Case MsgInfo.ShowDialog()
                        Case DialogResult.Yes
                        Case DialogResult.No
                    End Select
                    Exit Sub
                Case 0
                    MsgBox("No 'Phi' scans neither 'TwoThetaTheta' scans in this file")

                    Dim MsgInfo As New MessageBox("No 'Phi' scans neither 'TwoThetaTheta' scans in this file.", False, False, "info")
                    Select Case MsgInfo.ShowDialog()
                        Case DialogResult.Yes
                        Case DialogResult.No
                    End Select
                    Exit Sub
            End Select

            debut_PGB("Convert RIGAKU *.RAS File", 0, 0)

            PF = myRIGAKU_FILE.Convert_to_TORVATRO_Prof()

            ' The notes list every file base name with "; " between names and none after the last;
            ' for example, files A and B give "A; B".
            TB_JTEX_Notes.Text = ""
            For i = 0 To filenb - 1
                If i = filenb - 1 Then
                    TB_JTEX_Notes.Text = TB_JTEX_Notes.Text & FileSansExtXrayS(i)
                Else
                    TB_JTEX_Notes.Text = TB_JTEX_Notes.Text & FileSansExtXrayS(i) & "; "
                End If
            Next
            PF.PROF_to_TORVATRO(Label_Prof)

            ' The scan count is read from Lo_XIPF_imported.NBpolefigure after the conversion.
            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString & " Theta-2Theta scan(s) loaded"
            lbl_pfloaded.ForeColor = System.Drawing.Color.GreenYellow
            lbl_pfloaded.Visible = True

            TB_outfilename.Text = FileSansExtXray

            Panel_xray_loaded.Visible = True
            ReDim Texte_Entier(0 To 0)

            Save_un_dataset_h5(PF, True)
        Catch ex As Exception
            MsgBox("The 'RAS' file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")

        End Try

    End Sub
    Private Sub read_Panalytical_xrdml()
        Dim PF As New PROF()
        Dim Label_Prof As String = "PANALYTICAL_XRDML"

        ' Read_Structure fills PF before the shared path fields are set and the profile is
        ' converted.
        Read_Structure(PF)

        datafilefull_TORVATRO = DataFileFullXray
        DirName_TORVATRO = DirNameXray
        FileSansExt = FileSansExtXray

        PF.PROF_to_TORVATRO(Label_Prof)
        lbl_pfloaded.Text = "The scan file is converted in TORVATRO format"
        lbl_pfloaded.Visible = True

        Panel_xray_loaded.Visible = True

        Save_un_dataset_h5(PF, True)
    End Sub


    Private Sub Read_PulseTec_CSV()
        Dim PF As New PROF
        Dim Label_Prof As String = "PULSETEC_CSV"

        Read_Structure(PF)

        datafilefull_TORVATRO = DataFileFullXray
        DirName_TORVATRO = DirNameXray
        FileSansExt = FileSansExtXray

        PF.PROF_to_TORVATRO(Label_Prof)
        lbl_pfloaded.Text = "The scan file is converted in TORVATRO format"
        lbl_pfloaded.Visible = True

        Panel_xray_loaded.Visible = True

        Save_un_dataset_h5(PF, True)
    End Sub
    Private Sub Read_Pulsetec_ASTS()
        Dim PF As New PROF
        Dim Label_Prof As String = "PULSETEC_ASTS"

        Read_Structure(PF)
        ' The radio buttons pick data set 0 (first) or 1 (second) from the file. If neither is
        ' checked, PULSETEC_Data_Set keeps the value PROF already holds, and that value is also
        ' copied into type_detector.
        If RdB_Pulstec_First_set.Checked = True Then PF.PULSETEC_Data_Set = 0
        If RdB_Pulstec_Second_set.Checked = True Then PF.PULSETEC_Data_Set = 1
        PF.type_detector = PF.PULSETEC_Data_Set
        datafilefull_TORVATRO = DataFileFullXray
        DirName_TORVATRO = DirNameXray
        FileSansExt = FileSansExtXray

        PF.PROF_to_TORVATRO(Label_Prof)
        lbl_pfloaded.Text = "The scan file is converted in TORVATRO format"
        lbl_pfloaded.Visible = True

        Panel_xray_loaded.Visible = True

        Save_un_dataset_h5(PF, True)
    End Sub
    Private Sub Read_Pulsetec_MES()
        Dim PF As New PROF
        Dim Label_Prof As String = "PULSETEC_MES"

        ' Follows the same steps as the ASTS reader but stops after showing the panel, with no
        ' call to Save_un_dataset_h5.
        Read_Structure(PF)
        If RdB_Pulstec_First_set.Checked = True Then PF.PULSETEC_Data_Set = 0
        If RdB_Pulstec_Second_set.Checked = True Then PF.PULSETEC_Data_Set = 1
        PF.type_detector = PF.PULSETEC_Data_Set
        datafilefull_TORVATRO = DataFileFullXray
        DirName_TORVATRO = DirNameXray
        FileSansExt = FileSansExtXray

        PF.PROF_to_TORVATRO(Label_Prof)
        lbl_pfloaded.Text = "The scan file is converted in TORVATRO format"
        lbl_pfloaded.Visible = True

        Panel_xray_loaded.Visible = True

    End Sub

    Private Sub writejtxdt2()

    End Sub

    Private Sub btn_load_data_file_Click(sender As Object, e As EventArgs) Handles btn_load_data_file.Click

        OpenFileDialogPROF.Multiselect = True

        ' The extension chosen in CB_filetypePF supplies both the description and the pattern of
        ' the filter; for example, "RAS" gives "*.RAS|*.RAS".
        SelectedEXT = "*." & CB_filetypePF.SelectedItem.ToString

        OpenFileDialogPROF.Filter = SelectedEXT & "|" & SelectedEXT

        ' The dialog result is not checked here, and several files can be selected.
        OpenFileDialogPROF.ShowDialog()


    End Sub


End Class
