' Converts a symmetry-operator string with three coordinate expressions into a 4x4
' single-precision matrix. The string is split into pieces, and each piece is matched against a
' fixed list of exact texts. The matching case writes axis coefficients into columns 0 to 2 and a
' translation into column 3 of the row for that coordinate. Problems are reported through message
' boxes rather than exceptions, except that fewer than three pieces throws. No state is shared
' between calls; each call builds and returns a new array.
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports System.Windows.Controls
Imports Accord.Imaging.Filters
Imports Accord.Math.Decompositions
Imports Accord.Video.FFMPEG
Imports Flee
Imports HDF.PInvoke
Imports HDF5DotNet
Imports NationalInstruments.DAQmx
Imports PureHDF
Imports PureHDF.Filters
Imports System.Math
Imports System.Numerics
Imports System.Windows.Forms.VisualStyles.VisualStyleElement


Partial Module Module_Education_3Dview
    ''' <summary>
    ''' Returns a 4x4 matrix. Rows 0 to 2 hold the three coordinate expressions; columns 0, 1 and 2
    ''' hold the coefficients of x, y and z, and column 3 holds the translation. Row 3 is never
    ''' written and stays all zero. Example: "(-y,x-y,z+0.5)" gives row 0 = (0,-1,0,0), row 1 =
    ''' (1,-1,0,0) and row 2 = (0,0,1,0.5).
    ''' </summary>
    Public Function Decortique_sym(ttt As String) As Single(,)
        Dim size As Integer = ttt.Length

        Dim Position() As String

        ' In Visual Basic the bounds are upper indices, so (3, 3) gives 16 elements. Every element
        ' starts at 0, so each case sets only the nonzero entries; for example, "z" in row 2
        ' leaves (2,0), (2,1) and (2,3) at 0.
        Dim Position_symetry(3, 3) As Single

        ' Parentheses and commas act only as separators, and empty pieces are dropped, so
        ' "(x,y,z)" and "x,y,z" both give three pieces. Spaces are not removed, so "x, y" yields "
        ' y", which falls to Case Else.
        Position = ttt.Split(New Char() {"(", ")", ","c}, StringSplitOptions.RemoveEmptyEntries)

        ' More than three pieces only raises a message; parsing still uses the first three. Fewer
        ' than three pieces makes Position(i) below throw IndexOutOfRangeException.
        If Position.GetLength(0) > 3 Then
            ' MsgBox is modal, so parsing pauses until the user dismisses it. Example:
            ' "x,y,z,extra" gives four pieces, the message appears, and "extra" is then ignored.
            MsgBox("Error during processing Wyckoff!")
        End If

        ' The same i selects both the piece and the matrix row, so the first expression fills row
        ' 0, the second row 1 and the third row 2. The loop always runs three times, whatever the
        ' piece count.
        For i = 0 To 2
            ' Each piece must match a case label exactly, with no evaluation of the arithmetic. A
            ' term is recognised only if its exact text is listed, with the same sign, order and
            ' decimals.
            Select Case Position(i)
                ' The coefficient of x goes in column 0. Example: "-2x" as the second piece makes
                ' row 1 equal (-2,0,0,0).
                Case "x"
                    Position_symetry(i, 0) = 1
                Case "-x"
                    Position_symetry(i, 0) = -1
                Case "2x"
                    Position_symetry(i, 0) = 2
                Case "-2x"
                    Position_symetry(i, 0) = -2


                ' The axis term must come first. A piece written offset-first, such as "0.25+x",
                ' matches no label and falls to Case Else.
                Case "x+0.25"
                    Position_symetry(i, 0) = 1
                    Position_symetry(i, 3) = 0.25
                Case "-x+0.25"
                    Position_symetry(i, 0) = -1
                    Position_symetry(i, 3) = 0.25
                Case "x+0.5"
                    Position_symetry(i, 0) = 1
                    Position_symetry(i, 3) = 0.5
                Case "-x+0.5"
                    Position_symetry(i, 0) = -1
                    Position_symetry(i, 3) = 0.5

                Case "x+0.3333"
                    Position_symetry(i, 0) = 1
                    Position_symetry(i, 3) = 0.3333
                Case "-x+0.3333"
                    Position_symetry(i, 0) = -1
                    Position_symetry(i, 3) = 0.3333
                Case "2x+0.3333"
                    Position_symetry(i, 0) = 2
                    Position_symetry(i, 3) = 0.3333
                Case "-2x+0.3333"
                    Position_symetry(i, 0) = -2
                    Position_symetry(i, 3) = 0.3333

                Case "x+0.6666"
                    Position_symetry(i, 0) = 1
                    Position_symetry(i, 3) = 0.6666
                Case "-x+0.6666"
                    Position_symetry(i, 0) = -1
                    Position_symetry(i, 3) = 0.6666
                Case "2x+0.6666"
                    Position_symetry(i, 0) = 2
                    Position_symetry(i, 3) = 0.6666
                Case "-2x+0.6666"
                    Position_symetry(i, 0) = -2
                    Position_symetry(i, 3) = 0.6666

                ' For x alone, only the offsets 0.25, 0.3333, 0.5, 0.6666 and 0.75 are listed,
                ' plus the summed forms below. "x+0.125" therefore falls to Case Else.
                Case "x+0.75"
                    Position_symetry(i, 0) = 1
                    Position_symetry(i, 3) = 0.75
                Case "-x+0.75"
                    Position_symetry(i, 0) = -1
                    Position_symetry(i, 3) = 0.75

                ' A sum of offsets is stored reduced modulo 1, so the translation stays in [0,1).
                ' Example: "x+0.25+0.5" is 0.75, and "x+0.75+0.5" is 1.25, stored as 0.25.
                Case "x+0.25+0.5"
                    Position_symetry(i, 0) = 1
                    Position_symetry(i, 3) = 0.75
                Case "-x+0.25+0.5"
                    Position_symetry(i, 0) = -1
                    Position_symetry(i, 3) = 0.75
                ' 0.5+0.5 = 1.0 wraps to a translation of 0.
                Case "x+0.5+0.5"
                    Position_symetry(i, 0) = 1
                    Position_symetry(i, 3) = 0.0
                Case "-x+0.5+0.5"
                    Position_symetry(i, 0) = -1
                    Position_symetry(i, 3) = 0.0
                Case "x+0.75+0.5"
                    Position_symetry(i, 0) = 1
                    Position_symetry(i, 3) = 0.25
                Case "-x+0.75+0.5"
                    Position_symetry(i, 0) = -1
                    Position_symetry(i, 3) = 0.25

                ' The coefficient of y goes in column 1. Unlike x, y has no "2y" or "-2y" labels,
                ' so those pieces fall to Case Else.
                Case "y"
                    Position_symetry(i, 1) = 1
                Case "-y"
                    Position_symetry(i, 1) = -1
                Case "y+0.25"
                    Position_symetry(i, 1) = 1
                    Position_symetry(i, 3) = 0.25
                Case "-y+0.25"
                    Position_symetry(i, 1) = -1
                    Position_symetry(i, 3) = 0.25
                Case "y+0.5"
                    Position_symetry(i, 1) = 1
                    Position_symetry(i, 3) = 0.5
                Case "-y+0.5"
                    Position_symetry(i, 1) = -1
                    Position_symetry(i, 3) = 0.5

                Case "y+0.3333"
                    Position_symetry(i, 1) = 1
                    Position_symetry(i, 3) = 0.3333
                Case "-y+0.3333"
                    Position_symetry(i, 1) = -1
                    Position_symetry(i, 3) = 0.3333
                Case "y+0.6666"
                    Position_symetry(i, 1) = 1
                    Position_symetry(i, 3) = 0.6666
                Case "-y+0.6666"
                    Position_symetry(i, 1) = -1
                    Position_symetry(i, 3) = 0.6666

                ' A mixed piece sets two coefficients in the same row. Example: "-x+y+0.6666"
                ' gives the row (-1,1,0,0.6666). Only the listed x/y combinations exist, so "y-x"
                ' or any mix involving z is not recognised.
                Case "-x+y+0.6666"
                    Position_symetry(i, 0) = -1
                    Position_symetry(i, 1) = 1
                    Position_symetry(i, 3) = 0.6666
                Case "y+0.75"
                    Position_symetry(i, 1) = 1
                    Position_symetry(i, 3) = 0.75
                Case "-y+0.75"
                    Position_symetry(i, 1) = -1
                    Position_symetry(i, 3) = 0.75
                Case "y+0.25+0.5"
                    Position_symetry(i, 1) = 1
                    Position_symetry(i, 3) = 0.75
                Case "-y+0.25+0.5"
                    Position_symetry(i, 1) = -1
                    Position_symetry(i, 3) = 0.75
                Case "y+0.5+0.5"
                    Position_symetry(i, 1) = 1
                    Position_symetry(i, 3) = 0.0
                Case "-y+0.5+0.5"
                    Position_symetry(i, 1) = -1
                    Position_symetry(i, 3) = 0.0
                Case "y+0.75+0.5"
                    Position_symetry(i, 1) = 1
                    Position_symetry(i, 3) = 0.25
                Case "-y+0.75+0.5"
                    Position_symetry(i, 1) = -1
                    Position_symetry(i, 3) = 0.25

                Case "-x+y+0.3333"
                    Position_symetry(i, 0) = -1
                    Position_symetry(i, 1) = 1
                    Position_symetry(i, 3) = 0.3333
                Case "-x+y"
                    Position_symetry(i, 0) = -1
                    Position_symetry(i, 1) = 1

                ' Example: "x-y" gives the row (1,-1,0,0). Applied to the point (0.5,0.25,0), it
                ' yields 0.5 - 0.25 = 0.25 for this coordinate.
                Case "x-y"
                    Position_symetry(i, 0) = 1
                    Position_symetry(i, 1) = -1
                Case "x-y+0.3333"
                    Position_symetry(i, 0) = 1
                    Position_symetry(i, 1) = -1
                    Position_symetry(i, 3) = 0.3333

                Case "x-y+0.6666"
                    Position_symetry(i, 0) = 1
                    Position_symetry(i, 1) = -1
                    Position_symetry(i, 3) = 0.6666

                ' The coefficient of z goes in column 2. Only z has the summed forms with 0.3333
                ' and 0.6666 further down.
                Case "z"
                    Position_symetry(i, 2) = 1
                Case "-z"
                    Position_symetry(i, 2) = -1
                Case "z+0.25"
                    Position_symetry(i, 2) = 1
                    Position_symetry(i, 3) = 0.25
                Case "-z+0.25"
                    Position_symetry(i, 2) = -1
                    Position_symetry(i, 3) = 0.25
                Case "z+0.5"
                    Position_symetry(i, 2) = 1
                    Position_symetry(i, 3) = 0.5
                Case "-z+0.5"
                    Position_symetry(i, 2) = -1
                    Position_symetry(i, 3) = 0.5
                Case "z+0.75"
                    Position_symetry(i, 2) = 1
                    Position_symetry(i, 3) = 0.75
                Case "-z+0.75"
                    Position_symetry(i, 2) = -1
                    Position_symetry(i, 3) = 0.75
                Case "z+0.3333"
                    Position_symetry(i, 2) = 1
                    Position_symetry(i, 3) = 0.3333
                Case "-z+0.3333"
                    Position_symetry(i, 2) = -1
                    Position_symetry(i, 3) = 0.3333
                Case "z+0.6666"
                    Position_symetry(i, 2) = 1
                    Position_symetry(i, 3) = 0.6666
                Case "-z+0.6666"
                    Position_symetry(i, 2) = -1
                    Position_symetry(i, 3) = 0.6666


                Case "z+0.25+0.5"
                    Position_symetry(i, 2) = 1
                    Position_symetry(i, 3) = 0.75
                Case "-z+0.25+0.5"
                    Position_symetry(i, 2) = -1
                    Position_symetry(i, 3) = 0.75
                Case "z+0.5+0.5"
                    Position_symetry(i, 2) = 1
                    Position_symetry(i, 3) = 0.0
                Case "-z+0.5+0.5"
                    Position_symetry(i, 2) = -1
                    Position_symetry(i, 3) = 0.0

                Case "z+0.75+0.5"
                    Position_symetry(i, 2) = 1
                    Position_symetry(i, 3) = 0.25
                Case "-z+0.75+0.5"
                    Position_symetry(i, 2) = -1
                    Position_symetry(i, 3) = 0.25
                ' 0.5+0.6666 = 1.1666 wraps to 0.1666, while 0.5+0.3333 = 0.8333 stays as it is.
                Case "z+0.5+0.3333"
                    Position_symetry(i, 2) = 1
                    Position_symetry(i, 3) = 0.8333
                Case "-z+0.5+0.3333"
                    Position_symetry(i, 2) = -1
                    Position_symetry(i, 3) = 0.8333
                Case "z+0.5+0.6666"
                    Position_symetry(i, 2) = 1
                    Position_symetry(i, 3) = 0.1666
                Case "-z+0.5+0.6666"
                    Position_symetry(i, 2) = -1
                    Position_symetry(i, 3) = 0.1666


                ' A constant piece has no axis term; only column 3 is set, so that coordinate is
                ' fixed at the offset.
                Case "0"
                    ' "0" is listed so that a fixed zero coordinate does not reach Case Else.
                    ' Writing 0.0 leaves the row as it started, all zero.
                    Position_symetry(i, 3) = 0.0
                Case "0.08333"
                    Position_symetry(i, 3) = 0.08333
                Case "0.125"
                    Position_symetry(i, 3) = 0.125
                Case "0.25"
                    Position_symetry(i, 3) = 0.25
                Case "0.375"
                    Position_symetry(i, 3) = 0.375
                Case "0.41666"
                    Position_symetry(i, 3) = 0.41666
                Case "0.5"
                    Position_symetry(i, 3) = 0.5
                Case "0.58333"
                    Position_symetry(i, 3) = 0.58333
                Case "0.625"
                    Position_symetry(i, 3) = 0.625
                Case "0.75"
                    Position_symetry(i, 3) = 0.75
                Case "0.875"
                    Position_symetry(i, 3) = 0.875
                Case "0.91666"
                    Position_symetry(i, 3) = 0.91666

                ' These sums are wrapped modulo 1 as well. Example: "0.625+0.5" is 1.125, stored
                ' as 0.125.
                Case "0+0.5"
                    Position_symetry(i, 3) = 0.5
                Case "0.125+0.5"
                    Position_symetry(i, 3) = 0.625
                Case "0.25+0.5"
                    Position_symetry(i, 3) = 0.75
                Case "0.375+0.5"
                    Position_symetry(i, 3) = 0.875
                Case "0.5+0.5"
                    Position_symetry(i, 3) = 0.0
                Case "0.625+0.5"
                    Position_symetry(i, 3) = 0.125
                Case "0.75+0.5"
                    Position_symetry(i, 3) = 0.25
                ' Example: 0.875 + 0.5 = 1.375, which wraps to 0.375.
                Case "0.875+0.5"
                    Position_symetry(i, 3) = 0.375

                ' Thirds and sixths are written as truncated decimals such as 0.3333 and 0.1666.
                ' Input must use the same digits; "1/3" or "0.333" is not recognised.
                Case "0.1666"
                    Position_symetry(i, 3) = 0.1666
                Case "0.3333"
                    Position_symetry(i, 3) = 0.3333
                Case "0.6666"
                    Position_symetry(i, 3) = 0.6666
                ' The texts "0.8333" and "0.83333" both store 0.83333 here, while the summed piece
                ' "0.5+0.3333" further down stores 0.8333.
                Case "0.8333"
                    Position_symetry(i, 3) = 0.83333
                Case "0.83333"
                    Position_symetry(i, 3) = 0.83333

                Case "0+0.3333"
                    Position_symetry(i, 3) = 0.3333
                Case "0+0.6666"
                    Position_symetry(i, 3) = 0.6666
                ' 0.25+0.3333 is about 0.5833, and 0.75+0.3333 = 1.0833 wraps to 0.08333.
                Case "0.25+0.3333"
                    Position_symetry(i, 3) = 0.58333
                ' 0.25 + 0.6666 = 0.9166, stored with the repeating digit as 0.91666.
                Case "0.25+0.6666"
                    Position_symetry(i, 3) = 0.91666
                Case "0.5+0.3333"
                    Position_symetry(i, 3) = 0.8333
                Case "0.5+0.6666"
                    Position_symetry(i, 3) = 0.1666
                Case "0.75+0.3333"
                    Position_symetry(i, 3) = 0.08333
                ' 0.75 + 0.6666 = 1.4166, which wraps to 0.41666.
                Case "0.75+0.6666"
                    Position_symetry(i, 3) = 0.41666


                ' An unknown piece is reported and its row is left all zero, so that coordinate
                ' becomes 0. The loop goes on with the remaining pieces and still returns a
                ' matrix.
                Case Else
                    ' The message shows the piece exactly as split, including any leading space,
                    ' so a spacing problem such as " y" is visible in it.
                    MsgBox("Unknown Atom Positions: " & Position(i))
            End Select
        Next

        ' Each row is read as row i dotted with (x,y,z,1). Example: for "(-y,x-y,z+0.5)" and the
        ' point (0.2,0.1,0.3), this gives -0.1, 0.1 and 0.8. Only the stored translation is kept
        ' in [0,1); a transformed coordinate such as -0.1 is not wrapped by anything here.
        Return Position_symetry
    End Function


End Module
