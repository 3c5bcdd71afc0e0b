' Turns a textual symmetry operator such as "(-x,-y,z)", or a triplet of fixed coordinates, into a
' 4 by 4 Single matrix. The string is split into three component tokens. Each token is matched
' literally against a fixed table, which sets the x, y and z coefficients of the matching row and
' a translation in the fourth column. Translations written as sums are stored already reduced
' modulo 1, so every stored shift lies between 0 and 1. Unknown tokens and extra components are
' reported through message boxes, processing continues, and the partly filled matrix is still
' returned.
Imports Accord.Point
Imports Accord

Partial Public Module EDUCATION_Miller_indices_3D


    ''' <summary>
    ''' Row i (0 to 2) of the result describes the i-th output coordinate: columns 0, 1 and 2 hold
    ''' the multipliers of x, y and z, and column 3 holds the constant shift. Row 3 is never written
    ''' and stays zero. For example, "(-x,-y,z)" gives rows (-1,0,0,0), (0,-1,0,0) and (0,0,1,0).
    ''' </summary>
    Public Function Decortique_sym(ttt As String) As Single(,)
        Dim b = ttt.Length
        Dim Sym As String()

        ' VB array bounds are inclusive, so this array is 4 by 4. Every entry starts at zero, so
        ' any column a token does not mention keeps coefficient 0.
        Dim AAA(3, 3) As Single
        ' Parentheses and commas both act as separators and empty pieces are dropped, so
        ' "(-x,-y,z)" and "-x,-y,z" yield the same three tokens. Spaces are not separators, so a
        ' token such as " y" keeps its space and falls through to Case Else.
        Sym = ttt.Split(New Char() {"("c, ")"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
        ' This is only a warning: execution continues and the loop below reads just the first
        ' three tokens. With fewer than three tokens, Sym(i) raises an index-out-of-range
        ' exception instead.
        If Sym.GetLength(0) > 3 Then
            MsgBox("Error during processing Wyckoff!")
        End If
        '(-x,-y,z)
        For i As Integer = 0 To 2
            ' Matching is exact and case-sensitive, so "X" or "+x" are not recognised. Each Case
            ' assigns only the cells it names and leaves the rest of the row at zero.
            Select Case Sym(i)
                Case "x"
                    AAA(i, 0) = 1
                Case "-x"
                    AAA(i, 0) = -1
                Case "2x"
                    AAA(i, 0) = 2
                Case "-2x"
                    AAA(i, 0) = -2

                ' The "+0.25" style suffix becomes the row's translation in column 3, while the
                ' sign and multiplier go into the coefficient column.
                Case "x+0.25"
                    AAA(i, 0) = 1
                    AAA(i, 3) = 1 / 4
                Case "-x+0.25"
                    AAA(i, 0) = -1
                    AAA(i, 3) = 1 / 4

                Case "x+0.5"
                    AAA(i, 0) = 1
                    AAA(i, 3) = 1 / 2
                Case "-x+0.5"
                    AAA(i, 0) = -1
                    AAA(i, 3) = 1 / 2

                Case "x+0.3333"
                    AAA(i, 0) = 1
                    AAA(i, 3) = 0.3333
                Case "-x+0.3333"
                    AAA(i, 0) = -1
                    AAA(i, 3) = 0.3333
                Case "2x+0.3333"
                    AAA(i, 0) = 2
                    AAA(i, 3) = 0.3333
                Case "-2x+0.3333"
                    AAA(i, 0) = -2
                    AAA(i, 3) = 0.3333

                Case "x+0.6666"
                    AAA(i, 0) = 1
                    AAA(i, 3) = 0.6666
                Case "-x+0.6666"
                    AAA(i, 0) = -1
                    AAA(i, 3) = 0.6666
                Case "2x+0.6666"
                    AAA(i, 0) = 2
                    AAA(i, 3) = 0.6666
                Case "-2x+0.6666"
                    AAA(i, 0) = -2
                    AAA(i, 3) = 0.6666
                Case "x+0.75"
                    AAA(i, 0) = 1
                    AAA(i, 3) = 3 / 4
                Case "-x+0.75"
                    AAA(i, 0) = -1
                    AAA(i, 3) = 3 / 4

                ' Doubled shifts are stored reduced modulo 1: "x+0.25+0.5" gives 0.75, "x+0.5+0.5"
                ' gives 1.0, which wraps to 0, and "x+0.75+0.5" gives 1.25, which wraps to 0.25.
                Case "x+0.25+0.5"
                    AAA(i, 0) = 1
                    AAA(i, 3) = 3 / 4
                Case "-x+0.25+0.5"
                    AAA(i, 0) = -1
                    AAA(i, 3) = 3 / 4
                Case "x+0.5+0.5"
                    AAA(i, 0) = 1
                    AAA(i, 3) = 0 / 4
                Case "-x+0.5+0.5"
                    AAA(i, 0) = -1
                    AAA(i, 3) = 0 / 4
                Case "x+0.75+0.5"
                    AAA(i, 0) = 1
                    AAA(i, 3) = 1 / 4
                Case "-x+0.75+0.5"
                    AAA(i, 0) = -1
                    AAA(i, 3) = 1 / 4

                Case "y"
                    AAA(i, 1) = 1
                Case "-y"
                    AAA(i, 1) = -1

                Case "y+0.25"
                    AAA(i, 1) = 1
                    AAA(i, 3) = 1 / 4
                Case "-y+0.25"
                    AAA(i, 1) = -1
                    AAA(i, 3) = 1 / 4

                Case "y+0.5"
                    AAA(i, 1) = 1
                    AAA(i, 3) = 1 / 2
                Case "-y+0.5"
                    AAA(i, 1) = -1
                    AAA(i, 3) = 1 / 2

                Case "y+0.3333"
                    AAA(i, 1) = 1
                    AAA(i, 3) = 0.3333
                Case "-y+0.3333"
                    AAA(i, 1) = -1
                    AAA(i, 3) = 0.3333

                Case "y+0.6666"
                    AAA(i, 1) = 1
                    AAA(i, 3) = 0.6666
                Case "-y+0.6666"
                    AAA(i, 1) = -1
                    AAA(i, 3) = 0.6666

                ' A mixed token fills two coefficient columns of the same row, here -1 for x and 1
                ' for y, with shift 0.6666.
                Case "-x+y+0.6666"
                    AAA(i, 0) = -1
                    AAA(i, 1) = 1
                    AAA(i, 3) = 0.6666

                Case "y+0.75"
                    AAA(i, 1) = 1
                    AAA(i, 3) = 3 / 4
                Case "-y+0.75"
                    AAA(i, 1) = -1
                    AAA(i, 3) = 3 / 4

                Case "y+0.25+0.5"
                    AAA(i, 1) = 1
                    AAA(i, 3) = 3 / 4
                Case "-y+0.25+0.5"
                    AAA(i, 1) = -1
                    AAA(i, 3) = 3 / 4

                Case "y+0.5+0.5"
                    AAA(i, 1) = 1
                    AAA(i, 3) = 0 / 4
                Case "-y+0.5+0.5"
                    AAA(i, 1) = -1
                    AAA(i, 3) = 0 / 4
                Case "y+0.75+0.5"
                    AAA(i, 1) = 1
                    AAA(i, 3) = 1 / 4
                Case "-y+0.75+0.5"
                    AAA(i, 1) = -1
                    AAA(i, 3) = 1 / 4

                Case "-x+y+0.3333"
                    AAA(i, 0) = -1
                    AAA(i, 1) = 1
                    AAA(i, 3) = 0.3333

                Case "-x+y"
                    AAA(i, 0) = -1
                    AAA(i, 1) = 1

                Case "x-y"
                    AAA(i, 0) = 1
                    AAA(i, 1) = -1

                Case "x-y+0.3333"
                    AAA(i, 0) = 1
                    AAA(i, 1) = -1
                    AAA(i, 3) = 0.3333

                Case "x-y+0.6666"
                    AAA(i, 0) = 1
                    AAA(i, 1) = -1
                    AAA(i, 3) = 0.6666

                Case "z"
                    AAA(i, 2) = 1
                Case "-z"
                    AAA(i, 2) = -1

                Case "z+0.25"
                    AAA(i, 2) = 1
                    AAA(i, 3) = 1 / 4
                Case "-z+0.25"
                    AAA(i, 2) = -1
                    AAA(i, 3) = 1 / 4

                Case "z+0.5"
                    AAA(i, 2) = 1
                    AAA(i, 3) = 1 / 2
                Case "-z+0.5"
                    AAA(i, 2) = -1
                    AAA(i, 3) = 1 / 2

                Case "z+0.75"
                    AAA(i, 2) = 1
                    AAA(i, 3) = 3 / 4
                Case "-z+0.75"
                    AAA(i, 2) = -1
                    AAA(i, 3) = 3 / 4

                Case "z+0.3333"
                    AAA(i, 2) = 1
                    AAA(i, 3) = 0.3333
                Case "-z+0.3333"
                    AAA(i, 2) = -1
                    AAA(i, 3) = 0.3333

                Case "z+0.6666"
                    AAA(i, 2) = 1
                    AAA(i, 3) = 0.6666
                Case "-z+0.6666"
                    AAA(i, 2) = -1
                    AAA(i, 3) = 0.6666

                Case "z+0.25+0.5"
                    AAA(i, 2) = 1
                    AAA(i, 3) = 3 / 4
                Case "-z+0.25+0.5"
                    AAA(i, 2) = -1
                    AAA(i, 3) = 3 / 4
                Case "z+0.5+0.5"
                    AAA(i, 2) = 1
                    AAA(i, 3) = 0 / 4
                Case "-z+0.5+0.5"
                    AAA(i, 2) = -1
                    AAA(i, 3) = 0 / 4
                Case "z+0.75+0.5"
                    AAA(i, 2) = 1
                    AAA(i, 3) = 1 / 4
                Case "-z+0.75+0.5"
                    AAA(i, 2) = -1
                    AAA(i, 3) = 1 / 4

                ' The same modulo 1 rule applies with thirds: 0.5+0.3333 is 0.8333, and 0.5+0.6666
                ' is 1.1666, stored as 0.1666.
                Case "z+0.5+0.3333"
                    AAA(i, 2) = 1
                    AAA(i, 3) = 0.8333
                Case "-z+0.5+0.3333"
                    AAA(i, 2) = -1
                    AAA(i, 3) = 0.8333
                Case "z+0.5+0.6666"
                    AAA(i, 2) = 1
                    AAA(i, 3) = 0.1666
                Case "-z+0.5+0.6666"
                    AAA(i, 2) = -1
                    AAA(i, 3) = 0.1666

                ' A bare number leaves all three coefficients zero, so that output coordinate is
                ' fixed at the given value whatever the input point is.
                Case "0"
                    AAA(i, 3) = 0
                Case "0.08333"
                    AAA(i, 3) = 0.08333
                Case "0.125"
                    AAA(i, 3) = 0.125
                Case "0.25"
                    AAA(i, 3) = 0.25
                Case "0.375"
                    AAA(i, 3) = 0.375
                Case "0.41666"
                    AAA(i, 3) = 0.41666
                Case "0.5"
                    AAA(i, 3) = 0.5
                Case "0.58333"
                    AAA(i, 3) = 0.58333
                Case "0.625"
                    AAA(i, 3) = 0.625
                Case "0.75"
                    AAA(i, 3) = 0.75
                Case "0.875"
                    AAA(i, 3) = 0.875
                Case "0.91666"
                    AAA(i, 3) = 0.91666

                ' Shifted constants are stored as their sum reduced modulo 1. For example,
                ' 0.625+0.5 is 1.125 and becomes 0.125, and 0.5+0.5 becomes 0.
                Case "0+0.5"
                    AAA(i, 3) = 0.5
                Case "0.125+0.5"
                    AAA(i, 3) = 0.625
                Case "0.25+0.5"
                    AAA(i, 3) = 0.75
                Case "0.375+0.5"
                    AAA(i, 3) = 0.875
                Case "0.5+0.5"
                    AAA(i, 3) = 0
                Case "0.625+0.5"
                    AAA(i, 3) = 0.125
                Case "0.75+0.5"
                    AAA(i, 3) = 0.25
                Case "0.875+0.5"
                    AAA(i, 3) = 0.375

                Case "0.1666"
                    AAA(i, 3) = 0.1666
                Case "0.3333"
                    AAA(i, 3) = 0.3333
                Case "0.6666"
                    AAA(i, 3) = 0.6666
                Case "0.8333"
                    AAA(i, 3) = 0.83333
                Case "0.83333"
                    AAA(i, 3) = 0.83333

                Case "0+0.3333"
                    AAA(i, 3) = 0.3333
                Case "0+0.6666"
                    AAA(i, 3) = 0.6666

                ' 0.75+0.3333 is 1.0833 and wraps to 0.08333, and 0.75+0.6666 is 1.4166 and wraps
                ' to 0.41666.
                Case "0.25+0.3333"
                    AAA(i, 3) = 0.58333
                Case "0.25+0.6666"
                    AAA(i, 3) = 0.91666
                Case "0.5+0.3333"
                    AAA(i, 3) = 0.8333
                Case "0.5+0.6666"
                    AAA(i, 3) = 0.1666
                Case "0.75+0.3333"
                    AAA(i, 3) = 0.08333
                Case "0.75+0.6666"
                    AAA(i, 3) = 0.41666

                ' An unlisted token only triggers a modal message. The row stays all zero and the
                ' loop carries on with the next component.
                Case Else
                    MsgBox("Unknown Atom Positions: " & Sym(i))
            End Select
        Next

        ' The caller receives the array even after any warning above. An all-zero row can
        ' therefore mean an unrecognised token as well as the fixed coordinate "0".
        Return AAA

    End Function

End Module
