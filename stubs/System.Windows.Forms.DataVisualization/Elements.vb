' Stand-in for MS Chart (System.Windows.Forms.DataVisualization): chart areas, axes, legends, titles,
' annotations and their collections, as a plain data model that Chart paints.
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class ChartElement
    End Class

    Public Class ChartNamedElement
        Inherits ChartElement
        Public Overridable Property Name As String = ""
    End Class

    ''' <summary>A collection whose items are also found by name; an item added without a name gets TypeN.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each e As T In Me
                    If e.Name = name Then Return e
                Next
                Throw New ArgumentException("No chart element named '" & name & "'.")
            End Get
        End Property

        Public Function FindByName(name As String) As T
            Return Me.FirstOrDefault(Function(e) e.Name = name)
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            ' Only an empty name is replaced here; an item whose given name is already in the
            ' collection is added as a second item with that name, while MS Chart throws an
            ' ArgumentException for a duplicate name.
            If String.IsNullOrEmpty(item.Name) Then
                Dim n As Integer = Count + 1
                Do While FindByName(GetType(T).Name & n) IsNot Nothing
                    n += 1
                Loop
                item.Name = GetType(T).Name & n
            End If
            MyBase.InsertItem(index, item)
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
    End Class

    Public Class ChartAreaCollection
        Inherits ChartNamedElementCollection(Of ChartArea)
        Public Overloads Function Add(name As String) As ChartArea
            Dim a As New ChartArea With {.Name = name}
            Add(a)
            Return a
        End Function
    End Class

    Public Class LegendCollection
        Inherits ChartNamedElementCollection(Of Legend)
        Public Overloads Function Add(name As String) As Legend
            Dim l As New Legend With {.Name = name}
            Add(l)
            Return l
        End Function
    End Class

    Public Class TitleCollection
        Inherits ChartNamedElementCollection(Of Title)
        Public Overloads Function Add(name As String) As Title
            Dim t As New Title With {.Name = name}
            Add(t)
            Return t
        End Function
    End Class

    Public Class AnnotationCollection
        Inherits ChartNamedElementCollection(Of Annotation)
    End Class

    ''' <summary>Position in percent of the chart (or, for InnerPlotPosition, of the area).</summary>
    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single

        Public Sub New()
        End Sub

        Public Sub New(x As Single, y As Single, width As Single, height As Single)
            Me.X = x : Me.Y = y : Me.Width = width : Me.Height = height : Auto = False
        End Sub

        Friend Function ToRectangle(outer As RectangleF) As RectangleF
            Return New RectangleF(outer.X + X * outer.Width / 100, outer.Y + Y * outer.Height / 100, Width * outer.Width / 100, Height * outer.Height / 100)
        End Function
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property Interval As Double
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property LineWidth As Integer = 1
    End Class

    Public Class TickMark
        Inherits Grid
        Public Property Size As Single = 1
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8)
        Public Property ForeColor As Color = Color.Black
        Public Property Format As String = ""
        Public Property Angle As Integer
        Public Property IntervalType As DateTimeIntervalType
    End Class

    Public Class AxisScaleBreakStyle
        Public Property Enabled As Boolean
    End Class

    ''' <summary>The visible part of an axis: the whole axis, or the range the user selected with the mouse.</summary>
    Public Class AxisScaleView
        Private ReadOnly _axis As Axis
        Friend Zoomed As Boolean
        Friend ZoomMin, ZoomMax As Double

        Friend Sub New(axis As Axis)
            _axis = axis
        End Sub

        Public Property Zoomable As Boolean = True

        Public ReadOnly Property ViewMinimum As Double
            Get
                Return If(Zoomed, ZoomMin, _axis.ScaleMin)
            End Get
        End Property

        Public ReadOnly Property ViewMaximum As Double
            Get
                Return If(Zoomed, ZoomMax, _axis.ScaleMax)
            End Get
        End Property

        Friend Sub Zoom(a As Double, b As Double)
            If a = b OrElse Not Zoomable Then Return
            ZoomMin = Math.Min(a, b) : ZoomMax = Math.Max(a, b) : Zoomed = True
            Chart.Changed()
        End Sub

        ''' <summary>
        ''' This clears the whole zoom at once because the stub keeps no history of views; in MS
        ''' Chart, the overload with no argument steps back only one saved view.
        ''' </summary>
        Public Sub ZoomReset()
            Zoomed = False
            Chart.Changed()
        End Sub

        ''' <summary>
        ''' The count is ignored and every zoom is cleared, whereas MS Chart undoes just that many
        ''' saved views and treats zero as resetting all of them.
        ''' </summary>
        Public Sub ZoomReset(numberOfViews As Integer)
            ZoomReset()
        End Sub
    End Class

    Public Class Cursor
        Public Property AutoScroll As Boolean = True
        Public Property Interval As Double = 1
        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
    End Class

    Public Class Axis
        Friend ReadOnly IsX As Boolean
        Friend ReadOnly IsSecondary As Boolean
        ' Set by each painting: the range shown and the pixels it spans (for Y, PixelMin is the bottom).
        Friend ScaleMin As Double = 0, ScaleMax As Double = 1, ScaleInterval As Double = 1
        Friend PixelMin As Single, PixelMax As Single
        Friend Shown As Boolean
        ' Whether the axis runs along the bottom/top (X, unless a Bar chart turns the area).
        Friend Horizontal As Boolean

        Friend Sub New(isX As Boolean, isSecondary As Boolean)
            Me.IsX = isX : Me.IsSecondary = isSecondary : Horizontal = isX
            ScaleView = New AxisScaleView(Me)
            If isSecondary Then MajorGrid.Enabled = False
        End Sub

        Public Property Crossing As Double = Double.NaN
        Public Property Enabled As AxisEnabled = AxisEnabled.Auto
        Public Property Interval As Double
        Public Property IntervalAutoMode As IntervalAutoMode
        Public Property IntervalType As DateTimeIntervalType
        Public Property IsLabelAutoFit As Boolean = True
        Public Property IsLogarithmic As Boolean
        Public Property IsStartedFromZero As Boolean = True
        Public Property LabelAutoFitMaxFontSize As Integer = 10
        Public Property LabelAutoFitMinFontSize As Integer = 6
        Public Property LabelStyle As New LabelStyle
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
        Public Property MajorGrid As New Grid
        Public Property MajorTickMark As New TickMark
        Public Property MinorGrid As New Grid With {.Enabled = False}
        Public Property MinorTickMark As New TickMark With {.Enabled = False}
        Public Property ScaleBreakStyle As New AxisScaleBreakStyle
        Public Property ScaleView As AxisScaleView
        Public Property TextOrientation As TextOrientation
        Public Property Title As String = ""
        Public Property TitleAlignment As StringAlignment = StringAlignment.Center
        Public Property TitleFont As Font = New Font("Microsoft Sans Serif", 8)
        Public Property TitleForeColor As Color = Color.Black

        Private _min As Double = Double.NaN, _max As Double = Double.NaN

        ''' <summary>Set value, or NaN for automatic; once painted, an automatic end reads as the value shown.</summary>
        Public Property Minimum As Double
            Get
                Return If(Double.IsNaN(_min) AndAlso Shown, Unscale(ScaleMin), _min)
            End Get
            Set(value As Double)
                _min = value
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return If(Double.IsNaN(_max) AndAlso Shown, Unscale(ScaleMax), _max)
            End Get
            Set(value As Double)
                _max = value
            End Set
        End Property

        Friend ReadOnly Property MinimumSet As Double
            Get
                Return _min
            End Get
        End Property

        Friend ReadOnly Property MaximumSet As Double
            Get
                Return _max
            End Get
        End Property

        ''' <summary>Makes the automatic ends whole multiples of the interval (they already are here).</summary>
        Public Sub RoundAxisValues()
        End Sub

        Friend Function Scale(v As Double) As Double
            Return If(IsLogarithmic, Math.Log10(v), v)
        End Function

        Friend Function Unscale(v As Double) As Double
            Return If(IsLogarithmic, Math.Pow(10, v), v)
        End Function

        ''' <summary>Pixel of an axis value, from the geometry of the last painting.</summary>
        Public Function ValueToPixelPosition(axisValue As Double) As Double
            Dim lo As Double = ScaleView.ViewMinimum, hi As Double = ScaleView.ViewMaximum
            If hi = lo Then Return PixelMin
            Return PixelMin + (Scale(axisValue) - lo) / (hi - lo) * (PixelMax - PixelMin)
        End Function

        Public Function PixelPositionToValue(position As Double) As Double
            If PixelMax = PixelMin Then Return Unscale(ScaleView.ViewMinimum)
            Return Unscale(ScaleView.ViewMinimum + (position - PixelMin) / (PixelMax - PixelMin) * (ScaleView.ViewMaximum - ScaleView.ViewMinimum))
        End Function
    End Class

    Public Class ChartArea3DStyle
        Public Property Enable3D As Boolean
        Public Property Inclination As Integer = 30
        Public Property IsRightAngleAxes As Boolean = True
        Public Property LightStyle As LightStyle = LightStyle.None
        Public Property PointDepth As Integer = 100
        Public Property PointGapDepth As Integer = 100
        Public Property Rotation As Integer = 30
        Public Property WallWidth As Integer = 7
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Property AxisX As New Axis(True, False)
        Public Property AxisY As New Axis(False, False)
        Public Property AxisX2 As New Axis(True, True)
        Public Property AxisY2 As New Axis(False, True)
        Public Property AlignmentOrientation As AreaAlignmentOrientations
        Public Property Area3DStyle As New ChartArea3DStyle
        Public Property BackColor As Color = Color.Transparent
        Public Property BackImageAlignment As ChartImageAlignmentStyle
        Public Property BackImageWrapMode As ChartImageWrapMode
        Public Property BackSecondaryColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Black
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.NotSet
        Public Property BorderWidth As Integer = 1
        Public Property CursorX As New Cursor
        Public Property CursorY As New Cursor
        Public Property InnerPlotPosition As New ElementPosition
        Public Property IsSameFontSizeForAllAxes As Boolean
        Public Property Position As New ElementPosition
        Public Property ShadowColor As Color = Color.FromArgb(128, 0, 0, 0)

        Friend ReadOnly Property Axes As Axis()
            Get
                Return {AxisX, AxisY, AxisX2, AxisY2}
            End Get
        End Property
    End Class

    Public Class LegendItem
        Public Property Color As Color
        Public Property Name As String = ""
    End Class

    Public Class Legend
        Inherits ChartNamedElement

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Property BackColor As Color = Color.Transparent
        Public Property DockedToChartArea As String = "NotSet"
        Public Property Docking As Docking = Docking.Right
        Public Property Enabled As Boolean = True
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8)
        Public Property ForeColor As Color = Color.Black
        Public Property IsDockedInsideChartArea As Boolean = True
        Public Property IsEquallySpacedItems As Boolean
        Public Property IsTextAutoFit As Boolean = True
        Public Property ItemColumnSpacing As Integer = 50
        Public Property LegendStyle As LegendStyle = LegendStyle.Table
        Public Property Title As String = ""
        Public Property TitleBackColor As Color = Color.Empty
        Public Property TitleFont As Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        Public Property TitleForeColor As Color = Color.Black
    End Class

    Public Class Title
        Inherits ChartNamedElement

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub

        Public Property Font As Font = New Font("Microsoft Sans Serif", 8)
        Public Property ForeColor As Color = Color.Black
        Public Property Text As String = ""
        Public Property TextStyle As TextStyle
        Public Property Visible As Boolean = True
    End Class

    Public Class SmartLabelStyle
        Public Property CalloutLineColor As Color = Color.Black
        Public Property IsMarkerOverlappingAllowed As Boolean
        Public Property MovingDirection As LabelAlignmentStyles
    End Class

    Public MustInherit Class Annotation
        Inherits ChartNamedElement
        Public Property AllowAnchorMoving As Boolean
        Public Property AllowMoving As Boolean
        Public Property AllowSelecting As Boolean
        Public Property AnchorDataPoint As DataPoint
        Public Property AnchorX As Double = Double.NaN
        Public Property AnchorY As Double = Double.NaN
        Public Overridable Property BackColor As Color = Color.Empty
        Public Property ClipToChartArea As String = "NotSet"
        Public Property ForeColor As Color = Color.Black
        Public Overridable Property LineColor As Color = Color.Black
        Public Property TextStyle As TextStyle
        Public Property ToolTip As String = ""
    End Class

    Public Class TextAnnotation
        Inherits Annotation
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8)
        Public Property Text As String = ""
    End Class

    Public Class CalloutAnnotation
        Inherits TextAnnotation
        Public Overrides Property BackColor As Color = Color.Empty
        Public Overrides Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property LineWidth As Integer = 1
    End Class

    Public Class LineAnnotation
        Inherits Annotation
    End Class

End Namespace
