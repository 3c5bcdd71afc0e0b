' Gives the PROF_Austenite form its own window moving, resizing, minimising and closing, and sets
' up its controls when it loads. A mouse-down on Panel1 stores the cursor's offset from the form's
' corner in leX and leY. Each left-button mouse move then places the form at the cursor minus that
' offset, so the two handlers must run in that order. The shared leresize flag lets the maximise
' button toggle between filling the primary screen's working area and shrinking back. On load, the
' numeric inputs, chart styles and panel heights are initialised before Replot_Austenite draws
' Chart1.
Partial Public Class PROF_Austenite
    Inherits System.Windows.Forms.Form

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Both values are screen coordinates; the event's own e.X and e.Y are not used.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub


    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        'Form is only draggable with left mouse button (which is also assigned by default)
        If e.Button = MouseButtons.Left Then

            ' Example: with the form at (400,250) and a mouse-down at (500,300), the stored offset
            ' is (100,50). Moving the cursor to (600,400) puts the form at (500,350), so the
            ' grabbed point stays under the cursor.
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

        ' leresize records the state the last click left the form in, so successive clicks
        ' alternate between the two branches.
        If leresize = False Then
            Dim Screen_Width As Integer = Screen.PrimaryScreen.WorkingArea.Width
            Dim Screen_Height As Integer = Screen.PrimaryScreen.WorkingArea.Height

            Me.Location = New System.Drawing.Point(0, 0)
            Me.Height = Screen_Height
            Me.Width = Screen_Width
            leresize = True
        Else
            ' Restoring compares against the full bounds of the screen the form is on, not the
            ' working area used above.
            Dim Screen_Height As Integer = Screen.FromControl(Me).Bounds.Size.Height
            Dim Screen_Width As Integer = Screen.FromControl(Me).Bounds.Size.Width

            ' Shrinks only when the height is within 80 pixels of the screen height. For example,
            ' with a 1080-high screen and a 1040-high form the difference is 40, so the form loses
            ' 100 pixels each way and moves 40 right and down. Otherwise the size is left alone,
            ' but the flag is still cleared.
            If Math.Abs(Me.Height - Screen_Height) < 80 Then
                Me.Height -= 100
                Me.Width -= 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If

            leresize = False
        End If
    End Sub

    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)

        If e.Button = MouseButtons.Left Then

            newpoint = MousePosition
            ' The bottom-right corner follows the cursor: with the form at (100,100) and the
            ' cursor at (1300,900), the size becomes 1200 by 800.
            Me.Size = New System.Drawing.Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)


            ' Status labels sit 1000 pixels left of the right edge but never left of x = 300, so a
            ' width of 1200 gives Max(200,300) = 300. The first label sits three label heights
            ' above the bottom, the second one and a half.
            Lbl_status_1.Location = New System.Drawing.Point(Math.Max(Me.Size.Width - 1000, 300), Me.Size.Height - Lbl_status_1.Height * 3)
            Lbl_Status_2.Location = New System.Drawing.Point(Math.Max(Me.Size.Width - 1000, 300), CInt(Me.Size.Height - Lbl_Status_2.Height * 1.5))

        End If
    End Sub


    Private Sub PROF_Strain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' une rapide intialisation des limites angulaires
        Form_initialisation = True
        NUD_alpha_inf.Visible = True
        NUD_alpha_inf.Enabled = True
        Nud_alpha_sup.Visible = True
        Nud_alpha_sup.Enabled = True

        Nud_R_Ferrite.Visible = True
        Nud_R_Ferrite.Enabled = True

        Nud_R_Gamma.Visible = True
        Nud_R_Gamma.Enabled = True


        Nud_Incidence_angle.Visible = True
        Nud_Incidence_angle.Enabled = True
        ' Needs at least one entry in les_scans. The converted Khi must lie within the control's
        ' Minimum and Maximum, or setting Value throws.
        Nud_Incidence_angle.Value = CDec(lo_PROF.les_scans(0).Khi)

        Nud_Distance_Detec_Sample.Visible = True
        Nud_Distance_Detec_Sample.Enabled = True
        Nud_Distance_Detec_Sample.Value = CType(lo_PROF.Rayon_gonio, Decimal)

        Lbl_Distance_init.Visible = True
        Lbl_Distance_init.Text = lo_PROF.Rayon_gonio.ToString("#0.000")

        ' Each Items(n) index used on this and later lines requires that combo box to hold at
        ' least n+1 entries.
        CB_drawmode.SelectedItem = CB_drawmode.Items(0)

        RB_Method_Intensite.Visible = False
        RB_Method_Volume.Visible = False

        CB_Annotations.Visible = True
        CB_Legende.Visible = True

        ' pour les ferrites, on a :
        CB_charttype_Ferrite.SelectedItem = CB_charttype_Ferrite.Items(3)
        CB_markertype_Ferrite.SelectedItem = CB_markertype_Ferrite.Items(0)
        Btn_color_line_Ferrite.BackColor = Color.DodgerBlue
        Btn_color_Points_Ferrite.BackColor = Color.YellowGreen

        CB_charttype_Austenite.SelectedItem = CB_charttype_Austenite.Items(3)
        CB_markertype_Austenite.SelectedItem = CB_markertype_Austenite.Items(0)
        Btn_color_line_Austenite.BackColor = Color.Gainsboro
        Btn_color_Points_Austenite.BackColor = Color.GhostWhite


        ' Spiral Correction

        CB_Spiral_Correction.SelectedItem = CB_Spiral_Correction.Items(1)

        ' Panels

        Panel_PROF_Strain_Plot_Ligne_Ferrite_Taille.normale = Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Height
        ' normale captures the panel's height at load; 19 is the height used for the reduced
        ' state.
        Panel_PROF_Strain_Plot_Ligne_Ferrite_Taille.reduite = 19

        Panel_PROF_Strain_Options_Taille.normale = Me.Panel_PROF_Strain_Options.Height
        Panel_PROF_Strain_Options_Taille.reduite = 19


        Panel_PROF_Strain_Plot_Ligne_Austenite_Taille.normale = Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Height
        Panel_PROF_Strain_Plot_Ligne_Austenite_Taille.reduite = 19

        ' Cleared only after every control above is set, just before the first replot.
        Form_initialisation = False

        Lbl_hkl_section.Visible = False
        ' initialisation des graphes
        Replot_Austenite(Chart1)


    End Sub


End Class
