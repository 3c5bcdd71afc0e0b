' Stand-in for Accord.NET image filters (Accord.Imaging.Filters): neighbourhood filters,
' mathematical morphology and edge detectors.
Namespace Accord.Imaging.Filters

    Friend Module Neighbourhood
        ''' <summary>Minimum (or maximum) over the (2 radius + 1) square around each pixel, inside the image.</summary>
        Friend Function Extreme(p As Byte(,), takeMax As Boolean, Optional radius As Integer = 1) As Byte(,)
            Dim h = p.GetLength(0), w = p.GetLength(1)
            Dim r(h - 1, w - 1) As Byte
            For y = 0 To h - 1
                For x = 0 To w - 1
                    Dim v As Integer = If(takeMax, 0, 255)
                    For yy = System.Math.Max(0, y - radius) To System.Math.Min(h - 1, y + radius)
                        For xx = System.Math.Max(0, x - radius) To System.Math.Min(w - 1, x + radius)
                            Dim q = p(yy, xx)
                            If takeMax Then
                                If q > v Then v = q
                            ElseIf q < v Then
                                v = q
                            End If
                        Next
                    Next
                    r(y, x) = CByte(v)
                Next
            Next
            Return r
        End Function

        Friend Function Erode(planes As Byte()(,)) As Byte()(,)
            Return ImageIO.PerPlane(planes, Function(p) Extreme(p, False))
        End Function

        Friend Function Dilate(planes As Byte()(,)) As Byte()(,)
            Return ImageIO.PerPlane(planes, Function(p) Extreme(p, True))
        End Function

        ''' <summary>a - b level by level, clipped at 0.</summary>
        Friend Function Subtract(a As Byte()(,), b As Byte()(,)) As Byte()(,)
            Dim result(a.Length - 1)(,) As Byte
            For c = 0 To a.Length - 1
                Dim h = a(c).GetLength(0), w = a(c).GetLength(1)
                Dim r(h - 1, w - 1) As Byte
                For y = 0 To h - 1
                    For x = 0 To w - 1
                        r(y, x) = CByte(System.Math.Max(0, CInt(a(c)(y, x)) - b(c)(y, x)))
                    Next
                Next
                result(c) = r
            Next
            Return result
        End Function

        ''' <summary>Correlation of the plane with a kernel; edge pixels repeat outward.</summary>
        Friend Function Correlate(p As Byte(,), k As Double(,)) As Double(,)
            Dim h = p.GetLength(0), w = p.GetLength(1)
            Dim kh = k.GetLength(0), kw = k.GetLength(1)
            Dim r(h - 1, w - 1) As Double
            For y = 0 To h - 1
                For x = 0 To w - 1
                    Dim s As Double = 0
                    For i = 0 To kh - 1
                        Dim yy = System.Math.Min(h - 1, System.Math.Max(0, y + i - kh \ 2))
                        For j = 0 To kw - 1
                            Dim xx = System.Math.Min(w - 1, System.Math.Max(0, x + j - kw \ 2))
                            s += k(i, j) * p(yy, xx)
                        Next
                    Next
                    r(y, x) = s
                Next
            Next
            Return r
        End Function

        Friend Function ToPlane(v As Double(,)) As Byte(,)
            Dim h = v.GetLength(0), w = v.GetLength(1)
            Dim r(h - 1, w - 1) As Byte
            For y = 0 To h - 1
                For x = 0 To w - 1
                    r(y, x) = ImageIO.Clip(v(y, x))
                Next
            Next
            Return r
        End Function

        ''' <summary>Largest response of the eight compass rotations of a 3x3 kernel.</summary>
        Friend Function Compass(p As Byte(,), kernel As Double(,)) As Byte(,)
            Dim ring = New Integer(,) {{0, 0}, {0, 1}, {0, 2}, {1, 2}, {2, 2}, {2, 1}, {2, 0}, {1, 0}}
            Dim best As Double(,) = Nothing
            Dim k = CType(kernel.Clone(), Double(,))
            For turn = 0 To 7
                Dim r = Correlate(p, k)
                If best Is Nothing Then
                    best = r
                Else
                    For y = 0 To r.GetLength(0) - 1
                        For x = 0 To r.GetLength(1) - 1
                            If r(y, x) > best(y, x) Then best(y, x) = r(y, x)
                        Next
                    Next
                End If
                Dim nk = CType(k.Clone(), Double(,))
                For i = 0 To 7
                    Dim j = (i + 1) Mod 8
                    nk(ring(j, 0), ring(j, 1)) = k(ring(i, 0), ring(i, 1))
                Next
                k = nk
            Next
            Return ToPlane(best)
        End Function

        ''' <summary>Sobel gradients of a grey plane.</summary>
        Friend Sub Sobel(g As Byte(,), ByRef gx As Double(,), ByRef gy As Double(,))
            gx = Correlate(g, New Double(,) {{-1, 0, 1}, {-2, 0, 2}, {-1, 0, 1}})
            gy = Correlate(g, New Double(,) {{-1, -2, -1}, {0, 0, 0}, {1, 2, 1}})
        End Sub
    End Module

    ''' <summary>Grey erosion: each level becomes the minimum of its 3x3 neighbourhood.</summary>
    Public Class Erosion
        Inherits BaseUsingCopyPartialFilter
        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Return Neighbourhood.Erode(planes)
        End Function
    End Class

    ''' <summary>Grey dilation: each level becomes the maximum of its 3x3 neighbourhood.</summary>
    Public Class Dilation
        Inherits BaseUsingCopyPartialFilter
        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Return Neighbourhood.Dilate(planes)
        End Function
    End Class

    ''' <summary>Binary erosion: a pixel stays white only if its whole 3x3 neighbourhood is set.</summary>
    Public Class BinaryErosion3x3
        Inherits BaseUsingCopyPartialFilter
        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Return {ImageIO.MaskToPlane(Morph3x3(ImageIO.Foreground(planes), False))}
        End Function

        Friend Shared Function Morph3x3(m As Boolean(,), anySet As Boolean) As Boolean(,)
            Dim h = m.GetLength(0), w = m.GetLength(1)
            Dim r(h - 1, w - 1) As Boolean
            For y = 0 To h - 1
                For x = 0 To w - 1
                    Dim v = Not anySet
                    For yy = System.Math.Max(0, y - 1) To System.Math.Min(h - 1, y + 1)
                        For xx = System.Math.Max(0, x - 1) To System.Math.Min(w - 1, x + 1)
                            If m(yy, xx) = anySet Then v = anySet
                        Next
                    Next
                    r(y, x) = v
                Next
            Next
            Return r
        End Function
    End Class

    ''' <summary>Binary dilation: a pixel turns white if any pixel of its 3x3 neighbourhood is set.</summary>
    Public Class BinaryDilation3x3
        Inherits BaseUsingCopyPartialFilter
        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Return {ImageIO.MaskToPlane(BinaryErosion3x3.Morph3x3(ImageIO.Foreground(planes), True))}
        End Function
    End Class

    ''' <summary>Erosion then dilation: removes bright details smaller than 3x3.</summary>
    Public Class Opening
        Inherits BaseInPlaceFilter
        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Return Neighbourhood.Dilate(Neighbourhood.Erode(planes))
        End Function
    End Class

    ''' <summary>Dilation then erosion: fills dark details smaller than 3x3.</summary>
    Public Class Closing
        Inherits BaseInPlaceFilter
        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Return Neighbourhood.Erode(Neighbourhood.Dilate(planes))
        End Function
    End Class

    ''' <summary>Image minus its opening: the small bright details.</summary>
    Public Class TopHat
        Inherits BaseInPlaceFilter
        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Return Neighbourhood.Subtract(planes, Neighbourhood.Dilate(Neighbourhood.Erode(planes)))
        End Function
    End Class

    ''' <summary>Closing minus the image: the small dark details.</summary>
    Public Class BottomHat
        Inherits BaseInPlaceFilter
        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Return Neighbourhood.Subtract(Neighbourhood.Erode(Neighbourhood.Dilate(planes)), planes)
        End Function
    End Class

    ''' <summary>Convolution with an integer kernel divided by the sum of its weights (1 if that is 0).</summary>
    Public Class Convolution
        Inherits BaseUsingCopyPartialFilter
        Private ReadOnly Kernel As Integer(,)
        Private ReadOnly Divisor As Integer

        Public Sub New(kernel As Integer(,))
            ' Any odd sizes pass this check, including 1x1 and non-square kernels, whereas Accord
            ' accepts only a square kernel with an odd size from 3 to 99 and throws an
            ' ArgumentException otherwise.
            If kernel.GetLength(0) Mod 2 = 0 OrElse kernel.GetLength(1) Mod 2 = 0 Then Throw New ArgumentException("Kernel sizes must be odd.")
            Me.Kernel = kernel
            Dim s = 0
            For Each v In kernel
                s += v
            Next
            Divisor = If(s = 0, 1, s)
        End Sub

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Dim k(Kernel.GetLength(0) - 1, Kernel.GetLength(1) - 1) As Double
            For i = 0 To k.GetLength(0) - 1
                For j = 0 To k.GetLength(1) - 1
                    k(i, j) = Kernel(i, j) / Divisor
                Next
            Next
            ' Edge pixels repeat outward here, whereas Accord's Convolution by default
            ' (DynamicDivisorForEdges) leaves out the kernel cells that fall outside the image and
            ' divides by the sum of the remaining weights.
            Return ImageIO.PerPlane(planes, Function(p) Neighbourhood.ToPlane(Neighbourhood.Correlate(p, k)))
        End Function
    End Class

    ''' <summary>Average of the 3x3 neighbourhood.</summary>
    Public Class Mean
        Inherits BaseUsingCopyPartialFilter
        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Dim k(2, 2) As Double
            For i = 0 To 2
                For j = 0 To 2
                    k(i, j) = 1 / 9.0
                Next
            Next
            ' Because edges repeat, the value at corner (0,0) is counted four times, since clamped
            ' rows 0,0,1 and columns 0,0,1 both hit it twice. Accord's Mean is a Convolution with
            ' dynamic divisors, so at edges it averages only the pixels inside the image.
            Return ImageIO.PerPlane(planes, Function(p) Neighbourhood.ToPlane(Neighbourhood.Correlate(p, k)))
        End Function
    End Class

    ''' <summary>Median of the Size x Size neighbourhood.</summary>
    Public Class Median
        Inherits BaseUsingCopyPartialFilter
        Public Property Size As Integer = 3

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            ' Here an even Size or a Size below 3 throws, and large sizes have no upper limit.
            ' Accord's Median instead raises an even size to the next odd one and clamps it to the
            ' range 3 to 25 without throwing.
            If Size < 3 OrElse Size Mod 2 = 0 Then Throw New ArgumentOutOfRangeException("Size", "Size must be odd and at least 3.")
            Dim rad = Size \ 2
            Return ImageIO.PerPlane(planes, Function(p)
                                                Dim h = p.GetLength(0), w = p.GetLength(1)
                                                Dim r(h - 1, w - 1) As Byte
                                                Dim values As New List(Of Byte)
                                                For y = 0 To h - 1
                                                    For x = 0 To w - 1
                                                        values.Clear()
                                                        For yy = System.Math.Max(0, y - rad) To System.Math.Min(h - 1, y + rad)
                                                            For xx = System.Math.Max(0, x - rad) To System.Math.Min(w - 1, x + rad)
                                                                values.Add(p(yy, xx))
                                                            Next
                                                        Next
                                                        values.Sort()
                                                        r(y, x) = values(values.Count \ 2)
                                                    Next
                                                Next
                                                Return r
                                            End Function)
        End Function
    End Class

    ''' <summary>Kuwahara: each pixel takes the mean of the least varying of the four overlapping
    ''' (Size + 1) / 2 squares that have it as a corner.</summary>
    Public Class Kuwahara
        Inherits BaseUsingCopyPartialFilter
        Public Property Size As Integer = 5

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            If Size < 3 OrElse Size Mod 2 = 0 Then Throw New ArgumentOutOfRangeException("Size", "Size must be odd and at least 3.")
            Dim q = Size \ 2
            Dim g = ImageIO.GrayPlane(planes)
            Dim h = g.GetLength(0), w = g.GetLength(1)
            Dim result(planes.Length - 1)(,) As Byte
            For c = 0 To planes.Length - 1
                ReDim result(c)(h - 1, w - 1)
            Next
            Dim dirs = New Integer(,) {{-1, -1}, {-1, 1}, {1, -1}, {1, 1}}
            For y = 0 To h - 1
                For x = 0 To w - 1
                    Dim bestVar = Double.MaxValue
                    Dim bestMeans(planes.Length - 1) As Double
                    For di = 0 To 3
                        Dim n = 0, s = 0.0, s2 = 0.0
                        Dim sums(planes.Length - 1) As Double
                        For i = 0 To q
                            Dim yy = y + dirs(di, 0) * i
                            If yy < 0 OrElse yy >= h Then Continue For
                            For j = 0 To q
                                Dim xx = x + dirs(di, 1) * j
                                If xx < 0 OrElse xx >= w Then Continue For
                                Dim v = CDbl(g(yy, xx))
                                n += 1 : s += v : s2 += v * v
                                For c = 0 To planes.Length - 1
                                    sums(c) += planes(c)(yy, xx)
                                Next
                            Next
                        Next
                        Dim variance = s2 / n - (s / n) * (s / n)
                        If variance < bestVar Then
                            bestVar = variance
                            For c = 0 To planes.Length - 1
                                bestMeans(c) = sums(c) / n
                            Next
                        End If
                    Next
                    For c = 0 To planes.Length - 1
                        result(c)(y, x) = ImageIO.Clip(bestMeans(c))
                    Next
                Next
            Next
            Return result
        End Function
    End Class

    ''' <summary>Sobel edge magnitude of the grey image.</summary>
    Public Class SobelEdgeDetector
        Inherits BaseUsingCopyPartialFilter
        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Dim gx As Double(,) = Nothing, gy As Double(,) = Nothing
            ' Here any image is reduced to one grey plane, and the Euclidean gradient magnitude is
            ' simply clipped at 255. Accord's SobelEdgeDetector accepts only 8bpp grayscale
            ' images, and with its default ScaleIntensity it rescales the result so the strongest
            ' edge reaches 255.
            Neighbourhood.Sobel(ImageIO.GrayPlane(planes), gx, gy)
            Dim h = gx.GetLength(0), w = gx.GetLength(1)
            Dim m(h - 1, w - 1) As Double
            For y = 0 To h - 1
                For x = 0 To w - 1
                    m(y, x) = System.Math.Sqrt(gx(y, x) * gx(y, x) + gy(y, x) * gy(y, x))
                Next
            Next
            Return {Neighbourhood.ToPlane(m)}
        End Function
    End Class

    ''' <summary>Canny edges: Gaussian smoothing, Sobel gradient, thinning to local maxima along the
    ''' gradient, then hysteresis between LowThreshold and HighThreshold.</summary>
    Public Class CannyEdgeDetector
        Inherits BaseUsingCopyPartialFilter
        ''' <summary>
        ''' These are fixed here. In Accord, LowThreshold and HighThreshold are settable properties
        ''' with these defaults, and the Gaussian sigma and size are settable as well, whereas this
        ''' stub always uses the fixed 5x5 kernel below.
        ''' </summary>
        Private Const LowThreshold As Byte = 20
        Private Const HighThreshold As Byte = 100

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Dim gauss = New Double(,) {{2, 4, 5, 4, 2}, {4, 9, 12, 9, 4}, {5, 12, 15, 12, 5}, {4, 9, 12, 9, 4}, {2, 4, 5, 4, 2}}
            For i = 0 To 4
                For j = 0 To 4
                    gauss(i, j) /= 159.0
                Next
            Next
            Dim smooth = Neighbourhood.ToPlane(Neighbourhood.Correlate(ImageIO.GrayPlane(planes), gauss))
            Dim gx As Double(,) = Nothing, gy As Double(,) = Nothing
            Neighbourhood.Sobel(smooth, gx, gy)
            Dim h = gx.GetLength(0), w = gx.GetLength(1)
            Dim mag(h - 1, w - 1) As Double
            For y = 0 To h - 1
                For x = 0 To w - 1
                    mag(y, x) = System.Math.Sqrt(gx(y, x) * gx(y, x) + gy(y, x) * gy(y, x))
                Next
            Next
            Dim thin(h - 1, w - 1) As Double
            For y = 1 To h - 2
                For x = 1 To w - 2
                    Dim angle = System.Math.Atan2(gy(y, x), gx(y, x)) * 180 / System.Math.PI
                    If angle < 0 Then angle += 180
                    Dim dx, dy As Integer
                    If angle < 22.5 OrElse angle >= 157.5 Then
                        dx = 1 : dy = 0
                    ElseIf angle < 67.5 Then
                        dx = 1 : dy = 1
                    ElseIf angle < 112.5 Then
                        dx = 0 : dy = 1
                    Else
                        dx = -1 : dy = 1
                    End If
                    Dim v = mag(y, x)
                    If v >= mag(y + dy, x + dx) AndAlso v >= mag(y - dy, x - dx) Then thin(y, x) = v
                Next
            Next
            Dim r(h - 1, w - 1) As Byte
            Dim stack As New Stack(Of Integer)
            For y = 0 To h - 1
                For x = 0 To w - 1
                    If thin(y, x) >= HighThreshold AndAlso r(y, x) = 0 Then
                        r(y, x) = 255
                        stack.Push(y * w + x)
                        While stack.Count > 0
                            Dim p = stack.Pop()
                            Dim py = p \ w, px = p Mod w
                            For yy = System.Math.Max(0, py - 1) To System.Math.Min(h - 1, py + 1)
                                For xx = System.Math.Max(0, px - 1) To System.Math.Min(w - 1, px + 1)
                                    If r(yy, xx) = 0 AndAlso thin(yy, xx) >= LowThreshold Then
                                        r(yy, xx) = 255
                                        stack.Push(yy * w + xx)
                                    End If
                                Next
                            Next
                        End While
                    End If
                Next
            Next
            Return {r}
        End Function
    End Class

    ''' <summary>Kirsch compass edge detector, channel by channel.</summary>
    Public Class KirschEdgeDetector
        Inherits BaseFilter
        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Dim k = New Double(,) {{5, 5, 5}, {-3, 0, -3}, {-3, -3, -3}}
            Return ImageIO.PerPlane(planes, Function(p) Neighbourhood.Compass(p, k))
        End Function
    End Class

    ''' <summary>Robinson compass edge detector, channel by channel.</summary>
    Public Class RobinsonEdgeDetector
        Inherits BaseFilter
        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Dim k = New Double(,) {{1, 2, 1}, {0, 0, 0}, {-1, -2, -1}}
            Return ImageIO.PerPlane(planes, Function(p) Neighbourhood.Compass(p, k))
        End Function
    End Class

End Namespace
