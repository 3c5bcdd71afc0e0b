' Gives the borderless strain window its own drag, minimise, maximise, close and corner-resize
' behaviour, and prepares its controls and first chart when it loads. The drag handlers share the
' fields leX, leY and newpoint: a mouse-down must store the grab offset before mouse-move can use
' it. The maximise button alternates between two states through the leresize flag. Loading reads
' scan data from lo_PROF to fill the inputs, adjusts the options panel to the phase count, and
' draws the chart only after every control has been set.
Partial Public Class PROF_Strain
    Inherits System.Windows.Forms.Form

#Region "position"


    'bloc permettant de bouger le panel de la barre de moyens

    Private Sub Panel1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        ' Stores the cursor's offset from the form's top-left corner, so the form can later be
        ' placed with the grabbed point kept under the cursor.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Moving the form to the cursor minus the stored offset keeps the grab point fixed:
            ' with the form at (100,100) and a grab at (150,120), the offset is (50,20), so a
            ' cursor at (300,200) puts the form at (250,180).
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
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

    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)

        ' The first click fills the primary screen's working area from the origin. The next click
        ' checks the height against the full bounds of the screen that holds the form.
        If Not leresize Then
            Dim Ecran_Width = Screen.PrimaryScreen.WorkingArea.Width
            Dim Ecran_Height = Screen.PrimaryScreen.WorkingArea.Height

            Me.Location = New Point(0, 0)
            Me.Height = Ecran_Height
            Me.Width = Ecran_Width

            leresize = True
        Else
            Dim Ecran_Height = Screen.FromControl(Me).Bounds.Size.Height
            Dim Ecran_Width = Screen.FromControl(Me).Bounds.Size.Width

            ' This shrinks the form only when its height is within 80 px of the screen height.
            ' With a 1080 px screen and a 1040 px working area, the difference is 40, so the form
            ' becomes 100 px smaller and moves 40 px right and down. The flag is reset either way.
            If Math.Abs(Me.Height - Ecran_Height) < 80 Then
                Me.Height -= 100
                Me.Width -= 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False

        End If


    End Sub

    Private Sub btn_resize_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition

            ' The new size is the cursor position measured from the form's top-left corner, so the
            ' lower-right corner follows the cursor.
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)

            ' The label stays at least 300 px from the left and 1.5 label heights above the
            ' bottom. A 1200 px width gives x = 300, and a 1500 px width gives x = 500.
            Lbl_Local_Val.Location = New Point(Math.Max(Me.Size.Width - 1000, 300), CInt(Me.Size.Height - (Lbl_Local_Val.Height * 1.5)))

        End If


    End Sub

#End Region

