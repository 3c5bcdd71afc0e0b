''' <summary>
''' Matrix helpers on rectangular two-dimensional Single and Double arrays: element-wise difference
''' and sum, matrix and matrix-vector products, transpose, identity, determinant, identity and
''' orthogonality tests, and Double-to-Single conversion. Each function reads its inputs and builds
''' a new array for the result. The products and the determinant do not throw on mismatched or
''' non-square shapes: they return zero-filled arrays or 0. The orthogonality test chains transpose,
''' multiply and the identity test. The determinant works out 3x3 matrices by the six-diagonal rule
''' and passes every other size to a Gaussian elimination routine.
''' </summary>
Module MOD_Matrix

    '*******************************************************************************************
    'MATRIX MANIPULATION (MUST RETURN A MATRIX WITH SAME DIMENSION AS A)
    '*******************************************************************************************

    Public Function MatrixDIF_Sng(ByVal A(,) As Single, ByVal B(,) As Single) As Single(,)
        'SUBSTRACT MATRIX B from A
        Dim ub1 As Integer = A.GetLength(0) - 1
        ' The result takes its shape from A alone, so B must be at least as large in both
        ' dimensions or indexing throws, and any extra rows or columns of B are ignored.
        Dim ub2 As Integer = A.GetLength(1) - 1
        ' VB array bounds are upper indices, so (ub1, ub2) gives exactly A's size; an empty A
        ' gives bounds of -1 and an empty result.
        Dim resArr(ub1, ub2) As Single

        For i As Integer = 0 To ub1
            For j As Integer = 0 To ub2
                resArr(i, j) = A(i, j) - B(i, j)
            Next
        Next

        Return resArr
    End Function

    Public Function MatrixDIF_Dbl(ByVal A(,) As Double, ByVal B(,) As Double) As Double(,)
        'SUBSTRACT MATRIX B from A
        Dim ub1 As Integer = A.GetLength(0) - 1
        Dim ub2 As Integer = A.GetLength(1) - 1
        Dim resArr(ub1, ub2) As Double

        For i As Integer = 0 To ub1
            For j As Integer = 0 To ub2
                resArr(i, j) = A(i, j) - B(i, j)
            Next
        Next

        Return resArr
    End Function

    Public Function MatrixADD_Sng(ByVal A(,) As Single, ByVal B(,) As Single) As Single(,)
        'ADD MATRIX B from A
        Dim ub1 As Integer = A.GetLength(0) - 1
        ' Same shape rule as the difference: A sets the size and B is read only over A's index
        ' range.
        Dim ub2 As Integer = A.GetLength(1) - 1
        Dim resArr(ub1, ub2) As Single

        For i As Integer = 0 To ub1
            For j As Integer = 0 To ub2
                resArr(i, j) = A(i, j) + B(i, j)
            Next
        Next

        Return resArr
    End Function

    Public Function MatrixADD_Dbl(ByVal A(,) As Double, ByVal B(,) As Double) As Double(,)
        'ADD MATRIX B from A
        Dim ub1 As Integer = A.GetLength(0) - 1
        Dim ub2 As Integer = A.GetLength(1) - 1
        Dim resArr(ub1, ub2) As Double

        For i As Integer = 0 To ub1
            For j As Integer = 0 To ub2
                resArr(i, j) = A(i, j) + B(i, j)
            Next
        Next

        Return resArr
    End Function

    '*******************************************************************************************
    'MATRIX MULTIPLICATION
    '*******************************************************************************************

    Public Function MatrixMUL_Sng(ByVal A(,) As Single, ByVal B(,) As Single) As Single(,)
        'Matric product see http://www.dreamincode.net/forums/topic/29675-2d-array-multiplication/
        Dim ub1 As Integer = A.GetLength(0) - 1
        Dim ub2 As Integer = A.GetLength(1) - 1
        Dim ub3 As Integer = B.GetLength(0) - 1
        Dim ub4 As Integer = B.GetLength(1) - 1
        Dim ub5 As Integer
        ' The result is allocated before the shape check, so incompatible operands come back as a
        ' zero matrix of rows(A) x cols(B); for example, a 2x3 A with a 2x2 B gives 2x2 zeros.
        Dim resArr(ub1, ub4) As Single
        Dim res As Single

        If ub2 = ub3 Then
            ub5 = ub2
        Else
            Return resArr
        End If

        For i As Integer = 0 To ub1
            For j As Integer = 0 To ub4
                res = 0
                ' k runs over the shared dimension; a 2x3 A times a 3x4 B gives 2x4 entries, each
                ' the sum of three products.
                For k As Integer = 0 To ub5
                    res += A(i, k) * B(k, j)
                Next
                resArr(i, j) = res
            Next
        Next
        Return resArr
    End Function

    Public Function MatrixMUL_Dbl(ByVal A(,) As Double, ByVal B(,) As Double) As Double(,)
        'Matric product see http://www.dreamincode.net/forums/topic/29675-2d-array-multiplication/
        Dim ub1 As Integer = A.GetLength(0) - 1
        Dim ub2 As Integer = A.GetLength(1) - 1
        Dim ub3 As Integer = B.GetLength(0) - 1
        Dim ub4 As Integer = B.GetLength(1) - 1
        Dim ub5 As Integer
        ' Double version of the same product, with the same zero-result behaviour when cols(A)
        ' differs from rows(B).
        Dim resArr(ub1, ub4) As Double
        Dim res As Double

        If ub2 = ub3 Then
            ub5 = ub2
        Else
            Return resArr
        End If

        For i As Integer = 0 To ub1
            For j As Integer = 0 To ub4
                res = 0.0#
                For k As Integer = 0 To ub5
                    res += A(i, k) * B(k, j)
                Next
                resArr(i, j) = res
            Next
        Next
        Return resArr
    End Function

    Public Function MatrixMUL3_Sng(ByVal A(,) As Single, ByVal B(,) As Single, ByVal C(,) As Single) As Single(,)
        ' Evaluated as (A·B)·C; if A·B is incompatible, its zero matrix is then multiplied by C
        ' and the result is all zeros.
        Return MatrixMUL_Sng(MatrixMUL_Sng(A, B), C)
    End Function

    Public Function MatrixMUL3_Dble(ByVal A(,) As Double, ByVal B(,) As Double, ByVal C(,) As Double) As Double(,)
        Return MatrixMUL_Dbl(MatrixMUL_Dbl(A, B), C)
    End Function

    Public Function MatrixVECT_Sng(ByVal A(,) As Single, ByVal vect() As Single) As Single()
        'Matric product see http://www.dreamincode.net/forums/topic/29675-2d-array-multiplication/
        Dim ub1 As Integer = A.GetLength(0) - 1
        Dim ub2 As Integer = A.GetLength(1) - 1
        Dim ub3 As Integer = vect.GetLength(0) - 1
        Dim ub5 As Integer
        Dim resArr(ub1) As Single

        ' The vector length must equal A's column count, or a zero vector of length rows(A) is
        ' returned; with a 3x3 A and a 3-element vector, each resArr(i) is row i of A dotted with
        ' vect.
        If ub2 = ub3 Then
            ub5 = ub2
        Else
            Return resArr
        End If

        Dim res As Single
        For i As Integer = 0 To ub1
            For j As Integer = 0 To ub3
                res = 0.0#
                For k As Integer = 0 To ub5
                    res += A(i, k) * vect(k)
                Next
                resArr(i) = res
            Next
        Next
        Return resArr
    End Function

    Public Function MatrixVECT_Dbl(ByVal A(,) As Double, ByVal vect() As Double) As Double()
        'Matric product see http://www.dreamincode.net/forums/topic/29675-2d-array-multiplication/
        Dim ub1 As Integer = A.GetLength(0) - 1
        Dim ub2 As Integer = A.GetLength(1) - 1
        Dim ub3 As Integer = vect.GetLength(0) - 1
        Dim ub5 As Integer
        Dim resArr(ub1) As Double

        If ub2 = ub3 Then
            ub5 = ub2
        Else
            Return resArr
        End If

        Dim res As Double
        For i As Integer = 0 To ub1
            For j As Integer = 0 To ub3
                res = 0.0#
                For k As Integer = 0 To ub5
                    res += A(i, k) * vect(k)
                Next
                resArr(i) = res
            Next
        Next
        Return resArr
    End Function

    '*******************************************************************************************
    'MATRIX TRANSPOSE
    '*******************************************************************************************

    Public Function MatrixTR_Sng(ByVal A(,) As Single) As Single(,)
        Dim b1 As Integer = A.GetLength(0) - 1
        Dim b2 As Integer = A.GetLength(1) - 1
        ' Bounds are swapped so a 2x3 input gives a 3x2 output, with element (i, j) moved to (j,
        ' i).
        Dim resArr(b2, b1) As Single
        For i As Integer = 0 To b1
            For j As Integer = 0 To b2
                resArr(j, i) = A(i, j)
            Next
        Next
        Return resArr
    End Function

    Public Function MatrixTR_Dbl(ByVal A(,) As Double) As Double(,)
        Dim b1 As Integer = A.GetLength(0) - 1
        Dim b2 As Integer = A.GetLength(1) - 1
        Dim resArr(b2, b1) As Double
        For i As Integer = 0 To b1
            For j As Integer = 0 To b2
                resArr(j, i) = A(i, j)
            Next
        Next
        Return resArr
    End Function

    '*******************************************************************************************
    'IDENTITY MATRIX
    '*******************************************************************************************

    Public Function MatrixID_Sng(ByVal la_dim As Integer) As Single(,)
        'Creates an idendity matrix of dimension la_dim x la_dim
        la_dim = la_dim - 1
        ' la_dim is turned into an upper bound first, so la_dim = 3 yields a 3x3 array; only the
        ' diagonal is set and the other entries keep the default 0. la_dim = 0 gives an empty
        ' array.
        Dim resArr(la_dim, la_dim) As Single

        For i As Integer = 0 To la_dim
            resArr(i, i) = 1
        Next

        Return resArr
    End Function

    Public Function MatrixID_Dbl(ByVal la_dim As Integer) As Double(,)
        'Creates an idendity matrix of dimension la_dim x la_dim
        la_dim = la_dim - 1
        Dim resArr(la_dim, la_dim) As Double

        For i As Integer = 0 To la_dim
            resArr(i, i) = 1
        Next

        Return resArr
    End Function

    '*******************************************************************************************
    'MATRIX DETERMINANT
    '*******************************************************************************************

    Public Function MatrixDET_Sng(ByVal M(,) As Single) As Single
        'VB FUNCTION BORROWED FROM:
        'http://vb.net-informations.com/matrix/matrix-visual-basic.htm
        'DETERMINANT is only defined for square matrix
        Dim n_row As Integer = M.GetLength(0)
        Dim n_col As Integer = M.GetLength(1)

        ' A non-square input returns 0 instead of raising an error, so callers cannot tell it
        ' apart from a singular matrix.
        If n_row <> n_col Then Return 0

        Dim LP_Index As Integer
        Dim LP_IncreaseI As Integer
        Dim LP_DecreaseI As Integer
        Dim LP_ProcessI As Integer
        Dim LP_Final_Index As Integer
        Dim LP_Mult As Single
        Dim LP_Process As Integer
        Dim LP_Sum As Single

        Dim ub = n_row - 1

        ' Only 3x3 matrices use the diagonal rule below. Every other size, including 1x1, 2x2 and
        ' 4x4, is widened into a Double array and sent to the elimination routine. Array.Copy
        ' converts each Single to Double in the same row-major order.
        If ub <> 2 Then
            Dim D(ub, ub) As Double
            Array.Copy(M, D, M.Length)
            Return CSng(MatrixDET_Gauss(D))
        End If

        MatrixDET_Sng = 0
        LP_Sum = 0

        ' Adds the three wrapped forward diagonals: row goes 0..2 and the column starts at
        ' LP_ProcessI and wraps past ub to 0, so LP_ProcessI = 1 multiplies M(0,1)·M(1,2)·M(2,0).
        For LP_ProcessI = 0 To ub
            LP_Mult = 1
            LP_Index = -1
            LP_IncreaseI = LP_ProcessI - 1
            For LP_Process = 0 To ub
                LP_Index += 1
                LP_IncreaseI += 1

                If LP_IncreaseI > ub Then
                    LP_IncreaseI = 0
                End If

                LP_Mult *= M(LP_Index, LP_IncreaseI)
            Next
            LP_Sum += LP_Mult
        Next

        ' Subtracts the three wrapped back diagonals: row goes 2..0 while the column starts at
        ' LP_ProcessI and wraps, so LP_ProcessI = 0 gives M(2,0)·M(1,1)·M(0,2) and LP_ProcessI = 1
        ' gives M(2,1)·M(1,2)·M(0,0).
        For LP_ProcessI = 0 To ub
            LP_Mult = 1
            ' Starts one past the last row so the first decrement inside the loop lands on row ub.
            LP_Final_Index = ub + 1
            LP_DecreaseI = LP_ProcessI - 1
            For LP_Process = 0 To ub
                LP_Final_Index -= 1
                LP_DecreaseI += 1
                If LP_DecreaseI > ub Then
                    LP_DecreaseI = 0
                End If

                LP_Mult *= M(LP_Final_Index, LP_DecreaseI)
            Next
            LP_Sum -= LP_Mult
        Next

        Return LP_Sum
    End Function

    Public Function MatrixDET_Dbl(ByVal M(,) As Double) As Double
        'VB FUNCTION BORROWED FROM:
        'http://vb.net-informations.com/matrix/matrix-visual-basic.htm
        'DETERMINANT is only defined for square matrix
        Dim n_row As Integer = M.GetLength(0)
        Dim n_col As Integer = M.GetLength(1)

        If n_row <> n_col Then Return 0

        Dim LP_Index As Integer
        Dim LP_IncreaseI As Integer
        Dim LP_DecreaseI As Integer
        Dim LP_ProcessI As Integer
        Dim LP_Final_Index As Integer
        Dim LP_Mult As Double
        Dim LP_Process As Integer
        Dim LP_Sum As Double

        Dim ub = n_row - 1

        ' The Double array is passed directly; the elimination routine works on its own clone, so
        ' M is not altered.
        If ub <> 2 Then Return MatrixDET_Gauss(M)

        MatrixDET_Dbl = 0.0#
        LP_Sum = 0.0#

        For LP_ProcessI = 0 To ub
            LP_Mult = 1.0#
            LP_Index = -1
            LP_IncreaseI = LP_ProcessI - 1
            For LP_Process = 0 To ub
                LP_Index += 1
                LP_IncreaseI += 1

                If LP_IncreaseI > ub Then
                    LP_IncreaseI = 0
                End If

                LP_Mult *= M(LP_Index, LP_IncreaseI)
            Next
            LP_Sum += LP_Mult
        Next

        For LP_ProcessI = 0 To ub
            LP_Mult = 1.0#
            LP_Final_Index = ub + 1
            LP_DecreaseI = LP_ProcessI - 1
            For LP_Process = 0 To ub
                LP_Final_Index -= 1
                LP_DecreaseI += 1
                If LP_DecreaseI > ub Then
                    LP_DecreaseI = 0
                End If

                LP_Mult *= M(LP_Final_Index, LP_DecreaseI)
            Next
            LP_Sum -= LP_Mult
        Next

        Return LP_Sum
    End Function

    Private Function MatrixDET_Gauss(ByVal M(,) As Double) As Double
        ' Determinant of a square matrix of any size by elimination with partial pivoting, on a copy.
        Dim n As Integer = M.GetLength(0)
        ' Elimination rewrites rows in place, so it runs on a clone to leave the caller's array
        ' untouched.
        Dim a(,) As Double = CType(M.Clone(), Double(,))
        Dim det As Double = 1.0#
        For k As Integer = 0 To n - 1
            Dim p As Integer = k
            ' Partial pivoting picks the row at or below k with the largest absolute value in
            ' column k, which limits round-off when the diagonal entry is small.
            For i As Integer = k + 1 To n - 1
                If Math.Abs(a(i, k)) > Math.Abs(a(p, k)) Then p = i
            Next
            ' If even the largest candidate is exactly zero, column k has no usable pivot, the
            ' matrix is singular and the determinant is 0.
            If a(p, k) = 0 Then Return 0.0#
            If p <> k Then
                ' Only columns from k onward are swapped, because earlier columns are already zero
                ' in every row from k down. Each row swap flips the determinant's sign.
                For j As Integer = k To n - 1
                    Dim t As Double = a(k, j)
                    a(k, j) = a(p, j)
                    a(p, j) = t
                Next
                det = -det
            End If
            ' The determinant is the signed product of the pivots. For [[0,2],[3,1]], row 1
            ' becomes the pivot row, det = -1·3, the elimination factor is 0, then det = -3·2 =
            ' -6, which matches 0·1 - 2·3.
            det *= a(k, k)
            For i As Integer = k + 1 To n - 1
                ' f is chosen so that subtracting f times the pivot row sets a(i,k) to zero.
                Dim f As Double = a(i, k) / a(k, k)
                For j As Integer = k To n - 1
                    a(i, j) -= f * a(k, j)
                Next
            Next
        Next
        Return det
    End Function

    '*******************************************************************************************
    ' Test si une Matrice "Mat" est :
    '   - orthogonale : mat_inverse = mat_transposée
    '   - identité
    '   - (... et d'autres selon le besoins)
    '*******************************************************************************************
    Public Function Matrix_IsOrthogonal_Sng(ByVal Mat(,) As Single) As Boolean
        ' The result defaults to False, so the early exit below reports non-square matrices and
        ' 1x1 matrices as not orthogonal.
        Matrix_IsOrthogonal_Sng = False

        Dim n_row As Integer = Mat.GetLength(0)
        Dim n_col As Integer = Mat.GetLength(1)

        'Tests si Mat est square and dimension >1
        If n_row <> n_col Or n_row <= 1 Or n_col <= 1 Then Exit Function

        ' Mat is orthogonal when MatᵀMat is the identity, within the tolerance applied by the
        ' identity test.
        Matrix_IsOrthogonal_Sng = Matrix_IsIdentity_Sng(MatrixMUL_Sng(MatrixTR_Sng(Mat), Mat))
    End Function

    Public Function Matrix_IsOrthogonal_Dbl(ByVal Mat(,) As Double) As Boolean
        Matrix_IsOrthogonal_Dbl = False

        Dim n_row As Integer = Mat.GetLength(0)
        Dim n_col As Integer = Mat.GetLength(1)

        'Tests si Mat est square and dimension >1
        If n_row <> n_col Or n_row <= 1 Or n_col <= 1 Then Exit Function

        ' Same test in Double, with the tighter tolerance of the Double identity check.
        Matrix_IsOrthogonal_Dbl = Matrix_IsIdentity_Dbl(MatrixMUL_Dbl(MatrixTR_Dbl(Mat), Mat))
    End Function

    Public Function Matrix_IsIdentity_Sng(ByVal Mat(,) As Single) As Boolean
        Matrix_IsIdentity_Sng = False

        Dim n_row As Integer = Mat.GetLength(0)
        Dim n_col As Integer = Mat.GetLength(1)

        'Tests si Mat est square and dimension >1
        If n_row <> n_col Or n_row <= 1 Or n_col <= 1 Then Exit Function

        ' Assumes identity, then returns False on the first entry outside the tolerance.
        Matrix_IsIdentity_Sng = True

        For i As Integer = 0 To n_row - 1
            For j As Integer = 0 To n_row - 1
                If i <> j Then
                    ' Absolute tolerance 0.0001: off-diagonal entries must be within it of 0 and
                    ' diagonal entries within it of 1. The Double version uses 0.0000001.
                    If Math.Abs(Mat(i, j)) > 0.0001 Then
                        Matrix_IsIdentity_Sng = False
                        Exit Function
                    End If
                ElseIf Math.Abs(Mat(i, i) - 1) > 0.0001 Then
                    Matrix_IsIdentity_Sng = False
                    Exit Function
                End If
            Next
        Next
    End Function

    Public Function Matrix_IsIdentity_Dbl(ByVal Mat(,) As Double) As Boolean
        Matrix_IsIdentity_Dbl = False

        Dim n_row As Integer = Mat.GetLength(0)
        Dim n_col As Integer = Mat.GetLength(1)

        'Tests si Mat est square and dimension >1
        If n_row <> n_col Or n_row <= 1 Or n_col <= 1 Then Exit Function

        Matrix_IsIdentity_Dbl = True

        For i As Integer = 0 To n_row - 1
            For j As Integer = 0 To n_row - 1
                If i <> j Then
                    ' Rounding from a product such as MatᵀMat is expected to stay below this bound
                    ' for a true identity result.
                    If Math.Abs(Mat(i, j)) > 0.0000001 Then
                        Matrix_IsIdentity_Dbl = False
                        Exit Function
                    End If
                ElseIf Math.Abs(Mat(i, i) - 1) > 0.0000001 Then
                    Matrix_IsIdentity_Dbl = False
                    Exit Function
                End If
            Next
        Next
    End Function

    Public Function Matrix_ProdVect_Sng(ByVal mat(,) As Single, ByVal vect() As Single) As Single()
        'Calculate the vectorial product of each vector over a matrix
        Dim res(2) As Single
        ' Fixed 3x3 matrix times a 3-element vector, written out in full. Only indices 0..2 are
        ' read, so larger inputs are partly ignored and smaller ones throw. The identity times
        ' (1,2,3) returns (1,2,3).
        res(0) = mat(0, 0) * vect(0) + mat(0, 1) * vect(1) + mat(0, 2) * vect(2)
        res(1) = mat(1, 0) * vect(0) + mat(1, 1) * vect(1) + mat(1, 2) * vect(2)
        res(2) = mat(2, 0) * vect(0) + mat(2, 1) * vect(1) + mat(2, 2) * vect(2)
        Return res
    End Function

    Public Function Matrix_ProdVect_Dble(ByVal mat(,) As Double, ByVal vect() As Double) As Double()
        'Calculate the vectorial product of each vector over a matrix
        Dim res(2) As Double
        ' Double form of the same fixed 3x3 product.
        res(0) = mat(0, 0) * vect(0) + mat(0, 1) * vect(1) + mat(0, 2) * vect(2)
        res(1) = mat(1, 0) * vect(0) + mat(1, 1) * vect(1) + mat(1, 2) * vect(2)
        res(2) = mat(2, 0) * vect(0) + mat(2, 1) * vect(1) + mat(2, 2) * vect(2)
        Return res
    End Function

    '*******************************************************************************************
    'CONVERSION
    '*******************************************************************************************

    Public Function Matrix_Dbl_to_Sng(mat_dble(,) As Double) As Single(,)
        Dim ub1 As Integer = mat_dble.GetLength(0) - 1
        Dim ub2 As Integer = mat_dble.GetLength(1) - 1
        Dim mat_sng(ub1, ub2) As Single
        For i As Integer = 0 To ub1
            For j As Integer = 0 To ub2
                ' CSng narrows each value to Single precision of about seven significant digits;
                ' the shape is copied unchanged.
                mat_sng(i, j) = CSng(mat_dble(i, j))
            Next
        Next
        Return mat_sng
    End Function

End Module
