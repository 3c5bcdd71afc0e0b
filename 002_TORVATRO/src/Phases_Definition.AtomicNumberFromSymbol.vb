' Converts a chemical element symbol into its atomic number, as one part of the Phases_Definition
' form class. Z_from_Symbol holds every element from H (1) to Og (118) in a single Select Case,
' with each symbol appearing once. It sets its result by assigning to the function name rather
' than with Return. It keeps no state and needs no call order, so code in the form can call it at
' any time, and a symbol it does not recognise comes back as 0.
Partial Public Class Phases_Definition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Matches on exact string equality only, and the input is not trimmed, so ' Fe' or 'Fe '
    ''' returns 0. Under VB's default binary Option Compare the match is also case-sensitive, so
    ''' 'fe' and 'FE' return 0 while 'Fe' returns 26. A text-compare setting for the project would
    ''' change that. Nothing or an empty string matches no Case and also yields 0.
    ''' </summary>
    Public Function Z_from_Symbol(symbol As String) As Integer
        ' Setting 0 before the Select means a symbol that matches no Case keeps this value. Real
        ' atomic numbers here run from 1 to 118, so 0 cannot be mistaken for a found element.
        Z_from_Symbol = 0
        ' The Cases are in no particular order. That does not matter because every symbol is
        ' distinct, so at most one Case can match and the order never changes the answer. When
        ' adding or correcting an entry, search for the symbol rather than relying on its
        ' position, and keep each symbol unique: Select Case takes the first match, so a later
        ' duplicate Case would be silently ignored.
        Select Case symbol
            Case "Cu"
                Z_from_Symbol = 29
            Case "Te"
                Z_from_Symbol = 52
            Case "Rb"
                Z_from_Symbol = 37
            Case "Ce"
                Z_from_Symbol = 58
            Case "Tl"
                Z_from_Symbol = 81
            Case "Dy"
                Z_from_Symbol = 66
            Case "Ho"
                Z_from_Symbol = 67
            Case "Rn"
                Z_from_Symbol = 86
            Case "Am"
                Z_from_Symbol = 95
            Case "Md"
                Z_from_Symbol = 101
            Case "Al"
                Z_from_Symbol = 13
            Case "Zn"
                Z_from_Symbol = 30
            Case "Sr"
                Z_from_Symbol = 38
            Case "Pm"
                Z_from_Symbol = 61
            Case "Au"
                Z_from_Symbol = 79
            Case "Hg"
                Z_from_Symbol = 80
            Case "Os"
                Z_from_Symbol = 76
            Case "Pb"
                Z_from_Symbol = 82
            Case "Th"
                Z_from_Symbol = 90
            Case "Cf"
                Z_from_Symbol = 98
            Case "Rf"
                Z_from_Symbol = 104
            Case "Hs"
                Z_from_Symbol = 108
            Case "Lv"
                Z_from_Symbol = 116
            ' Comparing whole strings keeps one-letter symbols apart from two-letter ones that
            ' start with the same letter. 'C' gives 6 here, while 'Cu', 'Ca' and 'Cl' reach their
            ' own Cases (29, 20 and 17) and never this one.
            Case "C"
                Z_from_Symbol = 6
            Case "Mo"
                Z_from_Symbol = 42
            Case "Sc"
                Z_from_Symbol = 21
            Case "Ge"
                Z_from_Symbol = 32
            Case "I"
                Z_from_Symbol = 53
            Case "Hf"
                Z_from_Symbol = 72
            Case "Lu"
                Z_from_Symbol = 71
            Case "Cs"
                Z_from_Symbol = 55
            Case "Pr"
                Z_from_Symbol = 59
            Case "Eu"
                Z_from_Symbol = 63
            Case "Re"
                Z_from_Symbol = 75
            Case "Bi"
                Z_from_Symbol = 83
            Case "Lr"
                Z_from_Symbol = 103
            Case "Db"
                Z_from_Symbol = 105
            Case "Nh"
                Z_from_Symbol = 113
            Case "Ds"
                Z_from_Symbol = 110
            Case "F"
                Z_from_Symbol = 9
            Case "Mn"
                Z_from_Symbol = 25
            Case "Ar"
                Z_from_Symbol = 18
            Case "Ne"
                Z_from_Symbol = 10
            Case "Xe"
                Z_from_Symbol = 54
            Case "Nb"
                Z_from_Symbol = 41
            Case "Ta"
                Z_from_Symbol = 73
            Case "Gd"
                Z_from_Symbol = 64
            Case "Tb"
                Z_from_Symbol = 65
            Case "Ra"
                Z_from_Symbol = 88
            Case "Es"
                Z_from_Symbol = 99
            Case "P"
                Z_from_Symbol = 15
            Case "Na"
                Z_from_Symbol = 11
            Case "Ti"
                Z_from_Symbol = 22
            Case "V"
                Z_from_Symbol = 23
            Case "Be"
                Z_from_Symbol = 4
            Case "He"
                Z_from_Symbol = 2
            Case "Bk"
                Z_from_Symbol = 97
            Case "No"
                Z_from_Symbol = 102
            Case "Fl"
                Z_from_Symbol = 114
            Case "Mc"
                Z_from_Symbol = 115
            Case "Cn"
                Z_from_Symbol = 112
            Case "Og"
                Z_from_Symbol = 118
            Case "N"
                Z_from_Symbol = 7
            Case "Si"
                Z_from_Symbol = 14
            Case "Mg"
                Z_from_Symbol = 12
            ' 'H' returns 1, the lowest value in the table. 'He', 'Hg', 'Hf', 'Ho' and 'Hs' are
            ' separate entries (2, 80, 72, 67 and 108) and cannot fall into this Case.
            Case "H"
                Z_from_Symbol = 1
            Case "Ca"
                Z_from_Symbol = 20
            Case "Zr"
                Z_from_Symbol = 40
            Case "Fe"
                Z_from_Symbol = 26
            Case "Kr"
                Z_from_Symbol = 36
            Case "Er"
                Z_from_Symbol = 68
            Case "Fr"
                Z_from_Symbol = 87
            Case "Fm"
                Z_from_Symbol = 100
            Case "Rg"
                Z_from_Symbol = 111
            Case "Cl"
                Z_from_Symbol = 17
            Case "Br"
                Z_from_Symbol = 35
            Case "Ga"
                Z_from_Symbol = 31
            Case "Co"
                Z_from_Symbol = 27
            Case "Pd"
                Z_from_Symbol = 46
            Case "Cd"
                Z_from_Symbol = 48
            Case "Ag"
                Z_from_Symbol = 47
            Case "La"
                Z_from_Symbol = 57
            Case "Sm"
                Z_from_Symbol = 62
            Case "Ir"
                Z_from_Symbol = 77
            Case "W"
                Z_from_Symbol = 74
            Case "Po"
                Z_from_Symbol = 84
            Case "Pa"
                Z_from_Symbol = 91
            Case "O"
                Z_from_Symbol = 8
            Case "S"
                Z_from_Symbol = 16
            Case "Ni"
                Z_from_Symbol = 28
            Case "Se"
                Z_from_Symbol = 34
            Case "As"
                Z_from_Symbol = 33
            Case "Tc"
                Z_from_Symbol = 43
            Case "Sn"
                Z_from_Symbol = 50
            Case "Y"
                Z_from_Symbol = 39
            Case "Cr"
                Z_from_Symbol = 24
            Case "Pt"
                Z_from_Symbol = 78
            Case "U"
                Z_from_Symbol = 92
            Case "Tm"
                Z_from_Symbol = 69
            Case "Ac"
                Z_from_Symbol = 89
            Case "At"
                Z_from_Symbol = 85
            Case "Sg"
                Z_from_Symbol = 106
            Case "Mt"
                Z_from_Symbol = 109
            Case "K"
                Z_from_Symbol = 19
            Case "Li"
                Z_from_Symbol = 3
            ' Like 'C' and 'H', the single letter 'B' (5) shares its first letter with several
            ' two-letter symbols (Be, Ba, Bi, Bk, Br and Bh). Each of those has its own Case and
            ' only an exact 'B' lands here.
            Case "B"
                Z_from_Symbol = 5
            Case "In"
                Z_from_Symbol = 49
            Case "Ru"
                Z_from_Symbol = 44
            Case "Rh"
                Z_from_Symbol = 45
            Case "Sb"
                Z_from_Symbol = 51
            Case "Ba"
                Z_from_Symbol = 56
            Case "Yb"
                Z_from_Symbol = 70
            Case "Nd"
                Z_from_Symbol = 60
            Case "Np"
                Z_from_Symbol = 93
            Case "Pu"
                Z_from_Symbol = 94
            Case "Cm"
                Z_from_Symbol = 96
            Case "Bh"
                Z_from_Symbol = 107
            ' Ts (117) is the last Case. After any match, control leaves the Select and the
            ' function returns the value just assigned. A symbol absent from all 118 Cases, such
            ' as a misspelt 'Xx', falls through to End Select still holding the 0 set at the
            ' start.
            Case "Ts"
                Z_from_Symbol = 117
        End Select
    End Function
End Class
