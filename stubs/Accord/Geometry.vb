' Stand-in for Accord.NET shape checking (Accord.Math.Geometry): tells circles and convex
' polygons from the edge points of a blob.
Imports Accord

Namespace Accord.Math.Geometry

    Public Enum PolygonSubType
        Unknown
        Trapezoid
        Parallelogram
        Rectangle
        Rhombus
        Square
        EquilateralTriangle
        IsoscelesTriangle
        RectangledTriangle
        RectangledIsoscelesTriangle
    End Enum

    Public Class SimpleShapeChecker
        ''' <summary>Mean distortion accepted below this many pixels, whatever the size.</summary>
        Private Const MinAcceptableDistortion As Single = 0.5F
        ''' <summary>Mean distortion accepted relative to the mean size of the shape.</summary>
        Private Const RelativeDistortionLimit As Single = 0.03F
        ''' <summary>Angle error (degrees) allowed in sub-type checks.</summary>
        Private Const AngleError As Single = 7
        ''' <summary>Relative length error allowed in sub-type checks.</summary>
        Private Const LengthError As Single = 0.1F

        Private Function Limit(points As List(Of IntPoint)) As Double
            Dim minX = points.Min(Function(p) p.X), maxX = points.Max(Function(p) p.X)
            Dim minY = points.Min(Function(p) p.Y), maxY = points.Max(Function(p) p.Y)
            ' The +1 on each axis makes the tolerance slightly larger than the library's, which
            ' uses the plain span max - min. For example, a 100-wide and 100-tall cloud gives 0.03
            ' * 101 = 3.03 here against 3.0 there.
            Return System.Math.Max(MinAcceptableDistortion, RelativeDistortionLimit * ((maxX - minX + 1) + (maxY - minY + 1)) / 2)
        End Function

        ''' <summary>True when the points lie on a circle; gives its centre and radius.</summary>
        Public Function IsCircle(edgePoints As List(Of IntPoint), ByRef center As Accord.Point, ByRef radius As Single) As Boolean
            ' On fewer than 8 points this stub returns without assigning center and radius. The
            ' library sets both to zero before returning False.
            If edgePoints Is Nothing OrElse edgePoints.Count < 8 Then Return False
            Dim minX = edgePoints.Min(Function(p) p.X), maxX = edgePoints.Max(Function(p) p.X)
            Dim minY = edgePoints.Min(Function(p) p.Y), maxY = edgePoints.Max(Function(p) p.Y)
            Dim cx = (minX + maxX) / 2.0, cy = (minY + maxY) / 2.0
            Dim r = ((maxX - minX) + (maxY - minY)) / 4.0
            Dim distortion = edgePoints.Average(Function(p) System.Math.Abs(System.Math.Sqrt((p.X - cx) ^ 2 + (p.Y - cy) ^ 2) - r))
            center = New Accord.Point(CSng(cx), CSng(cy))
            radius = CSng(r)
            Return distortion <= Limit(edgePoints)
        End Function

        Public Function IsQuadrilateral(edgePoints As List(Of IntPoint), ByRef corners As List(Of IntPoint)) As Boolean
            Return IsConvexPolygon(edgePoints, corners) AndAlso corners.Count = 4
        End Function

        Public Function IsTriangle(edgePoints As List(Of IntPoint), ByRef corners As List(Of IntPoint)) As Boolean
            Return IsConvexPolygon(edgePoints, corners) AndAlso corners.Count = 3
        End Function

        ''' <summary>True when the points lie on the sides of a convex polygon; gives its corners.</summary>
        Public Function IsConvexPolygon(edgePoints As List(Of IntPoint), ByRef corners As List(Of IntPoint)) As Boolean
            corners = New List(Of IntPoint)
            If edgePoints Is Nothing OrElse edgePoints.Count < 3 Then Return False
            Dim tolerance = Limit(edgePoints)
            ' Corners: the convex hull, less the vertices that lie close to the line through their
            ' neighbours (closer than a tenth of the shape's size).
            Dim hull = ConvexHull(edgePoints)
            Dim minX = edgePoints.Min(Function(p) p.X), maxX = edgePoints.Max(Function(p) p.X)
            Dim minY = edgePoints.Min(Function(p) p.Y), maxY = edgePoints.Max(Function(p) p.Y)
            Dim flat = System.Math.Max(1.0, 0.1 * System.Math.Max(maxX - minX, maxY - minY))
            While hull.Count > 3
                Dim best = -1, bestD = Double.MaxValue
                For i = 0 To hull.Count - 1
                    Dim d = LineDistance(hull(i), hull((i + hull.Count - 1) Mod hull.Count), hull((i + 1) Mod hull.Count))
                    If d < bestD Then bestD = d : best = i
                Next
                If bestD >= flat Then Exit While
                hull.RemoveAt(best)
            End While
            corners = hull
            If hull.Count < 3 Then Return False
            Dim distortion = edgePoints.Average(Function(p) SegmentsDistance(p, hull))
            Return distortion <= tolerance
        End Function

        ''' <summary>Kind of triangle or quadrilateral the corners make.</summary>
        Public Function CheckPolygonSubType(corners As List(Of IntPoint)) As PolygonSubType
            If corners Is Nothing Then Return PolygonSubType.Unknown
            Dim n = corners.Count
            If n <> 3 AndAlso n <> 4 Then Return PolygonSubType.Unknown
            Dim sides(n - 1) As Double, angles(n - 1) As Double
            For i = 0 To n - 1
                Dim a = corners((i + n - 1) Mod n), b = corners(i), c = corners((i + 1) Mod n)
                sides(i) = b.DistanceTo(c)
                Dim v1x = a.X - b.X, v1y = a.Y - b.Y, v2x = c.X - b.X, v2y = c.Y - b.Y
                Dim cosA = (v1x * v2x + v1y * v2y) / (System.Math.Sqrt(v1x * v1x + v1y * v1y) * System.Math.Sqrt(v2x * v2x + v2y * v2y))
                angles(i) = System.Math.Acos(System.Math.Max(-1, System.Math.Min(1, cosA))) * 180 / System.Math.PI
            Next
            Dim sameLength = Function(x As Double, y As Double) System.Math.Abs(x - y) <= LengthError * System.Math.Max(x, y)
            Dim near = Function(x As Double, y As Double) System.Math.Abs(x - y) <= AngleError
            If n = 3 Then
                Dim right = angles.Any(Function(a) near(a, 90))
                Dim equalPairs = 0
                For i = 0 To 2
                    If sameLength(sides(i), sides((i + 1) Mod 3)) Then equalPairs += 1
                Next
                If equalPairs = 3 Then Return PolygonSubType.EquilateralTriangle
                If right AndAlso equalPairs > 0 Then Return PolygonSubType.RectangledIsoscelesTriangle
                If right Then Return PolygonSubType.RectangledTriangle
                If equalPairs > 0 Then Return PolygonSubType.IsoscelesTriangle
                Return PolygonSubType.Unknown
            End If
            Dim parallel = Function(i As Integer) System.Math.Abs(180 - angles(i) - angles((i + 1) Mod 4)) <= AngleError
            Dim pair1 = parallel(0) AndAlso parallel(2), pair2 = parallel(1) AndAlso parallel(3)
            If pair1 AndAlso pair2 Then
                Dim allSame = sameLength(sides(0), sides(1))
                If angles.All(Function(a) near(a, 90)) Then Return If(allSame, PolygonSubType.Square, PolygonSubType.Rectangle)
                Return If(allSame, PolygonSubType.Rhombus, PolygonSubType.Parallelogram)
            End If
            If parallel(0) OrElse parallel(1) Then Return PolygonSubType.Trapezoid
            Return PolygonSubType.Unknown
        End Function

        Private Shared Function ConvexHull(points As List(Of IntPoint)) As List(Of IntPoint)
            Dim pts = points.Distinct().OrderBy(Function(p) p.X).ThenBy(Function(p) p.Y).ToList()
            If pts.Count < 3 Then Return pts
            Dim cross = Function(o As IntPoint, a As IntPoint, b As IntPoint) CLng(a.X - o.X) * (b.Y - o.Y) - CLng(a.Y - o.Y) * (b.X - o.X)
            Dim hull As New List(Of IntPoint)
            For pass = 0 To 1
                Dim start = hull.Count
                For Each p In If(pass = 0, pts, Enumerable.Reverse(pts).ToList())
                    While hull.Count >= start + 2 AndAlso cross(hull(hull.Count - 2), hull(hull.Count - 1), p) <= 0
                        hull.RemoveAt(hull.Count - 1)
                    End While
                    hull.Add(p)
                Next
                hull.RemoveAt(hull.Count - 1)
            Next
            Return hull
        End Function

        Private Shared Function LineDistance(p As IntPoint, a As IntPoint, b As IntPoint) As Double
            Dim len = a.DistanceTo(b)
            If len = 0 Then Return p.DistanceTo(a)
            Return System.Math.Abs(CDbl(b.X - a.X) * (a.Y - p.Y) - CDbl(a.X - p.X) * (b.Y - a.Y)) / len
        End Function

        Private Shared Function SegmentsDistance(p As IntPoint, polygon As List(Of IntPoint)) As Double
            Dim best = Double.MaxValue
            For i = 0 To polygon.Count - 1
                Dim a = polygon(i), b = polygon((i + 1) Mod polygon.Count)
                Dim dx = CDbl(b.X - a.X), dy = CDbl(b.Y - a.Y)
                Dim l2 = dx * dx + dy * dy
                Dim t = If(l2 = 0, 0, System.Math.Max(0, System.Math.Min(1, ((p.X - a.X) * dx + (p.Y - a.Y) * dy) / l2)))
                Dim d = System.Math.Sqrt((a.X + t * dx - p.X) ^ 2 + (a.Y + t * dy - p.Y) ^ 2)
                If d < best Then best = d
            Next
            Return best
        End Function
    End Class

End Namespace
