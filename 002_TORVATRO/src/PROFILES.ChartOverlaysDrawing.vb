' Draws overlay series on the profile chart Chart_prof for the scan selected by PRF_Profile, which
' is 1-based and is therefore used as PRF_Profile - 1 into lo_PROF.les_scans. The overlays are a
' Savitzky-Golay smoothed curve, translucent bands over fit ranges, peak marker lines, background
' range bars and the fitted background curve. The smoothed and fitted-background intensities are
' put through the same log or square-root transform as the chart scale, chosen by RB_scale_log and
' RB_scale_rac, so they line up with the plotted data. Band and marker heights come from
' leMAXintens or lemaxdugraph, depending on CB_autoscale. Readdroites copies the peak, background
' and lattice inputs from the form controls into shared arrays and into lo_PROF.les_Phases, unless
' Flag_Lou is set.
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Management
Imports Microsoft.Win32
Imports Accord.Math
Imports Accord.Math.Optimization.Losses
Imports Accord.Statistics
Imports Accord.Statistics.Models.Regression.Linear
Imports System.Drawing.Drawing2D
Imports System.Math
Partial Public Class PROFILES


    ''' <summary>
    ''' Smooths the current scan by calling Savitzky_Golay with the polynomial degree and window
    ''' size taken from the combo box, then plots lo_PROF.I_Smooth against the scan's Deux_theta in
    ''' a series named "Smooth".
    ''' </summary>
    Private Sub draw_smooth()

        ' The empty Catch also swallows the error Series.Add raises when a series named "Smooth"
        ' already exists, so a repeated call reuses that series. Any exception from Savitzky_Golay
        ' is swallowed too, and the drawing code below still runs.
        Try

            ' The text must match one of these strings exactly. "none", or any other text, leaves
            ' the sub before any series is touched, so an earlier "Smooth" curve stays as it was.
            Select Case CB_PROF_Smooth_Options.Text
                Case Is = "none"
                    Exit Sub
                Case "deg : 2, pts : 5"
                    ' For example, "deg : 2, pts : 5" fits a quadratic over a 5-point moving
                    ' window.
                    lo_PROF.Savitzky_Golay(PRF_Profile - 1, 2, 5)
                Case "deg : 2, pts : 7"
                    lo_PROF.Savitzky_Golay(PRF_Profile - 1, 2, 7)
                Case "deg : 2, pts : 9"
                    lo_PROF.Savitzky_Golay(PRF_Profile - 1, 2, 9)
                Case "deg : 4, pts : 7"
                    lo_PROF.Savitzky_Golay(PRF_Profile - 1, 4, 7)
                Case "deg : 4, pts : 9"
                    lo_PROF.Savitzky_Golay(PRF_Profile - 1, 4, 9)

                Case Else
                    Exit Sub
            End Select

            Chart_prof.Series.Add("Smooth")
        Catch ex As Exception

        End Try

        ' These settings sit outside the Try, so they run whenever the Select did not exit.
        Chart_prof.Series("Smooth").Color = Color.DodgerBlue

        Chart_prof.Series("Smooth").ChartType = SeriesChartType.FastLine
        Chart_prof.Series("Smooth").BorderWidth = 3

        ' The transform is applied in place to I_Smooth, so the array holds transformed values
        ' after this call. Math.Log gives -Infinity for 0 and NaN for negative values.
        If RB_scale_log.Checked Then
            ' The loop runs to BIN_nbval - 1, so I_Smooth must hold at least BIN_nbval values.
            For i = 0 To BIN_nbval - 1
                lo_PROF.I_Smooth(i) = CSng(Math.Log(lo_PROF.I_Smooth(i)))
            Next
        End If

        If RB_scale_rac.Checked Then
            For i = 0 To BIN_nbval - 1
                lo_PROF.I_Smooth(i) = CSng(Math.Sqrt(lo_PROF.I_Smooth(i)))
            Next
        End If

        ' DataBindXY replaces any points already in the series, so a redraw does not stack old
        ' points.
        Chart_prof.Series("Smooth").Points.DataBindXY(lo_PROF.les_scans(PRF_Profile - 1).Deux_theta, lo_PROF.I_Smooth)


    End Sub
    ''' <summary>
    ''' Draws a translucent filled band from thetai to thetaf whose height is the current graph
    ''' maximum.
    ''' </summary>
    Private Sub drawfitlim(n As Integer, thetai As Single, thetaf As Single, couleur As Color)
        ' n indique le numero de la plage

        Dim lemaxdugraph2 As Single
        ' With autoscale on, the band reaches the highest intensity (leMAXintens); otherwise it
        ' reaches the fixed graph maximum (lemaxdugraph).
        If CB_autoscale.Checked = True Then
            lemaxdugraph2 = leMAXintens
        Else
            lemaxdugraph2 = lemaxdugraph
        End If
        ' Nothing is drawn when the height is 0.1 or less, for example while no data is plotted.
        If lemaxdugraph2 > 0.1 Then

            ' Each call adds a new unnamed series, so every call adds one more series to the
            ' chart.
            Dim ser14 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
            ser14.ChartType = SeriesChartType.Area
            ser14.Points.AddXY(thetai, lemaxdugraph2)
            ser14.Points.AddXY(thetaf, lemaxdugraph2)
            ' An alpha of 64 out of 255 gives roughly 25% opacity, so the profile stays visible
            ' under the band.
            ser14.Color = Color.FromArgb(64, couleur.R, couleur.G, couleur.B)
            ' The string "2" is converted implicitly to the Integer 2.
            ser14.BorderWidth = "2"
            Chart_prof.Series.Add(ser14)
        End If

    End Sub
    ''' <summary>
    ''' Draws a peak marker at theta, using the same height rule and 0.1 threshold as drawfitlim.
    ''' </summary>
    Private Sub draw_Line_Peak(n As Integer, theta As Single, couleur As Color)

        Dim lemaxdugraph2 As Single
        If CB_autoscale.Checked = True Then
            lemaxdugraph2 = leMAXintens
        Else
            lemaxdugraph2 = lemaxdugraph
        End If
        If lemaxdugraph2 > 0.1 Then

            Dim serpics As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
            serpics.ChartType = SeriesChartType.Line
            ' The line goes from (theta - 0.01, 0) to (theta, max). For theta = 30 it runs from
            ' (29.99, 0) to (30, max), which is nearly vertical.
            serpics.Points.AddXY(theta - 0.01, 0)
            serpics.Points.AddXY(theta, lemaxdugraph2)
            ' Alpha 255 makes the marker fully opaque, unlike the translucent fit bands.
            serpics.Color = Color.FromArgb(255, couleur.R, couleur.G, couleur.B)
            serpics.BorderWidth = "2"
            Chart_prof.Series.Add(serpics)
        End If

    End Sub
    ''' <summary>
    ''' Draws background ranges 1 to n as thick horizontal bars at 20% of the visible Y range, then
    ''' plots the fitted background curve. The outer If means n = 0 draws nothing.
    ''' </summary>
    Private Sub drawBGD(n As Integer)

        'n indique le numero de la plage de bgd

        If n > 0 AndAlso lo_PROF IsNot Nothing Then

            ' Fit_Bgd runs only when either fitted array is still missing, so an existing fit is
            ' reused.
            If lo_PROF.les_scans(PRF_Profile - 1).BkGd_2theta Is Nothing Or lo_PROF.les_scans(PRF_Profile - 1).BkGd_intens Is Nothing Then
                lo_PROF.les_scans(PRF_Profile - 1).Fit_Bgd()
            End If

            'On retire les segments si on en a dejà dessiné
            Try
                Chart_prof.Series("bgd1").Points.RemoveAt(1)
                Chart_prof.Series("bgd1").Points.RemoveAt(0)

                Chart_prof.Series("bgd2").Points.RemoveAt(1)
                Chart_prof.Series("bgd2").Points.RemoveAt(0)

                Chart_prof.Series("bgd3").Points.RemoveAt(1)
                Chart_prof.Series("bgd3").Points.RemoveAt(0)

                Chart_prof.Series("bgd4").Points.RemoveAt(1)
                Chart_prof.Series("bgd4").Points.RemoveAt(0)

                Chart_prof.Series("bgd5").Points.RemoveAt(1)
                Chart_prof.Series("bgd5").Points.RemoveAt(0)
                Chart_prof.Series("fitbgd").Points.RemoveAt(1)
                Chart_prof.Series("fitbgd").Points.RemoveAt(0)
            Catch ex As Exception
            End Try
            ' Series.Add raises an error for a name already in use. Because bgd1 comes first, an
            ' existing bgd1 skips every later Add, so the six series are expected to exist
            ' together.
            Try
                Chart_prof.Series.Add("bgd1")
                Chart_prof.Series.Add("bgd2")
                Chart_prof.Series.Add("bgd3")
                Chart_prof.Series.Add("bgd4")
                Chart_prof.Series.Add("bgd5")
                Chart_prof.Series.Add("fitbgd")
            Catch ex As Exception
            End Try

            Chart_prof.Series("bgd1").Color = Color.FromArgb(128, 255, 0, 0)
            Chart_prof.Series("bgd2").Color = Color.FromArgb(128, 255, 0, 0)
            Chart_prof.Series("bgd3").Color = Color.FromArgb(128, 255, 0, 0)
            Chart_prof.Series("bgd4").Color = Color.FromArgb(128, 255, 0, 0)
            Chart_prof.Series("bgd5").Color = Color.FromArgb(128, 255, 0, 0)

            ' The ranges use alpha 64 and the fitted curve uses alpha 128, so the curve shows more
            ' strongly than the bars.
            Chart_prof.Series("bgd1").Color = Color.FromArgb(64, Color.GreenYellow.R, Color.GreenYellow.G, Color.GreenYellow.B)
            Chart_prof.Series("bgd2").Color = Color.FromArgb(64, Color.GreenYellow.R, Color.GreenYellow.G, Color.GreenYellow.B)
            Chart_prof.Series("bgd3").Color = Color.FromArgb(64, Color.GreenYellow.R, Color.GreenYellow.G, Color.GreenYellow.B)
            Chart_prof.Series("bgd4").Color = Color.FromArgb(64, Color.GreenYellow.R, Color.GreenYellow.G, Color.GreenYellow.B)
            Chart_prof.Series("bgd5").Color = Color.FromArgb(64, Color.GreenYellow.R, Color.GreenYellow.G, Color.GreenYellow.B)
            Chart_prof.Series("fitbgd").Color = Color.FromArgb(128, Color.GreenYellow.R, Color.GreenYellow.G, Color.GreenYellow.B)


            ' A StepLine through two points at the same Y, drawn with width 12, appears as a thick
            ' horizontal bar from the range start to the range end.
            Chart_prof.Series("bgd1").ChartType = SeriesChartType.StepLine
            Chart_prof.Series("bgd2").ChartType = SeriesChartType.StepLine
            Chart_prof.Series("bgd3").ChartType = SeriesChartType.StepLine
            Chart_prof.Series("bgd4").ChartType = SeriesChartType.StepLine
            Chart_prof.Series("bgd5").ChartType = SeriesChartType.StepLine
            Chart_prof.Series("fitbgd").ChartType = SeriesChartType.FastLine

            Chart_prof.Series("bgd1").BorderWidth = "12"
            Chart_prof.Series("bgd2").BorderWidth = "12"
            Chart_prof.Series("bgd3").BorderWidth = "12"
            Chart_prof.Series("bgd4").BorderWidth = "12"
            Chart_prof.Series("bgd5").BorderWidth = "12"
            Chart_prof.Series("fitbgd").BorderWidth = "4"

            Dim maxIntensity As Single
            Dim minIntensity As Single

            ' Reads the visible Y window of the chart, with negative bounds clamped to 0, so the
            ' bars follow zoom.
            minIntensity = Max(0, Chart_prof.ChartAreas(0).AxisY.ScaleView.ViewMinimum)
            maxIntensity = Max(0, Chart_prof.ChartAreas(0).AxisY.ScaleView.ViewMaximum)


            ' Each label falls through to the labels below it, so n = 3 draws ranges 3, 2 and 1
            ' and then the fitted curve. A value above 5 matches no case and continues at label 5,
            ' so all five ranges are drawn.
            Select Case n
                Case 5
                    GoTo 5
                Case 4
                    GoTo 4
                Case 3
                    GoTo 3
                Case 2
                    GoTo 2
                Case 1
                    GoTo 1
                Case 0
                    GoTo 0
            End Select
