' Builds the slip or twin systems for one family label and appends them to the form's running
' lists. genere_equivalent uses a Select Case on the label to pick a hard-coded string table of
' plane and direction index triples. It turns each triple into a unit vector and also keeps it
' unscaled. Both versions go after whatever earlier components already put in toutlesSS and
' toutlesSS_non_normalises. nbSSpFam records the block size for the component numbered by nbcomp,
' and totSS records the running total. The caller must set nbcomp for the new component before
' each call and call once per component in order, because nothing here removes or replaces earlier
' entries.
Option Explicit On
Imports System.Net.Mail
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms

Partial Public Class Schmid_factor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the slip or twin systems for one family label. It appends them as unit vectors to
    ''' toutlesSS and as raw indices to toutlesSS_non_normalises, stores their count in
    ''' nbSSpFam(nbcomp - 1) and sets totSS to the new total. nbcomp must already count the
    ''' component being added and be at least 1, since its slot is nbcomp - 1. Each call only
    ''' appends, so calling it twice for the same component adds its systems twice while its count
    ''' slot is overwritten.
    ''' </summary>
    Private Sub genere_equivalent(ByVal lafamille As String)
        'Subroutine génère une famille de système de glissement à partir de la notation de Miller
        'à partir de la famille et l'orientation sélectionnées par l'utilisateur.
        '(il faut le modifier pour les autres matériaux edit 202411)
        'The subroutine generates a family of slip systems from the Miller notation
        'from selected family and orientation by the user.

        Dim nbligne As Integer
        ' String table with one row per system: column 1 "(", columns 2 to 4 the plane indices,
        ' column 5 ")", column 6 "<", columns 7 to 9 the direction indices, column 10 ">". Only
        ' columns 2 to 4 and 7 to 9 are read; the brackets and columns 0 and 11 are never used
        ' here.
        Dim tableau As String(,)
        ' Holds a vector length. It is a Single, so the Double from Math.Sqrt is rounded to about
        ' seven digits.
        Dim n1 As Single
        ' Offset of the first free slot in the shared lists.
        Dim n2 As Integer
        ' Sizes the per-component count array so that slot nbcomp - 1 exists. Preserve keeps the
        ' counts already stored for earlier components. If nbcomp is smaller than on a previous
        ' call, the later slots are dropped.
        ReDim Preserve nbSSpFam(0 To nbcomp - 1)

        ' totSS is cleared before the table is built and set only after toutlesSS has been
        ' extended, so it ends as the full length of that list.
        totSS = 0

        ' The label must match one Case exactly as written, including suffixes such as "Twin" or
        ' "tetra". There is no Case Else. An unmatched label leaves nbligne at 0 and tableau
        ' unset, both loops run zero times, and the component is recorded with 0 systems.
        Select Case lafamille

            ' Twelve rows: four planes, (1,1,-1), (1,-1,-1), (1,-1,1) and (1,1,1), each with three
            ' directions lying in it, e.g. (1,1,-1)·(1,0,1) = 1 + 0 - 1 = 0. The rows are grouped
            ' by plane.
            Case "(111)<110>"
                ' nbligne must equal the number of rows filled below. Both loops read rows 0 to
                ' nbligne - 1 only, so a smaller value drops trailing rows without notice.
                nbligne = 12
                ' VB bounds are inclusive, so this gives rows 0 to nbligne and columns 0 to 11.
                ' The row at index nbligne is left empty and never read. Every Case repeats this
                ' shape.
                ReDim tableau(nbligne, 11)

                ' Row 0 pairs plane (1,1,-1) with direction <0,1,1>, whose dot product is 0 + 1 -
                ' 1 = 0.
                tableau(0, 1) = "("
                ' Row 0 is written to toutlesSS(n2), the first slot of this component's block. For
                ' a first component that is index 0, and the rows below follow at n2 + 1 to n2 +
                ' 11.
                tableau(0, 2) = "1"
                tableau(0, 3) = "1"
                tableau(0, 4) = "-1"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "0"
                tableau(0, 8) = "1"
                tableau(0, 9) = "1"
                tableau(0, 10) = ">"

                ' Plane (1,1,-1) again, so rows 0 to 2 give three systems with the same unit
                ' normal that differ only in direction. This direction normalises to (0.70711, 0,
                ' 0.70711).
                tableau(1, 1) = "("
                tableau(1, 2) = "1"
                tableau(1, 3) = "1"
                tableau(1, 4) = "-1"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "1"
                tableau(1, 8) = "0"
                tableau(1, 9) = "1"
                tableau(1, 10) = ">"

                ' (1,1,-1)·(1,-1,0) = 1 - 1 + 0 = 0, the third direction in this plane, normalised
                ' to (0.70711, -0.70711, 0).
                tableau(2, 1) = "("
                tableau(2, 2) = "1"
                tableau(2, 3) = "1"
                tableau(2, 4) = "-1"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "1"
                tableau(2, 8) = "-1"
                tableau(2, 9) = "0"
                tableau(2, 10) = ">"

                ' The second plane group starts here: (1,-1,-1)·(0,1,-1) = 0 - 1 + 1 = 0. Dividing
                ' by √3 gives the normal (0.57735, -0.57735, -0.57735).
                tableau(3, 1) = "("
                tableau(3, 2) = "1"
                tableau(3, 3) = "-1"
                tableau(3, 4) = "-1"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "0"
                tableau(3, 8) = "1"
                tableau(3, 9) = "-1"
                tableau(3, 10) = ">"

                ' (1,-1,-1)·(1,0,1) = 1 + 0 - 1 = 0. The same direction <1,0,1> also appears in
                ' row 1, paired there with a different plane.
                tableau(4, 1) = "("
                tableau(4, 2) = "1"
                tableau(4, 3) = "-1"
                tableau(4, 4) = "-1"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "1"
                tableau(4, 8) = "0"
                tableau(4, 9) = "1"
                tableau(4, 10) = ">"

                ' (1,-1,-1)·(1,1,0) = 1 - 1 + 0 = 0, closing the second plane group at row 5.
                tableau(5, 1) = "("
                tableau(5, 2) = "1"
                tableau(5, 3) = "-1"
                tableau(5, 4) = "-1"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "1"
                tableau(5, 8) = "1"
                tableau(5, 9) = "0"
                tableau(5, 10) = ">"

                ' The third plane group starts here: (1,-1,1)·(0,1,1) = 0 - 1 + 1 = 0. Direction
                ' <0,1,1> is the same as row 0's, so rows 0 and 6 share a unit direction.
                tableau(6, 1) = "("
                tableau(6, 2) = "1"
                tableau(6, 3) = "-1"
                tableau(6, 4) = "1"
                tableau(6, 5) = ")"
                tableau(6, 6) = "<"
                tableau(6, 7) = "0"
                tableau(6, 8) = "1"
                tableau(6, 9) = "1"
                tableau(6, 10) = ">"

                ' (1,-1,1)·(1,0,-1) = 1 + 0 - 1 = 0, with the normalised direction (0.70711, 0,
                ' -0.70711).
                tableau(7, 1) = "("
                tableau(7, 2) = "1"
                tableau(7, 3) = "-1"
                tableau(7, 4) = "1"
                tableau(7, 5) = ")"
                tableau(7, 6) = "<"
                tableau(7, 7) = "1"
                tableau(7, 8) = "0"
                tableau(7, 9) = "-1"
                tableau(7, 10) = ">"

                ' (1,-1,1)·(1,1,0) = 1 - 1 + 0 = 0. The direction is the same as row 5's.
                tableau(8, 1) = "("
                tableau(8, 2) = "1"
                tableau(8, 3) = "-1"
                tableau(8, 4) = "1"
                tableau(8, 5) = ")"
                tableau(8, 6) = "<"
                tableau(8, 7) = "1"
                tableau(8, 8) = "1"
                tableau(8, 9) = "0"
                tableau(8, 10) = ">"

                ' The fourth plane group starts here: (1,1,1)·(0,1,-1) = 0 + 1 - 1 = 0. The normal
                ' is (0.57735, 0.57735, 0.57735), and the direction is the same as row 3's.
                tableau(9, 1) = "("
                tableau(9, 2) = "1"
                tableau(9, 3) = "1"
                tableau(9, 4) = "1"
                tableau(9, 5) = ")"
                tableau(9, 6) = "<"
                tableau(9, 7) = "0"
                tableau(9, 8) = "1"
                tableau(9, 9) = "-1"
                tableau(9, 10) = ">"

                ' (1,1,1)·(1,0,-1) = 0. The direction is the same as row 7's.
                tableau(10, 1) = "("
                tableau(10, 2) = "1"
                tableau(10, 3) = "1"
                tableau(10, 4) = "1"
                tableau(10, 5) = ")"
                tableau(10, 6) = "<"
                tableau(10, 7) = "1"
                tableau(10, 8) = "0"
                tableau(10, 9) = "-1"
                tableau(10, 10) = ">"

                ' Row 11 is the last one read, because the loops stop at nbligne - 1 = 11.
                ' (1,1,1)·(1,-1,0) = 0, with the same direction as row 2.
                tableau(11, 1) = "("
                tableau(11, 2) = "1"
                tableau(11, 3) = "1"
                tableau(11, 4) = "1"
                tableau(11, 5) = ")"
                tableau(11, 6) = "<"
                tableau(11, 7) = "1"
                tableau(11, 8) = "-1"
                tableau(11, 9) = "0"
                tableau(11, 10) = ">"


            ' The same four planes as "(111)<110>", with three directions each, e.g.
            ' (1,1,-1)·(-2,1,-1) = -2 + 1 + 1 = 0. Signs are kept through normalisation, so
            ' <-2,1,-1> and <2,-1,1> give opposite unit vectors. Each row must carry the intended
            ' sense.
            Case "(111)<112>"
                ' The count is the same as for "(111)<110>", so either family sets nbSSpFam(nbcomp
                ' - 1) to 12 and extends both shared lists by 12.
                nbligne = 12
                ReDim tableau(nbligne, 11)

                ' Direction <-2,1,-1> has n1 = √6 ≈ 2.4495 and normalises to about (-0.8165,
                ' 0.40825, -0.40825).
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "1"
                tableau(0, 4) = "-1"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "-2"
                tableau(0, 8) = "1"
                tableau(0, 9) = "-1"
                tableau(0, 10) = ">"

                ' (1,1,-1)·(1,1,2) = 1 + 1 - 2 = 0. The direction normalises to about (0.40825,
                ' 0.40825, 0.8165).
                tableau(1, 1) = "("
                tableau(1, 2) = "1"
                tableau(1, 3) = "1"
                tableau(1, 4) = "-1"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "1"
                tableau(1, 8) = "1"
                tableau(1, 9) = "2"
                tableau(1, 10) = ">"

                ' (1,1,-1)·(-1,2,1) = -1 + 2 - 1 = 0, the last of the three directions for plane
                ' (1,1,-1).
                tableau(2, 1) = "("
                tableau(2, 2) = "1"
                tableau(2, 3) = "1"
                tableau(2, 4) = "-1"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "-1"
                tableau(2, 8) = "2"
                tableau(2, 9) = "1"
                tableau(2, 10) = ">"


                ' Plane (1,-1,-1) starts here: (1,-1,-1)·(-2,-1,-1) = -2 + 1 + 1 = 0.
                tableau(3, 1) = "("
                tableau(3, 2) = "1"
                tableau(3, 3) = "-1"
                tableau(3, 4) = "-1"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "-2"
                tableau(3, 8) = "-1"
                tableau(3, 9) = "-1"
                tableau(3, 10) = ">"

                ' (1,-1,-1)·(1,-1,2) = 1 + 1 - 2 = 0.
                tableau(4, 1) = "("
                tableau(4, 2) = "1"
                tableau(4, 3) = "-1"
                tableau(4, 4) = "-1"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "1"
                tableau(4, 8) = "-1"
                tableau(4, 9) = "2"
                tableau(4, 10) = ">"

                ' (1,-1,-1)·(-1,-2,1) = -1 + 2 - 1 = 0, closing the group for this plane.
                tableau(5, 1) = "("
                tableau(5, 2) = "1"
                tableau(5, 3) = "-1"
                tableau(5, 4) = "-1"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "-1"
                tableau(5, 8) = "-2"
                tableau(5, 9) = "1"
                tableau(5, 10) = ">"

                ' Plane (1,-1,1) starts here: (1,-1,1)·(-2,-1,1) = -2 + 1 + 1 = 0.
                tableau(6, 1) = "("
                tableau(6, 2) = "1"
                tableau(6, 3) = "-1"
                tableau(6, 4) = "1"
                tableau(6, 5) = ")"
                tableau(6, 6) = "<"
                tableau(6, 7) = "-2"
                tableau(6, 8) = "-1"
                tableau(6, 9) = "1"
                tableau(6, 10) = ">"

                ' (1,-1,1)·(1,-1,-2) = 1 + 1 - 2 = 0.
                tableau(7, 1) = "("
                tableau(7, 2) = "1"
                tableau(7, 3) = "-1"
                tableau(7, 4) = "1"
                tableau(7, 5) = ")"
                tableau(7, 6) = "<"
                tableau(7, 7) = "1"
                tableau(7, 8) = "-1"
                tableau(7, 9) = "-2"
                tableau(7, 10) = ">"

                ' (1,-1,1)·(-1,-2,-1) = -1 + 2 - 1 = 0.
                tableau(8, 1) = "("
                tableau(8, 2) = "1"
                tableau(8, 3) = "-1"
                tableau(8, 4) = "1"
                tableau(8, 5) = ")"
                tableau(8, 6) = "<"
                tableau(8, 7) = "-1"
                tableau(8, 8) = "-2"
                tableau(8, 9) = "-1"
                tableau(8, 10) = ">"

                ' Plane (1,1,1) starts here: (1,1,1)·(-2,1,1) = -2 + 1 + 1 = 0.
                tableau(9, 1) = "("
                tableau(9, 2) = "1"
                tableau(9, 3) = "1"
                tableau(9, 4) = "1"
                tableau(9, 5) = ")"
                tableau(9, 6) = "<"
                tableau(9, 7) = "-2"
                tableau(9, 8) = "1"
                tableau(9, 9) = "1"
                tableau(9, 10) = ">"

                ' (1,1,1)·(1,1,-2) = 0. The direction normalises to about (0.40825, 0.40825,
                ' -0.8165).
                tableau(10, 1) = "("
                tableau(10, 2) = "1"
                tableau(10, 3) = "1"
                tableau(10, 4) = "1"
                tableau(10, 5) = ")"
                tableau(10, 6) = "<"
                tableau(10, 7) = "1"
                tableau(10, 8) = "1"
                tableau(10, 9) = "-2"
                tableau(10, 10) = ">"

                ' (1,1,1)·(-1,2,-1) = 0. Row 11 is the last one read for this family.
                tableau(11, 1) = "("
                tableau(11, 2) = "1"
                tableau(11, 3) = "1"
                tableau(11, 4) = "1"
                tableau(11, 5) = ")"
                tableau(11, 6) = "<"
                tableau(11, 7) = "-1"
                tableau(11, 8) = "2"
                tableau(11, 9) = "-1"
                tableau(11, 10) = ">"

            ' Six rows: the three cube planes with two directions each, e.g. (1,0,0) with <0,1,1>
            ' and <0,1,-1>. Both directions have first index 0, so they lie in the plane.
            Case "(100)<110>"
                ' Six systems. Placed after a 12-system first component, they would occupy indices
                ' 12 to 17 of toutlesSS.
                nbligne = 6
                ReDim tableau(nbligne, 11)

                ' Plane (1,0,0) already has length 1, so n1 = 1 and the unit normal equals the
                ' indices.
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "0"
                tableau(0, 4) = "0"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "0"
                tableau(0, 8) = "1"
                tableau(0, 9) = "1"
                tableau(0, 10) = ">"

                ' Same plane as row 0, with direction <0,1,-1> normalised to (0, 0.70711,
                ' -0.70711).
                tableau(1, 1) = "("
                tableau(1, 2) = "1"
                tableau(1, 3) = "0"
                tableau(1, 4) = "0"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "0"
                tableau(1, 8) = "1"
                tableau(1, 9) = "-1"
                tableau(1, 10) = ">"

                ' (0,1,0)·(1,0,1) = 0, because the plane's only nonzero index is the one the
                ' direction lacks.
                tableau(2, 1) = "("
                tableau(2, 2) = "0"
                tableau(2, 3) = "1"
                tableau(2, 4) = "0"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "1"
                tableau(2, 8) = "0"
                tableau(2, 9) = "1"
                tableau(2, 10) = ">"

                ' (0,1,0)·(1,0,-1) = 0, with the direction (0.70711, 0, -0.70711).
                tableau(3, 1) = "("
                tableau(3, 2) = "0"
                tableau(3, 3) = "1"
                tableau(3, 4) = "0"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "1"
                tableau(3, 8) = "0"
                tableau(3, 9) = "-1"
                tableau(3, 10) = ">"

                ' (0,0,1)·(1,1,0) = 0. The plane has n1 = 1, so its unit normal is (0,0,1).
                tableau(4, 1) = "("
                tableau(4, 2) = "0"
                tableau(4, 3) = "0"
                tableau(4, 4) = "1"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "1"
                tableau(4, 8) = "1"
                tableau(4, 9) = "0"
                tableau(4, 10) = ">"

                ' (0,0,1)·(1,-1,0) = 0, with the direction (0.70711, -0.70711, 0). This is the
                ' last row for this family.
                tableau(5, 1) = "("
                tableau(5, 2) = "0"
                tableau(5, 3) = "0"
                tableau(5, 4) = "1"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "1"
                tableau(5, 8) = "-1"
                tableau(5, 9) = "0"
                tableau(5, 10) = ">"

            ' Six rows, one direction per plane, the direction being the other vector of the same
            ' form lying in it. Example: (1,-1,0) with <1,1,0>, dot product 1 - 1 + 0 = 0.
            Case "(110)<110>"
                nbligne = 6
                ReDim tableau(nbligne, 11)

                ' Both vectors have norm √2, which gives the normal (0.70711, -0.70711, 0) and the
                ' direction (0.70711, 0.70711, 0).
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "-1"
                tableau(0, 4) = "0"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "1"
                tableau(0, 8) = "1"
                tableau(0, 9) = "0"
                tableau(0, 10) = ">"

                ' (0,1,-1)·(0,1,1) = 0 + 1 - 1 = 0.
                tableau(1, 1) = "("
                tableau(1, 2) = "0"
                tableau(1, 3) = "1"
                tableau(1, 4) = "-1"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "0"
                tableau(1, 8) = "1"
                tableau(1, 9) = "1"
                tableau(1, 10) = ">"

                ' (-1,0,1)·(1,0,1) = -1 + 0 + 1 = 0.
                tableau(2, 1) = "("
                tableau(2, 2) = "-1"
                tableau(2, 3) = "0"
                tableau(2, 4) = "1"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "1"
                tableau(2, 8) = "0"
                tableau(2, 9) = "1"
                tableau(2, 10) = ">"

                ' Rows 3 to 5 use the plane and direction of rows 0 to 2 the other way round, up
                ' to sign. Here (1,1,0) pairs with <1,-1,0>, where row 0 had (1,-1,0) with
                ' <1,1,0>.
                tableau(3, 1) = "("
                tableau(3, 2) = "1"
                tableau(3, 3) = "1"
                tableau(3, 4) = "0"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "1"
                tableau(3, 8) = "-1"
                tableau(3, 9) = "0"
                tableau(3, 10) = ">"

                ' (0,1,1)·(0,1,-1) = 0, the swap of row 1.
                tableau(4, 1) = "("
                tableau(4, 2) = "0"
                tableau(4, 3) = "1"
                tableau(4, 4) = "1"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "0"
                tableau(4, 8) = "1"
                tableau(4, 9) = "-1"
                tableau(4, 10) = ">"

                ' (1,0,1)·(-1,0,1) = 0, the swap of row 2 with the direction sign as written.
                tableau(5, 1) = "("
                tableau(5, 2) = "1"
                tableau(5, 3) = "0"
                tableau(5, 4) = "1"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "-1"
                tableau(5, 8) = "0"
                tableau(5, 9) = "1"
                tableau(5, 10) = ">"

            ' Six rows, each plane paired with the one cube axis it contains, e.g. (1,-1,0) with
            ' <0,0,1>. Rows 0 and 3 share the direction <0,0,1> with different planes.
            Case "(110)<100>"
                nbligne = 6
                ReDim tableau(nbligne, 11)

                ' The direction <0,0,1> already has length 1, so only the plane is scaled, by √2.
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "-1"
                tableau(0, 4) = "0"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "0"
                tableau(0, 8) = "0"
                tableau(0, 9) = "1"
                tableau(0, 10) = ">"

                ' (0,1,-1)·(1,0,0) = 0. Rows 1 and 4 both use direction <1,0,0>.
                tableau(1, 1) = "("
                tableau(1, 2) = "0"
                tableau(1, 3) = "1"
                tableau(1, 4) = "-1"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "1"
                tableau(1, 8) = "0"
                tableau(1, 9) = "0"
                tableau(1, 10) = ">"

                ' (-1,0,1)·(0,1,0) = 0. Rows 2 and 5 both use direction <0,1,0>.
                tableau(2, 1) = "("
                tableau(2, 2) = "-1"
                tableau(2, 3) = "0"
                tableau(2, 4) = "1"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "0"
                tableau(2, 8) = "1"
                tableau(2, 9) = "0"
                tableau(2, 10) = ">"

                ' (1,1,0)·(0,0,1) = 0, with the normal (0.70711, 0.70711, 0).
                tableau(3, 1) = "("
                tableau(3, 2) = "1"
                tableau(3, 3) = "1"
                tableau(3, 4) = "0"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "0"
                tableau(3, 8) = "0"
                tableau(3, 9) = "1"
                tableau(3, 10) = ">"

                ' (0,1,1)·(1,0,0) = 0, with the normal (0, 0.70711, 0.70711).
                tableau(4, 1) = "("
                tableau(4, 2) = "0"
                tableau(4, 3) = "1"
                tableau(4, 4) = "1"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "1"
                tableau(4, 8) = "0"
                tableau(4, 9) = "0"
                tableau(4, 10) = ">"

                ' (1,0,1)·(0,1,0) = 0. This is the last of the six rows read.
                tableau(5, 1) = "("
                tableau(5, 2) = "1"
                tableau(5, 3) = "0"
                tableau(5, 4) = "1"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "0"
                tableau(5, 8) = "1"
                tableau(5, 9) = "0"
                tableau(5, 10) = ">"


            ' Twelve rows grouped by direction, not by plane. <1,1,-1> comes with (0,1,1), (1,0,1)
            ' and (1,-1,0), then <1,-1,-1>, <1,-1,1> and <1,1,1> follow in turn. The shared list
            ' keeps this order.
            Case "(110)<111>"
                nbligne = 12
                ReDim tableau(nbligne, 11)

                ' (0,1,1)·(1,1,-1) = 0 + 1 - 1 = 0. The direction normalises to (0.57735, 0.57735,
                ' -0.57735).
                tableau(0, 1) = "("
                tableau(0, 2) = "0"
                tableau(0, 3) = "1"
                tableau(0, 4) = "1"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "1"
                tableau(0, 8) = "1"
                tableau(0, 9) = "-1"
                tableau(0, 10) = ">"

                ' (1,0,1)·(1,1,-1) = 1 + 0 - 1 = 0.
                tableau(1, 1) = "("
                tableau(1, 2) = "1"
                tableau(1, 3) = "0"
                tableau(1, 4) = "1"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "1"
                tableau(1, 8) = "1"
                tableau(1, 9) = "-1"
                tableau(1, 10) = ">"

                ' (1,-1,0)·(1,1,-1) = 0, closing the group for <1,1,-1>.
                tableau(2, 1) = "("
                tableau(2, 2) = "1"
                tableau(2, 3) = "-1"
                tableau(2, 4) = "0"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "1"
                tableau(2, 8) = "1"
                tableau(2, 9) = "-1"
                tableau(2, 10) = ">"

                ' Direction <1,-1,-1> starts here: (0,1,-1)·(1,-1,-1) = 0 - 1 + 1 = 0.
                tableau(3, 1) = "("
                tableau(3, 2) = "0"
                tableau(3, 3) = "1"
                tableau(3, 4) = "-1"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "1"
                tableau(3, 8) = "-1"
                tableau(3, 9) = "-1"
                tableau(3, 10) = ">"

                ' (1,0,1)·(1,-1,-1) = 1 - 1 = 0. Plane (1,0,1) also appears in row 1.
                tableau(4, 1) = "("
                tableau(4, 2) = "1"
                tableau(4, 3) = "0"
                tableau(4, 4) = "1"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "1"
                tableau(4, 8) = "-1"
                tableau(4, 9) = "-1"
                tableau(4, 10) = ">"

                ' (1,1,0)·(1,-1,-1) = 1 - 1 = 0.
                tableau(5, 1) = "("
                tableau(5, 2) = "1"
                tableau(5, 3) = "1"
                tableau(5, 4) = "0"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "1"
                tableau(5, 8) = "-1"
                tableau(5, 9) = "-1"
                tableau(5, 10) = ">"

                ' Direction <1,-1,1> starts here: (0,1,1)·(1,-1,1) = -1 + 1 = 0. The plane is the
                ' same as row 0's.
                tableau(6, 1) = "("
                tableau(6, 2) = "0"
                tableau(6, 3) = "1"
                tableau(6, 4) = "1"
                tableau(6, 5) = ")"
                tableau(6, 6) = "<"
                tableau(6, 7) = "1"
                tableau(6, 8) = "-1"
                tableau(6, 9) = "1"
                tableau(6, 10) = ">"

                ' (1,0,-1)·(1,-1,1) = 1 - 1 = 0.
                tableau(7, 1) = "("
                tableau(7, 2) = "1"
                tableau(7, 3) = "0"
                tableau(7, 4) = "-1"
                tableau(7, 5) = ")"
                tableau(7, 6) = "<"
                tableau(7, 7) = "1"
                tableau(7, 8) = "-1"
                tableau(7, 9) = "1"
                tableau(7, 10) = ">"

                ' (1,1,0)·(1,-1,1) = 1 - 1 = 0, with the same plane as row 5.
                tableau(8, 1) = "("
                tableau(8, 2) = "1"
                tableau(8, 3) = "1"
                tableau(8, 4) = "0"
                tableau(8, 5) = ")"
                tableau(8, 6) = "<"
                tableau(8, 7) = "1"
                tableau(8, 8) = "-1"
                tableau(8, 9) = "1"
                tableau(8, 10) = ">"

                ' Direction <1,1,1> starts here: (0,1,-1)·(1,1,1) = 0, with the same plane as row
                ' 3.
                tableau(9, 1) = "("
                tableau(9, 2) = "0"
                tableau(9, 3) = "1"
                tableau(9, 4) = "-1"
                tableau(9, 5) = ")"
                tableau(9, 6) = "<"
                tableau(9, 7) = "1"
                tableau(9, 8) = "1"
                tableau(9, 9) = "1"
                tableau(9, 10) = ">"

                ' (1,0,-1)·(1,1,1) = 0, with the same plane as row 7.
                tableau(10, 1) = "("
                tableau(10, 2) = "1"
                tableau(10, 3) = "0"
                tableau(10, 4) = "-1"
                tableau(10, 5) = ")"
                tableau(10, 6) = "<"
                tableau(10, 7) = "1"
                tableau(10, 8) = "1"
                tableau(10, 9) = "1"
                tableau(10, 10) = ">"

                ' (1,-1,0)·(1,1,1) = 0, with the same plane as row 2. This is the last row read.
                tableau(11, 1) = "("
                tableau(11, 2) = "1"
                tableau(11, 3) = "-1"
                tableau(11, 4) = "0"
                tableau(11, 5) = ")"
                tableau(11, 6) = "<"
                tableau(11, 7) = "1"
                tableau(11, 8) = "1"
                tableau(11, 9) = "1"
                tableau(11, 10) = ">"

            ' Twelve rows, also grouped by direction with three planes each, e.g.
            ' (2,-1,1)·(1,1,-1) = 2 - 1 - 1 = 0. Every plane has norm √6 ≈ 2.449 and every
            ' direction √3 ≈ 1.732.
            Case "(112)<111>"
                nbligne = 12
                ReDim tableau(nbligne, 11)

                ' The normal (2,-1,1)/√6 is about (0.8165, -0.40825, 0.40825).
                tableau(0, 1) = "("
                tableau(0, 2) = "2"
                tableau(0, 3) = "-1"
                tableau(0, 4) = "1"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "1"
                tableau(0, 8) = "1"
                tableau(0, 9) = "-1"
                tableau(0, 10) = ">"

                ' (1,-2,-1)·(1,1,-1) = 1 - 2 + 1 = 0.
                tableau(1, 1) = "("
                tableau(1, 2) = "1"
                tableau(1, 3) = "-2"
                tableau(1, 4) = "-1"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "1"
                tableau(1, 8) = "1"
                tableau(1, 9) = "-1"
                tableau(1, 10) = ">"

                ' (1,1,2)·(1,1,-1) = 1 + 1 - 2 = 0, the third plane for <1,1,-1>.
                tableau(2, 1) = "("
                tableau(2, 2) = "1"
                tableau(2, 3) = "1"
                tableau(2, 4) = "2"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "1"
                tableau(2, 8) = "1"
                tableau(2, 9) = "-1"
                tableau(2, 10) = ">"

                ' Direction <1,-1,-1> starts here: (2,1,1)·(1,-1,-1) = 2 - 1 - 1 = 0.
                tableau(3, 1) = "("
                tableau(3, 2) = "2"
                tableau(3, 3) = "1"
                tableau(3, 4) = "1"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "1"
                tableau(3, 8) = "-1"
                tableau(3, 9) = "-1"
                tableau(3, 10) = ">"

                ' (1,2,-1)·(1,-1,-1) = 1 - 2 + 1 = 0.
                tableau(4, 1) = "("
                tableau(4, 2) = "1"
                tableau(4, 3) = "2"
                tableau(4, 4) = "-1"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "1"
                tableau(4, 8) = "-1"
                tableau(4, 9) = "-1"
                tableau(4, 10) = ">"

                ' (1,-1,2)·(1,-1,-1) = 1 + 1 - 2 = 0.
                tableau(5, 1) = "("
                tableau(5, 2) = "1"
                tableau(5, 3) = "-1"
                tableau(5, 4) = "2"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "1"
                tableau(5, 8) = "-1"
                tableau(5, 9) = "-1"
                tableau(5, 10) = ">"

                ' Direction <1,-1,1> starts here: (2,1,-1)·(1,-1,1) = 2 - 1 - 1 = 0.
                tableau(6, 1) = "("
                tableau(6, 2) = "2"
                tableau(6, 3) = "1"
                tableau(6, 4) = "-1"
                tableau(6, 5) = ")"
                tableau(6, 6) = "<"
                tableau(6, 7) = "1"
                tableau(6, 8) = "-1"
                tableau(6, 9) = "1"
                tableau(6, 10) = ">"

                ' (1,2,1)·(1,-1,1) = 1 - 2 + 1 = 0.
                tableau(7, 1) = "("
                tableau(7, 2) = "1"
                tableau(7, 3) = "2"
                tableau(7, 4) = "1"
                tableau(7, 5) = ")"
                tableau(7, 6) = "<"
                tableau(7, 7) = "1"
                tableau(7, 8) = "-1"
                tableau(7, 9) = "1"
                tableau(7, 10) = ">"

                ' (1,-1,-2)·(1,-1,1) = 1 + 1 - 2 = 0.
                tableau(8, 1) = "("
                tableau(8, 2) = "1"
                tableau(8, 3) = "-1"
                tableau(8, 4) = "-2"
                tableau(8, 5) = ")"
                tableau(8, 6) = "<"
                tableau(8, 7) = "1"
                tableau(8, 8) = "-1"
                tableau(8, 9) = "1"
                tableau(8, 10) = ">"

                ' Direction <1,1,1> starts here: (2,-1,-1)·(1,1,1) = 0.
                tableau(9, 1) = "("
                tableau(9, 2) = "2"
                tableau(9, 3) = "-1"
                tableau(9, 4) = "-1"
                tableau(9, 5) = ")"
                tableau(9, 6) = "<"
                tableau(9, 7) = "1"
                tableau(9, 8) = "1"
                tableau(9, 9) = "1"
                tableau(9, 10) = ">"

                ' (1,-2,1)·(1,1,1) = 0.
                tableau(10, 1) = "("
                tableau(10, 2) = "1"
                tableau(10, 3) = "-2"
                tableau(10, 4) = "1"
                tableau(10, 5) = ")"
                tableau(10, 6) = "<"
                tableau(10, 7) = "1"
                tableau(10, 8) = "1"
                tableau(10, 9) = "1"
                tableau(10, 10) = ">"

                ' (1,1,-2)·(1,1,1) = 0. This is the last row read.
                tableau(11, 1) = "("
                tableau(11, 2) = "1"
                tableau(11, 3) = "1"
                tableau(11, 4) = "-2"
                tableau(11, 5) = ")"
                tableau(11, 6) = "<"
                tableau(11, 7) = "1"
                tableau(11, 8) = "1"
                tableau(11, 9) = "1"
                tableau(11, 10) = ">"

            ' Both labels share these 24 rows, so either one yields identical systems. The planes
            ' are the six orderings of 1, 2 and 3 with four sign patterns each, one direction per
            ' plane, e.g. (1,2,3)·(1,1,-1) = 1 + 2 - 3 = 0. Every plane has norm √14 ≈ 3.742.
            Case "(123)<111>", "(321)<111>"
                ' 24 is the largest count among these families, so this one alone grows each
                ' shared list by 24 and sets nbSSpFam(nbcomp - 1) to 24.
                nbligne = 24
                ReDim tableau(nbligne, 11)

                ' Row 0: (1,2,3) normalises to about (0.267, 0.535, 0.802).
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "2"
                tableau(0, 4) = "3"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                ' Direction (1,1,-1)/√3 is about (0.57735, 0.57735, -0.57735). Every direction in
                ' this family has norm √3.
                tableau(0, 7) = "1"
                tableau(0, 8) = "1"
                tableau(0, 9) = "-1"
                tableau(0, 10) = ">"

                ' (1,2,-3)·(1,1,1) = 1 + 2 - 3 = 0. Rows 0 to 3 keep the order 1, 2, 3 and vary
                ' only the signs.
                tableau(1, 1) = "("
                tableau(1, 2) = "1"
                tableau(1, 3) = "2"
                tableau(1, 4) = "-3"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "1"
                tableau(1, 8) = "1"
                tableau(1, 9) = "1"
                tableau(1, 10) = ">"

                ' (1,-2,3)·(-1,1,1) = -1 - 2 + 3 = 0.
                tableau(2, 1) = "("
                tableau(2, 2) = "1"
                tableau(2, 3) = "-2"
                tableau(2, 4) = "3"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "-1"
                tableau(2, 8) = "1"
                tableau(2, 9) = "1"
                tableau(2, 10) = ">"

                ' (-1,2,3)·(1,-1,1) = -1 - 2 + 3 = 0.
                tableau(3, 1) = "("
                tableau(3, 2) = "-1"
                tableau(3, 3) = "2"
                tableau(3, 4) = "3"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "1"
                tableau(3, 8) = "-1"
                tableau(3, 9) = "1"
                tableau(3, 10) = ">"

                ' Rows 4 to 7 use the order 1, 3, 2: (1,3,2)·(1,-1,1) = 1 - 3 + 2 = 0.
                tableau(4, 1) = "("
                tableau(4, 2) = "1"
                tableau(4, 3) = "3"
                tableau(4, 4) = "2"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "1"
                tableau(4, 8) = "-1"
                tableau(4, 9) = "1"
                tableau(4, 10) = ">"

                ' (1,3,-2)·(-1,1,1) = -1 + 3 - 2 = 0.
                tableau(5, 1) = "("
                tableau(5, 2) = "1"
                tableau(5, 3) = "3"
                tableau(5, 4) = "-2"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "-1"
                tableau(5, 8) = "1"
                tableau(5, 9) = "1"
                tableau(5, 10) = ">"

                ' (1,-3,2)·(1,1,1) = 1 - 3 + 2 = 0.
                tableau(6, 1) = "("
                tableau(6, 2) = "1"
                tableau(6, 3) = "-3"
                tableau(6, 4) = "2"
                tableau(6, 5) = ")"
                tableau(6, 6) = "<"
                tableau(6, 7) = "1"
                tableau(6, 8) = "1"
                tableau(6, 9) = "1"
                tableau(6, 10) = ">"

                ' (-1,3,2)·(1,1,-1) = -1 + 3 - 2 = 0.
                tableau(7, 1) = "("
                tableau(7, 2) = "-1"
                tableau(7, 3) = "3"
                tableau(7, 4) = "2"
                tableau(7, 5) = ")"
                tableau(7, 6) = "<"
                tableau(7, 7) = "1"
                tableau(7, 8) = "1"
                tableau(7, 9) = "-1"
                tableau(7, 10) = ">"

                ' Rows 8 to 11 use the order 2, 3, 1: (2,3,1)·(1,-1,1) = 2 - 3 + 1 = 0.
                tableau(8, 1) = "("
                tableau(8, 2) = "2"
                tableau(8, 3) = "3"
                tableau(8, 4) = "1"
                tableau(8, 5) = ")"
                tableau(8, 6) = "<"
                tableau(8, 7) = "1"
                tableau(8, 8) = "-1"
                tableau(8, 9) = "1"
                tableau(8, 10) = ">"

                ' (2,3,-1)·(-1,1,1) = -2 + 3 - 1 = 0.
                tableau(9, 1) = "("
                tableau(9, 2) = "2"
                tableau(9, 3) = "3"
                tableau(9, 4) = "-1"
                tableau(9, 5) = ")"
                tableau(9, 6) = "<"
                tableau(9, 7) = "-1"
                tableau(9, 8) = "1"
                tableau(9, 9) = "1"
                tableau(9, 10) = ">"

                ' (2,-3,1)·(1,1,1) = 2 - 3 + 1 = 0.
                tableau(10, 1) = "("
                tableau(10, 2) = "2"
                tableau(10, 3) = "-3"
                tableau(10, 4) = "1"
                tableau(10, 5) = ")"
                tableau(10, 6) = "<"
                tableau(10, 7) = "1"
                tableau(10, 8) = "1"
                tableau(10, 9) = "1"
                tableau(10, 10) = ">"

                ' (-2,3,1)·(1,1,-1) = -2 + 3 - 1 = 0.
                tableau(11, 1) = "("
                tableau(11, 2) = "-2"
                tableau(11, 3) = "3"
                tableau(11, 4) = "1"
                tableau(11, 5) = ")"
                tableau(11, 6) = "<"
                tableau(11, 7) = "1"
                tableau(11, 8) = "1"
                tableau(11, 9) = "-1"
                tableau(11, 10) = ">"

                ' Rows 12 to 15 use the order 2, 1, 3: (2,1,3)·(1,1,-1) = 2 + 1 - 3 = 0. The
                ' normal is about (0.53452, 0.26726, 0.80178).
                tableau(12, 1) = "("
                tableau(12, 2) = "2"
                tableau(12, 3) = "1"
                tableau(12, 4) = "3"
                tableau(12, 5) = ")"
                tableau(12, 6) = "<"
                tableau(12, 7) = "1"
                tableau(12, 8) = "1"
                tableau(12, 9) = "-1"
                tableau(12, 10) = ">"

                ' (2,1,-3)·(1,1,1) = 0.
                tableau(13, 1) = "("
                tableau(13, 2) = "2"
                tableau(13, 3) = "1"
                tableau(13, 4) = "-3"
                tableau(13, 5) = ")"
                tableau(13, 6) = "<"
                tableau(13, 7) = "1"
                tableau(13, 8) = "1"
                tableau(13, 9) = "1"
                tableau(13, 10) = ">"

                ' (2,-1,3)·(-1,1,1) = -2 - 1 + 3 = 0.
                tableau(14, 1) = "("
                tableau(14, 2) = "2"
                tableau(14, 3) = "-1"
                tableau(14, 4) = "3"
                tableau(14, 5) = ")"
                tableau(14, 6) = "<"
                tableau(14, 7) = "-1"
                tableau(14, 8) = "1"
                tableau(14, 9) = "1"
                tableau(14, 10) = ">"

                ' (-2,1,3)·(1,-1,1) = -2 - 1 + 3 = 0.
                tableau(15, 1) = "("
                tableau(15, 2) = "-2"
                tableau(15, 3) = "1"
                tableau(15, 4) = "3"
                tableau(15, 5) = ")"
                tableau(15, 6) = "<"
                tableau(15, 7) = "1"
                tableau(15, 8) = "-1"
                tableau(15, 9) = "1"
                tableau(15, 10) = ">"

                ' Rows 16 to 19 use the order 3, 1, 2: (3,1,2)·(-1,1,1) = -3 + 1 + 2 = 0.
                tableau(16, 1) = "("
                tableau(16, 2) = "3"
                tableau(16, 3) = "1"
                tableau(16, 4) = "2"
                tableau(16, 5) = ")"
                tableau(16, 6) = "<"
                tableau(16, 7) = "-1"
                tableau(16, 8) = "1"
                tableau(16, 9) = "1"
                tableau(16, 10) = ">"

                ' (3,1,-2)·(1,-1,1) = 3 - 1 - 2 = 0.
                tableau(17, 1) = "("
                tableau(17, 2) = "3"
                tableau(17, 3) = "1"
                tableau(17, 4) = "-2"
                tableau(17, 5) = ")"
                tableau(17, 6) = "<"
                tableau(17, 7) = "1"
                tableau(17, 8) = "-1"
                tableau(17, 9) = "1"
                tableau(17, 10) = ">"

                ' (3,-1,2)·(1,1,-1) = 3 - 1 - 2 = 0.
                tableau(18, 1) = "("
                tableau(18, 2) = "3"
                tableau(18, 3) = "-1"
                tableau(18, 4) = "2"
                tableau(18, 5) = ")"
                tableau(18, 6) = "<"
                tableau(18, 7) = "1"
                tableau(18, 8) = "1"
                tableau(18, 9) = "-1"
                tableau(18, 10) = ">"

                ' (-3,1,2)·(1,1,1) = 0.
                tableau(19, 1) = "("
                tableau(19, 2) = "-3"
                tableau(19, 3) = "1"
                tableau(19, 4) = "2"
                tableau(19, 5) = ")"
                tableau(19, 6) = "<"
                tableau(19, 7) = "1"
                tableau(19, 8) = "1"
                tableau(19, 9) = "1"
                tableau(19, 10) = ">"

                ' Rows 20 to 23 use the order 3, 2, 1: (3,2,1)·(-1,1,1) = -3 + 2 + 1 = 0. The
                ' normal is about (0.80178, 0.53452, 0.26726).
                tableau(20, 1) = "("
                tableau(20, 2) = "3"
                tableau(20, 3) = "2"
                tableau(20, 4) = "1"
                tableau(20, 5) = ")"
                tableau(20, 6) = "<"
                tableau(20, 7) = "-1"
                tableau(20, 8) = "1"
                tableau(20, 9) = "1"
                tableau(20, 10) = ">"

                ' (3,2,-1)·(1,-1,1) = 3 - 2 - 1 = 0.
                tableau(21, 1) = "("
                tableau(21, 2) = "3"
                tableau(21, 3) = "2"
                tableau(21, 4) = "-1"
                tableau(21, 5) = ")"
                tableau(21, 6) = "<"
                tableau(21, 7) = "1"
                tableau(21, 8) = "-1"
                tableau(21, 9) = "1"
                tableau(21, 10) = ">"

                ' (3,-2,1)·(1,1,-1) = 3 - 2 - 1 = 0.
                tableau(22, 1) = "("
                tableau(22, 2) = "3"
                tableau(22, 3) = "-2"
                tableau(22, 4) = "1"
                tableau(22, 5) = ")"
                tableau(22, 6) = "<"
                tableau(22, 7) = "1"
                tableau(22, 8) = "1"
                tableau(22, 9) = "-1"
                tableau(22, 10) = ">"

                ' Row 23 is the last one read, since nbligne - 1 = 23: (-3,2,1)·(1,1,1) = 0.
                tableau(23, 1) = "("
                tableau(23, 2) = "-3"
                tableau(23, 3) = "2"
                tableau(23, 4) = "1"
                tableau(23, 5) = ")"
                tableau(23, 6) = "<"
                tableau(23, 7) = "1"
                tableau(23, 8) = "1"
                tableau(23, 9) = "1"
                tableau(23, 10) = ">"

            ' Twelve rows, one direction per plane, e.g. (3,3,-2)·(1,1,3) = 3 + 3 - 6 = 0. The
            ' plane norm is √22 ≈ 4.690 and the direction norm √11 ≈ 3.317. Normalisation keeps
            ' the sign of each direction, so the sense entered in each row is the one stored.
            Case "(332)<113>Twin"
                nbligne = 12
                ReDim tableau(nbligne, 11)

                ' Row 0 gives a unit normal of about (0.640, 0.640, -0.426) and a unit direction
                ' of about (0.302, 0.302, 0.905).
                tableau(0, 1) = "("
                tableau(0, 2) = "3"
                tableau(0, 3) = "3"
                tableau(0, 4) = "-2"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "1"
                tableau(0, 8) = "1"
                tableau(0, 9) = "3"
                tableau(0, 10) = ">"

                ' (-3,3,2)·(-1,1,-3) = 3 + 3 - 6 = 0. Rows 0 to 3 all have ±2 as the third plane
                ' index.
                tableau(1, 1) = "("
                tableau(1, 2) = "-3"
                tableau(1, 3) = "3"
                tableau(1, 4) = "2"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "-1"
                tableau(1, 8) = "1"
                tableau(1, 9) = "-3"
                tableau(1, 10) = ">"

                ' (-3,-3,-2)·(-1,-1,3) = 3 + 3 - 6 = 0.
                tableau(2, 1) = "("
                tableau(2, 2) = "-3"
                tableau(2, 3) = "-3"
                tableau(2, 4) = "-2"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "-1"
                tableau(2, 8) = "-1"
                tableau(2, 9) = "3"
                tableau(2, 10) = ">"

                ' (3,-3,2)·(1,-1,-3) = 3 + 3 - 6 = 0.
                tableau(3, 1) = "("
                tableau(3, 2) = "3"
                tableau(3, 3) = "-3"
                tableau(3, 4) = "2"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "1"
                tableau(3, 8) = "-1"
                tableau(3, 9) = "-3"
                tableau(3, 10) = ">"

                ' Rows 4 to 7 move the 2 to the second plane index: (3,-2,3)·(1,3,1) = 3 - 6 + 3 =
                ' 0.
                tableau(4, 1) = "("
                tableau(4, 2) = "3"
                tableau(4, 3) = "-2"
                tableau(4, 4) = "3"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "1"
                tableau(4, 8) = "3"
                tableau(4, 9) = "1"
                tableau(4, 10) = ">"

                ' (-3,-2,-3)·(-1,3,-1) = 3 - 6 + 3 = 0.
                tableau(5, 1) = "("
                tableau(5, 2) = "-3"
                tableau(5, 3) = "-2"
                tableau(5, 4) = "-3"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "-1"
                tableau(5, 8) = "3"
                tableau(5, 9) = "-1"
                tableau(5, 10) = ">"

                ' (-3,2,3)·(-1,-3,1) = 3 - 6 + 3 = 0.
                tableau(6, 1) = "("
                tableau(6, 2) = "-3"
                tableau(6, 3) = "2"
                tableau(6, 4) = "3"
                tableau(6, 5) = ")"
                tableau(6, 6) = "<"
                tableau(6, 7) = "-1"
                tableau(6, 8) = "-3"
                tableau(6, 9) = "1"
                tableau(6, 10) = ">"

                ' (3,2,-3)·(1,-3,-1) = 3 - 6 + 3 = 0.
                tableau(7, 1) = "("
                tableau(7, 2) = "3"
                tableau(7, 3) = "2"
                tableau(7, 4) = "-3"
                tableau(7, 5) = ")"
                tableau(7, 6) = "<"
                tableau(7, 7) = "1"
                tableau(7, 8) = "-3"
                tableau(7, 9) = "-1"
                tableau(7, 10) = ">"

                ' Rows 8 to 11 move the 2 to the first plane index: (-2,3,3)·(3,1,1) = -6 + 3 + 3
                ' = 0. The normal is about (-0.4264, 0.6396, 0.6396).
                tableau(8, 1) = "("
                tableau(8, 2) = "-2"
                tableau(8, 3) = "3"
                tableau(8, 4) = "3"
                tableau(8, 5) = ")"
                tableau(8, 6) = "<"
                tableau(8, 7) = "3"
                tableau(8, 8) = "1"
                tableau(8, 9) = "1"
                tableau(8, 10) = ">"

                ' (2,3,-3)·(-3,1,-1) = -6 + 3 + 3 = 0.
                tableau(9, 1) = "("
                tableau(9, 2) = "2"
                tableau(9, 3) = "3"
                tableau(9, 4) = "-3"
                tableau(9, 5) = ")"
                tableau(9, 6) = "<"
                tableau(9, 7) = "-3"
                tableau(9, 8) = "1"
                tableau(9, 9) = "-1"
                tableau(9, 10) = ">"

                ' (2,-3,3)·(-3,-1,1) = -6 + 3 + 3 = 0.
                tableau(10, 1) = "("
                tableau(10, 2) = "2"
                tableau(10, 3) = "-3"
                tableau(10, 4) = "3"
                tableau(10, 5) = ")"
                tableau(10, 6) = "<"
                tableau(10, 7) = "-3"
                tableau(10, 8) = "-1"
                tableau(10, 9) = "1"
                tableau(10, 10) = ">"

                ' (-2,-3,-3)·(3,-1,-1) = -6 + 3 + 3 = 0. This is the last row read.
                tableau(11, 1) = "("
                tableau(11, 2) = "-2"
                tableau(11, 3) = "-3"
                tableau(11, 4) = "-3"
                tableau(11, 5) = ")"
                tableau(11, 6) = "<"
                tableau(11, 7) = "3"
                tableau(11, 8) = "-1"
                tableau(11, 9) = "-1"
                tableau(11, 10) = ">"

            ' Twelve rows: planes (1,1,1), (1,-1,1), (1,1,-1) and (1,-1,-1) with three directions
            ' each. Examples: (1,1,1)·(1,1,-2) = 0 and (1,-1,1)·(2,1,-1) = 2 - 1 - 1 = 0.
            Case "(111)<121>Twin"
                nbligne = 12
                ReDim tableau(nbligne, 11)

                ' The three directions of plane (1,1,1) in rows 0 to 2 add up to (0,0,0): (1 + 1 -
                ' 2, 1 - 2 + 1, -2 + 1 + 1).
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "1"
                tableau(0, 4) = "1"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "1"
                tableau(0, 8) = "1"
                tableau(0, 9) = "-2"
                tableau(0, 10) = ">"

                ' (1,1,1)·(1,-2,1) = 0.
                tableau(1, 1) = "("
                tableau(1, 2) = "1"
                tableau(1, 3) = "1"
                tableau(1, 4) = "1"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "1"
                tableau(1, 8) = "-2"
                tableau(1, 9) = "1"
                tableau(1, 10) = ">"

                ' (1,1,1)·(-2,1,1) = 0, the last direction for this plane.
                tableau(2, 1) = "("
                tableau(2, 2) = "1"
                tableau(2, 3) = "1"
                tableau(2, 4) = "1"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "-2"
                tableau(2, 8) = "1"
                tableau(2, 9) = "1"
                tableau(2, 10) = ">"

                ' Plane (1,-1,1) starts here: (1,-1,1)·(1,2,1) = 1 - 2 + 1 = 0.
                tableau(3, 1) = "("
                tableau(3, 2) = "1"
                tableau(3, 3) = "-1"
                tableau(3, 4) = "1"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "1"
                tableau(3, 8) = "2"
                tableau(3, 9) = "1"
                tableau(3, 10) = ">"


                ' Direction <2,1,-1> normalises to about (0.8165, 0.40825, -0.40825).
                tableau(4, 1) = "("
                tableau(4, 2) = "1"
                tableau(4, 3) = "-1"
                tableau(4, 4) = "1"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "2"
                tableau(4, 8) = "1"
                tableau(4, 9) = "-1"
                tableau(4, 10) = ">"

                ' (1,-1,1)·(-1,1,2) = -1 - 1 + 2 = 0.
                tableau(5, 1) = "("
                tableau(5, 2) = "1"
                tableau(5, 3) = "-1"
                tableau(5, 4) = "1"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "-1"
                tableau(5, 8) = "1"
                tableau(5, 9) = "2"
                tableau(5, 10) = ">"


                ' Plane (1,1,-1) starts here: (1,1,-1)·(1,1,2) = 1 + 1 - 2 = 0.
                tableau(6, 1) = "("
                tableau(6, 2) = "1"
                tableau(6, 3) = "1"
                tableau(6, 4) = "-1"
                tableau(6, 5) = ")"
                tableau(6, 6) = "<"
                tableau(6, 7) = "1"
                tableau(6, 8) = "1"
                tableau(6, 9) = "2"
                tableau(6, 10) = ">"

                ' (1,1,-1)·(1,-2,-1) = 1 - 2 + 1 = 0.
                tableau(7, 1) = "("
                tableau(7, 2) = "1"
                tableau(7, 3) = "1"
                tableau(7, 4) = "-1"
                tableau(7, 5) = ")"
                tableau(7, 6) = "<"
                tableau(7, 7) = "1"
                tableau(7, 8) = "-2"
                tableau(7, 9) = "-1"
                tableau(7, 10) = ">"

                ' (1,1,-1)·(-2,1,-1) = -2 + 1 + 1 = 0.
                tableau(8, 1) = "("
                tableau(8, 2) = "1"
                tableau(8, 3) = "1"
                tableau(8, 4) = "-1"
                tableau(8, 5) = ")"
                tableau(8, 6) = "<"
                tableau(8, 7) = "-2"
                tableau(8, 8) = "1"
                tableau(8, 9) = "-1"
                tableau(8, 10) = ">"

                ' Plane (1,-1,-1) starts here: (1,-1,-1)·(2,1,1) = 2 - 1 - 1 = 0.
                tableau(9, 1) = "("
                tableau(9, 2) = "1"
                tableau(9, 3) = "-1"
                tableau(9, 4) = "-1"
                tableau(9, 5) = ")"
                tableau(9, 6) = "<"
                tableau(9, 7) = "2"
                tableau(9, 8) = "1"
                tableau(9, 9) = "1"
                tableau(9, 10) = ">"

                ' (1,-1,-1)·(1,2,-1) = 1 - 2 + 1 = 0.
                tableau(10, 1) = "("
                tableau(10, 2) = "1"
                tableau(10, 3) = "-1"
                tableau(10, 4) = "-1"
                tableau(10, 5) = ")"
                tableau(10, 6) = "<"
                tableau(10, 7) = "1"
                tableau(10, 8) = "2"
                tableau(10, 9) = "-1"
                tableau(10, 10) = ">"


                ' (1,-1,-1)·(1,-1,2) = 1 + 1 - 2 = 0. This is the last row read.
                tableau(11, 1) = "("
                tableau(11, 2) = "1"
                tableau(11, 3) = "-1"
                tableau(11, 4) = "-1"
                tableau(11, 5) = ")"
                tableau(11, 6) = "<"
                tableau(11, 7) = "1"
                tableau(11, 8) = "-1"
                tableau(11, 9) = "2"
                tableau(11, 10) = ">"


            ' Only two rows, both with planes whose third index is 0: (-1,1,0) with <1,1,0> and
            ' (-1,-1,0) with <1,-1,0>.
            Case "(110)<110>Twin"
                ' Only two systems, so nbSSpFam(nbcomp - 1) becomes 2 and each shared list grows
                ' by 2.
                nbligne = 2
                ReDim tableau(nbligne, 11)

                ' (-1,1,0)·(1,1,0) = -1 + 1 = 0. The normal is (-0.70711, 0.70711, 0) and the
                ' direction (0.70711, 0.70711, 0).
                tableau(0, 1) = "("
                tableau(0, 2) = "-1"
                tableau(0, 3) = "1"
                tableau(0, 4) = "0"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "1"
                tableau(0, 8) = "1"
                tableau(0, 9) = "0"
                tableau(0, 10) = ">"

                ' (-1,-1,0)·(1,-1,0) = -1 + 1 = 0. The normal is (-0.70711, -0.70711, 0) and the
                ' direction (0.70711, -0.70711, 0).
                tableau(1, 1) = "("
                tableau(1, 2) = "-1"
                tableau(1, 3) = "-1"
                tableau(1, 4) = "0"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "1"
                tableau(1, 8) = "-1"
                tableau(1, 9) = "0"
                tableau(1, 10) = ">"


            ' Two rows, both with third index 0: (1,3,0)·(-3,1,0) = -3 + 3 + 0 = 0. Every vector
            ' here has norm √10 ≈ 3.162.
            Case "(130)<310>Twin"
                nbligne = 2
                ReDim tableau(nbligne, 11)

                ' Normalised, the plane is about (0.31623, 0.94868, 0) and the direction about
                ' (-0.94868, 0.31623, 0).
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "3"
                tableau(0, 4) = "0"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "-3"
                tableau(0, 8) = "1"
                tableau(0, 9) = "0"
                tableau(0, 10) = ">"

                ' (1,-3,0)·(-3,-1,0) = -3 + 3 + 0 = 0. The direction normalises to about
                ' (-0.94868, -0.31623, 0).
                tableau(1, 1) = "("
                tableau(1, 2) = "1"
                tableau(1, 3) = "-3"
                tableau(1, 4) = "0"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "-3"
                tableau(1, 8) = "-1"
                tableau(1, 9) = "0"
                tableau(1, 10) = ">"


            ' From here on the labels contain a dot, but each row still holds just three numbers,
            ' e.g. plane (0,0,1). These triples are normalised below exactly like the others. This
            ' family has three rows sharing the one plane.
            Case "(00.1)<12.0>"
                ' Three rows that share one plane, so all three entries get the same normal and
                ' differ only in direction.
                nbligne = 3
                ReDim tableau(nbligne, 11)

                ' The plane (0,0,1) has n1 = 1 and stays (0,0,1) after the division.
                tableau(0, 1) = "("
                tableau(0, 2) = "0"
                tableau(0, 3) = "0"
                tableau(0, 4) = "1"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "1"
                tableau(0, 8) = "-2"
                tableau(0, 9) = "0"
                tableau(0, 10) = ">"

                ' Direction <2,-1,0> has n1 = √5 and becomes about (0.89443, -0.44721, 0).
                tableau(1, 1) = "("
                tableau(1, 2) = "0"
                tableau(1, 3) = "0"
                tableau(1, 4) = "1"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "2"
                tableau(1, 8) = "-1"
                tableau(1, 9) = "0"
                tableau(1, 10) = ">"

                ' Direction <1,1,0> has n1 = √2 and becomes (0.70711, 0.70711, 0). Its third
                ' number is 0, like the other two directions, so its dot product with (0,0,1) is
                ' 0.
                tableau(2, 1) = "("
                tableau(2, 2) = "0"
                tableau(2, 3) = "0"
                tableau(2, 4) = "1"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "1"
                tableau(2, 8) = "1"
                tableau(2, 9) = "0"
                tableau(2, 10) = ">"


            ' Three rows, one plane each with one direction.
            Case "(10.0)<12.0>"
                nbligne = 3
                ReDim tableau(nbligne, 11)

                ' Plane (1,0,0) has n1 = 1 and is unchanged. Direction <-1,2,0> becomes about
                ' (-0.44721, 0.89443, 0).
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "0"
                tableau(0, 4) = "0"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "-1"
                tableau(0, 8) = "2"
                tableau(0, 9) = "0"
                tableau(0, 10) = ">"

                ' Plane (1,-1,0) and direction <1,1,0> both have n1 = √2, which gives (0.70711,
                ' -0.70711, 0) and (0.70711, 0.70711, 0).
                tableau(1, 1) = "("
                tableau(1, 2) = "1"
                tableau(1, 3) = "-1"
                tableau(1, 4) = "0"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "1"
                tableau(1, 8) = "1"
                tableau(1, 9) = "0"
                tableau(1, 10) = ">"

                ' Plane (0,-1,0) has n1 = 1 and is unchanged. Direction <2,-1,0> becomes about
                ' (0.89443, -0.44721, 0).
                tableau(2, 1) = "("
                tableau(2, 2) = "0"
                tableau(2, 3) = "-1"
                tableau(2, 4) = "0"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "2"
                tableau(2, 8) = "-1"
                tableau(2, 9) = "0"
                tableau(2, 10) = ">"


            ' Six rows, one direction per plane. Every direction has third number 0.
            Case "(10.1)<12.0>"
                nbligne = 6
                ReDim tableau(nbligne, 11)

                ' Plane (1,0,1) becomes (0.70711, 0, 0.70711), and direction <-1,2,0> becomes
                ' about (-0.44721, 0.89443, 0).
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "0"
                tableau(0, 4) = "1"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "-1"
                tableau(0, 8) = "2"
                tableau(0, 9) = "0"
                tableau(0, 10) = ">"

                ' Plane (1,-1,1) has n1 = √3, and direction <1,1,0> has n1 = √2.
                tableau(1, 1) = "("
                tableau(1, 2) = "1"
                tableau(1, 3) = "-1"
                tableau(1, 4) = "1"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "1"
                tableau(1, 8) = "1"
                tableau(1, 9) = "0"
                tableau(1, 10) = ">"

                ' Plane (0,-1,1) becomes (0, -0.70711, 0.70711), and direction <2,-1,0> becomes
                ' about (0.89443, -0.44721, 0).
                tableau(2, 1) = "("
                tableau(2, 2) = "0"
                tableau(2, 3) = "-1"
                tableau(2, 4) = "1"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "2"
                tableau(2, 8) = "-1"
                tableau(2, 9) = "0"
                tableau(2, 10) = ">"

                ' Rows 3 to 5 mirror rows 0 to 2: the first two plane numbers change sign and the
                ' whole direction is negated. So row 3 pairs (-1,0,1) with <1,-2,0>, the opposite
                ' of row 0's direction.
                tableau(3, 1) = "("
                tableau(3, 2) = "-1"
                tableau(3, 3) = "0"
                tableau(3, 4) = "1"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "1"
                tableau(3, 8) = "-2"
                tableau(3, 9) = "0"
                tableau(3, 10) = ">"

                ' Mirror of row 1: (-1,1,1) with <-1,-1,0>, whose unit direction is (-0.70711,
                ' -0.70711, 0).
                tableau(4, 1) = "("
                tableau(4, 2) = "-1"
                tableau(4, 3) = "1"
                tableau(4, 4) = "1"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "-1"
                tableau(4, 8) = "-1"
                tableau(4, 9) = "0"
                tableau(4, 10) = ">"

                ' Mirror of row 2: (0,1,1) with <-2,1,0>, whose unit direction is about (-0.89443,
                ' 0.44721, 0). This is the last row read.
                tableau(5, 1) = "("
                tableau(5, 2) = "0"
                tableau(5, 3) = "1"
                tableau(5, 4) = "1"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "-2"
                tableau(5, 8) = "1"
                tableau(5, 9) = "0"
                tableau(5, 10) = ">"

            ' Twelve rows: six planes with two directions each, e.g. (1,0,1) with <2,-1,-3> and
            ' <1,1,-3>. Every direction has third number -3.
            Case "(10.1)<21.3>"
                nbligne = 12
                ReDim tableau(nbligne, 11)

                ' Direction <2,-1,-3> has n1 = √14 ≈ 3.742 and becomes about (0.53452, -0.26726,
                ' -0.80178).
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "0"
                tableau(0, 4) = "1"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "2"
                tableau(0, 8) = "-1"
                tableau(0, 9) = "-3"
                tableau(0, 10) = ">"

                ' Direction <1,1,-3> has n1 = √11 ≈ 3.317. The same direction appears again in row
                ' 2, with the next plane.
                tableau(1, 1) = "("
                tableau(1, 2) = "1"
                tableau(1, 3) = "0"
                tableau(1, 4) = "1"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "1"
                tableau(1, 8) = "1"
                tableau(1, 9) = "-3"
                tableau(1, 10) = ">"

                ' Plane (0,1,1) begins here and keeps row 1's direction. Consecutive rows share a
                ' direction in this way, and row 11's direction <2,-1,-3> is row 0's.
                tableau(2, 1) = "("
                tableau(2, 2) = "0"
                tableau(2, 3) = "1"
                tableau(2, 4) = "1"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "1"
                tableau(2, 8) = "1"
                tableau(2, 9) = "-3"
                tableau(2, 10) = ">"

                ' (0,1,1) with <-1,2,-3>, whose n1 is √14. Row 4 repeats this direction.
                tableau(3, 1) = "("
                tableau(3, 2) = "0"
                tableau(3, 3) = "1"
                tableau(3, 4) = "1"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "-1"
                tableau(3, 8) = "2"
                tableau(3, 9) = "-3"
                tableau(3, 10) = ">"


                ' Plane (-1,1,1) has n1 = √3. Its first direction is row 3's.
                tableau(4, 1) = "("
                tableau(4, 2) = "-1"
                tableau(4, 3) = "1"
                tableau(4, 4) = "1"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "-1"
                tableau(4, 8) = "2"
                tableau(4, 9) = "-3"
                tableau(4, 10) = ">"


                ' Direction <-2,1,-3> has n1 = √14 and recurs in row 6.
                tableau(5, 1) = "("
                tableau(5, 2) = "-1"
                tableau(5, 3) = "1"
                tableau(5, 4) = "1"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "-2"
                tableau(5, 8) = "1"
                tableau(5, 9) = "-3"
                tableau(5, 10) = ">"

                ' Plane (-1,0,1) becomes (-0.70711, 0, 0.70711).
                tableau(6, 1) = "("
                tableau(6, 2) = "-1"
                tableau(6, 3) = "0"
                tableau(6, 4) = "1"
                tableau(6, 5) = ")"
                tableau(6, 6) = "<"
                tableau(6, 7) = "-2"
                tableau(6, 8) = "1"
                tableau(6, 9) = "-3"
                tableau(6, 10) = ">"

                ' Direction <-1,-1,-3> has n1 = √11 and recurs in row 8.
                tableau(7, 1) = "("
                tableau(7, 2) = "-1"
                tableau(7, 3) = "0"
                tableau(7, 4) = "1"
                tableau(7, 5) = ")"
                tableau(7, 6) = "<"
                tableau(7, 7) = "-1"
                tableau(7, 8) = "-1"
                tableau(7, 9) = "-3"
                tableau(7, 10) = ">"


                ' Plane (0,-1,1) becomes (0, -0.70711, 0.70711).
                tableau(8, 1) = "("
                tableau(8, 2) = "0"
                tableau(8, 3) = "-1"
                tableau(8, 4) = "1"
                tableau(8, 5) = ")"
                tableau(8, 6) = "<"
                tableau(8, 7) = "-1"
                tableau(8, 8) = "-1"
                tableau(8, 9) = "-3"
                tableau(8, 10) = ">"

                ' Direction <1,-2,-3> has n1 = √14 and recurs in row 10.
                tableau(9, 1) = "("
                tableau(9, 2) = "0"
                tableau(9, 3) = "-1"
                tableau(9, 4) = "1"
                tableau(9, 5) = ")"
                tableau(9, 6) = "<"
                tableau(9, 7) = "1"
                tableau(9, 8) = "-2"
                tableau(9, 9) = "-3"
                tableau(9, 10) = ">"


                ' Plane (1,-1,1) has n1 = √3, which gives (0.57735, -0.57735, 0.57735).
                tableau(10, 1) = "("
                tableau(10, 2) = "1"
                tableau(10, 3) = "-1"
                tableau(10, 4) = "1"
                tableau(10, 5) = ")"
                tableau(10, 6) = "<"
                tableau(10, 7) = "1"
                tableau(10, 8) = "-2"
                tableau(10, 9) = "-3"
                tableau(10, 10) = ">"

                ' This is the last row read. Its direction <2,-1,-3> is the same as row 0's, so
                ' the first and last entries of this block share a unit direction.
                tableau(11, 1) = "("
                tableau(11, 2) = "1"
                tableau(11, 3) = "-1"
                tableau(11, 4) = "1"
                tableau(11, 5) = ")"
                tableau(11, 6) = "<"
                tableau(11, 7) = "2"
                tableau(11, 8) = "-1"
                tableau(11, 9) = "-3"
                tableau(11, 10) = ">"

            ' Twelve rows: six planes with two directions each. Every plane and every direction
            ' has third number 2 and 3 respectively.
            Case "(21.2)<21.3>"
                nbligne = 12
                ReDim tableau(nbligne, 11)

                ' Plane (2,-1,2) gives 4 + 1 + 4 = 9, so n1 = 3 exactly and the normal is about
                ' (0.66667, -0.33333, 0.66667). Direction <-2,4,3> gives 4 + 16 + 9 = 29, so n1 ≈
                ' 5.385.
                tableau(0, 1) = "("
                tableau(0, 2) = "2"
                tableau(0, 3) = "-1"
                tableau(0, 4) = "2"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "-2"
                tableau(0, 8) = "4"
                tableau(0, 9) = "3"
                tableau(0, 10) = ">"

                ' Direction <-2,-2,3> gives 4 + 4 + 9 = 17, so n1 ≈ 4.123 and the result is about
                ' (-0.48507, -0.48507, 0.72761).
                tableau(1, 1) = "("
                tableau(1, 2) = "2"
                tableau(1, 3) = "-1"
                tableau(1, 4) = "2"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "-2"
                tableau(1, 8) = "-2"
                tableau(1, 9) = "3"
                tableau(1, 10) = ">"

                ' Plane (1,-2,2) also has n1 = 3, and direction <2,2,3> has n1 = √17.
                tableau(2, 1) = "("
                tableau(2, 2) = "1"
                tableau(2, 3) = "-2"
                tableau(2, 4) = "2"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "2"
                tableau(2, 8) = "2"
                tableau(2, 9) = "3"
                tableau(2, 10) = ">"


                ' Direction <-4,2,3> has n1 = √29, which gives about (-0.74278, 0.37139, 0.55709).
                tableau(3, 1) = "("
                tableau(3, 2) = "1"
                tableau(3, 3) = "-2"
                tableau(3, 4) = "2"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "-4"
                tableau(3, 8) = "2"
                tableau(3, 9) = "3"
                tableau(3, 10) = ">"


                ' Plane (-1,-1,2) gives 1 + 1 + 4 = 6, so n1 = √6 ≈ 2.449 rather than 3. Rows 4,
                ' 5, 10 and 11 use planes of this norm.
                tableau(4, 1) = "("
                tableau(4, 2) = "-1"
                tableau(4, 3) = "-1"
                tableau(4, 4) = "2"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "4"
                tableau(4, 8) = "-2"
                tableau(4, 9) = "3"
                tableau(4, 10) = ">"


                ' Direction <-2,4,3> is the same as row 0's.
                tableau(5, 1) = "("
                tableau(5, 2) = "-1"
                tableau(5, 3) = "-1"
                tableau(5, 4) = "2"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "-2"
                tableau(5, 8) = "4"
                tableau(5, 9) = "3"
                tableau(5, 10) = ">"

                ' Plane (-2,1,2) has n1 = 3, and direction <2,-4,3> has n1 = √29.
                tableau(6, 1) = "("
                tableau(6, 2) = "-2"
                tableau(6, 3) = "1"
                tableau(6, 4) = "2"
                tableau(6, 5) = ")"
                tableau(6, 6) = "<"
                tableau(6, 7) = "2"
                tableau(6, 8) = "-4"
                tableau(6, 9) = "3"
                tableau(6, 10) = ">"

                ' Direction <2,2,3> is the same as row 2's.
                tableau(7, 1) = "("
                tableau(7, 2) = "-2"
                tableau(7, 3) = "1"
                tableau(7, 4) = "2"
                tableau(7, 5) = ")"
                tableau(7, 6) = "<"
                tableau(7, 7) = "2"
                tableau(7, 8) = "2"
                tableau(7, 9) = "3"
                tableau(7, 10) = ">"


                ' Plane (-1,2,2) has n1 = 3. Direction <-2,-2,3> is the same as row 1's.
                tableau(8, 1) = "("
                tableau(8, 2) = "-1"
                tableau(8, 3) = "2"
                tableau(8, 4) = "2"
                tableau(8, 5) = ")"
                tableau(8, 6) = "<"
                tableau(8, 7) = "-2"
                tableau(8, 8) = "-2"
                tableau(8, 9) = "3"
                tableau(8, 10) = ">"

                ' Direction <4,-2,3> is the same as row 4's.
                tableau(9, 1) = "("
                tableau(9, 2) = "-1"
                tableau(9, 3) = "2"
                tableau(9, 4) = "2"
                tableau(9, 5) = ")"
                tableau(9, 6) = "<"
                tableau(9, 7) = "4"
                tableau(9, 8) = "-2"
                tableau(9, 9) = "3"
                tableau(9, 10) = ">"


                ' Plane (1,1,2) has n1 = √6, so the normal is about (0.40825, 0.40825, 0.8165).
                ' Direction <-4,2,3> is row 3's.
                tableau(10, 1) = "("
                tableau(10, 2) = "1"
                tableau(10, 3) = "1"
                tableau(10, 4) = "2"
                tableau(10, 5) = ")"
                tableau(10, 6) = "<"
                tableau(10, 7) = "-4"
                tableau(10, 8) = "2"
                tableau(10, 9) = "3"
                tableau(10, 10) = ">"

                ' This is the last row read. Direction <2,-4,3> is row 6's.
                tableau(11, 1) = "("
                tableau(11, 2) = "1"
                tableau(11, 3) = "1"
                tableau(11, 4) = "2"
                tableau(11, 5) = ")"
                tableau(11, 6) = "<"
                tableau(11, 7) = "2"
                tableau(11, 8) = "-4"
                tableau(11, 9) = "3"
                tableau(11, 10) = ">"

            ' Six rows, one direction per plane. Every plane has third number 2 and every
            ' direction -1.
            Case "(10.2)<10.1>Twin"
                nbligne = 6
                ReDim tableau(nbligne, 11)

                ' In every row of this family, the first two direction numbers repeat the first
                ' two plane numbers. Here plane (1,0,2) has n1 = √5 and normal about (0.44721, 0,
                ' 0.89443), and direction <1,0,-1> becomes (0.70711, 0, -0.70711).
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "0"
                tableau(0, 4) = "2"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "1"
                tableau(0, 8) = "0"
                tableau(0, 9) = "-1"
                tableau(0, 10) = ">"

                ' Plane (0,1,2) has n1 = √5, and direction <0,1,-1> becomes (0, 0.70711,
                ' -0.70711).
                tableau(1, 1) = "("
                tableau(1, 2) = "0"
                tableau(1, 3) = "1"
                tableau(1, 4) = "2"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "0"
                tableau(1, 8) = "1"
                tableau(1, 9) = "-1"
                tableau(1, 10) = ">"

                ' Plane (-1,1,2) has n1 = √6, and direction <-1,1,-1> has n1 = √3.
                tableau(2, 1) = "("
                tableau(2, 2) = "-1"
                tableau(2, 3) = "1"
                tableau(2, 4) = "2"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "-1"
                tableau(2, 8) = "1"
                tableau(2, 9) = "-1"
                tableau(2, 10) = ">"

                ' Plane (-1,0,2) has n1 = √5, and the direction becomes (-0.70711, 0, -0.70711).
                tableau(3, 1) = "("
                tableau(3, 2) = "-1"
                tableau(3, 3) = "0"
                tableau(3, 4) = "2"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "-1"
                tableau(3, 8) = "0"
                tableau(3, 9) = "-1"
                tableau(3, 10) = ">"

                ' Plane (0,-1,2) has n1 = √5, and the direction becomes (0, -0.70711, -0.70711).
                tableau(4, 1) = "("
                tableau(4, 2) = "0"
                tableau(4, 3) = "-1"
                tableau(4, 4) = "2"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "0"
                tableau(4, 8) = "-1"
                tableau(4, 9) = "-1"
                tableau(4, 10) = ">"

                ' Plane (1,-1,2) has n1 = √6, and direction <1,-1,-1> becomes (0.57735, -0.57735,
                ' -0.57735). This is the last row read.
                tableau(5, 1) = "("
                tableau(5, 2) = "1"
                tableau(5, 3) = "-1"
                tableau(5, 4) = "2"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "1"
                tableau(5, 8) = "-1"
                tableau(5, 9) = "-1"
                tableau(5, 10) = ">"

            ' Six rows. Every plane has third number 1 and every direction 6, e.g. (1,1,1) with
            ' <-1,-1,6>, with norms √3 ≈ 1.732 and √38 ≈ 6.164.
            Case "(11.1)<11.6>Twin"
                nbligne = 6
                ReDim tableau(nbligne, 11)

                ' In every row of this family, the first two direction numbers are the first two
                ' plane numbers negated: (1,1) here gives -1, -1.
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "1"
                tableau(0, 4) = "1"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "-1"
                tableau(0, 8) = "-1"
                tableau(0, 9) = "6"
                tableau(0, 10) = ">"

                ' Plane (2,-1,1) has n1 = √6. Direction <-2,1,6> gives 4 + 1 + 36 = 41, so n1 ≈
                ' 6.403 and the result is about (-0.31235, 0.15617, 0.93704).
                tableau(1, 1) = "("
                tableau(1, 2) = "2"
                tableau(1, 3) = "-1"
                tableau(1, 4) = "1"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "-2"
                tableau(1, 8) = "1"
                tableau(1, 9) = "6"
                tableau(1, 10) = ">"

                ' Plane (1,-2,1) has n1 = √6, and direction <-1,2,6> has n1 = √41.
                tableau(2, 1) = "("
                tableau(2, 2) = "1"
                tableau(2, 3) = "-2"
                tableau(2, 4) = "1"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "-1"
                tableau(2, 8) = "2"
                tableau(2, 9) = "6"
                tableau(2, 10) = ">"

                ' Plane (-1,-1,1) has n1 = √3. Direction <1,1,6> has n1 = √38, which gives about
                ' (0.16222, 0.16222, 0.97333).
                tableau(3, 1) = "("
                tableau(3, 2) = "-1"
                tableau(3, 3) = "-1"
                tableau(3, 4) = "1"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "1"
                tableau(3, 8) = "1"
                tableau(3, 9) = "6"
                tableau(3, 10) = ">"

                ' Plane (-2,1,1) has n1 = √6, and direction <2,-1,6> has n1 = √41.
                tableau(4, 1) = "("
                tableau(4, 2) = "-2"
                tableau(4, 3) = "1"
                tableau(4, 4) = "1"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "2"
                tableau(4, 8) = "-1"
                tableau(4, 9) = "6"
                tableau(4, 10) = ">"

                ' Plane (-1,2,1) has n1 = √6, and direction <1,-2,6> has n1 = √41. This is the
                ' last row read.
                tableau(5, 1) = "("
                tableau(5, 2) = "-1"
                tableau(5, 3) = "2"
                tableau(5, 4) = "1"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "1"
                tableau(5, 8) = "-2"
                tableau(5, 9) = "6"
                tableau(5, 10) = ">"

            ' Six rows. Every plane has third number 2 and every direction -3.
            Case "(11.2)<11.3>Twin"
                nbligne = 6
                ReDim tableau(nbligne, 11)

                ' In every row of this family, the first two direction numbers equal the first two
                ' plane numbers. Plane (-1,-1,2) has n1 = √6, and direction <-1,-1,-3> has n1 =
                ' √11 ≈ 3.317.
                tableau(0, 1) = "("
                tableau(0, 2) = "-1"
                tableau(0, 3) = "-1"
                tableau(0, 4) = "2"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "-1"
                tableau(0, 8) = "-1"
                tableau(0, 9) = "-3"
                tableau(0, 10) = ">"

                ' Plane (-2,1,2) gives 4 + 1 + 4 = 9, so n1 = 3 and the normal is about (-0.66667,
                ' 0.33333, 0.66667). Direction <-2,1,-3> has n1 = √14.
                tableau(1, 1) = "("
                tableau(1, 2) = "-2"
                tableau(1, 3) = "1"
                tableau(1, 4) = "2"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "-2"
                tableau(1, 8) = "1"
                tableau(1, 9) = "-3"
                tableau(1, 10) = ">"

                ' Plane (-1,2,2) has n1 = 3, and direction <-1,2,-3> has n1 = √14.
                tableau(2, 1) = "("
                tableau(2, 2) = "-1"
                tableau(2, 3) = "2"
                tableau(2, 4) = "2"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "-1"
                tableau(2, 8) = "2"
                tableau(2, 9) = "-3"
                tableau(2, 10) = ">"

                ' Plane (1,1,2) has n1 = √6. Direction <1,1,-3> becomes about (0.30151, 0.30151,
                ' -0.90453).
                tableau(3, 1) = "("
                tableau(3, 2) = "1"
                tableau(3, 3) = "1"
                tableau(3, 4) = "2"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "1"
                tableau(3, 8) = "1"
                tableau(3, 9) = "-3"
                tableau(3, 10) = ">"

                ' Plane (2,-1,2) has n1 = 3, and direction <2,-1,-3> has n1 = √14.
                tableau(4, 1) = "("
                tableau(4, 2) = "2"
                tableau(4, 3) = "-1"
                tableau(4, 4) = "2"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "2"
                tableau(4, 8) = "-1"
                tableau(4, 9) = "-3"
                tableau(4, 10) = ">"

                ' Plane (1,-2,2) has n1 = 3, and direction <1,-2,-3> has n1 = √14. This is the
                ' last row read.
                tableau(5, 1) = "("
                tableau(5, 2) = "1"
                tableau(5, 3) = "-2"
                tableau(5, 4) = "2"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "1"
                tableau(5, 8) = "-2"
                tableau(5, 9) = "-3"
                tableau(5, 10) = ">"

            ' Six rows. Every plane has third number 1 and every direction -2.
            Case "(10.1)<10.2>Twin"
                nbligne = 6
                ReDim tableau(nbligne, 11)

                ' As in "(10.2)<10.1>Twin", the first two direction numbers equal the first two
                ' plane numbers in each row. Plane (1,0,1) becomes (0.70711, 0, 0.70711), and
                ' direction <1,0,-2> becomes about (0.44721, 0, -0.89443).
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "0"
                tableau(0, 4) = "1"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "1"
                tableau(0, 8) = "0"
                tableau(0, 9) = "-2"
                tableau(0, 10) = ">"

                ' Plane (0,1,1) becomes (0, 0.70711, 0.70711), and direction <0,1,-2> becomes
                ' about (0, 0.44721, -0.89443).
                tableau(1, 1) = "("
                tableau(1, 2) = "0"
                tableau(1, 3) = "1"
                tableau(1, 4) = "1"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "0"
                tableau(1, 8) = "1"
                tableau(1, 9) = "-2"
                tableau(1, 10) = ">"

                ' Plane (-1,1,1) has n1 = √3, and direction <-1,1,-2> has n1 = √6.
                tableau(2, 1) = "("
                tableau(2, 2) = "-1"
                tableau(2, 3) = "1"
                tableau(2, 4) = "1"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "-1"
                tableau(2, 8) = "1"
                tableau(2, 9) = "-2"
                tableau(2, 10) = ">"

                ' Plane (-1,0,1) has n1 = √2, and direction <-1,0,-2> has n1 = √5.
                tableau(3, 1) = "("
                tableau(3, 2) = "-1"
                tableau(3, 3) = "0"
                tableau(3, 4) = "1"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "-1"
                tableau(3, 8) = "0"
                tableau(3, 9) = "-2"
                tableau(3, 10) = ">"

                ' Plane (0,-1,1) has n1 = √2, and direction <0,-1,-2> has n1 = √5.
                tableau(4, 1) = "("
                tableau(4, 2) = "0"
                tableau(4, 3) = "-1"
                tableau(4, 4) = "1"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "0"
                tableau(4, 8) = "-1"
                tableau(4, 9) = "-2"
                tableau(4, 10) = ">"

                ' Plane (1,-1,1) has n1 = √3, and direction <1,-1,-2> has n1 = √6. This is the
                ' last row read.
                tableau(5, 1) = "("
                tableau(5, 2) = "1"
                tableau(5, 3) = "-1"
                tableau(5, 4) = "1"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "1"
                tableau(5, 8) = "-1"
                tableau(5, 9) = "-2"
                tableau(5, 10) = ">"

            ' Six rows. Every plane has third number 3 and every direction -2, e.g. (1,0,3) with
            ' <3,0,-2>, with norms √10 ≈ 3.162 and √13 ≈ 3.606.
            Case "(10.3)<30.2>Twin"
                nbligne = 6
                ReDim tableau(nbligne, 11)

                ' In every row of this family, the first two direction numbers are three times the
                ' first two plane numbers. Normalised, this row's plane is about (0.31623, 0,
                ' 0.94868) and its direction about (0.83205, 0, -0.5547).
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "0"
                tableau(0, 4) = "3"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "3"
                tableau(0, 8) = "0"
                tableau(0, 9) = "-2"
                tableau(0, 10) = ">"

                ' Plane (0,1,3) has n1 = √10, and direction <0,3,-2> has n1 = √13.
                tableau(1, 1) = "("
                tableau(1, 2) = "0"
                tableau(1, 3) = "1"
                tableau(1, 4) = "3"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "0"
                tableau(1, 8) = "3"
                tableau(1, 9) = "-2"
                tableau(1, 10) = ">"

                ' Plane (-1,1,3) gives 1 + 1 + 9 = 11, so n1 ≈ 3.317. Direction <-3,3,-2> gives 9
                ' + 9 + 4 = 22, so n1 ≈ 4.690.
                tableau(2, 1) = "("
                tableau(2, 2) = "-1"
                tableau(2, 3) = "1"
                tableau(2, 4) = "3"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "-3"
                tableau(2, 8) = "3"
                tableau(2, 9) = "-2"
                tableau(2, 10) = ">"

                ' Plane (-1,0,3) has n1 = √10, and direction <-3,0,-2> has n1 = √13.
                tableau(3, 1) = "("
                tableau(3, 2) = "-1"
                tableau(3, 3) = "0"
                tableau(3, 4) = "3"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "-3"
                tableau(3, 8) = "0"
                tableau(3, 9) = "-2"
                tableau(3, 10) = ">"

                ' Plane (0,-1,3) has n1 = √10, and direction <0,-3,-2> has n1 = √13.
                tableau(4, 1) = "("
                tableau(4, 2) = "0"
                tableau(4, 3) = "-1"
                tableau(4, 4) = "3"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "0"
                tableau(4, 8) = "-3"
                tableau(4, 9) = "-2"
                tableau(4, 10) = ">"

                ' Plane (1,-1,3) has n1 = √11, and direction <3,-3,-2> has n1 = √22. This is the
                ' last row read.
                tableau(5, 1) = "("
                tableau(5, 2) = "1"
                tableau(5, 3) = "-1"
                tableau(5, 4) = "3"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "3"
                tableau(5, 8) = "-3"
                tableau(5, 9) = "-2"
                tableau(5, 10) = ">"

            ' One row with an all-zero plane, so the zero-plane guards below store (0,0,0) as its
            ' normal in both lists. The direction <1,1,2> normalises with n1 = √6 ≈ 2.449 to about
            ' (0.408, 0.408, 0.816).
            Case "<112>a'' Type II"
                ' One system, so this component's block in each shared list is a single entry at
                ' index n2.
                nbligne = 1
                ReDim tableau(nbligne, 11)

                ' The "0" cells compare equal to 0 after conversion, which is what routes this row
                ' into the guards.
                tableau(0, 1) = "("
                tableau(0, 2) = "0"
                tableau(0, 3) = "0"
                tableau(0, 4) = "0"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                ' These are the row's only nonzero cells. Its entry therefore has a unit direction
                ' and a (0,0,0) normal in toutlesSS, and the raw 1, 1, 2 in
                ' toutlesSS_non_normalises.
                tableau(0, 7) = "1"
                tableau(0, 8) = "1"
                tableau(0, 9) = "2"
                tableau(0, 10) = ">"


            ' One row with an all-zero direction, handled by the zero-direction guards. The plane
            ' (1,1,1) normalises to about (0.577, 0.577, 0.577).
            Case "{111}a'' Type I"
                ' Also one system, so nbSSpFam(nbcomp - 1) becomes 1.
                nbligne = 1
                ReDim tableau(nbligne, 11)

                ' Only the plane half of this row is nonzero, the reverse of the "<112>a'' Type
                ' II" row.
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "1"
                tableau(0, 4) = "1"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                ' These "0" cells send the direction into the zero-direction guards of both loops,
                ' which store (0,0,0) in both lists.
                tableau(0, 7) = "0"
                tableau(0, 8) = "0"
                tableau(0, 9) = "0"
                tableau(0, 10) = ">"

            ' Four rows, one direction per plane, e.g. (1,1,1)·(1,-1,0) = 0.
            Case "(111)<110>tetra"
                ' Four systems, one per plane, in the order (1,1,1), (-1,1,1), (1,-1,1), (1,1,-1).
                ' The other two "tetra" families list their planes in the same order.
                nbligne = 4
                ReDim tableau(nbligne, 11)

                ' Direction <1,-1,0> becomes (0.70711, -0.70711, 0).
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "1"
                tableau(0, 4) = "1"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "1"
                tableau(0, 8) = "-1"
                tableau(0, 9) = "0"
                tableau(0, 10) = ">"

                ' (-1,1,1)·(1,1,0) = -1 + 1 = 0.
                tableau(1, 1) = "("
                tableau(1, 2) = "-1"
                tableau(1, 3) = "1"
                tableau(1, 4) = "1"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "1"
                tableau(1, 8) = "1"
                tableau(1, 9) = "0"
                tableau(1, 10) = ">"

                ' (1,-1,1)·(1,1,0) = 1 - 1 = 0. Rows 1 and 2 share this direction.
                tableau(2, 1) = "("
                tableau(2, 2) = "1"
                tableau(2, 3) = "-1"
                tableau(2, 4) = "1"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "1"
                tableau(2, 8) = "1"
                tableau(2, 9) = "0"
                tableau(2, 10) = ">"

                ' (1,1,-1)·(-1,1,0) = -1 + 1 = 0. This is the last row read.
                tableau(3, 1) = "("
                tableau(3, 2) = "1"
                tableau(3, 3) = "1"
                tableau(3, 4) = "-1"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "-1"
                tableau(3, 8) = "1"
                tableau(3, 9) = "0"
                tableau(3, 10) = ">"


            ' Eight rows. Rows 0 to 3 pair the planes with directions whose second number is 0,
            ' and rows 4 to 7 with directions whose first number is 0.
            Case "(111)<101>tetra"
                ' Eight systems: each of the four planes is listed twice, once in each half.
                nbligne = 8
                ReDim tableau(nbligne, 11)

                ' (1,1,1)·(-1,0,1) = -1 + 1 = 0.
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "1"
                tableau(0, 4) = "1"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "-1"
                tableau(0, 8) = "0"
                tableau(0, 9) = "1"
                tableau(0, 10) = ">"

                ' (-1,1,1)·(1,0,1) = -1 + 1 = 0.
                tableau(1, 1) = "("
                tableau(1, 2) = "-1"
                tableau(1, 3) = "1"
                tableau(1, 4) = "1"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "1"
                tableau(1, 8) = "0"
                tableau(1, 9) = "1"
                tableau(1, 10) = ">"

                ' (1,-1,1)·(-1,0,1) = -1 + 1 = 0, with the same direction as row 0.
                tableau(2, 1) = "("
                tableau(2, 2) = "1"
                tableau(2, 3) = "-1"
                tableau(2, 4) = "1"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "-1"
                tableau(2, 8) = "0"
                tableau(2, 9) = "1"
                tableau(2, 10) = ">"

                ' (1,1,-1)·(1,0,1) = 1 - 1 = 0, with the same direction as row 1.
                tableau(3, 1) = "("
                tableau(3, 2) = "1"
                tableau(3, 3) = "1"
                tableau(3, 4) = "-1"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "1"
                tableau(3, 8) = "0"
                tableau(3, 9) = "1"
                tableau(3, 10) = ">"

                ' The second half starts here: (1,1,1)·(0,-1,1) = -1 + 1 = 0.
                tableau(4, 1) = "("
                tableau(4, 2) = "1"
                tableau(4, 3) = "1"
                tableau(4, 4) = "1"
                tableau(4, 5) = ")"
                tableau(4, 6) = "<"
                tableau(4, 7) = "0"
                tableau(4, 8) = "-1"
                tableau(4, 9) = "1"
                tableau(4, 10) = ">"

                ' (-1,1,1)·(0,-1,1) = -1 + 1 = 0, with the same direction as row 4.
                tableau(5, 1) = "("
                tableau(5, 2) = "-1"
                tableau(5, 3) = "1"
                tableau(5, 4) = "1"
                tableau(5, 5) = ")"
                tableau(5, 6) = "<"
                tableau(5, 7) = "0"
                tableau(5, 8) = "-1"
                tableau(5, 9) = "1"
                tableau(5, 10) = ">"

                ' (1,-1,1)·(0,1,1) = -1 + 1 = 0.
                tableau(6, 1) = "("
                tableau(6, 2) = "1"
                tableau(6, 3) = "-1"
                tableau(6, 4) = "1"
                tableau(6, 5) = ")"
                tableau(6, 6) = "<"
                tableau(6, 7) = "0"
                tableau(6, 8) = "1"
                tableau(6, 9) = "1"
                tableau(6, 10) = ">"

                ' (1,1,-1)·(0,1,1) = 1 - 1 = 0, with the same direction as row 6. This is the last
                ' row read.
                tableau(7, 1) = "("
                tableau(7, 2) = "1"
                tableau(7, 3) = "1"
                tableau(7, 4) = "-1"
                tableau(7, 5) = ")"
                tableau(7, 6) = "<"
                tableau(7, 7) = "0"
                tableau(7, 8) = "1"
                tableau(7, 9) = "1"
                tableau(7, 10) = ">"

            ' Four rows, one direction per plane, e.g. (1,1,-1)·(-1,-1,-2) = -1 - 1 + 2 = 0.
            Case "(111)<112>tetra"
                ' Four systems, with the planes in the same order as the other "tetra" families.
                nbligne = 4
                ReDim tableau(nbligne, 11)

                ' (1,1,1)·(-1,-1,2) = -1 - 1 + 2 = 0. The direction becomes about (-0.40825,
                ' -0.40825, 0.8165).
                tableau(0, 1) = "("
                tableau(0, 2) = "1"
                tableau(0, 3) = "1"
                tableau(0, 4) = "1"
                tableau(0, 5) = ")"
                tableau(0, 6) = "<"
                tableau(0, 7) = "-1"
                tableau(0, 8) = "-1"
                tableau(0, 9) = "2"
                tableau(0, 10) = ">"

                ' (-1,1,1)·(1,-1,2) = -1 - 1 + 2 = 0.
                tableau(1, 1) = "("
                tableau(1, 2) = "-1"
                tableau(1, 3) = "1"
                tableau(1, 4) = "1"
                tableau(1, 5) = ")"
                tableau(1, 6) = "<"
                tableau(1, 7) = "1"
                tableau(1, 8) = "-1"
                tableau(1, 9) = "2"
                tableau(1, 10) = ">"

                ' (1,-1,1)·(-1,1,2) = -1 - 1 + 2 = 0.
                tableau(2, 1) = "("
                tableau(2, 2) = "1"
                tableau(2, 3) = "-1"
                tableau(2, 4) = "1"
                tableau(2, 5) = ")"
                tableau(2, 6) = "<"
                tableau(2, 7) = "-1"
                tableau(2, 8) = "1"
                tableau(2, 9) = "2"
                tableau(2, 10) = ">"

                ' This is the last row read. Its direction <-1,-1,-2> normalises to about
                ' (-0.40825, -0.40825, -0.8165).
                tableau(3, 1) = "("
                tableau(3, 2) = "1"
                tableau(3, 3) = "1"
                tableau(3, 4) = "-1"
                tableau(3, 5) = ")"
                tableau(3, 6) = "<"
                tableau(3, 7) = "-1"
                tableau(3, 8) = "-1"
                tableau(3, 9) = "-2"
                tableau(3, 10) = ">"

        End Select

        ' One unit-vector entry per row, with indices 0 to nbligne - 1. It is empty when nbligne
        ' is 0.
        Dim tableau_ss(nbligne - 1) As slipsystem

        ' The plane and the direction of each row are normalised independently, so a zero plane
        ' does not affect the direction and a zero direction does not affect the plane.
        For k = 0 To nbligne - 1

            'il faut ici définir la normale

            'calcul de la norme de la normale (depuis edit 202504)
            If tableau(k, 2) = 0 And tableau(k, 3) = 0 And tableau(k, 4) = 0 Then
                ' The plane cells are all zero only in the "<112>a'' Type II" row. Its norm would
                ' be 0, and dividing the zero cells by it gives NaN in Double arithmetic rather
                ' than an error. The normal is set to (0,0,0) here so no NaN reaches the shared
                ' list.
                tableau_ss(k).h = 0
                ' The field named k is the second plane component of slipsystem, while the k in
                ' the parentheses is the loop counter. So tableau_ss(k).k means row k, field k.
                tableau_ss(k).k = 0
                ' This row's normal has length 0, whereas the Else branch gives every other row a
                ' normal of length 1.
                tableau_ss(k).l = 0
            Else
                ' The cells are strings. With Option Strict off they are converted to Double for
                ' the products, and the Double from Math.Sqrt is narrowed into the Single n1.
                ' Example (1,1,-1): 1 + 1 + 1 = 3 and n1 ≈ 1.7320508, giving (0.57735, 0.57735,
                ' -0.57735) with the signs kept. The cells must hold plain integer text, because
                ' text such as a bracket would throw when converted.
                n1 = Math.Sqrt(tableau(k, 2) * tableau(k, 2) + tableau(k, 3) * tableau(k, 3) + tableau(k, 4) * tableau(k, 4))

                ' All three components are divided by the same n1, so the result has length 1 up
                ' to the Single rounding of n1, which is about seven significant digits.
                tableau_ss(k).h = tableau(k, 2) / n1
                ' For (2,-1,2) in "(21.2)<21.3>", n1 is exactly 3, so this component is -0.33333
                ' with no rounding coming from n1.
                tableau_ss(k).k = tableau(k, 3) / n1
                ' For (1,2,3), the third component is 3 / 3.7416575 ≈ 0.80178, the largest in
                ' magnitude of the three.
                tableau_ss(k).l = tableau(k, 4) / n1
            End If

            '...et ici la direction
            If tableau(k, 7) = 0 And tableau(k, 8) = 0 And tableau(k, 9) = 0 Then
                ' Same guard for the direction: only the "{111}a'' Type I" row has an all-zero
                ' direction. Storing (0,0,0) keeps the unit-vector fields finite, so a dot product
                ' with this vector is 0 rather than NaN.
                tableau_ss(k).u = 0
                ' The plane fields set by the first If are left as they are, so only this row's
                ' direction becomes zero.
                tableau_ss(k).v = 0
                tableau_ss(k).w = 0
            Else
                ' n1 is reused for the direction, so the plane norm is no longer held after this
                ' line. Example <0,1,1>: 0 + 1 + 1 = 2 and n1 ≈ 1.4142136, giving (0, 0.70711,
                ' 0.70711). For <1,-2,0> in the dotted labels, n1 = √5 ≈ 2.236 and the result is
                ' (0.447, -0.894, 0). All triples are normalised here as plain Cartesian
                ' components, with no lattice parameters involved.
                n1 = Math.Sqrt(tableau(k, 7) * tableau(k, 7) + tableau(k, 8) * tableau(k, 8) + tableau(k, 9) * tableau(k, 9))

                ' The direction keeps its sign: <1,-1,0> gives (0.70711, -0.70711, 0), the
                ' opposite of <-1,1,0>.
                tableau_ss(k).u = tableau(k, 7) / n1
                ' For <-1,-1,6> in "(11.1)<11.6>Twin", n1 = √38 ≈ 6.1644, so u ≈ -0.16222. v and w
                ' below use the same n1 and give -0.16222 and 0.97333.
                tableau_ss(k).v = tableau(k, 8) / n1
                ' At this point tableau_ss(k) is complete. A row with neither part zero has two
                ' vectors of length 1, to the precision of the Single n1.
                tableau_ss(k).w = tableau(k, 9) / n1
            End If

        Next

        ' Records how many systems this component contributed, in the slot for the current
        ' component. Together with the earlier slots it locates this component's block in
        ' toutlesSS. With 12 systems from the first component and 24 from the second, the second
        ' block runs from index 12 to 35.
        nbSSpFam(nbcomp - 1) = nbligne

        'methode 20220222 avec l'appel aux structures normales
        If toutlesSS IsNot Nothing Then
            ' n2 is the current length of the shared list and becomes the index where this
            ' component's first system is written. It is 0 on the first call, when the list is
            ' still Nothing.
            n2 = toutlesSS.Length
        Else
            ' ReDim Preserve on an array that is still Nothing creates it, so on the first call
            ' the list gets bounds 0 To nbligne - 1.
            n2 = 0
        End If

        ' Preserve keeps the systems of earlier components in place, and the new ones go at the
        ' end, at n2 through n2 + nbligne - 1. For example, 12 existing plus 24 new gives bounds 0
        ' To 35.
        ReDim Preserve toutlesSS(0 To n2 + nbligne - 1)

        ' When nbligne is 0 (an unmatched label), this loop does nothing and the ReDim above left
        ' the length at n2. totSS then stays at the previous total.
        For k = 0 To nbligne - 1
            ' Row k of the chosen table lands at n2 + k, so the row order written in each Case is
            ' the order in the shared list.
            toutlesSS(k + n2) = tableau_ss(k)
        Next

        ' totSS is the length of the whole shared list, that is, the total over all components
        ' added so far, not the count for this family (36 in the example above).
        totSS = toutlesSS.Length

        ' A second pass builds the same rows with the raw Miller indices instead of unit vectors.
        Dim tableau_ssnonn(nbligne - 1) As slipsystem

        For k = 0 To nbligne - 1

            'si les indices sont tous les 3 nuls, alors a affecter(0,0,0) à la normale
            If tableau(k, 2) = 0 And tableau(k, 3) = 0 And tableau(k, 4) = 0 Then
                ' Stores the same zero normal as the normalised copy, so both lists agree for the
                ' a'' rows.
                tableau_ssnonn(k).h = 0
                ' The zero test reads the table cells again rather than the normalised copy, so
                ' the a'' rows are detected the same way in both passes.
                tableau_ssnonn(k).k = 0
                tableau_ssnonn(k).l = 0
            Else
                ' The indices are stored as read: (3,3,-2) stays 3, 3, -2, whereas the normalised
                ' copy holds about 0.640, 0.640, -0.426.
                tableau_ssnonn(k).h = tableau(k, 2)
                ' There is no division here, so the Single rounding of n1 does not reach this
                ' list. (1,2,3) keeps the values 1, 2 and 3.
                tableau_ssnonn(k).k = tableau(k, 3)
                tableau_ssnonn(k).l = tableau(k, 4)
            End If

            'si les indices sont tous les 3 nuls, alors a affecter(0,0,0) à la direction
            If tableau(k, 7) = 0 And tableau(k, 8) = 0 And tableau(k, 9) = 0 Then
                ' Stores the same zero direction as the normalised copy.
                tableau_ssnonn(k).u = 0
                tableau_ssnonn(k).v = 0
                tableau_ssnonn(k).w = 0
            Else
                ' Raw direction indices, e.g. <1,1,3> stays 1, 1, 3 for the first "(332)<113>Twin"
                ' row.
                tableau_ssnonn(k).u = tableau(k, 7)
                ' For a dotted label such as "(10.3)<30.2>Twin", row 0 keeps 3, 0 and -2 here, the
                ' same three numbers written in the table.
                tableau_ssnonn(k).v = tableau(k, 8)
                tableau_ssnonn(k).w = tableau(k, 9)
            End If

        Next

        ' This list is grown separately from toutlesSS but by the same nbligne. Position i holds
        ' the same system in both lists as long as both had the same length when this routine was
        ' entered.
        If toutlesSS_non_normalises IsNot Nothing Then
            ' On the first call both lists are Nothing, so each n2 is 0 and both blocks start at
            ' index 0.
            n2 = toutlesSS_non_normalises.Length
        Else
            n2 = 0
        End If

        ' Same growth as for toutlesSS: earlier entries are kept, and the new rows go at n2
        ' through n2 + nbligne - 1.
        ReDim Preserve toutlesSS_non_normalises(0 To n2 + nbligne - 1)
        'On ajoute les système trouvé pour le le composant à la fin des systèmes trouvés pour le(s) précédant(s)
        For k = 0 To nbligne - 1
            ' Rows are copied in the order written in the Case, so index order matches toutlesSS.
            toutlesSS_non_normalises(k + n2) = tableau_ssnonn(k)
        Next

    End Sub

End Class
