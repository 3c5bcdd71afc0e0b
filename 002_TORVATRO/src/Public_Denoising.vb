''' <summary>
''' Removes noise from signals and images by total-variation regularisation, using three standalone
''' functions that share no state. One works on a 1D Double array. Two apply the same 2D scheme: one
''' to a Single(,) grid, the other to a flat row-major Single array with an explicit width and
''' height. Each function alternates a dual step with a primal step. The dual step pushes a
''' per-sample dual variable along the current gradient and keeps it inside the unit ball, and the
''' primal step rebuilds the estimate from the input and lambda times the divergence of that dual.
''' The 2D versions scale the input by its maximum first and undo the scaling at the end.
''' </summary>
Module Public_Denoising

    ' Dénoisage par variation totale (algorithme de Chambolle–Pock).
    Public Function TotalVariationDenoise1D(f As Double(), lambda As Double, maxIter As Integer, tol As Double) As Double()
        ' Needs at least two samples: p has N-1 entries, one per forward difference between
        ' neighbours, and both p(0) and p(N-2) are read below.
        Dim N As Integer = f.Length
        Dim p(N - 2) As Double
        Dim g(N - 1) As Double
        Dim D(N - 1) As Double

        ' g starts as a copy of f; the input array itself is never written.
        Array.Copy(f, g, N)

        For iter As Integer = 1 To maxIter
            ' Calcul de la divergence
            D(0) = -p(0)
            For i As Integer = 1 To N - 2
                D(i) = p(i - 1) - p(i)
            Next
            ' The end points take a single term each, so D telescopes to zero when summed over all
            ' i; since g = f - λD, the sum (and mean) of g always equals that of f.
            D(N - 1) = p(N - 2)

            ' Mise à jour de g
            For i As Integer = 0 To N - 1
                g(i) = f(i) - lambda * D(i)
            Next

            ' Mise à jour de p
            Dim maxChange As Double = 0
            For i As Integer = 0 To N - 2
                Dim diffG = g(i + 1) - g(i)
                ' Step size is 1/(8λ): with λ = 0.5 a jump of 0.4 between neighbours moves p(i) by
                ' 0.25 × 0.4 = 0.1.
                Dim newP = p(i) + (1 / (8 * lambda)) * diffG
                ' Clipping to [-1, 1] projects onto the dual ball; since each D(i) is a difference
                ' of two such values, no sample of g can move more than 2λ away from f.
                newP = Math.Max(-1, Math.Min(1, newP))
                maxChange = Math.Max(maxChange, Math.Abs(newP - p(i)))
                p(i) = newP
            Next

            ' Stops once no dual entry moved by tol or more, otherwise after maxIter passes; the
            ' returned g was built from p before this last dual update.
            If maxChange < tol Then Exit For
        Next

        Return g
    End Function
    ''' <summary>
    ''' Same scheme as TotalVariationDenoise2D on a grid whose first index runs over width and
    ''' second over height; every one of the maxIter passes runs, with no tolerance test.
    ''' </summary>
    Public Function TotalVariationDenoise2D_Array(f As Single(,), lambda As Single, tau As Single, maxIter As Integer) As Single(,)
        Dim width As Integer = f.GetLength(0)
        Dim height As Integer = f.GetLength(1)

        ' Trouver le maximum pour normaliser
        Dim maxF As Single = Single.MinValue
        For i As Integer = 0 To width - 1
            For j As Integer = 0 To height - 1
                If f(i, j) > maxF Then maxF = f(i, j)
            Next
        Next

        ' When no value is positive, maxF becomes 1, so the division and the final multiplication
        ' leave the values unchanged.
        If maxF <= 0 Then maxF = 1

        Dim fNormalized(width - 1, height - 1) As Single
        For i As Integer = 0 To width - 1
            For j As Integer = 0 To height - 1
                fNormalized(i, j) = f(i, j) / maxF
            Next
        Next

        Dim u(width - 1, height - 1) As Single
        ' Array.Copy treats both rectangular arrays as flat sequences of equal length, so the
        ' whole grid is copied.
        Array.Copy(fNormalized, u, fNormalized.Length)
        Dim dualP1(width - 1, height - 1) As Single
        Dim dualP2(width - 1, height - 1) As Single

        Dim iter As Integer
        For iter = 1 To maxIter
            For i As Integer = 0 To width - 2
                For j As Integer = 0 To height - 2
                    ' Here gradX is the difference along the second index j and gradY along the
                    ' first index i; the last row and column of the dual are never updated and
                    ' stay zero.
                    Dim gradX As Single = u(i, j + 1) - u(i, j)
                    Dim gradY As Single = u(i + 1, j) - u(i, j)
                    ' The 0.000001 keeps the division finite on flat regions, where the step then
                    ' adds almost nothing.
                    Dim normGrad As Single = Math.Sqrt(gradX * gradX + gradY * gradY) + 0.000001

                    dualP1(i, j) += tau * gradX / normGrad
                    dualP2(i, j) += tau * gradY / normGrad

                    Dim norm As Single = Math.Sqrt(dualP1(i, j) * dualP1(i, j) + dualP2(i, j) * dualP2(i, j))
                    If norm > 1 Then
                        dualP1(i, j) /= norm
                        dualP2(i, j) /= norm
                    End If
                Next
            Next

            For i As Integer = 1 To width - 2
                For j As Integer = 1 To height - 2
                    Dim divP As Single = dualP1(i, j) - dualP1(i, j - 1) + (dualP2(i, j) - dualP2(i - 1, j))
                    ' Only interior cells are rebuilt; border cells of u keep their normalised
                    ' input values for the whole run.
                    u(i, j) = fNormalized(i, j) + lambda * divP
                Next
            Next
        Next

        Dim result(width - 1, height - 1) As Single
        For i As Integer = 0 To width - 1
            For j As Integer = 0 To height - 1
                result(i, j) = u(i, j) * maxF
            Next
        Next

        Return result
    End Function
    ''' <summary>
    ''' Throws ArgumentException unless f holds exactly width × height values, stored row by row.
    ''' </summary>
    Public Function TotalVariationDenoise2D(f As Single(), width As Integer, height As Integer, lambda As Single, tau As Single, maxIter As Integer) As Single()
        Dim N As Integer = width * height
        If f.Length <> N Then Throw New ArgumentException("Dimensions incorrectes")

        ' === 1️⃣ Normalisation ===
        Dim maxF As Single = f.Max()
        If maxF <= 0 Then maxF = 1

        Dim fNormalized(N - 1) As Single
        For i As Integer = 0 To N - 1
            fNormalized(i) = f(i) / maxF
        Next

        ' === 2️⃣ Initialisation ===
        Dim u(N - 1) As Single
        Array.Copy(fNormalized, u, N)

        Dim dualP1(N - 1) As Single ' Composante selon X
        Dim dualP2(N - 1) As Single ' Composante selon Y

        ' === 3️⃣ Boucle principale (Chambolle Pock 2D) ===
        For iter As Integer = 1 To maxIter

            ' -- Étape 1 : mise à jour du dual p = p + τ∇u puis projection dans la boule unité
            For y As Integer = 0 To height - 2
                For x As Integer = 0 To width - 2
                    Dim idx As Integer = y * width + x
                    Dim gradX As Single = u(idx + 1) - u(idx)
                    ' For width 4, the pixel at x = 2, y = 1 has idx 6; its right neighbour is 7
                    ' and the one below is 10.
                    Dim gradY As Single = u(idx + width) - u(idx)

                    ' Mise à jour p
                    Dim normGrad As Single = Math.Sqrt(gradX * gradX + gradY * gradY) + 0.000001
                    dualP1(idx) += tau * gradX / normGrad
                    dualP2(idx) += tau * gradY / normGrad

                    ' Projection dans la boule unité
                    Dim invNorm As Single = Math.Sqrt(dualP1(idx) * dualP1(idx) + dualP2(idx) * dualP2(idx))
                    If invNorm > 1 Then
                        dualP1(idx) /= invNorm
                        dualP2(idx) /= invNorm
                    End If
                Next
            Next

            ' -- Étape 2 : mise à jour de u = f + λ div(p)
            For y As Integer = 1 To height - 2
                For x As Integer = 1 To width - 2
                    Dim idx As Integer = y * width + x
                    ' Backward differences, reading the dual at the left (idx - 1) and upper (idx
                    ' - width) pixels, mirror the forward gradient of step 1.
                    Dim divP As Single = dualP1(idx) - dualP1(idx - 1) + (dualP2(idx) - dualP2(idx - width))
                    u(idx) = fNormalized(idx) + lambda * divP
                Next
            Next
        Next

        ' === 4️⃣ Dénormalisation ===
        Dim result(N - 1) As Single
        For i As Integer = 0 To N - 1
            ' Multiplying by maxF restores the input scale: with a maximum of 200, a normalised
            ' 0.5 comes back as 100.
            result(i) = u(i) * maxF
        Next

        Return result
    End Function

End Module
