' Stand-in for Accord.NET core types (Accord namespace): integer and real points, integer range.
Namespace Accord

    Public Structure IntPoint
        Public X As Integer
        Public Y As Integer

        Public Sub New(x As Integer, y As Integer)
            Me.X = x
            Me.Y = y
        End Sub

        Friend Function DistanceTo(other As IntPoint) As Single
            Return CSng(System.Math.Sqrt((X - other.X) ^ 2 + (Y - other.Y) ^ 2))
        End Function
    End Structure

    Public Structure Point
        Public X As Single
        Public Y As Single

        Public Sub New(x As Single, y As Single)
            Me.X = x
            Me.Y = y
        End Sub

        ' A file that imports Accord sees this Point before System.Drawing.Point; these conversions
        ' let such a file keep using it for screen and drawing coordinates.
        Public Shared Widening Operator CType(p As System.Drawing.Point) As Point
            Return New Point(p.X, p.Y)
        End Operator

        Public Shared Narrowing Operator CType(p As Point) As System.Drawing.Point
            Return New System.Drawing.Point(CInt(p.X), CInt(p.Y))
        End Operator

        Public Shared Widening Operator CType(p As Point) As System.Drawing.PointF
            Return New System.Drawing.PointF(p.X, p.Y)
        End Operator
    End Structure

    Public Structure IntRange
        Public Min As Integer
        Public Max As Integer

        Public Sub New(min As Integer, max As Integer)
            Me.Min = min
            Me.Max = max
        End Sub

        Friend Function IsInside(x As Integer) As Boolean
            Return x >= Min AndAlso x <= Max
        End Function
    End Structure

End Namespace
