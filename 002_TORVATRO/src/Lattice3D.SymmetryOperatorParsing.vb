' Turns a text triplet of coordinate expressions, such as "(-x+y,x,z+0.5)", into a 4x4 Single
' matrix. It works by exact lookup, not by parsing: the string is split into pieces, and each of
' the first three pieces is matched against a fixed table of accepted spellings. Each match fills
' one row with coefficients on x, y and z in columns 0 to 2 and a fractional translation in column
' 3. Summed offsets in the table are already reduced modulo 1. A piece that is not in the table
' raises a message box and leaves its row zero, but the matrix is still returned.
Imports System.Security.Cryptography
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Accord
Imports System.Math


Partial Public Class Lattice3D
    Inherits Form


    ''' <summary>
    ''' Row i of the result describes output coordinate i. For example, "(-x+y,x,z+0.5)" yields row
    ''' 0 = (-1, 1, 0, 0), row 1 = (1, 0, 0, 0) and row 2 = (0, 0, 1, 0.5).
    ''' </summary>
    Private Function Decortique_sym(ByVal ttt As String) As Single(,)

        Dim l0 = ttt.Length
        Dim tmp_sym() As String

        ' Bounds of 3 give indices 0 to 3, so the matrix is 4x4 and starts as all zeros on every
        ' call. Any column a case does not set therefore stays 0.
        Dim sym_mat(3, 3) As Single
        ' Splitting on the brackets and commas with RemoveEmptyEntries drops the parentheses, so
        ' "(x,y,z)" gives exactly three pieces. Spaces are not trimmed, so a piece like " y"
        ' matches no case.
        tmp_sym = ttt.Split(New Char() {"(", ")", ","}, StringSplitOptions.RemoveEmptyEntries)

        ' Extra pieces only trigger a warning, and only the first three are read. The loop indexes
        ' 0 to 2, so the input must yield at least three pieces.
        If tmp_sym.GetLength(0) > 3 Then
            MsgBox("Error during processing Wyckoff!")
        End If


        ' Matching is on the exact text, so "x+1/2" or "0.5+x" fall to Case Else even when they
        ' mean the same as a listed form.
        For i As Integer = 0 To 2
            Select Case tmp_sym(i)
                Case "x"
                    sym_mat(i, 0) = 1
                Case "-x"
                    sym_mat(i, 0) = -1

                Case "2x"
                    sym_mat(i, 0) = 2
                Case "-2x"
                    sym_mat(i, 0) = -2

                ' Thirds are stored truncated to four decimals (0.3333, 0.6666) rather than as
                ' exact fractions. Code that compares positions built from them needs a tolerance.
                Case "x+0.25"
                    sym_mat(i, 0) = 1
                    sym_mat(i, 3) = 0.25
                Case "-x+0.25"
                    sym_mat(i, 0) = -1
                    sym_mat(i, 3) = 0.25

                Case "x+0.5"
                    sym_mat(i, 0) = 1
                    sym_mat(i, 3) = 0.5
                Case "-x+0.5"
                    sym_mat(i, 0) = -1
                    sym_mat(i, 3) = 0.5

                Case "x+0.3333"
                    sym_mat(i, 0) = 1
                    sym_mat(i, 3) = 0.3333
                Case "-x+0.3333"
                    sym_mat(i, 0) = -1
                    sym_mat(i, 3) = 0.3333

                Case "2x+0.3333"
                    sym_mat(i, 0) = 2
                    sym_mat(i, 3) = 0.3333
                Case "-2x+0.3333"
                    sym_mat(i, 0) = -2
                    sym_mat(i, 3) = 0.3333

                Case "x+0.6666"
                    sym_mat(i, 0) = 1
                    sym_mat(i, 3) = 0.6666
                Case "-x+0.6666"
                    sym_mat(i, 0) = -1
                    sym_mat(i, 3) = 0.6666

                Case "2x+0.6666"
                    sym_mat(i, 0) = 2
                    sym_mat(i, 3) = 0.6666
                Case "-2x+0.6666"
                    sym_mat(i, 0) = -2
                    sym_mat(i, 3) = 0.6666

                Case "x+0.75"
                    sym_mat(i, 0) = 1
                    sym_mat(i, 3) = 3 / 4
                Case "-x+0.75"
                    sym_mat(i, 0) = -1
                    sym_mat(i, 3) = 3 / 4

                ' Two offsets are summed here: 0.25 + 0.5 = 0.75. The cases below wrap the sum
                ' back into [0, 1), so 0.5 + 0.5 becomes 0 and 0.75 + 0.5 = 1.25 becomes 0.25.
                Case "x+0.25+0.5"
                    sym_mat(i, 0) = 1
                    sym_mat(i, 3) = 3 / 4
                Case "-x+0.25+0.5"
                    sym_mat(i, 0) = -1
                    sym_mat(i, 3) = 3 / 4

                Case "x+0.5+0.5"
                    sym_mat(i, 0) = 1
                    sym_mat(i, 3) = 0
                Case "-x+0.5+0.5"
                    sym_mat(i, 0) = -1
                    sym_mat(i, 3) = 0

                Case "x+0.75+0.5"
                    sym_mat(i, 0) = 1
                    sym_mat(i, 3) = 1 / 4
                Case "-x+0.75+0.5"
                    sym_mat(i, 0) = -1
                    sym_mat(i, 3) = 1 / 4

                ' The y forms mirror the x forms but write column 1 instead of column 0.
                Case "y"
                    sym_mat(i, 1) = 1
                Case "-y"
                    sym_mat(i, 1) = -1

                Case "y+0.25"
                    sym_mat(i, 1) = 1
                    sym_mat(i, 3) = 1 / 4
                Case "-y+0.25"
                    sym_mat(i, 1) = -1
                    sym_mat(i, 3) = 1 / 4

                Case "y+0.5"
                    sym_mat(i, 1) = 1
                    sym_mat(i, 3) = 0.5
                Case "-y+0.5"
                    sym_mat(i, 1) = -1
                    sym_mat(i, 3) = 0.5

                Case "y+0.3333"
                    sym_mat(i, 1) = 1
                    sym_mat(i, 3) = 0.3333
                Case "-y+0.3333"
                    sym_mat(i, 1) = -1
                    sym_mat(i, 3) = 0.3333

                Case "y+0.6666"
                    sym_mat(i, 1) = 1
                    sym_mat(i, 3) = 0.6666
                Case "-y+0.6666"
                    sym_mat(i, 1) = -1
                    sym_mat(i, 3) = 0.6666

                ' Mixed terms set two coefficient columns in one row: "-x+y+0.6666" gives (-1, 1,
                ' 0, 0.6666).
                Case "-x+y+0.6666"
                    sym_mat(i, 0) = -1
                    sym_mat(i, 1) = 1
                    sym_mat(i, 3) = 0.6666


                Case "y+0.75"
                    sym_mat(i, 1) = 1
                    sym_mat(i, 3) = 0.75
                Case "-y+0.75"
                    sym_mat(i, 1) = -1
                    sym_mat(i, 3) = 0.75

                Case "y+0.25+0.5"
                    sym_mat(i, 1) = 1
                    sym_mat(i, 3) = 0.75
                Case "-y+0.25+0.5"
                    sym_mat(i, 1) = -1
                    sym_mat(i, 3) = 0.75


                Case "y+0.5+0.5"
                    sym_mat(i, 1) = 1
                    sym_mat(i, 3) = 0
                Case "-y+0.5+0.5"
                    sym_mat(i, 1) = -1
                    sym_mat(i, 3) = 0
                Case "y+0.75+0.5"
                    sym_mat(i, 1) = 1
                    sym_mat(i, 3) = 0.25
                Case "-y+0.75+0.5"
                    sym_mat(i, 1) = -1
                    sym_mat(i, 3) = 0.25

                ' The same pattern holds without an offset or with a third: "x-y" gives (1, -1, 0,
                ' 0), and "x-y+0.3333" adds 0.3333 in column 3.
                Case "-x+y+0.3333"
                    sym_mat(i, 0) = -1
                    sym_mat(i, 1) = 1
                    sym_mat(i, 3) = 0.3333
                Case "-x+y"
                    sym_mat(i, 0) = -1
                    sym_mat(i, 1) = 1
                Case "x-y"
                    sym_mat(i, 0) = 1
                    sym_mat(i, 1) = -1
                Case "x-y+0.3333"
                    sym_mat(i, 0) = 1
                    sym_mat(i, 1) = -1
                    sym_mat(i, 3) = 0.3333
                Case "x-y+0.6666"
                    sym_mat(i, 0) = 1
                    sym_mat(i, 1) = -1
                    sym_mat(i, 3) = 0.6666

                ' The z forms write column 2.
                Case "z"
                    sym_mat(i, 2) = 1
                Case "-z"
                    sym_mat(i, 2) = -1

                Case "z+0.25"
                    sym_mat(i, 2) = 1
                    sym_mat(i, 3) = 1 / 4
                Case "-z+0.25"
                    sym_mat(i, 2) = -1
                    sym_mat(i, 3) = 1 / 4

                Case "z+0.5"
                    sym_mat(i, 2) = 1
                    sym_mat(i, 3) = 0.5
                Case "-z+0.5"
                    sym_mat(i, 2) = -1
                    sym_mat(i, 3) = 0.5

                Case "z+0.75"
                    sym_mat(i, 2) = 1
                    sym_mat(i, 3) = 0.75
                Case "-z+0.75"
                    sym_mat(i, 2) = -1
                    sym_mat(i, 3) = 0.75
                Case "z+0.3333"
                    sym_mat(i, 2) = 1
                    sym_mat(i, 3) = 0.3333
                Case "-z+0.3333"
                    sym_mat(i, 2) = -1
                    sym_mat(i, 3) = 0.3333
                Case "z+0.6666"
                    sym_mat(i, 2) = 1
                    sym_mat(i, 3) = 0.6666
                Case "-z+0.6666"
                    sym_mat(i, 2) = -1
                    sym_mat(i, 3) = 0.6666

                Case "z+0.25+0.5"
                    sym_mat(i, 2) = 1
                    sym_mat(i, 3) = 0.75
                Case "-z+0.25+0.5"
                    sym_mat(i, 2) = -1
                    sym_mat(i, 3) = 0.75
                Case "z+0.5+0.5"
                    sym_mat(i, 2) = 1
                    sym_mat(i, 3) = 0
                Case "-z+0.5+0.5"
                    sym_mat(i, 2) = -1
                    sym_mat(i, 3) = 0
                Case "z+0.75+0.5"
                    sym_mat(i, 2) = 1
                    sym_mat(i, 3) = 0.25
                Case "-z+0.75+0.5"
                    sym_mat(i, 2) = -1
                    sym_mat(i, 3) = 0.25
                ' Here 0.5 + 0.3333 = 0.8333 stays below 1. The next pair gives 0.5 + 0.6666 =
                ' 1.1666, which wraps to 0.1666.
                Case "z+0.5+0.3333"
                    sym_mat(i, 2) = 1
                    sym_mat(i, 3) = 0.8333
                Case "-z+0.5+0.3333"
                    sym_mat(i, 2) = -1
                    sym_mat(i, 3) = 0.8333
                Case "z+0.5+0.6666"
                    sym_mat(i, 2) = 1
                    sym_mat(i, 3) = 0.1666
                Case "-z+0.5+0.6666"
                    sym_mat(i, 2) = -1
                    sym_mat(i, 3) = 0.1666

                ' Pure constants describe a fixed coordinate. Columns 0 to 2 stay zero and only
                ' the translation is set, so "0.25" gives (0, 0, 0, 0.25).
                Case "0"
                    sym_mat(i, 3) = 0
                Case "0.08333"
                    sym_mat(i, 3) = 0.08333
                Case "0.125"
                    sym_mat(i, 3) = 0.125
                Case "0.25"
                    sym_mat(i, 3) = 0.25
                Case "0.375"
                    sym_mat(i, 3) = 0.375
                Case "0.41666"
                    sym_mat(i, 3) = 0.41666
                Case "0.5"
                    sym_mat(i, 3) = 0.5
                Case "0.58333"
                    sym_mat(i, 3) = 0.58333
                Case "0.625"
                    sym_mat(i, 3) = 0.625
                Case "0.75"
                    sym_mat(i, 3) = 0.75
                Case "0.875"
                    sym_mat(i, 3) = 0.875
                Case "0.91666"
                    sym_mat(i, 3) = 0.91666

                ' The summed constants wrap modulo 1 as well: "0.625+0.5" = 1.125 gives 0.125, and
                ' "0.5+0.5" gives 0.
                Case "0+0.5"
                    sym_mat(i, 3) = 0.5
                Case "0.125+0.5"
                    sym_mat(i, 3) = 0.625
                Case "0.25+0.5"
                    sym_mat(i, 3) = 0.75
                Case "0.375+0.5"
                    sym_mat(i, 3) = 0.875
                Case "0.5+0.5"
                    sym_mat(i, 3) = 0
                Case "0.625+0.5"
                    sym_mat(i, 3) = 0.125
                Case "0.75+0.5"
                    sym_mat(i, 3) = 0.25
                Case "0.875+0.5"
                    sym_mat(i, 3) = 0.375

                Case "0.1666"
                    sym_mat(i, 3) = 0.1666
                Case "0.3333"
                    sym_mat(i, 3) = 0.3333
                Case "0.6666"
                    sym_mat(i, 3) = 0.6666
                ' Both spellings "0.8333" and "0.83333" store 0.83333.
                Case "0.8333"
                    sym_mat(i, 3) = 0.83333
                Case "0.83333"
                    sym_mat(i, 3) = 0.83333

                ' Combinations with thirds also wrap: "0.75+0.3333" = 1.0833 is stored as 0.08333,
                ' and "0.75+0.6666" = 1.4166 as 0.41666.
                Case "0+0.3333"
                    sym_mat(i, 3) = 0.3333
                Case "0+0.6666"
                    sym_mat(i, 3) = 0.6666
                Case "0.25+0.3333"
                    sym_mat(i, 3) = 0.58333
                Case "0.25+0.6666"
                    sym_mat(i, 3) = 0.91666
                Case "0.5+0.3333"
                    sym_mat(i, 3) = 0.8333
                Case "0.5+0.6666"
                    sym_mat(i, 3) = 0.1666
                Case "0.75+0.3333"
                    sym_mat(i, 3) = 0.08333
                Case "0.75+0.6666"
                    sym_mat(i, 3) = 0.41666


                ' An unknown piece only shows a message naming the text. Its row stays all zero
                ' and the loop moves on to the next coordinate.
                Case Else
                    MsgBox("Unknown Atom Positions: " & tmp_sym(i))
            End Select
        Next

        ' Row 3 is never written by any case, so it is returned as zeros.
        Return sym_mat

    End Function

End Class
