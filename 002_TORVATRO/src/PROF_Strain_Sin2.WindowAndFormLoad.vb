' Provides a borderless window's own move, minimize, maximize/restore, close and corner-resize
' handling, then sets up the strain plot form on load. Panel1 mouse-down and mouse-move share the
' cursor offset in leX/leY, and the maximize button toggles leresize between its two branches. On
' load the form sets default plot options, records normal and collapsed heights for the small
' panels, exposes one label and radio button per Phi data set, and finally labels the peak and
' draws Chart1 through Replot_Strain.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class PROF_Strain_Sin2
    Inherits System.Windows.Forms.Form

    '____________________________________________
    'BOUTIQUE

    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Stores the cursor's offset from the form's top-left corner; for example a form at
        ' (100,50) clicked at screen point (130,60) gives leX=30, leY=10.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Only a left-button drag moves the window, and subtracting the stored offset keeps the
        ' cursor on the same spot of the form: with the offset above, a cursor at (200,100) places
        ' the form at (170,90).
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
        ' Dispose follows Close, so the instance is not meant to be shown again afterwards.
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Btn_Small_maxi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim taille_ecran_X, taille_ecran_Y As Integer
        ' leresize alternates the button between filling the primary screen's working area and
        ' shrinking back.
        If leresize = False Then
            taille_ecran_X = Screen.PrimaryScreen.WorkingArea.Width
            taille_ecran_Y = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New System.Drawing.Point(0, 0)
            Me.Height = taille_ecran_Y
            Me.Width = taille_ecran_X
            leresize = True
        Else
            ' The restore branch measures the full bounds of the screen holding the form, not the
            ' working area used when maximizing.
            taille_ecran_Y = Screen.FromControl(Me).Bounds.Size.Height
            taille_ecran_X = Screen.FromControl(Me).Bounds.Size.Width
            ' The form is shrunk only when its height is within 80 pixels of that screen's height;
            ' with a 1080-pixel screen and a 1040-pixel form the gap is 40, so it becomes 100
            ' pixels smaller and moves 40 pixels right and down. Otherwise the size is left as it
            ' is, but leresize is still reset.
            If Math.Abs(Me.Height - taille_ecran_Y) < 80 Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New System.Drawing.Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If
    End Sub

    Private Sub btn_resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            ' The form's bottom-right corner follows the cursor, since the new size is the cursor
            ' position minus the form's top-left corner.
            Me.Size = New Drawing.Size((newpoint.X - Me.Location.X), (newpoint.Y - Me.Location.Y))
            ' The value label keeps a left edge of at least 300: a width of 1200 gives
            ' max(200,300)=300, a width of 1500 gives 500. Its top sits one and a half label
            ' heights above the bottom, so an 800-high form with a 20-high label puts it at 770.
            Lbl_Local_Val.Location = New System.Drawing.Point(Math.Max(Me.Size.Width - 1000, 300), CInt(Me.Size.Height - Lbl_Local_Val.Height * 1.5))
        End If
    End Sub
    '______________________________________________
    'LOADER
    Private Sub PROF_Strain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Form_initialisation stays True while the defaults below are applied and is cleared just
        ' before the first plot.
        Form_initialisation = True
        '_______________________________________________________________________________________________________________
        'VISIBILITE DES PETITS PANELS
        NUD_alpha_inf.Visible = True
        NUD_alpha_inf.Enabled = True
        Nud_alpha_sup.Visible = True
        Nud_alpha_sup.Enabled = True
        Nud_Isotrop_Nu.Visible = True
        Nud_Isotrop_Nu.Enabled = True
        Nud_Isotrop_E.Visible = True
        Nud_Isotrop_E.Enabled = True
        Lbl_Local_Val.Visible = False
        ' Drawing mode and marker type start on their first entries, chart type on its second.
        CB_drawmode.SelectedItem = CB_drawmode.Items(0)
        CB_charttype.SelectedItem = CB_charttype.Items(1)
        CB_markertype.SelectedItem = CB_markertype.Items(0)
        Btn_color_line.BackColor = Color.DodgerBlue
        Btn_color_Points.BackColor = Color.YellowGreen
        RB_Theta_0_Mean.Checked = True
        ' The mean Theta_0 option is checked and the matching choice 0 is written into the strain
        ' data, so the two agree from the start.
        lo_PROF.Les_Strains.Quel_Theta_0 = 0
        'resize des petits panels
        Panel_PROF_Strain_Plot_Ligne_Taille.normale = Panel_PROF_Strain_Plot_Ligne.Height
        ' Each panel records its designer height as the normal size and 19 pixels as the collapsed
        ' size; only the plot-line panel is passed to repli_Petit_Panel here.
        Panel_PROF_Strain_Plot_Ligne_Taille.reduite = 19
        repli_Petit_Panel(Panel_PROF_Strain_Plot_Ligne, Panel_PROF_Strain_Plot_Ligne_Taille)
        Panel_PROF_Strain_Options_Taille.normale = Panel_PROF_Strain_Options.Height
        Panel_PROF_Strain_Options_Taille.reduite = 19
        Panel_Prof_Strain_Data_set_Taille.normale = Panel_Prof_Strain_Data_set.Height
        Panel_Prof_Strain_Data_set_Taille.reduite = 19
        Panel_PROF_Strain_Results_Taille.normale = Panel_PROF_Strain_Results.Height
        Panel_PROF_Strain_Results_Taille.reduite = 19

        ' All four data-set labels and radio buttons start hidden and disabled, so the Select
        ' below only needs to turn on the ones that exist.
        Pic_Box_PROF_Detecteur.Visible = False
        Lbl_data_set_1.Visible = False
        Lbl_data_set_2.Visible = False
        Lbl_data_set_3.Visible = False
        Lbl_data_set_4.Visible = False
        RB_View_set_1.Enabled = False
        RB_View_set_2.Enabled = False
        RB_View_set_3.Enabled = False
        RB_View_set_4.Enabled = False
        RB_View_set_1.Visible = False
        RB_View_set_2.Visible = False
        RB_View_set_3.Visible = False
        RB_View_set_4.Visible = False
        ' Nb_Phi from 1 to 4 shows that many sets, each label reading Phi(i) in degrees; for
        ' example Nb_Phi=2 with Phi values 0 and 90 shows "f = 0°" and "f = 90°" and leaves sets 3
        ' and 4 hidden.
        Select Case lo_PROF.Les_Strains.Nb_Phi
            Case 1
                Lbl_data_set_1.Text = "f = " & lo_PROF.Les_Strains.Phi(0).ToString & "°"
                Lbl_data_set_1.Visible = True
                RB_View_set_1.Enabled = True
                RB_View_set_1.Visible = True
            Case 2
                Lbl_data_set_1.Text = "f = " & lo_PROF.Les_Strains.Phi(0).ToString & "°"
                Lbl_data_set_2.Text = "f = " & lo_PROF.Les_Strains.Phi(1).ToString & "°"
                Lbl_data_set_1.Visible = True
                Lbl_data_set_2.Visible = True
                RB_View_set_1.Enabled = True
                RB_View_set_2.Enabled = True
                RB_View_set_1.Visible = True
                RB_View_set_2.Visible = True
            Case 3
                Lbl_data_set_1.Text = "f = " & lo_PROF.Les_Strains.Phi(0).ToString & "°"
                Lbl_data_set_2.Text = "f = " & lo_PROF.Les_Strains.Phi(1).ToString & "°"
                Lbl_data_set_3.Text = "f = " & lo_PROF.Les_Strains.Phi(2).ToString & "°"
                Lbl_data_set_1.Visible = True
                Lbl_data_set_2.Visible = True
                Lbl_data_set_3.Visible = True
                RB_View_set_1.Enabled = True
                RB_View_set_2.Enabled = True
                RB_View_set_3.Enabled = True
                RB_View_set_1.Visible = True
                RB_View_set_2.Visible = True
                RB_View_set_3.Visible = True
            Case 4
                Lbl_data_set_1.Text = "f = " & lo_PROF.Les_Strains.Phi(0).ToString & "°"
                Lbl_data_set_2.Text = "f = " & lo_PROF.Les_Strains.Phi(1).ToString & "°"
                Lbl_data_set_3.Text = "f = " & lo_PROF.Les_Strains.Phi(2).ToString & "°"
                Lbl_data_set_4.Text = "f = " & lo_PROF.Les_Strains.Phi(3).ToString & "°"
                Lbl_data_set_1.Visible = True
                Lbl_data_set_2.Visible = True
                Lbl_data_set_3.Visible = True
                Lbl_data_set_4.Visible = True
                RB_View_set_1.Enabled = True
                RB_View_set_2.Enabled = True
                RB_View_set_3.Enabled = True
                RB_View_set_4.Enabled = True
                RB_View_set_1.Visible = True
                RB_View_set_2.Visible = True
                RB_View_set_3.Visible = True
                RB_View_set_4.Visible = True
            Case Else
                ' Any other count returns straight away, so the chart is never shown or plotted
                ' and Form_initialisation remains True.
                MsgBox("The number of different Phi's is unexpected.")
                Exit Sub
        End Select
        '___________________________________________________________________________________________________________________
        'REPLOT UNIQUEMENT
        Chart1.Visible = True
        '__________________________________________________________________________________________
        Form_initialisation = False
        ' The peak label is built from the first scan's Fit_hkl entries at third indices 0, 1 and
        ' 3.
        Lbl_hkl_section.Text = "Peak: (" + _
            lo_PROF.les_scans(0).Fit_hkl(0, 0, 0).ToString + " " + _
            lo_PROF.les_scans(0).Fit_hkl(0, 0, 1).ToString + " " + _
            lo_PROF.les_scans(0).Fit_hkl(0, 0, 3).ToString + ")"
        ' Drawing happens only after Form_initialisation is False and all options and data-set
        ' controls are in place.
        Replot_Strain(Chart1)
    End Sub 'Loader
End Class
