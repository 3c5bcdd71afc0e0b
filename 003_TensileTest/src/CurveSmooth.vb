''' <summary>
''' Smooths sampled curves with two iterative filters. Adaptative moves each interior point of a 2-D
''' curve toward its neighbours and returns new x and y arrays. TotalVariationDenoise filters a
''' single value sequence and returns a new array. Both keep their end points fixed, take their
''' strength from lambda and run the number of passes given by iterations.
''' </summary>
Public Module CurveSmooth
    Public Function Adaptative(xData As Double(), yData As Double(), lambda As Double, iterations As Integer, Optional kernelSize As Integer = 1) As (Double(), Double())
        Dim n As Integer = xData.Count
        Dim xSmooth As Double() = xData.Clone()
        Dim ySmooth As Double() = yData.Clone()

        ' Each pass computes all new positions from the previous pass's arrays, so the order of
        ' points within a pass does not affect the result.
        For i = 1 To iterations
            Dim newXPoints As Double() = xSmooth.Clone()
            Dim newYPoints As Double() = ySmooth.Clone()

            ' The first kernelSize + 1 points and the last kernelSize points never move. With
            ' kernelSize 1 and n = 5, only indices 2 and 3 are updated. yData must be at least as
            ' long as xData.
            For j = 1 + kernelSize To n - kernelSize - 1
                Dim neighborIndices As Integer() = New Integer(kernelSize * 2) {}
                For k = -kernelSize To kernelSize
                    neighborIndices(k + kernelSize) = j + k
                Next

                Dim sumWeighedDeltaX As Double = 0
                Dim sumWeighedDeltaY As Double = 0
                Dim sumWeights As Double = 0

                For Each idx In neighborIndices
                    Dim distance = Math.Sqrt((xSmooth(idx) - xSmooth(j)) * (xSmooth(idx) - xSmooth(j)) + (ySmooth(idx) - ySmooth(j)) * (ySmooth(idx) - ySmooth(j)))
                    ' Weighting by 1/distance turns each offset into a unit direction, so a far
                    ' neighbour pulls no harder than a near one. The point itself and any
                    ' coincident neighbour get weight 0.
                    Dim weight = If(distance = 0, 0, 1 / distance)
                    sumWeighedDeltaX += weight * (xSmooth(idx) - xSmooth(j))
                    sumWeighedDeltaY += weight * (ySmooth(idx) - ySmooth(j))
                    sumWeights += weight
                Next

                ' If every neighbour coincides with the point, no weight accumulates and the point
                ' stays where it was.
                If sumWeights > 0 Then
                    newXPoints(j) = xSmooth(j) + lambda * (sumWeighedDeltaX / sumWeights)
                    newYPoints(j) = ySmooth(j) + lambda * (sumWeighedDeltaY / sumWeights)
                End If
            Next

            xSmooth = newXPoints
            ySmooth = newYPoints
        Next

        Return (xSmooth, ySmooth)
    End Function

    Public Function TotalVariationDenoise(xData As Double(), lambda As Double, iterations As Integer) As Double()
        Dim n As Integer = xData.Length

        ' Initialization
        Dim u As Double() = New Double(n - 1) {}
        Dim u_prev As Double() = New Double(n - 1) {}
        ' d keeps the original values, and every update is pulled back toward them.
        Dim d As Double() = New Double(n - 1) {}
        For i As Integer = 0 To n - 1
            d(i) = xData(i)
            u(i) = xData(i)
        Next i

        ' Iterative optimization
        For iter As Integer = 0 To iterations - 1
            ' Compute gradient of u
            For i As Integer = 1 To n - 2
                ' Only the sign of the forward difference is kept: +1, -1 or 0.
                Dim grad As Double = u(i + 1) - u(i)
                Dim norm As Double = Math.Abs(grad)
                If norm > 0 Then
                    grad /= norm
                End If
                u_prev(i) = u(i)
                ' This works out to d(i) + lambda * (sign - (previous u(i) - u(i-1))). Because u
                ' is updated in place, u(i-1) already holds this pass's value. Example: d = {0, 1,
                ' 1} and lambda 0.5. At i = 1 the sign is 0, so u(1) = 1 + 0.5 * (0 - 1) = 0.5.
                ' Indices 0 and n-1 keep their input, and with fewer than three values the input
                ' is returned unchanged.
                u(i) = u(i) + lambda * (grad - (u(i) - u(i - 1))) + d(i) - u(i)
            Next i
        Next iter

        Dim denoisedY(n - 1) As Double
        For i As Integer = 0 To n - 1
            denoisedY(i) = u(i)
        Next i

        Return denoisedY
    End Function
End Module
