' Lets the user pick an input texture file (.smt, .orli.torvatro or .h5atex), read it into the
' shared orientation list lo_ORLI, and leave an SMT copy as texin.dat in the vpsc folder under
' mypath. flaginputtexture records whether the load succeeded and is the only gate for showing the
' orientation count and drawing the initial texture. For HDF5 input, the header strings are shown
' on the Choix_Data_H5 form, and that form is used to choose a dataset when there is more than
' one. The remaining handlers redraw the 3D view on trackbar scroll, choose an output folder, and
' drive the stability texture.
Imports System.IO
Imports Accord.Video.FFMPEG
Imports HDF.PInvoke
Imports VB = Microsoft.VisualBasic

Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form

    Private Sub Btn_Open_import_Click(sender As Object, e As EventArgs) Handles Btn_Open_import.Click

        ' One filter entry covers all three patterns, so every supported file is listed together.
        OpenFileDialog_texinput.Filter = "*.smt, *.orli.torvatro, *.h5atex|*.smt;*.orli.torvatro;*.h5atex"

        If OpenFileDialog_texinput.ShowDialog() = DialogResult.OK Then
            ' Reset first, so any failing branch below leaves the flag false and skips the
            ' plotting block at the end.
            flaginputtexture = False
            dirname_texin = Path.GetDirectoryName(OpenFileDialog_texinput.FileName)
            datafilefull_texin = Path.GetFullPath(OpenFileDialog_texinput.FileName)
            FileExtension_texin = Mid(datafilefull_texin, Len(datafilefull_texin) - 2, 4)

            FileSansExt = Path.GetFileNameWithoutExtension(OpenFileDialog_texinput.FileName)
            ' GetExtension keeps only the last extension, so "a.orli.torvatro" gives ".torvatro",
            ' which is the case label used below.
            FileExtension_texin = Path.GetExtension(datafilefull_texin)

            Label_file_input.Text = FileSansExt & FileExtension_texin

            ' Lowercasing makes the match case-insensitive, e.g. "A.SMT" becomes ".smt".
            FileExtension_texin = StrConv(FileExtension_texin, VbStrConv.Lowercase)
            Select Case FileExtension_texin
                Case ".smt"
                    Try
                        ' Parsing runs before the delete and copy, so a malformed file throws into
                        ' the Catch with the existing texin.dat still in place.
                        import_ORLI.readSMT(datafilefull_texin)
                        deletefichier(mypath & "\vpsc\texin.dat")
                        ' The file is already in SMT form, so it is copied unchanged rather than
                        ' rewritten.
                        My.Computer.FileSystem.CopyFile(OpenFileDialog_texinput.FileName, mypath & "\vpsc\texin.dat")
                        flaginputtexture = True
                    Catch ex As Exception
                        Dim txtMsg = "Check the input texture file, there is a problem with the format"
                        Dim chk_msg As Boolean = False
                        Dim Choix_info As Boolean = False
                        Dim parent_txt As String = "info"
                        Dim newMessageBox As New MessageBox(txtMsg, chk_msg, Choix_info, parent_txt)
                        flaginputtexture = False
                        Dim msgResult As DialogResult = newMessageBox.ShowDialog()
                        If msgResult = System.Windows.Forms.DialogResult.Yes Then
                        ElseIf msgResult = System.Windows.Forms.DialogResult.No Then

                        End If
                    End Try

                Case ".torvatro"
                    Dim carlu As Char
                    FileExtension_texin = Mid(datafilefull_texin, Len(datafilefull_texin) - 8, 10)
                    ' File number 66 is shared with lo_ORLI.read_orli, which continues reading
                    ' from the current position, so the file must stay open until sortie3.
                    FileOpen(66, datafilefull_texin, OpenMode.Binary)
                    Dim idententete(0 To 15) As Char
                    Dim texte As String
                    texte = ""
                    ' The first 8 characters must spell ATEXFILE; anything else aborts before any
                    ' block is read.
                    For indice As Integer = 0 To 7
                        FileGet(66, carlu)
                        texte = texte & carlu
                    Next indice

                    If texte <> "ATEXFILE" Then
                        MsgBox("The file is not an TORVATRO file", MsgBoxStyle.OkOnly, "A T E X - Info")
                        flaginputtexture = False
                        ' Jumping to sortie3 makes sure file 66 is closed on every failure path.
                        GoTo sortie3
                    End If

                    texte = ""
                    ' Each pass reads one block: a 22-character header whose characters 18 to 21
                    ' hold the 4-letter type tag, then the orientation list, then a 31-character
                    ' trailer. The loop stops when the trailer spells ENDOFFILE or the file runs
                    ' out.
                    While texte <> "ENDOFFILE" And (Not EOF(66))
                        texte = ""
                        ' Only indices 18 to 21 are kept, giving the 4 characters compared with
                        ' "ORLI".
                        For indice As Integer = 0 To 21
                            FileGet(66, carlu)
                            If indice > 17 Then
                                texte = texte & carlu
                            End If
                        Next indice
                        If texte <> "ORLI" Then
                            MsgBox("The file does not contain an orientation list", MsgBoxStyle.OkOnly, "A T E X - Info")
                            flaginputtexture = False
                            GoTo sortie3
                        End If
                        ' Each block replaces lo_ORLI, so when a file holds several blocks only
                        ' the last one reaches texin.dat and the plot.
                        lo_ORLI = New ORLI
                        lo_ORLI.read_orli(66)
                        texte = ""

                        ' Characters 22 to 30 of the trailer are the 9 characters compared with
                        ' "ENDOFFILE" by the loop condition.
                        For indice2 As Integer = 0 To 30
                            FileGet(66, carlu)
                            If indice2 > 21 Then
                                texte = texte & carlu
                            End If
                        Next indice2

                        ' The lattice parameters of the block's phase go into shared fields; with
                        ' several blocks the last block's values remain.
                        aa = lo_ORLI.laphase.latt_a
                        bb = lo_ORLI.laphase.Latt_b
                        cc = lo_ORLI.laphase.latt_c
                        al = lo_ORLI.laphase.latt_al
                        be = lo_ORLI.laphase.latt_be
                        ga = lo_ORLI.laphase.latt_ga

                    End While
                    ' Reached when the trailer reads ENDOFFILE or the file runs out, and texin.dat
                    ' is then regenerated through writesmt.
                    flaginputtexture = True
                    deletefichier(mypath & "\vpsc\texin.dat")
                    writesmt(mypath & "\vpsc\texin.dat")
