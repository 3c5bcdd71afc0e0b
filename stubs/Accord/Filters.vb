' Stand-in for Accord.NET image filters (Accord.Imaging.Filters): each filter really does what its
' name says, on grey (8bpp) images and, channel by channel, on colour ones.
Namespace Accord.Imaging.Filters

    Public MustInherit Class BaseFilter
        Friend MustOverride Function Process(planes As Byte()(,)) As Byte()(,)

        ''' <summary>Returns a new, filtered image; the source is left as it was.</summary>
        Public Function Apply(image As Bitmap) As Bitmap
            Return ImageIO.ToBitmapLike(Process(ImageIO.Read(image)), image)
        End Function

        ''' <summary>Filters the image itself.</summary>
        Public Sub ApplyInPlace(image As Bitmap)
            ImageIO.WriteBack(image, Process(ImageIO.Read(image)))
        End Sub

        Public Sub ApplyInPlace(imageData As BitmapData)
            ImageIO.Write(imageData, Process(ImageIO.Read(imageData)))
        End Sub
    End Class

    Public MustInherit Class BaseInPlaceFilter
        Inherits BaseFilter
    End Class

    Public MustInherit Class BaseInPlacePartialFilter
        Inherits BaseInPlaceFilter
    End Class

    Public MustInherit Class BaseUsingCopyPartialFilter
        Inherits BaseFilter
    End Class

    ''' <summary>Filter combining the image with a second one of the same size.</summary>
    Public MustInherit Class BaseInPlaceFilter2
        Inherits BaseInPlaceFilter
        Public Property OverlayImage As Bitmap

        ''' <summary>
        ''' An overlay with another channel count is converted here, colour to grey or grey copied
        ''' into three channels, while Accord rejects an overlay whose pixel format differs from the
        ''' source's; only a different size is refused.
        ''' </summary>
        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            If OverlayImage Is Nothing Then Throw New NullReferenceException("OverlayImage is not set.")
            Dim over = ImageIO.Read(OverlayImage)
            If over(0).GetLength(0) <> planes(0).GetLength(0) OrElse over(0).GetLength(1) <> planes(0).GetLength(1) Then
                Throw New ArgumentException("The overlay image must have the size of the source image.")
            End If
            If over.Length <> planes.Length Then
                over = If(planes.Length = 1, {ImageIO.GrayPlane(over)}, {over(0), over(0), over(0)})
            End If
            Dim result(planes.Length - 1)(,) As Byte
            For c = 0 To planes.Length - 1
                Dim p = planes(c), o = over(c)
                Dim h = p.GetLength(0), w = p.GetLength(1)
                Dim r(h - 1, w - 1) As Byte
                For y = 0 To h - 1
                    For x = 0 To w - 1
                        r(y, x) = Combine(p(y, x), o(y, x))
                    Next
                Next
                result(c) = r
            Next
            Return result
        End Function

        Friend MustOverride Function Combine(a As Byte, b As Byte) As Byte
    End Class

    ''' <summary>Pixel-wise brighter of the two images.</summary>
    Public Class Merge
        Inherits BaseInPlaceFilter2
        Friend Overrides Function Combine(a As Byte, b As Byte) As Byte
            Return System.Math.Max(a, b)
        End Function
    End Class

    ''' <summary>Pixel-wise darker of the two images.</summary>
    Public Class Intersect
        Inherits BaseInPlaceFilter2
        Friend Overrides Function Combine(a As Byte, b As Byte) As Byte
            Return System.Math.Min(a, b)
        End Function
    End Class

    ''' <summary>Filters that map each level of each channel through a table.</summary>
    Public MustInherit Class LevelFilter
        Inherits BaseInPlacePartialFilter
        Friend MustOverride Function Map(v As Integer) As Double

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Dim table(255) As Byte
            For v = 0 To 255
                table(v) = ImageIO.Clip(Map(v))
            Next
            Return ImageIO.PerPlane(planes, Function(p)
                                                Dim h = p.GetLength(0), w = p.GetLength(1)
                                                Dim r(h - 1, w - 1) As Byte
                                                For y = 0 To h - 1
                                                    For x = 0 To w - 1
                                                        r(y, x) = table(p(y, x))
                                                    Next
                                                Next
                                                Return r
                                            End Function)
        End Function
    End Class

    Public Class Invert
        Inherits LevelFilter
        Friend Overrides Function Map(v As Integer) As Double
            Return 255 - v
        End Function
    End Class

    ''' <summary>Adds AdjustValue (-255..255) to every level.</summary>
    Public Class BrightnessCorrection
        Inherits LevelFilter
        Private ReadOnly AdjustValue As Integer

        Public Sub New(Optional adjustValue As Integer = 10)
            Me.AdjustValue = adjustValue
        End Sub

        Friend Overrides Function Map(v As Integer) As Double
            Return v + AdjustValue
        End Function
    End Class

    ''' <summary>Stretches (Factor &gt; 0) or squeezes (Factor &lt; 0) levels around mid-grey.</summary>
    Public Class ContrastCorrection
        Inherits LevelFilter
        Private ReadOnly Factor As Integer

        Public Sub New(Optional factor As Integer = 10)
            Me.Factor = factor
        End Sub

        Friend Overrides Function Map(v As Integer) As Double
            Dim c = System.Math.Max(-254, System.Math.Min(254, Factor))
            Dim f = 259.0 * (c + 255) / (255.0 * (259 - c))
            Return f * (v - 128) + 128
        End Function
    End Class

    ''' <summary>Level = 255 (level / 255) ^ (1 / Gamma); a gamma above 1 brightens.</summary>
    Public Class GammaCorrection
        Inherits LevelFilter
        Private ReadOnly Gamma As Double

        Public Sub New(Optional gamma As Double = 2.2)
            Me.Gamma = gamma
        End Sub

        Friend Overrides Function Map(v As Integer) As Double
            ' A gamma at or below zero throws here when the filter runs, while Accord keeps gamma
            ' within 0.1 to 5 when it is set, so a value such as 8 is not clipped in this stub.
            If Gamma <= 0 Then Throw New ArgumentOutOfRangeException("Gamma")
            Return 255 * System.Math.Pow(v / 255.0, 1 / Gamma)
        End Function
    End Class

    ''' <summary>Level = 255 ln(1 + level) / ln(256).</summary>
    Public Class Logarithm
        Inherits LevelFilter
        Friend Overrides Function Map(v As Integer) As Double
            Return 255 * System.Math.Log(1 + v) / System.Math.Log(256)
        End Function
    End Class

    ''' <summary>Moves each colour away from (AdjustValue &gt; 0) or toward (&lt; 0) its grey level.</summary>
    Public Class SaturationCorrection
        Inherits BaseInPlacePartialFilter
        Private ReadOnly AdjustValue As Single

        Public Sub New(Optional adjustValue As Single = 0.1F)
            Me.AdjustValue = adjustValue
        End Sub

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            ' A grey image comes back unchanged here, while Accord's saturation filter accepts
            ' only colour formats and throws for an 8bpp image.
            If planes.Length = 1 Then Return planes
            Dim gray = ImageIO.GrayPlane(planes)
            Dim k = 1 + System.Math.Max(-1.0F, AdjustValue)
            Return ImageIO.PerPlane(planes, Function(p)
                                                Dim h = p.GetLength(0), w = p.GetLength(1)
                                                Dim r(h - 1, w - 1) As Byte
                                                For y = 0 To h - 1
                                                    For x = 0 To w - 1
                                                        r(y, x) = ImageIO.Clip(gray(y, x) + (CInt(p(y, x)) - gray(y, x)) * k)
                                                    Next
                                                Next
                                                Return r
                                            End Function)
        End Function
    End Class

    ''' <summary>Grey level = RedCoefficient R + GreenCoefficient G + BlueCoefficient B.</summary>
    Public Class Grayscale
        Inherits BaseFilter
        Private ReadOnly RedCoefficient, GreenCoefficient, BlueCoefficient As Double

        Public Sub New(cr As Double, cg As Double, cb As Double)
            RedCoefficient = cr
            GreenCoefficient = cg
            BlueCoefficient = cb
        End Sub

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            ' A grey image gives a copy of itself here, while Accord's Grayscale accepts only
            ' colour formats and throws for 8bpp input.
            If planes.Length = 1 Then Return {CType(planes(0).Clone(), Byte(,))}
            Dim h = planes(0).GetLength(0), w = planes(0).GetLength(1)
            Dim g(h - 1, w - 1) As Byte
            For y = 0 To h - 1
                For x = 0 To w - 1
                    g(y, x) = ImageIO.Clip(RedCoefficient * planes(0)(y, x) + GreenCoefficient * planes(1)(y, x) + BlueCoefficient * planes(2)(y, x))
                Next
            Next
            Return {g}
        End Function
    End Class

    ''' <summary>Pixels at or above ThresholdValue turn white, the others black.</summary>
    Public Class Threshold
        Inherits BaseInPlacePartialFilter
        Public Property ThresholdValue As Integer = 128

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            ' GrayPlane first reduces colour input to grey, here and in the Otsu, Sauvola, Niblack
            ' and Bradley filters, while Accord's versions of these accept only greyscale images
            ' and throw for colour ones.
            Dim g = ImageIO.GrayPlane(planes)
            Dim h = g.GetLength(0), w = g.GetLength(1)
            Dim r(h - 1, w - 1) As Byte
            For y = 0 To h - 1
                For x = 0 To w - 1
                    If g(y, x) >= ThresholdValue Then r(y, x) = 255
                Next
            Next
            Return {r}
        End Function
    End Class

    ''' <summary>Threshold chosen by Otsu's method (largest between-class variance); the value found
    ''' is left in ThresholdValue.</summary>
    Public Class OtsuThreshold
        Inherits Threshold

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Dim g = ImageIO.GrayPlane(planes)
            Dim hist(255) As Double
            For Each v In g
                hist(v) += 1
            Next
            Dim total = CDbl(g.Length), sumAll As Double = 0
            For i = 0 To 255
                sumAll += i * hist(i)
            Next
            Dim best = 0.0, bestT = 0, w0 = 0.0, sum0 = 0.0
            ' Class 0 holds levels below t, class 1 levels from t up.
            For t = 1 To 255
                w0 += hist(t - 1)
                sum0 += (t - 1) * hist(t - 1)
                Dim w1 = total - w0
                If w0 = 0 OrElse w1 = 0 Then Continue For
                Dim m0 = sum0 / w0, m1 = (sumAll - sum0) / w1
                Dim between = w0 * w1 * (m0 - m1) * (m0 - m1)
                If between > best Then best = between : bestT = t
            Next
            ThresholdValue = bestT
            Return MyBase.Process({g})
        End Function
    End Class

    ''' <summary>Local mean and standard deviation over a (2 radius + 1) square window, from integral images.</summary>
    Friend Module LocalStats
        Friend Sub Compute(g As Byte(,), radius As Integer, ByRef mean As Double(,), ByRef std As Double(,))
            Dim h = g.GetLength(0), w = g.GetLength(1)
            Dim s(h, w) As Double, s2(h, w) As Double
            For y = 0 To h - 1
                For x = 0 To w - 1
                    Dim v = CDbl(g(y, x))
                    s(y + 1, x + 1) = v + s(y, x + 1) + s(y + 1, x) - s(y, x)
                    s2(y + 1, x + 1) = v * v + s2(y, x + 1) + s2(y + 1, x) - s2(y, x)
                Next
            Next
            ReDim mean(h - 1, w - 1)
            ReDim std(h - 1, w - 1)
            For y = 0 To h - 1
                Dim y0 = System.Math.Max(0, y - radius), y1 = System.Math.Min(h - 1, y + radius)
                For x = 0 To w - 1
                    Dim x0 = System.Math.Max(0, x - radius), x1 = System.Math.Min(w - 1, x + radius)
                    Dim n = CDbl((y1 - y0 + 1) * (x1 - x0 + 1))
                    Dim sum = s(y1 + 1, x1 + 1) - s(y0, x1 + 1) - s(y1 + 1, x0) + s(y0, x0)
                    Dim sum2 = s2(y1 + 1, x1 + 1) - s2(y0, x1 + 1) - s2(y1 + 1, x0) + s2(y0, x0)
                    Dim m = sum / n
                    mean(y, x) = m
                    std(y, x) = System.Math.Sqrt(System.Math.Max(0, sum2 / n - m * m))
                Next
            Next
        End Sub

        Friend Function Binarize(g As Byte(,), limit As Func(Of Integer, Integer, Double)) As Byte()(,)
            Dim h = g.GetLength(0), w = g.GetLength(1)
            Dim r(h - 1, w - 1) As Byte
            For y = 0 To h - 1
                For x = 0 To w - 1
                    If g(y, x) > limit(y, x) Then r(y, x) = 255
                Next
            Next
            Return {r}
        End Function
    End Module

    ''' <summary>Sauvola: white where level &gt; mean (1 + K (std / R - 1)) over the local window.</summary>
    Public Class SauvolaThreshold
        Inherits BaseFilter
        Public Property Radius As Integer = 15
        Public Property K As Double = 0.5
        Public Property R As Double = 128

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Dim g = ImageIO.GrayPlane(planes)
            Dim m As Double(,) = Nothing, s As Double(,) = Nothing
            LocalStats.Compute(g, Radius, m, s)
            Return LocalStats.Binarize(g, Function(y, x) m(y, x) * (1 + K * (s(y, x) / R - 1)))
        End Function
    End Class

    ''' <summary>Niblack: white where level &gt; mean + K std - C over the local window.</summary>
    Public Class NiblackThreshold
        Inherits BaseFilter
        ''' <summary>
        ''' The window radius is fixed at 15 here, while Accord's Niblack filter exposes Radius as a
        ''' settable property.
        ''' </summary>
        Private Const Radius As Integer = 15
        Public Property K As Double = 0.2
        Public Property C As Double = 0

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Dim g = ImageIO.GrayPlane(planes)
            Dim m As Double(,) = Nothing, s As Double(,) = Nothing
            LocalStats.Compute(g, Radius, m, s)
            Return LocalStats.Binarize(g, Function(y, x) m(y, x) + K * s(y, x) - C)
        End Function
    End Class

    ''' <summary>Bradley: black where level is more than PixelBrightnessDifferenceLimit below the
    ''' mean of the WindowSize square around it.</summary>
    Public Class BradleyLocalThresholding
        Inherits BaseFilter
        Public Property WindowSize As Integer = 41
        Public Property PixelBrightnessDifferenceLimit As Single = 0.15F

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Dim g = ImageIO.GrayPlane(planes)
            Dim m As Double(,) = Nothing, s As Double(,) = Nothing
            LocalStats.Compute(g, WindowSize \ 2, m, s)
            Return LocalStats.Binarize(g, Function(y, x) m(y, x) * (1 - PixelBrightnessDifferenceLimit) - 0.000001)
        End Function
    End Class

    ''' <summary>Keeps the pixels of the rectangle.</summary>
    Public Class Crop
        Inherits BaseFilter
        Private ReadOnly Rectangle As Rectangle

        Public Sub New(rect As Rectangle)
            Rectangle = rect
        End Sub

        Friend Overrides Function Process(planes As Byte()(,)) As Byte()(,)
            Dim h = planes(0).GetLength(0), w = planes(0).GetLength(1)
            ' The result takes the size of the part of the rectangle inside the image, and an
            ' empty overlap throws, while Accord's Crop always returns an image the size of the
            ' rectangle, with the area outside the source left black.
            Dim r = System.Drawing.Rectangle.Intersect(Rectangle, New Rectangle(0, 0, w, h))
            If r.Width <= 0 OrElse r.Height <= 0 Then Throw New ArgumentException("The crop rectangle lies outside the image.")
            Return ImageIO.PerPlane(planes, Function(p)
                                                Dim o(r.Height - 1, r.Width - 1) As Byte
                                                For y = 0 To r.Height - 1
                                                    For x = 0 To r.Width - 1
                                                        o(y, x) = p(r.Y + y, r.X + x)
                                                    Next
                                                Next
                                                Return o
                                            End Function)
        End Function
    End Class

End Namespace
