' Handles mouse presses on the map picture box for three tools. The first is a two-click distance
' and angle measurement drawn over the map. The second is a two-click profile along a line or
' circle: it samples the checked maps, fills the chart and grid on Raman_Instant_Plot, and can
' average across a band. The third is a free-shape polygon editor used with multiplot. The tools
' share class-level state: nbclick counts clicks, and x1,y1,x2,y2 hold the endpoints in
' picture-box pixels. Screen pixels convert to map distance through PcB_Btmp size,
' lo_RAMA.NbpixX/NbpixY and stepX/stepY. All overlays are drawn with CreateGraphics straight onto
' the control, so any later Refresh erases them.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Diagnostics.Eventing.Reader
Imports System.Drawing.Printing
Imports System.Net.Security
Imports Accord.Video.FFMPEG
Imports LiveCharts.Defaults
Imports Microsoft
Partial Public Class Raman_Form
    Inherits Form

    ''' <summary>
    ''' The three tool blocks below are not exclusive: each checks its own controls, so one press
    ''' can drive the measure tool, the profile tool and the free-shape editor together, and the
    ''' first two both advance the shared nbclick.
    ''' </summary>
    Private Sub PcB_Btmp_MouseDown(sender As Object, e As MouseEventArgs) Handles PcB_Btmp.MouseDown


        ' In measure mode, the first click clears old overlays and stores the start point. The
        ' second click computes the length and angle, draws them, then resets the click state.
        If ToolStripMeasure.Checked = True Then

            nbclick += 1
            Select Case nbclick
                Case 1

                    ' Repainting the current map wipes the previous measurement before a new one
                    ' starts.
                    redraw_raman_map(currentmap_raman)
                    x1 = e.Location.X
                    y1 = e.Location.Y

                Case 2
                    x2 = e.Location.X
                    y2 = e.Location.Y

                    ' coeff is screen pixels per unit of map distance: width over map pixel count
                    ' gives screen pixels per map pixel, divided by stepX. Example: width 500,
                    ' NbpixX 100, stepX 2 gives 500/100/2 = 2.5.
                    Dim coeff As Single = CSng(PcB_Btmp.Width / lo_RAMA.NbpixX / lo_RAMA.stepX) ' facteur  de conv mesure pixel distance ref pcbox 

                    ' The screen distance is divided by the horizontal scale only, and that scale
                    ' is applied to both axes. With coeff 2.5, clicks 50 px apart give a length of
                    ' 20.
                    LongueurMesure = CSng(Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2) / coeff)

                    ' The larger of the horizontal and vertical spans becomes the diameter of a
                    ' square centred on the first click, which bounds the angle arc.
                    Dim diamC As Single = Math.Max(Math.Abs(x2 - x1), Math.Abs(y1 - y2))

                    Dim rect As New Rectangle
                    rect.Width = CInt(diamC)
                    rect.Height = CInt(diamC)
                    rect.X = CInt(x1 - diamC / 2)
                    rect.Y = CInt(y1 - diamC / 2)


                    ' Absolute deltas keep the angle between 0 and 90 degrees from the horizontal;
                    ' the quadrant is handled by the branches below. Example: dx 30, dy 30 gives
                    ' 45. A zero dx gives an infinite ratio, whose arctangent is already 90.
                    Dim angle As Single = CSng(Math.Atan(CDbl(CDbl(Math.Abs(y1 - y2)) / CDbl(Math.Abs(x2 - x1)))) * 180 / Math.PI)
                    If x2 = x1 Then
                        angle = 90
                    End If
                    ' Checked after the vertical case, so two identical points (0/0) end with
                    ' angle 0.
                    If y2 = y1 Then
                        angle = 0
                    End If

                    ' Drawing on the control rather than on the map bitmap means the next Refresh
                    ' or repaint removes the measurement.
                    Dim g As Graphics = PcB_Btmp.CreateGraphics()

                    Dim MyPen As Pen = New Pen(Color.GhostWhite, 1)
                    Dim MyFont As New Font("Arial", 12, FontStyle.Bold)
                    Dim myBrush As New SolidBrush(Color.GhostWhite)
                    g.DrawLine(MyPen, x1, y1, x2, y2)

                    ' Screen length in pixels, used to place the length label at the far end of
                    ' the line in the rotated frame.
                    Dim LongueurCoupe As Single = Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2)
                    Dim LongueurSerif As Single = 10
                    ' Radians are needed for Math.Sin/Cos when placing the end ticks.
                    Dim angle3 As Single = angle * Math.PI / 180

                    ' The label size is measured so the text can be right-aligned against the
                    ' second point.
                    Dim labelDimensions As SizeF = g.MeasureString(" Length = " + Math.Round(LongueurMesure, 3).ToString, MyFont)

                    ' Screen y grows downward, so y2 <= y1 means the second point is up-right. The
                    ' sweep of -angle turns counter-clockwise from east. Rotating by -angle lays
                    ' the x-axis along the line, so the label ends at the second point and sits
                    ' above the line. On ties of x or y, the first matching branch wins.
                    If x2 >= x1 And y2 <= y1 Then
                        g.DrawPie(MyPen, rect, 0, -angle)
                        g.TranslateTransform(x1, y1)
                        g.RotateTransform(-angle)
                        g.DrawString(" Length = " + Math.Round(LongueurMesure, 3).ToString, MyFont, myBrush, CInt(LongueurCoupe - labelDimensions.Width), CInt(-labelDimensions.Height))
                        g.ResetTransform()
                        g.DrawString(" Angle = " + Math.Round(angle, 2).ToString + "°", MyFont, myBrush, CInt(x1 + 10), CInt(y1 + 8))
                        'trace des Serifs courts
                        Dim x3 As Single = CSng(x1 - (Math.Sin(angle3) * LongueurSerif))
                        ' The offset (sin, cos)×10 is perpendicular to the up-right screen
                        ' direction (cos, −sin), since their dot product is zero. x3..x4 is
                        ' therefore a 20-pixel tick across the start point.
                        Dim y3 As Single = CSng(y1 - (Math.Cos(angle3) * LongueurSerif))
                        Dim x4 As Single = CSng(x1 + (Math.Sin(angle3) * LongueurSerif))
                        Dim y4 As Single = CSng(y1 + (Math.Cos(angle3) * LongueurSerif))

                        g.DrawLine(MyPen, x3, y3, x4, y4)
                        ' The same perpendicular tick, centred on the second point.
                        x3 = CSng(x2 - (Math.Sin(angle3) * LongueurSerif))
                        y3 = CSng(y2 - (Math.Cos(angle3) * LongueurSerif))
                        x4 = CSng(x2 + (Math.Sin(angle3) * LongueurSerif))
                        y4 = CSng(y2 + (Math.Cos(angle3) * LongueurSerif))
                        g.DrawLine(MyPen, x3, y3, x4, y4)


                    ElseIf x2 <= x1 And y2 >= y1 Then
                        ' Down-left is the up-right axis reversed, so it uses the same rotation
                        ' and tick formula. The arc starts at 180 degrees, and the label starts at
                        ' -LongueurCoupe, where the second point lies in the rotated frame.
                        g.DrawPie(MyPen, rect, 180, -angle)
                        g.TranslateTransform(x1, y1)
                        g.RotateTransform(-angle)
                        g.DrawString(" Length = " + Math.Round(LongueurMesure, 3).ToString, MyFont, myBrush, CInt(-LongueurCoupe), 0)
                        g.ResetTransform()
                        g.DrawString(" Angle = " + Math.Round(angle, 2).ToString + "°", MyFont, myBrush, CInt(x1 - diamC / 2), CInt(y1 - 20))
                        Dim x3 As Single = CSng(x1 - (Math.Sin(angle3) * LongueurSerif))
                        Dim y3 As Single = CSng(y1 - (Math.Cos(angle3) * LongueurSerif))
                        Dim x4 As Single = CSng(x1 + (Math.Sin(angle3) * LongueurSerif))
                        Dim y4 As Single = CSng(y1 + (Math.Cos(angle3) * LongueurSerif))
                        g.DrawLine(MyPen, x3, y3, x4, y4)
                        x3 = CSng(x2 - (Math.Sin(angle3) * LongueurSerif))
                        y3 = CSng(y2 - (Math.Cos(angle3) * LongueurSerif))
                        x4 = CSng(x2 + (Math.Sin(angle3) * LongueurSerif))
                        y4 = CSng(y2 + (Math.Cos(angle3) * LongueurSerif))
                        g.DrawLine(MyPen, x3, y3, x4, y4)

                    ElseIf x2 >= x1 And y2 >= y1 Then
                        ' Down-right turns clockwise, so both the arc sweep and the rotation use
                        ' +angle, and the label sits just below the line ending at the second
                        ' point.
                        g.DrawPie(MyPen, rect, 0, angle)
                        g.TranslateTransform(x1, y1)
                        g.RotateTransform(angle)
                        g.DrawString(" Length = " + Math.Round(LongueurMesure, 3).ToString, MyFont, myBrush, CInt(LongueurCoupe - labelDimensions.Width), 0)
                        g.ResetTransform()
                        g.DrawString(" Angle = " + Math.Round(angle, 2).ToString + "°", MyFont, myBrush, CInt(x1 + 10), CInt(y1 - 20))
                        ' sin(π−a) = sin a and cos(π−a) = −cos a, giving the offset (sin a, −cos
                        ' a), which is perpendicular to the down-right direction (cos a, sin a).
                        Dim x3 As Single = CSng(x1 - (Math.Sin(Math.PI - angle3) * LongueurSerif))
                        Dim y3 As Single = CSng(y1 - (Math.Cos(Math.PI - angle3) * LongueurSerif))
                        Dim x4 As Single = CSng(x1 + (Math.Sin(Math.PI - angle3) * LongueurSerif))
                        Dim y4 As Single = CSng(y1 + (Math.Cos(Math.PI - angle3) * LongueurSerif))
                        g.DrawLine(MyPen, x3, y3, x4, y4)
                        x3 = CSng(x2 - (Math.Sin(Math.PI - angle3) * LongueurSerif))
                        y3 = CSng(y2 - (Math.Cos(Math.PI - angle3) * LongueurSerif))
                        x4 = CSng(x2 + (Math.Sin(Math.PI - angle3) * LongueurSerif))
                        y4 = CSng(y2 + (Math.Cos(Math.PI - angle3) * LongueurSerif))
                        g.DrawLine(MyPen, x3, y3, x4, y4)

                    ElseIf x2 <= x1 And y2 <= y1 Then
                        ' Up-left is the down-right axis reversed: the arc starts at west and the
                        ' label is placed at negative x, above the line.
                        g.DrawPie(MyPen, rect, 180, angle)
                        g.TranslateTransform(x1, y1)
                        g.RotateTransform(angle)
                        g.DrawString(" Length = " + Math.Round(LongueurMesure, 3).ToString, MyFont, myBrush, CInt(-LongueurCoupe), CInt(-labelDimensions.Height))
                        g.ResetTransform()
                        g.DrawString(" Angle = " + Math.Round(angle, 2).ToString + "°", MyFont, myBrush, CInt(x1 - diamC / 2), CInt(y1 + 8))
                        Dim x3 As Single = CSng(x1 - (Math.Sin(Math.PI - angle3) * LongueurSerif))
                        Dim y3 As Single = CSng(y1 - (Math.Cos(Math.PI - angle3) * LongueurSerif))
                        Dim x4 As Single = CSng(x1 + (Math.Sin(Math.PI - angle3) * LongueurSerif))
                        Dim y4 As Single = CSng(y1 + (Math.Cos(Math.PI - angle3) * LongueurSerif))
                        g.DrawLine(MyPen, x3, y3, x4, y4)
                        x3 = CSng(x2 - (Math.Sin(Math.PI - angle3) * LongueurSerif))
                        y3 = CSng(y2 - (Math.Cos(Math.PI - angle3) * LongueurSerif))
                        x4 = CSng(x2 + (Math.Sin(Math.PI - angle3) * LongueurSerif))
                        y4 = CSng(y2 + (Math.Cos(Math.PI - angle3) * LongueurSerif))
                        g.DrawLine(MyPen, x3, y3, x4, y4)
                    End If
                    ' The GDI objects are released, and the click count and start point return to
                    ' zero so the next click begins a new measurement.
                    g.Dispose()
                    MyPen.Dispose()
                    MyFont.Dispose()
                    myBrush.Dispose()
                    nbclick = 0
                    x1 = 0
                    y1 = 0
            End Select

        Else
            ' Outside measure mode, overlays are cleared and the current cursor image is stamped
            ' at 40×40 pixels, enlarged and centred on the click.
            PcB_Btmp.Refresh()
            Dim g As Graphics = PcB_Btmp.CreateGraphics()
            g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
            Dim halfSize As Integer = 20
            PcB_Btmp.Cursor.DrawStretched(g, New Rectangle(e.Location.X - halfSize, e.Location.Y - halfSize, halfSize * 2, halfSize * 2))
            g.Dispose()
        End If

        ' VB And binds tighter than Or. The profile tool therefore runs when igraph is set and
        ' either neither integration direction is selected or the integration checkbox is off.
        If (igraph And Raman_Instant_Plot.RB_Integr_Hori.Checked = False And Raman_Instant_Plot.RB_Integr_vert.Checked = False) Or (igraph And Raman_Instant_Plot.CB_Integration.Checked = False) Then


            With Raman_Instant_Plot
                ' A third count wraps to 0 and exits without plotting. If measure mode also ran on
                ' this click, nbclick has already been advanced once above.
                nbclick += 1
                If nbclick > 2 Then nbclick = 0
                Select Case nbclick
                    Case 0
                        Exit Sub

                    Case 1


                        ' With a custom point, the 1-based map pixel index from the up-downs is
                        ' turned into screen pixels: (index−1)·coeff·stepX equals
                        ' (index−1)·width/NbpixX. Example: index 11, width 500, NbpixX 100 gives
                        ' x1 = 50.
                        Dim coeff As Single = CSng(PcB_Btmp.Width / lo_RAMA.NbpixX / lo_RAMA.stepX) ' facteur  de conv mesure pixel distance ref pcbox 

                        If .CB_custom_point_instant_plot.Checked Then
                            x1 = (.NUD_trim_X1_CC.Value - 1) * coeff * lo_RAMA.stepX
                            y1 = (.NUD_trim_Y1_CC.Value - 1) * coeff * lo_RAMA.stepY
                        Else
                            x1 = e.Location.X
                            y1 = e.Location.Y
                        End If


                        ' The previous profile is removed from the chart as soon as a new first
                        ' point is taken.
                        .CartesianChart_instantplot.Series.Clear()


                    Case 2


                        Dim coeffX As Single = CSng(PcB_Btmp.Width / lo_RAMA.NbpixX / lo_RAMA.stepX) ' facteur  de conv mesure pixel distance ref pcbox 
                        ' coeffY is the vertical counterpart of coeffX, built from the picture-box
                        ' height and NbpixY.
                        Dim coeffY As Single = CSng(PcB_Btmp.Height / lo_RAMA.NbpixY / lo_RAMA.stepY) ' facteur  de conv mesure pixel distance ref pcbox 

                        If .CB_custom_point_instant_plot.Checked Then
                            x2 = (.NUD_trim_X2_CC.Value - 1) * coeffX * lo_RAMA.stepX
                            y2 = (.NUD_trim_Y2_CC.Value - 1) * coeffX * lo_RAMA.stepY
                        Else
                            x2 = e.Location.X
                            y2 = e.Location.Y
                        End If

                        Dim g As Graphics = PcB_Btmp.CreateGraphics()


                        ' The refresh erases earlier overlays before the new path is drawn with g.
                        PcB_Btmp.Refresh()
                        Panel43.Refresh()

                        ' The live cursor position, not e.Location, decides the map pixel tested
                        ' below. With a custom point, the second up-down pair (1-based) replaces
                        ' it.
                        LocalMousePosition = PcB_Btmp.PointToClient(Cursor.Position)

                        Dim xi As Single = LocalMousePosition.X / coeffX * lo_RAMA.stepX
                        Dim yi As Single = LocalMousePosition.Y / coeffY * lo_RAMA.stepY
                        Dim va As Single
                        Dim _numpix_X1 As Integer = CInt(Int(xi / lo_RAMA.stepX))
                        Dim _numpix_Y1 As Integer = CInt(Int(yi / lo_RAMA.stepY))

                        If .CB_custom_point_instant_plot.Checked Then
                            _numpix_X1 = CInt(.NUD_trim_X2_CC.Value - 1)
                            _numpix_Y1 = CInt(.NUD_trim_Y2_CC.Value - 1)
                        End If

                        Dim ind As Integer = 0
                        Dim AxisYcommon As New LiveCharts.Wpf.Axis

                        Dim sizeline As Integer = 0
                        ' Nothing is sampled or plotted unless that pixel lies inside 0..NbpixX−1
                        ' and 0..NbpixY−1. nbclick is still reset at the end of this case.
                        If _numpix_X1 >= 0 And _numpix_X1 <= lo_RAMA.NbpixX - 1 And _numpix_Y1 >= 0 And _numpix_Y1 <= lo_RAMA.NbpixY - 1 Then

                            Dim lesliste() As String
                            ' Eight series colours, one per plotted quantity; the tree node text
                            ' is tinted to match its series.
                            Dim lesc(7) As Color
                            lesc(0) = Color.FromArgb(255, 33, 142, 254)
                            lesc(1) = Color.FromArgb(255, 243, 67, 54)
                            lesc(2) = Color.FromArgb(255, 254, 192, 7)
                            lesc(3) = Color.FromArgb(255, 96, 125, 138)
                            lesc(4) = Color.FromArgb(255, 232, 30, 99)
                            lesc(5) = Color.FromArgb(255, 71, 165, 79)
                            lesc(6) = Color.FromArgb(255, 63, 81, 180)
                            lesc(7) = Color.FromArgb(255, 204, 219, 57)


                            ' Every child node is first reset to GhostWhite so previously plotted
                            ' ones lose their tint. Up to eight checked children, excluding the
                            ' three category labels, are then collected in tree order into
                            ' lesliste.
                            For Each nod As TreeNode In .TreeView_instant_plot.Nodes
                                For Each nodfils As TreeNode In nod.Nodes
                                    nodfils.ForeColor = Color.GhostWhite
                                    If nodfils.Checked = True Then
                                        If nodfils.Text <> "On Pixels" And nodfils.Text <> "On Grains" And nodfils.Text <> "On Plotted Maps" And ind < 8 Then
                                            ind += 1
                                            nodfils.ForeColor = lesc(ind - 1)

                                            ReDim Preserve lesliste(ind - 1)
                                            lesliste(ind - 1) = nodfils.Text
                                        End If
                                    End If
                                Next
                            Next
                            ' With no quantity checked, a message is shown and nbclick is set to
                            ' 2. The next click then wraps to 0 and exits, so the click after that
                            ' starts a new profile.
                            If ind = 0 Then
                                Dim msg As String = "Select at least one quantity to plot in map list"
                                Dim res As DialogResult
                                Dim X As New MessageBox(msg, False, False, "info")
                                res = X.ShowDialog()
                                nbclick = 2
                                g.Dispose()
                                Exit Sub


                            End If

                            ReDim Preserve lesliste(ind - 1)

                            ' One scatter series and one Y axis per selected quantity, in the same
                            ' order as lesliste.
                            Dim pointSeries(ind - 1) As LiveCharts.Wpf.ScatterSeries

                            Dim AxisY(ind - 1) As LiveCharts.Wpf.Axis

                            ' Scientific labels with two decimals, e.g. 12345 shows as 1.23e4.
                            MyFormatter = Function(value) value.ToString("0.00e0")
                            .CartesianChart_instantplot.AxisX.Clear()
                            .CartesianChart_instantplot.AxisY.Clear()


                            Dim AxisYmin(ind - 1) As Double
                            Dim AxisYmax(ind - 1) As Double
                            ' Per-quantity chart colours, index-matched to the series order.
                            Dim Colorplot(7) As Color
                            Colorplot(0) = ColorTranslator.FromHtml("#218EFE")
                            Colorplot(1) = ColorTranslator.FromHtml("#F34336")
                            Colorplot(2) = ColorTranslator.FromHtml("#FEC007")
                            Colorplot(3) = ColorTranslator.FromHtml("#607D8A")
                            Colorplot(4) = ColorTranslator.FromHtml("#E81E63")
                            Colorplot(5) = ColorTranslator.FromHtml("#4CAE50")
                            Colorplot(6) = ColorTranslator.FromHtml("#3F51B4")
                            Colorplot(7) = ColorTranslator.FromHtml("#CCDB39")

                            For i2 As Integer = 0 To ind - 1


                                pointSeries(i2) = New LiveCharts.Wpf.ScatterSeries With {.Values = New LiveCharts.ChartValues(Of LiveCharts.Defaults.ObservablePoint), .PointGeometry = LiveCharts.Wpf.DefaultGeometries.Circle, .StrokeThickness = 2}

                                .CartesianChart_instantplot.Series.Add(pointSeries(i2))
                                pointSeries(i2).MaxPointShapeDiameter = 8
                                AxisY(i2) = New LiveCharts.Wpf.Axis
                                AxisY(i2).LabelFormatter = MyFormatter
                                AxisY(i2).FontSize = 12
                                AxisY(i2).Title = lesliste(i2)
                                If Not .CB_same_axis.Checked Then
                                    ' With separate axes, each axis is added in loop order, so
                                    ' axis index i2 belongs to series i2.
                                    .CartesianChart_instantplot.AxisY.Add(AxisY(i2))
                                End If

                                AxisY(i2).Foreground = Colorplot(i2)
                                pointSeries(i2).Fill = Colorplot(i2)
                                pointSeries(i2).StrokeThickness = 0
                                ' Sentinels: AxisYmin starts very low and is raised to the largest
                                ' sample, and AxisYmax starts very high and is lowered to the
                                ' smallest. They are later assigned to MaxValue and MinValue
                                ' respectively.
                                AxisYmin(i2) = -100000000000000
                                AxisYmax(i2) = 100000000000000
                            Next

                            Dim pointSeries1 As New LiveCharts.Wpf.ScatterSeries With {.Values = New LiveCharts.ChartValues(Of LiveCharts.Defaults.ObservablePoint), .PointGeometry = LiveCharts.Wpf.DefaultGeometries.Circle, .StrokeThickness = 2}

                            .CartesianChart_instantplot.Series.Add(pointSeries1)
                            pointSeries1.MaxPointShapeDiameter = 12

                            Dim AxisX As New LiveCharts.Wpf.Axis With {.FontSize = 16}


                            MyFormatter = Function(value) value.ToString("0.00e0")

                            ' The abscissa is either the sample index or the index times stepX,
                            ' titled in µm.
                            If .RB_instantplot_abcis_point.Checked Then
                                AxisX.Title = "Points"
                            Else
                                AxisX.Title = "µm"
                            End If
                            .CartesianChart_instantplot.AxisX.Add(AxisX)
                            .CartesianChart_instantplot.Visible = True
                            'si même axe

                            If .CB_same_axis.Checked Then
                                ' The shared axis takes the first quantity's name; its range is
                                ' set after sampling from the union of all ranges.
                                AxisYcommon.FontSize = 12
                                AxisYcommon.Title = lesliste(0)

                                MyFormatter = Function(value) value.ToString("0.00e0")
                                .CartesianChart_instantplot.AxisY.Add(AxisYcommon)
                            End If
                            If .CB_Integration.Checked And .RB_Integr_Larg.Checked Then
                                ' sizeline is the band width in map pixels. The inner loop below
                                ' steps from −sizeline/2 to +sizeline/2 by 1, so width 4 samples
                                ' offsets −2..2, five values per point; width 0 samples only the
                                ' path itself.
                                sizeline = CInt(.NUD_Integr_width.Value)
                            End If


                            ' The path span is converted to map pixels. Example: 50 screen px with
                            ' coeffX 2.5 and stepX 2 gives 10 pixels.
                            Dim DNumPixX2 As Integer = CInt(Math.Abs(x2 - x1) / coeffX / lo_RAMA.stepX)
                            Dim DNumPixY2 As Integer = CInt(Math.Abs(y2 - y1) / coeffX / lo_RAMA.stepY)
                            Dim nbpoint1 As Integer
                            ' A line takes one sample per pixel along its longer span. A circle
                            ' takes the diameter in pixels times π, e.g. a 10-pixel diameter gives
                            ' 31 samples. If neither is selected, or both points coincide on a
                            ' line, nbpoint1 is 0 and the loops below do nothing.
                            If .RBtnLine.Checked Then nbpoint1 = Math.Max(DNumPixX2, DNumPixY2)
                            If .RBtnCircle.Checked Then nbpoint1 = CInt(Math.Abs(x2 - x1) / coeffX / lo_RAMA.stepX * Math.PI)

                            ' Later tests override earlier ones on ties. A flat rightward line
                            ' matches 1 and 2 and ends as 2, identical points end as 5, which no
                            ' sampling case handles, and circle mode always wins with 6.
                            Dim typecase As Integer = 0
                            If x2 >= x1 And y2 <= y1 Then typecase = 1
                            If x2 >= x1 And y2 >= y1 Then typecase = 2
                            If x2 <= x1 And y2 >= y1 Then typecase = 3
                            If x2 <= x1 And y2 <= y1 Then typecase = 4
                            If x2 = x1 And y2 = y1 Then typecase = 5
                            If .RBtnCircle.Checked Then typecase = 6

                            Dim ind2 As Integer = 0
                            ' matintegrcoupe holds, for each of up to eight quantities, the
                            ' running sum across the band at each path sample.
                            Dim matintegrcoupe(7, nbpoint1 - 1) As Single
                            ReDim instantplotdesoINIP(nbpoint1 - 1), instantplotdesoPtoP(nbpoint1 - 1), instantplotdesoINIPeuler(nbpoint1 - 1), instantplotdesoPtoPeuler(nbpoint1 - 1)
                            Dim locCx As Single
                            Dim locCy As Single
                            Dim locr As Single
                            Dim count As Integer
                            Dim indexprev As Integer
                            Dim indexprev1 As Integer
                            ' The outer loop walks along the path and the inner loop walks across
                            ' it; count ends at the number of band offsets minus one and is the
                            ' divisor base for averaging.
                            For i As Integer = 0 To nbpoint1 - 1

                                count = -1
                                For i2 As Double = -sizeline / 2 To sizeline / 2

                                    Dim dist As Single
                                    Dim locY As Single
                                    ' This general angle is replaced inside each quadrant case by
                                    ' an arctangent of absolute-style deltas.
                                    Dim angle As Single = CSng(Math.Atan2(y2 - y1, x2 - x1))
                                    count += 1
                                    Dim xx As Integer
                                    Dim yy As Integer


                                    Select Case typecase

                                        Case 1

                                            ' Up-right: (xx, yy) moves i2 map pixels perpendicular
                                            ' to the path in screen pixels, because
                                            ' i2·coeffX·stepX is i2 map pixels on screen.
                                            angle = CSng(Math.Atan((y1 - y2) / (x2 - x1)))

                                            xx = CInt(Math.Round(i2 * Math.Sin(angle) * coeffX * lo_RAMA.stepX))
                                            yy = CInt(Math.Round(i2 * Math.Cos(angle) * coeffX * lo_RAMA.stepX))

                                            ' The dominant axis moves one step per sample and the
                                            ' other moves by the ratio of spans. Example: spans 10
                                            ' and 5 give x +stepX and y −0.5·stepY per sample. The
                                            ' larger span is always the divisor, and it is
                                            ' positive whenever the loop runs.
                                            If DNumPixX2 >= DNumPixY2 Then
                                                dist = CSng(((x1 - xx) / coeffX + lo_RAMA.stepX * i))
                                                locY = CSng(((y1 - yy) / coeffX - lo_RAMA.stepY * DNumPixY2 / DNumPixX2 * i))
                                            Else
                                                dist = CSng(((x1 - xx) / coeffX + lo_RAMA.stepX * DNumPixX2 / DNumPixY2 * i))
                                                locY = CSng(((y1 - yy) / coeffX - lo_RAMA.stepY * i))
                                            End If

                                        Case 2

                                            ' Down-right: y now increases along the path, and the
                                            ' perpendicular offset flips its y sign.
                                            angle = CSng(Math.Atan((y2 - y1) / (x2 - x1)))

                                            xx = CInt(Math.Round(i2 * Math.Sin(angle) * coeffX * lo_RAMA.stepX))
                                            yy = CInt(Math.Round(-i2 * Math.Cos(angle) * coeffX * lo_RAMA.stepX))

                                            If DNumPixX2 >= DNumPixY2 Then
                                                dist = CSng(((x1 - xx) / coeffX + lo_RAMA.stepX * i))
                                                locY = CSng(((y1 - yy) / coeffX + lo_RAMA.stepY * DNumPixY2 / DNumPixX2 * i))
                                            Else
                                                dist = CSng(((x1 - xx) / coeffX + lo_RAMA.stepX * DNumPixX2 / DNumPixY2 * i))
                                                locY = CSng(((y1 - yy) / coeffX + lo_RAMA.stepY * i))
                                            End If

                                        Case 3

                                            ' Down-left: x decreases along the path while y
                                            ' increases.
                                            angle = CSng(Math.Atan((y2 - y1) / (x1 - x2)))

                                            xx = CInt(Math.Round(i2 * Math.Sin(angle) * coeffX * lo_RAMA.stepX))
                                            yy = CInt(Math.Round(i2 * Math.Cos(angle) * coeffX * lo_RAMA.stepX))

                                            If DNumPixX2 >= DNumPixY2 Then
                                                dist = CSng(((x1 - xx) / coeffX - lo_RAMA.stepX * i))
                                                locY = CSng(((y1 - yy) / coeffX + lo_RAMA.stepY * DNumPixY2 / DNumPixX2 * i))
                                            Else
                                                dist = CSng(((x1 - xx) / coeffX - lo_RAMA.stepX * DNumPixX2 / DNumPixY2 * i))
                                                locY = CSng(((y1 - yy) / coeffX + lo_RAMA.stepY * i))
                                            End If


                                        Case 4
                                            ' Up-left: both coordinates decrease along the path.
                                            angle = CSng(Math.Atan((y1 - y2) / (x1 - x2)))

                                            xx = CInt(Math.Round(-i2 * Math.Sin(angle) * coeffX * lo_RAMA.stepX))
                                            yy = CInt(Math.Round(i2 * Math.Cos(angle) * coeffX * lo_RAMA.stepX))

                                            If DNumPixX2 >= DNumPixY2 Then
                                                dist = CSng(((x1 - xx) / coeffX - lo_RAMA.stepX * i))
                                                locY = CSng(((y1 - yy) / coeffX - lo_RAMA.stepY * DNumPixY2 / DNumPixX2 * i))
                                            Else
                                                dist = CSng(((x1 - xx) / coeffX - lo_RAMA.stepX * DNumPixX2 / DNumPixY2 * i))
                                                locY = CSng(((y1 - yy) / coeffX - lo_RAMA.stepY * i))
                                            End If


                                    End Select

                                    If typecase = 6 Then


                                        ' Circle mode: the centre is midway between the clicks
                                        ' horizontally at the first click's height, and the radius
                                        ' is half the horizontal span in distance units. Samples
                                        ' sit at equal angles of 2π/nbpoint1, and the band offset
                                        ' plays no part.
                                        locCx = CSng((x1 + x2) / 2)
                                        locCy = CSng(y1)
                                        locr = CSng(Math.Abs(x2 - x1) / 2 / coeffX)


                                        dist = CSng(locr * Math.Cos(2 * Math.PI / nbpoint1 * i) + locCx / coeffX)
                                        locY = CSng(locr * Math.Sin(2 * Math.PI / nbpoint1 * i) + locCy / coeffX)
                                    End If

                                    ' For interior samples, the indices from the preceding
                                    ' iteration are kept before being overwritten. At the first
                                    ' and last sample the stored values carry over, starting from
                                    ' 0.
                                    If i > 0 And i < nbpoint1 - 1 Then
                                        indexprev = _numpix_X1
                                        indexprev1 = _numpix_Y1
                                    End If
                                    ' Int floors, so a distance just left of or above the map,
                                    ' such as −0.5 steps, gives index −1 and the sample is
                                    ' rejected below.
                                    _numpix_X1 = CInt(Int(dist / lo_RAMA.stepX))
                                    _numpix_Y1 = CInt(Int(locY / lo_RAMA.stepY))

                                    ' A sample is used only if both the current and the remembered
                                    ' indices fall inside the map grid.
                                    If _numpix_X1 >= 0 And _numpix_X1 <= lo_RAMA.NbpixX - 1 And _numpix_Y1 >= 0 And _numpix_Y1 <= lo_RAMA.NbpixY - 1 And indexprev >= 0 And indexprev <= lo_RAMA.NbpixX - 1 And indexprev1 >= 0 And indexprev1 <= lo_RAMA.NbpixY - 1 Then

                                        .DataGridView_instantplot.ColumnCount = ind
                                        For i3 As Integer = 0 To ind - 1
                                            .DataGridView_instantplot.Columns(i3).HeaderCell.Style.BackColor = lesc(i3)


                                            If Not .CB_same_axis.Checked Then
                                                ' Each series is tied to the axis added at the same
                                                ' index; with a shared axis the series keep the
                                                ' default axis.
                                                pointSeries(i3).ScalesYAt = i3
                                            End If

                                            ind2 = ind2 + 1


                                            ' Maps are matched by title. The ratio of the data
                                            ' array width to NbpixX lets oversampled data be read
                                            ' at map-pixel positions: 200-wide data on a 100-pixel
                                            ' map gives ratio 2, so pixel (5, 3) reads element
                                            ' (10, 6).
                                            For Each MAPl As MAP In listmap_raman

                                                If MAPl.titre = lesliste(i3) Then

                                                    Dim ratiodimlastotale As Integer = CInt(MAPl.lesdonneesdelamap.GetLength(0) / lo_RAMA.NbpixX)
                                                    va = MAPl.lesdonneesdelamap(_numpix_X1 * ratiodimlastotale, _numpix_Y1 * ratiodimlastotale)

                                                    If .CB_Integration.Checked And .RB_Integr_Larg.Checked Then
                                                        ' In band mode, values are summed rather than
                                                        ' plotted. The extremes are checked only on the last
                                                        ' offset, when the sum is complete: with width 4, i2
                                                        ' = 2 gives 3 > 2 and i2 = 1 gives 2 > 2, which
                                                        ' fails.
                                                        matintegrcoupe(i3, i) = matintegrcoupe(i3, i) + va

                                                        If i2 + 1 > sizeline / 2 And AxisYmin(i3) < matintegrcoupe(i3, i) Then AxisYmin(i3) = matintegrcoupe(i3, i)
                                                        If i2 + 1 > sizeline / 2 And AxisYmax(i3) > matintegrcoupe(i3, i) Then AxisYmax(i3) = matintegrcoupe(i3, i)
                                                    Else

                                                        If .RB_instantplot_abcis_point.Checked Then
                                                            pointSeries(i3).Values.Add(New LiveCharts.Defaults.ObservablePoint(i, va))

                                                        Else
                                                            pointSeries(i3).Values.Add(New LiveCharts.Defaults.ObservablePoint(i * lo_RAMA.stepX, va))
                                                        End If
                                                        ' Without a band, each raw value widens the range
                                                        ' through the sentinels.
                                                        If AxisYmin(i3) < va Then AxisYmin(i3) = va
                                                        If AxisYmax(i3) > va Then AxisYmax(i3) = va
                                                    End If

                                                    ' Row i holds the latest value read for that
                                                    ' quantity. In band mode it is overwritten with the
                                                    ' average after the loops.
                                                    .DataGridView_instantplot.RowCount = nbpoint1
                                                    .DataGridView_instantplot.Rows(i).Cells(i3 + 0).Value = va
                                                    .DataGridView_instantplot.Columns(i3 + 0).HeaderText = lesliste(i3)

                                                End If
                                            Next

                                        Next





                                    End If
                                Next
                            Next

                            ' The X axis ends at the sample count, or at its distance when
                            ' plotting in µm.
                            If .RB_instantplot_abcis_point.Checked Then AxisX.MaxValue = nbpoint1 Else AxisX.MaxValue = nbpoint1 * lo_RAMA.stepX

                            ' dessine le ligne
                            If .CB_Integration.Checked And .RB_Integr_Larg.Checked Then


                                ' The band width in map pixels is drawn at screen scale: 4 pixels
                                ' on a 100-pixel map shown 500 px wide gives a 20-pixel
                                ' translucent stroke.
                                pen_instantplot.Width = CSng(.NUD_Integr_width.Value / lo_RAMA.NbpixX * PcB_Btmp.Width)
                                pen_instantplot.Color = Color.FromArgb(196, 248, 248, 255)
                                g.DrawLine(pen_instantplot, x1, y1, x2, y2)

                                .DataGridView_instantplot.ColumnCount = ind
                                For i3 As Integer = 0 To ind - 1
                                    ' The raw points are dropped and replaced by band averages,
                                    ' sum/(count+1), where count+1 is the number of offsets.
                                    ' Samples that were never accepted show as 0.
                                    pointSeries(i3).Values.Clear()
                                Next
                                For i As Integer = 0 To nbpoint1 - 1
                                    For j As Integer = 0 To ind - 1

                                        If .RB_instantplot_abcis_point.Checked Then
                                            .DataGridView_instantplot.Rows(i).Cells(j).Value = matintegrcoupe(j, i) / (count + 1)
                                            pointSeries(j).Values.Add(New LiveCharts.Defaults.ObservablePoint(i, matintegrcoupe(j, i) / (count + 1)))
                                        Else
                                            .DataGridView_instantplot.Rows(i).Cells(j).Value = matintegrcoupe(j, i) / (count + 1)
                                            pointSeries(j).Values.Add(New LiveCharts.Defaults.ObservablePoint(i * lo_RAMA.stepX, matintegrcoupe(j, i) / (count + 1)))
                                        End If
                                    Next
                                Next

                            Else
                                ' Without a band, an arrow head on the end cap shows the direction
                                ' from the first to the second click.
                                pen_instantplot2.Color = Color.FromArgb(196, 248, 248, 255)
                                Dim pa As System.Drawing.Drawing2D.AdjustableArrowCap
                                pa = New System.Drawing.Drawing2D.AdjustableArrowCap(5.0F, 5.0F)
                                pen_instantplot2.CustomEndCap = pa
                                If typecase = 6 Then
                                    ' The circle's centre and radius are converted back from
                                    ' distance units to screen pixels.
                                    g.DrawPie(pen_instantplot2, locCx - locr * coeffX, locCy - locr * coeffX, 2 * locr * coeffX, 2 * locr * coeffX, 0, 360)
                                Else
                                    g.DrawLine(pen_instantplot2, x1, y1, x2, y2)
                                End If


                            End If
                            ' Resetting the clicks and start point lets the next press begin a new
                            ' profile.
                            nbclick = 0
                            x1 = 0
                            y1 = 0


                            If .CB_Integration.Checked And .RB_Integr_Larg.Checked Then


                                For i3 As Integer = 0 To ind - 1
                                    ' The limits are applied only once the samples include two
                                    ' different values; otherwise the axis keeps its automatic
                                    ' range. In band mode they are divided by the offset count to
                                    ' match the averaged points.
                                    If AxisYmin(i3) > AxisYmax(i3) Then
                                        AxisY(i3).MaxValue = CDbl(AxisYmin(i3) / (count + 1))
                                        AxisY(i3).MinValue = CDbl(AxisYmax(i3) / (count + 1))

                                    End If
                                Next

                            Else
                                For i3 As Integer = 0 To ind - 1
                                    If AxisYmin(i3) > AxisYmax(i3) Then
                                        AxisY(i3).MaxValue = CDbl(AxisYmin(i3))
                                        AxisY(i3).MinValue = CDbl(AxisYmax(i3))

                                    End If
                                Next

                            End If

                            If .CB_same_axis.Checked Then
                                ' The shared axis starts from the first quantity's range and grows
                                ' to cover every quantity's range.
                                AxisYcommon.MaxValue = AxisY(0).MaxValue
                                AxisYcommon.MinValue = AxisY(0).MinValue
                                For i3 As Integer = 0 To ind - 1
                                    If AxisY(i3).MaxValue > AxisYcommon.MaxValue Then AxisYcommon.MaxValue = AxisY(i3).MaxValue

                                    If AxisY(i3).MinValue < AxisYcommon.MinValue Then AxisYcommon.MinValue = AxisY(i3).MinValue
                                Next
                                AxisYcommon.LabelFormatter = MyFormatter
                            End If


                        End If
                        g.Dispose()

                        ' Column 0 may not exist if no sample was accepted, and the resulting
                        ' exception is ignored.
                        Try
                            .DataGridView_instantplot.Columns(0).Width = 100
                        Catch ex As Exception

                        End Try
                        Raman_Instant_Plot.Focus()
                        .DataGridView_instantplot.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DataGridView_instantplot.Visible = True
                        .lbl_export_help.Visible = True
                        ' nbclick returns to 0 after every second click, including when the pixel
                        ' lay outside the map.
                        nbclick = 0

                End Select
            End With

        End If

        ' Free-shape mode: each click adds a polygon vertex in screen pixels. A click within r1 of
        ' an existing vertex moves that vertex to the click point instead of adding a new one.
        If CB_multiplot.Checked And RB_free_shape.Checked Then

            Dim coeffX As Single = CSng(PcB_Btmp.Width / lo_RAMA.NbpixX / lo_RAMA.stepX) ' facteur  de conv mesure pixel distance ref pcbox 
            Dim coeffY As Single = CSng(PcB_Btmp.Height / lo_RAMA.NbpixY / lo_RAMA.stepY) ' facteur  de conv mesure pixel distance ref pcbox 

            Dim mpoint As PointF = New Point(e.X, e.Y)


            Dim locX As Single = mpoint.X / coeffX
            Dim locY As Single = mpoint.Y / coeffY

            ' The map pixel under the click is stored in class fields for use outside this
            ' handler.
            NumPixXlocMouse = CInt(Int(locX / lo_RAMA.stepX))
            NumPixYlocMouse = CInt(Int(locY / lo_RAMA.stepY))

            ' r1 is half the on-screen size of one map pixel, but at least 5: 500 px over 100 map
            ' pixels gives 2.5, so r1 is 5.
            Dim r1 As Single = CSng(Math.Max(5, PcB_Btmp.Width / lo_RAMA.NbpixX / 2))


            Dim g As Graphics = PcB_Btmp.CreateGraphics()


            PcB_Btmp.Refresh()
            Panel43.Refresh()
            ' lenumpointbouge = −1 means no vertex is being moved; on a hit it becomes the moved
            ' vertex's index.
            lenumpointbouge = -1  'indice num du point sélectionné,  = -1 : aucun point sélectionné

            nbpointcustomarea += 1
            If nbpointcustomarea > 0 Then
                ReDim Preserve listpointcustomarea(nbpointcustomarea - 1)
                listpointcustomarea(nbpointcustomarea - 1) = mpoint
                lenumpointbouge = -1
                For i As Integer = 0 To nbpointcustomarea - 2
                    ' The hit test is a square of half-side r1 around each earlier vertex, and the
                    ' new last entry is excluded from it.
                    If mpoint.X > listpointcustomarea(i).X - r1 And mpoint.X < listpointcustomarea(i).X + r1 And mpoint.Y > listpointcustomarea(i).Y - r1 And mpoint.Y < listpointcustomarea(i).Y + r1 Then
                        ' The hit vertex is highlighted, its old position is saved in
                        ' bougepointcustomarea, it takes the click location, and the appended copy
                        ' is trimmed. Exit For stops the search, so only the first match moves.
                        g.FillPie(Brushes.GreenYellow, listpointcustomarea(i).X - r1, listpointcustomarea(i).Y - r1, r1 * 2, r1 * 2, 0, 360)
                        bougepointcustomarea.X = listpointcustomarea(i).X
                        bougepointcustomarea.Y = listpointcustomarea(i).Y
                        listpointcustomarea(i) = mpoint
                        nbpointcustomarea -= 1
                        ReDim Preserve listpointcustomarea(nbpointcustomarea - 1)
                        lenumpointbouge = i
                        Exit For
                    End If
                Next

            End If

            ' With two points the filled polygon reduces to a segment. Every vertex then gets a
            ' handle disc of radius r1.
            If nbpointcustomarea > 1 Then

                Using polyBrush As New System.Drawing.SolidBrush(Color.FromArgb(96, 30, 144, 255)), polyPen As New Pen(Brushes.DodgerBlue, 2)
                    g.FillPolygon(polyBrush, listpointcustomarea)
                    g.DrawPolygon(polyPen, listpointcustomarea)
                End Using
                For i As Integer = 0 To nbpointcustomarea - 1
                    g.FillPie(Brushes.GhostWhite, listpointcustomarea(i).X - r1, listpointcustomarea(i).Y - r1, r1 * 2, r1 * 2, 0, 360)

                Next
            ElseIf nbpointcustomarea = 1 Then
                ' A single vertex shows only its handle disc.
                g.FillPie(Brushes.GhostWhite, listpointcustomarea(0).X - r1, listpointcustomarea(0).Y - r1, r1 * 2, r1 * 2, 0, 360)
            End If
            g.Dispose()

        End If

    End Sub




End Class