sortie3:
                    FileClose(66)
                Case ".h5atex"
                    'Read H5 File

                    ' Ouvrir un fichier HDF5
                    Dim liste_1_valeurgroups As New List(Of String)
                    ' One listed group is not counted as a dataset: the count shown is Count - 1,
                    ' and with exactly two entries the dataset is taken at index 1.
                    liste_1_valeurgroups = ListRootGroups(datafilefull_texin, False)

                    '--- Lecture des attributs header
                    Dim fileId As ULong
                    ' This handle is used only to read the header strings and is closed again at
                    ' the flush and close below; the dataset readers are given the path instead.
                    fileId = HDF5Compat.H5FOpenUTF8(datafilefull_texin, 1UL, 0L)

                    H5_file_header.Destination_Software = hdf5_read_string_H5T_STRING(fileId, "/0_FILE HEADER/Destination Software")
                    H5_file_header.ladate = hdf5_read_string_H5T_STRING(fileId, "/0_FILE HEADER/Creation Date")
                    H5_file_header.Software_Version = hdf5_read_string_H5T_STRING(fileId, "/0_FILE HEADER/Software Version")
                    H5_file_header.File_Format_Version = hdf5_read_string_H5T_STRING(fileId, "/0_FILE HEADER/File Format Version")
                    H5_file_header.Comments = hdf5_read_string_H5T_STRING(fileId, "/0_FILE HEADER/Comments")

                    Choix_Data_H5.lbl_Destination_Software.Text = H5_file_header.Destination_Software
                    Choix_Data_H5.lbl_File_Creation_Date.Text = H5_file_header.ladate
                    Choix_Data_H5.lbl_Software_Version.Text = H5_file_header.Software_Version
                    Choix_Data_H5.lbl_File_Format_Version.Text = H5_file_header.File_Format_Version
                    Choix_Data_H5.lbl_Comments.Text = H5_file_header.Comments
                    Choix_Data_H5.lbl_dataset_number.Text = liste_1_valeurgroups.Count - 1


                    ' Fermer le fichier HDF5
                    H5F.flush(fileId, H5F.scope_t.GLOBAL)
                    H5F.close(fileId)

                    ' The extension kept is the last 6 characters of the file name, e.g.
                    ' "x.h5atex" gives "h5atex".
                    H5TORVATRO_File_Info = Extract_OpenDialogInfo_from_fullpath(datafilefull_texin, 7)
                    FileSansExt = H5TORVATRO_File_Info.filename_sans_ext
                    Declaration_indexation.FileExtension = H5TORVATRO_File_Info.filename_avec_ext.Substring(H5TORVATRO_File_Info.filename_avec_ext.Length - 6, 6)
                    TORVATRO_File_Info = H5TORVATRO_File_Info
                    KIKU_File_Info = H5TORVATRO_File_Info
                    If liste_1_valeurgroups.Count = 2 Then
                        H5_data_set_to_be_open = liste_1_valeurgroups.Item(1)
                        ' The last 4 characters of a dataset name are its type tag, e.g. a name
                        ' ending in "VPSC" selects the VPSC branch.
                        TORVATRO_TYPE = H5_data_set_to_be_open.Substring(H5_data_set_to_be_open.Length - 4)

                    Else
                        ' With several datasets the user chooses one; an empty SelectedValue skips
                        ' the loading below and leaves flaginputtexture false.
                        Choix_Data_H5.ShowDialog()
                        H5_data_set_to_be_open = Choix_Data_H5.SelectedValue
                    End If

                    If H5_data_set_to_be_open <> "" Then
                        TORVATRO_TYPE = H5_data_set_to_be_open.Substring(H5_data_set_to_be_open.Length - 4)
                        Select Case TORVATRO_TYPE
                            Case "ORLI"
                                ' The ORIENTATION_LIST form is closed before lo_ORLI is replaced.
                                ORIENTATION_LIST.Close()
                                lo_ORLI = New ORLI
                                lo_ORLI = read_torvatro_hdf5_ORLI(datafilefull_texin, H5_data_set_to_be_open, False)
                                H5_CloseAllObjects(fileId)
                                flaginputtexture = True
                                deletefichier(mypath & "\vpsc\texin.dat")
                                writesmt(mypath & "\vpsc\texin.dat")
                            Case "VPSC"
                                ORIENTATION_LIST.Close()
                                lo_VPSC = New VPSC
                                lo_VPSC = read_torvatro_hdf5_VPSC(datafilefull_texin, H5_data_set_to_be_open, False)
                                Try
                                    lo_ORLI = New ORLI
                                    ' If conversion throws, nothing is written to texin.dat and
                                    ' the input is flagged as not valid.
                                    lo_ORLI = lo_VPSC.Convert_to_ORLI(lo_VPSC.Nb_Orli)
                                    flaginputtexture = True
                                    deletefichier(mypath & "\vpsc\texin.dat")
                                    writesmt(mypath & "\vpsc\texin.dat")
                                Catch ex As Exception
                                    flaginputtexture = False
                                End Try

                                H5_CloseAllObjects(fileId)
                            Case Else
                                ' Any tag other than ORLI or VPSC loads nothing, so the flag stays
                                ' false.
                                MsgBox("please slect either an ORLI or a VPSC dataset in your H5file")
                                Dim txtMsg = "Please select either an ORLI or a VPSC dataset in your H5file"
                                Dim chk_msg As Boolean = False
                                Dim Choix_info As Boolean = False
                                Dim parent_txt As String = "info"
                                Dim newMessageBox As New MessageBox(txtMsg, chk_msg, Choix_info, parent_txt)
                                Dim msgResult As DialogResult = newMessageBox.ShowDialog()
                                If msgResult = System.Windows.Forms.DialogResult.Yes Then
                                ElseIf msgResult = System.Windows.Forms.DialogResult.No Then
                                End If
                                H5_CloseAllObjects(fileId)
                        End Select
                    End If
            End Select
            ' The input file's directory becomes the default output directory, whether or not
            ' loading succeeded; btn_folder_output can override it.
            lbl_outputdir.Text = dirname_texin
            If flaginputtexture Then
                lbl_nbgrain.Text = lo_ORLI.nbpoint_orli.ToString & " Orientations"
                lbl_nbgrain.Visible = True
                ' phi1plot gets one slot per orientation, e.g. 500 orientations give indices 0 to
                ' 499, filled with the phi1 values of lo_ORLI.
                ReDim phi1plot(0 To lo_ORLI.nbpoint_orli - 1)

                For i As Integer = 0 To lo_ORLI.nbpoint_orli - 1
                    phi1plot(i) = lo_ORLI.phi1(i)
                Next i

                ' The texture is drawn before its panel is made visible.
                draw_texture_init()

                Panel_texture_ini.Visible = True
            End If
        End If


    End Sub

    Private Sub TrB_Alpha_Scroll(sender As Object, e As EventArgs) Handles TrB_Alpha.Scroll, TrB_Zoom.Scroll, TrB_Theta.Scroll
        Try
            ' All three trackbars share this handler; any exception, for instance when the 3D view
            ' has not been built yet, is swallowed so scrolling does nothing.
            VPSC_Element_Matiere_3D.change_Position()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btn_folder_output_Click(sender As Object, e As EventArgs) Handles btn_folder_output.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            ' Replaces the directory taken from the input file and clears datafilefull_h5.
            dirname_texin = FolderBrowserDialog1.SelectedPath
            lbl_outputdir.Text = dirname_texin
            datafilefull_h5 = ""
        End If
    End Sub

    Private Sub TB_vel00_TextChanged_1(sender As Object, e As EventArgs) _
        Handles TB_vel00.TextChanged, TB_vel11.TextChanged, TB_vel22.TextChanged, TB_vel01.TextChanged,
        TB_vel10.TextChanged, TB_vel02.TextChanged, TB_vel20.TextChanged, TB_vel12.TextChanged, _
        TB_vel21.TextChanged
    End Sub

    Private Sub CB_stability_CheckedChanged(sender As Object, e As EventArgs) Handles CB_stability.CheckedChanged
        ' The stability texture is regenerated on every toggle, both when checking and when
        ' unchecking.
        genere_stability_texture()

    End Sub

    Private Sub btn_draw_stability_Click(sender As Object, e As EventArgs) Handles btn_draw_stability.Click
        ' Plotting runs only while the checkbox is checked, so the button has no effect otherwise.
        If CB_stability.Checked = True Then
            trace_euler_stab()
        End If
    End Sub

End Class
