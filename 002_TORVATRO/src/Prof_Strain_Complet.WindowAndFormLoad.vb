' Gives a borderless window its own move, close, minimize, maximize-toggle and drag-resize
' behaviour, and sets the starting state of every control when the form loads. Dragging uses the
' form-level fields leX and leY, set on mouse down and read on each mouse move, plus newpoint, a
' scratch point shared by the move and resize handlers. The maximize button toggles through the
' field leresize. The Load handler sets control values while Form_initialisation is True, then
' builds the colour bar.
Option Explicit On

Partial Public Class Prof_Strain_Complet
    Inherits System.Windows.Forms.Form



#Region "Reconstitution position form "

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Stores the cursor's offset from the form's corner. With the cursor at (500,300) and the
        ' form at (400,200), leX and leY become 100.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            ' Subtracting the stored offset keeps the grabbed point under the cursor. With an
            ' offset of 100, moving the cursor to (600,350) puts the form at (500,250).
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
        Dim largeur As Integer
        Dim hauteur As Integer
        ' The first click fills the primary screen's working area from (0,0). The next click
        ' shrinks the form only when it still spans almost the whole screen it is on.
        If Not leresize Then
            largeur = Screen.PrimaryScreen.WorkingArea.Width
            hauteur = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New Point(0, 0)
            Me.Height = hauteur
            Me.Width = largeur
            leresize = True
        Else
            hauteur = Screen.FromControl(Me).Bounds.Size.Height
            largeur = Screen.FromControl(Me).Bounds.Size.Width
            ' On a 1080-pixel-high screen, a 1040-pixel form differs by 40, which is under 80. It
            ' becomes 940 high and 100 narrower, and moves 40 pixels right and down.
            If Math.Abs(Me.Height - hauteur) < 80 Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If
    End Sub

    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            ' The form's new size runs from its top-left corner to the cursor, so the form follows
            ' the bottom-right drag.
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
            ' The label sits at least 300 pixels from the left and 1.5 label heights above the
            ' bottom. A 1200×800 form with a 20-pixel label puts it at (300,770).
            Lbl_Local_Val.Location = New Point(Math.Max(Me.Size.Width - 1000, 300), CInt(Me.Size.Height - Lbl_Local_Val.Height * 1.5))
        End If
    End Sub

#End Region

#Region "Initialisation Form"
    'Lancé à chaque ouverture de la form

    Private Sub PROF_Strain_Complet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Form_initialisation = True
        NUD_alpha_inf.Visible = True
        NUD_alpha_inf.Enabled = True
        Nud_alpha_sup.Visible = True
        Nud_alpha_sup.Enabled = True
        Nud_Isotrop_Nu.Visible = True
        Nud_Isotrop_Nu.Enabled = True
        Nud_Isotrop_E.Visible = True
        Nud_Isotrop_E.Enabled = True
        Nud_Incidence_angle_1.Visible = True
        Nud_Incidence_angle_1.Enabled = True
        Nud_Incidence_angle_1.Value = 0
        Nud_Distance_Detec_Sample_1.Visible = True
        Nud_Distance_Detec_Sample_1.Enabled = True
        Nud_Distance_Detec_Sample_1.Value = 52 ' On l'initialise à 52 comme la distance réelle de fonctionnement on changera plus tard
        Lbl_Distance_init_1.Visible = True
        Lbl_Distance_init_1.Text = Nud_Distance_Detec_Sample_1.Value.ToString("#0.000")
        Lbl_Local_Val.Visible = False

        ' These index lookups need the combo boxes to hold at least 1, 4 and 1 items. Otherwise
        ' the Items access throws.
        CB_drawmode.SelectedItem = CB_drawmode.Items(0) 'Aucun
        CB_charttype.SelectedItem = CB_charttype.Items(3)  'point et lignes ( on sait que c'est le 4eme)
        CB_markertype.SelectedItem = CB_markertype.Items(0) ' carrés

        Btn_color_line.BackColor = Color.DodgerBlue
        Btn_color_Points.BackColor = Color.YellowGreen

        CB_Spiral_Correction.SelectedItem = CB_Spiral_Correction.Items(1) '"Mean"

        RB_Theta_0_Mean.Checked = True
        ' Set along with the radio button check just above, so both start from the same choice.
        lo_PROF.Les_Strains.Quel_Theta_0 = 0

        ' Réduction de la taille des panels et Lbl_PROF_Strain_Plot_Ligne
        Panel_PROF_Strain_Plot_Ligne_Taille.normale = Panel_PROF_Strain_Plot_Ligne.Height
        ' The normal height is read before repli_Petit_Panel runs, so it captures the designer
        ' height. Only this panel is folded at load; the other two only have their sizes recorded.
        Panel_PROF_Strain_Plot_Ligne_Taille.reduite = 19
        repli_Petit_Panel(Panel_PROF_Strain_Plot_Ligne, Panel_PROF_Strain_Plot_Ligne_Taille)
        Panel_PROF_Strain_Options_Taille.normale = Panel_PROF_Strain_Options.Height
        Panel_PROF_Strain_Options_Taille.reduite = 19
        Panel_Prof_Strain_Data_set_Taille.normale = Panel_Prof_Strain_Data_set.Height
        Panel_Prof_Strain_Data_set_Taille.reduite = 19


        Pic_Box_PROF_Detecteur.Visible = False
        Btn_Load_Data_1.BackColor = Color.OrangeRed
        Btn_Load_Data_2.BackColor = Color.OrangeRed
        Btn_Load_Data_3.BackColor = Color.OrangeRed
        RB_View_set_1.Enabled = False
        RB_View_set_2.Enabled = False
        RB_View_set_3.Enabled = False
        lbl_ML_00.Text = "*"
        lbl_ML_01.Text = "*"
        lbl_ML_02.Text = "*"
        lbl_ML_10.Text = "*"
        lbl_ML_11.Text = "*"
        lbl_ML_12.Text = "*"
        lbl_ML_20.Text = "*"
        lbl_ML_21.Text = "*"
        lbl_ML_22.Text = "*"
        Chart1.Legends(0).Enabled = False
        Chart1.Visible = True

        ' Cleared only after all the control assignments above, and before the colour bar is
        ' built.
        Form_initialisation = False

        ' --- Initialisation du Coulor bar
        colorbar_PoleFig = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")

    End Sub
#End Region

End Class
