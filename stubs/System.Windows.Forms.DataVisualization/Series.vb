' Stand-in for MS Chart (System.Windows.Forms.DataVisualization): series, data points and their
' appearance, as a plain data model that Chart paints.
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Appearance shared by a series and its points: a point's property that was never set reads
    ''' as its series' one. Custom properties ("PixelPointWidth", or any name) are kept as text.
    ''' </summary>
    Public Class DataPointCustomProperties
        Inherits ChartNamedElement

        ' Made on the first set, as most points set nothing.
        Private _values As Dictionary(Of String, Object)
        Private _custom As Dictionary(Of String, String)
        Friend Parent As DataPointCustomProperties

        Private Function GetValue(Of T)(name As String, defaultValue As T) As T
            Dim v As Object = Nothing
            If _values IsNot Nothing AndAlso _values.TryGetValue(name, v) Then Return CType(v, T)
            If Parent IsNot Nothing Then Return Parent.GetValue(name, defaultValue)
            Return defaultValue
        End Function

        Private Sub SetValue(name As String, value As Object)
            If _values Is Nothing Then _values = New Dictionary(Of String, Object)
            _values(name) = value
            Chart.Changed()
        End Sub

        Public Property AxisLabel As String
            Get
                Return GetValue(NameOf(AxisLabel), "")
            End Get
            Set(value As String)
                SetValue(NameOf(AxisLabel), value)
            End Set
        End Property

        Public Property BorderDashStyle As ChartDashStyle
            Get
                Return GetValue(NameOf(BorderDashStyle), ChartDashStyle.Solid)
            End Get
            Set(value As ChartDashStyle)
                SetValue(NameOf(BorderDashStyle), value)
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return GetValue(NameOf(BorderWidth), 1)
            End Get
            Set(value As Integer)
                SetValue(NameOf(BorderWidth), value)
            End Set
        End Property

        Public Property Color As Color
            Get
                Return GetValue(NameOf(Color), Color.Empty)
            End Get
            Set(value As Color)
                SetValue(NameOf(Color), value)
            End Set
        End Property

        Public Property Font As Font
            Get
                ' A font set neither on the point nor on its series reads as Nothing in this stub,
                ' unlike MS Chart, which gives its default 8 pt font.
                Return GetValue(Of Font)(NameOf(Font), Nothing)
            End Get
            Set(value As Font)
                SetValue(NameOf(Font), value)
            End Set
        End Property

        Public Property IsValueShownAsLabel As Boolean
            Get
                Return GetValue(NameOf(IsValueShownAsLabel), False)
            End Get
            Set(value As Boolean)
                SetValue(NameOf(IsValueShownAsLabel), value)
            End Set
        End Property

        Public Property Label As String
            Get
                Return GetValue(NameOf(Label), "")
            End Get
            Set(value As String)
                SetValue(NameOf(Label), value)
            End Set
        End Property

        Public Property LabelAngle As Integer
            Get
                Return GetValue(NameOf(LabelAngle), 0)
            End Get
            Set(value As Integer)
                SetValue(NameOf(LabelAngle), value)
            End Set
        End Property

        Public Property LabelBackColor As Color
            Get
                Return GetValue(NameOf(LabelBackColor), Color.Empty)
            End Get
            Set(value As Color)
                SetValue(NameOf(LabelBackColor), value)
            End Set
        End Property

        Public Property LabelForeColor As Color
            Get
                Return GetValue(NameOf(LabelForeColor), Color.Black)
            End Get
            Set(value As Color)
                SetValue(NameOf(LabelForeColor), value)
            End Set
        End Property

        Public Property LabelFormat As String
            Get
                Return GetValue(NameOf(LabelFormat), "")
            End Get
            Set(value As String)
                SetValue(NameOf(LabelFormat), value)
            End Set
        End Property

        Public Property MarkerBorderColor As Color
            Get
                Return GetValue(NameOf(MarkerBorderColor), Color.Empty)
            End Get
            Set(value As Color)
                SetValue(NameOf(MarkerBorderColor), value)
            End Set
        End Property

        Public Property MarkerBorderWidth As Integer
            Get
                Return GetValue(NameOf(MarkerBorderWidth), 1)
            End Get
            Set(value As Integer)
                SetValue(NameOf(MarkerBorderWidth), value)
            End Set
        End Property

        Public Property MarkerColor As Color
            Get
                Return GetValue(NameOf(MarkerColor), Color.Empty)
            End Get
            Set(value As Color)
                SetValue(NameOf(MarkerColor), value)
            End Set
        End Property

        Public Property MarkerSize As Integer
            Get
                Return GetValue(NameOf(MarkerSize), 5)
            End Get
            Set(value As Integer)
                SetValue(NameOf(MarkerSize), value)
            End Set
        End Property

        Public Property MarkerStyle As MarkerStyle
            Get
                Return GetValue(NameOf(MarkerStyle), MarkerStyle.None)
            End Get
            Set(value As MarkerStyle)
                SetValue(NameOf(MarkerStyle), value)
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return GetValue(NameOf(ToolTip), "")
            End Get
            Set(value As String)
                SetValue(NameOf(ToolTip), value)
            End Set
        End Property

        ''' <summary>A custom property by name ("" when not set here nor on the series).</summary>
        Default Public Property Item(name As String) As String
            Get
                Dim v As String = Nothing
                If _custom IsNot Nothing AndAlso _custom.TryGetValue(name, v) Then Return v
                Return If(Parent IsNot Nothing, Parent(name), "")
            End Get
            Set(value As String)
                If _custom Is Nothing Then _custom = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                _custom(name) = value
                Chart.Changed()
            End Set
        End Property

        ''' <summary>Custom properties as "Name=Value, Name=Value".</summary>
        Public Property CustomProperties As String
            Get
                If _custom Is Nothing Then Return ""
                Return String.Join(", ", _custom.Select(Function(kv) kv.Key & "=" & kv.Value))
            End Get
            Set(value As String)
                _custom = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For Each pair As String In If(value, "").Split(","c)
                    Dim kv As String() = pair.Split("="c)
                    If kv.Length = 2 Then _custom(kv(0).Trim()) = kv(1).Trim()
                Next
                Chart.Changed()
            End Set
        End Property
    End Class

    Public Class DataPoint
        Inherits DataPointCustomProperties

        Public Sub New()
        End Sub

        Public Sub New(xValue As Double, yValue As Double)
            Me.XValue = xValue
            YValues = {yValue}
        End Sub

        Public Property XValue As Double
        Public Property YValues As Double() = {0.0}

        ' The value a point stands for, as the program's text exports write it (one column a point).
        Public Overrides Function ToString() As String
            Return YValues(0).ToString()
        End Function
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Private ReadOnly _series As Series

        Friend Sub New(series As Series)
            _series = series
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            item.Parent = _series
            MyBase.InsertItem(index, item)
            Chart.Changed()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As DataPoint)
            item.Parent = _series
            MyBase.SetItem(index, item)
            Chart.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Chart.Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Chart.Changed()
        End Sub

        Public Function AddXY(xValue As Double, yValue As Double) As Integer
            Add(New DataPoint(xValue, yValue))
            Return Count - 1
        End Function

        ''' <summary>A text X value becomes the point's axis label and the point is placed by its index.</summary>
        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            Dim p As New DataPoint With {.YValues = yValue.Select(Function(v) ToDouble(v)).ToArray()}
            If TypeOf xValue Is String Then
                p.AxisLabel = CStr(xValue)
            Else
                p.XValue = ToDouble(xValue)
            End If
            Add(p)
            Return Count - 1
        End Function

        Public Function AddY(yValue As Double) As Integer
            Add(New DataPoint(0, yValue))
            Return Count - 1
        End Function

        ''' <summary>Replaces the points by the X values with one Y list per Y value of each point.</summary>
        Public Sub DataBindXY(xValue As IEnumerable, ParamArray yValues As IEnumerable())
            Dim xs As List(Of Object) = xValue.Cast(Of Object)().ToList()
            Dim ys As List(Of Object)() = yValues.Select(Function(y) y.Cast(Of Object)().ToList()).ToArray()
            Clear()
            For i As Integer = 0 To xs.Count - 1
                Dim yv(ys.Length - 1) As Object
                For j As Integer = 0 To ys.Length - 1
                    yv(j) = If(i < ys(j).Count, ys(j)(i), 0.0)
                Next
                AddXY(xs(i), yv)
            Next
        End Sub

        Private Shared Function ToDouble(v As Object) As Double
            If TypeOf v Is DateTime Then Return CDate(v).ToOADate()
            Return Convert.ToDouble(v)
        End Function
    End Class

    Public Class Series
        Inherits DataPointCustomProperties

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub

        Public Sub New(name As String)
            Me.New()
            Me.Name = name
        End Sub

        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property Enabled As Boolean = True
        Public Property Legend As String = ""
        Public ReadOnly Property Points As DataPointCollection
        Public Property SmartLabelStyle As New SmartLabelStyle
        Public Property XAxisType As AxisType
        Public Property YAxisType As AxisType
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)
        Friend Areas As ChartAreaCollection

        ' As in MS Chart, a series added without a chart area is put in the chart's first one.
        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            If item.ChartArea = "" AndAlso Areas IsNot Nothing AndAlso Areas.Count > 0 Then item.ChartArea = Areas(0).Name
            MyBase.InsertItem(index, item)
        End Sub

        Public Overloads Function Add(name As String) As Series
            Dim s As New Series(name)
            Add(s)
            Return s
        End Function
    End Class

End Namespace
