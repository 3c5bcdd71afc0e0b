' Fills the form's elasticity inputs from a user-chosen .esx file, switches the main tab control
' from a row of menu buttons, and forwards the selected ideal item to add_SS. The loader reads the
' file line by line in a fixed order: a symmetry flag, six rows of six stiffness values, one
' ignored line, then Young's modulus and Poisson's ratio. It then calls apply_material. One shared
' click handler restyles every button in FlowLayoutPanel10, highlights the clicked one and selects
' the tab that matches its name. The form's SizeChanged event re-runs resize_bouton_menu on the
' same panel.
Imports System.IO

Partial Public Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form


    Private Sub btn_load_elasticity_Click(sender As Object, e As EventArgs) Handles btn_load_elasticity.Click

        Me.OpenFileDialogElasticity.Multiselect = False
        Me.OpenFileDialogElasticity.Filter = "ESX file format|*.esx;"
        ' The dialog opens in the Elasticity folder under mypath, and only one .esx file can be
        ' picked; cancelling leaves every field unchanged.
        Me.OpenFileDialogElasticity.InitialDirectory = mypath & "\FDDM_EVPFFT\Elasticity\"

        OpenFileDialogElasticity.DereferenceLinks = False
        OpenFileDialogElasticity.AutoUpgradeEnabled = False


        If (Me.OpenFileDialogElasticity.ShowDialog() = DialogResult.OK) Then


            Dim filestream As String = Path.GetFullPath(Me.OpenFileDialogElasticity.FileNames(0))
            Using MyStreamReaderStiffness As New StreamReader(filestream)
            Dim Records() As String

            ' Each line is split on semicolon, tab, space, colon, slash and comma, with empty
            ' tokens dropped, so "1,5" becomes two tokens rather than one decimal value.
            Records = MyStreamReaderStiffness.ReadLine.Split(New Char() {";"c, ControlChars.Tab, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

            ' Any nonzero integer in the first token selects anisotropic; a non-numeric token
            ' makes CInt throw, and nothing here catches it.
            If CInt(Records(0)) = 0 Then
                RB_mat_el_isotrope.Checked = True
            Else

                RB_mat_el_anisotrope.Checked = True
            End If

            Records = MyStreamReaderStiffness.ReadLine.Split(New Char() {";"c, ControlChars.Tab, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            ' Each stored stiffness is divided by 1000 before display, so a file value of 168400
            ' shows as 168.4; CSng parses with the current culture.
            TB_vel00.Text = (CSng(Records(0)) / 1000).ToString
            TB_vel01.Text = (CSng(Records(1)) / 1000).ToString
            TB_vel02.Text = (CSng(Records(2)) / 1000).ToString
            TB_vel03.Text = (CSng(Records(3)) / 1000).ToString
            TB_vel04.Text = (CSng(Records(4)) / 1000).ToString
            TB_vel05.Text = (CSng(Records(5)) / 1000).ToString

            Records = MyStreamReaderStiffness.ReadLine.Split(New Char() {";"c, ControlChars.Tab, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

            TB_vel10.Text = (CSng(Records(0)) / 1000).ToString
            TB_vel11.Text = (CSng(Records(1)) / 1000).ToString
            TB_vel12.Text = (CSng(Records(2)) / 1000).ToString
            TB_vel13.Text = (CSng(Records(3)) / 1000).ToString
            TB_vel14.Text = (CSng(Records(4)) / 1000).ToString
            TB_vel15.Text = (CSng(Records(5)) / 1000).ToString

            Records = MyStreamReaderStiffness.ReadLine.Split(New Char() {";"c, ControlChars.Tab, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

            TB_vel20.Text = (CSng(Records(0)) / 1000).ToString
            TB_vel21.Text = (CSng(Records(1)) / 1000).ToString
            TB_vel22.Text = (CSng(Records(2)) / 1000).ToString
            TB_vel23.Text = (CSng(Records(3)) / 1000).ToString
            TB_vel24.Text = (CSng(Records(4)) / 1000).ToString
            TB_vel25.Text = (CSng(Records(5)) / 1000).ToString

            Records = MyStreamReaderStiffness.ReadLine.Split(New Char() {";"c, ControlChars.Tab, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

            TB_vel30.Text = (CSng(Records(0)) / 1000).ToString
            TB_vel31.Text = (CSng(Records(1)) / 1000).ToString
            TB_vel32.Text = (CSng(Records(2)) / 1000).ToString
            TB_vel33.Text = (CSng(Records(3)) / 1000).ToString
            TB_vel34.Text = (CSng(Records(4)) / 1000).ToString
            TB_vel35.Text = (CSng(Records(5)) / 1000).ToString

            Records = MyStreamReaderStiffness.ReadLine.Split(New Char() {";"c, ControlChars.Tab, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

            TB_vel40.Text = (CSng(Records(0)) / 1000).ToString
            TB_vel41.Text = (CSng(Records(1)) / 1000).ToString
            TB_vel42.Text = (CSng(Records(2)) / 1000).ToString
            TB_vel43.Text = (CSng(Records(3)) / 1000).ToString
            TB_vel44.Text = (CSng(Records(4)) / 1000).ToString
            TB_vel45.Text = (CSng(Records(5)) / 1000).ToString

            Records = MyStreamReaderStiffness.ReadLine.Split(New Char() {";"c, ControlChars.Tab, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

            TB_vel50.Text = (CSng(Records(0)) / 1000).ToString
            TB_vel51.Text = (CSng(Records(1)) / 1000).ToString
            TB_vel52.Text = (CSng(Records(2)) / 1000).ToString
            TB_vel53.Text = (CSng(Records(3)) / 1000).ToString
            TB_vel54.Text = (CSng(Records(4)) / 1000).ToString
            TB_vel55.Text = (CSng(Records(5)) / 1000).ToString

            ' The eighth line is read and discarded, so the modulus line must be the ninth.
            MyStreamReaderStiffness.ReadLine()

            Records = MyStreamReaderStiffness.ReadLine.Split(New Char() {";"c, ControlChars.Tab, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

            ' Unlike the matrix, Young's modulus and Poisson's ratio are copied as raw text with
            ' no scaling or parsing.
            TB_YOUNG.Text = Records(0)
            TB_Poisson.Text = Records(1)


            MyStreamReaderStiffness.Close()
            End Using


            ' Runs only after the reader is disposed and every field and radio button has been
            ' set, so it sees the complete loaded state.
            apply_material()

        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all five menu buttons; any exception inside it is swallowed, leaving the
    ''' tab and styling partly updated.
    ''' </summary>
    Private Sub Btn_menu_Simulation_Click(sender As Object, e As EventArgs) Handles Btn_menu_Simulation.Click,
                                                                                    Btn_menu_Materials.Click, Btn_menu_Results.Click, Btn_menu_Run.Click, Btn_menu_help.Click
        Try
            color_bouton_menu(Me.FlowLayoutPanel10, 0)

            Dim menuCtrl As Object
            ' Every button in the panel is first reset to GhostWhite text and no border, so only
            ' the clicked one stays highlighted.
            For Each menuCtrl In Me.FlowLayoutPanel10.Controls
                If TypeOf menuCtrl Is Button Then
                    menuCtrl.ForeColor = System.Drawing.Color.GhostWhite
                    menuCtrl.FlatAppearance.BorderSize = 0
                End If
            Next

            Dim currentCtrl As Button = sender
            ' FromArgb(255, ...) forces full opacity on the clicked button's back color, and that
            ' opaque color becomes its text and border color.
            Dim menuColor = System.Drawing.Color.FromArgb(255, currentCtrl.BackColor)
            currentCtrl.ForeColor = menuColor
            currentCtrl.FlatAppearance.BorderColor = menuColor
            currentCtrl.FlatAppearance.BorderSize = 1

            ' Tabs are chosen by the button's Name string, so renaming a button in the designer
            ' stops its tab from being selected without any error.
            Select Case currentCtrl.Name
                Case "Btn_menu_Simulation"
                    Tab_Control_FDM_EVPFFT.SelectedTab = TAB_Simulations

                Case "Btn_menu_Materials"
                    Tab_Control_FDM_EVPFFT.SelectedTab = TAB_Materials

                Case "Btn_menu_Run"
                    Tab_Control_FDM_EVPFFT.SelectedTab = TAB_Run

                Case "Btn_menu_Results"
                    Tab_Control_FDM_EVPFFT.SelectedTab = TAB_Result

                Case "Btn_menu_help"
                    Tab_Control_FDM_EVPFFT.SelectedTab = TAB_Help
            End Select
        Catch ex As Exception
        End Try

    End Sub

    Private Sub FDDM_EVPFFT_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        resize_bouton_menu(Me.FlowLayoutPanel10, 0, 3000)
    End Sub


    Private Sub btn_Add_Click(sender As Object, e As EventArgs) Handles btn_Add.Click
        add_SS(CStr(CB_Ideal.SelectedItem))
    End Sub

End Class
