' Click handlers of the main window that open the program's import, tool, simulation and help
' windows; most first close every other open form so that only MAIN remains. The EBSD button reads
' the chosen file's header through EBSD_Imports according to a lowercase extension held in shared
' fields, or converts some formats straight into an HDF5 dataset and saves it. The C(l,m,n) button
' does the same for coefficient files. Several features depend on the shared FULLVERSION or
' Module_XRAY_ADVANCED flags and show a message box instead of their window when these are False.
' Panel buttons resize the collapsible side panels and their flow layout.
Imports System.IO
Imports System.Management
Imports System.Windows
Imports Accord.Video
Imports Accord.Video.DirectShow
Imports lumenera
Imports Microsoft.Win32
Imports PureHDF.Filters
Imports System.Windows.Forms

Partial Public Class MAIN
    Inherits System.Windows.Forms.Form

    Private Sub Btn_Open_EBSD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Open_EBSD.Click 'LOAD CPR , CRC, CTF , ANG, HR-EBSD
        ' ToList takes a snapshot of the other open forms before any is closed. Closing a form
        ' removes it from OpenForms, so closing inside a live enumeration of that collection would
        ' change it under the loop.
        Dim formsToClose = My.Application.OpenForms.Cast(Of Form).Except({Me}).ToList()
        formsToClose.ForEach(Sub(frm) frm.Close())
        ' One filter entry covers every supported format. The text before the bar is the label and
        ' the part after it is the semicolon-separated pattern list.
        EBSD_Imports.OpenFileDialog1.Filter = "*.ang (EDAX), *.ctf (OXFORD, BRUKER), *.cpr (OXFORD), *.txt(CUSTOM Or NORDIF), *.csv(CUSTOM), *.h5oina (OXFORD), *.mes (SELBEVEL),*.bcf (BRUKER),*.hdf5 (BRUKER)|*.ang;*.ctf;*.cpr;*.txt;*.csv;*.h5oina;*.mes;*.bcf;*.hdf5"

        If EBSD_Imports.OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK = True Then
            If EBSD_Imports.OpenFileDialog1.FileName <> String.Empty Then
                ' The Select reads the extension and paths from shared fields, not from the
                ' dialog's FileName. They must already describe the chosen file when this runs.
                ' The case labels are three characters long, so the .h5oina and .hdf5 entries of
                ' the filter arrive as "ina" and "df5".
                FileExtension_TORVATRO = StrConv(FileExtension_TORVATRO, VbStrConv.Lowercase)
                Select Case FileExtension_TORVATRO
                    Case "ctf"
                        EBSD_Imports.read_CTF_header(datafilefull_TORVATRO, DirName_TORVATRO, FileSansExt)
                    Case "ang"
                        EBSD_Imports.read_ANG_header(datafilefull_TORVATRO, DirName_TORVATRO, FileSansExt)

                    Case "txt", "csv"
                        EBSD_Imports.read_TXT_header(datafilefull_TORVATRO, DirName_TORVATRO, FileSansExt)

                    Case "bcf"
                        ' bcf, ina and df5 are converted straight to an TORVATRO HDF5 dataset and
                        ' saved. Exit Sub skips the import window for them.
                        Dim h5_data As EBSD
                        ' The bcf reader returns an EBSD object that is passed to the saver as is.
                        ' Unlike the ina and df5 cases, Entete_vers_RS is not called before
                        ' saving.
                        h5_data = EBSD_Imports.readbcf_to_EBSD(datafilefull_TORVATRO)
                        TORVATRO_HDF5.Save_un_dataset_h5(h5_data, True)
                        Exit Sub

                    Case "crc", "cpr"
                        If FileExtension_TORVATRO = "crc" Then
                            ' Only the path is rewritten, by dropping its last three characters
                            ' and appending "cpr". For example, "D:\scan.crc" becomes "D:\scan."
                            ' plus "cpr", which is "D:\scan.cpr". The header is then read from the
                            ' companion cpr file.
                            datafilefull_TORVATRO = datafilefull_TORVATRO.Substring(0, datafilefull_TORVATRO.Length - 3) + "cpr"
                        End If
                        EBSD_Imports.read_CPR_header(datafilefull_TORVATRO, DirName_TORVATRO, FileSansExt)

                    Case "osc"
                        EBSD_Imports.read_OSC_header(datafilefull_TORVATRO, DirName_TORVATRO, FileSansExt)

                    Case "ina"
                        Dim h5_data As EBSD
                        h5_data = EBSD_Imports.Read_H5oina_to_EBSD(datafilefull_TORVATRO, DirName_TORVATRO, FileSansExt)
                        ' The ?. operator skips the header conversion when the reader returns
                        ' Nothing. The save call still receives that Nothing.
                        h5_data?.Entete_vers_RS()
                        Save_un_dataset_h5(h5_data, True)
                        Exit Sub

                    Case "df5"
                        Dim h5_data As EBSD
                        h5_data = EBSD_Imports.Read_HDF5_to_EBSD(datafilefull_TORVATRO, DirName_TORVATRO, FileSansExt)
                        h5_data?.Entete_vers_RS()
                        TORVATRO_HDF5.Save_un_dataset_h5(h5_data, True)
                        Exit Sub

                    Case "mes"
                        EBSD_Imports.read_MES_header(datafilefull_TORVATRO, DirName_TORVATRO, FileSansExt)

                End Select
                ' This only lowercases again; the extension already holds the value the Select
                ' matched on.
                FileExtension_TORVATRO = StrConv(FileExtension_TORVATRO, VbStrConv.Lowercase)
                ' A crc file keeps "crc" in FileExtension_TORVATRO, because only the path was
                ' switched. It therefore takes the Else branch and is always shown; only a real
                ' cpr is filtered by version and field count.
                If FileExtension_TORVATRO = "cpr" Then
                    ' For a cpr, the import window opens only for version 5 with 9 or 21 fields.
                    ' Any other version or field count leaves the header read but shows no window.
                    If EBSD_Imports.CPR_version = 5 Then
                        If EBSD_Imports.CPR_NB_fields = 9 Then
                            EBSD_Imports.Show()
                        End If
                        If EBSD_Imports.CPR_NB_fields = 21 Then
                            EBSD_Imports.Show()
                            Exit Sub
                        End If
                    End If
                Else
                    EBSD_Imports.Show()
                End If

            End If 'LOADING DATA FILE

        End If

    End Sub

    ''' <summary>
    ''' This handler has no Handles clause. It sets the shared flag before Show, so the flag already
    ''' holds "XRAY" when XRAY_Imports appears.
    ''' </summary>
    Private Sub Btn_Open_XRDPF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        flagXRAYimport = "XRAY"
        XRAY_Imports.Show()
    End Sub

    ''' <summary>
    ''' Also has no Handles clause. It sets "PROF" but opens XRAY_Imports, whereas
    ''' Btn_Open_PROF_Click opens PROF_Imports.
    ''' </summary>
    Private Sub Btn_Open_XRDPROF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        flagXRAYimport = "PROF"
        XRAY_Imports.Show()
    End Sub

    Private Sub Btn_Open_X2D__Click(sender As Object, e As EventArgs) Handles Btn_Open_X2D_.Click
        ' Other forms are closed before the module check, so they close even when the 2D X-ray
        ' module is not available.
        Dim formsToClose = My.Application.OpenForms.Cast(Of Form).Except({Me}).ToList()
        formsToClose.ForEach(Sub(frm) frm.Close())

        If Module_XRAY_ADVANCED = True Then
            flagXRAYimport = "XR2D"
            X2_D_Imports.Show()
        Else

            Dim resultMSGF As DialogResult
            Dim Messagetoshow2 As String = "This Module Is only available With an TORVATRO dongle" + vbCrLf + "contact us: contact@texlab.example"
            ' This MessageBox is created with New and shown with ShowDialog, so it is a form type
            ' of the program rather than the static Windows Forms message box. ShowDialog blocks
            ' until it is dismissed.
            Dim MSGF5 As New MessageBox(Messagetoshow2, False, False, "info")
            resultMSGF = MSGF5.ShowDialog()
            If resultMSGF = DialogResult.Yes Then
            ElseIf resultMSGF = DialogResult.No Then
            Else
            End If
        End If

    End Sub

    Private Sub Btn_Open_EB3D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Open_EB3D.Click
        Dim formsToClose = My.Application.OpenForms.Cast(Of Form).Except({Me}).ToList()
        formsToClose.ForEach(Sub(frm) frm.Close())

        Dim resultMSGF As DialogResult
        Dim Messagetoshow2 As String = "Note that this function is being implemented"
        Dim MSGF5 As New MessageBox(Messagetoshow2, False, False, "info")
        ' The notice is modal, so import_EB3D opens only after the user dismisses it.
        resultMSGF = MSGF5.ShowDialog()
        If resultMSGF = DialogResult.Yes Then
        ElseIf resultMSGF = DialogResult.No Then
        Else
        End If
        import_EB3D.Show()
    End Sub

    ''' <summary>
    ''' Only shows a notice. Unlike the other import buttons, it leaves the open forms alone.
    ''' </summary>
    Private Sub Btn_Open_GRLI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Open_GRLI.Click
        Dim resultMSGF As DialogResult
        Dim Messagetoshow2 As String = "This function is not yet ready, sorry"
        Dim MSGF5 As New MessageBox(Messagetoshow2, False, False, "info")
        resultMSGF = MSGF5.ShowDialog()
        If resultMSGF = DialogResult.Yes Then
        ElseIf resultMSGF = DialogResult.No Then
        Else
        End If
    End Sub

    Private Sub Btn_Open_CLMN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Open_CLMN.Click
        Dim formsToClose = My.Application.OpenForms.Cast(Of Form).Except({Me}).ToList()
        formsToClose.ForEach(Sub(frm) frm.Close())

        OpenFileDialog_CLMN.Title = "Open C(l,m,n) File"

        ' The dialog opens in the directory last used for the main data file.
        OpenFileDialog_CLMN.InitialDirectory = DirName_TORVATRO

        OpenFileDialog_CLMN.Filter = "*.asc,*.pvh, .clm, .txt,*.grd|*.asc;*.pvh;*.clm;*.txt;*.grd|All files|*.*"

        If OpenFileDialog_CLMN.ShowDialog() = System.Windows.Forms.DialogResult.OK = True Then

            DirName_CLMN = Path.GetDirectoryName(OpenFileDialog_CLMN.FileName)
            DataFileFull_CLMN = Path.GetFullPath(OpenFileDialog_CLMN.FileName)
            ' Mid is 1-based and takes the last three characters of the full path. For
            ' "D:\t\odf.clm" (length 12), Mid(s, 10, 3) gives "clm". Because the filter also
            ' offers "All files", an extension matching no case falls through the Select, and
            ' nothing is imported and no message is shown.
            FileExtension_CLMN = Mid(DataFileFull_CLMN, Len(DataFileFull_CLMN) - 2, 3)
            FileSansExt_CLMN = Path.GetFileNameWithoutExtension(OpenFileDialog_CLMN.FileName)
            Try
                FileExtension_CLMN = StrConv(FileExtension_CLMN, VbStrConv.Lowercase)

                Select Case FileExtension_CLMN
                    Case "txt"
                        Dim CLMN As New KU_Velvitec_File
                        ' The txt, clm and pvh/asc branches follow one pattern. A format-specific
                        ' reader fills a KU_Velvitec_File, a converter produces a CLMN, and the
                        ' result is saved as an HDF5 dataset. The CLMN created with New is
                        ' replaced by the converter's result.
                        CLMN.read_Jiin_txt(DataFileFull_CLMN)
                        Dim TORVATRO_file_clmn As New CLMN
                        TORVATRO_file_clmn = CLMN.Convert_to_CLMN_Jiin()
                        Save_un_dataset_h5(TORVATRO_file_clmn, True)


                    Case "clm"
                        Dim CLMN As New KU_Velvitec_File
                        CLMN.read_FW(DataFileFull_CLMN)
                        Dim TORVATRO_file_clmn As New CLMN
                        TORVATRO_file_clmn = CLMN.Convert_to_CLMN()
                        Save_un_dataset_h5(TORVATRO_file_clmn, True)


                    Case "pvh", "asc"
                        Dim CLMN As New KU_Velvitec_File
                        CLMN.Read_pvh(DataFileFull_CLMN)
                        Dim TORVATRO_file_clmn As New CLMN
                        TORVATRO_file_clmn = CLMN.Convert_to_CLMN()
                        Save_un_dataset_h5(TORVATRO_file_clmn, True)

                    Case "grd"
                        Dim CLMN As New CLMN
                        ' A grd file is read straight into a CLMN. The fields below are then set
                        ' by hand before saving.
                        CLMN.Read_CLMN_GRD(DataFileFull_CLMN)
                        CLMN.lmaxpp = 10
                        ' With lmaxpp = 10, both spectrum arrays get upper bound 8, which is 9
                        ' elements, indices 0 to 8.
                        ReDim CLMN.Spectre_Reel(CLMN.lmaxpp - 2)
                        ReDim CLMN.Spectre_Imag(CLMN.lmaxpp - 2)

                        CLMN.Isotropic_Part = 0
                        CLMN.Nb_Iteration = 1
                        ' Nb_Iteration = 1 sizes Sum_Neg_Values to one element, index 0.
                        ReDim CLMN.Sum_Neg_Values(CLMN.Nb_Iteration - 1)
                        Save_un_dataset_h5(CLMN, True)

                End Select


            Catch ex As Exception
                ' Any exception from reading, converting or saving lands here. The user gets a
                ' failure message and nothing further is done for this file.
                Dim resultMSGF As DialogResult
                Dim Messagetoshow2 As String = "I can not read your C(l,m,n) data file, please contat us"
                Dim MSGF5 As New MessageBox(Messagetoshow2, False, False, "echec")
                resultMSGF = MSGF5.ShowDialog()
                If resultMSGF = DialogResult.Yes Then
                ElseIf resultMSGF = DialogResult.No Then
                Else
                End If
                Exit Sub
            End Try


        End If
    End Sub

    Private Sub Btn_Open_RAMA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Open_RAMA.Click
        Dim formsToClose = My.Application.OpenForms.Cast(Of Form).Except({Me}).ToList()
        formsToClose.ForEach(Sub(frm) frm.Close())
        Raman_Imports.Show()

    End Sub

    Private Sub Btn_Open_ORLI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Open_ORLI.Click
        Dim formsToClose = My.Application.OpenForms.Cast(Of Form).Except({Me}).ToList()
        formsToClose.ForEach(Sub(frm) frm.Close())

        ' The dialog belongs to import_ORLI, so that form can read the chosen FileName once shown.
        ' It is shown only after the user confirms a non-empty name.
        import_ORLI.OpenFileDialog_orli.Filter = "*.txt, *.csv, *.smt, *.tex, *.geom|*.txt;*.csv;*.smt;*.tex;*.geom|All files|*.*"
        If import_ORLI.OpenFileDialog_orli.ShowDialog() = System.Windows.Forms.DialogResult.OK = True Then
            If import_ORLI.OpenFileDialog_orli.FileName <> String.Empty Then
                import_ORLI.Show()
            End If
        End If
    End Sub

    Private Sub Btn_Open_XIPF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Open_XIPF.Click
        Dim formsToClose = My.Application.OpenForms.Cast(Of Form).Except({Me}).ToList()
        formsToClose.ForEach(Sub(frm) frm.Close())
        ' Same as Btn_Open_XRDPF_Click, but wired to its button and preceded by closing the other
        ' forms.
        flagXRAYimport = "XRAY"
        XRAY_Imports.Show()
    End Sub

    Private Sub Btn_Open_PROF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Open_PROF.Click
        Dim formsToClose = My.Application.OpenForms.Cast(Of Form).Except({Me}).ToList()
        formsToClose.ForEach(Sub(frm) frm.Close())
        ' The flag is set before PROF_Imports is shown, so the form sees "PROF" from the start.
        flagXRAYimport = "PROF"
        PROF_Imports.Show()
    End Sub

    Private Sub btn_flowlines_Click(sender As Object, e As EventArgs) Handles btn_flowlines.Click
        Flowlines.Show()
    End Sub

    Private Sub btn_prop_Click(sender As Object, e As EventArgs) Handles btn_prop.Click
        ' Opens the properties window only when FULLVERSION is True; otherwise a registration
        ' notice is shown instead.
        If FULLVERSION = True Then
            Properties_textures.Show()
        Else
            Dim resultMSGF As DialogResult
            Dim Messagetoshow2 As String = "You need to register to get your properties !"
            Dim MSGF5 As New MessageBox(Messagetoshow2, False, False, "info")
            resultMSGF = MSGF5.ShowDialog()
            If resultMSGF = DialogResult.Yes Then
            ElseIf resultMSGF = DialogResult.No Then
            Else
            End If
        End If
    End Sub

    Private Sub Btn_Save_Param_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Save_Param.Click
        ' Works as an accordion. The collapsed height is 50, so anything above 51 counts as
        ' expanded and is collapsed; otherwise the panel opens to 173. All other panels are
        ' collapsed to 50, so at most this one stays open.
        If Panel_save_param.Height > 51 Then
            Panel_save_param.Height = 50
        Else
            Panel_save_param.Height = 173
        End If
        Panel_Nospatial.Height = 50
        Panel_tools.Height = 50
        Panel_Sim.Height = 50
        Panel_control.Height = 50
        Panel_help.Height = 50
        StrConv(NomUTILISATEUR + NomUTILISATEUR2, VbStrConv.Lowercase)


        ' The flow layout height is the sum of the two buttons, the six panel heights and 6 pixels
        ' per main button. With the save panel open, the panels add 173 + 5 × 50 = 423, before the
        ' buttons and spacing are added.
        FlowLayoutPanel1.Height = Btn_Open_TORVATRO2.Height + Panel_Nospatial.Height + Panel_Sim.Height + Panel_tools.Height + Panel_help.Height + Panel_save_param.Height + Panel_control.Height + btn_Custom_USER.Height + nb_boutons_main * 6

    End Sub

#Region "TOOLS"

    Private Sub btn_tools_compare_Click(sender As Object, e As EventArgs) Handles btn_tools_compare.Click
        COMPARE.Show()
    End Sub

    Private Sub btn_tools_merge_Click(sender As Object, e As EventArgs) Handles btn_tools_merge.Click
        MERGE.Show()
    End Sub

    Private Sub btn_tools_discretize_Click(sender As Object, e As EventArgs) Handles btn_tools_discretize.Click
        If FULLVERSION = True Then
            Discretization.Show()
        Else
            Dim resultMSGF As DialogResult
            Dim Messagetoshow2 As String = "You need to register to discretize !"
            Dim MSGF5 As New MessageBox(Messagetoshow2, False, False, "info")
            resultMSGF = MSGF5.ShowDialog()
            If resultMSGF = DialogResult.Yes Then
            ElseIf resultMSGF = DialogResult.No Then
            Else
            End If
        End If
    End Sub

    Private Sub btn_tools_calculator_Click(sender As Object, e As EventArgs) Handles btn_tools_calculator.Click
        ' Opens the same PROF_Fit_Param window as Btn_Small_calculator_Click.
        PROF_Fit_Param.Show()

    End Sub

    Private Sub Btn_DIC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_DIC.Click
        DIC.Show()

    End Sub

    Private Sub Btn_Open_PATX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Open_PATX.Click
        ' The shared flag is cleared before ShowDialog, so the modal dialog sees False from the
        ' moment it opens. Control returns here only after the dialog closes.
        import_patterns_from_ebsd = False
        import_patterns.ShowDialog()
    End Sub
#End Region

#Region "SIMULATIONS"

    Private Sub btn_simu_Click(sender As Object, e As EventArgs) Handles btn_simu.Click
        If FULLVERSION = True Then
            ' During a batch report (flag_report_batch True), the open forms are kept. Otherwise
            ' they are closed before the simulation interface opens.
            If flag_report_batch = False Then
                Dim formsToClose = My.Application.OpenForms.Cast(Of Form).Except({Me}).ToList()
                formsToClose.ForEach(Sub(frm) frm.Close())
            End If
            VPSC_Interface.Show()

        Else
            Dim resultMSGF As DialogResult
            Dim Messagetoshow2 As String = "You need to register to simulate your deformation textures !"
            Dim MSGF5 As New MessageBox(Messagetoshow2, False, False, "info")
            resultMSGF = MSGF5.ShowDialog()
            If resultMSGF = DialogResult.Yes Then
            ElseIf resultMSGF = DialogResult.No Then
            Else
            End If
        End If

    End Sub

    Private Sub btn_Generate_Click(sender As Object, e As EventArgs) Handles btn_Generate.Click
        If FULLVERSION = True Then
            ' Gated on FULLVERSION like the simulation button, and shows the same registration
            ' message when it is False.
            Creator.Show()
        Else
            Dim resultMSGF As DialogResult
            Dim Messagetoshow2 As String = "You need to register to simulate your deformation textures !"
            Dim MSGF5 As New MessageBox(Messagetoshow2, False, False, "info")
            resultMSGF = MSGF5.ShowDialog()
            If resultMSGF = DialogResult.Yes Then
            ElseIf resultMSGF = DialogResult.No Then
            Else
            End If
        End If

    End Sub

#End Region
#Region "HELP"
    Private Sub btn_apt_get_Click(sender As Object, e As EventArgs) Handles btn_apt_get.Click
        ' Both update buttons call the same callupdate routine.
        callupdate()
    End Sub
    Private Sub Btn_Small_update_Click(sender As Object, e As EventArgs) Handles Btn_Small_update.Click

        callupdate()
    End Sub

    Private Sub Btn_Small_calculator_Click(sender As Object, e As EventArgs) Handles Btn_Small_calculator.Click
        PROF_Fit_Param.Show()
    End Sub
    ''' <summary>
    ''' Has no Handles clause. It only hides the panel and does not recompute the flow layout
    ''' height.
    ''' </summary>
    Private Sub Btn_Close_Click(sender As Object, e As EventArgs)
        Panel_Nospatial.Visible = False
    End Sub
    Private Sub Btn_Small_map_Click(sender As Object, e As EventArgs) Handles Btn_Small_map.Click
        ' Process.Start with an address opens it through the shell's default handler, normally the
        ' web browser.
        Process.Start("https://www.google.com/maps/d/embed?mid=YOUR_MAP_ID&ehbc=2E312F")


    End Sub
    Private Sub Btn_Small_about_Click(sender As Object, e As EventArgs) Handles Btn_Small_about.Click
        SplashScreen2.Show()

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' timeme counts ticks. At exactly 60, the splash screen is closed and the timer stopped,
        ' so the close happens once. The elapsed time is 60 times the timer's Interval.
        timeme += 1
        If timeme = 60 Then
            SplashScreen3.Close()
            Timer1.Stop()

        End If
    End Sub

    Private Sub Btn_Small_ref_Click(sender As Object, e As EventArgs) Handles Btn_Small_ref.Click
        References.Show()
    End Sub

    Private Sub Btn_Small_help_Click(sender As Object, e As EventArgs) Handles Btn_Small_help.Click
        Process.Start("http://www.texlab.example/help.html")
    End Sub

    Private Sub Btn_Small_licence_Click(sender As Object, e As EventArgs) Handles Btn_Small_licence.Click
        ' Any label text other than the welcome text is taken as a licence already detected, and
        ' no check is run.
        If lbl_TORVATRO.Text <> "Welcome in TORVATRO" Then
            Dim resultMSGF As DialogResult
            Dim Messagetoshow2 As String = "Your licence is already detected"
            Dim MSGF5 As New MessageBox(Messagetoshow2, False, False, "succes")
            resultMSGF = MSGF5.ShowDialog()
            If resultMSGF = DialogResult.Yes Then
            ElseIf resultMSGF = DialogResult.No Then
            Else
            End If
        Else
            ' REGISTRATION_CHECK has to run first, because FULLVERSION is read right after it to
            ' decide whether to report failure.
            REGISTRATION_CHECK()
            If FULLVERSION = False Then
                Dim resultMSGF As DialogResult
                Dim Messagetoshow2 As String = "Your licence has not been detected, try again, our server is may be not available or your antivirus, firewall block the connexion to the server, please let us 24 hours to activate your licence"
                Dim MSGF5 As New MessageBox(Messagetoshow2, False, False, "echec")
                resultMSGF = MSGF5.ShowDialog()
                If resultMSGF = DialogResult.Yes Then
                ElseIf resultMSGF = DialogResult.No Then
                Else
                End If

            End If

        End If
    End Sub

    Private Sub btn_ref_bf12_Click(sender As Object, e As EventArgs)
        ' Has no Handles clause. It opens the document address through the shell, like the other
        ' link buttons.
        Process.Start("http://www.texlab.example/papers/BF13.pdf")
    End Sub

#End Region




    Private Sub btn_Importdata_MouseHover(sender As Object, e As EventArgs) Handles btn_Importdata.MouseHover
        ' All the hover handlers share one flaghover. It is set True on MouseHover and False on
        ' MouseLeave, so it follows the last of these events on any of the buttons.
        flaghover = True
    End Sub

    Private Sub btn_Importdata_MouseLeave(sender As Object, e As EventArgs) Handles btn_Importdata.MouseLeave
        flaghover = False
    End Sub

    ''' <summary>
    ''' Same flag as the import button. Moving straight between buttons sets it again without a
    ''' reset in between.
    ''' </summary>
    Private Sub btn_tools_MouseHover(sender As Object, e As EventArgs) Handles btn_tools.MouseHover
        flaghover = True
    End Sub

    Private Sub btn_tools_MouseLeave(sender As Object, e As EventArgs) Handles btn_tools.MouseLeave
        flaghover = False
    End Sub

    Private Sub btn_simulations_MouseHover(sender As Object, e As EventArgs) Handles btn_simulations.MouseHover
        flaghover = True
    End Sub

    Private Sub btn_simulations_MouseLeave(sender As Object, e As EventArgs) Handles btn_simulations.MouseLeave
        flaghover = False
    End Sub

    Private Sub btn_help_support_MouseHover(sender As Object, e As EventArgs) Handles btn_help_support.MouseHover
        ' Only the hover event is handled for this button, so leaving it does not reset the shared
        ' flag.
        flaghover = True
    End Sub


End Class
