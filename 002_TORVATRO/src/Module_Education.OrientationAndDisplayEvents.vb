' Reacts to the form's orientation inputs and display settings by recomputing and redrawing the
' projections, sections and 3D view that depend on them. One method restyles the four input panels
' of each orientation so that the panel for the mode chosen by the radio buttons stands out.
' Value-change handlers for the numeric inputs call the matching FROM_ routine only while that
' input mode is selected. Handlers for the second orientation also require
' CB_add_second_orientation to be checked. Display handlers rebuild the 3D scene with sequenceplot
' and then pass both orientations, in radians, to change_Orientation, and most wrap their calls in
' a Try that discards any exception.
Imports System.Drawing.Drawing2D
Partial Public Class Module_Education
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restyles the first and second rows of orientation panels from the mode radio buttons. The
    ''' selected mode's panel gets a FixedSingle border and a highlight back color (DarkSeaGreen on
    ''' the first row, IndianRed on the second), and its label turns GreenYellow or OrangeRed. Every
    ''' other panel is reset to no border, the dark background and DodgerBlue labels. Each branch
    ''' sets every control because the previous mode can be any of the others, so a new mode needs a
    ''' branch that touches all of them. If no radio button is checked, nothing changes.
    ''' </summary>
    Private Sub actualise_panel_orientation()
        If RB_FROM_EULER.Checked Then
            Panel_from_Euler.BorderStyle = BorderStyle.FixedSingle
            Panel_From_Miller.BorderStyle = BorderStyle.None
            Panel_From_Quat.BorderStyle = BorderStyle.None
            Panel_from_axisangle.BorderStyle = BorderStyle.None
            lbl_from_euler.ForeColor = Color.GreenYellow
            lbl_from_miller.ForeColor = Color.DodgerBlue
            lbl_from_quat.ForeColor = Color.DodgerBlue
            lbl_from_axisangle.ForeColor = Color.DodgerBlue
            Panel_from_Euler.BackColor = Color.DarkSeaGreen
            ' Inactive panels all use the same opaque dark color, alpha 255 with RGB 43, 51, 59;
            ' the second row below uses the identical value.
            Panel_From_Miller.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_From_Quat.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_from_axisangle.BackColor = Color.FromArgb(255, 43, 51, 59)
            ' The hkl and uvw labels of both rows turn GhostWhite only in the Miller branch; the
            ' three other branches set them back to DodgerBlue.
            lbl_hkl.ForeColor = Color.DodgerBlue
            lbl_uvw.ForeColor = Color.DodgerBlue
            lbl_hkl_2.ForeColor = Color.DodgerBlue
            lbl_uvw_2.ForeColor = Color.DodgerBlue

            Panel_from_Euler_2.BorderStyle = BorderStyle.FixedSingle
            Panel_From_Miller_2.BorderStyle = BorderStyle.None
            Panel_From_Quat_2.BorderStyle = BorderStyle.None
            Panel_from_axisangle_2.BorderStyle = BorderStyle.None
            lbl_from_euler_2.ForeColor = Color.OrangeRed
            lbl_from_miller_2.ForeColor = Color.DodgerBlue
            lbl_from_quat_2.ForeColor = Color.DodgerBlue
            lbl_from_axisangle_2.ForeColor = Color.DodgerBlue
            Panel_from_Euler_2.BackColor = Color.IndianRed
            Panel_From_Miller_2.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_From_Quat_2.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_from_axisangle_2.BackColor = Color.FromArgb(255, 43, 51, 59)
        ElseIf RB_FROM_MILLER.Checked Then
            Panel_from_Euler.BorderStyle = BorderStyle.None
            Panel_From_Miller.BorderStyle = BorderStyle.FixedSingle
            Panel_From_Quat.BorderStyle = BorderStyle.None
            Panel_from_axisangle.BorderStyle = BorderStyle.None
            lbl_from_euler.ForeColor = Color.DodgerBlue
            lbl_from_miller.ForeColor = Color.GreenYellow
            lbl_from_quat.ForeColor = Color.DodgerBlue
            lbl_from_axisangle.ForeColor = Color.DodgerBlue
            Panel_from_Euler.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_From_Miller.BackColor = Color.DarkSeaGreen
            Panel_From_Quat.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_from_axisangle.BackColor = Color.FromArgb(255, 43, 51, 59)
            lbl_hkl.ForeColor = Color.GhostWhite
            lbl_uvw.ForeColor = Color.GhostWhite
            lbl_hkl_2.ForeColor = Color.GhostWhite
            lbl_uvw_2.ForeColor = Color.GhostWhite

            Panel_from_Euler_2.BorderStyle = BorderStyle.None
            Panel_From_Miller_2.BorderStyle = BorderStyle.FixedSingle
            Panel_From_Quat_2.BorderStyle = BorderStyle.None
            Panel_from_axisangle_2.BorderStyle = BorderStyle.None
            lbl_from_euler_2.ForeColor = Color.DodgerBlue
            lbl_from_miller_2.ForeColor = Color.OrangeRed
            lbl_from_quat_2.ForeColor = Color.DodgerBlue
            lbl_from_axisangle_2.ForeColor = Color.DodgerBlue
            Panel_from_Euler_2.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_From_Miller_2.BackColor = Color.IndianRed
            Panel_From_Quat_2.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_from_axisangle_2.BackColor = Color.FromArgb(255, 43, 51, 59)
        ElseIf RB_FROM_QUAT.Checked Then
            Panel_from_Euler.BorderStyle = BorderStyle.None
            Panel_From_Miller.BorderStyle = BorderStyle.None
            Panel_From_Quat.BorderStyle = BorderStyle.FixedSingle
            Panel_from_axisangle.BorderStyle = BorderStyle.None
            lbl_from_euler.ForeColor = Color.DodgerBlue
            lbl_from_miller.ForeColor = Color.DodgerBlue
            lbl_from_quat.ForeColor = Color.GreenYellow
            lbl_from_axisangle.ForeColor = Color.DodgerBlue
            Panel_from_Euler.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_From_Miller.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_From_Quat.BackColor = Color.DarkSeaGreen
            Panel_from_axisangle.BackColor = Color.FromArgb(255, 43, 51, 59)
            lbl_hkl.ForeColor = Color.DodgerBlue
            lbl_uvw.ForeColor = Color.DodgerBlue
            lbl_hkl_2.ForeColor = Color.DodgerBlue
            lbl_uvw_2.ForeColor = Color.DodgerBlue

            Panel_from_Euler_2.BorderStyle = BorderStyle.None
            Panel_From_Miller_2.BorderStyle = BorderStyle.None
            Panel_From_Quat_2.BorderStyle = BorderStyle.FixedSingle
            Panel_from_axisangle_2.BorderStyle = BorderStyle.None
            lbl_from_euler_2.ForeColor = Color.DodgerBlue
            lbl_from_miller_2.ForeColor = Color.DodgerBlue
            lbl_from_quat_2.ForeColor = Color.OrangeRed
            lbl_from_axisangle_2.ForeColor = Color.DodgerBlue
            Panel_from_Euler_2.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_From_Miller_2.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_From_Quat_2.BackColor = Color.IndianRed
            Panel_from_axisangle_2.BackColor = Color.FromArgb(255, 43, 51, 59)
        ElseIf RB_FROM_AXISANGLE.Checked Then
            Panel_from_Euler.BorderStyle = BorderStyle.None
            Panel_From_Miller.BorderStyle = BorderStyle.None
            Panel_From_Quat.BorderStyle = BorderStyle.None
            Panel_from_axisangle.BorderStyle = BorderStyle.FixedSingle
            lbl_from_euler.ForeColor = Color.DodgerBlue
            lbl_from_miller.ForeColor = Color.DodgerBlue
            lbl_from_quat.ForeColor = Color.DodgerBlue
            lbl_from_axisangle.ForeColor = Color.GreenYellow
            Panel_from_Euler.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_From_Miller.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_From_Quat.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_from_axisangle.BackColor = Color.DarkSeaGreen
            lbl_hkl.ForeColor = Color.DodgerBlue
            lbl_uvw.ForeColor = Color.DodgerBlue
            lbl_hkl_2.ForeColor = Color.DodgerBlue
            lbl_uvw_2.ForeColor = Color.DodgerBlue

            Panel_from_Euler_2.BorderStyle = BorderStyle.None
            Panel_From_Miller_2.BorderStyle = BorderStyle.None
            Panel_From_Quat_2.BorderStyle = BorderStyle.None
            Panel_from_axisangle_2.BorderStyle = BorderStyle.FixedSingle
            lbl_from_euler_2.ForeColor = Color.DodgerBlue
            lbl_from_miller_2.ForeColor = Color.DodgerBlue
            lbl_from_quat_2.ForeColor = Color.DodgerBlue
            lbl_from_axisangle_2.ForeColor = Color.OrangeRed
            Panel_from_Euler_2.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_From_Miller_2.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_From_Quat_2.BackColor = Color.FromArgb(255, 43, 51, 59)
            Panel_from_axisangle_2.BackColor = Color.IndianRed
        End If
    End Sub


    ''' <summary>
    ''' Shared handler for the four axis-angle inputs of the first orientation. It calls
    ''' FROM_AXISANGLE only in axis-angle mode, so editing these fields while another mode is active
    ''' triggers nothing here.
    ''' </summary>
    Private Sub NUD_AA1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                                     NUD_AA1.ValueChanged, NUD_AA2.ValueChanged, NUD_AA3.ValueChanged, NUD_AA4.ValueChanged
        If RB_FROM_AXISANGLE.Checked Then
            FROM_AXISANGLE()
        End If
    End Sub
    ''' <summary>
    ''' Same gating for the four quaternion inputs: FROM_QUAT runs only while RB_FROM_QUAT is
    ''' checked.
    ''' </summary>
    Private Sub NUD_q1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                                     NUD_q1.ValueChanged, NUD_q2.ValueChanged, NUD_q3.ValueChanged, NUD_q4.ValueChanged
        If RB_FROM_QUAT.Checked Then
            FROM_QUAT()
        End If
    End Sub
    ''' <summary>
    ''' Handles all six Miller index inputs and calls FROM_MILLER only in Miller mode.
    ''' </summary>
    Private Sub NUD_Mw_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                                     NUD_Mh.ValueChanged, NUD_Mk.ValueChanged, NUD_Ml.ValueChanged, NUD_Mu.ValueChanged, NUD_Mv.ValueChanged, NUD_Mw.ValueChanged
        If RB_FROM_MILLER.Checked Then
            FROM_MILLER()
        End If
    End Sub


    ''' <summary>
    ''' Handler for the three Euler angles of the second orientation. It does nothing unless
    ''' Spatial_Grp of la_phase_courante is non-zero and the second orientation is enabled.
    ''' FROM_EULER runs only in Euler mode, but redraw_FDP_proj, redraw_IPF_proj, Make_odf_section
    ''' and the section trace run in every mode. Unlike most handlers here, no Try surrounds these
    ''' calls, so an exception reaches the caller.
    ''' </summary>
    Private Sub NUD_phi1_2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_phi1_2.ValueChanged, NUD_phi0_2.ValueChanged, NUD_phi2_2.ValueChanged
        If la_phase_courante.Spatial_Grp <> 0 Then
            If CB_add_second_orientation.Checked Then
                If RB_FROM_EULER.Checked Then
                    FROM_EULER()
                End If
                redraw_FDP_proj()
                redraw_IPF_proj()
                Make_odf_section()
                ' Only the "Projection" trace is redrawn here; the checkbox handler and
                ' btn_Calculate also pass "Repere".
                Trace_Euler_Sections("Projection")
                ' Angles are entered in degrees and converted with * Math.PI / 180, so 90 becomes
                ' about 1.5708. The first orientation's three angles precede la_phase_courante and
                ' the second's follow it.
                Module_Education_3Dview.change_Orientation(CDbl(NUD_phi1.Value) * Math.PI / 180, CDbl(NUD_phi0.Value) * Math.PI / 180, _
                   CDbl(NUD_phi2.Value) * Math.PI / 180, la_phase_courante, _
                   CDbl(NUD_phi1_2.Value) * Math.PI / 180, CDbl(NUD_phi0_2.Value) * Math.PI / 180, _
                   CDbl(NUD_phi2_2.Value) * Math.PI / 180)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Second-orientation Miller inputs trigger FROM_MILLER only when the second orientation is
    ''' checked and Miller mode is active. Unlike the Euler handler above, there is no Spatial_Grp
    ''' test and no redraw here.
    ''' </summary>
    Private Sub NUD_Mh_2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Mh_2.ValueChanged, NUD_Mk_2.ValueChanged, _
        NUD_Ml_2.ValueChanged, NUD_Mu_2.ValueChanged, NUD_Mv_2.ValueChanged, NUD_Mw_2.ValueChanged
        If CB_add_second_orientation.Checked = True Then
            If RB_FROM_MILLER.Checked Then
                FROM_MILLER()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The same two conditions gate FROM_QUAT for the second orientation's quaternion inputs.
    ''' </summary>
    Private Sub NUD_q1_2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                                     NUD_q1_2.ValueChanged, NUD_q2_2.ValueChanged, NUD_q3_2.ValueChanged, NUD_q4_2.ValueChanged
        If CB_add_second_orientation.Checked = True Then
            If RB_FROM_QUAT.Checked Then
                FROM_QUAT()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The same two conditions gate FROM_AXISANGLE for the second orientation's axis-angle inputs.
    ''' </summary>
    Private Sub NUD_AA1_2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                                     NUD_AA1_2.ValueChanged, NUD_AA2_2.ValueChanged, NUD_AA3_2.ValueChanged, NUD_AA4_2.ValueChanged
        If CB_add_second_orientation.Checked = True Then
            If RB_FROM_AXISANGLE.Checked Then
                FROM_AXISANGLE()
            End If
        End If

    End Sub

    ''' <summary>
    ''' All three trackbars move the 3D view through change_Position. Any exception is discarded, so
    ''' a failure shows no message and does not interrupt scrolling.
    ''' </summary>
    Private Sub TrB_Alpha_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrB_Alpha.Scroll, TrB_Theta.Scroll, TrB_Zoom.Scroll
        Try
            Module_Education_3Dview.change_Position()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Any of these four appearance settings rebuilds the 3D scene with sequenceplot and then
    ''' reapplies both orientations with change_Orientation, in that order. The same pair of calls
    ''' is repeated in the checkbox, quality, color and second-orientation handlers, so a change to
    ''' change_Orientation's arguments must be made in every copy.
    ''' </summary>
    Private Sub NUD_Edges_Size_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_Edges_Size.ValueChanged, NUD_faces_transparency.ValueChanged, NUD_Atom_Transparency.ValueChanged, NUD_Taille_Atome.ValueChanged
        Try
            Module_Education_3Dview.sequenceplot()
            Module_Education_3Dview.change_Orientation(CDbl(NUD_phi1.Value) * Math.PI / 180, CDbl(NUD_phi0.Value) * Math.PI / 180, _
              CDbl(NUD_phi2.Value) * Math.PI / 180, la_phase_courante, _
              CDbl(NUD_phi1_2.Value) * Math.PI / 180, CDbl(NUD_phi0_2.Value) * Math.PI / 180, _
              CDbl(NUD_phi2_2.Value) * Math.PI / 180)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The six display checkboxes share the same rebuild-then-orient sequence, and errors are
    ''' swallowed.
    ''' </summary>
    Private Sub CB_ShowAtoms_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_ShowAtoms.CheckedChanged, CB_showface.CheckedChanged, CB_show_axes.CheckedChanged, CB_show_sample.CheckedChanged, CB_showarrete.CheckedChanged, CB_Maille_Multiple.CheckedChanged
        Try
            Module_Education_3Dview.sequenceplot()
            Module_Education_3Dview.change_Orientation(CDbl(NUD_phi1.Value) * Math.PI / 180, CDbl(NUD_phi0.Value) * Math.PI / 180, _
              CDbl(NUD_phi2.Value) * Math.PI / 180, la_phase_courante, _
              CDbl(NUD_phi1_2.Value) * Math.PI / 180, CDbl(NUD_phi0_2.Value) * Math.PI / 180, _
              CDbl(NUD_phi2_2.Value) * Math.PI / 180)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' A new draw quality also rebuilds the scene and reapplies both orientations.
    ''' </summary>
    Private Sub CmB_Draw_Quality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmB_Draw_Quality.SelectedIndexChanged

        Try
            Module_Education_3Dview.sequenceplot()
            Module_Education_3Dview.change_Orientation(CDbl(NUD_phi1.Value) * Math.PI / 180, CDbl(NUD_phi0.Value) * Math.PI / 180, _
              CDbl(NUD_phi2.Value) * Math.PI / 180, la_phase_courante, _
              CDbl(NUD_phi1_2.Value) * Math.PI / 180, CDbl(NUD_phi0_2.Value) * Math.PI / 180, _
              CDbl(NUD_phi2_2.Value) * Math.PI / 180)

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Toggling CB_Wulf redraws the FDP axes before the FDP projection, the same order used by the
    ''' two handlers below.
    ''' </summary>
    Private Sub CB_Wulf_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_Wulf.CheckedChanged
        Try

            redraw_FDP_axes()
            redraw_FDP_proj()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A size change takes the same axes-then-projection redraw.
    ''' </summary>
    Private Sub NUD_taille_wulf_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_taille_wulf.ValueChanged
        Try

            redraw_FDP_axes()
            redraw_FDP_proj()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' NUD_wulf_rot and the three NUD_wulf_ax inputs share this handler, each change redrawing axes
    ''' and then projection.
    ''' </summary>
    Private Sub NUD_wulf_rot_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_wulf_rot.ValueChanged, NUD_wulf_ax1.ValueChanged, NUD_wulf_ax2.ValueChanged, NUD_wulf_ax3.ValueChanged
        Try

            redraw_FDP_axes()
            redraw_FDP_proj()

        Catch ex As Exception

        End Try
    End Sub



    ''' <summary>
    ''' Enables or disables the second orientation's four input panels and CB_from_disor together
    ''' with the checkbox, then refreshes every view. When Spatial_Grp is 0 the whole handler is
    ''' skipped, so the panels keep whatever Enabled state they had.
    ''' </summary>
    Private Sub CB_add_second_orientation_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_add_second_orientation.CheckedChanged
        If la_phase_courante.Spatial_Grp <> 0 Then
            If CB_add_second_orientation.Checked Then
                Panel_from_axisangle_2.Enabled = True
                Panel_from_Euler_2.Enabled = True
                Panel_From_Miller_2.Enabled = True
                Panel_From_Quat_2.Enabled = True
                CB_from_disor.Enabled = True
            Else
                ' Disabling only blocks input. The second orientation's angle values stay in their
                ' controls and are still passed to change_Orientation below.
                Panel_from_axisangle_2.Enabled = False
                Panel_from_Euler_2.Enabled = False
                Panel_From_Miller_2.Enabled = False
                Panel_From_Quat_2.Enabled = False
                CB_from_disor.Enabled = False
            End If
            ' FROM_EULER is called whatever input mode is selected, before any redraw. Each axes
            ' redraw precedes its projection redraw, and both section traces are drawn with
            ' "Repere" first. An exception silently skips the remaining steps.
            Try
                FROM_EULER()
                redraw_FDP_axes()
                redraw_FDP_proj()
                redraw_IPF_axes()
                redraw_IPF_proj()
                Make_odf_section()
                Trace_Euler_Sections("Repere")
                Trace_Euler_Sections("Projection")


                ' After the 2D views, the 3D scene is rebuilt and both orientations are applied,
                ' so every view reflects the new checkbox state.
                Module_Education_3Dview.sequenceplot()
                Module_Education_3Dview.change_Orientation(CDbl(NUD_phi1.Value) * Math.PI / 180, CDbl(NUD_phi0.Value) * Math.PI / 180, _
                   CDbl(NUD_phi2.Value) * Math.PI / 180, la_phase_courante, _
                   CDbl(NUD_phi1_2.Value) * Math.PI / 180, CDbl(NUD_phi0_2.Value) * Math.PI / 180, _
                   CDbl(NUD_phi2_2.Value) * Math.PI / 180)


            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The chosen face color is kept, in this code, only as this button's BackColor. The scene is
    ''' rebuilt and reoriented even when the dialog is cancelled, in which case the previous color
    ''' stays.
    ''' </summary>
    Private Sub btn_color_face_or1_Click(sender As System.Object, e As System.EventArgs) Handles btn_color_face_or1.Click
        If ColorDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            btn_color_face_or1.BackColor = ColorDialog1.Color
        End If
        Try

            Module_Education_3Dview.sequenceplot()
            Module_Education_3Dview.change_Orientation(CDbl(NUD_phi1.Value) * Math.PI / 180, CDbl(NUD_phi0.Value) * Math.PI / 180, _
               CDbl(NUD_phi2.Value) * Math.PI / 180, la_phase_courante, _
               CDbl(NUD_phi1_2.Value) * Math.PI / 180, CDbl(NUD_phi0_2.Value) * Math.PI / 180, _
               CDbl(NUD_phi2_2.Value) * Math.PI / 180)

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Same as above for the second orientation's face color. ColorDialog1 is shared, so the dialog
    ''' opens on the last color picked with either button.
    ''' </summary>
    Private Sub btn_color_face_or2_Click(sender As System.Object, e As System.EventArgs) Handles btn_color_face_or2.Click
        If ColorDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            btn_color_face_or2.BackColor = ColorDialog1.Color
        End If
        Try

            Module_Education_3Dview.sequenceplot()
            Module_Education_3Dview.change_Orientation(CDbl(NUD_phi1.Value) * Math.PI / 180, CDbl(NUD_phi0.Value) * Math.PI / 180, _
                CDbl(NUD_phi2.Value) * Math.PI / 180, la_phase_courante, _
                CDbl(NUD_phi1_2.Value) * Math.PI / 180, CDbl(NUD_phi0_2.Value) * Math.PI / 180, _
                CDbl(NUD_phi2_2.Value) * Math.PI / 180)


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Nine inputs, in three groups marked _1, _2 and _3, share this handler; any change redraws
    ''' the IPF axes and then the IPF projection.
    ''' </summary>
    Private Sub NUD_IPF_X_1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_IPF_X_1.ValueChanged, NUD_IPF_Y_1.ValueChanged, NUD_IPF_Z_1.ValueChanged, NUD_IPF_X_2.ValueChanged, NUD_IPF_Y_2.ValueChanged, NUD_IPF_Z_2.ValueChanged, NUD_IPF_X_3.ValueChanged, NUD_IPF_Y_3.ValueChanged, NUD_IPF_Z_3.ValueChanged
        Try

            redraw_IPF_axes()
            redraw_IPF_proj()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the ODF section and draws both section traces on demand. There is no Spatial_Grp
    ''' test and no Try, so an exception here reaches the caller.
    ''' </summary>
    Private Sub btn_Calculate_Click(sender As System.Object, e As System.EventArgs) Handles btn_Calculate.Click
        Make_odf_section()
        Trace_Euler_Sections("Repere")
        Trace_Euler_Sections("Projection")
    End Sub
End Class
