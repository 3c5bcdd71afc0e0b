' Imports experiment and correction data from several external file formats into the form's shared
' import objects and then updates the form to match. Each reader builds a format-specific object
' (RESMAT_File, LABOTEX_File, SELBEVEL_File) from DataFileFullXray or from the first filenb
' entries of DataFileFullXrayS. It either replaces Lo_XIPF_imported with the converted result or
' merges its data into the current one. Pole-figure loads refresh the grid, labels and output name
' and enable the correction-file controls; correction loads only change the correction label.
' readHeader_Raw instead walks a binary RAW header field by field and reports a code through its
' ByRef argument.
Partial Public Class XRAY_Imports
    Inherits System.Windows.Forms.Form

#Region "Private function"

    ''' <summary>
    ''' Reads the header of the binary RAW file in DataFileFullXray and passes back a code in
    ''' Code_scan, which is left unchanged on every error path. FileGet reads each value at the
    ''' current file position, so the type and order of every read must match the file layout.
    ''' Dropping, adding or retyping one read, even of a value that is never used afterwards, shifts
    ''' every later field. The only other visible effect is that TB_JTEX_Notes receives the
    ''' 60-character comment block.
    ''' </summary>
    Private Sub readHeader_Raw(ByRef Code_scan As Integer)
        Dim FichierRaw As Integer
        Dim a As Char
        Dim c As Char
        Dim Rawread As Integer
        Dim nbrangeread As Integer
        Dim UCODEUreadRaw As Integer
        Dim DatatypeRaw As Integer
        Dim compress_rangeRaw As Integer
        Dim PreamblereadRaw As Integer
        Dim primary_beam_polarization_angleRaw As Integer
        Dim diffractometer_typeRaw As Integer
        Dim scan_axis_xreadRaw As Integer
        Dim scan_axis_yreadRaw As Integer
        Dim scan_axis_zreadRaw As Integer
        Dim primary_beam_slitRaw As Integer
        Dim absolute_xpos_stage_1readRaw As Single
        Dim absolute_ypos_stage_1readRaw As Single
        Dim absolute_zpos_stage_1readRaw As Single
        Dim absolute_tilt_position_stage_2readRaw As Single
        Dim absolute_rotation_position_stage_3readRaw As Single
        Dim Wavelength_readRaw(12) As Single
        Dim Space_reserve(99) As Char
        Dim Scan_axis(3) As Char

        Dim dateLabo(10) As Char
        Dim Nom_sample(20) As Char
        Dim Comment_scann_1(59) As Char
        Dim Comment_scann_2(20) As Char
        Dim Open_Angle(161) As Char
        Dim Abs_Y(4) As Char
        Dim Abs_Tilt(4) As Char
        Dim Abs_Rotation(4) As Char
        Dim Mono_Beta(71) As Char
        Dim Source_Gene(217) As Char
        Dim Abs_Z(3) As Char
        Dim Sample_diametre(3) As Char
        Dim Compagny(42) As Char
        Dim Jobcenter(5) As Char
        Dim Int_Time(5) As Char
        Dim Additional_reserve(1) As Char
        Dim Tableangle_tetha_readRaw(90) As Single
        Dim Tableangle_beta_readRaw(90) As Single
        Dim Tablestart_readRaw(12) As Single
        Dim Tablestep_readRaw(12) As Single
        Dim Tableend_readRaw(12) As Single
        Dim Tabletime_readRaw(12) As Single
        Dim Tablespeed_readRaw(12) As Single
        Dim Tableintensity_readRaw(90, 361) As Single
        Dim RangeNbRaw(12) As Integer
        Dim j As Integer
        Dim Tablescan_tetha_readRaw(90) As Double
        Dim Tablecompter_a_readRaw(120) As Double

        ' Any exception inside the block, including a failed open, jumps to the fin_RDC error
        ' dialog instead of reaching the caller.
        Try
            FichierRaw = FreeFile()

            ' The open is attempted once: success leaves the loop, and failure rethrows to the
            ' outer handler.
            While True
                Try
                    FileOpen(FichierRaw, DataFileFullXray, OpenMode.Binary, OpenAccess.Read)
                    Exit While
                Catch ex As Exception
                    Throw
                End Try
            End While

            ' Eight characters are read even though the checks below compare at most seven, so the
            ' next read starts after the full eight-character signature.
            For j = 0 To 7
                FileGet(FichierRaw, dateLabo(j))
            Next j

            Dim RAW_Code As String
            RAW_Code = dateLabo(0) + dateLabo(1) + dateLabo(2) + dateLabo(3) + dateLabo(4) + dateLabo(5) + dateLabo(6)
            ' The signature selects the outcome. "RAW4.00" returns -1 and "RAW1.01" goes on to
            ' parse the header. Otherwise a first five characters of "RAW H" returns 101, and
            ' anything else shows the error dialog.
            If RAW_Code = "RAW4.00" Then
                Code_scan = -1
                FileClose(FichierRaw)
                Exit Sub
            ElseIf RAW_Code <> "RAW1.01" Then
                RAW_Code = ""
                RAW_Code = dateLabo(0) + dateLabo(1) + dateLabo(2) + dateLabo(3) + dateLabo(4)
                ' A file starting "RAW1.00" fails both seven-character tests, and its first five
                ' characters "RAW1." are not "RAW H", so it ends in the version message followed
                ' by the error dialog.
                If RAW_Code <> "RAW H" Then
                    MsgBox("Pb during reading RAW file, incorrect version")
                    FileClose(FichierRaw)
                    GoTo fin_RDC

                Else
                    Code_scan = 101
                    FileClose(FichierRaw)
                    Exit Sub
                End If
            End If

            ' The status word after the signature must be exactly 1. Any other value stops parsing
            ' before the range count is read.
            FileGet(FichierRaw, Rawread)
            If Rawread <> 1 Then
                MsgBox("Pb during reading RAW file, incorrect File Status")
                GoTo fin_RDC
            End If

            ' Zero or a negative range count is rejected. The count is not used afterwards, so a
            ' larger count does not change what is read.
            FileGet(FichierRaw, nbrangeread)
            If nbrangeread < 1 Then
                MsgBox("Pb during reading RAW file, less than one data range")
                GoTo fin_RDC
            End If

            ' The character blocks are read in a fixed order: 20, 72, 218, 60 and 162 characters.
            ' Only the 60-character block is kept, for display.
            For j = 0 To 19
                FileGet(FichierRaw, Comment_scann_2(j))
            Next j

            For j = 0 To 71
                FileGet(FichierRaw, Mono_Beta(j))
            Next j

            For j = 0 To 217
                FileGet(FichierRaw, Source_Gene(j))
            Next j

            For j = 0 To 59
                FileGet(FichierRaw, Comment_scann_1(j))
            Next j
            ' The notes box is cleared first so that a second import replaces the previous comment
            ' instead of appending to it.
            TB_JTEX_Notes.Text = ""
            For j = 0 To 59
                TB_JTEX_Notes.Text = TB_JTEX_Notes.Text + (Comment_scann_1(j))
            Next j

            For j = 0 To 161
                FileGet(FichierRaw, Open_Angle(j))
            Next j

            ' Fifteen scalar fields follow in a fixed Integer/Single order. VB Integer and Single
            ' both occupy four bytes here.
            FileGet(FichierRaw, UCODEUreadRaw)
            FileGet(FichierRaw, DatatypeRaw)
            FileGet(FichierRaw, compress_rangeRaw)
            FileGet(FichierRaw, PreamblereadRaw)
            FileGet(FichierRaw, absolute_xpos_stage_1readRaw)
            FileGet(FichierRaw, absolute_ypos_stage_1readRaw)
            FileGet(FichierRaw, absolute_zpos_stage_1readRaw)
            FileGet(FichierRaw, primary_beam_polarization_angleRaw)
            FileGet(FichierRaw, diffractometer_typeRaw)
            FileGet(FichierRaw, absolute_tilt_position_stage_2readRaw)
            FileGet(FichierRaw, absolute_rotation_position_stage_3readRaw)
            FileGet(FichierRaw, scan_axis_xreadRaw)
            FileGet(FichierRaw, scan_axis_yreadRaw)
            FileGet(FichierRaw, scan_axis_zreadRaw)
            FileGet(FichierRaw, primary_beam_slitRaw)


            ' Both four-character blocks go through indices 0 to 3, the full length of Abs_Y and
            ' Abs_Z.
            For j = 0 To 3
                FileGet(FichierRaw, Abs_Y(j))
            Next j


            For j = 0 To 3
                FileGet(FichierRaw, Abs_Z(j))
            Next j

            ' These five Double fields are eight bytes each and are read only to move the position
            ' forward.
            Dim Preamble_soft As Double
            Dim primary_slit As Double
            Dim axis_height_eulerian As Double
            Dim ID_scan As Double
            Dim X_ray1 As Double

            FileGet(FichierRaw, Preamble_soft)
            FileGet(FichierRaw, primary_slit)
            FileGet(FichierRaw, axis_height_eulerian)
            FileGet(FichierRaw, ID_scan)
            FileGet(FichierRaw, X_ray1)

            For j = 0 To 3
                FileGet(FichierRaw, Sample_diametre(j))
            Next j

            ' Two Single values that only move the position forward.
            Dim Bidon1 As Single
            Dim Bidon2 As Single

            FileGet(FichierRaw, Bidon1)
            FileGet(FichierRaw, Bidon2)

            Dim Scan_tetha_readRaw As Integer
            Dim Compteur_a_readRaw As Integer
            Dim NB_angleRaw As Double
            Dim NBTV_readRaw As Double
            Dim omega0_readRaw As Double
            Dim xpsiRaw As Double
            Dim yomega0Raw As Double
            Dim Declaration1Raw As Double
            Dim DeclinationRaw As Double
            Dim Time_readRaw As Integer
            Dim Real_time_readRaw As Integer
            Dim Datte_readRaw As Double
            Dim heure_readRaw As Single
            Dim Altrorel_readRaw As Integer

            ' Forty-three characters plus the single character read next come before the scan
            ' fields.
            For j = 0 To 42
                FileGet(FichierRaw, Compagny(j))
            Next j

            FileGet(FichierRaw, c)

            ' Slot 1, not slot 0, of the two per-range tables receives the first range's values.
            Dim nbrange = 1

            FileGet(FichierRaw, Scan_tetha_readRaw)
            FileGet(FichierRaw, Compteur_a_readRaw)
            FileGet(FichierRaw, NB_angleRaw)
            FileGet(FichierRaw, NBTV_readRaw)
            FileGet(FichierRaw, Tablescan_tetha_readRaw(nbrange))
            FileGet(FichierRaw, Tablecompter_a_readRaw(nbrange))
            FileGet(FichierRaw, omega0_readRaw)
            FileGet(FichierRaw, xpsiRaw)
            FileGet(FichierRaw, yomega0Raw)
            FileGet(FichierRaw, Declaration1Raw)

            For j = 0 To 5
                FileGet(FichierRaw, Jobcenter(j))
            Next j

            ' The same two-element buffer is reused at each reserve gap because its contents are
            ' discarded.
            FileGet(FichierRaw, Additional_reserve(0))
            FileGet(FichierRaw, Additional_reserve(1))

            FileGet(FichierRaw, DeclinationRaw)

            For j = 0 To 5
                FileGet(FichierRaw, Int_Time(j))
            Next j

            FileGet(FichierRaw, Additional_reserve(0))
            FileGet(FichierRaw, Additional_reserve(1))
            FileGet(FichierRaw, Time_readRaw)

            ' Skips 68 characters, then reads one Integer. Four more characters are skipped before
            ' the date Double and eight more before the time Single.
            For j = 0 To 67
                FileGet(FichierRaw, a)
            Next j

            FileGet(FichierRaw, Real_time_readRaw)

            For j = 0 To 3
                FileGet(FichierRaw, a)
            Next j

            FileGet(FichierRaw, Datte_readRaw)

            For j = 0 To 7
                FileGet(FichierRaw, a)
            Next j

            FileGet(FichierRaw, heure_readRaw)
            FileGet(FichierRaw, Altrorel_readRaw)

            ' On success the code passed back is the last Integer of the header, the value read
            ' just before it.
            Code_scan = Altrorel_readRaw
            FileClose(FichierRaw)
        Catch ex As Exception
            ' Control leaves the Try here and goes to the shared error label below.
            GoTo fin_RDC
        End Try
        ' Keeps the successful path from falling into the error label.
        Exit Sub
