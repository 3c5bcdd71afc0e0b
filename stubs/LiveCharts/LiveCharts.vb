' Stand-in for LiveCharts 0.9 (LiveCharts, LiveCharts.Defaults, LiveCharts.Wpf, LiveCharts.WinForms):
' the series, values and axes the program fills, and a CartesianChart that is a plain WinForms control
' painting them with GDI+. Brushes may be WPF brushes (read by late binding) or System.Drawing colours,
' so nothing here needs WPF at run time.
Imports System.Collections.ObjectModel

Namespace LiveCharts

    Public Enum LegendLocation
        None
        Top
        Bottom
        Left
        Right
    End Enum

    Public Interface IChartValues
        Inherits IList
    End Interface

    ''' <summary>The values of a series; any change repaints the charts showing it.</summary>
    Public Class ChartValues(Of T)
        Inherits Collection(Of T)
        Implements IChartValues

        ''' <summary>
        ''' Each change only bumps the counter shared by all charts, so every chart, not just one
        ''' showing this collection, repaints on its next timer tick. LiveCharts instead raises
        ''' collection-change notices that the chart showing the values handles and animates.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            WinForms.CartesianChart.Changed()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            WinForms.CartesianChart.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            WinForms.CartesianChart.Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            WinForms.CartesianChart.Changed()
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits ChartValues(Of Wpf.Series)
    End Class

End Namespace

Namespace LiveCharts.Defaults

    Public Class ObservablePoint
        Public Sub New()
        End Sub

        Public Sub New(x As Double, y As Double)
            Me.X = x : Me.Y = y
        End Sub

        ''' <summary>
        ''' X and Y are plain properties with no change notice, and State sees a series' Values only
        ''' as one object. So setting X or Y of a point already shown is not repainted until
        ''' something else changes, while LiveCharts' ObservablePoint reports such a change and the
        ''' chart updates.
        ''' </summary>
        Public Property X As Double
        Public Property Y As Double
    End Class

End Namespace

Namespace LiveCharts.Wpf

    Public Class DefaultGeometries
        ''' <summary>
        ''' Circle is only the text "Circle" here, while LiveCharts gives a Geometry. The chart
        ''' draws the same 8-pixel circle for any PointGeometry that is not Nothing.
        ''' </summary>
        Public Shared ReadOnly Property Circle As String = "Circle"
    End Class

    Public Class DefaultLegend
        Public Property Foreground As Object
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property MinValue As Double = Double.NaN
        Public Property MaxValue As Double = Double.NaN
        ''' <summary>Colour of the labels and title: a WPF brush or a System.Drawing colour.</summary>
        Public Property Foreground As Object
        ''' <summary>In WPF units (1/96 inch).</summary>
        Public Property FontSize As Double = 11
        Public Property LabelFormatter As Func(Of Double, String)
    End Class

    Public Class AxesCollection
        Inherits LiveCharts.ChartValues(Of Axis)
    End Class

    Public MustInherit Class Series
        Public Property Title As String = ""
        Public Property Values As IChartValues
        ''' <summary>WPF brushes or System.Drawing colours; Nothing takes the chart's colour for the series.</summary>
        Public Property Fill As Object
        Public Property Stroke As Object
        Public Property StrokeThickness As Double = 2
        Public Property PointGeometry As String
        ''' <summary>Index of the Y axis (in AxisY) the series is drawn on.</summary>
        Public Property ScalesYAt As Integer
    End Class

    Public Class LineSeries
        Inherits Series
    End Class

    Public Class ScatterSeries
        Inherits Series
        Public Property MaxPointShapeDiameter As Double = 15
    End Class

End Namespace

Namespace LiveCharts.WinForms

    ''' <summary>A cartesian chart: the series on their Y axes (stacked left of the plot) and the first X axis.</summary>
    Public Class CartesianChart
        Inherits Control

        Private Shared _version As Integer
        Private _state As String
        ''' <summary>
        ''' Instead of reacting to events, each chart polls every 250 ms once its handle exists,
        ''' rebuilding its State string and repainting if it differs. Updates therefore show up to a
        ''' quarter second late and without LiveCharts' animation.
        ''' </summary>
        Private ReadOnly _timer As New Timer With {.Interval = 250}

        ' The series colours when no brush is given (the program colours its axes with the same list).
        Private Shared ReadOnly Colors As Color() = {"#218EFE", "#F34336", "#FEC007", "#607D8A", "#E81E63", "#4CAE50", "#3F51B4", "#CCDB39"}.Select(Function(h) ColorTranslator.FromHtml(h)).ToArray()

        Friend Shared Sub Changed()
            Threading.Interlocked.Increment(_version)
        End Sub

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            AddHandler _timer.Tick, Sub()
                                        Dim s As String = State()
                                        If s <> _state Then _state = s : Invalidate()
                                    End Sub
        End Sub

        Public Property Series As New SeriesCollection
        Public Property AxisX As New Wpf.AxesCollection
        Public Property AxisY As New Wpf.AxesCollection
        Public Property LegendLocation As LegendLocation = LegendLocation.None
        Public Property DefaultLegend As Wpf.DefaultLegend

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            _timer.Start()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            _state = State()
            PaintChart(e.Graphics, ClientRectangle)
        End Sub

        ''' <summary>Paints the chart into the bitmap (Mono's Control.DrawToBitmap clips by the control's location).</summary>
        Public Shadows Sub DrawToBitmap(bitmap As Bitmap, targetBounds As Rectangle)
            Using g As Graphics = Graphics.FromImage(bitmap)
                PaintChart(g, targetBounds)
            End Using
        End Sub

        Private Function State() As String
            Dim sb As New Text.StringBuilder(_version & "|" & LegendLocation)
            For Each o As Object In Series.Cast(Of Object).Concat(AxisX).Concat(AxisY)
                For Each p As Reflection.PropertyInfo In o.GetType().GetProperties()
                    sb.Append(p.GetValue(o)).Append("|"c)
                Next
            Next
            Return sb.ToString()
        End Function

        ''' <summary>A WPF brush (its Color, read by late binding), a System.Drawing colour or brush; else the fallback.</summary>
        Private Shared Function ToColor(brush As Object, fallback As Color) As Color
            If brush Is Nothing Then Return fallback
            If TypeOf brush Is Color Then Return CType(brush, Color)
            If TypeOf brush Is SolidBrush Then Return CType(brush, SolidBrush).Color
            Try
                Dim c As Object = brush.Color
                Return Color.FromArgb(CInt(c.A), CInt(c.R), CInt(c.G), CInt(c.B))
            Catch ex As Exception
                Return fallback
            End Try
        End Function

        ''' <summary>The (x, y) of a value: an ObservablePoint, a plain number (x is its index), or anything with X and Y.</summary>
        Private Shared Function XY(v As Object, i As Integer) As PointF?
            Try
                If TypeOf v Is Defaults.ObservablePoint Then
                    Dim p As Defaults.ObservablePoint = CType(v, Defaults.ObservablePoint)
                    Return New PointF(CSng(p.X), CSng(p.Y))
                End If
                If TypeOf v Is IConvertible Then Return New PointF(i, Convert.ToSingle(v))
                Return New PointF(CSng(v.X), CSng(v.Y))
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Private Shared Function Points(s As Wpf.Series) As List(Of PointF)
            Dim l As New List(Of PointF)
            If s.Values Is Nothing Then Return l
            For i As Integer = 0 To s.Values.Count - 1
                Dim p As PointF? = XY(s.Values(i), i)
                If p.HasValue AndAlso Not Single.IsNaN(p.Value.X) AndAlso Not Single.IsNaN(p.Value.Y) Then l.Add(p.Value)
            Next
            Return l
        End Function

        ''' <summary>Range of an axis: its MinValue/MaxValue, else the data of its series with a nice step.</summary>
        Private Shared Function Range(ax As Wpf.Axis, values As IEnumerable(Of Single)) As Double()
            Dim lo As Double = If(values.Any(), values.Min(), 0), hi As Double = If(values.Any(), values.Max(), 1)
            If Not Double.IsNaN(ax.MinValue) Then lo = ax.MinValue
            If Not Double.IsNaN(ax.MaxValue) Then hi = ax.MaxValue
            If hi <= lo Then hi = lo + If(lo = 0, 1, Math.Abs(lo) / 10)
            Dim raw As Double = (hi - lo) / 6, mag As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Dim f As Double = raw / mag
            Dim [step] As Double = mag * If(f < 1.5, 1, If(f < 3, 2, If(f < 7, 5, 10)))
            If Double.IsNaN(ax.MinValue) Then lo = Math.Floor(lo / [step] + 0.000000001) * [step]
            If Double.IsNaN(ax.MaxValue) Then hi = Math.Ceiling(hi / [step] - 0.000000001) * [step]
            Return {lo, hi, [step]}
        End Function

        Private Shared Function LabelOf(ax As Wpf.Axis, v As Double) As String
            If ax.LabelFormatter IsNot Nothing Then Return ax.LabelFormatter(v)
            Return Math.Round(v, 10).ToString()
        End Function

        Private Function ColorOf(s As Wpf.Series) As Color
            Dim i As Integer = Math.Max(0, Series.IndexOf(s))
            Return ToColor(If(s.Stroke, s.Fill), Colors(i Mod Colors.Length))
        End Function

        ''' <summary>Legend, Y axes side by side left of the plot, the X axis below it, then each series.</summary>
        Friend Sub PaintChart(g As Graphics, bounds As Rectangle)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            If BackColor.A > 0 Then
                Using br As New SolidBrush(BackColor)
                    g.FillRectangle(br, bounds)
                End Using
            End If
            Dim r As New RectangleF(bounds.X + 6, bounds.Y + 6, bounds.Width - 12, bounds.Height - 12)
            Dim shown As List(Of Wpf.Series) = Series.Where(Function(s) s IsNot Nothing).ToList()
            Dim legendFont As New Font(Font.FontFamily, 9)
            If LegendLocation <> LegendLocation.None AndAlso shown.Count > 0 Then
                Dim lc As Color = ToColor(DefaultLegend?.Foreground, ForeColor)
                Dim rowH As Single = legendFont.GetHeight(g) + 4
                Dim w As Single = shown.Sum(Function(s) g.MeasureString(s.Title, legendFont).Width + 24)
                ' Top, Left and Right all put one legend row across the top and only Bottom puts
                ' it below, while LiveCharts places a Left or Right legend beside the plot.
                Dim y As Single = If(LegendLocation = LegendLocation.Bottom, r.Bottom - rowH, r.Y)
                Dim x As Single = r.X + Math.Max(0, (r.Width - w) / 2)
                Using br As New SolidBrush(lc)
                    For Each s As Wpf.Series In shown
                        Using sb As New SolidBrush(ColorOf(s))
                            g.FillEllipse(sb, x + 4, y + rowH / 2 - 5, 10, 10)
                        End Using
                        g.DrawString(s.Title, legendFont, br, x + 18, y + 2)
                        x += g.MeasureString(s.Title, legendFont).Width + 24
                    Next
                End Using
                If LegendLocation = LegendLocation.Bottom Then r.Height -= rowH Else r.Y += rowH : r.Height -= rowH
            End If

            ' Only the first X axis is drawn and every series is placed on it, while LiveCharts
            ' lets a series choose its X axis through ScalesXAt.
            Dim xAxis As Wpf.Axis = If(AxisX.Count > 0, AxisX(0), New Wpf.Axis)
            Dim yAxes As List(Of Wpf.Axis) = If(AxisY.Count > 0, AxisY.ToList(), New List(Of Wpf.Axis) From {New Wpf.Axis})
            Dim pts As Dictionary(Of Wpf.Series, List(Of PointF)) = shown.ToDictionary(Function(s) s, Function(s) Points(s))
            Dim yOf As Func(Of Wpf.Series, Integer) = Function(s) Math.Max(0, Math.Min(yAxes.Count - 1, s.ScalesYAt))
            Dim xr As Double() = Range(xAxis, pts.Values.SelectMany(Function(l) l.Select(Function(p) p.X)))
            Dim yr As List(Of Double()) = yAxes.Select(Function(ax, k) Range(ax, shown.Where(Function(s) yOf(s) = k).SelectMany(Function(s) pts(s).Select(Function(p) p.Y)))).ToList()
            Dim fontOf As Func(Of Wpf.Axis, Font) = Function(ax) New Font(Font.FontFamily, CSng(Math.Max(6, ax.FontSize * 0.75)))

            ' Room for the Y axes (labels and title each) and for the X labels and title.
            Dim widths As New List(Of Single)
            For k As Integer = 0 To yAxes.Count - 1
                Dim f As Font = fontOf(yAxes(k)), lo As Double = yr(k)(0), hi As Double = yr(k)(1)
                Dim lw As Single = {lo, hi, (lo + hi) / 2}.Max(Function(v) g.MeasureString(LabelOf(yAxes(k), v), f).Width)
                widths.Add(lw + 6 + If(yAxes(k).Title = "", 0, f.GetHeight(g) + 4))
            Next
            Dim xf As Font = fontOf(xAxis)
            Dim bottom As Single = xf.GetHeight(g) + 6 + If(xAxis.Title = "", 0, xf.GetHeight(g) + 4)
            Dim plot As New RectangleF(r.X + widths.Sum(), r.Y + 4, Math.Max(1, r.Width - widths.Sum() - 10), Math.Max(1, r.Height - bottom - 4))
            Dim px As Func(Of Double, Single) = Function(v) CSng(plot.Left + (v - xr(0)) / (xr(1) - xr(0)) * plot.Width)

            Using grid As New Pen(Color.FromArgb(60, Color.Gray))
                Dim edge As Single = plot.Left
                For k As Integer = 0 To yAxes.Count - 1
                    Dim ax As Wpf.Axis = yAxes(k), f As Font = fontOf(ax), rk As Double() = yr(k)
                    Using br As New SolidBrush(ToColor(ax.Foreground, Color.Gray))
                        Dim v As Double = rk(0)
                        Do While v <= rk(1) + rk(2) * 0.000000001
                            Dim y As Single = CSng(plot.Bottom - (v - rk(0)) / (rk(1) - rk(0)) * plot.Height)
                            If k = 0 Then g.DrawLine(grid, plot.Left, y, plot.Right, y)
                            Dim t As String = LabelOf(ax, v), sz As SizeF = g.MeasureString(t, f)
                            g.DrawString(t, f, br, edge - sz.Width - 3, y - sz.Height / 2)
                            v += rk(2)
                        Loop
                        If ax.Title <> "" Then
                            Dim st As Drawing2D.GraphicsState = g.Save()
                            Dim tsz As SizeF = g.MeasureString(ax.Title, f)
                            g.TranslateTransform(edge - widths(k), plot.Y + (plot.Height + tsz.Width) / 2)
                            g.RotateTransform(-90)
                            g.DrawString(ax.Title, f, br, 0, 0)
                            g.Restore(st)
                        End If
                    End Using
                    edge -= widths(k)
                Next
                Using br As New SolidBrush(ToColor(xAxis.Foreground, Color.Gray))
                    Dim v As Double = xr(0)
                    Do While v <= xr(1) + xr(2) * 0.000000001
                        Dim x As Single = px(v)
                        g.DrawLine(grid, x, plot.Top, x, plot.Bottom)
                        Dim t As String = LabelOf(xAxis, v), sz As SizeF = g.MeasureString(t, xf)
                        g.DrawString(t, xf, br, x - sz.Width / 2, plot.Bottom + 3)
                        v += xr(2)
                    Loop
                    If xAxis.Title <> "" Then
                        Dim tsz As SizeF = g.MeasureString(xAxis.Title, xf)
                        g.DrawString(xAxis.Title, xf, br, plot.X + (plot.Width - tsz.Width) / 2, plot.Bottom + xf.GetHeight(g) + 6)
                    End If
                End Using
            End Using

            Dim state As Drawing2D.GraphicsState = g.Save()
            g.IntersectClip(RectangleF.Inflate(plot, 8, 8))
            For Each s As Wpf.Series In shown
                Dim rk As Double() = yr(yOf(s))
                Dim screen As PointF() = pts(s).Select(Function(p) New PointF(px(p.X), CSng(Math.Max(-100000, Math.Min(100000, plot.Bottom - (p.Y - rk(0)) / (rk(1) - rk(0)) * plot.Height))))).ToArray()
                Dim c As Color = ColorOf(s)
                If TypeOf s Is Wpf.ScatterSeries Then
                    ' Every point gets the same diameter, MaxPointShapeDiameter, while LiveCharts
                    ' sizes scatter points between MinPointShapeDiameter and this value by their
                    ' weight.
                    Dim d As Single = CSng(CType(s, Wpf.ScatterSeries).MaxPointShapeDiameter)
                    Using br As New SolidBrush(ToColor(s.Fill, Color.FromArgb(180, c))), pen As New Pen(ToColor(s.Stroke, c), CSng(s.StrokeThickness))
                        For Each p As PointF In screen
                            g.FillEllipse(br, p.X - d / 2, p.Y - d / 2, d, d)
                            If s.StrokeThickness > 0 Then g.DrawEllipse(pen, p.X - d / 2, p.Y - d / 2, d, d)
                        Next
                    End Using
                Else
                    Using pen As New Pen(c, CSng(Math.Max(1, s.StrokeThickness)))
                        ' Points are joined by straight segments, and Fill never paints the area
                        ' under the line. LiveCharts' LineSeries curves the line through
                        ' LineSmoothness and fills beneath it by default.
                        If screen.Length >= 2 Then g.DrawLines(pen, screen)
                        If s.PointGeometry IsNot Nothing Then
                            For Each p As PointF In screen
                                g.FillEllipse(Brushes.White, p.X - 4, p.Y - 4, 8, 8)
                                g.DrawEllipse(pen, p.X - 4, p.Y - 4, 8, 8)
                            Next
                        End If
                    End Using
                End If
            Next
            g.Restore(state)
        End Sub
    End Class

End Namespace