5:
            ' Bar height example: a view of 0 to 1000 gives 0 + 0.2 * 1000 + 0.5 = 200.5. The
            ' series bgdK reads the controls numbered K - 1.
            Chart_prof.Series("bgd5").Points.AddXY(CDbl(NUD_bgd_sta_4.Value), minIntensity + 0.2 * (maxIntensity - minIntensity) + 0.5)
            Chart_prof.Series("bgd5").Points.AddXY(CDbl(NUD_bgd_end_4.Value), minIntensity + 0.2 * (maxIntensity - minIntensity) + 0.5)
4:
            Chart_prof.Series("bgd4").Points.AddXY(CDbl(NUD_bgd_sta_3.Value), minIntensity + 0.2 * (maxIntensity - minIntensity) + 0.5)
            Chart_prof.Series("bgd4").Points.AddXY(CDbl(NUD_bgd_end_3.Value), minIntensity + 0.2 * (maxIntensity - minIntensity) + 0.5)
3:
            Chart_prof.Series("bgd3").Points.AddXY(CDbl(NUD_bgd_sta_2.Value), minIntensity + 0.2 * (maxIntensity - minIntensity) + 0.5)
            Chart_prof.Series("bgd3").Points.AddXY(CDbl(NUD_bgd_end_2.Value), minIntensity + 0.2 * (maxIntensity - minIntensity) + 0.5)
