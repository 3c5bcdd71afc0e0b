' Minimises the function evaluated by WRP_Funk with the downhill simplex method. p holds ndim+1
' vertices as rows and y their function values, and the caller must fill both consistently. Amoeba
' ranks the vertices with Min_loc and Max_loc, then asks Amotry to reflect, expand or contract the
' worst one. Amotry replaces that vertex only when the trial point improves on it, and keeps psum
' in step. On convergence the best vertex and value end up at index 0, but reaching ITMAX returns
' without that swap.
Imports System.Math

Partial Public Class PROF
    Private Sub Amoeba(ByRef p As Single(,), ByRef y As Single(), ByRef mp As Integer, ByRef np As Integer, ByRef ndim As Integer, ByRef ftol As Single, ByRef iter As Integer)
        Dim i, ihi, ilo, inhi, j As Integer
        Dim rtol, sum, swap, ysave, ytry As Single
        ' psum holds each coordinate summed over all vertices. It is rebuilt only after a shrink
        ' and otherwise updated incrementally by Amotry.
        Dim psum(ndim - 1) As Single
        Dim ITMAX As Integer = 5000
        ' Keeps the rtol denominator nonzero when both values are zero.
        Dim TINY As Single = 0.00001
        iter = 0
        Do
            For j = 0 To ndim - 1 Step 1
                sum = 0.0
                For i = 0 To ndim Step 1
                    sum = sum + p(i, j)
                Next i
                psum(j) = sum
            Next j
            Do
                ilo = Min_loc(y)
                ihi = Max_loc(y)
                ' Finds the second-worst value by temporarily copying the best value over the
                ' worst, so Max_loc skips the worst, then restoring it.
                swap = y(ihi)
                y(ihi) = y(ilo)
                inhi = Max_loc(y)
                y(ihi) = swap
                ' Relative spread; e.g. y values 1.02 and 1.00 give 0.04/2.02001 ≈ 0.0198.
                rtol = 2.0F * Abs(y(ihi) - y(ilo)) / (Abs(y(ihi)) + Abs(y(ilo)) + TINY)
                If (rtol < ftol) Then
                    swap = y(0)
                    y(0) = y(ilo)
                    y(ilo) = swap
                    For i = 0 To np - 1 Step 1
                        swap = p(0, i)
                        p(0, i) = p(ilo, i)
                        p(ilo, i) = swap
                    Next i
                    Exit Sub
                End If
                If (iter >= ITMAX) Then
                    Exit Sub
                End If
                ytry = Amotry(p, y, psum, mp, np, ndim, ihi, -1.0)
                iter = iter + 1
                If (ytry <= y(ilo)) Then
                    ytry = Amotry(p, y, psum, mp, np, ndim, ihi, 2.0)
                    iter = iter + 1
                ElseIf (ytry >= y(inhi)) Then
                    ysave = y(ihi)
                    ytry = Amotry(p, y, psum, mp, np, ndim, ihi, 0.5)
                    iter = iter + 1
                    ' Contraction failed, so every vertex moves halfway toward the best one. psum
                    ' is reused as scratch here, so Exit Do returns to the outer loop to recompute
                    ' it.
                    If (ytry >= ysave) Then
                        For i = 0 To ndim Step 1
                            If (i <> ilo) Then
                                For j = 0 To ndim - 1 Step 1
                                    psum(j) = 0.5 * (p(i, j) + p(ilo, j))
                                    p(i, j) = psum(j)
                                Next j
                                WRP_Funk(ndim, psum, y(i))
                            End If
                        Next i
                        iter = iter + ndim
                        Exit Do
                    End If
                End If
            Loop
        Loop
    End Sub
    Private Function Amotry(ByRef p As Single(,), ByRef y As Single(), ByRef psum As Single(), ByRef mp As Integer, ByRef np As Integer, ByRef ndim As Integer, ByRef ihi As Integer, ByRef fac As Single) As Single
        Dim j As Integer
        Dim fac1, fac2, ytry As Single
        Dim ptry(ndim - 1) As Single
        ' Gives ptry = (1−fac)·centroid + fac·p(ihi), with the centroid taken over the other
        ' vertices. For ndim=2 and fac=−1, fac1=1 and fac2=2, so ptry = psum − 2·p(ihi), the worst
        ' vertex mirrored through the centroid.
        fac1 = (1.0F - fac) / ndim
        fac2 = fac1 - fac
        For j = 0 To ndim - 1 Step 1
            ptry(j) = psum(j) * fac1 - p(ihi, j) * fac2
        Next j
        WRP_Funk(ndim, ptry, ytry)
        If (ytry < y(ihi)) Then
            y(ihi) = ytry
            For j = 0 To ndim - 1 Step 1
                psum(j) = psum(j) - p(ihi, j) + ptry(j)
                p(ihi, j) = ptry(j)
            Next j
        End If
        ' Returns the trial value even when the trial point was rejected, so Amoeba can still
        ' choose its next move.
        Amotry = ytry
    End Function
    ''' <summary>
    ''' Needs at least one element. With ties, the strict comparison keeps the earliest index, and
    ''' Min_loc does the same.
    ''' </summary>
    Private Function Max_loc(ByRef valeurs_x As Single()) As Integer
        Dim I_Max As Integer
        Dim Valeur_max As Single
        Valeur_max = valeurs_x(0)
        I_Max = 0
        For i As Integer = 0 To valeurs_x.GetLength(0) - 1 Step 1
            If Valeur_max < valeurs_x(i) Then
                Valeur_max = valeurs_x(i)
                I_Max = i
            End If
        Next
        Return I_Max
    End Function
    Private Function Min_loc(ByRef valeurs_x As Single()) As Integer
        Dim I_min As Integer
        Dim Valeur_min As Single
        Valeur_min = valeurs_x(0)
        I_min = 0
        For i As Integer = 0 To valeurs_x.GetLength(0) - 1 Step 1
            If Valeur_min > valeurs_x(i) Then
                Valeur_min = valeurs_x(i)
                I_min = i
            End If
        Next

        Return I_min
    End Function
End Class
