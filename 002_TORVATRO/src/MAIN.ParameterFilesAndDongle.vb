Imports System.IO
Imports System.Management
Imports System.Runtime.InteropServices
Partial Public Class MAIN
    Inherits System.Windows.Forms.Form

    Private Sub btn_education_Click(sender As Object, e As EventArgs) Handles btn_education.Click

        Dim resultat As New DialogResult
        If Module___EDUCATIONAL And FULLVERSION Then
            Module_Education.Show()
        Else
            Dim mytext As String = "This module is not yet available"
            Dim ShowYes As Boolean = False, ShowNo As Boolean = False
            ' Here MessageBox is a form class that takes the text, two button flags and a style
            ' string, not the static framework MessageBox.
            Dim myMessageBox As New MessageBox(mytext, ShowYes, ShowNo, "info") ' The Class contains also other option ShowYes and ShowNo that can be used also
            ' to verify which button is pressed by the user
            resultat = myMessageBox.ShowDialog()
            'MyMessageBox.showdialog() returns the dialogresult of the user. Dialog result means the button used to close the form
            'MyMessageBox.showdialog()--> resultat is used to verify which button is used, if Show Yes or No are used. Otherwise = Dialogresult.Ok
            If resultat = Windows.Forms.DialogResult.Yes Then
            End If
            If resultat = Windows.Forms.DialogResult.No Then
            End If
        End If
    End Sub

    Private Sub btn_Learning_Click(sender As Object, e As EventArgs) Handles btn_Learning.Click
        ' The +1 allows a one-pixel difference, so a panel already at the collapsed height counts
        ' as collapsed and the next click expands it to 110.
        If Panel_Learning.Height > Panel_main_size.Height + 1 Then
            ' La taille de panel_learning depend de deux variables
            'panel_main_size quand il y a lautre panel
            ' Sinon panel_main_pos
            Panel_Learning.Height = Panel_main_size.Height
        Else
            Panel_Learning.Height = 110
        End If
        Panel_Nospatial.Height = Panel_main_size.Height
        Panel_Sim.Height = Panel_main_size.Height
        ' The save-parameters panel is fully closed, not set to the collapsed height, and adds 0
        ' to the sum below.
        Panel_save_param.Height = 0
        Panel_control.Height = Panel_main_size.Height
        Panel_help.Height = Panel_main_size.Height
        Panel_tools.Height = Panel_main_size.Height
        Dim userXXX As String = StrConv(NomUTILISATEUR & NomUTILISATEUR2, VbStrConv.Lowercase)
        ' The list height is the sum of every button and panel height plus nb_boutons_main * 6.
        ' With Panel_main_size at 30, Learning expanded to 110, both buttons at 30 and
        ' nb_boutons_main = 10, the result is 30 + 110 + 5*30 + 0 + 30 + 60 = 380. A panel added
        ' to the menu must also be added here.
        FlowLayoutPanel1.Height = Btn_Open_TORVATRO2.Height + Panel_Learning.Height + Panel_Nospatial.Height + Panel_Sim.Height + Panel_tools.Height + Panel_help.Height + Panel_save_param.Height + Panel_control.Height + btn_Custom_USER.Height + nb_boutons_main * 6
    End Sub

    Private Sub btn_Education_Miller_Click(sender As Object, e As EventArgs) Handles btn_Education_Miller.Click

        Dim resultat As New DialogResult
        If Module___EDUCATIONAL And FULLVERSION Then
            EDUCATION_Miller_indices.Show()
        Else
            Dim mytext As String = "This module is not yet available"
            Dim ShowYes As Boolean = False, ShowNo As Boolean = False
            Dim myMessageBox As New MessageBox(mytext, ShowYes, ShowNo, "info") ' The Class contains also other option ShowYes and ShowNo that can be used also
            ' to verify which button is pressed by the user
            resultat = myMessageBox.ShowDialog()
            'MyMessageBox.showdialog() returns the dialogresult of the user. Dialog result means the button used to close the form
            'MyMessageBox.showdialog()--> resultat is used to verify which button is used, if Show Yes or No are used. Otherwise = Dialogresult.Ok
            If resultat = Windows.Forms.DialogResult.Yes Then
            End If
            If resultat = Windows.Forms.DialogResult.No Then
            End If
        End If

    End Sub

    Private Sub Label42_Click(sender As Object, e As EventArgs) Handles Label42.Click
        ' Clipboard.SetText throws on an empty string, so LBL_reference must hold text when this
        ' label is clicked.
        System.Windows.Forms.Clipboard.SetText(LBL_reference.Text)
    End Sub

    Private Sub btn_diffraction_Click(sender As Object, e As EventArgs) Handles btn_diffraction.Click
        Phase_Plan_Param.Show()
    End Sub

    Private Sub btn_phases_Click(sender As Object, e As EventArgs) Handles btn_phases.Click
        phases_test.Show()
    End Sub

    Private Sub lbl_version_licence_Click(sender As Object, e As EventArgs) Handles lbl_version_licence.Click
        Dico_Indexation.Show()
    End Sub

    Private Sub btn_Movie_Click(sender As Object, e As EventArgs) Handles btn_Movie.Click

        Video_Maker.Show()
    End Sub

    Private Sub btn_unfold_h5_Click(sender As Object, e As EventArgs) Handles btn_unfold_h5.Click
        ' ShowDialog is modal and blocks this window until the HDF5 chooser closes, unlike the
        ' modules opened with Show.
        Choix_Data_H5.ShowDialog()

    End Sub

    Private Sub TreeView_H5_main_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs)

    End Sub
    Private Sub btn_tensile_test_Click(sender As Object, e As EventArgs) Handles btn_tensile_test.Click

        Dim resultat As DialogResult
        ' Both Module_TENSILE_TESTS and FULLVERSION must be True. And evaluates both operands.
        If Module_TENSILE_TESTS And FULLVERSION Then

            ' ToList takes a snapshot first, because closing a form removes it from OpenForms and
            ' would break enumeration of the live collection. Me is excluded so the main window
            ' stays open.
            Dim openFormList As List(Of Form) = My.Application.OpenForms.Cast(Of Form).Except({Me}).ToList
            openFormList.ForEach(Sub(form) form.Close())

            ' Créer une instance du module principal
            Dim mainModule As New TensileTest.TensileTestModule(Nothing)
            mainModule.Show()

        Else
            Dim mytext As String = "This module is only available with an TORVATRO dongle" & vbNewLine & "contact us: contact@support.example"
            Dim ShowYes As Boolean = False, ShowNo As Boolean = False
            Dim myMessageBox As New MessageBox(mytext, ShowYes, ShowNo, "info") ' The Class contains also other option ShowYes and ShowNo that can be used also
            ' to verify which button is pressed by the user
            resultat = myMessageBox.ShowDialog()
            'MyMessageBox.showdialog() returns the dialogresult of the user. Dialog result means the button used to close the form
            'MyMessageBox.showdialog()--> resultat is used to verify which button is used, if Show Yes or No are used. Otherwise = Dialogresult.Ok
            If resultat = Windows.Forms.DialogResult.Yes Then
            End If
            If resultat = Windows.Forms.DialogResult.No Then
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only "general" and "project" are accepted. Any other value leaves Filepath as Nothing, and
    ''' the StreamWriter constructor then throws.
    ''' </summary>
    Private Sub save_general_Clmn(ByVal general_or_project As String)
        Dim Filepath As String
        Select Case general_or_project
            Case "general"
                Filepath = mypath & "\init_general_CLMN"
            Case "project"
                ' This path must match the one shown to the user in btn_save_project_Click.
                Filepath = DirName_TORVATRO & "\" & FileSansExt & ".proj.torvatro"
        End Select
        'Filepath peut etre c:\mes doc\init_general or mydata\nbgrain.init

        iniwriter = New StreamWriter(Filepath)
        ' The section name must match the one reset by fichier_ini_Clmn_default in
        ' btn_default_param_Click.
        fichier_ini_write_CLMN(iniwriter, "CLMN_Plots")
        If iniwriter IsNot Nothing Then iniwriter.Close()
    End Sub


    Private Sub btn_save_all_param_Click(sender As Object, e As EventArgs) Handles btn_save_all_param.Click
        Dim resultat As DialogResult
        ' An TORVATRO_TYPE outside these three saves nothing, but the confirmation below is still
        ' shown.
        Select Case TORVATRO_TYPE
            Case "EBSD"
                save_general_EBSD("general")
            Case "XIPF"
                save_general_Xray("general")
            Case "CLMN"
                save_general_Clmn("general")
        End Select
        Dim mytext As String = "The current parameters are saved."
        Dim ShowYes As Boolean = False, ShowNo As Boolean = False
        Dim myMessageBox As New MessageBox(mytext, ShowYes, ShowNo, "info") ' The Class contains also other option ShowYes and ShowNo that can be used also
        ' to verify which button is pressed by the user
        resultat = myMessageBox.ShowDialog()
        'MyMessageBox.showdialog() returns the dialogresult of the user. Dialog result means the button used to close the form
        'MyMessageBox.showdialog()--> resultat is used to verify which button is used, if Show Yes or No are used. Otherwise = Dialogresult.Ok
        If resultat = Windows.Forms.DialogResult.Yes Then
        End If
        If resultat = Windows.Forms.DialogResult.No Then
        End If

    End Sub

    Private Sub btn_default_param_Click(sender As Object, e As EventArgs) Handles btn_default_param.Click

        Dim resultat As DialogResult
        ' As in the save handler, an unknown TORVATRO_TYPE resets nothing but still reports that the
        ' parameters are reset.
        Select Case TORVATRO_TYPE
            Case "EBSD"
                fichier_ini_ebsd_default("EBSD_Corrections")
                fichier_ini_ebsd_default("EBSD_Orientations")
                fichier_ini_ebsd_default("EBSD_Boundaries")
                fichier_ini_ebsd_default("EBSD_BoundAdv")
                fichier_ini_ebsd_default("EBSD_Grains")
                fichier_ini_ebsd_default("EBSD_GrainsInt")
                fichier_ini_ebsd_default("EBSD_GND")
                fichier_ini_ebsd_default("EBSD_Miscellaneous")
                fichier_ini_ebsd_default("EBSD_Statistics")
                fichier_ini_ebsd_default("EBSD_Textures")
                fichier_ini_ebsd_default("EBSD_Partitioning")
                fichier_ini_ebsd_default("EBSD_Tools")
                ' The save comes after all twelve sections are reset, so the general file holds
                ' the defaults.
                save_general_EBSD("general")

                ' Pas besoin de recharger puisque type_ini et type_usage pointent sur l objet type
            Case "XIPF"
                fichier_ini_XRay_default_2("XRAY_CorrectionsPF")
                fichier_ini_XRay_default_2("XRAY_Adv_Corr")
                fichier_ini_XRay_default_2("XRAY_Texture_Anal")
                fichier_ini_XRay_default_2("XRAY_PlottingOptions")
                fichier_ini_XRay_default_2("XRAY_Results")
                save_general_Xray("general")
            Case "CLMN"
                fichier_ini_Clmn_default("CLMN_Plots")
                save_general_Clmn("general")

        End Select
        Dim mytext As String = "The parameters are reset."
        Dim ShowYes As Boolean = False, ShowNo As Boolean = False
        Dim myMessageBox As New MessageBox(mytext, ShowYes, ShowNo, "info") ' The Class contains also other option ShowYes and ShowNo that can be used also
        ' to verify which button is pressed by the user
        resultat = myMessageBox.ShowDialog()
        'MyMessageBox.showdialog() returns the dialogresult of the user. Dialog result means the button used to close the form
        'MyMessageBox.showdialog()--> resultat is used to verify which button is used, if Show Yes or No are used. Otherwise = Dialogresult.Ok
        If resultat = Windows.Forms.DialogResult.Yes Then
        End If
        If resultat = Windows.Forms.DialogResult.No Then
        End If

    End Sub

    Private Sub btn_save_project_Click(sender As Object, e As EventArgs) Handles btn_save_project.Click

        Dim resultat As DialogResult
        Select Case TORVATRO_TYPE
            Case "EBSD"
                save_general_EBSD("project")
            Case "XIPF"
                save_general_Xray("project")
            Case "CLMN"
                save_general_Clmn("project")
        End Select
        Dim mytext As String = "The project file " & DirName_TORVATRO & "\" & FileSansExt & ".proj.torvatro" & vbCrLf & " has been created in the data directory." & vbCrLf & _
            "it will be automatically read if you let it in the same directory than your data"
        Dim ShowYes As Boolean = False, ShowNo As Boolean = False
        Dim myMessageBox As New MessageBox(mytext, ShowYes, ShowNo, "info") ' The Class contains also other option ShowYes and ShowNo that can be used also
        ' to verify which button is pressed by the user
        resultat = myMessageBox.ShowDialog()
        'MyMessageBox.showdialog() returns the dialogresult of the user. Dialog result means the button used to close the form
        'MyMessageBox.showdialog()--> resultat is used to verify which button is used, if Show Yes or No are used. Otherwise = Dialogresult.Ok
        If resultat = Windows.Forms.DialogResult.Yes Then
        End If
        If resultat = Windows.Forms.DialogResult.No Then
        End If

    End Sub

    ''' <summary>
    ''' Writes three code templates under mypath\init for one settings section: fich_ini holds the
    ''' current values, fich_read holds Case lines that parse them back, and fich_write holds
    ''' ini.WriteLine calls that save them. Each call overwrites all three files.
    ''' </summary>
    Private Sub fait_les_fichier_ini(ByVal fich As String, ByVal les_controles As Control.ControlCollection)

        Dim fichier_ini_ini As String = fich & "_ini"
        ' The directory must exist before the StreamWriters below are created, because
        ' StreamWriter does not create missing directories.
        If Not Directory.Exists(mypath & "\init") Then Directory.CreateDirectory(mypath & "\init")
        Dim fichier_ini As New StreamWriter(mypath & "\init\" & fichier_ini_ini)

        Dim fichier_read_ini As String = fich & "_read"
        Dim fichier_read As New StreamWriter(mypath & "\init\" & fichier_read_ini)

        Dim fichier_write_ini As String = fich & "_write"
        Dim fichier_write As New StreamWriter(mypath & "\init\" & fichier_write_ini)

        ' Each template opens with a Case line for fich, so it fits into a Select Case on the
        ' section name.
        fichier_ini.WriteLine("Case " & """" & fich & """")
        fichier_read.WriteLine("Case " & """" & fich & """")
        fichier_read.WriteLine("Do While Not ini.EndOfStream")
        ' The generated reader splits each line on single spaces and uses words(1), so a ComboBox
        ' item that contains a space would come back as its first word only.
        fichier_read.WriteLine(" sline = ini.ReadLine() : words = sline.Split(New Char() {" & """ ""c" & "}) ")
        fichier_read.WriteLine("Select Case words(0)")
        fichier_write.WriteLine("Case " & """" & fich & """")
        Try
            For Each p As Windows.Forms.Control In les_controles
                Dim monid As Integer, monid_search As Integer
                ' This compares the exact type name, so controls derived from Panel are not
                ' treated as panels and are skipped.
                If p.GetType.ToString = "System.Windows.Forms.Panel" Then
                    fichier_ini.WriteLine("'" & p.Name)
                    fichier_read.WriteLine("'" & p.Name)
                    fichier_write.WriteLine("'" & p.Name)
                    For Each ctrls As Control In p.Controls
                        Try
                            Select Case ctrls.GetType.ToString
                                Case "System.Windows.Forms.NumericUpDown" : Dim num As New NumericUpDown : num = ctrls
                                    fichier_ini.WriteLine(ctrls.Name & ".value = " & num.Value.ToString)
                                    ' For a NumericUpDown named NumA with value 2.5, this writes
                                    ' "NumA.value = 2.5", then case "NumA" :NumA.value =
                                    ' csng(words(1)), then ini.WriteLine("NumA " &
                                    ' NumA.value.ToString).
                                    fichier_read.WriteLine("case " & """" & ctrls.Name & """" & " :" & ctrls.Name & ".value = csng" & "(words(1))")
                                    fichier_write.WriteLine("ini.WriteLine(" & """" & ctrls.Name & " " & """" & " & " & ctrls.Name & ".value.ToString)")
                                Case "System.Windows.Forms.CheckBox" : Dim chk As New CheckBox : chk = ctrls
                                    fichier_ini.WriteLine(ctrls.Name & ".checked = " & chk.Checked.ToString)
                                    fichier_read.WriteLine("case " & """" & ctrls.Name & """" & " :" & ctrls.Name & ".checked = cbool" & "(words(1))")
                                    fichier_write.WriteLine("ini.WriteLine(" & """" & ctrls.Name & " " & """" & " & " & ctrls.Name & ".checked.ToString)")
                                Case "System.Windows.Forms.ComboBox" : Dim cmb As New ComboBox : cmb = ctrls
                                    ' SelectedItem is Nothing when no item is chosen, so ToString
                                    ' throws. The Catch below shows a message and nothing is
                                    ' written for this control.
                                    fichier_ini.WriteLine(ctrls.Name + ".selecteditem = " & """" & cmb.SelectedItem.ToString & """")
                                    fichier_read.WriteLine("case " & """" & ctrls.Name & """" & " :" & ctrls.Name & ".selecteditem = words(1)")
                                    fichier_write.WriteLine("ini.WriteLine(" & """" & ctrls.Name & " " & """" & " & " & ctrls.Name & ".selecteditem.ToString)")
                                Case "System.Windows.Forms.RadioButton" : Dim rd As New RadioButton : rd = ctrls
                                    fichier_ini.WriteLine(ctrls.Name & ".checked = " & rd.Checked.ToString)
                                    fichier_read.WriteLine("case " & """" & ctrls.Name & """" & " :" & ctrls.Name & ".checked = cbool" & "(words(1))")
                                    fichier_write.WriteLine("ini.WriteLine(" & """" & ctrls.Name & " " & """" & " & " & ctrls.Name & ".checked.ToString)")
                                ' Only one level of nested Panel is walked. Controls inside a
                                ' deeper panel are not written.
                                Case "System.Windows.Forms.Panel"
                                    Dim mypanel As New Panel
                                    mypanel = ctrls
                                    For Each ctrls2 As Control In mypanel.Controls
                                        Select Case ctrls2.GetType.ToString
                                            Case "System.Windows.Forms.NumericUpDown" : Dim num As New NumericUpDown : num = ctrls2
                                                fichier_ini.WriteLine(ctrls2.Name & ".value = " & num.Value.ToString)
                                                fichier_read.WriteLine("case " & """" & ctrls2.Name & """" & " :" & ctrls2.Name & ".value = csng" & "(words(1))")
                                                fichier_write.WriteLine("ini.WriteLine(" & """" & ctrls2.Name & " " & """" & " & " & ctrls2.Name & ".value.ToString)")
                                            Case "System.Windows.Forms.CheckBox" : Dim chk As New CheckBox : chk = ctrls2
                                                fichier_ini.WriteLine(ctrls2.Name & ".checked = " & chk.Checked.ToString)
                                                fichier_read.WriteLine("case " & """" & ctrls2.Name & """" & " :" & ctrls2.Name & ".checked = cbool" & "(words(1))")
                                                fichier_write.WriteLine("ini.WriteLine(" & """" & ctrls2.Name & " " & """" & " & " & ctrls2.Name & ".checked.ToString)")
                                            Case "System.Windows.Forms.ComboBox" : Dim cmb As New ComboBox : cmb = ctrls2
                                                fichier_ini.WriteLine(ctrls2.Name + ".selecteditem = " & """" & cmb.SelectedItem.ToString & """")
                                                fichier_read.WriteLine("case " & """" & ctrls2.Name & """" & " :" & ctrls2.Name & ".selecteditem = words(1)")
                                                fichier_write.WriteLine("ini.WriteLine(" & """" & ctrls2.Name & " " & """" & " & " & ctrls2.Name & ".selecteditem.ToString)")
                                            Case "System.Windows.Forms.RadioButton" : Dim rd As New RadioButton : rd = ctrls2
                                                fichier_ini.WriteLine(ctrls2.Name & ".checked = " & rd.Checked.ToString)
                                                fichier_read.WriteLine("case " & """" & ctrls2.Name & """" & " :" & ctrls2.Name & ".checked = cbool" & "(words(1))")
                                                fichier_write.WriteLine("ini.WriteLine(" & """" & ctrls2.Name & " " & """" & " & " & ctrls2.Name & ".checked.ToString)")
                                        End Select
                                    Next

                            End Select
                        Catch ex As Exception
                            ' A failure inside a nested panel stops the rest of that nested panel
                            ' but not the remaining controls of p.
                            MsgBox("erreur dans panel")
                        End Try

                    Next

                End If

            Next
        Catch ex As Exception
            MsgBox("not a panel")

        End Try

        Try

            ' Each item of les_controles is cast to FlowLayoutPanel. The first item of another
            ' type throws, and the Catch ends this whole pass with a message, so only
            ' FlowLayoutPanels ahead of any other control are written.
            For Each flow As FlowLayoutPanel In les_controles
                For Each p As Windows.Forms.Panel In flow.Controls
                    fichier_ini.WriteLine("'" & p.Name)
                    fichier_read.WriteLine("'" & p.Name)
                    fichier_write.WriteLine("'" & p.Name)

                    For Each ctrls As Control In p.Controls
                        Select Case ctrls.GetType.ToString
                            Case "System.Windows.Forms.NumericUpDown" : Dim num As New NumericUpDown : num = ctrls
                                fichier_ini.WriteLine(ctrls.Name & ".value = " & num.Value.ToString)
                                fichier_read.WriteLine("case " & """" & ctrls.Name & """" & " :" & ctrls.Name & ".value = csng" & "(words(1))")
                                fichier_write.WriteLine("ini.WriteLine(" & """" & ctrls.Name & " " & """" & " & " & ctrls.Name & ".value.ToString)")
                            Case "System.Windows.Forms.CheckBox" : Dim chk As New CheckBox : chk = ctrls
                                fichier_ini.WriteLine(ctrls.Name & ".checked = " & chk.Checked.ToString)
                                fichier_read.WriteLine("case " & """" & ctrls.Name & """" & " :" & ctrls.Name & ".checked = cbool" & "(words(1))")
                                fichier_write.WriteLine("ini.WriteLine(" & """" & ctrls.Name & " " & """" & " & " & ctrls.Name & ".checked.ToString)")
                            Case "System.Windows.Forms.ComboBox" : Dim cmb As New ComboBox : cmb = ctrls
                                ' There is no per-control Try in this pass. A ComboBox with no
                                ' selected item throws here and ends the rest of the pass, with a
                                ' message.
                                fichier_ini.WriteLine(ctrls.Name + ".selecteditem = " & """" & cmb.SelectedItem.ToString & """")
                                fichier_read.WriteLine("case " & """" & ctrls.Name & """" & " :" & ctrls.Name & ".selecteditem = words(1)")
                                fichier_write.WriteLine("ini.WriteLine(" & """" & ctrls.Name & " " & """" & " & " & ctrls.Name & ".selecteditem.ToString)")
                            Case "System.Windows.Forms.RadioButton" : Dim rd As New RadioButton : rd = ctrls
                                fichier_ini.WriteLine(ctrls.Name & ".checked = " & rd.Checked.ToString)
                                fichier_read.WriteLine("case " & """" & ctrls.Name & """" & " :" & ctrls.Name & ".checked = cbool" & "(words(1))")
                                fichier_write.WriteLine("ini.WriteLine(" & """" & ctrls.Name & " " & """" & " & " & ctrls.Name & ".checked.ToString)")
                            Case "System.Windows.Forms.Panel"
                                Dim mypanel As New Panel
                                mypanel = ctrls
                                For Each ctrls2 As Control In mypanel.Controls
                                    Select Case ctrls2.GetType.ToString
                                        Case "System.Windows.Forms.NumericUpDown" : Dim num As New NumericUpDown : num = ctrls2
                                            fichier_ini.WriteLine(ctrls2.Name & ".value = " & num.Value.ToString)
                                            fichier_read.WriteLine("case " & """" & ctrls2.Name & """" & " :" & ctrls2.Name & ".value = csng" & "(words(1))")
                                            fichier_write.WriteLine("ini.WriteLine(" & """" & ctrls2.Name & " " & """" & " & " & ctrls2.Name & ".value.ToString)")
                                        Case "System.Windows.Forms.CheckBox" : Dim chk As New CheckBox : chk = ctrls2
                                            fichier_ini.WriteLine(ctrls2.Name & ".checked = " & chk.Checked.ToString)
                                            fichier_read.WriteLine("case " & """" & ctrls2.Name & """" & " :" & ctrls2.Name & ".checked = cbool" & "(words(1))")
                                            fichier_write.WriteLine("ini.WriteLine(" & """" & ctrls2.Name & " " & """" & " & " & ctrls2.Name & ".checked.ToString)")
                                        Case "System.Windows.Forms.ComboBox" : Dim cmb As New ComboBox : cmb = ctrls2
                                            fichier_ini.WriteLine(ctrls2.Name + ".selecteditem = " & """" & cmb.SelectedItem.ToString & """")
                                            fichier_read.WriteLine("case " & """" & ctrls2.Name & """" & " :" & ctrls2.Name & ".selecteditem = words(1)")
                                            fichier_write.WriteLine("ini.WriteLine(" & """" & ctrls2.Name & " " & """" & " & " & ctrls2.Name & ".selecteditem.ToString)")
                                        Case "System.Windows.Forms.RadioButton" : Dim rd As New RadioButton : rd = ctrls2
                                            fichier_ini.WriteLine(ctrls2.Name & ".checked = " & rd.Checked.ToString)
                                            fichier_read.WriteLine("case " & """" & ctrls2.Name & """" & " :" & ctrls2.Name & ".checked = cbool" & "(words(1))")
                                            fichier_write.WriteLine("ini.WriteLine(" & """" & ctrls2.Name & " " & """" & " & " & ctrls2.Name & ".checked.ToString)")
                                    End Select
                                Next
                        End Select
                    Next

                Next
            Next
        Catch ex As Exception
            MsgBox("erreur dans flow panel : " & ex.Message)
        End Try

        ' The closing Case Else, End Select and Loop are written after both passes even when a
        ' pass failed, so the _read file is always a complete Do While / Select Case block.
        fichier_read.WriteLine(" Case Else : MsgBox(" & """" & "code non reconnu : " & """" & " & words(0)) ")
        fichier_read.WriteLine("End Select")
        fichier_read.WriteLine(" Loop")
        fichier_ini.Close()
        fichier_read.Close()
        fichier_write.Close()
    End Sub

    Private Sub fichier_ini_XRay_default(ByVal fichier As String)

    End Sub

    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
    End Sub

    ' ==========================================================
    '   Vérifie la présence du dongle USB par PID/VID (API CM)
    ' ==========================================================

    ' Cherche le PID / VID dans "USB\VID_XXXX&PID_YYYY\..."
    Private Function IsDonglePresent() As Boolean
        ' DIGCF_PRESENT Or DIGCF_ALLCLASSES
        Dim devInfoSet As IntPtr = SetupDiGetClassDevs(GUID_DEVINTERFACE_USB_DEVICE, Nothing, IntPtr.Zero, &H6UI)
        If devInfoSet = IntPtr.Zero Then
            Return False
        Else
            Try
                Dim index As UInteger = 0
                ' SetupAPI requires cbSize to be set to the structure size before the enumeration
                ' call, otherwise the call fails.
                Dim devInfo As New SP_DEVINFO_DATA() With {.cbSize = CUInt(Marshal.SizeOf(GetType(SP_DEVINFO_DATA)))}
                ' The loop ends when SetupDiEnumDeviceInfo returns False after the last device.
                ' The index is incremented before the id lookup so a failed lookup still moves on.
                Do While SetupDiEnumDeviceInfo(devInfoSet, index, devInfo)
                    index += 1
                    ' An instance id longer than the 260-character buffer makes the call return
                    ' False, and that device is skipped.
                    Dim sb As New System.Text.StringBuilder(260)
                    Dim reqSize As Integer = 0
                    If SetupDiGetDeviceInstanceId(devInfoSet, devInfo, sb, sb.Capacity, reqSize) Then
                        Dim devId As String = sb.ToString().ToUpperInvariant()
                        ' Both sides are upper-cased, so the match ignores case. Contains matches
                        ' a prefix too, so MyVendorId and MyProductId must hold their full
                        ' hexadecimal digits to avoid matching a longer id.
                        If devId.Contains("VID_" & MyVendorId.ToUpperInvariant()) AndAlso
                       devId.Contains("PID_" & MyProductId.ToUpperInvariant()) Then

                            Return True
                        End If
                    End If
                Loop
            Finally
                ' The Finally block frees the device list on every exit, including the early
                ' Return True.
                SetupDiDestroyDeviceInfoList(devInfoSet)
            End Try
        End If
        Return False
    End Function

    ' Intercepte WM_DEVICECHANGE pour détecter l'insertion / retrait
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Only device arrival and removal-complete notifications are looked at. All other WParam
        ' values fall through.
        If m.Msg = WM_DEVICECHANGE Then
            Select Case m.WParam.ToInt32()
                Case &H8000 ' DBT_DEVICEARRIVAL
                    If IsDonglePresent() Then

                    End If
                Case &H8004 ' DBT_DEVICEREMOVECOMPLETE
                    IsDonglePresent()
            End Select
        End If
        ' The base handler runs for every message, device changes included, so default window
        ' processing is kept.
        MyBase.WndProc(m)
    End Sub

End Class