fin_RDC:
        Dim msg_box As New MessageBox("The file: " + DataFileFullXray + vbCrLf + " could not be properly read, please check the format or contact the TORVATRO team.", False, False, "echec")
        msg_box.ShowDialog()

        ' The file is closed here as well, so every path into the label ends with the channel
        ' closed.
        FileClose(FichierRaw)

    End Sub

    ''' <summary>
    ''' Merges a correction file into the current Lo_XIPF_imported rather than replacing it, so it
    ''' depends on pole figures already being loaded. Only the correction label changes; the grid is
    ''' not refreshed.
    ''' </summary>
    Private Sub read_Resmat_TCF()
        Try
            Dim ResMat As New RESMAT_File
            ResMat.Read_TCF(DataFileFullXray)
            ResMat.Add_to_XIPF(Lo_XIPF_imported)

            lbl_corrloaded.Text = "Correction File Loaded"
            lbl_corrloaded.ForeColor = Color.GreenYellow
            lbl_corrloaded.Visible = True
        Catch ex As Exception
            Dim msg_box As New MessageBox("The 'TCF' file: " + DataFileFullXray + vbCrLf + " could not be properly read, please check the format or contact the TORVATRO team.", False, False, "echec")
            msg_box.ShowDialog()

        End Try
    End Sub

    Private Sub read_Resmat_HPF()
        Try
            Dim ResMat As New RESMAT_File
            ' Copies the first filenb selected paths. When filenb is 3 the array holds indices 0
            ' to 2; when it is 0 the array is empty and the loop does not run.
            Dim Filename_list(filenb - 1) As String
            For i = 0 To filenb - 1
                Filename_list(i) = DataFileFullXrayS(i)
            Next i
            ResMat.Read_HPF(Filename_list)
            ' The converted result replaces Lo_XIPF_imported, so any previously merged correction
            ' data is dropped along with the old object.
            Lo_XIPF_imported = ResMat.Convert_to_TORVATRO()

            rempligridview_XIPF(Lo_XIPF_imported)

            TB_JTEX_Notes.Text = FileSansExtXray

            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            TB_outfilename.Text = FileSansExtXray
            lbl_pfloaded.Visible = True
            ' Correction loading is enabled only after this load succeeds, because an exception
            ' skips these lines.
            CB_filetypeCR.Enabled = True
            btn_load_corr_file.Enabled = True
        Catch ex As Exception
            Dim texte_res As String = "One of the 'HPF' files: " & vbCrLf
            ' The error text lists the names held in Nom_Fichier, one per line.
            For i = 0 To Nom_Fichier.Length - 1
                texte_res = texte_res & Nom_Fichier(i) & vbCrLf
            Next
            texte_res = texte_res & "could not be properly read, please check the format or contact the TORVATRO team."
            Dim msg_box As New MessageBox(texte_res, False, False, "echec")
            msg_box.ShowDialog()
        End Try
    End Sub



    Private Sub read_Resmat_EPF()
        Try
            Dim ResMat As New RESMAT_File
            ' Follows the same sequence as the HPF reader: gather paths, read, convert to a new
            ' Lo_XIPF_imported, then refresh the grid and labels.
            Dim Filename_list(filenb - 1) As String

            For i = 0 To filenb - 1
                Filename_list(i) = DataFileFullXrayS(i)
            Next i
            ResMat.Read_EPF(Filename_list)
            Lo_XIPF_imported = ResMat.Convert_to_TORVATRO()

            rempligridview_XIPF(Lo_XIPF_imported)

            TB_JTEX_Notes.Text = FileSansExtXray

            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            TB_outfilename.Text = FileSansExtXray
            lbl_pfloaded.Visible = True
            CB_filetypeCR.Enabled = True
            btn_load_corr_file.Enabled = True
        Catch ex As Exception
            Dim texte_res As String = "One of the 'EPF' files: " & vbCrLf
            For i = 0 To Nom_Fichier.Length - 1
                texte_res = texte_res & Nom_Fichier(i) & vbCrLf
            Next
            texte_res = texte_res & "could not be properly read, please check the format or contact the TORVATRO team."
            Dim msg_box As New MessageBox(texte_res, False, False, "echec")
            msg_box.ShowDialog()
        End Try
    End Sub


    ''' <summary>
    ''' Loads a single PPF file from DataFileFullXray. The converted result replaces
    ''' Lo_XIPF_imported.
    ''' </summary>
    Private Sub read_Labotex_ppf()
        Try
            Dim LAB As New LABOTEX_File
            LAB.Read_PPF(DataFileFullXray)
            Lo_XIPF_imported = LAB.Convert_to_TORVATRO()
            rempligridview_XIPF(Lo_XIPF_imported)

            TB_JTEX_Notes.Text = FileSansExtXray

            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            TB_outfilename.Text = FileSansExtXray

            CB_filetypeCR.Enabled = True
            btn_load_corr_file.Enabled = True
        Catch ex As Exception
            Dim texte_res As String = "The 'PPF' file: " & vbCrLf & DataFileFullXray & vbCrLf & "could not be properly read, please check the format or contact the TORVATRO team."
            Dim msg_box As New MessageBox(texte_res, False, False, "echec")
            msg_box.ShowDialog()
        End Try

    End Sub

    Private Sub read_Labotex_pow()
        Try
            Dim LAB As New LABOTEX_File


            ' The phase is set to the cubic default before Read_From_XIPF copies the current
            ' object into LAB, so LAB works with that phase rather than the one loaded earlier.
            Lo_XIPF_imported.Lo_Sample.la_Phase.Set_Phase_to_default_Cubic()

            ' The order is copy current data, read the POW file, then merge back into the same
            ' Lo_XIPF_imported. The grid is refreshed afterwards to show the merged values.
            LAB.Read_From_XIPF(Lo_XIPF_imported)
            LAB.Read_POW(DataFileFullXray)
            LAB.Add_to_XIPF(Lo_XIPF_imported)
            rempligridview_XIPF(Lo_XIPF_imported)

            lbl_corrloaded.Text = "Correction File Loaded"
            lbl_corrloaded.ForeColor = Color.GreenYellow
            lbl_corrloaded.Visible = True

            CB_filetypeCR.Enabled = True
            btn_load_corr_file.Enabled = True
        Catch ex As Exception
            ' On failure two messages are shown in turn, the plain message box and then the dialog
            ' that names the file.
            MsgBox("The 'POW' file could not be properly read, please check the format or contact the TORVATRO team", vbInformation, "TORVATRO")
            Dim texte_res As String = "The 'POW' file: " & vbCrLf & DataFileFullXray & vbCrLf & "could not be properly read, please check the format or contact the TORVATRO team."
            Dim msg_box As New MessageBox(texte_res, False, False, "echec")
            msg_box.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Reads one or more CRM files and fills both Lo_XIPF_imported and Lo_EXPF_imported from the
    ''' same parsed data. This reader does not enable the correction-file controls.
    ''' </summary>
    Private Sub readPF_crm()

        Try
            Dim SELBEVEL As New SELBEVEL_File

            Dim Filename_list(filenb - 1) As String

            For i = 0 To filenb - 1
                Filename_list(i) = DataFileFullXrayS(i)
            Next i

            SELBEVEL.Read_CRM(Filename_list)

            Lo_XIPF_imported = SELBEVEL.Convert_CRM_to_TORVATRO()
            Lo_EXPF_imported = SELBEVEL.Convert_CRM_to_EXPF()
            ' Only the sample name comes from the imported data. The remaining descriptive fields
            ' are given fixed placeholder text.
            Lo_EXPF_imported.Sample = Lo_XIPF_imported.Lo_Sample.Nom
            Lo_EXPF_imported.User = "Unknown"
            Lo_EXPF_imported.Comment = "No Comments"
            Lo_EXPF_imported.Datte = "Unknown"
            Lo_EXPF_imported.Heure = "Unknown"
            Lo_EXPF_imported.Origine_Data = "Imported Experimental Pole Figures."
            Lo_EXPF_imported.Type_Gonio = "Unknown"
            Lo_EXPF_imported.Type_Optics = "Unknown"
            Lo_EXPF_imported.Type_Detector = "Unknown"
            'patch phase data
            Lo_EXPF_imported.la_phase = Lo_XIPF_imported.l_ODF.la_phase
            ' Each pole figure in List_PF is given the same phase that was just assigned to the
            ' whole experimental set, so the set and its figures hold matching phase data.
            For Each pf In Lo_EXPF_imported.List_PF
                pf.la_phase = Lo_EXPF_imported.la_phase
            Next

            rempligridview_XIPF(Lo_XIPF_imported)

            TB_JTEX_Notes.Text = FileSansExtXray

            lbl_pfloaded.Text = Lo_XIPF_imported.NBpolefigure.ToString + " Pole Figure(s) loaded"
            lbl_pfloaded.ForeColor = Color.GreenYellow
            lbl_pfloaded.Visible = True
            TB_outfilename.Text = FileSansExtXray

        Catch ex As Exception
            Dim msg_box As New MessageBox("The 'CRM' file could not be properly read, please check the format or contact the TORVATRO team", False, False, "echec")
            msg_box.ShowDialog()
        End Try
    End Sub
#End Region

End Class
