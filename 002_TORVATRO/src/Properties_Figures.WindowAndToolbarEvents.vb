' Window chrome and toolbar events for a form that shows pole figures. Load prepares the
' pole-figure values and then runs Routine_EXE, which reads plot parameters for every pole figure,
' sets the intensity level range from their combined minimum and maximum, and draws through
' Trace_Figure. Dragging, maximizing and resizing the borderless window share the fields leX, leY,
' newpoint and leresize. Toolbar toggles recolor their buttons and redraw only once Init_Faite is
' set. Three checkboxes keep at least one display mode selected, and the circle mode excludes the
' other two.
Imports System.Drawing.Drawing2D

Partial Public Class Properties_Figures
    Inherits System.Windows.Forms.Form

    Private Sub Properties_Figures_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Normal
        leresize = False
        initval_Figure_Poles()
        ' Creates the panel's handle and child controls before Routine_EXE hides and reshows it.
        FlowLayoutPanel1.CreateControl()
        checkcheckstate()
        ' Init_Faite is set only after the controls are prepared, and the toolbar handlers test it
        ' so they skip redrawing until then.
        Init_Faite = True

        Routine_EXE()
    End Sub
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown
        ' Stores the cursor's offset from the form's top-left corner in screen coordinates, e.g.
        ' cursor (500,300) with form at (450,280) gives leX=50, leY=20.
        leX = Form.MousePosition.X - Me.Location.X
        leY = Form.MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Subtracting the stored offset keeps the grabbed point under the cursor: with the
            ' offset above, a cursor at (600,350) puts the form at (550,330).
            newpoint = Form.MousePosition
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

        Dim laresxy_L, laresxy_H As Integer

        ' leresize records whether the form is currently expanded; this branch fills the primary
        ' screen's working area from the origin.
        If leresize = False Then
            laresxy_L = Screen.PrimaryScreen.WorkingArea.Width
            laresxy_H = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New Point(0, 0)
            Me.Height = laresxy_H
            Me.Width = laresxy_L
            leresize = True
        Else
            ' Restoring compares against the full bounds of the screen holding the form. If the
            ' height is within 80 pixels, e.g. 1040 against 1080, the form shrinks by 100 in each
            ' direction and shifts 40 inward. Otherwise only the flag is reset.
            laresxy_H = Screen.FromControl(Me).Bounds.Size.Height
            laresxy_L = Screen.FromControl(Me).Bounds.Size.Width
            If Math.Abs(Me.Height - laresxy_H) < 80 Then
                Me.Height -= 100
                Me.Width -= 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If

            leresize = False
        End If
    End Sub
    ''' <summary>
    ''' The size is the cursor minus the form's top-left, so the bottom-right corner follows the
    ''' cursor. Rize_Done is false while dragging and becomes true on release.
    ''' </summary>
    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            newpoint = Form.MousePosition
            Rize_Done = False
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub
    Private Sub btn_resize_MouseUp(sender As Object, e As MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            newpoint = Form.MousePosition
            Rize_Done = True
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub
    Private Sub checkcheckstate()
        For Each btn In ToolStrip2.Items.OfType(Of ToolStripButton)() 'all buttons of toolstrip
            ' Checked buttons get the lighter gray and unchecked ones the darker gray, which makes
            ' the toggle state visible.
            If btn.CheckState = CheckState.Checked Then btn.BackColor = Color.FromArgb(255, 68, 76, 84) Else btn.BackColor = Color.FromArgb(255, 38, 46, 54)
        Next
    End Sub

    Private Sub ToolStripBtn_EXE_Click(sender As Object, e As EventArgs)
        Routine_EXE()
    End Sub
    Private Sub Routine_EXE()
        Dim paramdata(3) As String
        Dim ir As Integer = 0

        ' The panel stays hidden while parameters are read and the form is resized, and it is
        ' shown again just before drawing.
        FlowLayoutPanel1.Visible = False
        '----------------------------------------------------------------------------------------------------------------
        For Each lafigpol As Pole_Figure In Lo_XIPF_Properties.Les_figure_pole
            ' ir is the zero-based position in Les_figure_pole and follows the enumeration order.
            Call Read_Plot_Param_PF(ir)
            ir += 1
        Next


        ' These start values are sentinels that the loop replaces with the real extremes across
        ' all figures.
        Dim intens_MAX As Single = -1000
        Dim intens_MIN As Single = 1000
        For Each lafigpol As Pole_Figure In Lo_XIPF_Properties.Les_figure_pole
            If intens_MAX < lafigpol.Intens_Max Then intens_MAX = lafigpol.Intens_Max
            If intens_MIN > lafigpol.Intens_Min Then intens_MIN = lafigpol.Intens_Min
        Next
        ' The max level is at least 1. The min level is the global minimum capped at the max and
        ' floored at 0.7. For example, max 3.2 and min 0.4 give 3.2 and 0.7, and max 0.5 gives a
        ' max level of 1.
        NUD_maxlevel.Value = Math.Max(1, intens_MAX)
        NUD_minlevel.Value = Math.Max(0.7, Math.Min(intens_MIN, intens_MAX))
        actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)

        ' The zoom is reset to 1 so that Taille_Initiale starts from the unzoomed size.
        Xray_Zoom_Factor = 1.0

        Call Taille_Initiale()
        FlowLayoutPanel1.Visible = True
        Call Trace_Figure()
    End Sub

    ''' <summary>
    ''' Filled and Isolines may be combined, but checking either one clears Circle. If unchecking
    ''' leaves no mode, the box just cleared is checked again.
    ''' </summary>
    Private Sub CB_Filled_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Filled.CheckedChanged
        If CB_Filled.Checked = True Then
            CB_circle.Checked = False
        End If
        If CB_Isolines.Checked = False And CB_Filled.Checked = False And CB_circle.Checked = False Then
            CB_Filled.Checked = True
        End If
    End Sub
    Private Sub CB_Isolines_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Isolines.CheckedChanged
        If CB_Isolines.Checked = True Then
            CB_circle.Checked = False
        End If
        ' The isoline options panel is usable only while isolines are shown.
        If CB_Isolines.Checked = False Then
            Panel12.Enabled = False
        Else
            Panel12.Enabled = True
        End If
        If CB_Isolines.Checked = False And CB_Filled.Checked = False And CB_circle.Checked = False Then
            CB_Isolines.Checked = True
        End If
    End Sub


    Private Sub CB_circle_CheckedChanged(sender As Object, e As EventArgs) Handles CB_circle.CheckedChanged
        ' Clearing the other two boxes raises their handlers. Circle is already checked at that
        ' point, so they do not re-check themselves.
        If CB_circle.Checked = True Then
            CB_Isolines.Checked = False
            CB_Filled.Checked = False
        End If
        If CB_Isolines.Checked = False And CB_Filled.Checked = False And CB_circle.Checked = False Then
            CB_circle.Checked = True
        End If
    End Sub

    Private Sub btn_colorbar_PoleFig_Click(sender As Object, e As EventArgs) Handles btn_colorbar_PoleFig.Click
        ' The current colorbar is handed to the modal Colorbars dialog through lacolorbaractuelle,
        ' and the choice is read back from lacolorbar once the dialog closes.
        lacolorbaractuelle = colorbar_PoleFig
        Colorbars.ShowDialog()
        colorbar_PoleFig = lacolorbar
        btn_colorbar_PoleFig.BackgroundImage = colorbar_PoleFig.Image_Colorbar_H
    End Sub
    Private Sub btn_colorbar_PoleFig_Levels_Click(sender As Object, e As EventArgs) Handles btn_colorbar_PoleFig_Levels.Click
        lacolorbaractuelle = colorbar_PoleFig_Levels
        Colorbars.ShowDialog()
        colorbar_PoleFig_Levels = lacolorbar
        btn_colorbar_PoleFig_Levels.BackgroundImage = colorbar_PoleFig_Levels.Image_Colorbar_H

        ' The levels panel is redrawn so it uses the new colorbar with the current level values.
        actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)
    End Sub
    Private Sub ToolStripBtn_RefSys_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_RefSys.Click
        ' The same pattern repeats for each toggle: recolor the buttons and redraw, but only after
        ' initialization.
        If Init_Faite Then
            checkcheckstate()
            Call Trace_Figure()
        End If
    End Sub
    Private Sub ToolStrip_MinMax_Click(sender As Object, e As EventArgs) Handles ToolStrip_MinMax.Click
        If Init_Faite Then
            checkcheckstate()
            Call Trace_Figure()
        End If
    End Sub

    Private Sub ToolStripBtn_colorbar_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_colorbar.Click
        If Init_Faite Then
            checkcheckstate()
            Call Trace_Figure()
        End If
    End Sub

    Private Sub ToolStripBtn_axes_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_axes.Click
        If Init_Faite Then
            checkcheckstate()
            Call Trace_Figure()
        End If
    End Sub

    Private Sub ToolStripBtn_Wulf_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Wulf.Click
        If Init_Faite Then
            checkcheckstate()
            Call Trace_Figure()
        End If
    End Sub

    Private Sub ToolStrip_Compo_Click(sender As Object, e As EventArgs)
        If Init_Faite Then
            checkcheckstate()
            Call Trace_Figure()
        End If
    End Sub

    Private Sub ToolStripBtn_Boule_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Boule.Click

        Dim lafigure As Pole_Figure
        ' La_Figure_Marque is one-based, so a value below 1 means no figure has been selected and
        ' the user is prompted.
        If La_Figure_Marque < 1 Then
            Dim leMSG As String = "Please select one pole figure (click on it)."

            Dim MsgBoxsortie As DialogResult
            Dim OnCheck As Boolean = False
            Dim AskAgain As Boolean = False
            Dim msgBoxresult As New MessageBox(leMSG, OnCheck, AskAgain, "info")
            MsgBoxsortie = msgBoxresult.ShowDialog()
            If MsgBoxsortie = System.Windows.Forms.DialogResult.Yes Then
            End If
            If MsgBoxsortie = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        Else


            ' The one-based mark is converted to a zero-based list index.
            If Lo_XIPF_Properties.Les_figure_pole(La_Figure_Marque - 1) IsNot Nothing Then
                lafigure = Lo_XIPF_Properties.Les_figure_pole(La_Figure_Marque - 1)
                Me.Cursor = Cursors.WaitCursor
                Me.Text = String.Concat("- 3D Properties")
                laboule.Show()
                laboule.sequenceplot(lafigure)
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub


    Private Sub ToolStrip_InstantPlot_Click(sender As Object, e As EventArgs) Handles ToolStrip_InstantPlot.Click
        checkcheckstate()
        ' Any exception from closing is swallowed, so the window is always configured and shown
        ' again.
        Try
            instantgraph.Close()
        Catch ex As Exception
        End Try

        ' The type is selected before Show, so the window opens in mode 1.
        instantgraph.select_type(1)
        instantgraph.Show()
    End Sub

End Class