2:
            Chart_prof.Series("bgd2").Points.AddXY(CDbl(NUD_bgd_sta_1.Value), minIntensity + 0.2 * (maxIntensity - minIntensity) + 0.5)
            Chart_prof.Series("bgd2").Points.AddXY(CDbl(NUD_bgd_end_1.Value), minIntensity + 0.2 * (maxIntensity - minIntensity) + 0.5)
1:
            Chart_prof.Series("bgd1").Points.AddXY(CDbl(NUD_bgd_sta_0.Value), minIntensity + 0.2 * (maxIntensity - minIntensity) + 0.5)
            Chart_prof.Series("bgd1").Points.AddXY(CDbl(NUD_bgd_end_0.Value), minIntensity + 0.2 * (maxIntensity - minIntensity) + 0.5)

            ' The array is replaced right away by the clone, so its final length is that of
            ' BkGd_intens. The loops still index up to Nb_Donnees_lu - 1.
            Dim intens(0 To lo_PROF.Nb_Donnees_lu - 1) As Single

            intens = lo_PROF.les_scans(PRF_Profile - 1).BkGd_intens.Clone
            ' The transformed values come from BkGd_intens and go into the copy, so the stored fit
            ' stays untransformed. draw_smooth, by contrast, transforms I_Smooth in place.
            If RB_scale_log.Checked Then
                For i = 0 To lo_PROF.Nb_Donnees_lu - 1
                    intens(i) = CSng(Math.Log(lo_PROF.les_scans(PRF_Profile - 1).BkGd_intens(i)))
                Next
            End If

            If RB_scale_rac.Checked Then
                For i = 0 To lo_PROF.Nb_Donnees_lu - 1
                    intens(i) = CSng(Math.Sqrt(lo_PROF.les_scans(PRF_Profile - 1).BkGd_intens(i)))
                Next
            End If

            ' The fitted curve is plotted against BkGd_2theta, not against the scan's Deux_theta.
            Chart_prof.Series("fitbgd").Points.DataBindXY(lo_PROF.les_scans(PRF_Profile - 1).BkGd_2theta, intens)

