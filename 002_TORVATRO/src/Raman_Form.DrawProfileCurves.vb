' Draws the current Raman profile into a WinForms chart and can overlay peak intervals, peak
' centre lines, first and second derivatives, a fitted curve and fit residuals. Draw_Curves first
' runs Normalisation_Profile, ReadDroites and Correction. It then takes either the summed or the
' corrected profile from lo_RAMA and cuts it to the wavenumber window set by NuD_Masq_Draw_Inf and
' NuD_Masq_Draw_Sup. Each overlay becomes its own series. Derivatives and residuals all use the
' secondary Y axis, so the last of them drawn decides that axis's range and colours. Any exception
' clears the chart's series instead of leaving a half-built plot.
Imports System
Imports System.IO.StringReader
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Math


Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord


Imports Accord.Imaging
Imports Accord.Imaging.Filters


Imports System.IO.Ports
Imports Accord.Video
Imports Accord.Video.FFMPEG


Imports PureHDF.Filters
Imports PureHDF



Partial Public Class Raman_Form
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds every series on the chart from the state of lo_RAMA and the form's check boxes.
    ''' Fields written here, such as curr_data_X_full and Indice_Raman_Draw_Inf/Sup, stay available
    ''' to other code after the call.
    ''' </summary>
    Public Sub Draw_Curves(the_chart As Chart)

        ' Returns before touching lo_RAMA or the chart while initialisation is still pending.
        If Initialisation_pas_faite Then Exit Sub
        Try
            ' These three steps run in this order before any profile array of lo_RAMA is copied.
            ' The copies below therefore reflect the current normalisation and correction
            ' settings.
            Normalisation_Profile()
            ReadDroites()
            Correction()

            Chart1.Visible = True


            ' The ReDim sizes are replaced straight away by the clones, so the lengths of
            ' curr_data_X_full and curr_data_Y_full follow the source arrays.
            ReDim curr_data_X_full(lo_RAMA.Nb_schift - 1)
            ReDim curr_data_Y_full(lo_RAMA.Nb_schift - 1)
            curr_data_X_full = lo_RAMA.x_profile.Clone
            ' The same check box later picks the chart title, so the title always names the curve
            ' actually plotted.
            If ChkB_Show_Sum.Checked Then
                curr_data_Y_full = lo_RAMA.y_somme.Clone
            Else
                curr_data_Y_full = lo_RAMA.y_profile_Cor.Clone
            End If


            ' A spin box value outside its own Minimum/Maximum makes the method return here. This
            ' happens before Series.Clear, so the chart keeps whatever it showed last.
            If NuD_Masq_Draw_Inf.Value > NuD_Masq_Draw_Inf.Maximum OrElse NuD_Masq_Draw_Inf.Value < NuD_Masq_Draw_Inf.Minimum OrElse _
            NuD_Masq_Draw_Sup.Value > NuD_Masq_Draw_Sup.Maximum OrElse NuD_Masq_Draw_Sup.Value < NuD_Masq_Draw_Sup.Minimum Then Exit Sub   'Gerer le cas ou valeur dépasse les limites autorisées.


            Dim i As Integer
            ' Linear scan. i ends at the first index whose x is above the lower bound, or at
            ' Length if none is.
            For i = 0 To lo_RAMA.x_profile.Length - 1 ' Trouver indice X_min
                If (lo_RAMA.x_profile(i) > NuD_Masq_Draw_Inf.Value) Then Exit For
            Next
            ' This stored value is the first point above the bound, one more than the indice_Inf
            ' actually used for copying.
            Indice_Raman_Draw_Inf = i

            ' If the first x already exceeds the lower bound, indice_Inf stays at 0 so the copy
            ' starts at the first point.
            Dim indice_Inf As Integer = Max(i - 1, 0)

            ' Same scan for the upper bound. indice_Sup = i - 1 is the last point at or below it,
            ' or the last index when no x exceeds the bound.
            For i = 0 To lo_RAMA.x_profile.Length - 1 ' Trouver indice X_max
                If (lo_RAMA.x_profile(i) > NuD_Masq_Draw_Sup.Value) Then Exit For
            Next
            Indice_Raman_Draw_Sup = i
            Dim indice_Sup As Integer = i - 1


            ' The window holds Masq_Width + 1 points. With x = 100,101,…,110, Inf = 101.5 and Sup
            ' = 105.5, the scans give i = 2 and i = 6, so indice_Inf = 1 and indice_Sup = 5, and
            ' the five points 101–105 are copied. An upper bound below every x leaves an empty or
            ' negative window, which throws and ends in the Catch.
            Dim Masq_Width As Integer = indice_Sup - indice_Inf

            Dim Temp_X_full() As Single
            Dim Temp_Y_full() As Single

            ReDim Temp_X_full(indice_Sup - indice_Inf)
            ReDim Temp_Y_full(indice_Sup - indice_Inf)

            Array.Copy(curr_data_X_full, indice_Inf, Temp_X_full, 0, Masq_Width + 1)
            Array.Copy(curr_data_Y_full, indice_Inf, Temp_Y_full, 0, Masq_Width + 1)

            ' The X extremes are recomputed before the axes are set. Ymax_I is used right away as
            ' the height of the peak interval bands.
            Dim Xmax_I As Single = Temp_X_full.Max
            Dim Xmin_I As Single = Temp_X_full.Min
            Dim Ymax_I As Single = Temp_Y_full.Max
            Dim Ymin_I As Single = Temp_Y_full.Min
            '----------------------------------------------------------------------------------------------------------------------------------------

            Chart1.Series.Clear()
            '=============================================================================================================================
            '------------------------------------------------------Draw Peaks su OksOs ----------------------------------------------------

            Dim temp_series As New Series            'Voir ne pas écraser topographie

            ' Each fitted peak is drawn as a band, translucent at alpha 32, from centre − width/2
            ' to centre + width/2 at the window's highest intensity. A centre of 520 with width 10
            ' spans 515 to 525.
            If ChkB_Show_interval.Checked Then
                For i = 0 To lo_RAMA.Fit_Nb_Peak - 1
                    temp_series = New Series()
                    temp_series.Name = "Peak " & (i + 1).ToString
                    temp_series.BorderWidth = "2"
                    temp_series.ChartType = SeriesChartType.Area
                    temp_series.Color = Color.FromArgb(32, lo_RAMA.Fit_Color(i).R, lo_RAMA.Fit_Color(i).G, lo_RAMA.Fit_Color(i).B)
                    temp_series.Points.AddXY(lo_RAMA.Fit_Wave_Num(i) - lo_RAMA.Fit_Wave_Num_Largeur(i) / 2, Ymax_I)
                    temp_series.Points.AddXY(lo_RAMA.Fit_Wave_Num(i) + lo_RAMA.Fit_Wave_Num_Largeur(i) / 2, Ymax_I)
                    Chart1.Series.Add(temp_series)
                Next
            End If


            ' Centre lines use the peak colour at full opacity. Each is a vertical two-point line
            ' at the peak's wavenumber.
            If ChkB_Show_Line.Checked Then
                For i = 0 To lo_RAMA.Fit_Nb_Peak - 1
                    temp_series = New Series()
                    temp_series.Name = "Peak Center " & (i + 1).ToString
                    temp_series.BorderWidth = "2"
                    temp_series.ChartType = SeriesChartType.Line
                    temp_series.Color = Color.FromArgb(255, lo_RAMA.Fit_Color(i).R, lo_RAMA.Fit_Color(i).G, lo_RAMA.Fit_Color(i).B)
                    Dim j As Integer
                    For j = 0 To lo_RAMA.x_profile.Length - 1 ' Trouver indice X_fit
                        ' j is the first point at or beyond the peak centre, and the line starts
                        ' at the intensity of the point before it. That intensity comes from the
                        ' curve shown. A centre at or below the first x gives j = 0, and the
                        ' first point is used.
                        If (lo_RAMA.x_profile(j) >= lo_RAMA.Fit_Wave_Num(i)) Then Exit For
                    Next

                    temp_series.Points.AddXY(lo_RAMA.Fit_Wave_Num(i), curr_data_Y_full(Max(j - 1, 0)))
                    ' The top end is a fixed intensity of 100000, not a value taken from the axis.
                    temp_series.Points.AddXY(lo_RAMA.Fit_Wave_Num(i), 100000)
                    Chart1.Series.Add(temp_series)
                Next
            End If
            '=============================================================================================================================
            '------------------------------------------------------Draw Derivation on OksOs ----------------------------------------------------

            If ChkB_Plot_Deriv_First.Checked Then

                ' The first derivative goes on the secondary Y axis, and the axis is tinted with
                ' the positive derivative colour so it reads as belonging to this series.
                Dim Derive_Series As New Series
                With the_chart
                    Derive_Series.Name = "First Derivative"
                    Derive_Series.Color = Btn_Deriv_Pos_Color.BackColor
                    Derive_Series.BorderWidth = "1"

                    Derive_Series.ChartType = SeriesChartType.SplineArea
                    Derive_Series.YAxisType = AxisType.Secondary

                    .ChartAreas(0).AxisY2.TitleForeColor = Btn_Deriv_Pos_Color.BackColor
                    .ChartAreas(0).AxisY2.LineColor = Btn_Deriv_Pos_Color.BackColor
                    .ChartAreas(0).AxisY2.MajorTickMark.LineColor = Btn_Deriv_Pos_Color.BackColor
                    .ChartAreas(0).AxisY2.MinorTickMark.LineColor = Btn_Deriv_Pos_Color.BackColor
                    .ChartAreas(0).AxisY2.LabelStyle.ForeColor = Btn_Deriv_Pos_Color.BackColor

                    ' Reuses the Y buffer and leaves Temp_X_full as the window's wavenumbers, so
                    ' derivative values line up index by index with the profile points. This
                    ' overwrites the profile Y values, which is why they are copied again further
                    ' down.
                    Array.Copy(lo_RAMA.y_profile_Deriv, indice_Inf, Temp_Y_full, 0, Masq_Width + 1)


                    Ymax_I = Temp_Y_full.Max
                    Ymin_I = Temp_Y_full.Min

                    Dim new_scale As Integer

                    ' A flat derivative would give equal axis bounds. The first point is nudged by
                    ' 0.01 and the top is forced 0.049 above the bottom. All zeros give Ymin 0 and
                    ' Ymax 0.049, which round to an axis of 0 to 0.05.
                    If Abs(Ymax_I - Ymin_I) <= 0.00001 Then
                        Temp_Y_full(0) = Temp_Y_full(0) + 0.01
                        Ymax_I = Ymin_I + 0.049
                    End If

                    ' A maximum at or below zero is replaced by 0.049, so the axis top is always
                    ' positive.
                    If Ymax_I <= 0 Then
                        Ymax_I = 0.049
                    End If


                    ' Decimals grow as the magnitude shrinks: 0 at |v| ≥ 1, 1 below 1, 2 below
                    ' 0.1. Rounding outward keeps the data inside the axis, so -0.0437 gives -0.05.
                    new_scale = 0
                    If Abs(Ymin_I) < 1 Then new_scale = 1
                    If Abs(Ymin_I) < 0.1 Then new_scale = 2
                    .ChartAreas(0).AxisY2.Minimum = Floor(Ymin_I * 10 ^ new_scale) / 10 ^ new_scale


                    new_scale = 0
                    If Abs(Ymax_I) < 1 Then new_scale = 1
                    If Abs(Ymax_I) < 0.1 Then new_scale = 2

                    ' Same outward rounding for the top. 0.37 uses 1 decimal, giving
                    ' Ceiling(3.7)/10 = 0.4, while 3.2 uses 0 decimals, giving 4.
                    .ChartAreas(0).AxisY2.Maximum = Ceiling(Ymax_I * 10 ^ new_scale) / 10 ^ new_scale
                    .ChartAreas(0).AxisY2.Crossing = 0

                    ' Points must exist before the loop below can colour them through ElementAt.
                    Derive_Series.Points.DataBindXY(Temp_X_full, Temp_Y_full)

                    Dim Postiv_Color As Color = Color.FromArgb(68, Btn_Deriv_Pos_Color.BackColor.R, Btn_Deriv_Pos_Color.BackColor.G, Btn_Deriv_Pos_Color.BackColor.B)
                    Dim Negativ_Color As Color = Color.FromArgb(68, Btn_Deriv_Neg_Color.BackColor.R, Btn_Deriv_Neg_Color.BackColor.G, Btn_Deriv_Neg_Color.BackColor.B)

                    ' Each point takes the colour for its sign at alpha 68. Exactly zero counts as
                    ' positive.
                    For indx = 0 To Temp_Y_full.Length - 1
                        If Temp_Y_full(indx) < 0 Then
                            Derive_Series.Points.ElementAt(indx).Color = Negativ_Color
                        Else
                            Derive_Series.Points.ElementAt(indx).Color = Postiv_Color
                        End If
                    Next
                    '-----------------------------------------------------------
                    .Series.Add(Derive_Series)
                End With
            End If


            '----------------------------------------------------------------------------------------------------------------------------


            If ChkB_Plot_Deriv_Secd.Checked Then

                ' Same steps as the first derivative, using y_profile_Deriv2. When both are
                ' checked, both share the secondary axis, and the range set here replaces the one
                ' set above.
                Dim Derive_Series As New Series
                With the_chart
                    Derive_Series.Name = "Second Derivative"
                    Derive_Series.Color = Btn_Deriv_Pos_Color.BackColor
                    Derive_Series.BorderWidth = "1"

                    Derive_Series.ChartType = SeriesChartType.SplineArea
                    Derive_Series.YAxisType = AxisType.Secondary

                    .ChartAreas(0).AxisY2.TitleForeColor = Btn_Deriv_Pos_Color.BackColor
                    .ChartAreas(0).AxisY2.LineColor = Btn_Deriv_Pos_Color.BackColor
                    .ChartAreas(0).AxisY2.MajorTickMark.LineColor = Btn_Deriv_Pos_Color.BackColor
                    .ChartAreas(0).AxisY2.MinorTickMark.LineColor = Btn_Deriv_Pos_Color.BackColor
                    .ChartAreas(0).AxisY2.LabelStyle.ForeColor = Btn_Deriv_Pos_Color.BackColor


                    Array.Copy(lo_RAMA.y_profile_Deriv2, indice_Inf, Temp_Y_full, 0, Masq_Width + 1)


                    Ymax_I = Temp_Y_full.Max
                    Ymin_I = Temp_Y_full.Min

                    Dim new_scale As Integer

                    If Abs(Ymax_I - Ymin_I) <= 0.00001 Then
                        Temp_Y_full(0) = Temp_Y_full(0) + 0.01
                        Ymax_I = Ymin_I + 0.049
                    End If

                    If Ymax_I <= 0 Then
                        Ymax_I = 0.049
                    End If


                    new_scale = 0
                    If Abs(Ymin_I) < 1 Then new_scale = 1
                    If Abs(Ymin_I) < 0.1 Then new_scale = 2
                    .ChartAreas(0).AxisY2.Minimum = Floor(Ymin_I * 10 ^ new_scale) / 10 ^ new_scale


                    new_scale = 0
                    If Abs(Ymax_I) < 1 Then new_scale = 1
                    If Abs(Ymax_I) < 0.1 Then new_scale = 2

                    .ChartAreas(0).AxisY2.Maximum = Ceiling(Ymax_I * 10 ^ new_scale) / 10 ^ new_scale
                    .ChartAreas(0).AxisY2.Crossing = 0

                    Derive_Series.Points.DataBindXY(Temp_X_full, Temp_Y_full)

                    Dim Postiv_Color As Color = Color.FromArgb(68, Btn_Deriv_Pos_Color.BackColor.R, Btn_Deriv_Pos_Color.BackColor.G, Btn_Deriv_Pos_Color.BackColor.B)
                    Dim Negativ_Color As Color = Color.FromArgb(68, Btn_Deriv_Neg_Color.BackColor.R, Btn_Deriv_Neg_Color.BackColor.G, Btn_Deriv_Neg_Color.BackColor.B)

                    For indx = 0 To Temp_Y_full.Length - 1
                        If Temp_Y_full(indx) < 0 Then
                            Derive_Series.Points.ElementAt(indx).Color = Negativ_Color
                        Else
                            Derive_Series.Points.ElementAt(indx).Color = Postiv_Color
                        End If
                    Next
                    '-----------------------------------------------------------
                    .Series.Add(Derive_Series)
                End With
            End If

            ' The derivative blocks may have overwritten or nudged Temp_Y_full, so the window of
            ' the displayed curve is copied again from the full arrays.
            ReDim Temp_X_full(indice_Sup - indice_Inf)
            ReDim Temp_Y_full(indice_Sup - indice_Inf)

            Array.Copy(curr_data_X_full, indice_Inf, Temp_X_full, 0, Masq_Width + 1)
            Array.Copy(curr_data_Y_full, indice_Inf, Temp_Y_full, 0, Masq_Width + 1)

            '-----------------------------------------------------------------------------------------------------------------------------
            '------------------------------------------------------Draw legend-----------------------------------------------------------
            Dim x As New Series
            With the_chart

                x.Name = "Profile Intensity"
                x.Color = Btn_Curve_Color.BackColor
                If ChkB_Show_Sum.Checked Then
                    .Titles(0).Text = "Sum of all profiles"
                Else
                    ' Map indices are turned into sample coordinates as index × step + minimum.
                    ' For example, index 3 with stepX 0.5 and leminX 10 gives X = 11.5.
                    .Titles(0).Text = "Profile X=" & Point_map_profile.X * lo_RAMA.stepX + lo_RAMA.leminX & "  Y=" & Point_map_profile.Y * lo_RAMA.stepY + lo_RAMA.leminY
                End If


                ' Keeps the selection index at most equal to the profile length.
                If Indice_Raman_Select_Sup > curr_data_X_full.Count Then Indice_Raman_Select_Sup = curr_data_X_full.Count

                .Legends(0).TitleForeColor = Color.DodgerBlue
                .Legends(0).TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Bold)
                .Legends(0).BackColor = Color.Transparent
                .Legends(0).ForeColor = Color.DodgerBlue

                .ChartAreas(0).AxisX.TitleForeColor = Color.GhostWhite

                .ChartAreas(0).AxisX.Title = "Wavenumber (cm" & _minus_sup & _1_sup & ")"
                .ChartAreas(0).AxisY.TitleForeColor = Color.GhostWhite
                .ChartAreas(0).AxisY.Title = "Intensity"

                Xmax_I = Temp_X_full.Max
                Xmin_I = Temp_X_full.Min
                ' The X axis bounds are rounded to whole wavenumbers.
                .ChartAreas(0).AxisX.Minimum = Round(Xmin_I, 0)
                .ChartAreas(0).AxisX.Maximum = Round(Xmax_I, 0)

                Ymax_I = Temp_Y_full.Max
                Ymin_I = Temp_Y_full.Min

                ' Same flat-curve guard as for the derivatives, but with 0.49, because the primary
                ' axis rounds to whole numbers. For a flat curve at 5, Ymax becomes 5.49, and
                ' Round(5.99) gives an axis top of 6.
                If Abs(Ymax_I - Ymin_I) <= 0.00001 Then
                    Temp_Y_full(0) = Temp_Y_full(0) + 0.01
                    Ymax_I = Ymin_I + 0.49
                End If

                If Ymax_I <= 0 Then
                    Ymax_I = 0.49
                End If

                ' With this option the Y range is 0 to a value built from lo_RAMA.Le_max_max
                ' instead of this window's data. Math.Round rounds halves to even, so 12.3 + 0.5
                ' gives 13, but 12.0 + 0.5 = 12.5 gives 12.
                If ChkB_Set_Max_Y.Checked Then
                    .ChartAreas(0).AxisY.Minimum = 0
                    .ChartAreas(0).AxisY.Maximum = Round(lo_RAMA.Le_max_max + 0.5, 0)
                Else
                    ' Under variance normalisation the minimum follows the data, rounded, so
                    ' negative values remain visible. Otherwise the axis starts at 0.
                    If RdB_Norm_Variance.Checked Then
                        .ChartAreas(0).AxisY.Minimum = Round(Ymin_I, 0)
                        .ChartAreas(0).AxisY.Crossing = 0
                    Else
                        .ChartAreas(0).AxisY.Minimum = 0
                    End If
                    .ChartAreas(0).AxisY.Maximum = Round(Ymax_I + 0.5, 0)
                End If


                ' The format shows the labels as whole numbers.
                .ChartAreas(0).AxisY.LabelStyle.Format = "#0."

                .ChartAreas(0).CursorX.IsUserSelectionEnabled = True
                .ChartAreas(0).CursorY.IsUserSelectionEnabled = True
                .BackColor = Color.Transparent


                .Titles(0).Visible = True
                x.ChartType = SeriesChartType.FastLine

                x.Points.DataBindXY(Temp_X_full, Temp_Y_full)
                ' Line thickness comes from the form's spin box.
                x.BorderWidth = NUD_Curve_Thickness.Value
                .Series.Add(x)
                '------------------------------------------------------------------------------
                .ChartAreas(0).AxisY.TitleForeColor = Color.GhostWhite
                .ChartAreas(0).AxisY.LineColor = Color.GhostWhite
                .ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.GhostWhite
                .ChartAreas(0).AxisY.MinorTickMark.LineColor = Color.GhostWhite
                .ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.GhostWhite
                .ChartAreas(0).AxisX.TitleForeColor = Color.GhostWhite
                .ChartAreas(0).AxisX.LineColor = Color.GhostWhite
                .ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.GhostWhite
                .ChartAreas(0).AxisX.MinorTickMark.LineColor = Color.GhostWhite
                .ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.GhostWhite
                .Legends(0).Docking = Docking.Bottom

                ' The area backgrounds are made transparent in the same way as the chart
                ' background set above.
                For Each CArea As ChartArea In Chart1.ChartAreas
                    CArea.BackColor = Color.Transparent
                Next

                '-------------------------------------------------------------------------------------
                '--------------------------------------------------------------------------------------------
                If ChkB_Show_Fit.Checked Then
                    ' The fit is recomputed before y_profile_Fit is read. When it stays Nothing,
                    ' neither the fit curve nor the residuals are drawn.
                    lo_RAMA.Calcul_Profile()

                    If lo_RAMA.y_profile_Fit IsNot Nothing Then
                        temp_series = New Series()
                        ' The fit uses its own x array, so its points need not match the window's
                        ' sampling.
                        temp_series.Points.DataBindXY(lo_RAMA.x_profile_Fit, lo_RAMA.y_profile_Fit)
                        temp_series.Color = Color.OrangeRed
                        temp_series.ChartType = SeriesChartType.FastLine
                        temp_series.BorderWidth = "2"
                        temp_series.Name = "Fit"
                        Chart1.Series.Add(temp_series)
                    End If

                    ' Residuals are drawn only when ChkB_X_Inverse is checked and a fit exists.
                    If ChkB_X_Inverse.Checked AndAlso lo_RAMA.y_profile_Fit IsNot Nothing Then

                        '--------------------------------------------------------------------------------------------------------------------------
                        '-------------------Draw Residuals---------------------------
                        Dim Derive_Series As New Series
                        Dim the_chart_deriv As Chart = the_chart
                        With the_chart_deriv
                            Derive_Series.Name = "Residuals"
                            Derive_Series.Color = Btn_Deriv_Pos_Color.BackColor
                            Derive_Series.BorderWidth = "1"


                            Derive_Series.ChartType = SeriesChartType.SplineArea
                            Derive_Series.YAxisType = AxisType.Secondary

                            .ChartAreas(0).AxisY2.TitleForeColor = Btn_Deriv_Pos_Color.BackColor
                            .ChartAreas(0).AxisY2.LineColor = Btn_Deriv_Pos_Color.BackColor
                            .ChartAreas(0).AxisY2.MajorTickMark.LineColor = Btn_Deriv_Pos_Color.BackColor
                            .ChartAreas(0).AxisY2.MinorTickMark.LineColor = Btn_Deriv_Pos_Color.BackColor
                            .ChartAreas(0).AxisY2.LabelStyle.ForeColor = Btn_Deriv_Pos_Color.BackColor

                            ' NaN bounds let the chart scale the secondary axis to the residuals
                            ' automatically, unlike the fixed rounded bounds used for the
                            ' derivatives.
                            .ChartAreas(0).AxisY2.Minimum = Double.NaN
                            .ChartAreas(0).AxisY2.Maximum = Double.NaN
                            .ChartAreas(0).AxisY2.Crossing = 0

                            ' Residual = displayed intensity − fit, matched by index from the
                            ' start of the window. A fit longer than the window raises an index
                            ' error that ends in the Catch.
                            For indx = 0 To lo_RAMA.y_profile_Fit.Count - 1
                                Temp_Y_full(indx) = Temp_Y_full(indx) - lo_RAMA.y_profile_Fit(indx)
                            Next

                            ' Both arrays are cut to the fit's length, so the series holds exactly
                            ' one point per residual.
                            ReDim Preserve Temp_Y_full(lo_RAMA.y_profile_Fit.Count - 1)
                            ReDim Preserve Temp_X_full(lo_RAMA.y_profile_Fit.Count - 1)

                            Derive_Series.Points.DataBindXY(Temp_X_full, Temp_Y_full)

                            Dim Postiv_Color As Color = Color.FromArgb(68, Btn_Deriv_Pos_Color.BackColor.R, Btn_Deriv_Pos_Color.BackColor.G, Btn_Deriv_Pos_Color.BackColor.B)
                            Dim Negativ_Color As Color = Color.FromArgb(68, Btn_Deriv_Neg_Color.BackColor.R, Btn_Deriv_Neg_Color.BackColor.G, Btn_Deriv_Neg_Color.BackColor.B)

                            ' Residuals are coloured by sign in the same way as the derivatives.
                            For indx = 0 To Temp_Y_full.Length - 1
                                If Temp_Y_full(indx) < 0 Then
                                    Derive_Series.Points.ElementAt(indx).Color = Negativ_Color
                                Else
                                    Derive_Series.Points.ElementAt(indx).Color = Postiv_Color
                                End If
                            Next
                            '-----------------------------------------------------------
                            .Series.Add(Derive_Series)
                        End With


                    End If
                End If

            End With

        Catch ex As Exception
            ' On any failure only the series are removed. Titles, legend and axis settings already
            ' applied in this call stay in place.
            the_chart.Series.Clear()
        End Try

    End Sub


End Class
