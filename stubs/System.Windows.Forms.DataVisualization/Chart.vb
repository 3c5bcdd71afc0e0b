' Stand-in for MS Chart (System.Windows.Forms.DataVisualization): the Chart control. It paints its
' titles, legends, chart areas with their axes, and each series as its ChartType says, with plain
' GDI+; SaveImage, HitTest and the axes' pixel/value conversions use the geometry of that painting.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Text.RegularExpressions

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class HitTestResult
        Public Property Series As Series
        Public Property PointIndex As Integer = -1
    End Class

    Public Class ToolTipEventArgs
        Inherits EventArgs

        Public Sub New(x As Integer, y As Integer, text As String, result As HitTestResult)
            Me.X = x : Me.Y = y : Me.Text = text : HitTestResult = result
        End Sub

        Public ReadOnly Property X As Integer
        Public ReadOnly Property Y As Integer
        Public ReadOnly Property HitTestResult As HitTestResult
        Public Property Text As String
    End Class

    Public Class PrintingManager
        Private ReadOnly _chart As Chart

        Friend Sub New(chart As Chart)
            _chart = chart
        End Sub

        Public Sub PrintPaint(graphics As Graphics, position As Rectangle)
            _chart.PaintChart(graphics, position)
        End Sub

        Public Sub Print(showPrintDialog As Boolean)
            Using doc As New Drawing.Printing.PrintDocument()
                AddHandler doc.PrintPage, Sub(s, e) _chart.PaintChart(e.Graphics, New Rectangle(e.MarginBounds.Location, _chart.Size))
                If showPrintDialog Then
                    Using dlg As New PrintDialog With {.Document = doc}
                        If dlg.ShowDialog() <> DialogResult.OK Then Return
                    End Using
                End If
                doc.Print()
            End Using
        End Sub
    End Class

    ''' <summary>Writes and reads the series of a chart (name, type, area, colour and points) as text lines.</summary>
    Public Class ChartSerializer
        Private ReadOnly _chart As Chart

        Friend Sub New(chart As Chart)
            _chart = chart
        End Sub

        Public Sub Save(stream As IO.Stream)
            Dim w As New IO.StreamWriter(stream)
            Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            ' Each series is written as one tab-separated head line (name, chart type, area, ARGB
            ' colour, point count), followed by one line per point: X, then every Y, in round-trip
            ' invariant form. MS Chart's ChartSerializer writes the chart's properties as XML by
            ' default, so files from the two formats cannot be read by each other.
            For Each s As Series In _chart.Series
                w.WriteLine(String.Join(vbTab, s.Name, s.ChartType.ToString(), s.ChartArea, s.Color.ToArgb().ToString(), s.Points.Count.ToString()))
                For Each p As DataPoint In s.Points
                    w.WriteLine(String.Join(vbTab, {p.XValue}.Concat(p.YValues).Select(Function(v) v.ToString("R", inv))))
                Next
            Next
            w.Flush()
        End Sub

        Public Sub Load(stream As IO.Stream)
            Dim r As New IO.StreamReader(stream)
            Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            ' Load replaces only the series, and it reads only the tab-separated layout that Save
            ' writes. MS Chart's Load reads its own XML format instead.
            _chart.Series.Clear()
            Do While r.Peek() >= 0
                Dim head As String() = r.ReadLine().Split(ControlChars.Tab)
                Dim s As New Series(head(0)) With {.ChartType = CType([Enum].Parse(GetType(SeriesChartType), head(1)), SeriesChartType), .ChartArea = head(2)}
                If CInt(head(3)) <> 0 Then s.Color = Color.FromArgb(CInt(head(3)))
                For i As Integer = 1 To CInt(head(4))
                    Dim v As Double() = r.ReadLine().Split(ControlChars.Tab).Select(Function(t) Double.Parse(t, inv)).ToArray()
                    s.Points.Add(New DataPoint With {.XValue = v(0), .YValues = v.Skip(1).ToArray()})
                Next
                _chart.Series.Add(s)
            Loop
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        ' Counts every change of the data model; a timer repaints a shown chart whose model changed.
        Private Shared _version As Integer
        Private _state As String
        ''' <summary>
        ''' The chart checks for changes every 250 ms. A tick compares State() with the text saved
        ''' at the last paint and repaints only when they differ, so an edit to the model shows up
        ''' with that delay. MS Chart instead invalidates itself as soon as a property changes.
        ''' </summary>
        Private ReadOnly _timer As New Timer With {.Interval = 250}
        Private ReadOnly _tip As New ToolTip
        Private _tipText As String = ""
        ' Geometry of the last painting: the spot of each point drawn, and each area's plot rectangle.
        Private ReadOnly _hits As New List(Of Tuple(Of Series, Integer, RectangleF))
        Private ReadOnly _plots As New Dictionary(Of ChartArea, RectangleF)
        Private _painted As Boolean
        Private _selArea As ChartArea, _selStart, _selEnd As Point?

        Private Shared ReadOnly PaletteColors As Color() = {Color.RoyalBlue, Color.DarkOrange, Color.Firebrick, Color.SeaGreen, Color.Gray,
            Color.Navy, Color.Goldenrod, Color.DeepSkyBlue, Color.Sienna, Color.MediumPurple, Color.OliveDrab, Color.HotPink}

        Friend Shared Sub Changed()
            Threading.Interlocked.Increment(_version)
        End Sub

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.White
            Printing = New PrintingManager(Me)
            Serializer = New ChartSerializer(Me)
            Series.Areas = ChartAreas
            AddHandler _timer.Tick, Sub()
                                        Dim s As String = State()
                                        If s <> _state Then _state = s : Invalidate()
                                    End Sub
        End Sub

        Public ReadOnly Property Annotations As New AnnotationCollection
        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Legends As New LegendCollection
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Titles As New TitleCollection
        Public ReadOnly Property Printing As PrintingManager
        Public ReadOnly Property Serializer As ChartSerializer
        ''' <summary>
        ''' The background-image settings are only stored here. Nothing in PaintChart draws a back
        ''' image, unlike MS Chart.
        ''' </summary>
        Public Property BackImageAlignment As ChartImageAlignmentStyle
        Public Property BackImageTransparentColor As Color = Color.Empty
        Public Property BackImageWrapMode As ChartImageWrapMode
        Public Property BorderlineColor As Color = Color.Empty
        Public Property BorderlineDashStyle As ChartDashStyle = ChartDashStyle.NotSet
        Public Property BorderlineWidth As Integer = 1
        ''' <summary>
        ''' Palette is stored but never read. ApplyPaletteColors and ColorOf always take colours
        ''' from the fixed PaletteColors list, by series index, whereas MS Chart takes them from the
        ''' selected palette.
        ''' </summary>
        Public Property Palette As ChartColorPalette = ChartColorPalette.BrightPastel

        ''' <summary>Raised when the mouse rests on a point; Text holds the point's tooltip, and what the handler leaves there is shown.</summary>
        Public Event GetToolTipText As EventHandler(Of ToolTipEventArgs)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Gives each series without a colour its palette colour.</summary>
        Public Sub ApplyPaletteColors()
            For i As Integer = 0 To Series.Count - 1
                If Series(i).Color.IsEmpty Then Series(i).Color = PaletteColors(i Mod PaletteColors.Length)
            Next
        End Sub

        Public Sub SaveImage(imageFileName As String, format As ImageFormat)
            Using bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
                DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
                bmp.Save(imageFileName, format)
            End Using
        End Sub

        ''' <summary>Paints the chart into the bitmap (Mono's Control.DrawToBitmap clips by the control's location).</summary>
        Public Shadows Sub DrawToBitmap(bitmap As Bitmap, targetBounds As Rectangle)
            Using g As Graphics = Graphics.FromImage(bitmap)
                PaintChart(g, targetBounds)
            End Using
        End Sub

        ''' <summary>The series and point drawn at (x, y), or PointIndex -1 and no series.</summary>
        Public Function HitTest(x As Integer, y As Integer) As HitTestResult
            If Not _painted Then
                Using b As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(b)
                    PaintChart(g, ClientRectangle)
                End Using
            End If
            For i As Integer = _hits.Count - 1 To 0 Step -1
                If _hits(i).Item3.Contains(x, y) Then Return New HitTestResult With {.Series = _hits(i).Item1, .PointIndex = _hits(i).Item2}
            Next
            Return New HitTestResult
        End Function

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            _timer.Start()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _timer.Dispose() : _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            _state = State()
            PaintChart(e.Graphics, ClientRectangle)
            If _selStart.HasValue AndAlso _selEnd.HasValue Then
                Dim a As Point = _selStart.Value, b As Point = _selEnd.Value
                Using br As New SolidBrush(Color.FromArgb(60, Color.Gray))
                    e.Graphics.FillRectangle(br, Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Abs(a.X - b.X), Math.Abs(a.Y - b.Y))
                End Using
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            For Each kv In _plots
                If kv.Value.Contains(e.Location) AndAlso (kv.Key.CursorX.IsUserSelectionEnabled OrElse kv.Key.CursorY.IsUserSelectionEnabled) Then
                    _selArea = kv.Key : _selStart = e.Location : _selEnd = Nothing
                End If
            Next
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _selStart.HasValue Then
                _selEnd = e.Location : Invalidate() : Return
            End If
            Dim hit As HitTestResult = HitTest(e.X, e.Y)
            Dim text As String = ""
            ' GetToolTipText is raised only when the mouse is over a drawn data point. MS Chart
            ' also raises it over other chart elements, such as axes or legend items, with a
            ' HitTestResult that describes that element.
            If hit.Series IsNot Nothing Then
                Dim p As DataPoint = hit.Series.Points(hit.PointIndex)
                text = ReplaceKeywords(p.ToolTip, hit.Series, p)
                Dim args As New ToolTipEventArgs(e.X, e.Y, text, hit)
                RaiseEvent GetToolTipText(Me, args)
                text = args.Text
            End If
            If text <> _tipText Then _tipText = text : _tip.SetToolTip(Me, text)
        End Sub

        ''' <summary>A mouse selection zooms the axes whose cursor allows selecting.</summary>
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If _selStart.HasValue AndAlso _selEnd.HasValue Then
                Dim a As Point = _selStart.Value, b As Point = _selEnd.Value
                If _selArea.CursorX.IsUserSelectionEnabled AndAlso Math.Abs(a.X - b.X) > 2 Then
                    _selArea.AxisX.ScaleView.Zoom(_selArea.AxisX.Scale(_selArea.AxisX.PixelPositionToValue(a.X)), _selArea.AxisX.Scale(_selArea.AxisX.PixelPositionToValue(b.X)))
                End If
                If _selArea.CursorY.IsUserSelectionEnabled AndAlso Math.Abs(a.Y - b.Y) > 2 Then
                    _selArea.AxisY.ScaleView.Zoom(_selArea.AxisY.Scale(_selArea.AxisY.PixelPositionToValue(a.Y)), _selArea.AxisY.Scale(_selArea.AxisY.PixelPositionToValue(b.Y)))
                End If
            End If
            _selStart = Nothing : _selEnd = Nothing
            Invalidate()
        End Sub

        ''' <summary>A text standing for the whole model: it changes whenever something to paint changes.</summary>
        Private Function State() As String
            Dim sb As New Text.StringBuilder(_version.ToString())
            For Each o As Object In ChartAreas.Cast(Of Object).Concat(Legends).Concat(Titles).Concat(Annotations).Concat(Series)
                AppendState(sb, o, 0)
            Next
            Return sb.ToString()
        End Function

        Private Shared Sub AppendState(sb As Text.StringBuilder, o As Object, depth As Integer)
            For Each p As Reflection.PropertyInfo In o.GetType().GetProperties()
                If p.GetIndexParameters().Length > 0 OrElse p.PropertyType Is GetType(DataPointCollection) Then Continue For
                Dim v As Object = p.GetValue(o)
                If v IsNot Nothing AndAlso v.GetType().Namespace = GetType(Chart).Namespace AndAlso depth < 3 AndAlso Not TypeOf v Is DataPoint Then
                    AppendState(sb, v, depth + 1)
                Else
                    sb.Append(v).Append("|"c)
                End If
            Next
        End Sub

        Private Function AreaOf(s As Series) As ChartArea
            If ChartAreas.Count = 0 Then Return Nothing
            Return If(ChartAreas.FindByName(s.ChartArea), ChartAreas(0))
        End Function

        Private Function ColorOf(s As Series) As Color
            Return If(s.Color.IsEmpty, PaletteColors(Math.Max(0, Series.IndexOf(s)) Mod PaletteColors.Length), s.Color)
        End Function

        Private Shared Function IsIndexed(s As Series) As Boolean
            Return s.Points.Count > 0 AndAlso s.Points.All(Function(p) p.XValue = 0)
        End Function

        Private Shared Function XOf(s As Series, i As Integer, indexed As Boolean) As Double
            Return If(indexed, i + 1, s.Points(i).XValue)
        End Function

        Friend Shared Function ReplaceKeywords(text As String, s As Series, p As DataPoint) As String
            If String.IsNullOrEmpty(text) Then Return ""
            ' Only #VALX, #VALY and #SERIESNAME, each with an optional {format}, are replaced.
            ' #VALY always uses the first Y value. Other keywords that MS Chart replaces, such as
            ' #VAL, #PERCENT, #INDEX or #AXISLABEL, stay in the text as written.
            Return Regex.Replace(text, "#(VALX|VALY|SERIESNAME)(\{([^}]*)\})?",
                Function(m)
                    If m.Groups(1).Value = "SERIESNAME" Then Return s.Name
                    Return FormatValue(If(m.Groups(1).Value = "VALX", p.XValue, p.YValues(0)), m.Groups(3).Value)
                End Function)
        End Function

        Friend Shared Function FormatValue(v As Double, format As String) As String
            Try
                If format.Contains("{") Then Return String.Format(format, v)
                If format <> "" Then Return v.ToString(format)
            Catch ex As FormatException
            End Try
            Return v.ToString("G12")
        End Function

        Private Shared Function MakePen(c As Color, width As Single, dash As ChartDashStyle) As Pen
            Dim p As New Pen(c, Math.Max(1, width))
            ' Only Dash and Dot are mapped to GDI+ dash styles. DashDot and DashDotDot therefore
            ' draw solid lines here, while MS Chart draws them with their own patterns.
            Select Case dash
                Case ChartDashStyle.Dash : p.DashStyle = Drawing2D.DashStyle.Dash
                Case ChartDashStyle.Dot : p.DashStyle = Drawing2D.DashStyle.Dot
            End Select
            Return p
        End Function

        ''' <summary>Paints the whole chart into bounds: titles on top, docked legends, then the chart areas and annotations.</summary>
        Friend Sub PaintChart(g As Graphics, bounds As Rectangle)
            _painted = True
            _hits.Clear()
            _plots.Clear()
            g.SmoothingMode = SmoothingMode.AntiAlias
            If BackColor.A > 0 Then
                Using br As New SolidBrush(BackColor)
                    g.FillRectangle(br, bounds)
                End Using
            End If
            If BorderlineDashStyle <> ChartDashStyle.NotSet AndAlso Not BorderlineColor.IsEmpty Then
                Using p As Pen = MakePen(BorderlineColor, BorderlineWidth, BorderlineDashStyle)
                    g.DrawRectangle(p, bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
                End Using
            End If
            Dim r As New RectangleF(bounds.X + 4, bounds.Y + 4, bounds.Width - 8, bounds.Height - 8)
            ' Every visible title is centred and stacked from the top of the chart. MS Chart
            ' places each title by its docking instead.
            For Each t As Title In Titles
                If Not t.Visible OrElse t.Text = "" Then Continue For
                Dim sz As SizeF = g.MeasureString(t.Text, t.Font)
                Using br As New SolidBrush(t.ForeColor)
                    g.DrawString(t.Text, t.Font, br, r.X + (r.Width - sz.Width) / 2, r.Y)
                End Using
                r.Y += sz.Height : r.Height -= sz.Height
            Next
            For Each lg As Legend In Legends
                If lg.Enabled Then r = PaintLegend(g, lg, r)
            Next
            Dim auto As List(Of ChartArea) = ChartAreas.Where(Function(a) a.Position.Auto).ToList()
            For Each a As ChartArea In ChartAreas
                Dim ar As RectangleF
                If a.Position.Auto Then
                    Dim h As Single = r.Height / auto.Count
                    ar = New RectangleF(r.X, r.Y + auto.IndexOf(a) * h, r.Width, h)
                Else
                    ar = a.Position.ToRectangle(bounds)
                End If
                PaintArea(g, a, ar)
            Next
            For Each an As Annotation In Annotations
                PaintAnnotation(g, an, bounds)
            Next
        End Sub

        Private Function PaintLegend(g As Graphics, lg As Legend, r As RectangleF) As RectangleF
            Dim first As Boolean = Legends.IndexOf(lg) = 0
            Dim items As List(Of Series) = Series.Where(Function(s) s.Enabled AndAlso (s.Legend = lg.Name OrElse (first AndAlso Legends.FindByName(s.Legend) Is Nothing))).ToList()
            If items.Count = 0 Then Return r
            Dim rowH As Single = lg.Font.GetHeight(g) + 4
            Dim widths As List(Of Single) = items.Select(Function(s) g.MeasureString(s.Name, lg.Font).Width + 30).ToList()
            Dim titleH As Single = If(lg.Title = "", 0, lg.TitleFont.GetHeight(g) + 2)
            Dim horizontal As Boolean = lg.Docking = Docking.Top OrElse lg.Docking = Docking.Bottom
            Dim w As Single = If(horizontal, Math.Min(widths.Sum(), r.Width), widths.Max())
            Dim h As Single = titleH + If(horizontal, rowH, rowH * items.Count)
            Dim box As RectangleF
            Select Case lg.Docking
                Case Docking.Top : box = New RectangleF(r.X + (r.Width - w) / 2, r.Y, w, h) : r.Y += h : r.Height -= h
                Case Docking.Bottom : box = New RectangleF(r.X + (r.Width - w) / 2, r.Bottom - h, w, h) : r.Height -= h
                Case Docking.Left : box = New RectangleF(r.X, r.Y + (r.Height - h) / 2, w, h) : r.X += w : r.Width -= w
                Case Else : box = New RectangleF(r.Right - w, r.Y + (r.Height - h) / 2, w, h) : r.Width -= w
            End Select
            If lg.BackColor.A > 0 Then
                Using br As New SolidBrush(lg.BackColor)
                    g.FillRectangle(br, box)
                End Using
            End If
            If titleH > 0 Then
                Using br As New SolidBrush(lg.TitleForeColor)
                    g.DrawString(lg.Title, lg.TitleFont, br, box.X + 2, box.Y)
                End Using
            End If
            Dim x As Single = box.X, y As Single = box.Y + titleH
            For i As Integer = 0 To items.Count - 1
                Dim s As Series = items(i), c As Color = ColorOf(s)
                Dim mid As Single = y + rowH / 2
                If IsLineType(s.ChartType) Then
                    Using p As New Pen(c, Math.Max(2, s.BorderWidth))
                        g.DrawLine(p, x + 4, mid, x + 22, mid)
                    End Using
                    If s.MarkerStyle <> MarkerStyle.None Then DrawMarker(g, s.MarkerStyle, s.MarkerSize, If(s.MarkerColor.IsEmpty, c, s.MarkerColor), s.MarkerBorderColor, x + 13, mid)
                ElseIf s.ChartType = SeriesChartType.Point OrElse s.ChartType = SeriesChartType.FastPoint Then
                    DrawMarker(g, If(s.MarkerStyle = MarkerStyle.None, MarkerStyle.Circle, s.MarkerStyle), s.MarkerSize, If(s.MarkerColor.IsEmpty, c, s.MarkerColor), s.MarkerBorderColor, x + 13, mid)
                Else
                    Using br As New SolidBrush(c)
                        g.FillRectangle(br, x + 4, mid - rowH / 4, 18, rowH / 2)
                    End Using
                End If
                Using br As New SolidBrush(lg.ForeColor)
                    g.DrawString(s.Name, lg.Font, br, x + 26, y + 2)
                End Using
                If horizontal Then x += widths(i) Else y += rowH
            Next
            Return r
        End Function

        Private Shared Function IsLineType(t As SeriesChartType) As Boolean
            Return t = SeriesChartType.Line OrElse t = SeriesChartType.FastLine OrElse t = SeriesChartType.Spline OrElse t = SeriesChartType.StepLine OrElse t = SeriesChartType.Polar
        End Function

        ''' <summary>Sets the shown range of an axis from the set ends and the data of its series, rounded to its interval.</summary>
        Private Sub ComputeRange(ax As Axis, series As List(Of Series), primary As Axis, target As Integer)
            Dim vals As New List(Of Double)
            Dim onAxis As List(Of Series) = series.Where(Function(s) (If(ax.IsX, s.XAxisType, s.YAxisType) = AxisType.Secondary) = ax.IsSecondary).ToList()
            For Each s As Series In onAxis
                Dim indexed As Boolean = IsIndexed(s)
                For i As Integer = 0 To s.Points.Count - 1
                    If ax.IsX Then
                        vals.Add(XOf(s, i, indexed))
                    Else
                        vals.AddRange(s.Points(i).YValues)
                    End If
                Next
                If ax.IsX AndAlso indexed Then vals.Add(0) : vals.Add(s.Points.Count + 1)
                If ax.IsX AndAlso Not indexed AndAlso s.Points.Count > 0 AndAlso (s.ChartType = SeriesChartType.Column OrElse s.ChartType = SeriesChartType.Bar) Then
                    ' Room for half a column on each side.
                    Dim xs As List(Of Double) = s.Points.Select(Function(p) p.XValue).Distinct().OrderBy(Function(v) v).ToList()
                    Dim gap As Double = If(xs.Count > 1, Enumerable.Range(1, xs.Count - 1).Min(Function(i) xs(i) - xs(i - 1)), 1)
                    vals.Add(xs(0) - gap / 2) : vals.Add(xs.Last() + gap / 2)
                End If
            Next
            ax.Shown = ax.Enabled = AxisEnabled.True OrElse (ax.Enabled = AxisEnabled.Auto AndAlso (Not ax.IsSecondary OrElse onAxis.Count > 0))
            If onAxis.Count = 0 AndAlso primary IsNot Nothing AndAlso Double.IsNaN(ax.MinimumSet) AndAlso Double.IsNaN(ax.MaximumSet) Then
                ax.ScaleMin = primary.ScaleMin : ax.ScaleMax = primary.ScaleMax : ax.ScaleInterval = primary.ScaleInterval
                Return
            End If
            Dim ok As List(Of Double) = vals.Where(Function(v) Not Double.IsNaN(v) AndAlso Not Double.IsInfinity(v) AndAlso (Not ax.IsLogarithmic OrElse v > 0)).Select(Function(v) ax.Scale(v)).ToList()
            Dim lo As Double = If(ok.Count > 0, ok.Min(), 0), hi As Double = If(ok.Count > 0, ok.Max(), 1)
            If Not ax.IsX AndAlso ax.IsStartedFromZero AndAlso Not ax.IsLogarithmic Then lo = Math.Min(lo, 0) : hi = Math.Max(hi, 0)
            If Not Double.IsNaN(ax.MinimumSet) Then lo = ax.Scale(ax.MinimumSet)
            If Not Double.IsNaN(ax.MaximumSet) Then hi = ax.Scale(ax.MaximumSet)
            If hi <= lo Then
                If Double.IsNaN(ax.MaximumSet) Then hi = lo + If(lo = 0, 1, Math.Abs(lo) / 10) Else lo = hi - If(hi = 0, 1, Math.Abs(hi) / 10)
            End If
            Dim interval As Double = If(ax.IsLogarithmic, 1, If(ax.Interval > 0, ax.Interval, NiceStep((hi - lo) / target)))
            If Double.IsNaN(ax.MinimumSet) Then lo = Math.Floor(lo / interval + 0.000000001) * interval
            If Double.IsNaN(ax.MaximumSet) Then hi = Math.Ceiling(hi / interval - 0.000000001) * interval
            ax.ScaleMin = lo : ax.ScaleMax = hi : ax.ScaleInterval = interval
            If ax.ScaleView.Zoomed AndAlso ax.Interval <= 0 AndAlso Not ax.IsLogarithmic Then ax.ScaleInterval = NiceStep((ax.ScaleView.ZoomMax - ax.ScaleView.ZoomMin) / target)
        End Sub

        Private Shared Function NiceStep(raw As Double) As Double
            If raw <= 0 OrElse Double.IsNaN(raw) OrElse Double.IsInfinity(raw) Then Return 1
            Dim mag As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Dim f As Double = raw / mag
            Return mag * If(f < 1.5, 1, If(f < 3, 2, If(f < 7, 5, 10)))
        End Function

        ''' <summary>The scaled values of the grid lines and labels of an axis, within its view.</summary>
        Private Shared Function Ticks(ax As Axis, interval As Double) As List(Of Double)
            Dim lo As Double = ax.ScaleView.ViewMinimum, hi As Double = ax.ScaleView.ViewMaximum
            Dim t As New List(Of Double)
            If interval <= 0 OrElse (hi - lo) / interval > 500 Then interval = NiceStep((hi - lo) / 8)
            Dim v As Double = Math.Ceiling(lo / interval - 0.000000001) * interval
            Do While v <= hi + interval * 0.000000001 AndAlso t.Count < 500
                t.Add(If(Math.Abs(v) < interval * 0.000000001, 0, v))
                v += interval
            Loop
            Return t
        End Function

        Private Shared Function LabelOf(ax As Axis, v As Double) As String
            Return FormatValue(ax.Unscale(v), ax.LabelStyle.Format)
        End Function

        Private Sub PaintArea(g As Graphics, a As ChartArea, rect As RectangleF)
            Dim series As List(Of Series) = Me.Series.Where(Function(s) s.Enabled AndAlso AreaOf(s) Is a).ToList()
            ' Bar charts turn the area: X runs up the side, Y along the bottom.
            Dim swapped As Boolean = series.Any(Function(s) s.ChartType = SeriesChartType.Bar)
            For Each ax As Axis In a.Axes
                ax.Horizontal = ax.IsX Xor swapped
            Next
            Dim alongX As Integer = Math.Max(2, CInt(If(swapped, rect.Height / 45, rect.Width / 90)))
            Dim alongY As Integer = Math.Max(2, CInt(If(swapped, rect.Width / 90, rect.Height / 45)))
            ComputeRange(a.AxisX, series, Nothing, alongX)
            ComputeRange(a.AxisY, series, Nothing, alongY)
            ComputeRange(a.AxisX2, series, a.AxisX, alongX)
            ComputeRange(a.AxisY2, series, a.AxisY, alongY)
            Dim polar As Boolean = series.Any(Function(s) s.ChartType = SeriesChartType.Polar)

            ' The plot rectangle: as set, or what is left once the labels and titles of the shown axes have room.
            Dim plot As RectangleF
            If Not a.InnerPlotPosition.Auto Then
                plot = a.InnerPlotPosition.ToRectangle(rect)
            Else
                Dim m(3) As Single ' left, top, right, bottom
                For Each ax As Axis In a.Axes
                    If Not ax.Shown Then Continue For
                    Dim labelSize As Single
                    If ax.Horizontal Then
                        labelSize = ax.LabelStyle.Font.GetHeight(g)
                    Else
                        labelSize = Ticks(ax, ax.ScaleInterval).Select(Function(v) g.MeasureString(LabelOf(ax, v), ax.LabelStyle.Font).Width).DefaultIfEmpty(0).Max()
                    End If
                    Dim size As Single = If(ax.LabelStyle.Enabled, labelSize, 0) + 6 + If(ax.Title = "", 0, ax.TitleFont.GetHeight(g) + 4)
                    m(If(ax.Horizontal, If(ax.IsSecondary, 1, 3), If(ax.IsSecondary, 2, 0))) = size
                Next
                m(0) = Math.Max(m(0), 8) : m(1) = Math.Max(m(1), 8) : m(2) = Math.Max(m(2), 14) : m(3) = Math.Max(m(3), 8)
                plot = New RectangleF(rect.X + m(0), rect.Y + m(1), Math.Max(1, rect.Width - m(0) - m(2)), Math.Max(1, rect.Height - m(1) - m(3)))
            End If
            If polar Then
                Dim side As Single = Math.Min(plot.Width, plot.Height)
                plot = New RectangleF(plot.X + (plot.Width - side) / 2, plot.Y + (plot.Height - side) / 2, side, side)
            End If
            _plots(a) = plot
            For Each ax As Axis In a.Axes
                ax.PixelMin = If(ax.Horizontal, plot.Left, plot.Bottom)
                ax.PixelMax = If(ax.Horizontal, plot.Right, plot.Top)
            Next

            If a.BackColor.A > 0 Then
                Using br As New SolidBrush(a.BackColor)
                    g.FillRectangle(br, plot)
                End Using
            End If
            If polar Then
                PaintPolarGrid(g, a, plot)
            Else
                For Each ax As Axis In a.Axes
                    If ax.Shown Then PaintGrid(g, ax, plot)
                Next
            End If

            Dim state As GraphicsState = g.Save()
            ' Markers at the ends of the axes show whole, unless the user zoomed in.
            Dim pad As Single = If(a.Axes.Any(Function(ax) ax.ScaleView.Zoomed), 0, 6)
            g.IntersectClip(RectangleF.Inflate(plot, pad, pad))
            For Each s As Series In series
                PaintSeries(g, s, a, plot)
            Next
            g.Restore(state)

            If Not polar Then
                For Each ax As Axis In a.Axes
                    If ax.Shown Then PaintAxis(g, ax, plot)
                Next
            End If
            If a.BorderDashStyle <> ChartDashStyle.NotSet AndAlso a.BorderWidth > 0 Then
                Using p As Pen = MakePen(a.BorderColor, a.BorderWidth, a.BorderDashStyle)
                    g.DrawRectangle(p, plot.X, plot.Y, plot.Width, plot.Height)
                End Using
            End If
        End Sub

        Private Shared Sub PaintGrid(g As Graphics, ax As Axis, plot As RectangleF)
            For Each grid As Grid In {ax.MinorGrid, ax.MajorGrid}
                If Not grid.Enabled Then Continue For
                Dim interval As Double = If(grid.Interval > 0, grid.Interval, If(grid Is ax.MinorGrid, ax.ScaleInterval / 5, ax.ScaleInterval))
                Using p As Pen = MakePen(grid.LineColor, grid.LineWidth, grid.LineDashStyle)
                    For Each v As Double In Ticks(ax, interval)
                        Dim px As Single = CSng(ax.ValueToPixelPosition(ax.Unscale(v)))
                        If ax.Horizontal Then g.DrawLine(p, px, plot.Top, px, plot.Bottom) Else g.DrawLine(p, plot.Left, px, plot.Right, px)
                    Next
                End Using
            Next
        End Sub

        ''' <summary>Axis line, tick marks, labels (the points' axis labels where the series have some) and title.</summary>
        Private Sub PaintAxis(g As Graphics, ax As Axis, plot As RectangleF)
            Dim edge As Single = If(ax.Horizontal, If(ax.IsSecondary, plot.Top, plot.Bottom), If(ax.IsSecondary, plot.Right, plot.Left))
            Dim outward As Integer = If(ax.IsSecondary, -1, 1) * If(ax.Horizontal, 1, -1)
            Using p As New Pen(ax.LineColor, Math.Max(1, ax.LineWidth))
                If ax.Horizontal Then g.DrawLine(p, plot.Left, edge, plot.Right, edge) Else g.DrawLine(p, edge, plot.Top, edge, plot.Bottom)
            End Using
            Dim labels As New List(Of Tuple(Of Double, String))
            If ax.IsX Then
                For Each s As Series In Series.Where(Function(x) x.Enabled AndAlso AreaOfAxis(x, ax))
                    Dim indexed As Boolean = IsIndexed(s)
                    For i As Integer = 0 To s.Points.Count - 1
                        If s.Points(i).AxisLabel <> "" Then labels.Add(Tuple.Create(ax.Scale(XOf(s, i, indexed)), s.Points(i).AxisLabel))
                    Next
                Next
            End If
            If labels.Count = 0 Then labels = Ticks(ax, ax.ScaleInterval).Select(Function(v) Tuple.Create(v, LabelOf(ax, v))).ToList()
            Dim tick As Single = If(ax.MajorTickMark.Enabled, 5, 0)
            Dim extent As Single = 0
            Using p As New Pen(ax.MajorTickMark.LineColor), br As New SolidBrush(ax.LabelStyle.ForeColor)
                For Each l In labels
                    Dim px As Single = CSng(ax.ValueToPixelPosition(ax.Unscale(l.Item1)))
                    If px < Math.Min(ax.PixelMin, ax.PixelMax) - 1 OrElse px > Math.Max(ax.PixelMin, ax.PixelMax) + 1 Then Continue For
                    If ax.Horizontal Then g.DrawLine(p, px, edge, px, edge + outward * tick) Else g.DrawLine(p, edge, px, edge + outward * tick, px)
                    If Not ax.LabelStyle.Enabled Then Continue For
                    Dim sz As SizeF = g.MeasureString(l.Item2, ax.LabelStyle.Font)
                    extent = Math.Max(extent, If(ax.Horizontal, sz.Height, sz.Width))
                    If ax.Horizontal Then
                        g.DrawString(l.Item2, ax.LabelStyle.Font, br, px - sz.Width / 2, If(outward > 0, edge + tick, edge - tick - sz.Height))
                    Else
                        g.DrawString(l.Item2, ax.LabelStyle.Font, br, If(outward < 0, edge - tick - sz.Width, edge + tick), px - sz.Height / 2)
                    End If
                Next
            End Using
            If ax.Title = "" Then Return
            Dim tsz As SizeF = g.MeasureString(ax.Title, ax.TitleFont)
            Dim away As Single = tick + extent + 2
            Using br As New SolidBrush(ax.TitleForeColor)
                If ax.Horizontal Then
                    g.DrawString(ax.Title, ax.TitleFont, br, plot.X + (plot.Width - tsz.Width) / 2, If(outward > 0, edge + away, edge - away - tsz.Height))
                Else
                    Dim st As GraphicsState = g.Save()
                    g.TranslateTransform(If(outward < 0, edge - away - tsz.Height, edge + away + tsz.Height), plot.Y + (plot.Height + tsz.Width) / 2)
                    g.RotateTransform(-90)
                    If outward > 0 Then g.RotateTransform(180) : g.TranslateTransform(-tsz.Width, 0)
                    g.DrawString(ax.Title, ax.TitleFont, br, 0, 0)
                    g.Restore(st)
                End If
            End Using
        End Sub

        Private Function AreaOfAxis(s As Series, ax As Axis) As Boolean
            Dim a As ChartArea = AreaOf(s)
            Return a IsNot Nothing AndAlso If(s.XAxisType = AxisType.Secondary, a.AxisX2, a.AxisX) Is ax
        End Function

        Private Shared Sub PaintPolarGrid(g As Graphics, a As ChartArea, plot As RectangleF)
            Dim c As New PointF(plot.X + plot.Width / 2, plot.Y + plot.Height / 2)
            Dim rmax As Double = a.AxisY.ScaleMax
            Using p As New Pen(a.AxisY.MajorGrid.LineColor), br As New SolidBrush(a.AxisY.LabelStyle.ForeColor)
                For Each v As Double In Ticks(a.AxisY, a.AxisY.ScaleInterval).Where(Function(t) t > 0)
                    Dim rr As Single = CSng(v / rmax * plot.Width / 2)
                    g.DrawEllipse(p, c.X - rr, c.Y - rr, 2 * rr, 2 * rr)
                    g.DrawString(LabelOf(a.AxisY, v), a.AxisY.LabelStyle.Font, br, c.X + 2, c.Y - rr)
                Next
                For deg As Integer = 0 To 330 Step 30
                    Dim t As Double = deg * Math.PI / 180
                    g.DrawLine(p, c.X, c.Y, c.X + CSng(Math.Sin(t) * plot.Width / 2), c.Y - CSng(Math.Cos(t) * plot.Width / 2))
                Next
            End Using
        End Sub

        ''' <summary>Pixel of point i of a series on its axes; Nothing when it can't be placed (NaN, log of a value not above 0).</summary>
        Private Shared Function PixelOf(s As Series, i As Integer, xa As Axis, ya As Axis, indexed As Boolean, plot As RectangleF, yIndex As Integer) As PointF?
            Dim p As DataPoint = s.Points(i)
            Dim x As Double = XOf(s, i, indexed), y As Double = p.YValues(Math.Min(yIndex, p.YValues.Length - 1))
            If Double.IsNaN(x) OrElse Double.IsNaN(y) OrElse (xa.IsLogarithmic AndAlso x <= 0) OrElse (ya.IsLogarithmic AndAlso y <= 0) Then Return Nothing
            If s.ChartType = SeriesChartType.Polar Then
                Dim r As Double = y / ya.ScaleMax * plot.Width / 2, t As Double = x * Math.PI / 180
                Return New PointF(plot.X + plot.Width / 2 + CSng(r * Math.Sin(t)), plot.Y + plot.Height / 2 - CSng(r * Math.Cos(t)))
            End If
            Dim px As Single = CSng(Clamp(xa.ValueToPixelPosition(x))), py As Single = CSng(Clamp(ya.ValueToPixelPosition(y)))
            Return If(xa.Horizontal, New PointF(px, py), New PointF(py, px))
        End Function

        Private Shared Function Clamp(v As Double) As Double
            Return Math.Max(-100000, Math.Min(100000, v))
        End Function

        Private Sub PaintSeries(g As Graphics, s As Series, a As ChartArea, plot As RectangleF)
            Dim xa As Axis = If(s.XAxisType = AxisType.Secondary, a.AxisX2, a.AxisX)
            Dim ya As Axis = If(s.YAxisType = AxisType.Secondary, a.AxisY2, a.AxisY)
            Dim indexed As Boolean = IsIndexed(s)
            Dim c As Color = ColorOf(s)
            Dim idx As New List(Of Integer), pts As New List(Of PointF)
            For i As Integer = 0 To s.Points.Count - 1
                Dim p As PointF? = PixelOf(s, i, xa, ya, indexed, plot, 0)
                If p.HasValue Then idx.Add(i) : pts.Add(p.Value)
            Next
            ' The pixel of Y = 0 (or of the lowest Y shown), where columns and areas start.
            Dim baseY As Single = CSng(Clamp(ya.ValueToPixelPosition(ya.Unscale(Math.Max(ya.ScaleView.ViewMinimum, Math.Min(ya.ScaleView.ViewMaximum, If(ya.IsLogarithmic, ya.ScaleMin, 0)))))))
            ' Only the chart types listed in these cases get a line, column, bar, filled area or
            ' range shape. Any other type, such as Pie, Doughnut, Candlestick or Stock, gets only
            ' the markers, hit spots and labels drawn below. MS Chart draws a shape for each of
            ' those types as well.
            Select Case s.ChartType
                Case SeriesChartType.Line, SeriesChartType.FastLine, SeriesChartType.Spline, SeriesChartType.StepLine, SeriesChartType.Polar
                    If pts.Count >= 2 Then
                        Using pen As Pen = MakePen(c, s.BorderWidth, s.BorderDashStyle)
                            If s.ChartType = SeriesChartType.Spline Then
                                g.DrawCurve(pen, pts.ToArray())
                            ElseIf s.ChartType = SeriesChartType.StepLine Then
                                Dim steps As New List(Of PointF)
                                For i As Integer = 0 To pts.Count - 1
                                    If i > 0 Then steps.Add(New PointF(pts(i).X, pts(i - 1).Y))
                                    steps.Add(pts(i))
                                Next
                                g.DrawLines(pen, steps.ToArray())
                            Else
                                g.DrawLines(pen, pts.ToArray())
                            End If
                        End Using
                    End If
                Case SeriesChartType.Column, SeriesChartType.Bar
                    Dim bar As Boolean = s.ChartType = SeriesChartType.Bar
                    Dim gap As Single = If(pts.Count > 1, Enumerable.Range(1, pts.Count - 1).Select(Function(i) If(bar, Math.Abs(pts(i).Y - pts(i - 1).Y), Math.Abs(pts(i).X - pts(i - 1).X))).Where(Function(d) d > 0).DefaultIfEmpty(plot.Width / 2).Min(), plot.Width / 2)
                    Dim ppw As Single
                    Dim w As Single = If(Single.TryParse(s("PixelPointWidth"), ppw), ppw, gap * 0.8F)
                    For k As Integer = 0 To pts.Count - 1
                        Dim pc As Color = s.Points(idx(k)).Color
                        Dim rect As RectangleF = If(bar, New RectangleF(Math.Min(pts(k).X, baseY), pts(k).Y - w / 2, Math.Abs(pts(k).X - baseY), w), New RectangleF(pts(k).X - w / 2, Math.Min(pts(k).Y, baseY), w, Math.Abs(pts(k).Y - baseY)))
                        Using br As New SolidBrush(If(pc.IsEmpty, c, pc))
                            g.FillRectangle(br, rect)
                        End Using
                        _hits.Add(Tuple.Create(s, idx(k), rect))
                    Next
                ' StackedArea100 is filled from the series' own Y values, like a plain Area. MS
                ' Chart stacks the series on top of each other and scales them to 100 percent.
                Case SeriesChartType.Area, SeriesChartType.SplineArea, SeriesChartType.StackedArea100
                    If pts.Count >= 2 Then
                        Using br As New SolidBrush(c), path As New GraphicsPath()
                            If s.ChartType = SeriesChartType.SplineArea Then path.AddCurve(pts.ToArray()) Else path.AddLines(pts.ToArray())
                            path.AddLine(pts.Last().X, pts.Last().Y, pts.Last().X, baseY)
                            path.AddLine(pts.Last().X, baseY, pts(0).X, baseY)
                            path.CloseFigure()
                            g.FillPath(br, path)
                        End Using
                    End If
                Case SeriesChartType.Range
                    Dim upper As List(Of PointF) = idx.Select(Function(i) PixelOf(s, i, xa, ya, indexed, plot, 1)).Where(Function(p) p.HasValue).Select(Function(p) p.Value).ToList()
                    If pts.Count >= 2 AndAlso upper.Count = pts.Count Then
                        upper.Reverse()
                        Using br As New SolidBrush(c)
                            g.FillPolygon(br, pts.Concat(upper).ToArray())
                        End Using
                    End If
            End Select

            ' Markers, the spots HitTest finds, and the point labels.
            Dim isPoint As Boolean = s.ChartType = SeriesChartType.Point OrElse s.ChartType = SeriesChartType.FastPoint
            Dim isBar As Boolean = s.ChartType = SeriesChartType.Column OrElse s.ChartType = SeriesChartType.Bar
            For k As Integer = 0 To pts.Count - 1
                Dim p As DataPoint = s.Points(idx(k))
                Dim style As MarkerStyle = p.MarkerStyle
                If style = MarkerStyle.None AndAlso isPoint Then style = MarkerStyle.Circle
                If style <> MarkerStyle.None Then
                    Dim mc As Color = If(Not p.MarkerColor.IsEmpty, p.MarkerColor, If(p.Color.IsEmpty, c, p.Color))
                    DrawMarker(g, style, p.MarkerSize, mc, p.MarkerBorderColor, pts(k).X, pts(k).Y)
                End If
                If Not isBar Then
                    Dim half As Single = Math.Max(p.MarkerSize, 4) / 2.0F + 2
                    _hits.Add(Tuple.Create(s, idx(k), New RectangleF(pts(k).X - half, pts(k).Y - half, 2 * half, 2 * half)))
                End If
                If p.IsValueShownAsLabel OrElse p.Label <> "" Then
                    Dim text As String = If(p.Label <> "", ReplaceKeywords(p.Label, s, p), FormatValue(p.YValues(0), p.LabelFormat))
                    Dim f As Font = If(p.Font, Font)
                    Dim sz As SizeF = g.MeasureString(text, f)
                    Dim lr As New RectangleF(pts(k).X - sz.Width / 2, pts(k).Y - sz.Height - Math.Max(p.MarkerSize, 4) / 2.0F, sz.Width, sz.Height)
                    If s.ChartType = SeriesChartType.Bar Then lr.Location = New PointF(pts(k).X + 2, pts(k).Y - sz.Height / 2)
                    If p.LabelBackColor.A > 0 Then
                        Using br As New SolidBrush(p.LabelBackColor)
                            g.FillRectangle(br, lr)
                        End Using
                    End If
                    Using br As New SolidBrush(p.LabelForeColor)
                        g.DrawString(text, f, br, lr.Location)
                    End Using
                End If
            Next
        End Sub

        Private Shared Sub DrawMarker(g As Graphics, style As MarkerStyle, size As Integer, c As Color, border As Color, x As Single, y As Single)
            Dim h As Single = Math.Max(1, size) / 2.0F
            Dim shape As PointF()
            Select Case style
                Case MarkerStyle.Square : shape = {New PointF(x - h, y - h), New PointF(x + h, y - h), New PointF(x + h, y + h), New PointF(x - h, y + h)}
                Case MarkerStyle.Diamond : shape = {New PointF(x, y - h), New PointF(x + h, y), New PointF(x, y + h), New PointF(x - h, y)}
                Case MarkerStyle.Triangle : shape = {New PointF(x, y - h), New PointF(x + h, y + h), New PointF(x - h, y + h)}
                Case MarkerStyle.Cross : shape = Star(x, y, h, 4, 0.3, Math.PI / 4)
                Case MarkerStyle.Star4 : shape = Star(x, y, h, 4, 0.4, 0)
                Case MarkerStyle.Star6 : shape = Star(x, y, h, 6, 0.5, 0)
                Case Else
                    Using br As New SolidBrush(c)
                        g.FillEllipse(br, x - h, y - h, 2 * h, 2 * h)
                    End Using
                    If Not border.IsEmpty Then
                        Using p As New Pen(border)
                            g.DrawEllipse(p, x - h, y - h, 2 * h, 2 * h)
                        End Using
                    End If
                    Return
            End Select
            Using br As New SolidBrush(c)
                g.FillPolygon(br, shape)
            End Using
            If Not border.IsEmpty Then
                Using p As New Pen(border)
                    g.DrawPolygon(p, shape)
                End Using
            End If
        End Sub

        ''' <summary>A star of n branches of radius r whose inner corners are at inner * r, turned by rot.</summary>
        Private Shared Function Star(x As Single, y As Single, r As Single, n As Integer, inner As Double, rot As Double) As PointF()
            Return Enumerable.Range(0, 2 * n).Select(Function(i)
                                                         Dim t As Double = rot + i * Math.PI / n
                                                         Dim rr As Double = If(i Mod 2 = 0, r, r * inner)
                                                         Return New PointF(x + CSng(rr * Math.Sin(t)), y - CSng(rr * Math.Cos(t)))
                                                     End Function).ToArray()
        End Function

        ''' <summary>Text and callout annotations at their anchor point (or at AnchorX/AnchorY percent of the chart).</summary>
        Private Sub PaintAnnotation(g As Graphics, an As Annotation, bounds As Rectangle)
            Dim ta As TextAnnotation = TryCast(an, TextAnnotation)
            ' Only TextAnnotation and CalloutAnnotation, with non-empty text, are painted. MS
            ' Chart also draws its line, shape, image and other annotation types.
            If ta Is Nothing OrElse ta.Text = "" Then Return
            Dim anchor As PointF? = Nothing
            If an.AnchorDataPoint IsNot Nothing Then
                Dim s As Series = Series.FirstOrDefault(Function(x) x.Points.Contains(an.AnchorDataPoint))
                If s IsNot Nothing AndAlso AreaOf(s) IsNot Nothing AndAlso _plots.ContainsKey(AreaOf(s)) Then
                    Dim a As ChartArea = AreaOf(s)
                    anchor = PixelOf(s, s.Points.IndexOf(an.AnchorDataPoint), If(s.XAxisType = AxisType.Secondary, a.AxisX2, a.AxisX), If(s.YAxisType = AxisType.Secondary, a.AxisY2, a.AxisY), IsIndexed(s), _plots(a), 0)
                End If
            ElseIf Not Double.IsNaN(an.AnchorX) AndAlso Not Double.IsNaN(an.AnchorY) Then
                anchor = New PointF(bounds.X + CSng(an.AnchorX * bounds.Width / 100), bounds.Y + CSng(an.AnchorY * bounds.Height / 100))
            End If
            If Not anchor.HasValue Then Return
            Dim sz As SizeF = g.MeasureString(ta.Text, ta.Font)
            Dim callout As CalloutAnnotation = TryCast(an, CalloutAnnotation)
            Dim box As New RectangleF(anchor.Value.X - sz.Width / 2, anchor.Value.Y - sz.Height - If(callout Is Nothing, 2, 24), sz.Width, sz.Height)
            If callout IsNot Nothing Then
                Using p As Pen = MakePen(callout.LineColor, callout.LineWidth, callout.LineDashStyle)
                    g.DrawLine(p, anchor.Value.X, anchor.Value.Y, anchor.Value.X, box.Bottom)
                    If callout.BackColor.A > 0 Then
                        Using br As New SolidBrush(callout.BackColor)
                            g.FillRectangle(br, box)
                        End Using
                    End If
                    g.DrawRectangle(p, box.X, box.Y, box.Width, box.Height)
                End Using
            End If
            Using br As New SolidBrush(an.ForeColor)
                g.DrawString(ta.Text, ta.Font, br, box.Location)
            End Using
        End Sub
    End Class

End Namespace
