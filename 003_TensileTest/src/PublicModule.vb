''' <summary>
''' Standalone numeric and geometric helpers with no shared state: a Unix timestamp, a test for
''' whether two line segments cross, a power-of-ten exponent, and rounding of a value out to
''' granularity bounds.
''' </summary>
Module PublicModule

    Public Function GetUnixTimestamp() As Double
        Dim UnixEpoch = New Date(1970, 1, 1, 0, 0, 0, 0)
        ' UtcNow minus the epoch gives fractional seconds since the Unix epoch.
        Dim Utc As TimeSpan = (DateTime.UtcNow - UnixEpoch)
        Return Utc.TotalSeconds
    End Function

    Function isIntersection(x1 As Single, y1 As Single, x2 As Single, y2 As Single, x3 As Single, y3 As Single, x4 As Single, y4 As Single) As Boolean

        ' Solves P1 + t(P2 - P1) = P3 + s(P4 - P3) for s and t, and the segments cross when both
        ' lie in 0..1, endpoints included. When x1 = x2, or when the denominator for s is zero as
        ' with parallel segments, Single division gives infinity or NaN rather than an exception.
        Dim slopeTerm As Single = (x4 - x3) * (y2 - y1) / (x2 - x1)
        Dim deltaY As Single = y3 - y4

        Dim s, t As Single

        s = (y3 - y1 - (x3 - x1) * (y2 - y1) / (x2 - x1)) / (slopeTerm + deltaY)
        t = (x3 - x1 + s * (x4 - x3)) / (x2 - x1)

        If (s >= 0 And s <= 1 And t >= 0 And t <= 1) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function OrderOfMagnitude(value As Single) As Integer
        If value = 0 Then
            Return 0
        End If
        ' Formats the value in scientific notation with no decimals and parses the exponent. 1234
        ' gives 1E+003 and returns 3, and 0.05 gives 5E-002 and returns -2. Rounding happens
        ' first, so 9.6 becomes 1E+001 and returns 1.
        Dim MagistudeStr As String = value.ToString("E0", System.Globalization.CultureInfo.InvariantCulture)
        Dim expStartPos As Integer = MagistudeStr.IndexOf("E")
        Return Integer.Parse(MagistudeStr.Substring(expStartPos + 1))
    End Function


    ''' <summary>
    ''' 计算浮点数按指定粒度取整后的下界和上界
    ''' </summary>
    ''' <param name="Val">需要处理的浮点数</param>
    ''' <param name="Granularity">粒度，默认为10</param>
    ''' <returns>返回下界和上界</returns>
    Public Function RoundToGranularity(Val As Single, Optional Granularity As Integer = 10) As (InferiorBound As Single, SuperiorBound As Single)

        ' Zero passes this check and then divides by zero below.
        If Granularity < 0 Then
            Throw New ArgumentException("Granularity must be positive.")
        End If

        Dim InferiorBound, SuperiorBound As Single

        ' Examples with granularity 10: 123 gives 120 and 130, 120 gives 120 and 120, and 0.456
        ' gives 0 and 0.47.
        If Val < 1 And Val > -1 Then
            InferiorBound = 0
            SuperiorBound = Math.Round(Val, 2) + 0.01
        Else
            InferiorBound = Math.Floor(Val / Granularity) * Granularity
            SuperiorBound = Math.Ceiling(Val / Granularity) * Granularity
        End If

        Return (InferiorBound, SuperiorBound)
    End Function

End Module
