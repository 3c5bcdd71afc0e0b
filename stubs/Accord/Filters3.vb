' Stand-in for Accord.NET image filters (Accord.Imaging.Filters): filters on binary images
' (white objects on black) and colour filtering.
Namespace Accord.Imaging.Filters

    ''' <summary>Thins white objects to one-pixel-wide lines (Zhang-Suen thinning).</summary>
    Public Class SimpleSkeletonization
        Inherits BaseUsingCopyPartialFilter
        ''' <summary>
        ''' Peels object pixels in Zhang-Suen sweeps until a sweep removes nothing. The library's
        ''' SimpleSkeletonization works differently: it scans each row and each column and keeps
        ''' only the middle pixel of every object run. Here any non-zero value in any plane counts
        ''' as object, while the library compares pixels with its Background and Foreground colour
        ''' properties, which this stub does not have.
        ''' </summary>
        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Dim m = ImageIO.Foreground(planes)
            Dim h = m.GetLength(0), w = m.GetLength(1)
            Dim changed = True
            While changed
                changed = False
                For pass = 0 To 1
                    Dim remove As New List(Of Integer)
                    For y = 0 To h - 1
                        For x = 0 To w - 1
                            If Not m(y, x) Then Continue For
                            ' Neighbours P2..P9, clockwise from the one above.
                            Dim n(7) As Boolean
                            Dim offs = New Integer(,) {{-1, 0}, {-1, 1}, {0, 1}, {1, 1}, {1, 0}, {1, -1}, {0, -1}, {-1, -1}}
                            For i = 0 To 7
                                Dim yy = y + offs(i, 0), xx = x + offs(i, 1)
                                n(i) = yy >= 0 AndAlso yy < h AndAlso xx >= 0 AndAlso xx < w AndAlso m(yy, xx)
                            Next
                            Dim b = n.Count(Function(v) v)
                            Dim a = 0
                            For i = 0 To 7
                                If Not n(i) AndAlso n((i + 1) Mod 8) Then a += 1
                            Next
                            If b < 2 OrElse b > 6 OrElse a <> 1 Then Continue For
                            If pass = 0 Then
                                If n(0) AndAlso n(2) AndAlso n(4) Then Continue For
                                If n(2) AndAlso n(4) AndAlso n(6) Then Continue For
                            Else
                                If n(0) AndAlso n(2) AndAlso n(6) Then Continue For
                                If n(0) AndAlso n(4) AndAlso n(6) Then Continue For
                            End If
                            remove.Add(y * w + x)
                        Next
                    Next
                    For Each p In remove
                        m(p \ w, p Mod w) = False
                    Next
                    If remove.Count > 0 Then changed = True
                Next
            End While
            Return {ImageIO.MaskToPlane(m)}
        End Function
    End Class

    ''' <summary>Splits touching white objects: a watershed on the distance to the background,
    ''' seeded at its local maxima, leaves black lines where two basins meet.</summary>
    Public Class BinaryWatershed
        Inherits BaseInPlaceFilter
        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Dim m = ImageIO.Foreground(planes)
            Dim h = m.GetLength(0), w = m.GetLength(1)
            Dim dist = Distance(m)
            Dim label(h - 1, w - 1) As Integer
            ' Seeds: plateaus of the distance map not lower than any neighbour.
            Dim nextLabel = 0
            For y = 0 To h - 1
                For x = 0 To w - 1
                    If Not m(y, x) OrElse label(y, x) <> 0 Then Continue For
                    Dim plateau As New List(Of Integer)
                    Dim isMax = True
                    Dim stack As New Stack(Of Integer)
                    Dim seen As New HashSet(Of Integer) From {y * w + x}
                    stack.Push(y * w + x)
                    While stack.Count > 0
                        Dim p = stack.Pop()
                        plateau.Add(p)
                        Dim py = p \ w, px = p Mod w
                        For yy = System.Math.Max(0, py - 1) To System.Math.Min(h - 1, py + 1)
                            For xx = System.Math.Max(0, px - 1) To System.Math.Min(w - 1, px + 1)
                                If dist(yy, xx) > dist(py, px) Then
                                    isMax = False
                                ElseIf dist(yy, xx) = dist(py, px) AndAlso m(yy, xx) AndAlso seen.Add(yy * w + xx) Then
                                    stack.Push(yy * w + xx)
                                End If
                            Next
                        Next
                    End While
                    If isMax Then
                        nextLabel += 1
                        For Each p In plateau
                            label(p \ w, p Mod w) = nextLabel
                        Next
                    Else
                        For Each p In plateau
                            If label(p \ w, p Mod w) = 0 Then label(p \ w, p Mod w) = -2
                        Next
                    End If
                Next
            Next
            ' Flood from the highest distance down; a pixel reached by two basins is a line (-1).
            Dim order = Enumerable.Range(0, w * h).Where(Function(p) m(p \ w, p Mod w)).OrderByDescending(Function(p) dist(p \ w, p Mod w)).ToList()
            For y = 0 To h - 1
                For x = 0 To w - 1
                    If label(y, x) = -2 Then label(y, x) = 0
                Next
            Next
            Dim pending = True
            While pending
                pending = False
                Dim progress = False
                For Each p In order
                    Dim py = p \ w, px = p Mod w
                    If label(py, px) <> 0 Then Continue For
                    Dim found = 0
                    For yy = System.Math.Max(0, py - 1) To System.Math.Min(h - 1, py + 1)
                        For xx = System.Math.Max(0, px - 1) To System.Math.Min(w - 1, px + 1)
                            Dim l = label(yy, xx)
                            If l > 0 Then
                                If found = 0 Then
                                    found = l
                                ElseIf found <> l Then
                                    found = -1
                                End If
                            End If
                        Next
                    Next
                    If found <> 0 Then
                        label(py, px) = found
                        progress = True
                    Else
                        pending = True
                    End If
                Next
                If Not progress Then Exit While
            End While
            Dim r(h - 1, w - 1) As Byte
            For y = 0 To h - 1
                For x = 0 To w - 1
                    If m(y, x) AndAlso label(y, x) > 0 Then r(y, x) = 255
                Next
            Next
            Return {r}
        End Function

        ''' <summary>Chamfer (3-4) distance of each white pixel to the nearest black one or the border.</summary>
        Private Shared Function Distance(m As Boolean(,)) As Integer(,)
            Dim h = m.GetLength(0), w = m.GetLength(1)
            Dim d(h - 1, w - 1) As Integer
            Const big = Integer.MaxValue \ 2
            For y = 0 To h - 1
                For x = 0 To w - 1
                    d(y, x) = If(m(y, x), big, 0)
                Next
            Next
            Dim at = Function(y As Integer, x As Integer) If(y < 0 OrElse y >= h OrElse x < 0 OrElse x >= w, 0, d(y, x))
            For y = 0 To h - 1
                For x = 0 To w - 1
                    If d(y, x) = 0 Then Continue For
                    d(y, x) = System.Math.Min(d(y, x), System.Math.Min(System.Math.Min(at(y, x - 1) + 3, at(y - 1, x) + 3), System.Math.Min(at(y - 1, x - 1) + 4, at(y - 1, x + 1) + 4)))
                Next
            Next
            For y = h - 1 To 0 Step -1
                For x = w - 1 To 0 Step -1
                    If d(y, x) = 0 Then Continue For
                    d(y, x) = System.Math.Min(d(y, x), System.Math.Min(System.Math.Min(at(y, x + 1) + 3, at(y + 1, x) + 3), System.Math.Min(at(y + 1, x + 1) + 4, at(y + 1, x - 1) + 4)))
                Next
            Next
            Return d
        End Function
    End Class

    ''' <summary>Turns white the black holes inside objects (not touching the border) whose size is
    ''' within MaxHoleWidth x MaxHoleHeight.</summary>
    Public Class FillHoles
        Inherits BaseInPlaceFilter
        Public Property MaxHoleWidth As Integer = Integer.MaxValue
        Public Property MaxHoleHeight As Integer = Integer.MaxValue

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Dim m = ImageIO.Foreground(planes)
            Dim h = m.GetLength(0), w = m.GetLength(1)
            Dim holes(h - 1, w - 1) As Boolean
            For y = 0 To h - 1
                For x = 0 To w - 1
                    holes(y, x) = Not m(y, x)
                Next
            Next
            Dim counter As New BlobCounter()
            counter.Process(holes)
            Dim labels = counter.ObjectLabels
            ' This stub has no CoupledSizeFiltering switch, so a hole is filled only when both its
            ' width and its height fit the limits. This matches the library's default coupled mode
            ' only.
            Dim fill(counter.ObjectsCount) As Boolean
            For Each b In counter.GetObjectsInformation()
                Dim r = b.Rectangle
                fill(b.ID) = r.Left > 0 AndAlso r.Top > 0 AndAlso r.Right < w AndAlso r.Bottom < h _
                             AndAlso r.Width <= MaxHoleWidth AndAlso r.Height <= MaxHoleHeight
            Next
            For y = 0 To h - 1
                For x = 0 To w - 1
                    If fill(labels(y * w + x)) Then m(y, x) = True
                Next
            Next
            Return {ImageIO.MaskToPlane(m)}
        End Function
    End Class

    ''' <summary>Removes (blackens) the objects whose width or height is outside Min..Max.</summary>
    Public Class BlobsFiltering
        Inherits BaseInPlaceFilter
        Public Property MinWidth As Integer = 1
        Public Property MinHeight As Integer = 1
        Public Property MaxWidth As Integer = Integer.MaxValue
        Public Property MaxHeight As Integer = Integer.MaxValue

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Dim counter As New BlobCounter With {.FilterBlobs = True, .MinWidth = MinWidth, .MinHeight = MinHeight, .MaxWidth = MaxWidth, .MaxHeight = MaxHeight}
            counter.Process(ImageIO.Foreground(planes))
            Dim labels = counter.ObjectLabels
            Return ImageIO.PerPlane(planes, Function(p)
                                                Dim h = p.GetLength(0), w = p.GetLength(1)
                                                Dim r(h - 1, w - 1) As Byte
                                                For y = 0 To h - 1
                                                    For x = 0 To w - 1
                                                        If labels(y * w + x) > 0 Then r(y, x) = p(y, x)
                                                    Next
                                                Next
                                                Return r
                                            End Function)
        End Function
    End Class

    ''' <summary>Labels the objects and paints each in its own colour; objects smaller than
    ''' MinWidth x MinHeight are left out.</summary>
    Public Class ConnectedComponentsLabeling
        Inherits BaseFilter
        Public ReadOnly Property BlobCounter As New BlobCounter With {.FilterBlobs = True}

        Public Property MinWidth As Integer
            Get
                Return BlobCounter.MinWidth
            End Get
            Set(value As Integer)
                BlobCounter.MinWidth = value
            End Set
        End Property

        Public Property MinHeight As Integer
            Get
                Return BlobCounter.MinHeight
            End Get
            Set(value As Integer)
                BlobCounter.MinHeight = value
            End Set
        End Property

        Public ReadOnly Property ObjectCount As Integer
            Get
                Return BlobCounter.ObjectsCount
            End Get
        End Property

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            BlobCounter.Process(ImageIO.Foreground(planes))
            Dim labels = BlobCounter.ObjectLabels
            Dim h = planes(0).GetLength(0), w = planes(0).GetLength(1)
            Dim r(h - 1, w - 1) As Byte, g(h - 1, w - 1) As Byte, b(h - 1, w - 1) As Byte
            ' Object colours here come from a Random seeded with 1, so they repeat from run to
            ' run. The library paints object n with entry (n - 1) Mod length of its static
            ' ColorTable of fixed colours.
            Dim rnd As New System.Random(1)
            Dim colors(ObjectCount) As Color
            For i = 1 To ObjectCount
                colors(i) = Color.FromArgb(rnd.Next(40, 256), rnd.Next(40, 256), rnd.Next(40, 256))
            Next
            For y = 0 To h - 1
                For x = 0 To w - 1
                    Dim l = labels(y * w + x)
                    If l > 0 Then r(y, x) = colors(l).R : g(y, x) = colors(l).G : b(y, x) = colors(l).B
                Next
            Next
            Return {r, g, b}
        End Function
    End Class

    ''' <summary>Fills with FillColor the pixels outside (FillOutsideRange) or inside the Red, Green
    ''' and Blue ranges.</summary>
    Public Class ColorFiltering
        Inherits BaseInPlacePartialFilter
        Public Property Red As New Accord.IntRange(0, 255)
        Public Property Green As New Accord.IntRange(0, 255)
        Public Property Blue As New Accord.IntRange(0, 255)
        Public Property FillOutsideRange As Boolean = True
        ''' <summary>
        ''' FillColor is fixed to black here. In the library it is a settable property that only
        ''' defaults to black.
        ''' </summary>
        Private ReadOnly FillColor As Color = Color.Black

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            ' A one-plane grey image is accepted by repeating its plane as R, G and B, and the
            ' result is always three colour planes. The library's ColorFiltering accepts only
            ' 24bpp and 32bpp colour formats.
            Dim src = If(planes.Length = 1, {planes(0), planes(0), planes(0)}, planes)
            Dim h = src(0).GetLength(0), w = src(0).GetLength(1)
            Dim r(h - 1, w - 1) As Byte, g(h - 1, w - 1) As Byte, b(h - 1, w - 1) As Byte
            For y = 0 To h - 1
                For x = 0 To w - 1
                    Dim inside = Red.IsInside(src(0)(y, x)) AndAlso Green.IsInside(src(1)(y, x)) AndAlso Blue.IsInside(src(2)(y, x))
                    If inside <> FillOutsideRange Then
                        r(y, x) = FillColor.R : g(y, x) = FillColor.G : b(y, x) = FillColor.B
                    Else
                        r(y, x) = src(0)(y, x) : g(y, x) = src(1)(y, x) : b(y, x) = src(2)(y, x)
                    End If
                Next
            Next
            Return {r, g, b}
        End Function
    End Class

End Namespace
