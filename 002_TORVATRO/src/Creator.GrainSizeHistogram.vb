' Builds and draws a histogram of one map quantity per phase in Chart1, with the quantity chosen
' by treetext. Only "Size" is binned here, from grsize_gen and tabphasenodes, into the shared
' fields HistMin, HistMax, HistAmpl, HistClas, HistValNb and letotal. Every other name plots those
' fields as they already stand. One series per phase, named "1" to nbphase, is filled from
' HistValNb. The axes, titles and legend follow, and for disorientation quantities so do mean and
' standard-deviation marker lines. Form controls steer the binning (class count, min/max override,
' number or area weighting) and get the computed bounds written back.
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class Creator
    Inherits Form

    Sub faitlhisto(ByRef treetext As String)

        ' Any exception is reported to the user, and the chart is left as far as it got.
        Try

            lbl_moy.Visible = False

            savtreetext = treetext

            Dim nbp As Single = nbphase
            ' ReDim clears letotal, the per-phase weight totals used for normalisation, on every
            ' call.
            ReDim letotal(nbp - 1)
            Dim sousnombre1(nbp - 1, 1) As Single
            Dim moy As Single = 0
            Dim moy2 As Single = 0
            Dim ecartype_abs As Single = 0
            Select Case treetext
                Case "Size"
                    Dim tab(nbnodes_total) As Single
                    ' Array assignment makes tab share grsize_gen's array, so the size given in
                    ' the Dim above plays no part.
                    tab = grsize_gen

                    Dim nbpoints As Integer = nbnodes_total
                    ' With no nodes the method leaves before the chart is cleared, so the previous
                    ' chart stays. This also avoids the division by nbnodes_total further down.
                    If nbpoints = 0 Then Exit Sub
                    HistMin = Minifromarray1D(tab)
                    HistMax = Maxifromarray1D(tab)

                    ' Log-based class count. For example, 1000 nodes give 1 + 10 * 6.908 / 3 ≈ 24
                    ' classes.
                    HistClas = 1 + 10 * Math.Log(nbpoints) / 3
                    If CB_Classes.Checked = True Then HistClas = Convert.ToInt32(NUD_classes.Value)
                    If CB_minmax.Checked = True Then HistMin = NUD_Min.Value
                    If CB_minmax.Checked = True Then HistMax = NUD_Max.Value

                    HistAmpl = (HistMax - HistMin) / HistClas
                    ' A zero range would make every bin width zero and the index division below
                    ' undefined, so a width of 1 is used instead.
                    If HistAmpl = 0 Then HistAmpl = 1
                    ' Bins run from 0 to HistClas + 1 for each phase, because the index below
                    ' starts at 1 and a value equal to HistMax lands in HistClas + 1.
                    ReDim HistValNb(HistClas + 1, nbp - 1)
                    For i = 0 To nbnodes_total - 1
                        ' The raw sums cover every node, including those the filters below leave
                        ' out of the bins.
                        moy += tab(i)
                        moy2 += tab(i) * tab(i)
                        ' Nodes with size 0.01 or less, or with phase 0, are not binned. The range
                        ' test is (HistMin, HistMax], so a value exactly at HistMin is dropped
                        ' too.
                        If tab(i) > 0.01 And tabphasenodes(i) <> 0 Then
                            If tab(i) > HistMin And tab(i) <= HistMax And tabphasenodes(i) <> 0 Then
                                ' Example with min 0, max 10 and 5 classes, so width 2: a value of
                                ' 3 gives Int(1.5) + 1 = 2, and a value of 10 gives 6. Bin 0 stays
                                ' empty for "Size".
                                Dim m As Integer = Int((tab(i) - HistMin) / HistAmpl) + 1
                                ' Number mode counts each grain once. Otherwise each grain is
                                ' weighted by its size, which gives the area fraction.
                                If RB_NBfrac.Checked Then
                                    HistValNb(m, tabphasenodes(i) - 1) += 1
                                    letotal(tabphasenodes(i) - 1) += 1
                                Else
                                    HistValNb(m, tabphasenodes(i) - 1) += grsize_gen(i)
                                    letotal(tabphasenodes(i) - 1) += grsize_gen(i)
                                End If
                            End If
                        End If
                    Next



                    For p = 0 To nbp - 1
                        For i = 0 To HistClas + 1
                            ' Each bin becomes 2 * sqrt(weight / total / width / π). For example,
                            ' 50 of 200 with width 2 gives 2 * sqrt(0.0398) ≈ 0.399. A phase with
                            ' no weight is set to all zeros.
                            If letotal(p) > 0 Then HistValNb(i, p) = 2 * (HistValNb(i, p) / letotal(p) / HistAmpl / Math.PI) ^ 0.5 Else HistValNb(i, p) = 0
                        Next
                    Next


                    Call calcecartype()

                    ' Mean and population standard deviation from E[x²] − E[x]². For example, the
                    ' values 1 and 3 give moy 2, moy2 5 and a deviation of 1.
                    moy = moy / nbnodes_total
                    moy2 = moy2 / nbnodes_total
                    ecartype_abs = (moy2 - moy * moy) ^ 0.5


            End Select

            ' The computed class count is shown in the control unless the user fixed it.
            If CB_Classes.Checked = False Then NUD_classes.Value = HistClas


            Dim hsupmax As Single
            ' The Y maximum is taken over all bins of all phases, before any marker series exist.
            hsupmax = Maxifromarray(HistValNb)
            Dim CA As New ChartArea

            Chart1.Series.Clear()
            ' Series are named by phase number, and later lines look them up by p.ToString.
            For p = 1 To nbp
                Chart1.Series.Add(p)
            Next


            ' Widens an empty range so the axis limits below differ.
            If HistMin = HistMax Then HistMax = HistMin + 1

            Select Case treetext

                Case "Phi1", "Phi", "Phi2", "Disorientation", "Grains Disorientations", "Disor. From Gravity Centres", "Disor. From Average", "Int. Disor. Grav. Center", "Int. Disor. Average"

                    ' Angle quantities are stored in radians, so the bounds shown to the user are
                    ' converted to degrees.
                    If CB_minmax.Checked = False Then
                        NUD_Min.Value = HistMin * 180 / Math.PI
                        NUD_Max.Value = HistMax * 180 / Math.PI
                    End If

                    For p = 1 To nbp
                        For i = 0 To HistClas + 1
                            ' Point i sits at HistMin + i * width, the upper edge of bin i. A
                            ' value of 3 in bin 2 of the example above is plotted at 4.
                            Chart1.Series(p.ToString).Points.AddXY(Math.Round(i * HistAmpl * 180 / Math.PI + HistMin * 180 / Math.PI, 2), HistValNb(i, p - 1))
                        Next
                    Next


                Case "Band Contrast", "Band Slope", "MAD", "Size", "Ellipticity", "Ellipse Angles", "GNDnorme", "GND12", "GND21", "GND13", "GND23", "GND33", "GNDtotal", "GND11Crys", "GND12Crys", "GND13Crys", "GND21Crys", "GND22Crys", "GND23Crys", "GND31Crys", "GND32Crys", "GND33Crys", "currentmap"


                    If CB_minmax.Checked = False Then
                        NUD_Min.Value = HistMin
                        NUD_Max.Value = HistMax
                    End If
                    For p = 1 To nbp
                        For i = 0 To HistClas + 1
                            Chart1.Series(p.ToString).Points.AddXY(i * HistAmpl + HistMin, HistValNb(i, p - 1))
                        Next
                        ' Only the first three phases get fixed colours. With a single phase, the
                        ' red is replaced by GhostWhite further down.
                        If p = 1 Then Chart1.Series(p.ToString).Color = Color.Red
                        If p = 2 Then Chart1.Series(p.ToString).Color = Color.GreenYellow
                        If p = 3 Then Chart1.Series(p.ToString).Color = Color.DodgerBlue
                    Next

                Case "Phase", "Number of Neighbors"

                    If CB_minmax.Checked = False Then
                        NUD_Min.Value = HistMin
                        NUD_Max.Value = HistMax
                    End If

                    For p = 1 To nbp
                        ' Only bins 0 to HistClas − 1 are drawn here, so the top two bins never
                        ' appear for these quantities.
                        For i = 0 To HistClas - 1
                            Chart1.Series(p.ToString).Points.AddXY(Math.Round(i * HistAmpl + HistMin, 2), HistValNb(i, p - 1))
                        Next
                    Next


            End Select


            Chart1.ChartAreas(0).AxisX.Title = treetext
            ' Floors a near-zero maximum so the Y axis keeps a usable range.
            If hsupmax < 0.001 Then hsupmax = 0.01
            Chart1.ChartAreas(0).AxisY.Maximum = hsupmax

            Select Case treetext
                ' Only these quantities can be size-weighted, so only they may carry an area
                ' title.
                Case "Size", "Ellipticity", "Ellipse Angles", "Number of Neighbors", "Grains Disorientations", "Int. Disor. Grav. Center", "Int. Disor. Average"
                    If RB_NBfrac.Checked Then
                        Chart1.ChartAreas(0).AxisY.Title = "Number Fraction"
                    Else
                        Chart1.ChartAreas(0).AxisY.Title = "Area Fraction"
                    End If
                Case Else
                    Chart1.ChartAreas(0).AxisY.Title = "Number Fraction"
            End Select

            Select Case treetext
                Case "Phi1", "Phi", "Phi2", "Disorientation", "Grains Disorientations", "Disor. From Gravity Centres", "Disor. From Average", "Int. Disor. Grav. Center", "Int. Disor. Average"
                    Chart1.ChartAreas(0).AxisX.Minimum = HistMin * 180 / Math.PI
                    ' The last point lies at HistMax + width, so adding two widths leaves one
                    ' spare bin. The interval is derived from HistMax, not from the range.
                    Chart1.ChartAreas(0).AxisX.Maximum = (HistMax + 2 * HistAmpl) * 180 / Math.PI
                    Chart1.ChartAreas(0).AxisX.Interval = (HistMax) * 180 / Math.PI / 5

                Case "MAD", "Size", "Ellipticity", "Ellipse Angles", "GNDnorme", "GND12", "GND21", "GND13", "GND23", "GND33", "GNDtotal", "GND11Crys", "GND12Crys", "GND13Crys", "GND21Crys", "GND22Crys", "GND23Crys", "GND31Crys", "GND32Crys", "GND33Crys", "currentmap"
                    Chart1.ChartAreas(0).AxisX.Minimum = HistMin
                    Chart1.ChartAreas(0).AxisX.Maximum = HistMax + 2 * HistAmpl
                    Chart1.ChartAreas(0).AxisX.Interval = HistMax / 5


                Case "Band Contrast", "Band Slope"
                    Chart1.ChartAreas(0).AxisX.Minimum = HistMin
                    Chart1.ChartAreas(0).AxisX.Maximum = HistMax
                    ' These two quantities stop exactly at HistMax, and their last plotted points
                    ' extend past it.
                    Chart1.ChartAreas(0).AxisX.Interval = HistMax / 10

                Case "Phase"
                    Chart1.ChartAreas(0).AxisX.Minimum = Math.Round(HistMin, 0)
                    Chart1.ChartAreas(0).AxisX.Maximum = Math.Round(HistMax + HistAmpl, 0)
                    ' Phase values are whole numbers, so ticks fall on each integer.
                    Chart1.ChartAreas(0).AxisX.Interval = Math.Round(1, 0)

                Case "Number of Neighbors"
                    Chart1.ChartAreas(0).AxisX.Minimum = Math.Round(0, 0)
                    Chart1.ChartAreas(0).AxisX.Maximum = Math.Round(HistMax + HistAmpl, 0)
                    Chart1.ChartAreas(0).AxisX.Interval = Math.Round(HistMax / 5, 0)

                Case Else
            End Select

            ' Both axes use scientific labels whatever the quantity.
            Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "0.00e0"
            Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "0.00e0"

            ' Several phases get a legend at the bottom. The "Phase" histogram needs no legend,
            ' since each series is already one phase.
            If nbp > 1 And treetext <> "Phase" Then

                Chart1.Palette = ChartColorPalette.BrightPastel
                Chart1.Legends.Clear()
                Chart1.Legends.Add(0)
                Chart1.Legends(0).BackColor = Color.FromArgb(255, 38, 46, 54)
                Chart1.Legends(0).ForeColor = Color.DodgerBlue
                Chart1.Legends(0).TitleForeColor = Color.DodgerBlue
                Chart1.Legends(0).Docking = Docking.Bottom
            Else

                Chart1.Legends.Clear()
                ' Series(0) is the phase-1 series, because the collection was cleared and refilled
                ' in phase order.
                Chart1.Series(0).Color = Color.GhostWhite
            End If


            Select Case treetext
                ' These quantities get no marker lines.
                Case "Band Contrast", "Band Slope", "MAD", "Size", "Ellipticity", "Ellipse Angles", "Number of Neighbors", "GNDnorme", "GND12", "GND21", "GND13", "GND23", "GND33", "GNDtotal", "GND11Crys", "GND12Crys", "GND13Crys", "GND21Crys", "GND22Crys", "GND23Crys", "GND31Crys", "GND32Crys", "GND33Crys", "currentmap"

                Case "Disorientation", "Disor. From Gravity Centres", "Disor. From Average", "Grains Disorientations", "Int. Disor. Grav. Center", "Int. Disor. Average"

                    ' Marker lines and labels appear only for a finite, numeric standard
                    ' deviation. Otherwise lbl_moy stays hidden from the start of the method.
                    If Not Single.IsInfinity(ecartype) Then
                        If IsNumeric(ecartype) Then
                            If Not Single.IsNaN(ecartype) Then

                                ' Three vertical lines from y 0 to 100 mark the mean and mean ±
                                ' one deviation in degrees. The axis maximum hsupmax clips them.
                                Chart1.Series.Add(nbp + 1)
                                Chart1.Series((nbp + 1).ToString).Points.AddXY(moyenne * 180 / Math.PI, 0)
                                Chart1.Series((nbp + 1).ToString).Points.AddXY(moyenne * 180 / Math.PI, 100)
                                Chart1.Series((nbp + 1).ToString).Color = Color.Red
                                Chart1.Series.Add(nbp + 2)
                                Chart1.Series((nbp + 2).ToString).Points.AddXY((moyenne - ecartype) * 180 / Math.PI, 0)
                                Chart1.Series((nbp + 2).ToString).Points.AddXY((moyenne - ecartype) * 180 / Math.PI, 100)
                                Chart1.Series((nbp + 2).ToString).Color = Color.Orange
                                Chart1.Series.Add(nbp + 3)
                                Chart1.Series((nbp + 3).ToString).Points.AddXY((moyenne + ecartype) * 180 / Math.PI, 0)
                                Chart1.Series((nbp + 3).ToString).Points.AddXY((moyenne + ecartype) * 180 / Math.PI, 100)
                                Chart1.Series((nbp + 3).ToString).Color = Color.Orange
                                Chart1.Series((nbp + 1).ToString).ChartType = SeriesChartType.FastLine
                                Chart1.Series((nbp + 2).ToString).ChartType = SeriesChartType.FastLine
                                Chart1.Series((nbp + 3).ToString).ChartType = SeriesChartType.FastLine
                                Chart1.Series((nbp + 1).ToString).BorderWidth = 2
                                Chart1.Series((nbp + 2).ToString).BorderWidth = 2
                                Chart1.Series((nbp + 3).ToString).BorderWidth = 2
                                Chart1.Series((nbp + 2).ToString).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
                                Chart1.Series((nbp + 3).ToString).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
                                ' Both statistics are converted from radians and rounded to 7
                                ' decimals for display.
                                lbl_moy.Text = "From histogram: Average = " & Math.Round(moyenne * 180 / Math.PI, 7).ToString & " - Standart Dev. = " & Math.Round(ecartype * 180 / Math.PI, 7).ToString

                                lbl_moy.Visible = True

                                lbl_moy_abs.Text = "Average = " & Math.Round(moy * 180 / Math.PI, 7).ToString & " - Standart Dev. = " & Math.Round(ecartype_abs * 180 / Math.PI, 7).ToString
                                lbl_moy_abs.Visible = True

                            End If
                        End If
                    End If

            End Select


            ' The style also applies to the marker lines added above.
            For Each SD In Chart1.Series
                SD.CustomProperties = "DrawingStyle=cylinder"
            Next

            Chart1.Visible = True

            ' Runs last, so the spline type also replaces the FastLine type of any marker lines.
            If CB_line.Checked = True Then
                For Each SD In Chart1.Series
                    SD.ChartType = SeriesChartType.Spline
                Next
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
