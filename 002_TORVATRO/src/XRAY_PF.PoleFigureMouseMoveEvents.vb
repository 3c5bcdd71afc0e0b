' Handles the pole-figure form's toolbar buttons, correction buttons and mouse events, and each
' handler ends in a redraw, a level update or a hand-off to the instant graph. The zoom buttons
' keep Xray_Zoom_Factor between 0.8 and 5 and then call redraw_xipf_exp. Every correction button
' runs the same order: Read_Corr_Advanced_Param, then lo_XIPF.Correction_Fdp, then a zoom reset to
' 0.9, then the redraw. Mouse moves over figures 1 to 40 report the position to the status strip
' and, once the graph form has a window handle, forward it with a 0-based figure index. Mouse
' presses on figures 1 to 15 either record a right-click mark in La_Figure_Marque and Coord_Marque
' or forward the click to the graph. These handlers share state on the form: the zoom factor, the
' single mark, and lo_XIPF with its pole figures and sample.
Partial Public Class XRAY_PF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Redraws with whatever zoom factor and correction results are current. Unlike the correction
    ''' buttons, it neither reruns Correction_Fdp nor resets the zoom, so a zoomed view stays
    ''' zoomed.
    ''' </summary>
    Private Sub ToolStripBtn_colorbar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripBtn_colorbar.Click

        ' redraw_xipf_exp is also the redraw called by every zoom and correction handler below, so
        ' a change to what it reads affects all of them.
        redraw_xipf_exp()

    End Sub

    ''' <summary>
    ''' Opens the instant graph form. Once it is shown its window handle exists, and that is the
    ''' condition the MouseMove and MouseDown handlers below test before forwarding positions to it.
    ''' </summary>
    Private Sub ToolStrip_InstantPlot_Click(sender As Object, e As EventArgs) Handles ToolStrip_InstantPlot.Click
        Dim n As Integer = DataGridView_PoleFig.SelectedCells.Count
        ' The Try covers only Close. select_type and Show run outside it, so an exception from
        ' either of them is not caught here.
        Try
            ' The graph form is closed first so the following Show starts from a fresh form. Any
            ' exception from Close is swallowed, so a graph that cannot be closed does not stop
            ' the new one from opening.
            instantgraph.Close() ' close and destroy the previous version of the graph form
        Catch ex As Exception

        End Try

        ' The type is set before Show, so the form is configured before it appears.
        instantgraph.select_type(1)
        ' Show is non-modal, so this handler returns at once and the pole-figure form keeps
        ' receiving the mouse events that feed the graph.
        instantgraph.Show()

    End Sub

    ''' <summary>
    ''' Zooms in one step. From the reset value 0.9, about 41 clicks reach the cap of 5, since (5 -
    ''' 0.9) / 0.1 = 41. Rounding in the repeated sums can shift that count by one.
    ''' </summary>
    Private Sub ToolStripButton_Xray_Zoom_Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Xray_Zoom_Plus.Click

        ' Each click adds 0.1, capped at 5. The sum is computed in Double and narrowed back to
        ' Single, so repeated steps can carry tiny rounding error. The cap still holds.
        Xray_Zoom_Factor = System.Math.Min(Xray_Zoom_Factor + 0.1, 5)
        ' The redraw follows each zoom change so the new factor shows at once. The correction is
        ' not rerun, so zooming is cheaper than the correction buttons.
        redraw_xipf_exp()

    End Sub

    ''' <summary>
    ''' Zooms out one step. The floor 0.8 lies below the reset value 0.9, so the smallest plot is a
    ''' little smaller than the default. From the cap of 5, about 42 clicks reach it: (5 - 0.8) /
    ''' 0.1 = 42.
    ''' </summary>
    Private Sub ToolStripButton_Xray_Zoom_moins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Xray_Zoom_moins.Click

        ' Each click subtracts 0.1, floored at 0.8. From the reset value 0.9, one click reaches
        ' the floor, and further clicks leave it there.
        Xray_Zoom_Factor = System.Math.Max(Xray_Zoom_Factor - 0.1, 0.8)
        ' The redraw runs even when the factor was already at the floor and Max left it unchanged,
        ' so clicks at 0.8 still repaint the figures.
        redraw_xipf_exp()

    End Sub

    ''' <summary>
    ''' Restores the default zoom and leaves the correction results as they are.
    ''' </summary>
    Private Sub ToolStripButton_Xray_Zoom_Resize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Xray_Zoom_Resize.Click

        ' This is the same value the correction handlers restore, so resizing and applying a
        ' correction leave the plots at the same scale.
        Xray_Zoom_Factor = 0.9
        ' As with the other zoom buttons, the redraw runs even if the factor was already 0.9.
        redraw_xipf_exp()

    End Sub

    ''' <summary>
    ''' Applies the selected sample symmetry, and for measured figures the Z rotation, then reruns
    ''' the correction and redraws. At least one pole figure must be loaded, because
    ''' Les_figure_pole(0) is read unconditionally.
    ''' </summary>
    Private Sub btn_apply_cor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_apply_cor.Click

        ' The symmetry text is stored both on the first pole figure and on the sample. Only
        ' element 0 of Les_figure_pole is updated here.
        lo_XIPF.Les_figure_pole(0).Sample_Symetry = CB_SampleSym.Text
        ' Both symmetry assignments come before Correction_Fdp below, so a correction that reads
        ' either of them sees the combo box's current text rather than the previous choice.
        lo_XIPF.Lo_Sample.Sample_Symmetry = CB_SampleSym.Text

        ' The rotation is taken only when the first figure's PF_Type is "EXP" or "MXP". For any
        ' other type, Rotation_Z keeps its previous value and the NumericUpDown is ignored. Both
        ' sides of Or are evaluated.
        If (lo_XIPF.Les_figure_pole(0).PF_Type = "EXP") Or (lo_XIPF.Les_figure_pole(0).PF_Type = "MXP") Then
            ' NumericUpDown.Value is a Decimal and is converted implicitly on assignment.
            lo_XIPF.Lo_Sample.Rotation_Z = NUD_Rotation_Z.Value
        End If

        ' Parameters are read before Correction_Fdp so the correction uses the values currently in
        ' the form, not those from the previous run.
        Read_Corr_Advanced_Param()
        ' Correction_Fdp takes no arguments, so everything it depends on must already be on
        ' lo_XIPF or on the form before this call. An exception from it is not caught here, and
        ' the zoom reset and redraw below would then be skipped.
        lo_XIPF.Correction_Fdp()

        ' The zoom is reset after the correction so the redrawn figures start at the default scale
        ' of 0.9.
        Xray_Zoom_Factor = 0.9
        ' The redraw comes last so that it shows the corrected figures at the reset scale.
        redraw_xipf_exp()

    End Sub

    ''' <summary>
    ''' Reruns the correction with the advanced parameters only. Unlike btn_apply_cor_Click, it
    ''' leaves symmetry and rotation unchanged. Button13 through Button18 follow the same steps.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

        ' The combo box and the rotation control are not read here. A pending symmetry or rotation
        ' change therefore takes effect only through btn_apply_cor_Click.
        Read_Corr_Advanced_Param()
        ' If Correction_Fdp throws, the exception leaves this handler. The two lines below then do
        ' not run, so the zoom keeps its old value and the plot is not redrawn.
        lo_XIPF.Correction_Fdp()

        ' The reset discards any zoom set with the zoom buttons, so after each correction the view
        ' returns to 0.9 whatever it was before.
        Xray_Zoom_Factor = 0.9
        redraw_xipf_exp()

    End Sub

    ''' <summary>
    ''' Same four steps as Button11_Click. A change to that order must be made in each of these
    ''' handlers alike, or the buttons will start to behave differently.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        Read_Corr_Advanced_Param()
        ' Same rule as in Button11_Click: an exception here skips the zoom reset and the redraw.
        lo_XIPF.Correction_Fdp()

        Xray_Zoom_Factor = 0.9
        redraw_xipf_exp()

    End Sub

    ''' <summary>
    ''' Identical to Button11_Click and Button13_Click. None of them uses sender, so the result does
    ''' not depend on which of these buttons was clicked.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

        Read_Corr_Advanced_Param()
        ' The correction again runs on lo_XIPF with whatever parameters the line above has just
        ' read.
        lo_XIPF.Correction_Fdp()

        Xray_Zoom_Factor = 0.9
        redraw_xipf_exp()

    End Sub

    ''' <summary>
    ''' Same sequence again: read the parameters, run the correction, reset the zoom to 0.9, redraw.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        Read_Corr_Advanced_Param()
        ' Nothing is passed to Correction_Fdp, so this call is indistinguishable from the one in
        ' the other correction handlers.
        lo_XIPF.Correction_Fdp()

        Xray_Zoom_Factor = 0.9
        redraw_xipf_exp()

    End Sub

    ''' <summary>
    ''' Same sequence as the other correction buttons. Only the control that triggers it differs.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

        Read_Corr_Advanced_Param()
        ' As elsewhere, the correction must run before the reset and redraw below, or the redraw
        ' would show the previous results.
        lo_XIPF.Correction_Fdp()

        Xray_Zoom_Factor = 0.9
        redraw_xipf_exp()

    End Sub

    ''' <summary>
    ''' Same sequence as the other correction buttons in this class.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        Read_Corr_Advanced_Param()
        lo_XIPF.Correction_Fdp()

        Xray_Zoom_Factor = 0.9
        ' The redraw is the last step, so it shows the new correction at scale 0.9.
        redraw_xipf_exp()

    End Sub

    ''' <summary>
    ''' Both level buttons and the normalise checkbox share actualiselevel_Xray. Toggling
    ''' normalisation therefore recomputes the contour levels at once, without a correction pass or
    ''' a zoom reset.
    ''' </summary>
    Private Sub Btn_ADPlevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ADPlevel.Click

        actualiselevel_Xray()

    End Sub

    ''' <summary>
    ''' Makes the same single call as Btn_ADPlevel_Click, so the two buttons give the same result.
    ''' </summary>
    Private Sub Btn_ADPlevel_recal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ADPlevel_recal.Click

        actualiselevel_Xray()

    End Sub

    ''' <summary>
    ''' CheckedChanged is raised on checking and on unchecking, and also when Checked is set from
    ''' code, so any such assignment also recomputes the levels.
    ''' </summary>
    Private Sub CB_Normalise_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Normalise.CheckedChanged

        actualiselevel_Xray()

    End Sub

    ''' <summary>
    ''' This handler recomputes nothing. The rotation value is only read when btn_apply_cor_Click
    ''' runs, and then only for "EXP" or "MXP" figures.
    ''' </summary>
    Private Sub NUD_Rotation_Z_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Rotation_Z.ValueChanged

    End Sub

    ''' <summary>
    ''' This hover pattern is repeated for XRay_PF_1 to XRay_PF_40. The status strip takes the
    ''' figure number counted from 1, while the profile graph takes an index counted from 0, so
    ''' figure n sends n - 1. For example, figure 1 sends 0 and figure 40 sends 39.
    ''' </summary>
    Private Sub XRay_PF_1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_1.MouseMove

        ' la_figure feeds only the status strip. The graph index below is a separate literal and
        ' is not derived from it.
        Dim la_figure As Integer
        la_figure = 1
        ' The integer pixel position is widened to a PointF. The status strip updates on every
        ' move, whether or not a graph is open.
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        ' Positions go to the graph only when its form exists and its window handle has been
        ' created, such as after it has been shown. Otherwise a move only updates the status
        ' strip.
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            ' e.X and e.Y are relative to the figure control that raised the event, not to the
            ' form, so the same values can come from different figures. Only the third argument
            ' tells the graph which figure they belong to.
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 0)
        End If

    End Sub

    ''' <summary>
    ''' Handlers for figures 2 to 40 repeat the figure 1 pattern. Only the figure number and the
    ''' graph index change between them.
    ''' </summary>
    Private Sub XRay_PF_2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_2.MouseMove

        Dim la_figure As Integer
        la_figure = 2
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        ' Figure 2 maps to graph index 1. Keep this pairing in step with the number passed to
        ' Remplit_StatusStrip.
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            ' The coordinates go to the graph as the Integer values from MouseEventArgs, while the
            ' status strip receives the PointF.
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 1)
        End If

    End Sub

    ''' <summary>
    ''' Figure 3: the status strip gets 3 and the graph gets index 2.
    ''' </summary>
    Private Sub XRay_PF_3_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_3.MouseMove

        Dim la_figure As Integer
        la_figure = 3
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        ' And does not short-circuit, so IsHandleCreated is evaluated on instantgraph even when
        ' the m_instantgraph test is false.
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 2)
        End If

    End Sub

    Private Sub XRay_PF_4_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_4.MouseMove

        Dim la_figure As Integer
        la_figure = 4
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 3)
        End If

    End Sub

    Private Sub XRay_PF_5_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_5.MouseMove

        Dim la_figure As Integer
        la_figure = 5
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 4)
        End If

    End Sub

    Private Sub XRay_PF_6_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_6.MouseMove

        Dim la_figure As Integer
        la_figure = 6
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 5)
        End If

    End Sub

    Private Sub XRay_PF_7_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_7.MouseMove

        Dim la_figure As Integer
        la_figure = 7
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 6)
        End If

    End Sub

    Private Sub XRay_PF_8_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_8.MouseMove

        Dim la_figure As Integer
        la_figure = 8
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 7)
        End If

    End Sub

    Private Sub XRay_PF_9_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_9.MouseMove

        Dim la_figure As Integer
        la_figure = 9
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 8)
        End If

    End Sub

    ''' <summary>
    ''' Figure 10 sends index 9. The two-digit figures follow the same n - 1 rule.
    ''' </summary>
    Private Sub XRay_PF_10_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_10.MouseMove

        Dim la_figure As Integer
        la_figure = 10
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 9)
        End If

    End Sub

    Private Sub XRay_PF_11_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_11.MouseMove

        Dim la_figure As Integer
        la_figure = 11
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 10)
        End If

    End Sub

    Private Sub XRay_PF_12_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_12.MouseMove

        Dim la_figure As Integer
        la_figure = 12
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 11)
        End If

    End Sub

    Private Sub XRay_PF_13_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_13.MouseMove

        Dim la_figure As Integer
        la_figure = 13
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 12)
        End If

    End Sub

    Private Sub XRay_PF_14_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_14.MouseMove

        Dim la_figure As Integer
        la_figure = 14
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 13)
        End If

    End Sub

    Private Sub XRay_PF_15_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_15.MouseMove

        Dim la_figure As Integer
        la_figure = 15
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 14)
        End If

    End Sub

    Private Sub XRay_PF_16_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_16.MouseMove

        Dim la_figure As Integer
        la_figure = 16
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 15)
        End If

    End Sub

    Private Sub XRay_PF_17_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_17.MouseMove

        Dim la_figure As Integer
        la_figure = 17
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 16)
        End If

    End Sub

    Private Sub XRay_PF_18_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_18.MouseMove

        Dim la_figure As Integer
        la_figure = 18
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 17)
        End If

    End Sub

    Private Sub XRay_PF_19_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_19.MouseMove

        Dim la_figure As Integer
        la_figure = 19
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 18)
        End If

    End Sub

    ''' <summary>
    ''' Figure 20 sends index 19 to the graph.
    ''' </summary>
    Private Sub XRay_PF_20_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_20.MouseMove

        Dim la_figure As Integer
        la_figure = 20
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 19)
        End If

    End Sub

    Private Sub XRay_PF_21_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_21.MouseMove

        Dim la_figure As Integer
        la_figure = 21
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 20)
        End If

    End Sub

    Private Sub XRay_PF_22_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_22.MouseMove

        Dim la_figure As Integer
        la_figure = 22
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 21)
        End If

    End Sub

    Private Sub XRay_PF_23_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_23.MouseMove

        Dim la_figure As Integer
        la_figure = 23
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 22)
        End If

    End Sub

    Private Sub XRay_PF_24_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_24.MouseMove

        Dim la_figure As Integer
        la_figure = 24
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 23)
        End If

    End Sub

    Private Sub XRay_PF_25_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_25.MouseMove

        Dim la_figure As Integer
        la_figure = 25
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 24)
        End If

    End Sub

    Private Sub XRay_PF_26_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_26.MouseMove

        Dim la_figure As Integer
        la_figure = 26
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 25)
        End If

    End Sub

    Private Sub XRay_PF_27_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_27.MouseMove

        Dim la_figure As Integer
        la_figure = 27
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 26)
        End If

    End Sub

    Private Sub XRay_PF_28_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_28.MouseMove

        Dim la_figure As Integer
        la_figure = 28
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 27)
        End If

    End Sub

    Private Sub XRay_PF_29_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_29.MouseMove

        Dim la_figure As Integer
        la_figure = 29
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 28)
        End If

    End Sub

    ''' <summary>
    ''' Figure 30 sends index 29 to the graph.
    ''' </summary>
    Private Sub XRay_PF_30_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_30.MouseMove

        Dim la_figure As Integer
        la_figure = 30
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 29)
        End If

    End Sub

    Private Sub XRay_PF_31_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_31.MouseMove

        Dim la_figure As Integer
        la_figure = 31
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 30)
        End If

    End Sub

    Private Sub XRay_PF_32_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_32.MouseMove

        Dim la_figure As Integer
        la_figure = 32
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 31)
        End If

    End Sub

    Private Sub XRay_PF_33_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_33.MouseMove

        Dim la_figure As Integer
        la_figure = 33
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 32)
        End If

    End Sub

    Private Sub XRay_PF_34_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_34.MouseMove

        Dim la_figure As Integer
        la_figure = 34
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 33)
        End If

    End Sub

    Private Sub XRay_PF_35_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_35.MouseMove

        Dim la_figure As Integer
        la_figure = 35
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 34)
        End If

    End Sub

    Private Sub XRay_PF_36_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_36.MouseMove

        Dim la_figure As Integer
        la_figure = 36
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 35)
        End If

    End Sub

    Private Sub XRay_PF_37_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_37.MouseMove

        Dim la_figure As Integer
        la_figure = 37
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 36)
        End If

    End Sub

    Private Sub XRay_PF_38_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_38.MouseMove

        Dim la_figure As Integer
        la_figure = 38
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 37)
        End If

    End Sub

    Private Sub XRay_PF_39_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_39.MouseMove

        Dim la_figure As Integer
        la_figure = 39
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 38)
        End If

    End Sub

    ''' <summary>
    ''' Figure 40 is the last figure with a hover handler, and 39 is the largest index these
    ''' handlers send to the graph.
    ''' </summary>
    Private Sub XRay_PF_40_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_40.MouseMove

        Dim la_figure As Integer
        la_figure = 40
        Remplit_StatusStrip(la_figure, New PointF(e.X, e.Y))
        If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
            transfert_to_instantgraph_mouse_move(e.X, e.Y, 39)
        End If

    End Sub

    ''' <summary>
    ''' A right-click only records a mark and sends nothing to the graph. Any other button, left or
    ''' middle, forwards the click to the graph using the same n - 1 index as the hover handlers.
    ''' XRay_PF_2 through XRay_PF_15 follow the same rule.
    ''' </summary>
    Private Sub XRay_PF_1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_1.MouseDown

        ' Only the right button is tested. The extra mouse buttons therefore also fall to the Else
        ' branch and reach the graph.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The figure number is stored counted from 1 here, not as the 0-based index sent to
            ' the graph.
            La_Figure_Marque = 1
            ' X and Y can be assigned one at a time because Coord_Marque is a field. If it were a
            ' property, each assignment would change only a returned copy of the Point.
            Coord_Marque.X = e.X
            ' A later right-click on any figure overwrites both the figure number and the point,
            ' so only one mark is held at a time.
            Coord_Marque.Y = e.Y
        Else
            ' The same existence and handle check as in the hover handlers applies, so a click
            ' with no graph shown does nothing beyond the mark logic above.
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
                ' Clicks go through transfert_to_instantgraph, not the _mouse_move variant used by
                ' the hover handlers, but with the same 0-based index. MouseDown is raised for
                ' each press, so a double-click forwards two clicks.
                transfert_to_instantgraph(e.X, e.Y, 0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same branching as figure 1, with mark number 2 and graph index 1.
    ''' </summary>
    Private Sub XRay_PF_2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_2.MouseDown

        ' The right-button test comes first, so a right-click never reaches the graph, even when
        ' one is open.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The mark is stored as 2, while a left click on this figure sends index 1 to the
            ' graph.
            La_Figure_Marque = 2
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
                transfert_to_instantgraph(e.X, e.Y, 1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Figure 3: a right-click stores 3, and other buttons send index 2.
    ''' </summary>
    Private Sub XRay_PF_3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_3.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 3
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
                transfert_to_instantgraph(e.X, e.Y, 2)
            End If
        End If

    End Sub

    Private Sub XRay_PF_4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_4.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 4
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
                transfert_to_instantgraph(e.X, e.Y, 3)
            End If
        End If

    End Sub

    Private Sub XRay_PF_5_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_5.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 5
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
                transfert_to_instantgraph(e.X, e.Y, 4)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Figure 6: a right-click stores 6, and other buttons send index 5.
    ''' </summary>
    Private Sub XRay_PF_6_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_6.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 6
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
                transfert_to_instantgraph(e.X, e.Y, 5)
            End If
        End If

    End Sub

    Private Sub XRay_PF_7_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_7.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 7
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
                transfert_to_instantgraph(e.X, e.Y, 6)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Figure 8: a right-click stores 8, and other buttons send index 7.
    ''' </summary>
    Private Sub XRay_PF_8_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_8.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 8
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
                transfert_to_instantgraph(e.X, e.Y, 7)
            End If
        End If

    End Sub

    Private Sub XRay_PF_9_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_9.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 9
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
                transfert_to_instantgraph(e.X, e.Y, 8)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Figure 10: a right-click stores 10, and other buttons send index 9.
    ''' </summary>
    Private Sub XRay_PF_10_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_10.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 10
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
                transfert_to_instantgraph(e.X, e.Y, 9)
            End If
        End If

    End Sub

    Private Sub XRay_PF_11_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_11.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 11
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
                transfert_to_instantgraph(e.X, e.Y, 10)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Figure 12: a right-click stores 12, and other buttons send index 11.
    ''' </summary>
    Private Sub XRay_PF_12_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_12.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 12
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
                transfert_to_instantgraph(e.X, e.Y, 11)
            End If
        End If

    End Sub

    Private Sub XRay_PF_13_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_13.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 13
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
                transfert_to_instantgraph(e.X, e.Y, 12)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Figure 14: a right-click stores 14, and other buttons send index 13.
    ''' </summary>
    Private Sub XRay_PF_14_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_14.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 14
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
                transfert_to_instantgraph(e.X, e.Y, 13)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Figure 15 is the highest number these MouseDown handlers store in La_Figure_Marque, and 14
    ''' is the highest index they send to the graph.
    ''' </summary>
    Private Sub XRay_PF_15_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XRay_PF_15.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Figure_Marque = 15
            Coord_Marque.X = e.X
            Coord_Marque.Y = e.Y
        Else
            If My.Forms.m_instantgraph IsNot Nothing And instantgraph.IsHandleCreated() Then
                transfert_to_instantgraph(e.X, e.Y, 14)
            End If
        End If

    End Sub

End Class
