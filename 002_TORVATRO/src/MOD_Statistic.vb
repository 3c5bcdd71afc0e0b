''' <summary>
''' The min/max helpers seed with the type's extreme value and scan every element. An empty array
''' returns the seed unchanged, e.g. Integer.MaxValue from Min_from_Int1D.
''' </summary>
Friend Module MOD_Statistic

    ' *****************   Min Max   *****************

    Function Min_from_Int1D(ByVal int1d() As Integer) As Integer
        ' The function name serves as the running minimum. The strict < keeps the current value on
        ' ties, so {5, -2, 7} goes 5, then -2, and stays at -2. A Nothing array makes For Each
        ' throw a NullReferenceException instead of returning the seed.
        Min_from_Int1D = Integer.MaxValue
        For Each Item As Integer In int1d
            If Item < Min_from_Int1D Then
                Min_from_Int1D = Item
            End If
        Next
    End Function

    Function Max_from_Int1D(ByVal int1d() As Integer) As Integer
        ' Mirror of Min_from_Int1D. {5, -2, 7} starts at Integer.MinValue, takes 5, skips -2 and
        ' ends at 7.
        Max_from_Int1D = Integer.MinValue
        For Each Item As Integer In int1d
            If Item > Max_from_Int1D Then
                Max_from_Int1D = Item
            End If
        Next
    End Function

    ''' <summary>
    ''' For an empty array le_min stays above le_max, which a caller can test for.
    ''' </summary>
    Sub MinMax_from_Int1D(ByVal int1d() As Integer, ByRef le_min As Integer, ByRef le_max As Integer)
        ' Both seeds are set before the loop so that any first item beats both of them.
        le_max = Integer.MinValue
        le_min = Integer.MaxValue
        For Each Item As Integer In int1d
            ' The two tests are separate Ifs, not an If/ElseIf. A single item has to update both
            ' bounds. With ElseIf, {4} would set le_max to 4 and leave le_min at Integer.MaxValue.
            If Item > le_max Then
                le_max = Item
            End If
            If Item < le_min Then
                le_min = Item
            End If
        Next
    End Sub

    Function Min_from_Int2D(ByVal int2d(,) As Integer) As Integer
        Min_from_Int2D = Integer.MaxValue
        ' For Each over a two-dimensional array visits every element, row after row, whatever its
        ' shape, so no GetLength bounds are needed.
        For Each Item As Integer In int2d
            If Item < Min_from_Int2D Then
                Min_from_Int2D = Item
            End If
        Next
    End Function

    Function Max_from_Int2D(ByVal int2d(,) As Integer) As Integer
        ' The local is declared As Integer, so the CInt at the end returns it unchanged.
        Dim Max_from_Int2D_float As Integer = Integer.MinValue
        For Each Item As Integer In int2d
            If Item > Max_from_Int2D_float Then
                Max_from_Int2D_float = Item
            End If
        Next
        Max_from_Int2D = CInt(Max_from_Int2D_float)
    End Function

    Sub MinMax_from_Int2D(ByVal int2d(,) As Integer, ByRef le_min As Integer, ByRef le_max As Integer)
        le_max = Integer.MinValue
        le_min = Integer.MaxValue
        ' This is the same single pass as MinMax_from_Int1D. An array with a zero-length dimension
        ' leaves le_min above le_max.
        For Each Item As Integer In int2d
            If Item > le_max Then
                le_max = Item
            End If
            If Item < le_min Then
                le_min = Item
            End If
        Next
    End Sub

    Function Min_from_Sng1D(ByVal sng1d() As Single) As Single
        ' A NaN item fails every comparison, so it never becomes the result.
        Min_from_Sng1D = Single.MaxValue
        ' Positive infinity fails Item < Single.MaxValue. An array holding only +Infinity
        ' therefore returns Single.MaxValue, not infinity.
        For Each Item As Single In sng1d
            If Item < Min_from_Sng1D Then
                Min_from_Sng1D = Item
            End If
        Next
    End Function

    Function Max_from_Sng1D(ByVal sng1d() As Single) As Single
        ' Single.MinValue is the most negative finite Single (about -3.4E+38), not the smallest
        ' positive one, so any finite item replaces it.
        Max_from_Sng1D = Single.MinValue
        ' The reverse holds here. An array holding only -Infinity or NaN returns Single.MinValue,
        ' because neither passes the > test.
        For Each Item As Single In sng1d
            If Item > Max_from_Sng1D Then
                Max_from_Sng1D = Item
            End If
        Next
    End Function

    Sub MinMax_from_Sng1D(ByVal sng1d() As Single, ByRef le_min As Single, ByRef le_max As Single)
        le_max = Single.MinValue
        le_min = Single.MaxValue
        ' NaN items fail both tests and leave both bounds as they were. An all-NaN array returns
        ' the two seeds, with le_min above le_max.
        For Each Item As Single In sng1d
            If Item > le_max Then
                le_max = Item
            End If
            If Item < le_min Then
                le_min = Item
            End If
        Next
    End Sub

    Function Min_from_Sng2D(ByVal sng2d(,) As Single) As Single
        Min_from_Sng2D = Single.MaxValue
        ' This is the same scan as Min_from_Sng1D, applied to every cell of the grid.
        For Each Item As Single In sng2d
            If Item < Min_from_Sng2D Then
                Min_from_Sng2D = Item
            End If
        Next
    End Function

    Function Max_from_Sng2D(ByVal sng2d(,) As Single) As Single
        Max_from_Sng2D = Single.MinValue
        For Each Item As Single In sng2d
            If Item > Max_from_Sng2D Then
                Max_from_Sng2D = Item
            End If
        Next
    End Function

    Sub MinMax_from_Sng2D(ByVal sng2d(,) As Single, ByRef le_min As Single, ByRef le_max As Single)
        le_max = Single.MinValue
        le_min = Single.MaxValue
        For Each Item As Single In sng2d
            If Item > le_max Then
                le_max = Item
            End If
            If Item < le_min Then
                le_min = Item
            End If
        Next
    End Sub

    Function Min_from_Dbl1D(ByVal dbl1d() As Double) As Double
        Min_from_Dbl1D = Double.MaxValue
        ' This is the same seed-and-scan pattern in Double precision. An empty array returns
        ' Double.MaxValue.
        For Each Item As Double In dbl1d
            If Item < Min_from_Dbl1D Then
                Min_from_Dbl1D = Item
            End If
        Next
    End Function

    Function Max_from_Dbl1D(ByVal dbl1d() As Double) As Double
        ' Double.MinValue is likewise the most negative finite Double, not the smallest positive
        ' one.
        Max_from_Dbl1D = Double.MinValue
        For Each Item As Double In dbl1d
            If Item > Max_from_Dbl1D Then
                Max_from_Dbl1D = Item
            End If
        Next
    End Function

    Sub MinMax_from_Dbl1D(ByVal dbl1d() As Double, ByRef le_min As Double, ByRef le_max As Double)
        le_max = Double.MinValue
        le_min = Double.MaxValue
        ' This is the same single pass as MinMax_from_Int1D, so {3.5} gives both bounds as 3.5.
        For Each Item As Double In dbl1d
            If Item > le_max Then
                le_max = Item
            End If
            If Item < le_min Then
                le_min = Item
            End If
        Next
    End Sub

    Function Min_from_Dbl2D(ByVal dbl2d(,) As Double) As Double
        Min_from_Dbl2D = Double.MaxValue
        For Each Item As Double In dbl2d
            If Item < Min_from_Dbl2D Then
                Min_from_Dbl2D = Item
            End If
        Next
    End Function

    Function Max_from_Dbl2D(ByVal dbl2d(,) As Double) As Double
        Max_from_Dbl2D = Double.MinValue
        ' Every cell of the grid is compared. An empty grid returns Double.MinValue.
        For Each Item As Double In dbl2d
            If Item > Max_from_Dbl2D Then
                Max_from_Dbl2D = Item
            End If
        Next
    End Function

    Sub MinMax_from_Dbl2D(ByVal dbl2d(,) As Double, ByRef le_min As Double, ByRef le_max As Double)
        le_max = Double.MinValue
        le_min = Double.MaxValue
        For Each Item As Double In dbl2d
            If Item > le_max Then
                le_max = Item
            End If
            If Item < le_min Then
                le_min = Item
            End If
        Next
    End Sub

    ' *****************   avrg   *****************

    Function Stat___Avrg_sng1D(ByVal sng_1D() As Single) As Single
        ' An empty array gives 0 / 0, which in floating-point division yields NaN rather than an
        ' exception.
        Stat___Avrg_sng1D = 0
        ' For a one-dimensional array, GetLength(0) equals Length. The sum is kept in Single as it
        ' accumulates from index 0 upward.
        Dim l As Integer = sng_1D.GetLength(0)
        For i As Integer = 0 To l - 1
            Stat___Avrg_sng1D += sng_1D(i)
        Next
        ' In VB, / always performs floating-point division, so an Integer count does not truncate.
        ' For example, {1, 2, 4} gives 7 / 3 = 2.333.
        Stat___Avrg_sng1D /= l
    End Function

    Function Stat___Avrg_dbl1D(ByVal dbl_1D() As Double) As Double
        Stat___Avrg_dbl1D = 0
        Dim l As Integer = dbl_1D.GetLength(0)
        For i As Integer = 0 To l - 1
            Stat___Avrg_dbl1D += dbl_1D(i)
        Next
        ' This is the Double counterpart of Stat___Avrg_sng1D. For example, {1.5, 2.5} gives 4 / 2
        ' = 2.
        Stat___Avrg_dbl1D /= l
    End Function

    Function Stat___Avrg_sng2D(ByVal sng_2D(,) As Single) As Single
        Stat___Avrg_sng2D = 0
        Dim l1 As Integer = sng_2D.GetLength(0)
        Dim l2 As Integer = sng_2D.GetLength(1)
        For i As Integer = 0 To l1 - 1
            ' The nested loops cover rows times columns cells. For example, {{1, 2}, {3, 6}} sums
            ' to 12 over 4 cells, giving a mean of 3.
            For j As Integer = 0 To l2 - 1
                Stat___Avrg_sng2D += sng_2D(i, j)
            Next
        Next
        ' l1 * l2 is the element count. If either dimension is zero, the result is NaN as above.
        Stat___Avrg_sng2D /= l1 * l2
    End Function

    Function Stat___Avrg_dbl2D(ByVal dbl_2D(,) As Double) As Double
        Stat___Avrg_dbl2D = 0
        Dim l1 As Integer = dbl_2D.GetLength(0)
        Dim l2 As Integer = dbl_2D.GetLength(1)
        For i As Integer = 0 To l1 - 1
            For j As Integer = 0 To l2 - 1
                Stat___Avrg_dbl2D += dbl_2D(i, j)
            Next
        Next
        ' This is the same division by the cell count as in the Single version.
        Stat___Avrg_dbl2D /= l1 * l2
    End Function

    ''' <summary>
    ''' Returns {mean, population standard deviation}, computed as sqrt(mean of squares − mean²)
    ''' with division by n, not n − 1. Example: {1, 2, 3} gives sum 6, sum of squares 14 and mean 2;
    ''' then 14/3 − 4 = 0.667, so the deviation is 0.816.
    ''' </summary>
    Function Stat___Avrg_and_StdDev_sng1D(ByVal sng_1D() As Single) As Single()
        ' In VB, Dim res(1) gives upper bound 1, that is two slots. Slot 0 receives the mean and
        ' slot 1 the deviation.
        Dim res(1) As Single
        Dim somme As Single = 0
        Dim SumOfSquares As Single = 0

        Dim l1 As Integer = sng_1D.GetLength(0)
        For i As Integer = 0 To l1 - 1
            somme += sng_1D(i)
            ' The ^ operator yields a Double, so each square is computed in Double before the
            ' running total is stored back as Single.
            SumOfSquares += sng_1D(i) ^ 2
        Next

        ' For an empty array, both divisions below are 0 / 0. Both result slots then hold NaN.
        res(0) = somme / l1
        ' Math.Sqrt works in Double, and its result is narrowed to Single when it is stored in
        ' res(1).
        res(1) = Math.Sqrt(SumOfSquares / l1 - res(0) ^ 2)
        Stat___Avrg_and_StdDev_sng1D = res

    End Function

    Function Stat___Avrg_and_StdDev_dbl1D(ByVal dbl_1D() As Double) As Double()
        Dim res(1) As Double
        Dim somme As Double = 0
        Dim SumOfSquares As Double = 0

        Dim l1 As Integer = dbl_1D.GetLength(0)
        For i As Integer = 0 To l1 - 1
            somme += dbl_1D(i)
            SumOfSquares += dbl_1D(i) ^ 2
        Next

        res(0) = somme / l1
        ' When every value is the same, the mean of the squares equals the mean squared. For
        ' example, {2, 2} gives 8/2 − 4 = 0, so the deviation is 0.
        res(1) = Math.Sqrt(SumOfSquares / l1 - res(0) ^ 2)
        Stat___Avrg_and_StdDev_dbl1D = res

    End Function

    Function Stat___Avrg_and_StdDev_sng2D(ByVal sng_2D(,) As Single) As Single()
        Dim res(1) As Single
        Dim somme As Single = 0
        Dim SumOfSquares As Single = 0

        Dim l1 As Integer = sng_2D.GetLength(0)
        Dim l2 As Integer = sng_2D.GetLength(1)
        For i As Integer = 0 To l1 - 1
            For j As Integer = 0 To l2 - 1
                ' The sums run over every cell, so the 2D versions treat the grid as one flat
                ' sample of l1 * l2 values.
                somme += sng_2D(i, j)
                SumOfSquares += sng_2D(i, j) ^ 2
            Next
        Next

        ' For {{1, 2}, {3, 6}}: the sum is 12 and the sum of squares is 50 over 4 cells. The mean
        ' is 3, and 50/4 − 9 = 3.5, so the deviation is 1.871.
        res(0) = somme / (l1 * l2)
        res(1) = Math.Sqrt(SumOfSquares / (l1 * l2) - res(0) ^ 2)
        Stat___Avrg_and_StdDev_sng2D = res

    End Function

    Function Stat___Avrg_and_StdDev_dbl2D(ByVal dbl_2D(,) As Double) As Double()
        Dim res(1) As Double
        Dim somme As Double = 0
        Dim SumOfSquares As Double = 0

        Dim l1 As Integer = dbl_2D.GetLength(0)
        Dim l2 As Integer = dbl_2D.GetLength(1)
        For i As Integer = 0 To l1 - 1
            For j As Integer = 0 To l2 - 1
                somme += dbl_2D(i, j)
                SumOfSquares += dbl_2D(i, j) ^ 2
            Next
        Next

        res(0) = somme / (l1 * l2)
        ' This is the same formula in Double precision. The mean in res(0) must be computed first,
        ' because the deviation uses it.
        res(1) = Math.Sqrt(SumOfSquares / (l1 * l2) - res(0) ^ 2)
        Stat___Avrg_and_StdDev_dbl2D = res

    End Function

    ''' <summary>
    ''' Fisher–Yates shuffle in place. Random.Next excludes its upper bound, so index runs from i to
    ''' Count − 1. That lets an item stay put and makes every order equally likely. Each call
    ''' creates a new clock-seeded Random, so calls in very quick succession can produce the same
    ''' order.
    ''' </summary>
    Sub Stat___RandomizeList(Of T)(ByRef list As List(Of T))
        Dim Rand As New Random
        Dim temp As T
        Dim index As Integer

        ' An empty list skips the loop. On the last pass, Rand.Next(Count − 1, Count) can only
        ' return Count − 1, which makes a harmless self-swap.
        For i As Integer = 0 To list.Count - 1
            index = Rand.Next(i, list.Count)
            ' The swap goes through temp so that neither value is overwritten before it is moved.
            ' When index equals i, the item is written back to its own slot.
            temp = list(index)
            list(index) = list(i)
            list(i) = temp
        Next

    End Sub

End Module
