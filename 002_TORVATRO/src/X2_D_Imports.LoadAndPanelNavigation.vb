' Sets up and runs a compact import dialog. On load it places three panels of the same size at one
' spot and shows the one picked by MAIN.flagXRAYimport. Label4 lets the user drag the window.
' Clicking btn_2D first calls backbtn to reset every format button and hide the file-loading
' controls. It then highlights itself, refills the file-type list and sets the open-dialog filter.
' backbtn must run first because it empties the lists that btn_2D fills again.
Partial Public Class X2_D_Imports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the cursor's screen offset from the form's top-left corner so the form keeps the same
    ''' grip point while moving. For example, a form at (100,50) with the cursor at (130,60) gives
    ''' leX=30 and leY=10.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove
        ' Only a held left button moves the form. With the offsets above, a cursor at (200,100)
        ' puts the form at (170,90).
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= (leX)
            newpoint.Y -= (leY)
            Me.Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub X2_D_Imports_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' All three panels share one location and size, so whichever one metlebonpanel shows sits
        ' in the same spot. The form starts 100 pixels high, which fits one 50-pixel panel.
        Panel_xrayPF.Location = New Point(8, 7)
        Panel_xray_2D.Location = Panel_xrayPF.Location
        Panel_profile_import.Location = Panel_xrayPF.Location

        Panel_xrayPF.Size = New Size(542, 50)
        Panel_xray_2D.Size = Panel_xrayPF.Size
        Panel_profile_import.Size = Panel_xrayPF.Size

        Panel_load_file_xray.Size = New Size(368, 60)

        Me.Size = New Size(570, 100)

        ' Two codes lead to the 2D panel. A value that matches no case never calls metlebonpanel,
        ' so this method leaves the panels' visibility unchanged.
        Select Case MAIN.flagXRAYimport


            Case "XRAY"

                metlebonpanel(Panel_xrayPF, True)
                Exit Sub

            Case "XR2D", "X_2D"

                metlebonpanel(Panel_xray_2D, True)
                Exit Sub

            Case "PROF"

                metlebonpanel(Panel_profile_import, True)

        End Select

    End Sub

    Private Sub OpenFileDialogXRAY_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialogXRAY.FileOk

    End Sub

    Private Sub btn_help_youtube_Click(sender As Object, e As EventArgs) Handles btn_help_youtube.Click
        ' Opens the help video through the shell's default handler for web addresses.
        System.Diagnostics.Process.Start("https://www.youtube.com/watch?v=-PuWBL9CYeY")
    End Sub

    Private Sub btn_2D_Click(sender As Object, e As EventArgs) Handles btn_2D.Click
        ' Resets all format buttons and empties the file-type lists first. Without this, each
        ' repeated click would add MES and TIF to the list again.
        backbtn()

        btn_2D.FlatAppearance.BorderColor = Color.GhostWhite
        btn_2D.FlatAppearance.BorderSize = "1"
        btn_2D.BackColor = Color.GreenYellow

        letype = "DETECT2D"

        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True
        ' Adds two placeholder entries and then overwrites them, which leaves MES at index 0 and
        ' TIF at index 1.
        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items.Add(1)
        CB_filetypePF.Items(0) = "MES"
        CB_filetypePF.Items(1) = "TIF"

        CB_filetypePF.SelectedItem = CB_filetypePF.Items(0)

        ' With MES selected the extension is *.MES, so the filter becomes *.MES|*.MES, with the
        ' same text as both label and pattern.
        SelectedEXT = "*." + CB_filetypePF.SelectedItem.ToString
        OpenFileDialogXRAY.Filter = SelectedEXT + "|" + SelectedEXT
        OpenFileDialogXRAY.Multiselect = False

        ' Grows the form from its load height of 100 to 161 pixels to make room for the load-file
        ' panel.
        Me.Height = 161
        Lbl_Khi_Max.Visible = False
        Lbl_Khi_Min.Visible = False

        TB_Khi_Max.Visible = False
        TB_Khi_Min.Visible = False

        Panel_load_file_xray.Visible = True

    End Sub

    ''' <summary>
    ''' Hides all three import panels, then shows lepan only when AfficheUnPan is true. Passing
    ''' False leaves every panel hidden.
    ''' </summary>
    Private Sub metlebonpanel(lepan As Panel, AfficheUnPan As Boolean)
        Panel_xrayPF.Visible = False
        Panel_xray_2D.Visible = False
        Panel_profile_import.Visible = False

        If AfficheUnPan Then
            lepan.Visible = True
        End If
    End Sub

    Private Sub backbtn()
        Panel_load_file_xray.Visible = False
        Panel_structure.Visible = False
        Panel_xray_loaded.Visible = False

        ' Gives each format button the unselected look (WhiteSmoke fill, slate border, 1-pixel
        ' width) so that only the button set afterwards stands out.
        btn_SELBEVEL.BackColor = Color.WhiteSmoke
        btn_RIGAKU.BackColor = Color.WhiteSmoke
        btn_ResMat.BackColor = Color.WhiteSmoke
        btn_LABOTEX.BackColor = Color.WhiteSmoke
        Btn_PulsTec.BackColor = Color.WhiteSmoke
        btn_BRUKER.BackColor = Color.WhiteSmoke
        Btn_Diamond.BackColor = Color.WhiteSmoke
        btn_Pana.BackColor = Color.WhiteSmoke
        btn_SEIFERT.BackColor = Color.WhiteSmoke


        btn_phikhi.BackColor = Color.WhiteSmoke
        btn_profiles.BackColor = Color.WhiteSmoke
        btn_2D.BackColor = Color.WhiteSmoke
        btn_SYNC.BackColor = Color.WhiteSmoke
        btn_KU_Velvitec.BackColor = Color.WhiteSmoke

        btn_SELBEVEL.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_RIGAKU.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_ResMat.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_LABOTEX.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        Btn_Diamond.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        Btn_PulsTec.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_BRUKER.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_Pana.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_SEIFERT.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)

        btn_phikhi.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_profiles.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_2D.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_SYNC.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)
        btn_KU_Velvitec.FlatAppearance.BorderColor = Color.FromArgb(255, 93, 112, 130)


        btn_SELBEVEL.FlatAppearance.BorderSize = "1"
        btn_RIGAKU.FlatAppearance.BorderSize = "1"
        btn_ResMat.FlatAppearance.BorderSize = "1"
        btn_LABOTEX.FlatAppearance.BorderSize = "1"
        Btn_PulsTec.FlatAppearance.BorderSize = "1"
        Btn_Diamond.FlatAppearance.BorderSize = "1"
        btn_BRUKER.FlatAppearance.BorderSize = "1"
        btn_Pana.FlatAppearance.BorderSize = "1"
        btn_SEIFERT.FlatAppearance.BorderSize = "1"

        btn_phikhi.FlatAppearance.BorderSize = "1"
        btn_profiles.FlatAppearance.BorderSize = "1"
        btn_2D.FlatAppearance.BorderSize = "1"
        btn_SYNC.FlatAppearance.BorderSize = "1"
        btn_KU_Velvitec.FlatAppearance.BorderSize = "1"

        ' Clears letype and hides every load control, so the next button handler starts from an
        ' empty state.
        letype = ""
        CB_filetypePF.Visible = False
        btn_load_data_file.Visible = False
        lbl_PF.Visible = False

        CB_filetypeCR.Visible = False
        btn_load_corr_file.Visible = False
        lbl_CR.Visible = False
        CB_filetypeDF.Visible = False
        btn_load_defuck_file.Visible = False
        lbl_DF.Visible = False
        btn_load_data_directory.Visible = False

        CB_filetypeCR.Items.Clear()
        CB_filetypePF.Items.Clear()
        CB_filetypeDF.Items.Clear()
    End Sub


End Class
