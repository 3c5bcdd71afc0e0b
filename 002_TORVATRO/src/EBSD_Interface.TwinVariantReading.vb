' Builds per-variant geometry for the twin family picked in CB_Ideal and keeps it in the form's
' public arrays. read_twin_variant fills a string table of plane and direction indices for the
' chosen family. It then turns each row into unit Cartesian plane normals (sn3) and directions
' (sg3). For hcp families it also builds four-index forms (sn4, sg4) and axes (rot3), scaled by
' the c/a ratio of the first loaded phase. A CB_Ideal selection change reruns the reading, and
' Button25 reruns it just before genere_twin_variant, so that routine starts on arrays built for
' the current selection.
Imports System.Math

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Axis per variant in Cartesian form, one row per variant (0 to nbSS-1). Only hcp families
    ''' fill it; it is not normalized, so its length follows the rot4 indices.
    ''' </summary>
    Public rot3(,) As Single
    ''' <summary>
    ''' Unit plane normal per variant, rows 0 to nbSS-1, normalized at the end of read_twin_variant.
    ''' </summary>
    Public sn3(,) As Single
    ''' <summary>
    ''' Unit direction per variant, rows 0 to nbSS-1, normalized like sn3.
    ''' </summary>
    Public sg3(,) As Single
    ''' <summary>
    ''' Centre of the angle window read_twin_variant writes to the NumericUpDown controls. Only some
    ''' cases assign it, and the other cases keep the value from an earlier call.
    ''' </summary>
    Public alfa_twin_fam As Single
    ''' <summary>
    ''' Number of variants in the current family, and the row count of every per-variant array.
    ''' </summary>
    Public nbSS As Integer

    ''' <summary>
    ''' Four-index axis per variant, with the fourth index always 0 in the rows that are set. It is
    ''' re-created zero-filled by each hcp case, so a case that assigns no rows leaves every axis at
    ''' zero.
    ''' </summary>
    Public rot4(,) As Single
    ''' <summary>
    ''' Four-index plane (h, k, i, l) with i = -(h+k). It has nbSS+1 rows because the ReDim bound is
    ''' inclusive, and only rows 0 to nbSS-1 are written.
    ''' </summary>
    Public sn4(,) As Single
    ''' <summary>
    ''' Four-index direction (u, v, t, w) with t = -(u+v), sized and filled like sn4.
    ''' </summary>
    Public sg4(,) As Single


    ''' <summary>
    ''' Runs the selected family's Select Case to fill twinname, then one loop converts each row
    ''' into the public arrays. hcp rows go through the four-index conversion, and the others use
    ''' their indices as Cartesian components. fullmap = True also resets the angle and tolerance
    ''' controls around alfa_twin_fam.
    ''' </summary>
    Private Sub read_twin_variant(ByVal fullmap As Boolean)
        Dim twinname(,) As String
        Dim twin_nameTotal() As String
        Dim hcp As Boolean
        hcp = False
        ' Reset so that a selection matching no Case leaves nbSS at 0; the per-variant arrays then
        ' come out empty and the conversion loop never runs.
        nbSS = 0
        Dim id() As slipsystem
        Dim d As Single
        Dim sqrt3 As Single

        ' ListView.Clear drops both the items and the columns of ListView2.
        ListView2.Clear()

        Dim ratio_c_a As Single

        Select Case CStr(CB_Ideal.SelectedItem)

            Case "(332)<113>Twin"
                nbSS = 12
                ' Columns hold one token each: 1 "(", 2 to 4 plane indices, 5 ")", 6 "<", 7 to 9
                ' direction indices, 10 ">". Columns 0 and 11 and row nbSS stay Nothing.
                ReDim twinname(nbSS, 11)
                twinname(0, 1) = "(" : twinname(0, 2) = "3" : twinname(0, 3) = "3" : twinname(0, 4) = "-2" : twinname(0, 5) = ")"

                twinname(0, 6) = "<" : twinname(0, 7) = "1" : twinname(0, 8) = "1" : twinname(0, 9) = "3" : twinname(0, 10) = ">"

                twinname(1, 1) = "(" : twinname(1, 2) = "-3" : twinname(1, 3) = "3" : twinname(1, 4) = "2" : twinname(1, 5) = ")"

                twinname(1, 6) = "<" : twinname(1, 7) = "-1" : twinname(1, 8) = "1" : twinname(1, 9) = "-3" : twinname(1, 10) = ">"

                twinname(2, 1) = "(" : twinname(2, 2) = "-3" : twinname(2, 3) = "-3" : twinname(2, 4) = "-2" : twinname(2, 5) = ")"

                twinname(2, 6) = "<" : twinname(2, 7) = "-1" : twinname(2, 8) = "-1" : twinname(2, 9) = "3" : twinname(2, 10) = ">"

                twinname(3, 1) = "(" : twinname(3, 2) = "3" : twinname(3, 3) = "-3" : twinname(3, 4) = "2" : twinname(3, 5) = ")"

                twinname(3, 6) = "<" : twinname(3, 7) = "1" : twinname(3, 8) = "-1" : twinname(3, 9) = "-3" : twinname(3, 10) = ">"

                twinname(4, 1) = "(" : twinname(4, 2) = "3" : twinname(4, 3) = "-2" : twinname(4, 4) = "3" : twinname(4, 5) = ")"

                twinname(4, 6) = "<" : twinname(4, 7) = "1" : twinname(4, 8) = "3" : twinname(4, 9) = "1" : twinname(4, 10) = ">"

                twinname(5, 1) = "(" : twinname(5, 2) = "-3" : twinname(5, 3) = "-2" : twinname(5, 4) = "-3" : twinname(5, 5) = ")"

                twinname(5, 6) = "<" : twinname(5, 7) = "-1" : twinname(5, 8) = "3" : twinname(5, 9) = "-1" : twinname(5, 10) = ">"

                twinname(6, 1) = "(" : twinname(6, 2) = "-3" : twinname(6, 3) = "2" : twinname(6, 4) = "3" : twinname(6, 5) = ")"

                twinname(6, 6) = "<" : twinname(6, 7) = "-1" : twinname(6, 8) = "-3" : twinname(6, 9) = "1" : twinname(6, 10) = ">"

                twinname(7, 1) = "(" : twinname(7, 2) = "3" : twinname(7, 3) = "2" : twinname(7, 4) = "-3" : twinname(7, 5) = ")"

                twinname(7, 6) = "<" : twinname(7, 7) = "1" : twinname(7, 8) = "-3" : twinname(7, 9) = "-1" : twinname(7, 10) = ">"

                twinname(8, 1) = "(" : twinname(8, 2) = "-2" : twinname(8, 3) = "3" : twinname(8, 4) = "3" : twinname(8, 5) = ")"

                twinname(8, 6) = "<" : twinname(8, 7) = "3" : twinname(8, 8) = "1" : twinname(8, 9) = "1" : twinname(8, 10) = ">"

                twinname(9, 1) = "(" : twinname(9, 2) = "2" : twinname(9, 3) = "3" : twinname(9, 4) = "-3" : twinname(9, 5) = ")"

                twinname(9, 6) = "<" : twinname(9, 7) = "-3" : twinname(9, 8) = "1" : twinname(9, 9) = "-1" : twinname(9, 10) = ">"

                twinname(10, 1) = "(" : twinname(10, 2) = "2" : twinname(10, 3) = "-3" : twinname(10, 4) = "3" : twinname(10, 5) = ")"

                twinname(10, 6) = "<" : twinname(10, 7) = "-3" : twinname(10, 8) = "-1" : twinname(10, 9) = "1" : twinname(10, 10) = ">"

                twinname(11, 1) = "(" : twinname(11, 2) = "-2" : twinname(11, 3) = "-3" : twinname(11, 4) = "-3" : twinname(11, 5) = ")"

                twinname(11, 6) = "<" : twinname(11, 7) = "3" : twinname(11, 8) = "-1" : twinname(11, 9) = "-1" : twinname(11, 10) = ">"


            ' hcp rows store only three indices (h, k, l) and (u, v, w). The redundant third
            ' Miller-Bravais index is derived later in the loop, so "(10.2)" is stored as "1",
            ' "0", "2".
            Case "(10.2)<10.1> hcp"
                hcp = True
                nbSS = 6
                ReDim twinname(nbSS, 11)
                ReDim twin_nameTotal(nbSS)
                ReDim rot4(nbSS, 3)

                twinname(0, 1) = "(" : twinname(0, 2) = "1" : twinname(0, 3) = "0" : twinname(0, 4) = "2" : twinname(0, 5) = ")"

                twinname(0, 6) = "<" : twinname(0, 7) = "1" : twinname(0, 8) = "0" : twinname(0, 9) = "-1" : twinname(0, 10) = ">"

                twinname(1, 1) = "(" : twinname(1, 2) = "0" : twinname(1, 3) = "1" : twinname(1, 4) = "2" : twinname(1, 5) = ")"

                twinname(1, 6) = "<" : twinname(1, 7) = "0" : twinname(1, 8) = "1" : twinname(1, 9) = "-1" : twinname(1, 10) = ">"

                twinname(2, 1) = "(" : twinname(2, 2) = "-1" : twinname(2, 3) = "1" : twinname(2, 4) = "2" : twinname(2, 5) = ")"

                twinname(2, 6) = "<" : twinname(2, 7) = "-1" : twinname(2, 8) = "1" : twinname(2, 9) = "-1" : twinname(2, 10) = ">"

                twinname(3, 1) = "(" : twinname(3, 2) = "-1" : twinname(3, 3) = "0" : twinname(3, 4) = "2" : twinname(3, 5) = ")"

                twinname(3, 6) = "<" : twinname(3, 7) = "-1" : twinname(3, 8) = "0" : twinname(3, 9) = "-1" : twinname(3, 10) = ">"

                twinname(4, 1) = "(" : twinname(4, 2) = "0" : twinname(4, 3) = "-1" : twinname(4, 4) = "2" : twinname(4, 5) = ")"

                twinname(4, 6) = "<" : twinname(4, 7) = "0" : twinname(4, 8) = "-1" : twinname(4, 9) = "-1" : twinname(4, 10) = ">"

                twinname(5, 1) = "(" : twinname(5, 2) = "1" : twinname(5, 3) = "-1" : twinname(5, 4) = "2" : twinname(5, 5) = ")"

                twinname(5, 6) = "<" : twinname(5, 7) = "1" : twinname(5, 8) = "-1" : twinname(5, 9) = "-1" : twinname(5, 10) = ">"

                ' Row 0 (2, -1, -1, 0) becomes rot4dir1 = 2*2 + (-1) = 3 and rot4dir2 = 2*(-1) + 2
                ' = 0 in the loop below.
                rot4(0, 0) = 2 : rot4(0, 1) = -1 : rot4(0, 2) = -1 : rot4(0, 3) = 0
                rot4(1, 0) = -2 : rot4(1, 1) = 1 : rot4(1, 2) = 1 : rot4(1, 3) = 0
                rot4(2, 0) = 1 : rot4(2, 1) = -2 : rot4(2, 2) = 1 : rot4(2, 3) = 0
                rot4(3, 0) = -1 : rot4(3, 1) = 2 : rot4(3, 2) = -1 : rot4(3, 3) = 0
                rot4(4, 0) = 1 : rot4(4, 1) = 1 : rot4(4, 2) = -2 : rot4(4, 3) = 0
                rot4(5, 0) = -1 : rot4(5, 1) = -1 : rot4(5, 2) = 2 : rot4(5, 3) = 0


                ' With fullmap set, this gives an angle window of 81.4 to 91.4 and a tolerance of
                ' 5.
                alfa_twin_fam = 86.4
                For ii As Integer = 0 To nbSS - 1
                    For jj As Integer = 0 To 11
                        ' VB string + treats Nothing as empty, so the unused columns add nothing.
                        ' Row 0 becomes "(102)<10-1>".
                        twin_nameTotal(ii) = twin_nameTotal(ii) + twinname(ii, jj)
                    Next
                Next


            ' This case assigns no rot4 rows and no alfa_twin_fam. rot4 stays all zero from the
            ' ReDim, and alfa_twin_fam keeps its previous value.
            Case "(11.1)<11.6> hcp"
                hcp = True
                nbSS = 6
                ReDim twinname(nbSS, 11)
                ReDim twin_nameTotal(nbSS)
                ReDim rot4(nbSS, 3)

                twinname(0, 1) = "(" : twinname(0, 2) = "1" : twinname(0, 3) = "1" : twinname(0, 4) = "1" : twinname(0, 5) = ")"

                twinname(0, 6) = "<" : twinname(0, 7) = "-1" : twinname(0, 8) = "-1" : twinname(0, 9) = "6" : twinname(0, 10) = ">"

                twinname(1, 1) = "(" : twinname(1, 2) = "2" : twinname(1, 3) = "-1" : twinname(1, 4) = "1" : twinname(1, 5) = ")"

                twinname(1, 6) = "<" : twinname(1, 7) = "-2" : twinname(1, 8) = "1" : twinname(1, 9) = "6" : twinname(1, 10) = ">"

                twinname(2, 1) = "(" : twinname(2, 2) = "1" : twinname(2, 3) = "-2" : twinname(2, 4) = "1" : twinname(2, 5) = ")"

                twinname(2, 6) = "<" : twinname(2, 7) = "-1" : twinname(2, 8) = "2" : twinname(2, 9) = "6" : twinname(2, 10) = ">"

                twinname(3, 1) = "(" : twinname(3, 2) = "-1" : twinname(3, 3) = "-1" : twinname(3, 4) = "1" : twinname(3, 5) = ")"

                twinname(3, 6) = "<" : twinname(3, 7) = "1" : twinname(3, 8) = "1" : twinname(3, 9) = "6" : twinname(3, 10) = ">"

                twinname(4, 1) = "(" : twinname(4, 2) = "-2" : twinname(4, 3) = "1" : twinname(4, 4) = "1" : twinname(4, 5) = ")"

                twinname(4, 6) = "<" : twinname(4, 7) = "2" : twinname(4, 8) = "-1" : twinname(4, 9) = "6" : twinname(4, 10) = ">"

                twinname(5, 1) = "(" : twinname(5, 2) = "-1" : twinname(5, 3) = "2" : twinname(5, 4) = "1" : twinname(5, 5) = ")"

                twinname(5, 6) = "<" : twinname(5, 7) = "1" : twinname(5, 8) = "-2" : twinname(5, 9) = "6" : twinname(5, 10) = ">"

                For ii As Integer = 0 To nbSS - 1
                    For jj As Integer = 0 To 11
                        twin_nameTotal(ii) = twin_nameTotal(ii) + twinname(ii, jj)
                    Next
                Next

            ' The axes here are two-index differences, such as (1, -1, 0, 0), unlike the (2, -1,
            ' -1, 0) style of the (10.2) family.
            Case "(11.2)<11.3> hcp"
                hcp = True
                nbSS = 6
                ReDim twinname(nbSS, 11)
                ReDim twin_nameTotal(nbSS)
                ReDim rot4(nbSS, 3)

                twinname(0, 1) = "(" : twinname(0, 2) = "-1" : twinname(0, 3) = "-1" : twinname(0, 4) = "2" : twinname(0, 5) = ")"

                twinname(0, 6) = "<" : twinname(0, 7) = "-1" : twinname(0, 8) = "-1" : twinname(0, 9) = "-3" : twinname(0, 10) = ">"

                twinname(1, 1) = "(" : twinname(1, 2) = "-2" : twinname(1, 3) = "1" : twinname(1, 4) = "2" : twinname(1, 5) = ")"

                twinname(1, 6) = "<" : twinname(1, 7) = "-2" : twinname(1, 8) = "1" : twinname(1, 9) = "-3" : twinname(1, 10) = ">"

                twinname(2, 1) = "(" : twinname(2, 2) = "-1" : twinname(2, 3) = "2" : twinname(2, 4) = "2" : twinname(2, 5) = ")"

                twinname(2, 6) = "<" : twinname(2, 7) = "-1" : twinname(2, 8) = "2" : twinname(2, 9) = "-3" : twinname(2, 10) = ">"

                twinname(3, 1) = "(" : twinname(3, 2) = "1" : twinname(3, 3) = "1" : twinname(3, 4) = "2" : twinname(3, 5) = ")"

                twinname(3, 6) = "<" : twinname(3, 7) = "1" : twinname(3, 8) = "1" : twinname(3, 9) = "-3" : twinname(3, 10) = ">"

                twinname(4, 1) = "(" : twinname(4, 2) = "2" : twinname(4, 3) = "-1" : twinname(4, 4) = "2" : twinname(4, 5) = ")"

                twinname(4, 6) = "<" : twinname(4, 7) = "2" : twinname(4, 8) = "-1" : twinname(4, 9) = "-3" : twinname(4, 10) = ">"

                twinname(5, 1) = "(" : twinname(5, 2) = "1" : twinname(5, 3) = "-2" : twinname(5, 4) = "2" : twinname(5, 5) = ")"

                twinname(5, 6) = "<" : twinname(5, 7) = "1" : twinname(5, 8) = "-2" : twinname(5, 9) = "-3" : twinname(5, 10) = ">"

                rot4(0, 0) = 1 : rot4(0, 1) = -1 : rot4(0, 2) = 0 : rot4(0, 3) = 0
                rot4(1, 0) = 0 : rot4(1, 1) = 1 : rot4(1, 2) = -1 : rot4(1, 3) = 0
                rot4(2, 0) = 1 : rot4(2, 1) = 0 : rot4(2, 2) = -1 : rot4(2, 3) = 0
                rot4(3, 0) = 1 : rot4(3, 1) = -1 : rot4(3, 2) = 0 : rot4(3, 3) = 0
                rot4(4, 0) = 0 : rot4(4, 1) = 1 : rot4(4, 2) = -1 : rot4(4, 3) = 0
                rot4(5, 0) = 1 : rot4(5, 1) = 0 : rot4(5, 2) = -1 : rot4(5, 3) = 0

                ' With fullmap set, the window becomes 59.62 to 69.62.
                alfa_twin_fam = 64.62
                For ii As Integer = 0 To nbSS - 1
                    For jj As Integer = 0 To 11
                        twin_nameTotal(ii) = twin_nameTotal(ii) + twinname(ii, jj)
                    Next
                Next

            Case "(10.1)<10.2> hcp"
                hcp = True
                nbSS = 6
                ReDim twinname(nbSS, 11)
                ReDim twin_nameTotal(nbSS)
                ReDim rot4(nbSS, 3)

                twinname(0, 1) = "(" : twinname(0, 2) = "1" : twinname(0, 3) = "0" : twinname(0, 4) = "1" : twinname(0, 5) = ")"

                twinname(0, 6) = "<" : twinname(0, 7) = "1" : twinname(0, 8) = "0" : twinname(0, 9) = "-2" : twinname(0, 10) = ">"

                twinname(1, 1) = "(" : twinname(1, 2) = "0" : twinname(1, 3) = "1" : twinname(1, 4) = "1" : twinname(1, 5) = ")"

                twinname(1, 6) = "<" : twinname(1, 7) = "0" : twinname(1, 8) = "1" : twinname(1, 9) = "-2" : twinname(1, 10) = ">"

                twinname(2, 1) = "(" : twinname(2, 2) = "-1" : twinname(2, 3) = "1" : twinname(2, 4) = "1" : twinname(2, 5) = ")"

                twinname(2, 6) = "<" : twinname(2, 7) = "-1" : twinname(2, 8) = "1" : twinname(2, 9) = "-2" : twinname(2, 10) = ">"

                twinname(3, 1) = "(" : twinname(3, 2) = "-1" : twinname(3, 3) = "0" : twinname(3, 4) = "1" : twinname(3, 5) = ")"

                twinname(3, 6) = "<" : twinname(3, 7) = "-1" : twinname(3, 8) = "0" : twinname(3, 9) = "-2" : twinname(3, 10) = ">"

                twinname(4, 1) = "(" : twinname(4, 2) = "0" : twinname(4, 3) = "-1" : twinname(4, 4) = "1" : twinname(4, 5) = ")"

                twinname(4, 6) = "<" : twinname(4, 7) = "0" : twinname(4, 8) = "-1" : twinname(4, 9) = "-2" : twinname(4, 10) = ">"

                twinname(5, 1) = "(" : twinname(5, 2) = "1" : twinname(5, 3) = "-1" : twinname(5, 4) = "1" : twinname(5, 5) = ")"

                twinname(5, 6) = "<" : twinname(5, 7) = "1" : twinname(5, 8) = "-1" : twinname(5, 9) = "-2" : twinname(5, 10) = ">"

                For ii As Integer = 0 To nbSS - 1
                    For jj As Integer = 0 To 11
                        twin_nameTotal(ii) = twin_nameTotal(ii) + twinname(ii, jj)
                    Next
                Next


            Case "(10.3)<30.2> hcp"
                hcp = True
                nbSS = 6
                ReDim twinname(nbSS, 11)
                ReDim twin_nameTotal(nbSS)
                ReDim rot4(nbSS, 3)

                twinname(0, 1) = "(" : twinname(0, 2) = "1" : twinname(0, 3) = "0" : twinname(0, 4) = "3" : twinname(0, 5) = ")"

                twinname(0, 6) = "<" : twinname(0, 7) = "3" : twinname(0, 8) = "0" : twinname(0, 9) = "-2" : twinname(0, 10) = ">"

                twinname(1, 1) = "(" : twinname(1, 2) = "0" : twinname(1, 3) = "1" : twinname(1, 4) = "3" : twinname(1, 5) = ")"

                twinname(1, 6) = "<" : twinname(1, 7) = "0" : twinname(1, 8) = "3" : twinname(1, 9) = "-2" : twinname(1, 10) = ">"

                twinname(2, 1) = "(" : twinname(2, 2) = "-1" : twinname(2, 3) = "1" : twinname(2, 4) = "3" : twinname(2, 5) = ")"

                twinname(2, 6) = "<" : twinname(2, 7) = "-3" : twinname(2, 8) = "3" : twinname(2, 9) = "-2" : twinname(2, 10) = ">"

                twinname(3, 1) = "(" : twinname(3, 2) = "-1" : twinname(3, 3) = "0" : twinname(3, 4) = "3" : twinname(3, 5) = ")"

                twinname(3, 6) = "<" : twinname(3, 7) = "-3" : twinname(3, 8) = "0" : twinname(3, 9) = "-2" : twinname(3, 10) = ">"

                twinname(4, 1) = "(" : twinname(4, 2) = "0" : twinname(4, 3) = "-1" : twinname(4, 4) = "3" : twinname(4, 5) = ")"

                twinname(4, 6) = "<" : twinname(4, 7) = "0" : twinname(4, 8) = "-3" : twinname(4, 9) = "-2" : twinname(4, 10) = ">"

                twinname(5, 1) = "(" : twinname(5, 2) = "1" : twinname(5, 3) = "-1" : twinname(5, 4) = "3" : twinname(5, 5) = ")"

                twinname(5, 6) = "<" : twinname(5, 7) = "3" : twinname(5, 8) = "-3" : twinname(5, 9) = "-2" : twinname(5, 10) = ">"

                For ii As Integer = 0 To nbSS - 1
                    For jj As Integer = 0 To 11
                        twin_nameTotal(ii) = twin_nameTotal(ii) + twinname(ii, jj)
                    Next
                Next


        End Select

        ' Rebuilt on every call, so rows from a larger earlier family never survive into a smaller
        ' one.
        ReDim sn4(nbSS, 3)
        ReDim sg4(nbSS, 3)

        ' Sized with nbSS-1 so there is exactly one row per variant. ReDim zero-fills rot3, which
        ' stays zero for non-hcp families.
        ReDim rot3(nbSS - 1, 2)
        ReDim sn3(nbSS - 1, 2)
        ReDim sg3(nbSS - 1, 2)
        ReDim id(nbSS - 1)
        sqrt3 = Sqrt(3)

        ' Only the hcp conversions use this ratio, where it scales the c-axis component; it is
        ' read for every family.
        ratio_c_a = lo_EBSD.les_phases(0).latt_c / lo_EBSD.les_phases(0).latt_a
        For ii As Integer = 0 To nbSS - 1
            ' The string tokens are converted implicitly to numbers for the arithmetic. For (3, 3,
            ' -2), d = sqrt(22) ≈ 4.690, giving id.h ≈ 0.640.
            d = Sqrt(twinname(ii, 2) * twinname(ii, 2) + twinname(ii, 3) * twinname(ii, 3) + twinname(ii, 4) * twinname(ii, 4))
            id(ii).h = twinname(ii, 2) / d
            id(ii).k = twinname(ii, 3) / d
            id(ii).l = twinname(ii, 4) / d

            d = Sqrt(twinname(ii, 7) * twinname(ii, 7) + twinname(ii, 8) * twinname(ii, 8) + twinname(ii, 9) * twinname(ii, 9))
            id(ii).u = twinname(ii, 7) / d
            id(ii).v = twinname(ii, 8) / d
            id(ii).w = twinname(ii, 9) / d
            ' hcp rows are taken from three-index to four-index form, then to Cartesian
            ' coordinates with x along the first basal axis direction, y in the basal plane and z
            ' along c.
            If hcp = True Then
                sg4(ii, 0) = twinname(ii, 7)
                sg4(ii, 1) = twinname(ii, 8)
                ' Completes the Miller-Bravais direction. The stored <1 0 -1> becomes (1, 0, -1,
                ' -1).
                sg4(ii, 2) = -twinname(ii, 7) - twinname(ii, 8)
                sg4(ii, 3) = twinname(ii, 9)

                sn4(ii, 0) = twinname(ii, 2)
                sn4(ii, 1) = twinname(ii, 3)
                ' The same rule for the plane: stored (1 0 2) becomes (1, 0, -1, 2).
                sn4(ii, 2) = -twinname(ii, 2) - twinname(ii, 3)
                sn4(ii, 3) = twinname(ii, 4)

                ' Worked example, taking c/a = 1.6: plane (1, 0, -1, 2) gives (√3·2/2, 0, 1.6·2) =
                ' (1.732, 0, 3.2). After the division by n1 ≈ 3.639 it becomes about (0.476, 0,
                ' 0.879).
                sn3(ii, 0) = sqrt3 * (sn4(ii, 0) - sn4(ii, 2)) / 2
                sn3(ii, 1) = 3 * sn4(ii, 1) / 2
                sn3(ii, 2) = ratio_c_a * sn4(ii, 3)

                ' Directions use the same formula as planes. <1, 0, -1, -1> with c/a = 1.6 gives
                ' (1.732, 0, -1.6) before normalization.
                sg3(ii, 0) = sqrt3 * (sg4(ii, 0) - sg4(ii, 2)) / 2
                sg3(ii, 1) = 3 * sg4(ii, 1) / 2
                sg3(ii, 2) = ratio_c_a * sg4(ii, 3)

                ' The first two four-index components are folded into two basal coefficients, and
                ' the third component is not read. Row (2, -1, -1, 0) gives rot4dir1 = 3 and
                ' rot4dir2 = 0.
                Dim rot4dir1 As Single = 2 * rot4(ii, 0) + rot4(ii, 1)
                Dim rot4dir2 As Single = 2 * rot4(ii, 1) + rot4(ii, 0)
                Dim rot4dir4 As Single = rot4(ii, 3)

                ' The radio button selects which of two basal conventions is used for the axis.
                ' For rot4dir1 = 3 and rot4dir2 = 0, checked gives (3√3 ≈ 5.196, 0, 0), and
                ' unchecked gives (4.5, 3√3/2 ≈ 2.598, 0).
                If RB_x_in_a.Checked = True Then
                    rot3(ii, 0) = (2 * rot4dir1 + rot4dir2) * Sqrt(3) / 2
                    rot3(ii, 1) = 3 / 2 * rot4dir2
                    rot3(ii, 2) = rot4dir4 * lo_EBSD.les_phases(0).latt_c / lo_EBSD.les_phases(0).latt_a


                Else
                    rot3(ii, 0) = 3 / 2 * rot4dir1
                    rot3(ii, 1) = (2 * rot4dir2 + rot4dir1) * Sqrt(3) / 2
                    rot3(ii, 2) = rot4dir4 * lo_EBSD.les_phases(0).latt_c / lo_EBSD.les_phases(0).latt_a

                End If

            Else
                ' Outside the hcp branch the stored indices are used directly as Cartesian
                ' components, and only the normalization below changes them.
                sn3(ii, 0) = twinname(ii, 2)
                sn3(ii, 1) = twinname(ii, 3)
                sn3(ii, 2) = twinname(ii, 4)
                sg3(ii, 0) = twinname(ii, 7)
                sg3(ii, 1) = twinname(ii, 8)
                sg3(ii, 2) = twinname(ii, 9)
            End If

            ' Single division does not throw, so a zero-length row would give NaN components
            ' rather than an exception. Every row listed above has nonzero length.
            Dim n1 As Single = Math.Sqrt(sn3(ii, 0) ^ 2 + sn3(ii, 1) ^ 2 + sn3(ii, 2) ^ 2)
            Dim n2 As Single = Math.Sqrt(sg3(ii, 0) ^ 2 + sg3(ii, 1) ^ 2 + sg3(ii, 2) ^ 2)

            sn3(ii, 0) = sn3(ii, 0) / n1
            sn3(ii, 1) = sn3(ii, 1) / n1
            sn3(ii, 2) = sn3(ii, 2) / n1
            sg3(ii, 0) = sg3(ii, 0) / n2
            sg3(ii, 1) = sg3(ii, 1) / n2
            sg3(ii, 2) = sg3(ii, 2) / n2

            ' NumericUpDown.Value throws ArgumentOutOfRangeException if the value lies outside the
            ' control's Minimum and Maximum. The same three values are written on every pass of
            ' the loop.
            If fullmap = True Then
                NUD_Twin_Variant_AngMin.Value = alfa_twin_fam - 5
                NUD_Twin_Variant_AngMax.Value = alfa_twin_fam + 5
                NUD_Twin_Variant_diso_axe_tol.Value = 5
            End If

        Next

    End Sub

    ''' <summary>
    ''' Re-reads the family on each selection change. The argument 0 converts to False, so the angle
    ''' controls are left alone, and any exception, such as an unloaded phase list, is swallowed.
    ''' </summary>
    Private Sub CB_Ideal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Ideal.SelectedIndexChanged
        Try
            read_twin_variant(0)
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' ItemSelectionChanged fires for deselection as well as selection; only a selection opens the
    ''' colour dialog for that item.
    ''' </summary>
    Private Sub ListView2_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView2.ItemSelectionChanged
        Dim indice_item As Integer
        indice_item = e.ItemIndex
        ' ColorDialog1.Color is applied only when the dialog returns OK.
        If e.IsSelected AndAlso ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ListView2.Items(indice_item).ForeColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Closes Components_EBSD and rebuilds the arrays for the current CB_Ideal item before
    ''' genere_twin_variant runs. Unlike the selection handler, no Try wraps these calls, so an
    ''' exception from either one reaches the caller.
    ''' </summary>
    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        Components_EBSD.Close()
        read_twin_variant(0)


        ' Runs only after read_twin_variant returns, so it starts with nbSS and the arrays set for
        ' the current family.
        genere_twin_variant()

    End Sub

End Class
