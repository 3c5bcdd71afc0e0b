' Wires the form's controls to the loaders, the analysis and the drawing routines kept elsewhere
' in the class. Dialog paths go through Extract_OpenDialogInfo_from_fullpath into the FILE_*
' fields, and then to the matching reader. The three xrdml sets are loaded the same way: panaflag
' is set to 1, 2 or 3 just before read_Panalytical_xrdml is called. The correction and defoc
' buttons are only enabled by the data loader. Colorbar choice uses shared state: the current
' colorbar goes into lacolorbaractuelle before the Colorbars dialog opens, and the choice is read
' back from lacolorbar after it closes.
Imports System.Runtime.InteropServices
Imports System.Diagnostics
Imports System.IO
Imports NationalInstruments
Imports NationalInstruments.DAQmx

Imports System.Data.OleDb
Imports System.Data.Odbc
Imports Accord
Imports Accord.Math
Imports Accord.Math.Geometry
Imports Accord.Statistics
Imports Accord.Statistics.Models
Imports Accord.Statistics.Models.Fields
Imports Accord.Statistics.Models.Fields.Functions
Imports System.Drawing.Imaging
Imports HDF.PInvoke

Partial Public Class Jalrotec
    Inherits Form


    ''' <summary>
    ''' Loads a components file, then keeps a copy of it as components.dat in mypath. The copy block
    ''' sits outside the empty-name check, so it uses whatever Nom_Fichier_Compo holds at that
    ''' point.
    ''' </summary>
    Private Sub btn_load_components_Click(sender As Object, e As EventArgs) Handles btn_load_components.Click
        ' OpenFileDialog_jalrotec is shared with the three xrdml loaders. Filter, Multiselect and
        ' Title are therefore reset on every use, or the previous caller's settings would remain.
        OpenFileDialog_jalrotec.Filter = "DAT|*.dat"
        OpenFileDialog_jalrotec.Multiselect = False
        OpenFileDialog_jalrotec.Title = "Open *.dat files"

        If OpenFileDialog_jalrotec.ShowDialog = DialogResult.OK Then
            If OpenFileDialog_jalrotec.FileName <> String.Empty Then
                ' FILE_COMPO receives the split path parts; only its fullpath is used in this
                ' handler.
                FILE_COMPO = Extract_OpenDialogInfo_from_fullpath(OpenFileDialog_jalrotec.FileName,
                                                                  type_FILE_OpenDialogInfo.COMPO)
                Nom_Fichier_Compo = OpenFileDialog_jalrotec.FileName
                read_component_file(FILE_COMPO.fullpath)


                ' The list is refreshed only after read_component_file has returned.
                rempli_list_components()

            End If

            ' Comparing while ignoring case keeps the handler from deleting the file it is about
            ' to copy. For example, with mypath "C:\App" and a chosen file
            ' "c:\APP\COMPONENTS.DAT", the names match and nothing is deleted or copied; otherwise
            ' the delete would remove the source itself.
            If Not String.Equals(Nom_Fichier_Compo, mypath + "\components.dat", StringComparison.OrdinalIgnoreCase) Then
                If My.Computer.FileSystem.FileExists(mypath + "\components.dat") Then
                    ' FileSystem.CopyFile without an overwrite argument throws if the target
                    ' exists, so any old copy is removed first.
                    System.IO.File.Delete(mypath + "\components.dat")
                End If
                FileIO.FileSystem.CopyFile(Nom_Fichier_Compo, mypath + "\components.dat")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads a .jalrotec parameter file with read_profile and, unless it is the installed copy
    ''' itself, replaces mypath\parametres.jalrotec with it.
    ''' </summary>
    Private Sub btn_load_param_file_Click(sender As Object, e As EventArgs) Handles btn_load_param_file.Click
        OpenFileDialog_param.Filter = "JALROTEC|*.jalrotec"
        OpenFileDialog_param.Multiselect = False
        OpenFileDialog_param.Title = "Open *.jalrotec files"

        If OpenFileDialog_param.ShowDialog = DialogResult.OK Then
            If OpenFileDialog_param.FileName <> String.Empty Then
                FILE_PARAM = Extract_OpenDialogInfo_from_fullpath(OpenFileDialog_param.FileName,
                                                                  type_FILE_OpenDialogInfo.PARAM)
                Nom_Fichier_Param = OpenFileDialog_param.FileName
                read_profile(FILE_PARAM.fullpath)
            End If

            ' By this point read_profile has already run on the chosen file. This branch only
            ' skips the delete and copy, which would otherwise remove the source before copying it
            ' onto itself.
            If Nom_Fichier_Param = mypath + "\parametres.jalrotec" Then

                Dim rep As DialogResult = (New MessageBox("You are not supposed to access to this folder." + vbCrLf +
                                                            "The parameter file is already loaded.",
                                                            True, True, "echec") With {
                                                            .StartPosition = FormStartPosition.Manual,
                                                            .Location = New System.Drawing.Point(0, 0),
                                                            .AutoSize = False,
                                                            .MinimizeBox = True}).ShowDialog()
                ' Any result other than Yes or No returns at once.
                If rep <> DialogResult.Yes AndAlso rep <> DialogResult.No Then Exit Sub

            Else
                If My.Computer.FileSystem.FileExists(mypath + "\parametres.jalrotec") Then
                    System.IO.File.Delete(mypath + "\parametres.jalrotec")
                End If

                ' The old file was deleted just above because CopyFile without an overwrite
                ' argument throws when the target exists.
                FileIO.FileSystem.CopyFile(Nom_Fichier_Param, mypath + "\parametres.jalrotec")
            End If
        End If
    End Sub

    ''' <summary>
    ''' btn_redraw_EULER is enabled only after ANALYSE returns without throwing, so a redraw is only
    ''' offered once an analysis has run.
    ''' </summary>
    Private Sub btn_start_analysis_Click(sender As Object, e As EventArgs) Handles btn_start_analysis.Click
        ANALYSE()
        btn_redraw_EULER.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the current settings to a user-chosen .jalrotec file through write_profile.
    ''' </summary>
    Private Sub btn_save_profile_Click(sender As Object, e As EventArgs) Handles btn_save_profile.Click
        SaveFileDialog_param.Title = "Save Your Parameter file (*.jalrotec)"
        SaveFileDialog_param.Filter = "Parameter file (*.jalrotec)|*.jalrotec"
        Dim fname As String

        If SaveFileDialog_param.ShowDialog() = DialogResult.OK Then


            If SaveFileDialog_param.FileName <> String.Empty Then


                fname = SaveFileDialog_param.FileName

                ' Any existing file at fname is deleted first, so write_profile never starts with
                ' an existing file at that path.
                If File.Exists(fname) Then
                    Dim fileinfo1 As New FileInfo(fname)
                    fileinfo1.Delete()
                End If
                write_profile(fname)

                Dim rep As DialogResult = New MessageBox("The parameter file has been successfully saved in the install directory of TORVATRO",
                                                       False,
                                                       False,
                                                       "succes").ShowDialog()
                ' Either result ends the handler.
                If rep = DialogResult.Yes Or rep = DialogResult.No Then Exit Sub

            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the measurement xrdml set into FILE_DATA, sets the output prefix and draws the raw
    ''' view.
    ''' </summary>
    Private Sub btn_load_data_file_Click(sender As Object, e As EventArgs) Handles btn_load_data_file.Click
        OpenFileDialog_jalrotec.Filter = "XRDML|*.xrdml" 'Specifiy your file extension
        OpenFileDialog_jalrotec.Multiselect = True
        OpenFileDialog_jalrotec.Title = "Open *.xrdml files"

        If OpenFileDialog_jalrotec.ShowDialog = DialogResult.OK Then
            If OpenFileDialog_jalrotec.FileName(0) <> String.Empty Then
                ' i is the number of selected files. ReDim without Preserve drops any earlier
                ' FILE_DATA entries; for example, 3 files give slots 0 to 2.
                Dim i As Integer = OpenFileDialog_jalrotec.FileNames.Length
                Dim Ind_Fich As Integer
                ReDim FILE_DATA(i - 1)

                'But we don't know if these files are well ordered !
                For Ind_Fich = 0 To i - 1
                    FILE_DATA(Ind_Fich) = Extract_OpenDialogInfo_from_fullpath(OpenFileDialog_jalrotec.FileNames(Ind_Fich), type_FILE_OpenDialogInfo.XRDML2)

                Next

                ' Only the first file feeds the name fields. DirectoryInfo.Name is the last folder
                ' segment, so files in C:\data\sampleA set the prefix to "sampleA".
                FileSansExt = FILE_DATA(0).filename_sans_ext
                Dim unnom As New DirectoryInfo(FILE_DATA(0).folder)
                TB_output_files_prefix.Text = unnom.Name
                PREFIXE = TB_output_files_prefix.Text

                ' These are the only lines here that enable the correction and defoc loaders, so
                ' those sets can only be loaded after a data set.
                btn_load_corr_file.Enabled = True
                btn_load_defuck_file.Enabled = True
                ' panaflag is set to 1 right before the shared reader is called with FILE_DATA.
                ' The other two loaders use 2 and 3.
                panaflag = 1
                read_Panalytical_xrdml(FILE_DATA)
                lbl_PF.Text = i.ToString + " files correctly loaded: " + FILE_DATA(0).filename_avec_ext + " ..."

                ' DirName_TORVATRO follows the folder of the first data file and is replaced on
                ' every data load.
                DirName_TORVATRO = FILE_DATA(0).folder

                ' The raw "EXP" view is drawn from Lo_xipf_JALROTEC.Les_figure_pole right after
                ' reading, and only then is the Lankford button enabled.
                Trace_PF_Screen(Lo_xipf_JALROTEC.Les_figure_pole, "EXP")
                btn_lankford_run.Enabled = True



            End If

        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as the data loader, but fills FILE_CORR, uses panaflag 2 and does not
    ''' redraw.
    ''' </summary>
    Private Sub btn_load_corr_file_Click(sender As Object, e As EventArgs) Handles btn_load_corr_file.Click

        OpenFileDialog_jalrotec.Filter = "XRDML|*.xrdml" 'Specifiy your file extension
        OpenFileDialog_jalrotec.Multiselect = True
        OpenFileDialog_jalrotec.Title = "Open *.xrdml files"
        If OpenFileDialog_jalrotec.ShowDialog = DialogResult.OK Then
            If OpenFileDialog_jalrotec.FileName(0) <> String.Empty Then
                Dim i As Integer = OpenFileDialog_jalrotec.FileNames.Length
                Dim Ind_Fich As Integer
                ' ReDim without Preserve replaces any earlier correction set.
                ReDim FILE_CORR(i - 1)
                For Ind_Fich = 0 To i - 1
                    FILE_CORR(Ind_Fich) = Extract_OpenDialogInfo_from_fullpath(OpenFileDialog_jalrotec.FileNames(Ind_Fich), type_FILE_OpenDialogInfo.XRDML2)
                Next

                panaflag = 2
                read_Panalytical_xrdml(FILE_CORR)
                lbl_CR.Text = i.ToString + " files correctly loaded: " + FILE_CORR(0).filename_avec_ext + " ..."

            End If

        End If

    End Sub

    ''' <summary>
    ''' Follows the same steps as the data loader, but fills FILE_DEFOC, uses panaflag 3 and does
    ''' not redraw.
    ''' </summary>
    Private Sub btn_load_defuck_file_Click(sender As Object, e As EventArgs) Handles btn_load_defuck_file.Click
        OpenFileDialog_jalrotec.Filter = "XRDML|*.xrdml" 'Specifiy your file extension
        OpenFileDialog_jalrotec.Multiselect = True
        OpenFileDialog_jalrotec.Title = "Open *.xrdml files"
        If OpenFileDialog_jalrotec.ShowDialog = DialogResult.OK Then
            If OpenFileDialog_jalrotec.FileName(0) <> String.Empty Then
                Dim i As Integer = OpenFileDialog_jalrotec.FileNames.Length
                Dim Ind_Fich As Integer
                ReDim FILE_DEFOC(i - 1)
                For Ind_Fich = 0 To i - 1
                    FILE_DEFOC(Ind_Fich) = Extract_OpenDialogInfo_from_fullpath(OpenFileDialog_jalrotec.FileNames(Ind_Fich), type_FILE_OpenDialogInfo.XRDML2)
                Next

                panaflag = 3
                read_Panalytical_xrdml(FILE_DEFOC)
                lbl_DF.Text = i.ToString + " files correctly loaded: " + FILE_DEFOC(0).filename_avec_ext + " ..."
            End If

        End If

    End Sub

    Private Sub btn_open_param_dir_Click(sender As Object, e As EventArgs)
        ' mypath is the folder that holds parametres.jalrotec and components.dat, and
        ' Process.Start passes it on to open.
        System.Diagnostics.Process.Start(mypath)
    End Sub

    Private Sub ComboBoxType_Sections_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxType_Sections.SelectedIndexChanged

        ' Changing the section type rebuilds the section list, just as the angle-step and max-phi
        ' controls below do.
        fais_liste_sections()


    End Sub

    ''' <summary>
    ''' Lets the user pick the isoline colorbar for pole figures.
    ''' </summary>
    Private Sub btn_colorbar_PoleFig_Levels_Click(sender As Object, e As EventArgs) Handles btn_colorbar_PoleFig_Levels.Click
        ' lacolorbaractuelle must be set before the modal dialog opens, because Colorbars works
        ' from that shared field.
        lacolorbaractuelle = colorbar_PF_jalrotec_isoline
        Colorbars.ShowDialog()
        ' The result is taken from lacolorbar however the dialog was closed. The level colour
        ' panel is refreshed afterwards, which the fill variants do not do.
        colorbar_PF_jalrotec_isoline = lacolorbar
        btn_colorbar_PoleFig_Levels.BackgroundImage = colorbar_PF_jalrotec_isoline.Image_Colorbar_H
        actualise_Panel_levels_couleurs()

    End Sub

    ''' <summary>
    ''' Picks the fill colorbar for pole figures. No level panel refresh is needed because only the
    ''' button image changes.
    ''' </summary>
    Private Sub btn_colorbar_PoleFig_Click(sender As Object, e As EventArgs) Handles btn_colorbar_PoleFig.Click
        lacolorbaractuelle = colorbar_PF_jalrotec_fill
        Colorbars.ShowDialog()
        colorbar_PF_jalrotec_fill = lacolorbar
        btn_colorbar_PoleFig.BackgroundImage = colorbar_PF_jalrotec_fill.Image_Colorbar_H
    End Sub

    ''' <summary>
    ''' Does the same for the Euler-section isoline colorbar and refreshes that level panel's
    ''' colours.
    ''' </summary>
    Private Sub btn_colorbar_ODF_Levels_Click(sender As Object, e As EventArgs) Handles btn_colorbar_ODF_Levels.Click
        lacolorbaractuelle = colorbar_EUL_jalrotec_isoline

        Colorbars.ShowDialog()
        colorbar_EUL_jalrotec_isoline = lacolorbar
        btn_colorbar_ODF_Levels.BackgroundImage = colorbar_EUL_jalrotec_isoline.Image_Colorbar_H
        actualise_Panel_levels_eul_couleurs()
    End Sub

    ''' <summary>
    ''' Picks the Euler-section fill colorbar in the same way as the pole-figure fill handler.
    ''' </summary>
    Private Sub btn_colorbar_ODF_Click(sender As Object, e As EventArgs) Handles btn_colorbar_ODF.Click
        lacolorbaractuelle = colorbar_EUL_jalrotec_fill
        Colorbars.ShowDialog()
        colorbar_EUL_jalrotec_fill = lacolorbar
        btn_colorbar_ODF.BackgroundImage = colorbar_EUL_jalrotec_fill.Image_Colorbar_H
    End Sub

    ''' <summary>
    ''' Sizes the pole grid to one column per pole. Lowering ColumnCount removes columns from the
    ''' end, and raising it adds them.
    ''' </summary>
    Private Sub NUDNbPole_ValueChanged(sender As Object, e As EventArgs) Handles NUDNbPole.ValueChanged

        DataGridView_PoleFig.ColumnCount = CInt(NUDNbPole.Value)

        ' Every column is restyled on each change, not just new ones. A value of 3 gives headers
        ' "# 1", "# 2" and "# 3", each 30 pixels wide and unsortable. A value of 0 leaves no
        ' columns and skips the loop.
        For i = 0 To CInt(NUDNbPole.Value) - 1
            DataGridView_PoleFig.Columns(i).HeaderText = "# " + (i + 1).ToString
            DataGridView_PoleFig.Columns(i).Width = 30
            DataGridView_PoleFig.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub

    ''' <summary>
    ''' Applies the max and min level values, in that order, to the pole-figure level panel.
    ''' </summary>
    Private Sub Btn_ADPlevel_Click(sender As Object, e As EventArgs) Handles Btn_ADPlevel.Click

        Try
            actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))
        Catch ex As Exception
            ' Any exception from the redraw is reported as no pole figure having been plotted yet.
            MsgBox("Please plot a pole figure before adapting the levels.", MsgBoxStyle.Information, "A T E X")

        End Try


    End Sub

    Private Sub Btn_ADPlevel_EUL_Click(sender As Object, e As EventArgs) Handles Btn_ADPlevel_EUL.Click

        Try
            ' Does the same for the Euler-section levels, with max passed before min.
            actualise_Panel_levels_eul(CSng(NUD_maxlevel_EUL.Value), CSng(NUD_minlevel_EUL.Value))
        Catch ex As Exception
            MsgBox("Please plot Euler Sections before adapting the levels.", MsgBoxStyle.Information, "A T E X")

        End Try


    End Sub

    ''' <summary>
    ''' Redraws the levels, then shows the first N of the twelve level rows (text box, button,
    ''' label) and hides the rest, where N is NUD_nblevel.
    ''' </summary>
    Private Sub NUD_nblevel_ValueChanged(sender As Object, e As EventArgs) Handles NUD_nblevel.ValueChanged

        Try
            actualise_Panel_levels(CSng(NUD_maxlevel.Value), CSng(NUD_minlevel.Value))

            ' All twelve rows are made visible first, so that the Select blocks below only need to
            ' hide rows.
            TextBox1.Visible = True
            Button1.Visible = True
            lbl_1.Visible = True

            TextBox2.Visible = True
            Button2.Visible = True
            lbl_2.Visible = True

            TextBox3.Visible = True
            Button3.Visible = True
            lbl_3.Visible = True

            TextBox4.Visible = True
            Button4.Visible = True
            lbl_4.Visible = True

            TextBox5.Visible = True
            Button5.Visible = True
            lbl_5.Visible = True

            TextBox6.Visible = True
            Button6.Visible = True
            lbl_6.Visible = True

            TextBox7.Visible = True
            Button7.Visible = True
            lbl_7.Visible = True

            TextBox8.Visible = True
            Button8.Visible = True
            lbl_8.Visible = True

            TextBox9.Visible = True
            Button9.Visible = True
            lbl_9.Visible = True

            TextBox10.Visible = True
            Button10.Visible = True
            lbl_10.Visible = True

            TextBox11.Visible = True
            Button11.Visible = True
            lbl_11.Visible = True

            TextBox12.Visible = True
            Button12.Visible = True
            lbl_12.Visible = True


            ' Each block keeps row k visible when the value is one of k through 12 and hides it in
            ' Case Else. For example, a value of 5 leaves rows 1 to 5 showing and hides rows 6 to
            ' 12. A value of 0, or anything above 12, hides every row.
            Select Case NUD_nblevel.Value
                Case 1
                Case 2
                Case 3
                Case 4
                Case 5
                Case 6
                Case 7
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TextBox1.Visible = False
                    Button1.Visible = False
                    lbl_1.Visible = False
            End Select

            Select Case NUD_nblevel.Value
                Case 2
                Case 3
                Case 4
                Case 5
                Case 6
                Case 7
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TextBox2.Visible = False
                    Button2.Visible = False
                    lbl_2.Visible = False
            End Select

            Select Case NUD_nblevel.Value
                Case 3
                Case 4
                Case 5
                Case 6
                Case 7
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TextBox3.Visible = False
                    Button3.Visible = False
                    lbl_3.Visible = False
            End Select

            Select Case NUD_nblevel.Value
                Case 4
                Case 5
                Case 6
                Case 7
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TextBox4.Visible = False
                    Button4.Visible = False
                    lbl_4.Visible = False
            End Select

            Select Case NUD_nblevel.Value
                Case 5
                Case 6
                Case 7
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TextBox5.Visible = False
                    Button5.Visible = False
                    lbl_5.Visible = False
            End Select

            Select Case NUD_nblevel.Value
                Case 6
                Case 7
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TextBox6.Visible = False
                    Button6.Visible = False
                    lbl_6.Visible = False
            End Select

            Select Case NUD_nblevel.Value
                Case 7
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TextBox7.Visible = False
                    Button7.Visible = False
                    lbl_7.Visible = False
            End Select

            Select Case NUD_nblevel.Value
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TextBox8.Visible = False
                    Button8.Visible = False
                    lbl_8.Visible = False
            End Select

            Select Case NUD_nblevel.Value
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TextBox9.Visible = False
                    Button9.Visible = False
                    lbl_9.Visible = False
            End Select

            Select Case NUD_nblevel.Value
                Case 10
                Case 11
                Case 12
                Case Else
                    TextBox10.Visible = False
                    Button10.Visible = False
                    lbl_10.Visible = False
            End Select

            Select Case NUD_nblevel.Value
                Case 11
                Case 12
                Case Else
                    TextBox11.Visible = False
                    Button11.Visible = False
                    lbl_11.Visible = False
            End Select

            Select Case NUD_nblevel.Value
                Case 12
                Case Else
                    TextBox12.Visible = False
                    Button12.Visible = False
                    lbl_12.Visible = False
            End Select

            ' Colours are refreshed only after visibility is settled.
            actualise_Panel_levels_couleurs()
        Catch ex As Exception
            ' Any failure while setting levels shows a message and then ends the form.
            MsgBox("Error during level setting.")
            Me.Dispose()
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Does the same for the Euler-section level rows (TB_, btn_, lbl_eul_), driven by
    ''' NUD_nblevel_EUL.
    ''' </summary>
    Private Sub NUD_nblevel_EUL_ValueChanged(sender As Object, e As EventArgs) Handles NUD_nblevel_EUL.ValueChanged

        Try
            actualise_Panel_levels_eul(CSng(NUD_maxlevel_EUL.Value), CSng(NUD_minlevel_EUL.Value))

            ' All twelve rows are shown first, and the blocks below hide those whose number is
            ' above the chosen count.
            TB_1.Visible = True
            btn_1.Visible = True
            lbl_eul_1.Visible = True

            TB_2.Visible = True
            btn_2.Visible = True
            lbl_eul_2.Visible = True

            TB_3.Visible = True
            btn_3.Visible = True
            lbl_eul_3.Visible = True

            TB_4.Visible = True
            btn_4.Visible = True
            lbl_eul_4.Visible = True

            TB_5.Visible = True
            btn_5.Visible = True
            lbl_eul_5.Visible = True

            TB_6.Visible = True
            btn_6.Visible = True
            lbl_eul_6.Visible = True

            TB_7.Visible = True
            btn_7.Visible = True
            lbl_eul_7.Visible = True

            TB_8.Visible = True
            btn_8.Visible = True
            lbl_eul_8.Visible = True

            TB_9.Visible = True
            btn_9.Visible = True
            lbl_eul_9.Visible = True

            TB_10.Visible = True
            btn_10.Visible = True
            lbl_eul_10.Visible = True

            TB_11.Visible = True
            btn_11.Visible = True
            lbl_eul_11.Visible = True

            TB_12.Visible = True
            btn_12.Visible = True
            lbl_eul_12.Visible = True


            ' Works like the pole-figure version: row k survives only for values k through 12. For
            ' example, a value of 3 keeps rows 1 to 3, and values outside 1 to 12 hide all rows.
            Select Case NUD_nblevel_EUL.Value
                Case 1
                Case 2
                Case 3
                Case 4
                Case 5
                Case 6
                Case 7
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TB_1.Visible = False
                    btn_1.Visible = False
                    lbl_eul_1.Visible = False
            End Select

            Select Case NUD_nblevel_EUL.Value
                Case 2
                Case 3
                Case 4
                Case 5
                Case 6
                Case 7
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TB_2.Visible = False
                    btn_2.Visible = False
                    lbl_eul_2.Visible = False
            End Select

            Select Case NUD_nblevel_EUL.Value
                Case 3
                Case 4
                Case 5
                Case 6
                Case 7
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TB_3.Visible = False
                    btn_3.Visible = False
                    lbl_eul_3.Visible = False
            End Select

            Select Case NUD_nblevel_EUL.Value
                Case 4
                Case 5
                Case 6
                Case 7
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TB_4.Visible = False
                    btn_4.Visible = False
                    lbl_eul_4.Visible = False
            End Select

            Select Case NUD_nblevel_EUL.Value
                Case 5
                Case 6
                Case 7
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TB_5.Visible = False
                    btn_5.Visible = False
                    lbl_eul_5.Visible = False
            End Select

            Select Case NUD_nblevel_EUL.Value
                Case 6
                Case 7
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TB_6.Visible = False
                    btn_6.Visible = False
                    lbl_eul_6.Visible = False
            End Select

            Select Case NUD_nblevel_EUL.Value
                Case 7
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TB_7.Visible = False
                    btn_7.Visible = False
                    lbl_eul_7.Visible = False
            End Select

            Select Case NUD_nblevel_EUL.Value
                Case 8
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TB_8.Visible = False
                    btn_8.Visible = False
                    lbl_eul_8.Visible = False
            End Select

            Select Case NUD_nblevel_EUL.Value
                Case 9
                Case 10
                Case 11
                Case 12
                Case Else
                    TB_9.Visible = False
                    btn_9.Visible = False
                    lbl_eul_9.Visible = False
            End Select

            Select Case NUD_nblevel_EUL.Value
                Case 10
                Case 11
                Case 12
                Case Else
                    TB_10.Visible = False
                    btn_10.Visible = False
                    lbl_eul_10.Visible = False
            End Select

            Select Case NUD_nblevel_EUL.Value
                Case 11
                Case 12
                Case Else
                    TB_11.Visible = False
                    btn_11.Visible = False
                    lbl_eul_11.Visible = False
            End Select

            Select Case NUD_nblevel_EUL.Value
                Case 12
                Case Else
                    TB_12.Visible = False
                    btn_12.Visible = False
                    lbl_eul_12.Visible = False
            End Select

            ' Colours are refreshed after the visible row set is final.
            actualise_Panel_levels_eul_couleurs()
        Catch ex As Exception
            MsgBox("Error during level setting.")
            Me.Dispose()
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The section list depends on the angle step and the maximum of each Euler angle, so any
    ''' change to one of them rebuilds it.
    ''' </summary>
    Private Sub NUD_ODFangstep_ValueChanged(sender As Object, e As EventArgs) Handles NUD_ODFangstep.ValueChanged
        fais_liste_sections()
    End Sub

    Private Sub NUD_odfmaxphi0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_odfmaxphi0.ValueChanged
        fais_liste_sections()

    End Sub

    Private Sub NUD_odfmaxphi1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_odfmaxphi1.ValueChanged
        fais_liste_sections()

    End Sub

    Private Sub NUD_odfmaxphi2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_odfmaxphi2.ValueChanged
        fais_liste_sections()
    End Sub

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        'lors du deplacement. 
        leX = MousePosition.X - Location.X
        ' MousePosition and a top-level form's Location are both in screen coordinates, so leX and
        ' leY are the cursor's offset inside the form. With the form at (100,50) and a click at
        ' (130,60), the offset is (30,10).
        leY = MousePosition.Y - Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        ' deplacement 
        If e.Button = MouseButtons.Left Then
            ' The form is moved so the grab offset stays the same. With an offset of (30,10), a
            ' cursor at (200,90) puts the form at (170,80).
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        ' Closes and releases the form.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        ' Minimizes rather than closes, so all loaded state is kept.
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Btn_phase_adv_Click(sender As Object, e As EventArgs) Handles Btn_phase_adv.Click


        ' The phase dialog works on the shared la_phase_courante, so it is seeded from the sample
        ' before the dialog opens.
        la_phase_courante = Lo_xipf_JALROTEC.Lo_Sample.la_Phase
        'Quelle phase etudie-t-on ?'

        phases_test.ShowDialog()
        ' Once the dialog returns, the phase structure is filled from its space group, and the
        ' phase is assigned to both the pole-figure sample and the ODF-section sample so that both
        ' see it.
        la_phase_courante.rempli_structure_phase_from_space_groupe(la_phase_courante.Spatial_Grp)

        Lo_xipf_JALROTEC.Lo_Sample.la_Phase = la_phase_courante
        lo_ODF_Sections_JALROTEC.Lo_Sample.la_Phase = la_phase_courante

        ' Rempli_Phase runs last, after both samples have been updated.
        Rempli_Phase()

    End Sub

    Private Sub btn_detect_rotZ_Click(sender As Object, e As EventArgs) Handles btn_detect_rotZ.Click
        ' Starts Trouve_Z_rot.
        Trouve_Z_rot()
    End Sub

    Private Sub btn_show_PF_COR_Click(sender As Object, e As EventArgs) Handles btn_show_PF_COR.Click
        ' The corrected view is recomputed by Corrige_PF each time before it is drawn, while the
        ' raw view is drawn as stored.
        Corrige_PF()
        Trace_PF_Screen(Lo_xipf_JALROTEC.Les_figure_pole, "COR")
    End Sub

    Private Sub btn_show_PF_RAW_Click(sender As Object, e As EventArgs) Handles btn_show_PF_RAW.Click
        Trace_PF_Screen(Lo_xipf_JALROTEC.Les_figure_pole, "EXP")
    End Sub

    Private Sub btn_show_PF_REC_Click(sender As Object, e As EventArgs) Handles btn_show_PF_REC.Click
        ' The reconstructed view comes from Lo_xipf_trace_PF_JALROTEC and is skipped while its
        ' Les_figure_pole is Nothing.
        If Lo_xipf_trace_PF_JALROTEC.Les_figure_pole IsNot Nothing Then
            Trace_PF_Screen(Lo_xipf_trace_PF_JALROTEC.Les_figure_pole, "REC")

        End If
    End Sub

    Private Sub RBtn_show_PF_RAW_CheckedChanged(sender As Object, e As EventArgs) Handles RBtn_show_PF_RAW.CheckedChanged
        ' CheckedChanged fires both on the button being selected and on the other button being
        ' cleared. The Checked test makes each selection draw only once.
        If RBtn_show_PF_RAW.Checked = True Then
            Trace_PF_Screen(Lo_xipf_JALROTEC.Les_figure_pole, "EXP")

        End If
    End Sub

    Private Sub RBtn_show_PF_COR_CheckedChanged(sender As Object, e As EventArgs) Handles RBtn_show_PF_COR.CheckedChanged

        ' Selecting the corrected view reruns Corrige_PF before drawing, just as the button does.
        If RBtn_show_PF_COR.Checked = True Then
            Corrige_PF()
            Trace_PF_Screen(Lo_xipf_JALROTEC.Les_figure_pole, "COR")

        End If
    End Sub

    Private Sub RBtn_show_PF_REC_CheckedChanged(sender As Object, e As EventArgs) Handles RBtn_show_PF_REC.CheckedChanged
        If RBtn_show_PF_REC.Checked = True Then
            ' Drawing is skipped while the reconstructed array is still Nothing.
            If Lo_xipf_trace_PF_JALROTEC.Les_figure_pole IsNot Nothing Then
                Trace_PF_Screen(Lo_xipf_trace_PF_JALROTEC.Les_figure_pole, "REC")

            End If
        End If
    End Sub

    ''' <summary>
    ''' Circle display excludes isolines and filled display, and at least one of the three boxes
    ''' must stay checked.
    ''' </summary>
    Private Sub CB_circle_CheckedChanged(sender As Object, e As EventArgs) Handles CB_circle.CheckedChanged


        If CB_circle.Checked = True Then

            ' Setting Checked from code raises the other boxes' handlers. For example, clearing
            ' CB_Isolines here runs its handler, which shrinks the options panel to 233 and
            ' disables the levels. Circle is already checked at that point, so no box is forced
            ' back on.
            CB_Isolines.Checked = False
            CB_Filled.Checked = False
        End If

        ' If the box was just cleared and no box is left checked, it is re-checked. The circle
        ' option therefore cannot be turned off by clicking it alone.
        If CB_Isolines.Checked = False And CB_Filled.Checked = False And CB_circle.Checked = False Then
            CB_circle.Checked = True
        End If


    End Sub

    ''' <summary>
    ''' Applies the same rules to the Euler-section display boxes.
    ''' </summary>
    Private Sub CB_circle_EUL_CheckedChanged(sender As Object, e As EventArgs) Handles CB_circle_EUL.CheckedChanged


        If CB_circle_EUL.Checked = True Then

            CB_Isolines_EUL.Checked = False
            CB_Filled_EUL.Checked = False
        End If

        If CB_Isolines_EUL.Checked = False And CB_Filled_EUL.Checked = False And CB_circle_EUL.Checked = False Then
            CB_circle_EUL.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Isolines exclude the circle option and control the level panel: it is enabled with the
    ''' options panel at height 415 when isolines are checked, and disabled at height 233 otherwise.
    ''' </summary>
    Private Sub CB_Isolines_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Isolines.CheckedChanged
        If CB_Isolines.Checked = True Then
            CB_circle.Checked = False

        End If

        If CB_Isolines.Checked = False Then
            Panel_levels.Enabled = False
            Panel_PlotOptions_ODF.Height = 233

        Else

            Panel_PlotOptions_ODF.Height = 415
            Panel_levels.Enabled = True
        End If

        ' Clearing the last checked box re-checks it. That re-check runs this handler again with
        ' Checked True, which restores the enabled level panel. The height is then set to 415 once
        ' more.
        If CB_Isolines.Checked = False And CB_Filled.Checked = False And CB_circle.Checked = False Then
            CB_Isolines.Checked = True
            Panel_PlotOptions_ODF.Height = 415
        End If

    End Sub

    ''' <summary>
    ''' Works the same way for the Euler-section boxes, with Panel12 as the level panel and Panel9
    ''' switching between 243 and 433.
    ''' </summary>
    Private Sub CB_Isolines_EUL_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Isolines_EUL.CheckedChanged
        If CB_Isolines_EUL.Checked = True Then
            CB_circle_EUL.Checked = False
        End If

        If CB_Isolines_EUL.Checked = False Then
            Panel12.Enabled = False
            Panel9.Height = 243

        Else
            Panel9.Height = 433
            Panel12.Enabled = True
        End If

        If CB_Isolines_EUL.Checked = False And CB_Filled_EUL.Checked = False And CB_circle_EUL.Checked = False Then
            CB_Isolines_EUL.Checked = True
            Panel9.Height = 433
        End If

    End Sub

    Private Sub btn_selectall_Click(sender As Object, e As EventArgs) Handles btn_selectall.Click
        ' The button text doubles as the state. Only the exact strings "Select all" and "Unselect
        ' all" act, each checking or clearing every section and then switching the text. With an
        ' empty list only the text changes.
        If btn_selectall.Text = "Select all" Then
            If ListView_ODF_Sections.Items.Count > 0 Then
                For i = 0 To ListView_ODF_Sections.Items.Count - 1
                    ListView_ODF_Sections.Items(i).Checked = True
                Next

            End If

            btn_selectall.Text = "Unselect all"
        ElseIf btn_selectall.Text = "Unselect all" Then
            If ListView_ODF_Sections.Items.Count > 0 Then
                For i = 0 To ListView_ODF_Sections.Items.Count - 1
                    ListView_ODF_Sections.Items(i).Checked = False
                Next

            End If

            btn_selectall.Text = "Select all"
        End If
    End Sub

    ''' <summary>
    ''' Filled display excludes the circle option. If the last checked box is cleared, Filled is
    ''' re-checked.
    ''' </summary>
    Private Sub CB_Filled_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Filled.CheckedChanged
        If CB_Filled.Checked = True Then
            CB_circle.Checked = False
        End If


        If CB_Isolines.Checked = False And CB_Filled.Checked = False And CB_circle.Checked = False Then
            CB_Filled.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rules to the Euler-section filled box.
    ''' </summary>
    Private Sub CB_Filled_EUL_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Filled_EUL.CheckedChanged
        If CB_Filled_EUL.Checked = True Then
            CB_circle_EUL.Checked = False
        End If

        If CB_Isolines_EUL.Checked = False And CB_Filled_EUL.Checked = False And CB_circle_EUL.Checked = False Then
            CB_Filled_EUL.Checked = True
        End If


    End Sub

    Private Sub Jalrotec_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Sends "EXIT" to MyProcess, flushes it and releases the Process object; Close does
            ' not terminate the process. Any exception is swallowed so that closing the form is
            ' never blocked, for example when MyProcess was never started.
            MyProcess.StandardInput.WriteLine("EXIT")
            MyProcess.StandardInput.Flush()
            MyProcess.Close()
        Catch ex As Exception
        End Try
    End Sub


End Class