0:
        End If

    End Sub
    ''' <summary>
    ''' Copies all peak, background and phase inputs from the form into shared arrays. When Flag_Lou
    ''' is True nothing is copied, and the arrays keep their previous values.
    ''' </summary>
    Private Sub Readdroites()

        If Not Flag_Lou Then
            ' Indices 0 to 9 hold the ten peak ranges; the start and end angles are stored as
            ' Single.
            thetai(0) = CSng(NUD_pic_sta_0.Value)
            thetai(1) = CSng(NUD_pic_sta_1.Value)
            thetai(2) = CSng(NUD_pic_sta_2.Value)
            thetai(3) = CSng(NUD_pic_sta_3.Value)
            thetai(4) = CSng(NUD_pic_sta_4.Value)
            thetai(5) = CSng(NUD_pic_sta_5.Value)
            thetai(6) = CSng(NUD_pic_sta_6.Value)
            thetai(7) = CSng(NUD_pic_sta_7.Value)
            thetai(8) = CSng(NUD_pic_sta_8.Value)
            thetai(9) = CSng(NUD_pic_sta_9.Value)
            thetaf(0) = CSng(NUD_pic_end_0.Value)
            thetaf(1) = CSng(NUD_pic_end_1.Value)
            thetaf(2) = CSng(NUD_pic_end_2.Value)
            thetaf(3) = CSng(NUD_pic_end_3.Value)
            thetaf(4) = CSng(NUD_pic_end_4.Value)
            thetaf(5) = CSng(NUD_pic_end_5.Value)
            thetaf(6) = CSng(NUD_pic_end_6.Value)
            thetaf(7) = CSng(NUD_pic_end_7.Value)
            thetaf(8) = CSng(NUD_pic_end_8.Value)
            thetaf(9) = CSng(NUD_pic_end_9.Value)
            ' The h, k and l values are assigned without CSng, so the Decimal Value is converted
            ' implicitly to the element type of these arrays.
            Xh(0) = NUD_h_0.Value
            Xh(1) = NUD_h_1.Value
            Xh(2) = NUD_h_2.Value
            Xh(3) = NUD_h_3.Value
            Xh(4) = NUD_h_4.Value
            Xh(5) = NUD_h_5.Value
            Xh(6) = NUD_h_6.Value
            Xh(7) = NUD_h_7.Value
            Xh(8) = NUD_h_8.Value
            Xh(9) = NUD_h_9.Value
            Xk(0) = NUD_k_0.Value
            Xk(1) = NUD_k_1.Value
            Xk(2) = NUD_k_2.Value
            Xk(3) = NUD_k_3.Value
            Xk(4) = NUD_k_4.Value
            Xk(5) = NUD_k_5.Value
            Xk(6) = NUD_k_6.Value
            Xk(7) = NUD_k_7.Value
            Xk(8) = NUD_k_8.Value
            Xk(9) = NUD_k_9.Value
            Xl(0) = NUD_l_0.Value
            Xl(1) = NUD_l_1.Value
            Xl(2) = NUD_l_2.Value
            Xl(3) = NUD_l_3.Value
            Xl(4) = NUD_l_4.Value
            Xl(5) = NUD_l_5.Value
            Xl(6) = NUD_l_6.Value
            Xl(7) = NUD_l_7.Value
            Xl(8) = NUD_l_8.Value
            Xl(9) = NUD_l_9.Value
            ' Background bounds use indices 0 to 4, the same controls that drawBGD reads for bgd1
            ' to bgd5.
            borne_inf_bdf(0) = CSng(NUD_bgd_sta_0.Value)
            borne_inf_bdf(1) = CSng(NUD_bgd_sta_1.Value)
            borne_inf_bdf(2) = CSng(NUD_bgd_sta_2.Value)
            borne_inf_bdf(3) = CSng(NUD_bgd_sta_3.Value)
            borne_inf_bdf(4) = CSng(NUD_bgd_sta_4.Value)
            borne_sup_bdf(0) = CSng(NUD_bgd_end_0.Value)
            borne_sup_bdf(1) = CSng(NUD_bgd_end_1.Value)
            borne_sup_bdf(2) = CSng(NUD_bgd_end_2.Value)
            borne_sup_bdf(3) = CSng(NUD_bgd_end_3.Value)
            borne_sup_bdf(4) = CSng(NUD_bgd_end_4.Value)
            ' Each peak range takes its color from the BackColor of its matching button.
            couleurdroites(0) = btn_prof_1.BackColor
            couleurdroites(1) = btn_prof_2.BackColor
            couleurdroites(2) = btn_prof_3.BackColor
            couleurdroites(3) = btn_prof_4.BackColor
            couleurdroites(4) = btn_prof_5.BackColor
            couleurdroites(5) = btn_prof_6.BackColor
            couleurdroites(6) = btn_prof_7.BackColor
            couleurdroites(7) = btn_prof_8.BackColor
            couleurdroites(8) = btn_prof_9.BackColor
            couleurdroites(9) = btn_prof_10.BackColor
            ' Array index 0 is filled from the controls with suffix _1. The same offset applies to
            ' the other three phases.
            sya(0) = CSng(NUD_a_1.Value)
            syb(0) = CSng(NUD_b_1.Value)
            syc(0) = CSng(NUD_c_1.Value)
            syal(0) = CSng(NUD_alpha_1.Value)
            sybe(0) = CSng(NUD_beta_1.Value)
            syga(0) = CSng(NUD_gamma_1.Value)
            SF(0) = CSng(NUD_SF_1.Value)
            ' The same lattice values are written into les_Phases, so the sy* arrays and the phase
            ' objects agree after this call.
            lo_PROF.les_Phases(0).latt_a = CSng(NUD_a_1.Value)
            lo_PROF.les_Phases(0).Latt_b = CSng(NUD_b_1.Value)
            lo_PROF.les_Phases(0).latt_c = CSng(NUD_c_1.Value)
            lo_PROF.les_Phases(0).latt_al = CSng(NUD_alpha_1.Value)
            lo_PROF.les_Phases(0).latt_be = CSng(NUD_beta_1.Value)
            lo_PROF.les_Phases(0).latt_ga = CSng(NUD_gamma_1.Value)
            sya(1) = CSng(NUD_a_2.Value)
            syb(1) = CSng(NUD_b_2.Value)
            syc(1) = CSng(NUD_c_2.Value)
            syal(1) = CSng(NUD_alpha_2.Value)
            sybe(1) = CSng(NUD_beta_2.Value)
            syga(1) = CSng(NUD_gamma_2.Value)
            SF(1) = CSng(NUD_SF_2.Value)
            lo_PROF.les_Phases(1).latt_a = CSng(NUD_a_2.Value)
            lo_PROF.les_Phases(1).Latt_b = CSng(NUD_b_2.Value)
            lo_PROF.les_Phases(1).latt_c = CSng(NUD_c_2.Value)
            lo_PROF.les_Phases(1).latt_al = CSng(NUD_alpha_2.Value)
            lo_PROF.les_Phases(1).latt_be = CSng(NUD_beta_2.Value)
            lo_PROF.les_Phases(1).latt_ga = CSng(NUD_gamma_2.Value)
            sya(2) = CSng(NUD_a_3.Value)
            syb(2) = CSng(NUD_b_3.Value)
            syc(2) = CSng(NUD_c_3.Value)
            syal(2) = CSng(NUD_alpha_3.Value)
            sybe(2) = CSng(NUD_beta_3.Value)
            syga(2) = CSng(NUD_gamma_3.Value)
            SF(2) = CSng(NUD_SF_3.Value)
            lo_PROF.les_Phases(2).latt_a = CSng(NUD_a_3.Value)
            lo_PROF.les_Phases(2).Latt_b = CSng(NUD_b_3.Value)
            lo_PROF.les_Phases(2).latt_c = CSng(NUD_c_3.Value)
            lo_PROF.les_Phases(2).latt_al = CSng(NUD_alpha_3.Value)
            lo_PROF.les_Phases(2).latt_be = CSng(NUD_beta_3.Value)
            lo_PROF.les_Phases(2).latt_ga = CSng(NUD_gamma_3.Value)
            sya(3) = CSng(NUD_a_4.Value)
            syb(3) = CSng(NUD_b_4.Value)
            syc(3) = CSng(NUD_c_4.Value)
            syal(3) = CSng(NUD_alpha_4.Value)
            sybe(3) = CSng(NUD_beta_4.Value)
            syga(3) = CSng(NUD_gamma_4.Value)
            SF(3) = CSng(NUD_SF_4.Value)
            lo_PROF.les_Phases(3).latt_a = CSng(NUD_a_4.Value)
            lo_PROF.les_Phases(3).Latt_b = CSng(NUD_b_4.Value)
            lo_PROF.les_Phases(3).latt_c = CSng(NUD_c_4.Value)
            lo_PROF.les_Phases(3).latt_al = CSng(NUD_alpha_4.Value)
            lo_PROF.les_Phases(3).latt_be = CSng(NUD_beta_4.Value)
            lo_PROF.les_Phases(3).latt_ga = CSng(NUD_gamma_4.Value)
            ' Peak intensity, FWHM and phase number are read per range, using the same 0 to 9
            ' indexing as thetai and thetaf.
            picintens(0) = CSng(NUD_intens_0.Value)
            picintens(1) = CSng(NUD_intens_1.Value)
            picintens(2) = CSng(NUD_intens_2.Value)
            picintens(3) = CSng(NUD_intens_3.Value)
            picintens(4) = CSng(NUD_intens_4.Value)
            picintens(5) = CSng(NUD_intens_5.Value)
            picintens(6) = CSng(NUD_intens_6.Value)
            picintens(7) = CSng(NUD_intens_7.Value)
            picintens(8) = CSng(NUD_intens_8.Value)
            picintens(9) = CSng(NUD_intens_9.Value)
            FWHM(0) = CSng(NUD_FWHM_0.Value)
            FWHM(1) = CSng(NUD_FWHM_1.Value)
            FWHM(2) = CSng(NUD_FWHM_2.Value)
            FWHM(3) = CSng(NUD_FWHM_3.Value)
            FWHM(4) = CSng(NUD_FWHM_4.Value)
            FWHM(5) = CSng(NUD_FWHM_5.Value)
            FWHM(6) = CSng(NUD_FWHM_6.Value)
            FWHM(7) = CSng(NUD_FWHM_7.Value)
            FWHM(8) = CSng(NUD_FWHM_8.Value)
            FWHM(9) = CSng(NUD_FWHM_9.Value)
            ' picPhase is assigned the Decimal Value without CSng, like Xh, Xk and Xl.
            picPhase(0) = NUD_Ph_0.Value
            picPhase(1) = NUD_Ph_1.Value
            picPhase(2) = NUD_Ph_2.Value
            picPhase(3) = NUD_Ph_3.Value
            picPhase(4) = NUD_Ph_4.Value
            picPhase(5) = NUD_Ph_5.Value
            picPhase(6) = NUD_Ph_6.Value
            picPhase(7) = NUD_Ph_7.Value
            picPhase(8) = NUD_Ph_8.Value
            picPhase(9) = NUD_Ph_9.Value

        End If
    End Sub

End Class