#Region "Initialisation"

    Private Sub PROF_Strain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The flag stays True while the controls are being set and is cleared just before the
        ' colorbar and the first plot.
        Form_initialisation = True

        NUD_alpha_inf.Visible = True
        NUD_alpha_inf.Enabled = True

        Nud_alpha_sup.Visible = True
        Nud_alpha_sup.Enabled = True

        Nud_Incidence_angle.Visible = True
        Nud_Incidence_angle.Enabled = True

        Nud_Isotrop_Nu_1.Visible = True
        Nud_Isotrop_Nu_1.Enabled = True

        Nud_Isotrop_E_1.Visible = True
        Nud_Isotrop_E_1.Enabled = True

        NUD_PROF_Theta0_1.Visible = True
        NUD_PROF_Theta0_1.Enabled = True

        Nud_Isotrop_Nu_2.Visible = False
        Nud_Isotrop_Nu_2.Enabled = False

        Nud_Isotrop_E_2.Visible = False
        Nud_Isotrop_E_2.Enabled = False

        NUD_PROF_Theta0_2.Visible = False
        NUD_PROF_Theta0_2.Enabled = False

        ' The hidden phase-2 inputs sit exactly on the phase-1 inputs, so they can take their
        ' place without any layout change.
        Nud_Isotrop_Nu_2.Location = Nud_Isotrop_Nu_1.Location
        Nud_Isotrop_E_2.Location = Nud_Isotrop_E_1.Location
        NUD_PROF_Theta0_2.Location = NUD_PROF_Theta0_1.Location


        ' A NumericUpDown throws if the value lies outside its Minimum and Maximum, so Khi of the
        ' first scan must fall in that range.
        Nud_Incidence_angle.Value = lo_PROF.les_scans(0).Khi

        Nud_Distance_Detec_Sample.Visible = True
        Nud_Distance_Detec_Sample.Enabled = True
        Nud_Distance_Detec_Sample.Value = lo_PROF.Rayon_gonio

        Lbl_Distance_init.Visible = True
        Lbl_Distance_init.Text = lo_PROF.Rayon_gonio.ToString("#0.000")

        Lbl_Local_Val.Visible = False

        CB_drawmode.SelectedItem = CB_drawmode.Items(0)

        ' Items(3) needs at least four entries in the chart-type list.
        CB_charttype.SelectedItem = CB_charttype.Items(3)

        CB_markertype.SelectedItem = CB_markertype.Items(0)

        Btn_color_line.BackColor = Color.DodgerBlue

        Btn_color_Points.BackColor = Color.YellowGreen

        CB_Spiral_Correction.SelectedItem = CB_Spiral_Correction.Items(1)
        RB_Theta_0_Mean.Checked = True
        ' Index 0 is set at the same time as the mean option is checked, so the radio button and
        ' the stored choice agree when the form opens.
        lo_PROF.Les_Strains.Quel_Theta_0 = 0

        'careful the order of instruction is important
        'The first one to be selected must be the first to be unselected, 
        'to get a good behavior
        Panel_PROF_Strain_Plot_Ligne_Taille.normale = Panel_PROF_Strain_Plot_Ligne.Height
        ' The panel keeps its designed height and a collapsed height of 19 px for switching
        ' between the two.
        Panel_PROF_Strain_Plot_Ligne_Taille.reduite = 19

        ' Zero phases or more than two phases show a message, close the form and skip the rest of
        ' the setup. One phase hides the phase selector; two phases show it with phase 1 checked.
        Select Case lo_PROF.les_scans(0).Fit_nb_phase
            Case 0
                Dim MesErreur As DialogResult
                Dim MesErreur_Message As New MessageBox("The number of phases is zero, the strain calculation needs at least one phase.", False, False, "echec") : MesErreur = MesErreur_Message.ShowDialog
                If MesErreur <> Windows.Forms.DialogResult.Yes Then
                ElseIf MesErreur <> Windows.Forms.DialogResult.No Then
                End If
                Me.Close()
                Exit Sub
            Case 1
                Panel_PROF_Strain_Options.Size = New Point(Panel_PROF_Strain_Options.Size.Width, 270)
                Panel_Select_Phase.Visible = False
                Lbl_Select_Phase.Visible = False
                RB_Phase_1.Checked = True
                RB_Phase_1.Visible = False
                RB_Phase_1.Enabled = False
                RB_Phase_2.Visible = False
                RB_Phase_2.Enabled = False
            Case 2
                Panel_PROF_Strain_Options.Size = New Point(Panel_PROF_Strain_Options.Size.Width, 320)
                Panel_Select_Phase.Visible = True
                Lbl_Select_Phase.Visible = True
                RB_Phase_1.Checked = True
                RB_Phase_1.Visible = True
                RB_Phase_1.Enabled = True
                RB_Phase_2.Visible = True
                RB_Phase_2.Enabled = True
            Case Else
                Dim MesErreur As DialogResult
                Dim MesErreur_Message As New MessageBox("The number of phases is too large, the strain calculation is limited to two phases.", False, False, "echec") : MesErreur = MesErreur_Message.ShowDialog
                If MesErreur <> Windows.Forms.DialogResult.Yes Then
                ElseIf MesErreur <> Windows.Forms.DialogResult.No Then
                End If
                Me.Close()
                Exit Sub
        End Select


        ' The full height is read here, after the phase case has set it to 270 or 320 px.
        Panel_PROF_Strain_Options_Taille.normale = Panel_PROF_Strain_Options.Height
        Panel_PROF_Strain_Options_Taille.reduite = 19

        ' The label is built from indices 0, 1 and 3 of the last dimension of Fit_hkl for the
        ' first phase and first peak.
        Lbl_hkl_section.Text = "Phase 1, Peak: (" _
            & lo_PROF.les_scans(0).Fit_hkl(0, 0, 0).ToString & " " _
            & lo_PROF.les_scans(0).Fit_hkl(0, 0, 1).ToString & " " _
            & lo_PROF.les_scans(0).Fit_hkl(0, 0, 3).ToString & ")"

        Pic_Box_PROF_Detecteur.Visible = False

        Form_initialisation = False

        ' Reading My.Forms.Colorbars uses its default instance, creating it if needed, to get its
        ' three button colours for the colorbar.
        colorbar_PoleFig = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", False, My.Forms.Colorbars.btn_color1.BackColor, My.Forms.Colorbars.btn_color2.BackColor, My.Forms.Colorbars.btn_monochrome.BackColor, "linear")

        Replot_Strain(Chart1)

    End Sub
#End Region

End Class
