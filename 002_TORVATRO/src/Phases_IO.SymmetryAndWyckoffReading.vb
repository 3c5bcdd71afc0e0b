' Loads the Wyckoff-position table for all 230 space groups from a delimited text file into the
' shared Le_Wyck array. It also turns the text form of a symmetry operation into a numeric matrix.
' read_Wyckoff_ini first stores each group's site counts, letters, site symmetries and
' equivalent-position strings. Only after the whole file is read does it pass every stored string
' through Decortique_sym. Decortique_sym maps each coordinate expression, by exact text match, to
' one row of linear coefficients plus a translation. Le_Wyck must already have room for 230
' entries, because the reader indexes it by space group number minus one.
Imports Accord.Math
Imports System.IO

Partial Module Phases_IO

    ''' <summary>
    ''' Builds a 4x4 Single matrix in which row i (0 to 2) gives the i-th new coordinate: columns 0,
    ''' 1 and 2 hold the coefficients of x, y and z, and column 3 holds the translation. Row 3 and
    ''' any entry not set stay zero. For example, "(-y,x-y,z+0.3333)" yields row 0 = (0,-1,0,0), row
    ''' 1 = (1,-1,0,0) and row 2 = (0,0,1,1/3).
    ''' </summary>
    Public Function Decortique_sym(ByVal ttt As String) As Single(,)
        Dim parts As String() ' I cut the string in its three coordinates
        Dim i As Integer   ' variable i
        Dim strLength As Integer = ttt.Length
        ' Bounds of 3 give indices 0 to 3, so a fresh zero-filled 4x4 matrix is created on every
        ' call.
        Dim sym(3, 3) As Single

        ' Parentheses and commas act only as separators, so "(x,-y,z+0.5)" gives "x", "-y",
        ' "z+0.5". Spaces are not separators, so "x, y" leaves " y", which matches no case.
        parts = ttt.Split({"("c, ")"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
        ' More than three parts only raises a warning and the first three are still used. Fewer
        ' than three make parts(i) throw an index exception inside the loop.
        If parts.GetLength(0) > 3 Then MsgBox("Error during processing Wyckoff!")


        For i = 0 To 2
            ' Matching is on the exact string, so an equivalent spelling such as "0.5+x" is not
            ' recognised and falls to Case Else.
            Select Case parts(i)
                Case "x"
                    sym(i, 0) = 1
                Case "-x"
                    sym(i, 0) = -1
                Case "2x"
                    sym(i, 0) = 2
                Case "-2x"
                    sym(i, 0) = -2
                Case "x+0.25"
                    sym(i, 0) = 1
                    sym(i, 3) = 0.25
                Case "-x+0.25"
                    sym(i, 0) = -1
                    sym(i, 3) = 0.25
                Case "x+0.5"
                    sym(i, 0) = 1
                    sym(i, 3) = 0.5
                Case "-x+0.5"
                    sym(i, 0) = -1
                    sym(i, 3) = 0.5
                ' A text third such as 0.3333 is stored as the exact fraction 1/3, rounded only to
                ' Single precision, not as 0.3333.
                Case "x+0.3333"
                    sym(i, 0) = 1
                    sym(i, 3) = 1 / 3
                Case "-x+0.3333"
                    sym(i, 0) = -1
                    sym(i, 3) = 1 / 3
                Case "2x+0.3333"
                    sym(i, 0) = 2
                    sym(i, 3) = 1.0F / 3
                Case "-2x+0.3333"
                    sym(i, 0) = -2
                    sym(i, 3) = 1.0F / 3
                Case "x+0.6666"
                    sym(i, 0) = 1
                    sym(i, 3) = 2 / 3
                Case "-x+0.6666"
                    sym(i, 0) = -1
                    sym(i, 3) = 2 / 3
                Case "2x+0.6666"
                    sym(i, 0) = 2
                    sym(i, 3) = 2 / 3
                Case "-2x+0.6666"
                    sym(i, 0) = -2
                    sym(i, 3) = 2 / 3
                Case "x+0.75"
                    sym(i, 0) = 1
                    sym(i, 3) = 0.75
                Case "-x+0.75"
                    sym(i, 0) = -1
                    sym(i, 3) = 0.75
                ' Sums of two offsets are added directly when the total stays below 1, as in
                ' 0.25+0.5 = 0.75.
                Case "x+0.25+0.5"
                    sym(i, 0) = 1
                    sym(i, 3) = 0.25 + 0.5
                Case "-x+0.25+0.5"
                    sym(i, 0) = -1
                    sym(i, 3) = 0.25 + 0.5
                ' Translations are kept in the range 0 to 1 by dropping whole units: 0.5+0.5 = 1.0
                ' is stored as 0, and below 0.75+0.5 = 1.25 is stored as 0.25.
                Case "x+0.5+0.5"
                    sym(i, 0) = 1
                    sym(i, 3) = 0
                Case "-x+0.5+0.5"
                    sym(i, 0) = -1
                    sym(i, 3) = 0
                Case "x+0.75+0.5"
                    sym(i, 0) = 1
                    sym(i, 3) = 0.25
                Case "-x+0.75+0.5"
                    sym(i, 0) = -1
                    sym(i, 3) = 0.25

                Case "y"
                    sym(i, 1) = 1
                Case "-y"
                    sym(i, 1) = -1
                Case "y+0.25"
                    sym(i, 1) = 1
                    sym(i, 3) = 0.25
                Case "-y+0.25"
                    sym(i, 1) = -1
                    sym(i, 3) = 0.25
                Case "y+0.5"
                    sym(i, 1) = 1
                    sym(i, 3) = 0.5
                Case "-y+0.5"
                    sym(i, 1) = -1
                    sym(i, 3) = 0.5
                Case "y+0.3333"
                    sym(i, 1) = 1
                    sym(i, 3) = 1 / 3
                Case "-y+0.3333"
                    sym(i, 1) = -1
                    sym(i, 3) = 1 / 3
                Case "y+0.6666"
                    sym(i, 1) = 1
                    sym(i, 3) = 2 / 3
                Case "-y+0.6666"
                    sym(i, 1) = -1
                    sym(i, 3) = 2 / 3
                ' Mixed expressions set two coefficients at once, so "-x+y+0.6666" gives the row
                ' (-1, 1, 0, 2/3).
                Case "-x+y+0.6666"
                    sym(i, 0) = -1
                    sym(i, 1) = 1
                    sym(i, 3) = 2 / 3
                Case "y+0.75"
                    sym(i, 1) = 1
                    sym(i, 3) = 0.75
                Case "-y+0.75"
                    sym(i, 1) = -1
                    sym(i, 3) = 0.75
                Case "y+0.25+0.5"
                    sym(i, 1) = 1
                    sym(i, 3) = 0.25 + 0.5
                Case "-y+0.25+0.5"
                    sym(i, 1) = -1
                    sym(i, 3) = 0.25 + 0.5
                Case "y+0.5+0.5"
                    sym(i, 1) = 1
                    sym(i, 3) = 0
                Case "-y+0.5+0.5"
                    sym(i, 1) = -1
                    sym(i, 3) = 0
                Case "y+0.75+0.5"
                    sym(i, 1) = 1
                    sym(i, 3) = 0.25
                Case "-y+0.75+0.5"
                    sym(i, 1) = -1
                    sym(i, 3) = 0.25
                Case "-x+y+0.3333"
                    sym(i, 0) = -1
                    sym(i, 1) = 1
                    sym(i, 3) = 1.0F / 3
                Case "-x+y"
                    sym(i, 0) = -1
                    sym(i, 1) = 1
                Case "x-y"
                    sym(i, 0) = 1
                    sym(i, 1) = -1
                Case "x-y+0.3333"
                    sym(i, 0) = 1
                    sym(i, 1) = -1
                    sym(i, 3) = 1.0F / 3
                Case "x-y+0.6666"
                    sym(i, 0) = 1
                    sym(i, 1) = -1
                    sym(i, 3) = 2 / 3


                Case "z"
                    sym(i, 2) = 1
                Case "-z"
                    sym(i, 2) = -1
                Case "z+0.25"
                    sym(i, 2) = 1
                    sym(i, 3) = 0.25
                Case "-z+0.25"
                    sym(i, 2) = -1
                    sym(i, 3) = 0.25
                Case "z+0.5"
                    sym(i, 2) = 1
                    sym(i, 3) = 0.5
                Case "-z+0.5"
                    sym(i, 2) = -1
                    sym(i, 3) = 0.5
                Case "z+0.75"
                    sym(i, 2) = 1
                    sym(i, 3) = 0.75
                Case "-z+0.75"
                    sym(i, 2) = -1
                    sym(i, 3) = 0.75
                Case "z+0.3333"
                    sym(i, 2) = 1
                    sym(i, 3) = 1 / 3
                Case "-z+0.3333"
                    sym(i, 2) = -1
                    sym(i, 3) = 1 / 3
                Case "z+0.6666"
                    sym(i, 2) = 1
                    sym(i, 3) = 2 / 3
                Case "-z+0.6666"
                    sym(i, 2) = -1
                    sym(i, 3) = 2 / 3
                Case "z+0.25+0.5"
                    sym(i, 2) = 1
                    sym(i, 3) = 0.25 + 0.5
                Case "-z+0.25+0.5"
                    sym(i, 2) = -1
                    sym(i, 3) = 0.25 + 0.5
                Case "z+0.5+0.5"
                    sym(i, 2) = 1
                    sym(i, 3) = 0
                Case "-z+0.5+0.5"
                    sym(i, 2) = -1
                    sym(i, 3) = 0
                Case "z+0.75+0.5"
                    sym(i, 2) = 1
                    sym(i, 3) = 0.25
                Case "-z+0.75+0.5"
                    sym(i, 2) = -1
                    sym(i, 3) = 0.25
                ' 0.5+1/3 = 5/6 is written as 0.8333, and below 0.5+2/3 = 7/6 wraps to 1/6,
                ' written as 0.1666.
                Case "z+0.5+0.3333"
                    sym(i, 2) = 1
                    sym(i, 3) = 0.8333 '5/6
                Case "-z+0.5+0.3333"
                    sym(i, 2) = -1
                    sym(i, 3) = 0.8333
                Case "z+0.5+0.6666"
                    sym(i, 2) = 1
                    sym(i, 3) = 0.1666 ' 1/6
                Case "-z+0.5+0.6666"
                    sym(i, 2) = -1
                    sym(i, 3) = 0.1666

                ' Pure-number tokens fix the coordinate to a constant: the x, y and z coefficients
                ' stay zero and only column 3 is set.
                Case "0" 'rhombohedral
                    sym(i, 3) = 0
                Case "0.08333" 'rhombohedral
                    sym(i, 3) = 0.08333
                Case "0.125" 'rhombohedral
                    sym(i, 3) = 1.0F / 8
                Case "0.25" 'rhombohedral
                    sym(i, 3) = 0.25
                Case "0.375" 'rhombohedral
                    sym(i, 3) = 0.375
                Case "0.41666" 'rhombohedral
                    sym(i, 3) = 0.41666
                Case "0.5" 'rhombohedral
                    sym(i, 3) = 0.5
                Case "0.58333" 'rhombohedral
                    sym(i, 3) = 0.58333
                Case "0.625" 'rhombohedral
                    sym(i, 3) = 5.0F / 8
                Case "0.75" 'rhombohedral
                    sym(i, 3) = 0.75
                Case "0.875" 'rhombohedral
                    sym(i, 3) = 7.0F / 8
                Case "0.91666" 'rhombohedral
                    sym(i, 3) = 0.91666

                ' Same wrapping as above, for example 0.625+0.5 = 1.125 is stored as 0.125.
                Case "0+0.5" 'rhombohedral
                    sym(i, 3) = 0.5
                Case "0.125+0.5" 'rhombohedral
                    sym(i, 3) = 1.0F / 8 + 0.5
                Case "0.25+0.5" 'rhombohedral
                    sym(i, 3) = 0.25 + 0.5
                Case "0.375+0.5" 'rhombohedral
                    sym(i, 3) = 0.375 + 0.5
                Case "0.5+0.5" 'rhombohedral
                    sym(i, 3) = 0
                Case "0.625+0.5" 'rhombohedral
                    sym(i, 3) = 0.125
                Case "0.75+0.5" 'rhombohedral
                    sym(i, 3) = 0.25
                Case "0.875+0.5" 'rhombohedral
                    sym(i, 3) = 0.375

                Case "0.1666"
                    sym(i, 3) = 0.1666
                Case "0.3333"
                    sym(i, 3) = 1 / 3
                Case "0.6666"
                    sym(i, 3) = 2 / 3
                Case "0.8333"
                    sym(i, 3) = 0.83333
                Case "0.83333"
                    sym(i, 3) = 0.83333
                ' Combined offsets here are precomputed, for example 0.25+1/3 = 7/12 gives
                ' 0.58333, and 0.75+1/3 = 13/12 wraps to 1/12, giving 0.08333.
                Case "0+0.3333"
                    sym(i, 3) = 1 / 3
                Case "0+0.6666"
                    sym(i, 3) = 2 / 3
                Case "0.25+0.3333"
                    sym(i, 3) = 0.58333
                Case "0.25+0.6666"
                    sym(i, 3) = 0.91666
                Case "0.5+0.3333"
                    sym(i, 3) = 0.8333
                Case "0.5+0.6666"
                    sym(i, 3) = 0.1666
                Case "0.75+0.3333"
                    sym(i, 3) = 0.08333
                Case "0.75+0.6666"
                    sym(i, 3) = 0.41666
                ' After the message the row stays all zero and the loop moves on to the next
                ' coordinate.
                Case Else
                    MsgBox("Unknown Atom Positions: " + parts(i))
            End Select
        Next
        Return sym
    End Function


    ''' <summary>
    ''' Reads the Wyckoff file into Le_Wyck(0..229) in one pass, then parses every stored
    ''' equivalent-position string with Decortique_sym.
    ''' </summary>
    Public Sub read_Wyckoff_ini(ByVal FileName As String)
        'ouverture du fichier contenant les positions de wyckoff
        Dim lecture As StreamReader

        Dim text() As String
        Dim nb_wyck As Integer

        lecture = New StreamReader(FileName)
        ' The first three lines are header lines and are skipped without being checked.
        lecture.ReadLine()
        lecture.ReadLine()
        lecture.ReadLine()

        ' Exactly 230 blocks are read in file order. Index isg is zero-based, so block isg holds
        ' space group isg+1.
        For isg As Integer = 0 To 229

            ' Fields are split on semicolons and tabs. Because empty entries are removed, an empty
            ' field does not keep its place and later fields shift left.
            text = lecture.ReadLine.Split((";" & vbTab).ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
            ' A mismatch only raises a warning. The block is still stored at index isg.
            If CInt(text(0)) <> isg + 1 Then
                MsgBox("Space Group does not corresponds!")

            End If
            ' The comment is assigned only when a third field exists. Otherwise
            ' Le_Wyck(isg).comment keeps whatever value it already had.
            If text.GetLength(0) > 2 Then
                Le_Wyck(isg).comment = text(2)
            End If

            nb_wyck = CInt(text(1))
            Le_Wyck(isg).Nb_Wyck = nb_wyck

            ' All per-site arrays are sized by the site count. A count of 0 gives empty arrays,
            ' and the site loop below is skipped.
            ReDim Le_Wyck(isg).Multi(0 To nb_wyck - 1)
            ReDim Le_Wyck(isg).letter(0 To nb_wyck - 1)
            ReDim Le_Wyck(isg).Position_string(0 To nb_wyck - 1)
            ReDim Le_Wyck(isg).Position(0 To nb_wyck - 1)
            ReDim Le_Wyck(isg).Sym(0 To nb_wyck - 1)
            ReDim Le_Wyck(isg).Equi(0 To nb_wyck - 1)
            For iW As Integer = 0 To nb_wyck - 1
                ' Each site line holds the multiplicity, the letter, the site symmetry, then as
                ' many equivalent-position strings as the multiplicity. A line with fewer than
                ' 3+multiplicity fields throws at text(3 + iEq).
                text = lecture.ReadLine.Split((";" & vbTab).ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                Le_Wyck(isg).Multi(iW) = CInt(text(0))
                Le_Wyck(isg).letter(iW) = text(1)
                Le_Wyck(isg).Sym(iW) = text(2)

                ' X, Y and Z are sized to the multiplicity, but this routine fills only Txt.
                ReDim Le_Wyck(isg).Equi(iW).Txt(0 To Le_Wyck(isg).Multi(iW) - 1)
                ReDim Le_Wyck(isg).Equi(iW).X(0 To Le_Wyck(isg).Multi(iW) - 1)
                ReDim Le_Wyck(isg).Equi(iW).Y(0 To Le_Wyck(isg).Multi(iW) - 1)
                ReDim Le_Wyck(isg).Equi(iW).Z(0 To Le_Wyck(isg).Multi(iW) - 1)
                For iEq As Integer = 0 To Le_Wyck(isg).Multi(iW) - 1
                    Le_Wyck(isg).Equi(iW).Txt(iEq) = text(3 + iEq)
                Next iEq
            Next iW
            ' One separator line follows each block. If a block is not followed by exactly one
            ' such line, the next group's header is misread.
            lecture.ReadLine()
        Next isg

        ' This second pass starts only after all 230 blocks are loaded.
        For isg As Integer = 0 To 229
            For iW As Integer = 0 To Le_Wyck(isg).Nb_Wyck - 1
                For iEq As Integer = 0 To Le_Wyck(isg).Multi(iW) - 1
                    ' Every string goes through the parser, so any token it does not recognise is
                    ' reported by message box at load time.
                    Decortique_sym(Le_Wyck(isg).Equi(iW).Txt(iEq))
                Next iEq
            Next iW
        Next isg

        ' The reader is closed only after the parsing pass. That pass works on the stored strings
        ' and does not read the file.
        lecture.Close()

    End Sub
End Module
