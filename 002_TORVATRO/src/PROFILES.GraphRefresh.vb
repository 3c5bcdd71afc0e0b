' Rebuilds the profile display for one scan. It sets the title label, converts the scan's
' 2θ/intensity data and the summed profile to linear, square-root or log scale, and plots them
' with shaded bands outside the region of interest. A second chart shows the whole summed profile
' with the main chart's visible 2θ window highlighted, and peak annotations, integration limits
' and peak lines are added according to checkboxes. In fitting mode it loads each phase's stored
' parameters into the numeric controls and writes the region of interest and per-peak fit data
' back into the scan, then other form methods redraw the smoothing, background and fit curves. Any
' exception during plotting ends in a single generic message box.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Math
Partial Public Class PROFILES
    Inherits Form

    ''' <summary>
    ''' Num_Profile is 1-based: scan n lives at les_scans(n - 1), and 0 means no scan is selected,
    ''' in which case only the title is refreshed before the method exits.
    ''' </summary>
    Private Sub PROF_actualisegraph(Num_Profile As Integer)

        '*************************************************************************
        '   Redraws the chart of the current profile
        '*************************************************************************

        Dim y As Integer

        ' Skips all work while the Prof_Initialisation flag is set, so control events fired during
        ' setup do not redraw a half-loaded profile.
        If Prof_Initialisation Then Exit Sub

        '**********************************************************************************************
        '   label title  and time stamp

        lbl_title.Text = FileSansExt & " / scan: " & Num_Profile.ToString & ", out of: " & lo_PROF.Nb_Scans.ToString

        ' Elapsed time since the first scan is appended only when the current scan's TimeStamp
        ' exceeds 1,600,000 (1000^2 * 1.6); e.g. timestamps 1,600,100 for scan 1 and 1,600,102.5
        ' for the current scan give " at 2.500s".
        If Num_Profile > 0 AndAlso lo_PROF.les_scans(Num_Profile - 1).TimeStamp > 1000 ^ 2 * 1.6 Then
            lbl_title.Text += " at " & (lo_PROF.les_scans(Num_Profile - 1).TimeStamp - lo_PROF.les_scans(0).TimeStamp).ToString("#0.000") & "s"
        End If

        ' When type_gonio is 101 and type_detector is 0 or 1, the title is rebuilt without the
        ' time stamp; other detector values keep the title built above.
        If lo_PROF.type_gonio = 101 Then
            If lo_PROF.type_detector = 0 Then
                lbl_title.Text = FileSansExt & ", raw data set,   scan: " & Num_Profile.ToString & ", out of: " & lo_PROF.Nb_Scans.ToString
            End If
            If lo_PROF.type_detector = 1 Then
                lbl_title.Text = FileSansExt & ", smooth data set,   scan: " & Num_Profile.ToString & ", out of: " & lo_PROF.Nb_Scans.ToString
            End If
        End If

        lbl_title.Visible = True

        '****************************************************
        If Num_Profile = 0 Then
            Exit Sub
        End If
        '************************************************************************************
        '   BUILDING OF THE DESIRED  CHART
        '************************************************************************************

        Try

            ' Series and legends are cleared so the numeric series indexes 0 to 3 used below
            ' always refer to the series added in this call.
            Chart_prof.Series.Clear()
            Chart_prof.Legends.Clear()

            ' Series 0 carries the current scan's intensities, series 1 the summed profile on the
            ' secondary axis, and series 2 and 3 the shaded bands outside the region of interest.
            Chart_prof.Series.Add(0)
            Chart_prof.BackColor = Color.Transparent
            Dim maxintensityprofile(), TwoTheta(), sum() As Single, linewidth As Integer

            ' Line width is at least 1 pixel and sets both the column width (PixelPointWidth) and
            ' the line thickness, so the same control serves histogram and line styles.
            linewidth = System.Convert.ToInt32(Max(1, NUD_linewidth.Value))
            Chart_prof.Series(0)("PixelPointWidth") = linewidth.ToString()
            Chart_prof.Series(0).BorderWidth = linewidth
            Chart_prof.Series(0).ToolTip = "#VALY{0.0} | #VALX{0.000}°"

            Chart_prof.Series.Add(1)
            Chart_prof.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
            Chart_prof.Series(1).ToolTip = "#VALY{0.0} | #VALX{0.000}°"

            ' Arrays are sized to the number of points read in the current scan; the summed
            ' profile is read at the same positions, so it must hold at least that many points.
            ReDim maxintensityprofile(lo_PROF.les_scans(Num_Profile - 1).Nb_Donnees_lu - 1)
            ReDim TwoTheta(lo_PROF.les_scans(Num_Profile - 1).Nb_Donnees_lu - 1)
            ReDim sum(lo_PROF.les_scans(Num_Profile - 1).Nb_Donnees_lu - 1)

            'computes data in linear, square root or log scale, for the current, and lo_PROF.La_Somme integrated profile

            If RB_scale_rac.Checked Then
                For y = 0 To lo_PROF.les_scans(Num_Profile - 1).Nb_Donnees_lu - 1
                    TwoTheta(y) = lo_PROF.les_scans(Num_Profile - 1).Deux_theta(y) ' x donne les angles
                    ' Intensities are floored at 0.001 before the square root, e.g. 0 becomes
                    ' sqrt(0.001) ≈ 0.032 and 100 becomes 10; the summed value is taken without
                    ' the floor.
                    maxintensityprofile(y) = Math.Max(0.001, lo_PROF.les_scans(Num_Profile - 1).X_intensTOUT(y)) ' y donne les intensités

                    sum(y) = lo_PROF.La_Somme.X_intensTOUT(y)

                    maxintensityprofile(y) = Sqrt(maxintensityprofile(y))
                    sum(y) = Sqrt(lo_PROF.La_Somme.X_intensTOUT(y))
                Next y
            ElseIf RB_scale_log.Checked Then
                For y = 0 To lo_PROF.les_scans(Num_Profile - 1).Nb_Donnees_lu - 1
                    TwoTheta(y) = lo_PROF.les_scans(Num_Profile - 1).Deux_theta(y) ' x donne les angles
                    maxintensityprofile(y) = Math.Max(0.001, lo_PROF.les_scans(Num_Profile - 1).X_intensTOUT(y)) ' y donne les intensités
                    sum(y) = lo_PROF.La_Somme.X_intensTOUT(y)
                    ' In log scale a floored intensity of 0.1 or less is plotted as 0, together
                    ' with the sum at that point; e.g. 100 gives ln 100 ≈ 4.61, while 0.05 gives
                    ' 0.
                    If maxintensityprofile(y) > 0.1 Then
                        maxintensityprofile(y) = Log(maxintensityprofile(y))
                        sum(y) = Log(lo_PROF.La_Somme.X_intensTOUT(y))
                    Else
                        maxintensityprofile(y) = 0
                        sum(y) = 0
                    End If
                Next y
            ElseIf RB_scale_lin.Checked Then
                For y = 0 To lo_PROF.les_scans(Num_Profile - 1).Nb_Donnees_lu - 1
                    TwoTheta(y) = lo_PROF.les_scans(Num_Profile - 1).Deux_theta(y) ' x donne les angles
                    ' Linear scale keeps intensities as read apart from the 0.001 floor, and
                    ' copies the summed profile unchanged.
                    maxintensityprofile(y) = Math.Max(0.001, lo_PROF.les_scans(Num_Profile - 1).X_intensTOUT(y)) ' y donne les intensités
                    sum(y) = lo_PROF.La_Somme.X_intensTOUT(y)
                Next y

            End If
            ' The maximum of the scaled intensities and the 2θ extremes feed the axis limits and y
            ' scaling set further down.
            lemaxdugraph = Accord.Math.Matrix.Max(maxintensityprofile)
            lemax2theta = Accord.Math.Matrix.Max(TwoTheta)
            lemin2theta = Accord.Math.Matrix.Min(TwoTheta)

            Chart_prof.Series.Add(2)
            Chart_prof.Series.Add(3)
            ' Series 2 spans from 2θ = -50 to the region-of-interest start and series 3 from its
            ' end to 50° past the last angle, both at height leMAXintens + 5, so their area fill
            ' shades everything outside the region.
            Chart_prof.Series(2).Points.AddXY(-50, leMAXintens + 5)
            Chart_prof.Series(2).Points.AddXY(CDbl(NUD_Interest_min.Value), leMAXintens + 5)
            Chart_prof.Series(3).Points.AddXY(CDbl(NUD_Interest_max.Value), leMAXintens + 5)
            Chart_prof.Series(3).Points.AddXY(lo_PROF.les_scans(Num_Profile - 1).Deux_theta(lo_PROF.les_scans(Num_Profile - 1).Nb_Donnees_lu - 1) + 50, leMAXintens + 5)

            ' Alpha 75 makes the shading translucent black so the profile stays visible beneath
            ' it.
            Chart_prof.Series(2).Color = Color.FromArgb(75, 0, 0, 0)
            Chart_prof.Series(3).Color = Color.FromArgb(75, 0, 0, 0)

            Chart_prof.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Area
            Chart_prof.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Area
            Chart_prof.Series(2).BorderWidth = "2"
            Chart_prof.Series(3).BorderWidth = "2"
            Chart_prof.Series(2).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
            Chart_prof.Series(3).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash

            '****************************************************
            'computes data in linear, square root or log scale for lo_PROF.Moy_prof_background in the scale shosen by the cases to check on the screen
            PROF_Fit_Bgd(Num_Profile)

            ' After background fitting, log values are recomputed with points at or below 0.1 set
            ' to NaN (square root of -1) instead of 0, and the graph maximum is taken again from
            ' these values.
            If RB_scale_log.Checked Then
                For y = 0 To lo_PROF.Nb_Donnees_lu - 1
                    maxintensityprofile(y) = Math.Max(0.001, lo_PROF.les_scans(Num_Profile - 1).X_intensTOUT(y)) ' y donne les intensités
                    If maxintensityprofile(y) > 0.1 Then
                        maxintensityprofile(y) = Log(maxintensityprofile(y))
                        sum(y) = Log(lo_PROF.La_Somme.X_intensTOUT(y))
                    Else
                        maxintensityprofile(y) = Sqrt(-1)
                        sum(y) = Sqrt(-1)
                    End If
                Next y
            End If
            lemaxdugraph = Accord.Math.Matrix.Max(maxintensityprofile)

            '****************************************************
            'builds the summed profile
            Chart_prof_sum.Series.Clear()

            ' The summed-profile chart gets the whole sum as series 0, with the same x limits as
            ' the main chart: the 2θ range padded by 1° on each side and rounded to two decimals.
            Chart_prof_sum.Series.Add(0)
            Chart_prof_sum.Series(0).Points.DataBindXY(TwoTheta, sum)
            Chart_prof_sum.Series(0).Color = Color.DodgerBlue
            Chart_prof_sum.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
            Chart_prof_sum.ChartAreas(0).AxisX.Minimum = Round(lemin2theta - 1, 2)
            Chart_prof_sum.ChartAreas(0).AxisX.IntervalAutoMode = -1
            Chart_prof_sum.ChartAreas(0).AxisX.LabelStyle.Format = "#.00"
            Chart_prof_sum.ChartAreas(0).AxisX.Maximum = Round(lemax2theta + 1, 2)
            Chart_prof_sum.ChartAreas(0).AxisY.Minimum = 0
            '****************************************************

            'corrective code adon 23 april 2019 :
            Dim zoomAxisMin, zoomAxisMax As Single
            ' The main chart's currently visible 2θ window, clamped at 0, decides which part of
            ' the sum is highlighted.
            zoomAxisMin = Max(CSng(Chart_prof.ChartAreas(0).AxisX.ScaleView.ViewMinimum), 0)
            zoomAxisMax = Max(CSng(Chart_prof.ChartAreas(0).AxisX.ScaleView.ViewMaximum), 0)

            Chart_prof_sum.Series.Add(1)

            ' BLOC ADAPTE DU  7 JANVIER 2021
            'add of the zoom control in the integrated profile  sum
            ' select the scan indexed by imin and imax of this section
            Dim imin As Integer = -1
            Dim imax As Integer = -1
            ' imin is the first point whose angle exceeds the view minimum and imax the first
            ' exceeding the view maximum; e.g. angles 10, 10.5, 11, 11.5, 12 with a view of 10.7
            ' to 11.6 give imin 2 and imax 4, so the points at 11 and 11.5 are copied.
            For y = 0 To lo_PROF.Nb_Donnees_lu - 1
                If lo_PROF.les_scans(Num_Profile - 1).Deux_theta(y) > zoomAxisMin Then
                    imin = y
                    Exit For
                End If
            Next y
            If imin < 0 Then imin = 0

            For y = 0 To lo_PROF.Nb_Donnees_lu - 1
                If lo_PROF.les_scans(Num_Profile - 1).Deux_theta(y) > zoomAxisMax Then
                    imax = y
                    Exit For
                End If
            Next y
            ' With no angle past the view maximum, the highlight runs to the last point; with none
            ' past the minimum, imin above starts it at the first point.
            If imax < 0 Then imax = lo_PROF.Nb_Donnees_lu

            ' boucle de binding de data point, à partir du sous ensemble
            Dim TwoThetaZoom(), sumZoom() As Single
            Dim nbLocal As Integer
            ' The zoom arrays hold imax - imin points, so when both indexes are equal they are
            ' empty and series 1 gets no points.
            ReDim TwoThetaZoom(imax - imin - 1)
            ReDim sumZoom(imax - imin - 1)
            nbLocal = -1
            For y = imin To imax - 1
                nbLocal += 1
                TwoThetaZoom(nbLocal) = TwoTheta(y)
                sumZoom(nbLocal) = sum(y)
            Next y

            ' Series 1 overlays the zoomed span in GhostWhite on top of the blue full sum, showing
            ' where the main chart is zoomed.
            Chart_prof_sum.Series(1).Points.DataBindXY(TwoThetaZoom, sumZoom)
            Chart_prof_sum.Series(1).Color = Color.GhostWhite
            Chart_prof_sum.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Area

            '****************************************************

            If CB_SUM.Checked Then
                ' With CB_SUM checked the sum is drawn on the main chart against a right-hand
                ' axis, so its larger magnitude does not flatten the scan; unchecked, series 1
                ' stays empty and the right axis is hidden.
                Chart_prof.ChartAreas(0).AxisY2.Enabled = 1
                Chart_prof.ChartAreas(0).AxisY2.Title = "Integral"
                Chart_prof.Series(1).Points.DataBindXY(TwoTheta, sum)
                Chart_prof.Series(1).Color = Color.DodgerBlue
                Chart_prof.Series(1)("PixelPointWidth") = linewidth.ToString()
                Chart_prof.Series(1).YAxisType = 1 '1 = venant de la droite
            Else
                Chart_prof.ChartAreas(0).AxisY2.Enabled = AxisEnabled.False
                Chart_prof.ChartAreas(0).AxisY2.Title = " "
            End If

            Chart_prof.Series(0).Points.DataBindXY(TwoTheta, maxintensityprofile)

            ' setting of the chart
            Chart_prof.ChartAreas(0).AxisX.Title = "2q (°)"
            Chart_prof.ChartAreas(0).AxisY.Title = "Intensity"


            ' Chart style comes from the combo box text; any other text leaves series 0 at its
            ' default type and color.
            Select Case CB_charttype.Text
                Case "Histogram"
                    Chart_prof.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
                    Chart_prof.Series(0).Color = Btn_color_line.BackColor
                Case "Histogram + Points"
                    Chart_prof.Series(0).Color = Btn_color_line.BackColor
                    Chart_prof.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
                    ' Marker color, border and size are set after markertype(), so these values
                    ' take precedence over any it assigns.
                    markertype()
                    Chart_prof.Series(0).MarkerColor = Color.Transparent ' pour que le point soit visible dans le column
                    Chart_prof.Series(0).MarkerBorderColor = Btn_color_Points.BackColor
                    Chart_prof.Series(0).MarkerSize = NUD_markersize.Value
                Case "Line"
                    Chart_prof.Series(0).Color = Btn_color_line.BackColor
                    Chart_prof.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                    markertype()
                Case "Points"
                    Chart_prof.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                    markertype()
                    Chart_prof.Series(0).MarkerColor = Color.Transparent ' pour que le point soit visible dans le column
                    Chart_prof.Series(0).MarkerBorderColor = Btn_color_Points.BackColor
                    Chart_prof.Series(0).MarkerSize = NUD_markersize.Value
                Case "Line + Points"
                    Chart_prof.Series(0).Color = Btn_color_line.BackColor
                    Chart_prof.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    markertype()
                    Chart_prof.Series(0).MarkerBorderColor = Btn_color_Points.BackColor
                    Chart_prof.Series(0).MarkerSize = NUD_markersize.Value
                    Chart_prof.Series(0).MarkerColor = Color.Transparent ' pour que le point soit visible dans le column
            End Select

            '****************************************************
            ' settings of the axes

            Chart_prof.ChartAreas(0).AxisX.Minimum = Round(lemin2theta - 1, 2)
            Chart_prof.ChartAreas(0).AxisX.IntervalAutoMode = -1
            Chart_prof.ChartAreas(0).AxisX.LabelStyle.Format = "#.00"
            ' E.g. angles from 20.004 to 79.996 give an x axis from 19.00 to 81.00.
            Chart_prof.ChartAreas(0).AxisX.Maximum = Round(lemax2theta + 1, 2)
            Chart_prof.ChartAreas(0).AxisY.Minimum = CDec(Round(0, 0))
            Chart_prof.ChartAreas(0).AxisY2.Minimum = CDec(Round(0, 0))


            ' Square-root and log scales, or autoscale, size the y axis from the plotted maximum;
            ' otherwise it comes from leMAXintens, the same height used for the shaded bands. E.g.
            ' a maximum of 300 gives an interval of 20 and a top of 305.
            If CB_autoscale.Checked Or RB_scale_log.Checked Or RB_scale_rac.Checked Then
                Chart_prof.ChartAreas(0).AxisY.Interval = Round(lemaxdugraph / 15, 0)
                Chart_prof.ChartAreas(0).AxisY.Maximum = Round(lemaxdugraph + 5, 0)
            Else
                Chart_prof.ChartAreas(0).AxisY.Interval = Round(leMAXintens / 15, 0)
                Chart_prof.ChartAreas(0).AxisY.Maximum = Round(leMAXintens + 5, 0)
            End If

            ' Enabling user selection on both cursors lets the user select a range with the mouse
            ' on both axes.
            Chart_prof.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
            Chart_prof.ChartAreas(0).CursorY.IsUserSelectionEnabled = True

            Chart_prof.Visible = True
            PROF_drawPF()

            '-----------------------------------------------------------------------------
            ' Update of lines
            Readdroites()
            '---------------------------------------------------------------------------------
            '   building of the Annotations

            Chart_prof.Annotations.Clear()

            ' Each peak gets a label with its hkl indices and phase, plus intensity and FWHM in
            ' fitting mode, placed at the midpoint of its integration limits.
            If CB_Prof_Show_Annotations.Checked Then
                Dim itt As Decimal
                For itt = 0 To NUD_prof_nbpeak.Value - 1
                    Dim Text_Annot As String, vrai_i As Integer
                    If (RB_fittinf.Checked) Then
                        Text_Annot = "Peak (" & Xh(itt).ToString & Xk(itt).ToString & Xl(itt).ToString & ") - Intensity: " & picintens(itt).ToString & vbCrLf & "- FWHM: " _
                            & FWHM(itt).ToString & " - Phase: " & picPhase(itt).ToString
                    Else
                        Text_Annot = "Peak (" & Xh(itt).ToString & Xk(itt).ToString & Xl(itt).ToString & ")  - Phase: " & picPhase(itt).ToString

                    End If
                    Dim thetacourant As Single
                    thetacourant = (thetaf(itt) + thetai(itt)) / 2

                    ' vrai_i is the first point past the peak midpoint; the label sits at half
                    ' that point's unscaled intensity, e.g. 400 counts gives a height of 200.
                    For y = 0 To lo_PROF.les_scans(Num_Profile - 1).Nb_Donnees_lu - 1
                        If lo_PROF.les_scans(Num_Profile - 1).Deux_theta(y) > thetacourant Then
                            vrai_i = y
                            Exit For
                        End If
                    Next y

                    Mets_Une_Annotation(Text_Annot, thetacourant, lo_PROF.les_scans(Num_Profile - 1).X_intensTOUT(vrai_i) / 2, vrai_i, couleurdroites(itt), 10, Chart_prof)
                Next itt
            End If

            'draws the integration limits

            If CB_Prof_Show_Integration_limits.Checked Then
                Dim itt As Decimal
                ' These peak loops run from 1 to N and read the 0-based peak arrays at itt - 1.
                For itt = 1 To NUD_prof_nbpeak.Value
                    drawfitlim(itt, thetai(itt - 1), thetaf(itt - 1), couleurdroites(itt - 1))
                Next itt
            End If

            'draws the peaks that are scanned in this interval in the shape of straight lines chosen by the user
            If CB_Prof_Show_Lines.Checked Then
                Dim itt As Decimal
                For itt = 1 To NUD_prof_nbpeak.Value
                    draw_Line_Peak(itt, (thetaf(itt - 1) + thetai(itt - 1)) / 2, couleurdroites(itt - 1))
                Next itt
            End If

            ' ajout de zone d'intérêt
            lo_PROF.les_scans(Num_Profile - 1).ROI_deb = NUD_Interest_min.Value
            ' The region-of-interest limits shown in the controls are saved into the current scan
            ' on every redraw.
            lo_PROF.les_scans(Num_Profile - 1).ROI_fin = NUD_Interest_max.Value

            ' replissage du fit
            '***************************************************************************************************************
            '   memorisation dans scan courant des donnees de fit perso
            If RB_fittinf.Checked Then

                ' In fitting mode, the stored lattice parameters and form factor of each phase are
                ' loaded into four groups of numeric controls; a fifth or later phase only raises
                ' a message box for each extra phase.
                With lo_PROF.les_scans(Num_Profile - 1)
                    Dim itt As Decimal
                    .Fit_nb_phase = CInt(NUD_nbphase_prof.Value) ' pour la suite
                    For y = 0 To .Fit_nb_phase - 1
                        Select Case y
                            Case 0
                                NUD_a_1.Value = .Fit_param_a(y)
                                NUD_b_1.Value = .Fit_param_b(y)
                                NUD_c_1.Value = .Fit_param_c(y)
                                NUD_alpha_1.Value = .Fit_param_alpha(y)
                                NUD_beta_1.Value = .Fit_param_beta(y)
                                NUD_gamma_1.Value = .Fit_param_gamma(y)
                                NUD_SF_1.Value = .Fit_fact_form(y)
                            Case 1
                                NUD_a_2.Value = .Fit_param_a(y)
                                NUD_b_2.Value = .Fit_param_b(y)
                                NUD_c_2.Value = .Fit_param_c(y)
                                NUD_alpha_2.Value = .Fit_param_alpha(y)
                                NUD_beta_2.Value = .Fit_param_beta(y)
                                NUD_gamma_2.Value = .Fit_param_gamma(y)
                                NUD_SF_2.Value = .Fit_fact_form(y)
                            Case 2
                                NUD_a_3.Value = .Fit_param_a(y)
                                NUD_b_3.Value = .Fit_param_b(y)
                                NUD_c_3.Value = .Fit_param_c(y)
                                NUD_alpha_3.Value = .Fit_param_alpha(y)
                                NUD_beta_3.Value = .Fit_param_beta(y)
                                NUD_gamma_3.Value = .Fit_param_gamma(y)
                                NUD_SF_3.Value = .Fit_fact_form(y)
                            Case 3
                                NUD_a_4.Value = .Fit_param_a(y)
                                NUD_b_4.Value = .Fit_param_b(y)
                                NUD_c_4.Value = .Fit_param_c(y)
                                NUD_alpha_4.Value = .Fit_param_alpha(y)
                                NUD_beta_4.Value = .Fit_param_beta(y)
                                NUD_gamma_4.Value = .Fit_param_gamma(y)
                                NUD_SF_4.Value = .Fit_fact_form(y)
                            Case Else
                                MsgBox("Too much phases in the scan.")
                        End Select
                    Next y

                    Dim T_phase_Numer_suivant(9) As Integer
                    ' For each phase y, peaks whose picPhase equals y + 1 are counted, and their
                    ' limits, hkl, intensity and FWHM are stored under the peak's own index, not
                    ' its position within the phase.
                    For y = 0 To .Fit_nb_phase - 1

                        .Fit_nb_planParPhase(y) = 0
                        Dim j As Integer
                        j = y
                        For itt = 0 To NUD_prof_nbpeak.Value - 1
                            If picPhase(itt) = y + 1 Then
                                .Fit_nb_planParPhase(y) += 1
                                T_phase_Numer_suivant(y) = picPhase(itt)
                            End If
                        Next itt

                        For itt = 0 To NUD_prof_nbpeak.Value - 1
                            If picPhase(itt) = j + 1 Then
                                .Fit_peak_deb(y, itt) = thetai(itt)
                                .Fit_peak_fin(y, itt) = thetaf(itt)
                                .Fit_hkl(y, itt, 0) = Xh(itt)
                                .Fit_hkl(y, itt, 1) = Xk(itt)
                                .Fit_hkl(y, itt, 3) = Xl(itt)
                                .Fit_intens(y, itt) = picintens(itt)
                                .Fit_FWHM(y, itt) = FWHM(itt)
                            End If

                        Next itt ' préparation du suivant

                    Next y
                End With
            End If

            ' updates the sliders of the interface of the Fitjjf Voigt fit
            PROF_Param_Fit.Claque_dans_les_NUD() ' UpDown controlsi

            ' The remaining drawing runs after the fit data is written back, in this order: fill
            ' data, smooth curve, background lines using the interval from NUD_interval_bgd, then
            ' the fit curve.
            PROF_Rempli_data()

            'draws smooth data
            draw_smooth()

            'displays BGD straight lines
            drawBGD(System.Convert.ToInt32(NUD_interval_bgd.Value))

            'displays the Fit
            drawfitjjf()


        Catch ex As Exception
            ' Any failure above, including an index past the end of the scan or sum arrays, lands
            ' here with a generic message and leaves the charts as far as they were built.
            MsgBox("Error during profile plotting ")
        End Try

    End Sub


End Class
