' Stand-in for MS Chart (System.Windows.Forms.DataVisualization): the enumerations the program uses.
Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Only the members the program uses are listed, numbered by their place here, so a cast to or
    ''' from Integer need not give MS Chart's values.
    ''' </summary>
    Public Enum SeriesChartType
        Point
        FastPoint
        Line
        FastLine
        Spline
        StepLine
        Column
        Bar
        Area
        SplineArea
        StackedArea100
        Range
        Polar
    End Enum

    Public Enum MarkerStyle
        None
        Square
        Circle
        Diamond
        Triangle
        Cross
        Star4
        Star6
    End Enum

    Public Enum ChartDashStyle
        NotSet
        Dash
        Dot
        Solid
    End Enum

    Public Enum AxisEnabled
        Auto
        [True]
        [False]
    End Enum

    Public Enum AxisType
        Primary
        Secondary
    End Enum

    Public Enum Docking
        Top
        Right
        Bottom
        Left
    End Enum

    Public Enum TextStyle
        [Default]
        Shadow
    End Enum

    Public Enum TextOrientation
        Auto
        Rotated270
    End Enum

    Public Enum LegendStyle
        Table
        Row
    End Enum

    Public Enum LightStyle
        None
        Realistic
    End Enum

    Public Enum ChartImageAlignmentStyle
        TopLeft
        BottomRight
        Center
    End Enum

    Public Enum ChartImageWrapMode
        Tile
        Unscaled
    End Enum

    Public Enum AreaAlignmentOrientations
        None
        Horizontal
    End Enum

    Public Enum LabelAlignmentStyles
        TopRight = 32
    End Enum

    Public Enum ChartColorPalette
        None
        BrightPastel
    End Enum

    Public Enum DateTimeIntervalType
        Auto
        Number
    End Enum

    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum

End Namespace
