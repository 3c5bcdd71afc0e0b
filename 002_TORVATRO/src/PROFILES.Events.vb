' Handlers for the profile form that let the user set background zones, fit or hand-enter the
' background polynomial, pick plot colours and read values under the pointer. They share lo_PROF
' and PRF_Profile, a 1-based index into lo_PROF.les_scans. While Prof_Initialisation is True,
' graph redraws are skipped. Most handlers return at once when lo_PROF is Nothing, and otherwise
' end with PROF_Fit_Bgd, PROF_actualisegraph or drawBGD.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class PROFILES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A background zone bound: the pair is checked and the background of the current profile
    ''' is fitted again on the zones and redrawn.
    ''' </summary>
    Private Sub NUD_bgd_zone_ValueChanged(sender As Object, e As EventArgs) Handles _
            NUD_bgd_sta_0.ValueChanged, NUD_bgd_end_0.ValueChanged, NUD_bgd_sta_1.ValueChanged, NUD_bgd_end_1.ValueChanged, _
            NUD_bgd_sta_2.ValueChanged, NUD_bgd_end_2.ValueChanged, NUD_bgd_sta_3.ValueChanged, NUD_bgd_end_3.ValueChanged, _
            NUD_bgd_sta_4.ValueChanged, NUD_bgd_end_4.ValueChanged
        ' ValueChanged can fire while the designer sets initial values, before the window handle
        ' exists; nothing runs then.
        If Not IsHandleCreated Then Exit Sub
        ' One handler serves all ten controls, so every start/end pair is checked, not only the
        ' one that changed.
        checknud_bgd(NUD_bgd_sta_0, NUD_bgd_end_0)
        checknud_bgd(NUD_bgd_sta_1, NUD_bgd_end_1)
        checknud_bgd(NUD_bgd_sta_2, NUD_bgd_end_2)
        checknud_bgd(NUD_bgd_sta_3, NUD_bgd_end_3)
        checknud_bgd(NUD_bgd_sta_4, NUD_bgd_end_4)
        ' Zone bounds are still checked during initialisation, but the redraw waits until the flag
        ' is cleared.
        If Prof_Initialisation Or lo_PROF Is Nothing Then Exit Sub
        PROF_actualisegraph(PRF_Profile)
    End Sub

    ''' <summary>
    ''' Background zones placed between the peaks found in the region of interest, then fitted.
    ''' </summary>
    Private Sub Btn_Autobgd_Click(sender As Object, e As EventArgs) Handles Btn_Autobgd.Click
        If lo_PROF Is Nothing Then Exit Sub
        Dim init As Boolean = Prof_Initialisation
        ' Raising the flag stops the zone controls that trouvebgd sets from each triggering a
        ' redraw through the zone handler. The caller's value is restored afterwards, and one fit
        ' and draw follow.
        Prof_Initialisation = True
        trouvebgd()
        Prof_Initialisation = init
        PROF_Fit_Bgd(PRF_Profile)
        PROF_actualisegraph(PRF_Profile)
    End Sub

    Private Sub btn_fitbgd_Click(sender As Object, e As EventArgs) Handles btn_fitbgd.Click
        If lo_PROF Is Nothing Then Exit Sub
        PROF_Fit_Bgd(PRF_Profile)
        PROF_actualisegraph(PRF_Profile)
    End Sub

    ''' <summary>
    ''' Shows the background coefficients of the current profile in the boxes where they can be
    ''' set by hand.
    ''' </summary>
    Private Sub CB_Change_Bkg_Coef_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Change_Bkg_Coef.CheckedChanged
        Panel_PROF_Background_Coef.Visible = CB_Change_Bkg_Coef.Checked
        If Not CB_Change_Bkg_Coef.Checked Or lo_PROF Is Nothing Then Exit Sub
        Dim les_NUD() As NumericUpDown = {NUD_Bkg_Coef_0, NUD_Bkg_Coef_1, NUD_Bkg_Coef_2, NUD_Bkg_Coef_3, NUD_Bkg_Coef_4, NUD_Bkg_Coef_5, NUD_Bkg_Coef_6}
        Dim les_pan() As Panel = {Pan_Bkg_Coef_0, Pan_Bkg_Coef_1, Pan_Bkg_Coef_2, Pan_Bkg_Coef_3, Pan_Bkg_Coef_4, Pan_Bkg_Coef_5, Pan_Bkg_Coef_6}
        ' PRF_Profile is 1-based, hence the -1.
        Dim les_coeffs() As Double = lo_PROF.les_scans(PRF_Profile - 1).BkGd_lescoeffs
        For k As Integer = 0 To 6
            ' Only as many panels as there are coefficients are shown; three coefficients show
            ' panels 0 to 2.
            les_pan(k).Visible = les_coeffs IsNot Nothing AndAlso k < les_coeffs.Length
            ' The coefficient is clamped into the control's range because setting Value outside
            ' Minimum..Maximum throws.
            If les_pan(k).Visible Then les_NUD(k).Value = CDec(Math.Max(les_NUD(k).Minimum, Math.Min(les_NUD(k).Maximum, CDec(les_coeffs(k)))))
        Next
        Claque_BkGd_Coeff_2_NUD(PRF_Profile)
    End Sub

    ''' <summary>
    ''' The coefficients set by hand (highest power first) give the background of the current
    ''' profile, drawn without a new fit.
    ''' </summary>
    Private Sub Btn_Bkd_Coef_Apply_Click(sender As Object, e As EventArgs) Handles Btn_Bkd_Coef_Apply.Click
        If lo_PROF Is Nothing Then Exit Sub
        Dim les_NUD() As NumericUpDown = {NUD_Bkg_Coef_0, NUD_Bkg_Coef_1, NUD_Bkg_Coef_2, NUD_Bkg_Coef_3, NUD_Bkg_Coef_4, NUD_Bkg_Coef_5, NUD_Bkg_Coef_6}
        With lo_PROF.les_scans(PRF_Profile - 1)
            If .BkGd_lescoeffs Is Nothing OrElse .BkGd_intens Is Nothing Then Exit Sub
            ' The degree comes from the stored array, so only its first deg+1 boxes are read and
            ' the polynomial keeps its degree.
            Dim deg As Integer = .BkGd_lescoeffs.Length - 1
            For k As Integer = 0 To deg
                .BkGd_lescoeffs(k) = CDbl(les_NUD(k).Value)
            Next
            For i As Integer = 0 To .Nb_Donnees_lu - 1
                Dim val As Double = 0
                ' Horner evaluation with the highest power first: for coefficients {2, 3, 1} at
                ' 2theta 10, val goes 2, 23, 231, which equals 2·100 + 3·10 + 1.
                For k As Integer = 0 To deg
                    val = val * .Deux_theta(i) + .BkGd_lescoeffs(k)
                Next
                .BkGd_intens(i) = CSng(val)
                .BkGd_2theta(i) = .Deux_theta(i)
            Next
        End With
        Claque_BkGd_Coeff_2_NUD(PRF_Profile)
        drawBGD(System.Convert.ToInt32(NUD_interval_bgd.Value))
    End Sub

    Private Sub Btn_color_line_Click(sender As Object, e As EventArgs) Handles Btn_color_line.Click
        If ColorDialogLine.ShowDialog() = DialogResult.OK Then
            ' The chosen colour is kept only in the button's BackColor.
            Btn_color_line.BackColor = ColorDialogLine.Color
            If Not Prof_Initialisation AndAlso lo_PROF IsNot Nothing Then PROF_actualisegraph(PRF_Profile)
        End If
    End Sub

    Private Sub Btn_color_Points_Click(sender As Object, e As EventArgs) Handles Btn_color_Points.Click
        If ColorDialogPoints.ShowDialog() = DialogResult.OK Then
            Btn_color_Points.BackColor = ColorDialogPoints.Color
            If Not Prof_Initialisation AndAlso lo_PROF IsNot Nothing Then PROF_actualisegraph(PRF_Profile)
        End If
    End Sub

    ''' <summary>
    ''' 2theta and intensity under the pointer, in the status strip.
    ''' </summary>
    Private Sub Chart_prof_MouseMove(sender As Object, e As MouseEventArgs) Handles Chart_prof.MouseMove
        Dim hitTestResult As HitTestResult = Chart_prof.HitTest(e.X, e.Y)
        ' PointIndex is negative when the pointer is not on a data point, and the status texts
        ' then keep their last values.
        If hitTestResult.Series IsNot Nothing AndAlso hitTestResult.PointIndex >= 0 Then
            Dim dp As DataPoint = hitTestResult.Series.Points(hitTestResult.PointIndex)
            ToolStripStatusPhase.Text = " | 2Theta= " & dp.XValue.ToString("0.### °")
            ToolStriplocalvaluecurrentmap.Text = " | Intensity:  " & dp.YValues(0).ToString("0.###")
        End If
    End Sub

End Class
