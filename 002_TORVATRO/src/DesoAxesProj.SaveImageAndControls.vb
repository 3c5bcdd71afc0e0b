' Saves a rendered image as a PNG, lets the user drag and resize the window by hand, and redraws
' the projections whenever a display control changes. Almost every handler ends in vazytrace,
' which redraws from the current control values. Most handlers wrap that call in an empty
' Try/Catch, so a redraw that throws is dropped without a message. Two form fields carry state
' between handlers: leX/leY hold the drag offset from MouseDown to MouseMove, and flagsave is set
' only for the length of one draw in Btn_instantplots.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Speech.Synthesis
Imports System.IO.File
Imports System.Drawing.Imaging

Partial Public Class DesoAxesProj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Offers a PNG save of the imagesave image with a default name built from hh and kk rounded to
    ''' one decimal, e.g. hh=12.34, kk=45.06 gives "disorAxes_From_12.3_To_45.1". ToString follows
    ''' the current culture, so the decimal mark may be a comma.
    ''' </summary>
    Private Sub vazysavela(hh As Single, kk As Single)
        Dim fichierjuste As New SaveFileDialog
        fichierjuste.Title = "Save your Image picture as...."
        fichierjuste.FileName = "disorAxes_From_" & Math.Round(hh, 1).ToString & "_To_" & Math.Round(kk, 1).ToString
        fichierjuste.Filter = "Png files (*.png)|*.png"

        ' A cancelled dialog or an empty file name writes nothing.
        If fichierjuste.ShowDialog() = DialogResult.OK Then
            If fichierjuste.FileName <> String.Empty Then
                imagesave.Save(fichierjuste.FileName, Imaging.ImageFormat.Png)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Records where the cursor sits relative to the form's top-left corner, in screen coordinates,
    ''' e.g. form at (100,50) and cursor at (130,60) gives leX=30, leY=10. The handler is named for
    ''' Panel1 but is wired to Label4.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseDown
        leX = Control.MousePosition.X - Me.Location.X
        leY = Control.MousePosition.Y - Me.Location.Y

    End Sub

    ''' <summary>
    ''' Only a left-button drag moves the form. Subtracting the stored offset keeps the grabbed
    ''' point under the cursor: with offset (30,10) and cursor (230,160), the form moves to
    ''' (200,150).
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Label4.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = Control.MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint

        End If
    End Sub

    ''' <summary>
    ''' Closes the form, then disposes it.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As System.Object, e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Makes the form's bottom-right corner follow the cursor: form at (100,50) and cursor at
    ''' (700,550) gives a size of 600x500.
    ''' </summary>
    Private Sub btn_resize_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = Control.MousePosition
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub

    ''' <summary>
    ''' Draws twice. The first pass runs with flagsave True on a white panel background. The second
    ''' restores the dark background, clears the flag and redraws, so the screen returns to its
    ''' normal look. The flag and colour must be set before each vazytrace call. This handler has no
    ''' Try, so a drawing error propagates from here.
    ''' </summary>
    Private Sub Btn_instantplots_Click(sender As System.Object, e As System.EventArgs) Handles Btn_instantplots.Click

        flagsave = True

        FlowLayoutPanel1.BackColor = Color.FromArgb(255, 255, 255, 255)

        vazytrace()

        FlowLayoutPanel1.BackColor = Color.FromArgb(255, 38, 46, 54)

        flagsave = False

        vazytrace()

    End Sub

    ''' <summary>
    ''' Redraws with no Try/Catch, so errors are not swallowed.
    ''' </summary>
    Private Sub btn_play_Click(sender As System.Object, e As System.EventArgs) Handles btn_play.Click

        vazytrace()

    End Sub

    ''' <summary>
    ''' Fires for both NUD_PFsize and NUD_pointsize but reads only NUD_PFsize.
    ''' </summary>
    Private Sub NUD_PFsize_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_PFsize.ValueChanged, NUD_pointsize.ValueChanged

        Dim liltempo As Integer = Convert.ToInt32(NUD_PFsize.Value)

        ' VB "/" divides in floating point, so the value 0 gives 0.95 (190 px), 1 gives 1.0 (200
        ' px) and 20 gives 1.95 (390 px).
        Dim oneover As Single = (1 + liltempo / 20) - 0.05

        PictureBox1.Height = 200 * oneover
        PictureBox2.Height = 200 * oneover
        PictureBox3.Height = 200 * oneover
        PictureBox4.Height = 200 * oneover
        PictureBox5.Height = 200 * oneover
        PictureBox6.Height = 200 * oneover
        PictureBox7.Height = 200 * oneover
        PictureBox8.Height = 200 * oneover
        PictureBox9.Height = 200 * oneover
        PictureBox10.Height = 200 * oneover
        PictureBox11.Height = 200 * oneover
        PictureBox12.Height = 200 * oneover

        ' Width copies the height just computed, which keeps all twelve boxes square.
        PictureBox1.Width = PictureBox1.Height
        PictureBox2.Width = PictureBox2.Height
        PictureBox3.Width = PictureBox3.Height
        PictureBox4.Width = PictureBox4.Height
        PictureBox5.Width = PictureBox5.Height
        PictureBox6.Width = PictureBox6.Height
        PictureBox7.Width = PictureBox7.Height
        PictureBox8.Width = PictureBox8.Height
        PictureBox9.Width = PictureBox9.Height
        PictureBox10.Width = PictureBox10.Height
        PictureBox11.Width = PictureBox11.Height
        PictureBox12.Width = PictureBox12.Height

        Try

            vazytrace()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Only the "Custom Color..." entry does anything here. Other selections do not trigger a
    ''' redraw from this handler.
    ''' </summary>
    Private Sub ComboBoxColoringProj_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxColoringProj.SelectedIndexChanged
        ' New custom color in color dialog.
        If ComboBoxColoringProj.SelectedItem = "Custom Color..." Then
            ' Setup custom color choice.
            Me.ColorDialog1.ShowDialog()
            ' The dialog result is not checked. On Cancel, lacouleur takes whatever colour the
            ' dialog already held.
            lacouleur = Me.ColorDialog1.Color
            ' Redraw with this custom color.
            Try
                vazytrace()
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub NUD_oneover_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_oneover.ValueChanged
        Try

            vazytrace()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The phase control is 1-based and les_phases is indexed from 0. If the index is out of range,
    ''' the exception is caught and no limits change.
    ''' </summary>
    Private Sub PROJ_NUDPhase_ValueChanged(sender As System.Object, e As System.EventArgs) Handles PROJ_NUDPhase.ValueChanged
        Try
            ' Maximum is set before Value so the new value is always in range. Assigning Value
            ' raises NUD_MaxAngle_par_ValueChanged, which redraws on its own, so this handler can
            ' trigger two redraws.
            NUD_MaxAngle_par.Maximum = lo_EBSD.les_phases(Convert.ToInt32(PROJ_NUDPhase.Value - 1)).maxdeso
            NUD_MaxAngle_par.Value = lo_EBSD.les_phases(Convert.ToInt32(PROJ_NUDPhase.Value - 1)).maxdeso

            vazytrace()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub NUD_MinAngle_par_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_MinAngle_par.ValueChanged
        Try
            vazytrace()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub NUD_MaxAngle_par_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_MaxAngle_par.ValueChanged
        Try
            vazytrace()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Acts only when the button becomes checked. Switching between Stereo and Equal Area fires
    ''' CheckedChanged on both buttons, and this check keeps that switch to one redraw.
    ''' </summary>
    Private Sub RBtn_Stereo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RBtn_Stereo.CheckedChanged
        If RBtn_Stereo.Checked = True Then
            Try
                vazytrace()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' The redraw runs before the panel's enabled state is updated. Panel_AXES_IPF is then enabled
    ''' exactly while the checkbox is checked.
    ''' </summary>
    Private Sub CB_WULF_IPF_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_WULF_IPF.CheckedChanged
        Try
            vazytrace()
        Catch ex As Exception

        End Try
        If CB_WULF_IPF.Checked = True Then
            Panel_AXES_IPF.Enabled = True
        Else
            Panel_AXES_IPF.Enabled = False
        End If

    End Sub

    Private Sub NUD_font_size_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_font_size.ValueChanged
        Try
            vazytrace()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NUD_point_size_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_point_size.ValueChanged
        Try
            vazytrace()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NUD_maxindice_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_maxindice.ValueChanged
        Try
            vazytrace()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CB_show_label_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_show_label.CheckedChanged
        Try
            vazytrace()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The dialog result is ignored. The chosen colour is kept only as the button's BackColor, and
    ''' a cancelled dialog reapplies the dialog's previous colour.
    ''' </summary>
    Private Sub btn_color_point_Click(sender As System.Object, e As System.EventArgs) Handles btn_color_point.Click
        Me.ColorDialog1.ShowDialog()
        btn_color_point.BackColor = ColorDialog1.Color
        Try
            vazytrace()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works like the point-colour button: the colour is stored as the label button's BackColor
    ''' before the redraw.
    ''' </summary>
    Private Sub btn_color_label_Click(sender As System.Object, e As System.EventArgs) Handles btn_color_label.Click
        Me.ColorDialog1.ShowDialog()
        btn_color_label.BackColor = ColorDialog1.Color
        Try
            vazytrace()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Like the Stereo button, it redraws only on becoming checked, so the one-redraw rule holds
    ''' for the pair.
    ''' </summary>
    Private Sub RBtn_Equal_Area_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RBtn_Equal_Area.CheckedChanged
        If RBtn_Equal_Area.Checked = True Then
            Try

                vazytrace()

            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stores the pole-figure count and shows the first N picture boxes. It does not redraw.
    ''' </summary>
    Private Sub NUDNbPole_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUDNbPole.ValueChanged
        PRM_nbpolefig = Convert.ToInt32(NUDNbPole.Value)
        ' All twelve boxes are made visible first, so each case below only has to hide the boxes
        ' after the count.
        PictureBox1.Visible = True
        PictureBox2.Visible = True
        PictureBox3.Visible = True
        PictureBox4.Visible = True
        PictureBox5.Visible = True
        PictureBox6.Visible = True
        PictureBox7.Visible = True
        PictureBox8.Visible = True
        PictureBox9.Visible = True
        PictureBox10.Visible = True
        PictureBox11.Visible = True
        PictureBox12.Visible = True

        ' The match is on the Decimal value itself, e.g. 3 leaves boxes 1 to 3 visible and hides 4
        ' to 12. A non-integer value such as 2.5 matches no numbered case, while Convert.ToInt32
        ' above rounds it to 2.
        Select Case NUDNbPole.Value
            Case 1
                PictureBox2.Visible = False
                PictureBox3.Visible = False
                PictureBox4.Visible = False
                PictureBox5.Visible = False
                PictureBox6.Visible = False
                PictureBox7.Visible = False
                PictureBox8.Visible = False
                PictureBox9.Visible = False
                PictureBox10.Visible = False
                PictureBox11.Visible = False
                PictureBox12.Visible = False

            Case 2
                PictureBox3.Visible = False
                PictureBox4.Visible = False
                PictureBox5.Visible = False
                PictureBox6.Visible = False
                PictureBox7.Visible = False
                PictureBox8.Visible = False
                PictureBox9.Visible = False
                PictureBox10.Visible = False
                PictureBox11.Visible = False
                PictureBox12.Visible = False
            Case 3
                PictureBox4.Visible = False
                PictureBox5.Visible = False
                PictureBox6.Visible = False
                PictureBox7.Visible = False
                PictureBox8.Visible = False
                PictureBox9.Visible = False
                PictureBox10.Visible = False
                PictureBox11.Visible = False
                PictureBox12.Visible = False
            Case 4
                PictureBox5.Visible = False
                PictureBox6.Visible = False
                PictureBox7.Visible = False
                PictureBox8.Visible = False
                PictureBox9.Visible = False
                PictureBox10.Visible = False
                PictureBox11.Visible = False
                PictureBox12.Visible = False
            Case 5
                PictureBox6.Visible = False
                PictureBox7.Visible = False
                PictureBox8.Visible = False
                PictureBox9.Visible = False
                PictureBox10.Visible = False
                PictureBox11.Visible = False
                PictureBox12.Visible = False
            Case 6
                PictureBox7.Visible = False
                PictureBox8.Visible = False
                PictureBox9.Visible = False
                PictureBox10.Visible = False
                PictureBox11.Visible = False
                PictureBox12.Visible = False
            Case 7
                PictureBox8.Visible = False
                PictureBox9.Visible = False
                PictureBox10.Visible = False
                PictureBox11.Visible = False
                PictureBox12.Visible = False
            Case 8
                PictureBox9.Visible = False
                PictureBox10.Visible = False
                PictureBox11.Visible = False
                PictureBox12.Visible = False
            Case 9
                PictureBox10.Visible = False
                PictureBox11.Visible = False
                PictureBox12.Visible = False
            Case 10
                PictureBox11.Visible = False
                PictureBox12.Visible = False
            Case 11
                PictureBox12.Visible = False
            ' A count of 12 leaves every box visible.
            Case 12

            ' Any value outside 1 to 12, including 0, hides all twelve boxes.
            Case Else
                PictureBox1.Visible = False
                PictureBox2.Visible = False
                PictureBox3.Visible = False
                PictureBox4.Visible = False
                PictureBox5.Visible = False
                PictureBox6.Visible = False
                PictureBox7.Visible = False
                PictureBox8.Visible = False
                PictureBox9.Visible = False
                PictureBox10.Visible = False
                PictureBox11.Visible = False
                PictureBox12.Visible = False

        End Select
    End Sub

End Class
