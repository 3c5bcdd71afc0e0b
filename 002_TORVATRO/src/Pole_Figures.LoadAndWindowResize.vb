' Lets the borderless form be dragged by Label4, switches it between filling the primary screen's
' working area and a smaller size, and records whether the last change was a resize or a move. On
' load it hides the tab headers and runs initval_Figure_Poles, closing at once if that clears
' Texturex_Succes. It then enables the controls that suit TORVATRO_TYPE and the phase's crystal
' system, and runs Routine_EXE.
Partial Public Class Pole_Figures
    Inherits System.Windows.Forms.Form

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown

        ' Stores the cursor's offset from the form's corner, so cursor (500,300) and form
        ' (420,280) give (80,20).
        leX = Control.MousePosition.X - Me.Location.X
        leY = Control.MousePosition.Y - Me.Location.Y

    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove

        ' Subtracting the stored offset keeps the grab point under the cursor, so cursor (600,350)
        ' puts the form at (520,330).
        If e.Button = MouseButtons.Left Then

            newpoint = Control.MousePosition
            ' Calcul de la nouvelle position de la Form
            '----------------------------------------------
            newpoint.X = newpoint.X - leX
            newpoint.Y = newpoint.Y - leY
            ' Assignation de la nouvelle position (mouvement de la Form)
            '-----------------------------------------------------------
            Me.Location = newpoint

        End If

    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Call Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)

        ' leresize is true after this button has filled the working area from (0,0), which
        ' excludes the taskbar.
        If leresize = False Then
            Dim a As Integer = Screen.PrimaryScreen.WorkingArea.Width
            Dim b As Integer = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New Point(0, 0)
            Me.Height = b
            Me.Width = a
            leresize = True
        Else
            Dim b As Integer = Screen.FromControl(Me).Bounds.Size.Height
            Dim a As Integer = Screen.FromControl(Me).Bounds.Size.Width
            ' Shrinks only when the height is within 80 pixels of the current screen's full
            ' height, so screen 1080 and form 1040 give 940; otherwise only the flag resets.
            If Math.Abs(Me.Height - b) < 80 Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If


    End Sub

    Private Sub Pole_Figures_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Rize_Done is set by a resize and cleared by any move, so it shows which happened last.
        Rize_Done = True
    End Sub

    Private Sub Pole_Figures_Move(sender As Object, e As EventArgs) Handles Me.Move
        Rize_Done = False
    End Sub

    Private Sub Pole_Figures_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd

    End Sub

    Private Sub Pole_Figures_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged

    End Sub

    Private Sub PoleFigures_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        leresize = False
        Init_Pole_Figure = False
        Tab_Control_PF.Appearance = TabAppearance.FlatButtons
        ' Flat buttons with a fixed one-pixel item size leave the tab strip practically invisible.
        Tab_Control_PF.ItemSize = New Size(0, 1)
        Tab_Control_PF.SizeMode = TabSizeMode.Fixed

        Btn_menu_Plotting.ForeColor = Color.GreenYellow
        Call color_bouton_menu(FlowLayoutPanel10, 0)
        ' Set before initval_Figure_Poles, which can clear it; false stops the remaining setup.
        Texturex_Succes = True

        Call initval_Figure_Poles()

        If Texturex_Succes = False Then
            Me.Close()
            Exit Sub
        End If


        Panel_Select_ORLI.Visible = False
        ' Default positions; the VPSC case moves both buttons 134 pixels lower to make room for
        ' Panel_Select_ORLI.
        Btn_Save_Settings.Location = New Point(9, 513)
        Btn_Read_Settings.Location = New Point(119, 513)
        Btn_Save_Settings.Visible = False
        Btn_Read_Settings.Visible = False

        FlowLayoutPanel1.CreateControl()
        checkcheckstate()

        Select Case TORVATRO_TYPE
            Case "EBSD", "E_3D", "ORLI"
                RB_DirProj.Enabled = True
                RB_ODF.Enabled = True
            Case "VPSC"
                RB_DirProj.Enabled = True 'Kearns_correction need an ODF matrix as input. Must be change
                RB_ODF.Enabled = True
                Panel_Select_ORLI.Visible = True
                Btn_Save_Settings.Location = New Point(9, 513 + 134)
                Btn_Read_Settings.Location = New Point(119, 513 + 134)
                ' NumericUpDown clamps Value when Maximum shrinks, and the last assignment stays
                ' within the new range.
                NUD_Select_Orientation_Set.Value = NUD_Select_Orientation_Set.Maximum
                NUD_Select_Orientation_Set.Maximum = lo_VPSC.Nb_Orli
                NUD_Select_Orientation_Set.Value = lo_VPSC.Nb_Orli 'DO NOT CHANGE ORDER 'Value First then change Max
            Case "CLMN", "XIPF"
                ' CLMN and XIPF switch off both projection options and clear the RB_DirProj check.
                RB_DirProj.Checked = False
                RB_DirProj.Enabled = False 'Kearns_correction need an ODF matrix as input. Must be change
                RB_ODF.Enabled = False
        End Select

        ' The string comparison is case-sensitive, so only "Hexagonal" enables the Kearns panel.
        If Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist = "Hexagonal" Then
            Panel_Kearns.Enabled = True
        Else
            Panel_Kearns.Enabled = False
        End If


        ' Init_Pole_Figure stays False through setup and becomes True only just before
        ' Routine_EXE.
        Init_Pole_Figure = True
        Read_PF_Options = False

        ' The step counters are 3 and 0 only during Routine_EXE and are zeroed again before
        ' fin_PGB.
        N_Step_G = 3
        I_Step_G = 0
        Call Routine_EXE()
        N_Step_G = 0
        I_Step_G = 0

        Call fin_PGB()

    End Sub


End Class
