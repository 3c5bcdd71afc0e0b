' Turns a family name into grid rows, each row holding a plane index triple in parentheses and a
' direction index triple in angle brackets, copied from hard-coded string tables for a fixed list
' of cubic and hexagonal families. Data moves one way: the Select Case fills a local table, the
' table is copied into new grid rows, and the grid cells, not the table, are read back to build
' the label string of every row. Form-level fields hold the state between calls, and the running
' row counter decides where the new rows land. Families are added one per call and none are
' removed here, so grid order is call order, and the colour scale is spread again over the grown
' row count each time.
Imports System.Math
Imports Accord.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.SqlServer.Server
Imports Accord
Imports hdf5Functions
Imports DescriptiveStatistics
Imports System.Xml.Serialization
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports TensileTest
Imports HDF.PInvoke
Imports Accord.Math.Distances
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel
Imports System.Windows.Markup

Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Appends the equivalent systems of the family named by lafamille to DataGridView1, below the
    ''' rows already there. It then renumbers and recolours every row, rebuilds
    ''' tab_slip_system_string for all rows, and adds the new row count to the running totals. It
    ''' relies on nb_tot_SS_and_TW equalling the number of system rows already in the grid. It also
    ''' needs nbcomp to be at least 1, since tab_nb_slip_fam(nbcomp - 1) receives this family's row
    ''' count.
    ''' </summary>
    Private Sub genere_equivalent_dans_datagridview(lafamille As String)
        ' on construit le datagridview pour evaluer les geometries equivalentes
        Dim nbligne_plan As Integer 'doite correspondre aux RC utiles
        ' Working table for the chosen family, one row per system. Columns 1 to 10 hold "(", h, k,
        ' l, ")", "<", u, v, w, ">" as strings. Column 0 and column 11 are never set, and the last
        ' row that ReDim allocates stays empty.
        Dim tabstringind_loc(,) As String
        ' Decides whether nbligne_plan goes to the twin totals or the slip totals at the end. Only
        ' the Cases whose name ends in Twin set it True.
        Dim is_twin_family As Boolean
        ' NC=12 definie juste apres
        DataGridView1.ColumnCount = 12
        ' on jour sur la largeur des collonnes
        DataGridView1.Columns(0).Width = 20 ' numero de systeme
        ' Column 1 carries only a back colour. The copy loop leaves its value Nothing, so it shows
        ' no text.
        DataGridView1.Columns(1).Width = 35 ' couleur
        ' Columns 2 to 11 receive the pieces of the label. The loop gives all of them 25, then
        ' four are narrowed just below.
        For i = 2 To 11

            ' les premieres corresponde au indice de miller on leur donne une taille petite
            DataGridView1.Columns(i).Width = 25
        Next
        ' These four widths must be set after the loop, or the loop would reset them to 25.
        ' Because the copy shifts each table column one place right, grid columns 2, 6, 7 and 11
        ' end up holding the single characters "(", ")", "<" and ">".
        DataGridView1.Columns(2).Width = 10
        DataGridView1.Columns(6).Width = 10
        DataGridView1.Columns(7).Width = 10 'plan cristallo
        DataGridView1.Columns(11).Width = 10
        ' This is the default for every family. A lafamille value matching no Case keeps it False
        ' and is counted as a slip family.
        is_twin_family = False
        ' RowHeadersWidth sizes the header column to the left of cell 0. This method writes
        ' nothing into that header, since the running system number goes into cell 0 instead.
        DataGridView1.RowHeadersWidth = 60
        ' The whole string is the key, including any Twin suffix. A value matching no Case leaves
        ' nbligne_plan at 0 and tabstringind_loc unallocated. No rows are added and Label_lasym
        ' keeps its text, yet tab_nb_slip_fam gets 0 and nb_tot_Fam_SS still rises by one.
        Select Case lafamille
            ' Four planes of the form {111}, each with three directions of the form <110>, one row
            ' per system: 12 rows. Rows 0 to 2 share plane (1,1,-1), 3 to 5 share (1,-1,-1), 6 to
            ' 8 share (1,-1,1) and 9 to 11 share (1,1,1). Each direction lies in its plane; for
            ' row 0, 1·0 + 1·1 + (-1)·1 = 0.
            Case "(111)<110>"
                ' This must equal the number of rows filled in this Case. The copy loop reads rows
                ' 0 to nbligne_plan - 1, and the totals at the end grow by this value. A smaller
                ' number drops rows; a larger one copies empty rows, whose Nothing cells break the
                ' label loop.
                nbligne_plan = 12
                ' ReDim bounds are inclusive, so this allocates rows 0 to 12 and columns 0 to 11.
                ' Row 12 stays empty and the copy loop never reads it. The same holds for every
                ' Case below: one spare row beyond nbligne_plan - 1.
                ReDim tabstringind_loc(nbligne_plan, 11)

                ' Label_lasym shows the symmetry of the family added last, since each Case
                ' overwrites it.
                Label_lasym.Text = "Cubic"
                ' Every Case sets is_twin_family itself, so the reset before Select Case only
                ' decides the outcome for a name that matches no Case.
                is_twin_family = False


                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "1"
                tabstringind_loc(0, 3) = "1"
                tabstringind_loc(0, 4) = "-1"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                tabstringind_loc(0, 7) = "0"
                tabstringind_loc(0, 8) = "1"
                tabstringind_loc(0, 9) = "1"
                tabstringind_loc(0, 10) = ">"



                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "1"
                tabstringind_loc(1, 3) = "1"
                tabstringind_loc(1, 4) = "-1"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1 keeps plane (1,1,-1) and takes direction (1,0,1): 1·1 + 1·0 + (-1)·1 = 0,
                ' so this direction also lies in the plane.
                tabstringind_loc(1, 7) = "1"
                tabstringind_loc(1, 8) = "0"
                tabstringind_loc(1, 9) = "1"
                tabstringind_loc(1, 10) = ">"



                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "1"
                tabstringind_loc(2, 3) = "1"
                tabstringind_loc(2, 4) = "-1"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2 closes the first group with direction (1,-1,0): 1 - 1 + 0 = 0. The label
                ' loop turns this row into (11-1)<1-10>.
                tabstringind_loc(2, 7) = "1"
                tabstringind_loc(2, 8) = "-1"
                tabstringind_loc(2, 9) = "0"
                tabstringind_loc(2, 10) = ">"

                ' Rows 3 to 5 share plane (1,-1,-1).
                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "1"
                tabstringind_loc(3, 3) = "-1"
                tabstringind_loc(3, 4) = "-1"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3 pairs (1,-1,-1) with (0,1,-1): 0 - 1 + 1 = 0. The two negative plane
                ' indices meet a +1 and a -1 of the direction, which cancel.
                tabstringind_loc(3, 7) = "0"
                tabstringind_loc(3, 8) = "1"
                tabstringind_loc(3, 9) = "-1"
                tabstringind_loc(3, 10) = ">"


                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "1"
                tabstringind_loc(4, 3) = "-1"
                tabstringind_loc(4, 4) = "-1"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (1,-1,-1)·(1,0,1) = 1 + 0 - 1 = 0. Direction (1,0,1) also appears in row
                ' 1 with another plane, so a direction can repeat across groups.
                tabstringind_loc(4, 7) = "1"
                tabstringind_loc(4, 8) = "0"
                tabstringind_loc(4, 9) = "1"
                tabstringind_loc(4, 10) = ">"

                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "1"
                tabstringind_loc(5, 3) = "-1"
                tabstringind_loc(5, 4) = "-1"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (1,-1,-1)·(1,1,0) = 1 - 1 + 0 = 0.
                tabstringind_loc(5, 7) = "1"
                tabstringind_loc(5, 8) = "1"
                tabstringind_loc(5, 9) = "0"
                tabstringind_loc(5, 10) = ">"

                ' Rows 6 to 8 share plane (1,-1,1).
                tabstringind_loc(6, 1) = "("
                tabstringind_loc(6, 2) = "1"
                tabstringind_loc(6, 3) = "-1"
                tabstringind_loc(6, 4) = "1"
                tabstringind_loc(6, 5) = ")"
                tabstringind_loc(6, 6) = "<"
                ' Row 6: (1,-1,1)·(0,1,1) = 0 - 1 + 1 = 0. Direction (0,1,1) is the one row 0 uses
                ' with plane (1,1,-1).
                tabstringind_loc(6, 7) = "0"
                tabstringind_loc(6, 8) = "1"
                tabstringind_loc(6, 9) = "1"
                tabstringind_loc(6, 10) = ">"

                tabstringind_loc(7, 1) = "("
                tabstringind_loc(7, 2) = "1"
                tabstringind_loc(7, 3) = "-1"
                tabstringind_loc(7, 4) = "1"
                tabstringind_loc(7, 5) = ")"
                tabstringind_loc(7, 6) = "<"
                ' Row 7: (1,-1,1)·(1,0,-1) = 1 + 0 - 1 = 0.
                tabstringind_loc(7, 7) = "1"
                tabstringind_loc(7, 8) = "0"
                tabstringind_loc(7, 9) = "-1"
                tabstringind_loc(7, 10) = ">"

                tabstringind_loc(8, 1) = "("
                tabstringind_loc(8, 2) = "1"
                tabstringind_loc(8, 3) = "-1"
                tabstringind_loc(8, 4) = "1"
                tabstringind_loc(8, 5) = ")"
                tabstringind_loc(8, 6) = "<"
                ' Row 8: (1,-1,1)·(1,1,0) = 1 - 1 + 0 = 0, the same direction as row 5.
                tabstringind_loc(8, 7) = "1"
                tabstringind_loc(8, 8) = "1"
                tabstringind_loc(8, 9) = "0"
                tabstringind_loc(8, 10) = ">"

                ' Rows 9 to 11 share plane (1,1,1).
                tabstringind_loc(9, 1) = "("
                tabstringind_loc(9, 2) = "1"
                tabstringind_loc(9, 3) = "1"
                tabstringind_loc(9, 4) = "1"
                tabstringind_loc(9, 5) = ")"
                tabstringind_loc(9, 6) = "<"
                ' Row 9: (1,1,1)·(0,1,-1) = 0 + 1 - 1 = 0. With plane (1,1,1) the product is just
                ' the sum of the direction's indices, and each direction in rows 9 to 11 holds one
                ' 1, one -1 and one 0.
                tabstringind_loc(9, 7) = "0"
                tabstringind_loc(9, 8) = "1"
                tabstringind_loc(9, 9) = "-1"
                tabstringind_loc(9, 10) = ">"

                tabstringind_loc(10, 1) = "("
                tabstringind_loc(10, 2) = "1"
                tabstringind_loc(10, 3) = "1"
                tabstringind_loc(10, 4) = "1"
                tabstringind_loc(10, 5) = ")"
                tabstringind_loc(10, 6) = "<"
                ' Row 10: (1,1,1)·(1,0,-1) = 1 + 0 - 1 = 0.
                tabstringind_loc(10, 7) = "1"
                tabstringind_loc(10, 8) = "0"
                tabstringind_loc(10, 9) = "-1"
                tabstringind_loc(10, 10) = ">"

                tabstringind_loc(11, 1) = "("
                tabstringind_loc(11, 2) = "1"
                tabstringind_loc(11, 3) = "1"
                tabstringind_loc(11, 4) = "1"
                tabstringind_loc(11, 5) = ")"
                tabstringind_loc(11, 6) = "<"
                ' Row 11 is the last row the copy loop reads for this Case, since nbligne_plan - 1
                ' = 11: (1,1,1)·(1,-1,0) = 0.
                tabstringind_loc(11, 7) = "1"
                tabstringind_loc(11, 8) = "-1"
                tabstringind_loc(11, 9) = "0"
                tabstringind_loc(11, 10) = ">"


            ' The same four planes, in the same groups of three rows as "(111)<110>", each paired
            ' with three directions of the form <112>: 12 rows. This Case is counted as slip,
            ' since is_twin_family stays False. For row 0, (1,1,-1)·(-2,1,-1) = -2 + 1 + 1 = 0.
            Case "(111)<112>"
                nbligne_plan = 12
                ReDim tabstringind_loc(nbligne_plan, 11)

                Label_lasym.Text = "Cubic"
                is_twin_family = False

                'RICHTUNGEN<112> Twin
                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "1"
                tabstringind_loc(0, 3) = "1"
                tabstringind_loc(0, 4) = "-1"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                tabstringind_loc(0, 7) = "-2"
                tabstringind_loc(0, 8) = "1"
                tabstringind_loc(0, 9) = "-1"
                tabstringind_loc(0, 10) = ">"
                'EBENEN

                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "1"
                tabstringind_loc(1, 3) = "1"
                tabstringind_loc(1, 4) = "-1"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1: (1,1,-1)·(1,1,2) = 1 + 1 - 2 = 0. Each direction in this Case has one
                ' index of magnitude 2 and two of magnitude 1.
                tabstringind_loc(1, 7) = "1"
                tabstringind_loc(1, 8) = "1"
                tabstringind_loc(1, 9) = "2"
                tabstringind_loc(1, 10) = ">"


                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "1"
                tabstringind_loc(2, 3) = "1"
                tabstringind_loc(2, 4) = "-1"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: (1,1,-1)·(-1,2,1) = -1 + 2 - 1 = 0. Its label string reads (11-1)<-121>.
                tabstringind_loc(2, 7) = "-1"
                tabstringind_loc(2, 8) = "2"
                tabstringind_loc(2, 9) = "1"
                tabstringind_loc(2, 10) = ">"


                ' Rows 3 to 5 share plane (1,-1,-1).
                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "1"
                tabstringind_loc(3, 3) = "-1"
                tabstringind_loc(3, 4) = "-1"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3: (1,-1,-1)·(-2,-1,-1) = -2 + 1 + 1 = 0.
                tabstringind_loc(3, 7) = "-2"
                tabstringind_loc(3, 8) = "-1"
                tabstringind_loc(3, 9) = "-1"
                tabstringind_loc(3, 10) = ">"


                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "1"
                tabstringind_loc(4, 3) = "-1"
                tabstringind_loc(4, 4) = "-1"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (1,-1,-1)·(1,-1,2) = 1 + 1 - 2 = 0.
                tabstringind_loc(4, 7) = "1"
                tabstringind_loc(4, 8) = "-1"
                tabstringind_loc(4, 9) = "2"
                tabstringind_loc(4, 10) = ">"

                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "1"
                tabstringind_loc(5, 3) = "-1"
                tabstringind_loc(5, 4) = "-1"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (1,-1,-1)·(-1,-2,1) = -1 + 2 - 1 = 0.
                tabstringind_loc(5, 7) = "-1"
                tabstringind_loc(5, 8) = "-2"
                tabstringind_loc(5, 9) = "1"
                tabstringind_loc(5, 10) = ">"

                ' Rows 6 to 8 share plane (1,-1,1).
                tabstringind_loc(6, 1) = "("
                tabstringind_loc(6, 2) = "1"
                tabstringind_loc(6, 3) = "-1"
                tabstringind_loc(6, 4) = "1"
                tabstringind_loc(6, 5) = ")"
                tabstringind_loc(6, 6) = "<"
                ' Row 6: (1,-1,1)·(-2,-1,1) = -2 + 1 + 1 = 0.
                tabstringind_loc(6, 7) = "-2"
                tabstringind_loc(6, 8) = "-1"
                tabstringind_loc(6, 9) = "1"
                tabstringind_loc(6, 10) = ">"

                tabstringind_loc(7, 1) = "("
                tabstringind_loc(7, 2) = "1"
                tabstringind_loc(7, 3) = "-1"
                tabstringind_loc(7, 4) = "1"
                tabstringind_loc(7, 5) = ")"
                tabstringind_loc(7, 6) = "<"
                ' Row 7: (1,-1,1)·(1,-1,-2) = 1 + 1 - 2 = 0.
                tabstringind_loc(7, 7) = "1"
                tabstringind_loc(7, 8) = "-1"
                tabstringind_loc(7, 9) = "-2"
                tabstringind_loc(7, 10) = ">"

                tabstringind_loc(8, 1) = "("
                tabstringind_loc(8, 2) = "1"
                tabstringind_loc(8, 3) = "-1"
                tabstringind_loc(8, 4) = "1"
                tabstringind_loc(8, 5) = ")"
                tabstringind_loc(8, 6) = "<"
                ' Row 8: (1,-1,1)·(-1,-2,-1) = -1 + 2 - 1 = 0.
                tabstringind_loc(8, 7) = "-1"
                tabstringind_loc(8, 8) = "-2"
                tabstringind_loc(8, 9) = "-1"
                tabstringind_loc(8, 10) = ">"

                ' Rows 9 to 11 share plane (1,1,1).
                tabstringind_loc(9, 1) = "("
                tabstringind_loc(9, 2) = "1"
                tabstringind_loc(9, 3) = "1"
                tabstringind_loc(9, 4) = "1"
                tabstringind_loc(9, 5) = ")"
                tabstringind_loc(9, 6) = "<"
                ' Row 9: (1,1,1)·(-2,1,1) = -2 + 1 + 1 = 0. With plane (1,1,1) the product reduces
                ' to the direction's index sum, so each of rows 9 to 11 must sum to zero.
                tabstringind_loc(9, 7) = "-2"
                tabstringind_loc(9, 8) = "1"
                tabstringind_loc(9, 9) = "1"
                tabstringind_loc(9, 10) = ">"

                tabstringind_loc(10, 1) = "("
                tabstringind_loc(10, 2) = "1"
                tabstringind_loc(10, 3) = "1"
                tabstringind_loc(10, 4) = "1"
                tabstringind_loc(10, 5) = ")"
                tabstringind_loc(10, 6) = "<"
                ' Row 10: (1,1,1)·(1,1,-2) gives 1 + 1 - 2 = 0.
                tabstringind_loc(10, 7) = "1"
                tabstringind_loc(10, 8) = "1"
                tabstringind_loc(10, 9) = "-2"
                tabstringind_loc(10, 10) = ">"

                tabstringind_loc(11, 1) = "("
                tabstringind_loc(11, 2) = "1"
                tabstringind_loc(11, 3) = "1"
                tabstringind_loc(11, 4) = "1"
                tabstringind_loc(11, 5) = ")"
                tabstringind_loc(11, 6) = "<"
                ' Row 11: (1,1,1)·(-1,2,-1) gives -1 + 2 - 1 = 0. This is the last of the 12 rows
                ' the copy loop reads.
                tabstringind_loc(11, 7) = "-1"
                tabstringind_loc(11, 8) = "2"
                tabstringind_loc(11, 9) = "-1"
                tabstringind_loc(11, 10) = ">"
            ' Three {100} planes, two directions each: 6 rows. Rows 0 and 1 use plane (1,0,0),
            ' rows 2 and 3 use (0,1,0), and rows 4 and 5 use (0,0,1). For row 1, 1·0 + 0·1 +
            ' 0·(-1) = 0.
            Case "(100)<110>"
                nbligne_plan = 6
                ReDim tabstringind_loc(nbligne_plan, 11)

                Label_lasym.Text = "Cubic"
                is_twin_family = False

                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "1"
                tabstringind_loc(0, 3) = "0"
                tabstringind_loc(0, 4) = "0"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                ' Row 0: (1,0,0)·(0,1,1) = 0. When a plane has a single nonzero index, the product
                ' reduces to the direction's index in that place, here its first index, 0.
                tabstringind_loc(0, 7) = "0"
                tabstringind_loc(0, 8) = "1"
                tabstringind_loc(0, 9) = "1"
                tabstringind_loc(0, 10) = ">"

                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "1"
                tabstringind_loc(1, 3) = "0"
                tabstringind_loc(1, 4) = "0"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                tabstringind_loc(1, 7) = "0"
                tabstringind_loc(1, 8) = "1"
                tabstringind_loc(1, 9) = "-1"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "0"
                tabstringind_loc(2, 3) = "1"
                tabstringind_loc(2, 4) = "0"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: (0,1,0)·(1,0,1) = 0, because the direction's second index is 0, the
                ' plane's only nonzero place.
                tabstringind_loc(2, 7) = "1"
                tabstringind_loc(2, 8) = "0"
                tabstringind_loc(2, 9) = "1"
                tabstringind_loc(2, 10) = ">"

                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "0"
                tabstringind_loc(3, 3) = "1"
                tabstringind_loc(3, 4) = "0"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3: (0,1,0)·(1,0,-1) = 0. It differs from row 2 only in the sign of the
                ' direction's third index.
                tabstringind_loc(3, 7) = "1"
                tabstringind_loc(3, 8) = "0"
                tabstringind_loc(3, 9) = "-1"
                tabstringind_loc(3, 10) = ">"

                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "0"
                tabstringind_loc(4, 3) = "0"
                tabstringind_loc(4, 4) = "1"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (0,0,1)·(1,1,0) = 0, since the direction's third index is 0.
                tabstringind_loc(4, 7) = "1"
                tabstringind_loc(4, 8) = "1"
                tabstringind_loc(4, 9) = "0"
                tabstringind_loc(4, 10) = ">"

                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "0"
                tabstringind_loc(5, 3) = "0"
                tabstringind_loc(5, 4) = "1"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (0,0,1)·(1,-1,0) = 0. Its label reads (001)<1-10>, and with nbligne_plan
                ' = 6 it is the last row copied.
                tabstringind_loc(5, 7) = "1"
                tabstringind_loc(5, 8) = "-1"
                tabstringind_loc(5, 9) = "0"
                tabstringind_loc(5, 10) = ">"


            ' Six planes of the form {110}, one row each, with a direction lying in the plane. For
            ' row 0, (1,-1,0)·(1,1,0) = 1 - 1 + 0 = 0. The planes come in the same order as in
            ' "(110)<100>".
            Case "(110)<110>"
                nbligne_plan = 6
                ReDim tabstringind_loc(nbligne_plan, 11)

                Label_lasym.Text = "Cubic"
                is_twin_family = False

                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "1"
                tabstringind_loc(0, 3) = "-1"
                tabstringind_loc(0, 4) = "0"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                tabstringind_loc(0, 7) = "1"
                tabstringind_loc(0, 8) = "1"
                tabstringind_loc(0, 9) = "0"
                tabstringind_loc(0, 10) = ">"


                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "0"
                tabstringind_loc(1, 3) = "1"
                tabstringind_loc(1, 4) = "-1"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1: (0,1,-1)·(0,1,1) = 0 + 1 - 1 = 0.
                tabstringind_loc(1, 7) = "0"
                tabstringind_loc(1, 8) = "1"
                tabstringind_loc(1, 9) = "1"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "-1"
                tabstringind_loc(2, 3) = "0"
                tabstringind_loc(2, 4) = "1"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: (-1,0,1)·(1,0,1) = -1 + 0 + 1 = 0. Here the plane's negative index comes
                ' first.
                tabstringind_loc(2, 7) = "1"
                tabstringind_loc(2, 8) = "0"
                tabstringind_loc(2, 9) = "1"
                tabstringind_loc(2, 10) = ">"

                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "1"
                tabstringind_loc(3, 3) = "1"
                tabstringind_loc(3, 4) = "0"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3: (1,1,0)·(1,-1,0) = 1 - 1 = 0. Its plane and direction are row 0's
                ' direction and plane with the roles swapped.
                tabstringind_loc(3, 7) = "1"
                tabstringind_loc(3, 8) = "-1"
                tabstringind_loc(3, 9) = "0"
                tabstringind_loc(3, 10) = ">"

                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "0"
                tabstringind_loc(4, 3) = "1"
                tabstringind_loc(4, 4) = "1"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (0,1,1)·(0,1,-1) = 0. Rows 1 and 4 swap plane and direction in the same
                ' way.
                tabstringind_loc(4, 7) = "0"
                tabstringind_loc(4, 8) = "1"
                tabstringind_loc(4, 9) = "-1"
                tabstringind_loc(4, 10) = ">"


                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "1"
                tabstringind_loc(5, 3) = "0"
                tabstringind_loc(5, 4) = "1"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (1,0,1)·(-1,0,1) = -1 + 1 = 0. Rows 2 and 5 again swap plane and
                ' direction, so the six rows form three swapped pairs.
                tabstringind_loc(5, 7) = "-1"
                tabstringind_loc(5, 8) = "0"
                tabstringind_loc(5, 9) = "1"
                tabstringind_loc(5, 10) = ">"

            ' The same six planes in the same order as "(110)<110>", each with one direction of
            ' the form <100>. For example, row 0 pairs (1,-1,0) with (0,0,1).
            Case "(110)<100>"
                nbligne_plan = 6
                ReDim tabstringind_loc(nbligne_plan, 11)

                Label_lasym.Text = "Cubic"
                is_twin_family = False

                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "1"
                tabstringind_loc(0, 3) = "-1"
                tabstringind_loc(0, 4) = "0"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                tabstringind_loc(0, 7) = "0"
                tabstringind_loc(0, 8) = "0"
                tabstringind_loc(0, 9) = "1"
                tabstringind_loc(0, 10) = ">"


                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "0"
                tabstringind_loc(1, 3) = "1"
                tabstringind_loc(1, 4) = "-1"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1: plane (0,1,-1) has 0 in its first place, and direction (1,0,0) points
                ' along that place, so the product is 0. Every row in this Case pairs a plane with
                ' the axis where the plane has its 0.
                tabstringind_loc(1, 7) = "1"
                tabstringind_loc(1, 8) = "0"
                tabstringind_loc(1, 9) = "0"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "-1"
                tabstringind_loc(2, 3) = "0"
                tabstringind_loc(2, 4) = "1"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: (-1,0,1) has its 0 in the middle, so the direction is (0,1,0).
                tabstringind_loc(2, 7) = "0"
                tabstringind_loc(2, 8) = "1"
                tabstringind_loc(2, 9) = "0"
                tabstringind_loc(2, 10) = ">"

                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "1"
                tabstringind_loc(3, 3) = "1"
                tabstringind_loc(3, 4) = "0"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3: (1,1,0)·(0,0,1) = 0. Rows 0 and 3 share direction (0,0,1), since both
                ' planes end in 0.
                tabstringind_loc(3, 7) = "0"
                tabstringind_loc(3, 8) = "0"
                tabstringind_loc(3, 9) = "1"
                tabstringind_loc(3, 10) = ">"

                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "0"
                tabstringind_loc(4, 3) = "1"
                tabstringind_loc(4, 4) = "1"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (0,1,1) takes (1,0,0), the same direction as row 1.
                tabstringind_loc(4, 7) = "1"
                tabstringind_loc(4, 8) = "0"
                tabstringind_loc(4, 9) = "0"
                tabstringind_loc(4, 10) = ">"


                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "1"
                tabstringind_loc(5, 3) = "0"
                tabstringind_loc(5, 4) = "1"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (1,0,1) takes (0,1,0), the same direction as row 2. Its label reads
                ' (101)<010>.
                tabstringind_loc(5, 7) = "0"
                tabstringind_loc(5, 8) = "1"
                tabstringind_loc(5, 9) = "0"
                tabstringind_loc(5, 10) = ">"

            ' Grouped by direction rather than by plane. Rows 0 to 2 share direction (1,1,-1), 3
            ' to 5 share (1,-1,-1), 6 to 8 share (1,-1,1) and 9 to 11 share (1,1,1), each with
            ' three {110} planes. For row 0, 0·1 + 1·1 + 1·(-1) = 0.
            Case "(110)<111>"
                nbligne_plan = 12
                ReDim tabstringind_loc(nbligne_plan, 11)

                Label_lasym.Text = "Cubic"
                is_twin_family = False

                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "0"
                tabstringind_loc(0, 3) = "1"
                tabstringind_loc(0, 4) = "1"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                tabstringind_loc(0, 7) = "1"
                tabstringind_loc(0, 8) = "1"
                tabstringind_loc(0, 9) = "-1"
                tabstringind_loc(0, 10) = ">"

                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "1"
                tabstringind_loc(1, 3) = "0"
                tabstringind_loc(1, 4) = "1"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1: (1,0,1)·(1,1,-1) = 1 + 0 - 1 = 0.
                tabstringind_loc(1, 7) = "1"
                tabstringind_loc(1, 8) = "1"
                tabstringind_loc(1, 9) = "-1"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "1"
                tabstringind_loc(2, 3) = "-1"
                tabstringind_loc(2, 4) = "0"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: (1,-1,0)·(1,1,-1) = 1 - 1 + 0 = 0.
                tabstringind_loc(2, 7) = "1"
                tabstringind_loc(2, 8) = "1"
                tabstringind_loc(2, 9) = "-1"
                tabstringind_loc(2, 10) = ">"

                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "0"
                tabstringind_loc(3, 3) = "1"
                tabstringind_loc(3, 4) = "-1"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3 starts the second direction: (0,1,-1)·(1,-1,-1) = 0 - 1 + 1 = 0.
                tabstringind_loc(3, 7) = "1"
                tabstringind_loc(3, 8) = "-1"
                tabstringind_loc(3, 9) = "-1"
                tabstringind_loc(3, 10) = ">"

                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "1"
                tabstringind_loc(4, 3) = "0"
                tabstringind_loc(4, 4) = "1"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (1,0,1)·(1,-1,-1) = 1 + 0 - 1 = 0. Plane (1,0,1) also appears in row 1,
                ' paired there with another direction.
                tabstringind_loc(4, 7) = "1"
                tabstringind_loc(4, 8) = "-1"
                tabstringind_loc(4, 9) = "-1"
                tabstringind_loc(4, 10) = ">"

                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "1"
                tabstringind_loc(5, 3) = "1"
                tabstringind_loc(5, 4) = "0"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (1,1,0)·(1,-1,-1) = 1 - 1 + 0 = 0.
                tabstringind_loc(5, 7) = "1"
                tabstringind_loc(5, 8) = "-1"
                tabstringind_loc(5, 9) = "-1"
                tabstringind_loc(5, 10) = ">"

                tabstringind_loc(6, 1) = "("
                tabstringind_loc(6, 2) = "0"
                tabstringind_loc(6, 3) = "1"
                tabstringind_loc(6, 4) = "1"
                tabstringind_loc(6, 5) = ")"
                tabstringind_loc(6, 6) = "<"
                ' Row 6: (0,1,1)·(1,-1,1) = 0 - 1 + 1 = 0.
                tabstringind_loc(6, 7) = "1"
                tabstringind_loc(6, 8) = "-1"
                tabstringind_loc(6, 9) = "1"
                tabstringind_loc(6, 10) = ">"

                tabstringind_loc(7, 1) = "("
                tabstringind_loc(7, 2) = "1"
                tabstringind_loc(7, 3) = "0"
                tabstringind_loc(7, 4) = "-1"
                tabstringind_loc(7, 5) = ")"
                tabstringind_loc(7, 6) = "<"
                ' Row 7: (1,0,-1)·(1,-1,1) = 1 + 0 - 1 = 0.
                tabstringind_loc(7, 7) = "1"
                tabstringind_loc(7, 8) = "-1"
                tabstringind_loc(7, 9) = "1"
                tabstringind_loc(7, 10) = ">"

                tabstringind_loc(8, 1) = "("
                tabstringind_loc(8, 2) = "1"
                tabstringind_loc(8, 3) = "1"
                tabstringind_loc(8, 4) = "0"
                tabstringind_loc(8, 5) = ")"
                tabstringind_loc(8, 6) = "<"
                ' Row 8: (1,1,0)·(1,-1,1) = 1 - 1 + 0 = 0. Plane (1,1,0) thus appears with two
                ' directions, in rows 5 and 8.
                tabstringind_loc(8, 7) = "1"
                tabstringind_loc(8, 8) = "-1"
                tabstringind_loc(8, 9) = "1"
                tabstringind_loc(8, 10) = ">"

                tabstringind_loc(9, 1) = "("
                tabstringind_loc(9, 2) = "0"
                tabstringind_loc(9, 3) = "1"
                tabstringind_loc(9, 4) = "-1"
                tabstringind_loc(9, 5) = ")"
                tabstringind_loc(9, 6) = "<"
                ' Row 9: (0,1,-1)·(1,1,1) = 0 + 1 - 1 = 0. With direction (1,1,1) the product is
                ' the plane's index sum, which is 0 for each of rows 9 to 11.
                tabstringind_loc(9, 7) = "1"
                tabstringind_loc(9, 8) = "1"
                tabstringind_loc(9, 9) = "1"
                tabstringind_loc(9, 10) = ">"

                tabstringind_loc(10, 1) = "("
                tabstringind_loc(10, 2) = "1"
                tabstringind_loc(10, 3) = "0"
                tabstringind_loc(10, 4) = "-1"
                tabstringind_loc(10, 5) = ")"
                tabstringind_loc(10, 6) = "<"
                ' Row 10: (1,0,-1)·(1,1,1) = 1 + 0 - 1 = 0.
                tabstringind_loc(10, 7) = "1"
                tabstringind_loc(10, 8) = "1"
                tabstringind_loc(10, 9) = "1"
                tabstringind_loc(10, 10) = ">"

                tabstringind_loc(11, 1) = "("
                tabstringind_loc(11, 2) = "1"
                tabstringind_loc(11, 3) = "-1"
                tabstringind_loc(11, 4) = "0"
                tabstringind_loc(11, 5) = ")"
                tabstringind_loc(11, 6) = "<"
                ' Row 11: (1,-1,0)·(1,1,1) = 0. Its label reads (1-10)<111>, the last of 12 rows.
                tabstringind_loc(11, 7) = "1"
                tabstringind_loc(11, 8) = "1"
                tabstringind_loc(11, 9) = "1"
                tabstringind_loc(11, 10) = ">"

            ' Grouped by direction, as in "(110)<111>". Rows 0 to 2 share (1,1,-1), 3 to 5 share
            ' (1,-1,-1), 6 to 8 share (1,-1,1) and 9 to 11 share (1,1,1), each with three {112}
            ' planes. For row 0, 2·1 + (-1)·1 + 1·(-1) = 0.
            Case "(112)<111>"
                nbligne_plan = 12
                ReDim tabstringind_loc(nbligne_plan, 11)

                Label_lasym.Text = "Cubic"
                is_twin_family = False

                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "2"
                tabstringind_loc(0, 3) = "-1"
                tabstringind_loc(0, 4) = "1"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                tabstringind_loc(0, 7) = "1"
                tabstringind_loc(0, 8) = "1"
                tabstringind_loc(0, 9) = "-1"
                tabstringind_loc(0, 10) = ">"

                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "1"
                tabstringind_loc(1, 3) = "-2"
                tabstringind_loc(1, 4) = "-1"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1: (1,-2,-1)·(1,1,-1) = 1 - 2 + 1 = 0.
                tabstringind_loc(1, 7) = "1"
                tabstringind_loc(1, 8) = "1"
                tabstringind_loc(1, 9) = "-1"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "1"
                tabstringind_loc(2, 3) = "1"
                tabstringind_loc(2, 4) = "2"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: (1,1,2)·(1,1,-1) = 1 + 1 - 2 = 0.
                tabstringind_loc(2, 7) = "1"
                tabstringind_loc(2, 8) = "1"
                tabstringind_loc(2, 9) = "-1"
                tabstringind_loc(2, 10) = ">"

                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "2"
                tabstringind_loc(3, 3) = "1"
                tabstringind_loc(3, 4) = "1"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3: (2,1,1)·(1,-1,-1) = 2 - 1 - 1 = 0. In each row the plane index of
                ' magnitude 2 is balanced by the two of magnitude 1.
                tabstringind_loc(3, 7) = "1"
                tabstringind_loc(3, 8) = "-1"
                tabstringind_loc(3, 9) = "-1"
                tabstringind_loc(3, 10) = ">"

                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "1"
                tabstringind_loc(4, 3) = "2"
                tabstringind_loc(4, 4) = "-1"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (1,2,-1)·(1,-1,-1) = 1 - 2 + 1 = 0.
                tabstringind_loc(4, 7) = "1"
                tabstringind_loc(4, 8) = "-1"
                tabstringind_loc(4, 9) = "-1"
                tabstringind_loc(4, 10) = ">"

                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "1"
                tabstringind_loc(5, 3) = "-1"
                tabstringind_loc(5, 4) = "2"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (1,-1,2)·(1,-1,-1) = 1 + 1 - 2 = 0.
                tabstringind_loc(5, 7) = "1"
                tabstringind_loc(5, 8) = "-1"
                tabstringind_loc(5, 9) = "-1"
                tabstringind_loc(5, 10) = ">"

                tabstringind_loc(6, 1) = "("
                tabstringind_loc(6, 2) = "2"
                tabstringind_loc(6, 3) = "1"
                tabstringind_loc(6, 4) = "-1"
                tabstringind_loc(6, 5) = ")"
                tabstringind_loc(6, 6) = "<"
                ' Row 6: (2,1,-1)·(1,-1,1) = 2 - 1 - 1 = 0.
                tabstringind_loc(6, 7) = "1"
                tabstringind_loc(6, 8) = "-1"
                tabstringind_loc(6, 9) = "1"
                tabstringind_loc(6, 10) = ">"

                tabstringind_loc(7, 1) = "("
                tabstringind_loc(7, 2) = "1"
                tabstringind_loc(7, 3) = "2"
                tabstringind_loc(7, 4) = "1"
                tabstringind_loc(7, 5) = ")"
                tabstringind_loc(7, 6) = "<"
                ' Row 7: (1,2,1)·(1,-1,1) = 1 - 2 + 1 = 0.
                tabstringind_loc(7, 7) = "1"
                tabstringind_loc(7, 8) = "-1"
                tabstringind_loc(7, 9) = "1"
                tabstringind_loc(7, 10) = ">"

                tabstringind_loc(8, 1) = "("
                tabstringind_loc(8, 2) = "1"
                tabstringind_loc(8, 3) = "-1"
                tabstringind_loc(8, 4) = "-2"
                tabstringind_loc(8, 5) = ")"
                tabstringind_loc(8, 6) = "<"
                ' Row 8: (1,-1,-2)·(1,-1,1) = 1 + 1 - 2 = 0.
                tabstringind_loc(8, 7) = "1"
                tabstringind_loc(8, 8) = "-1"
                tabstringind_loc(8, 9) = "1"
                tabstringind_loc(8, 10) = ">"

                tabstringind_loc(9, 1) = "("
                tabstringind_loc(9, 2) = "2"
                tabstringind_loc(9, 3) = "-1"
                tabstringind_loc(9, 4) = "-1"
                tabstringind_loc(9, 5) = ")"
                tabstringind_loc(9, 6) = "<"
                ' Row 9: (2,-1,-1)·(1,1,1) = 2 - 1 - 1 = 0.
                tabstringind_loc(9, 7) = "1"
                tabstringind_loc(9, 8) = "1"
                tabstringind_loc(9, 9) = "1"
                tabstringind_loc(9, 10) = ">"

                tabstringind_loc(10, 1) = "("
                tabstringind_loc(10, 2) = "1"
                tabstringind_loc(10, 3) = "-2"
                tabstringind_loc(10, 4) = "1"
                tabstringind_loc(10, 5) = ")"
                tabstringind_loc(10, 6) = "<"
                ' Row 10: (1,-2,1)·(1,1,1) = 1 - 2 + 1 = 0.
                tabstringind_loc(10, 7) = "1"
                tabstringind_loc(10, 8) = "1"
                tabstringind_loc(10, 9) = "1"
                tabstringind_loc(10, 10) = ">"

                tabstringind_loc(11, 1) = "("
                tabstringind_loc(11, 2) = "1"
                tabstringind_loc(11, 3) = "1"
                tabstringind_loc(11, 4) = "-2"
                tabstringind_loc(11, 5) = ")"
                tabstringind_loc(11, 6) = "<"
                ' Row 11: (1,1,-2)·(1,1,1) = 0. Its label reads (11-2)<111>.
                tabstringind_loc(11, 7) = "1"
                tabstringind_loc(11, 8) = "1"
                tabstringind_loc(11, 9) = "1"
                tabstringind_loc(11, 10) = ">"

            ' Both names lead to the same 24 rows, which cover every ordering of 1, 2 and 3 in the
            ' plane, so "(321)<111>" has no list of its own. Rows come in groups of four per
            ' ordering, with signs varied: 0 to 3 use (1,2,3), 4 to 7 use (1,3,2), 8 to 11 use
            ' (2,3,1), 12 to 15 use (2,1,3), 16 to 19 use (3,1,2), and 20 to 23 use (3,2,1). For
            ' row 0, 1·1 + 2·1 + 3·(-1) = 0.
            Case "(123)<111>", "(321)<111>"
                ' This is the largest table here, so one call adds 24 rows to the grid.
                nbligne_plan = 24
                ReDim tabstringind_loc(nbligne_plan, 11)

                Label_lasym.Text = "Cubic"
                is_twin_family = False

                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "1"
                tabstringind_loc(0, 3) = "2"
                tabstringind_loc(0, 4) = "3"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                tabstringind_loc(0, 7) = "1"
                tabstringind_loc(0, 8) = "1"
                tabstringind_loc(0, 9) = "-1"
                tabstringind_loc(0, 10) = ">"


                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "1"
                tabstringind_loc(1, 3) = "2"
                tabstringind_loc(1, 4) = "-3"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1: (1,2,-3)·(1,1,1) = 1 + 2 - 3 = 0. In each group of four, the first row
                ' has no negative plane index, and the next three negate the third, second and
                ' first index in turn.
                tabstringind_loc(1, 7) = "1"
                tabstringind_loc(1, 8) = "1"
                tabstringind_loc(1, 9) = "1"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "1"
                tabstringind_loc(2, 3) = "-2"
                tabstringind_loc(2, 4) = "3"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: (1,-2,3)·(-1,1,1) = -1 - 2 + 3 = 0.
                tabstringind_loc(2, 7) = "-1"
                tabstringind_loc(2, 8) = "1"
                tabstringind_loc(2, 9) = "1"
                tabstringind_loc(2, 10) = ">"

                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "-1"
                tabstringind_loc(3, 3) = "2"
                tabstringind_loc(3, 4) = "3"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3: (-1,2,3)·(1,-1,1) = -1 - 2 + 3 = 0.
                tabstringind_loc(3, 7) = "1"
                tabstringind_loc(3, 8) = "-1"
                tabstringind_loc(3, 9) = "1"
                tabstringind_loc(3, 10) = ">"

                ' Rows 4 to 7 use orderings of (1,3,2).
                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "1"
                tabstringind_loc(4, 3) = "3"
                tabstringind_loc(4, 4) = "2"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (1,3,2)·(1,-1,1) = 1 - 3 + 2 = 0.
                tabstringind_loc(4, 7) = "1"
                tabstringind_loc(4, 8) = "-1"
                tabstringind_loc(4, 9) = "1"
                tabstringind_loc(4, 10) = ">"

                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "1"
                tabstringind_loc(5, 3) = "3"
                tabstringind_loc(5, 4) = "-2"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (1,3,-2)·(-1,1,1) = -1 + 3 - 2 = 0.
                tabstringind_loc(5, 7) = "-1"
                tabstringind_loc(5, 8) = "1"
                tabstringind_loc(5, 9) = "1"
                tabstringind_loc(5, 10) = ">"

                tabstringind_loc(6, 1) = "("
                tabstringind_loc(6, 2) = "1"
                tabstringind_loc(6, 3) = "-3"
                tabstringind_loc(6, 4) = "2"
                tabstringind_loc(6, 5) = ")"
                tabstringind_loc(6, 6) = "<"
                ' Row 6: (1,-3,2)·(1,1,1) = 1 - 3 + 2 = 0.
                tabstringind_loc(6, 7) = "1"
                tabstringind_loc(6, 8) = "1"
                tabstringind_loc(6, 9) = "1"
                tabstringind_loc(6, 10) = ">"

                tabstringind_loc(7, 1) = "("
                tabstringind_loc(7, 2) = "-1"
                tabstringind_loc(7, 3) = "3"
                tabstringind_loc(7, 4) = "2"
                tabstringind_loc(7, 5) = ")"
                tabstringind_loc(7, 6) = "<"
                ' Row 7: (-1,3,2)·(1,1,-1) = -1 + 3 - 2 = 0.
                tabstringind_loc(7, 7) = "1"
                tabstringind_loc(7, 8) = "1"
                tabstringind_loc(7, 9) = "-1"
                tabstringind_loc(7, 10) = ">"

                ' Rows 8 to 11 use orderings of (2,3,1).
                tabstringind_loc(8, 1) = "("
                tabstringind_loc(8, 2) = "2"
                tabstringind_loc(8, 3) = "3"
                tabstringind_loc(8, 4) = "1"
                tabstringind_loc(8, 5) = ")"
                tabstringind_loc(8, 6) = "<"
                ' Row 8: (2,3,1)·(1,-1,1) = 2 - 3 + 1 = 0.
                tabstringind_loc(8, 7) = "1"
                tabstringind_loc(8, 8) = "-1"
                tabstringind_loc(8, 9) = "1"
                tabstringind_loc(8, 10) = ">"


                tabstringind_loc(9, 1) = "("
                tabstringind_loc(9, 2) = "2"
                tabstringind_loc(9, 3) = "3"
                tabstringind_loc(9, 4) = "-1"
                tabstringind_loc(9, 5) = ")"
                tabstringind_loc(9, 6) = "<"
                ' Row 9: (2,3,-1)·(-1,1,1) = -2 + 3 - 1 = 0.
                tabstringind_loc(9, 7) = "-1"
                tabstringind_loc(9, 8) = "1"
                tabstringind_loc(9, 9) = "1"
                tabstringind_loc(9, 10) = ">"

                tabstringind_loc(10, 1) = "("
                tabstringind_loc(10, 2) = "2"
                tabstringind_loc(10, 3) = "-3"
                tabstringind_loc(10, 4) = "1"
                tabstringind_loc(10, 5) = ")"
                tabstringind_loc(10, 6) = "<"
                ' Row 10: (2,-3,1)·(1,1,1) = 2 - 3 + 1 = 0.
                tabstringind_loc(10, 7) = "1"
                tabstringind_loc(10, 8) = "1"
                tabstringind_loc(10, 9) = "1"
                tabstringind_loc(10, 10) = ">"


                tabstringind_loc(11, 1) = "("
                tabstringind_loc(11, 2) = "-2"
                tabstringind_loc(11, 3) = "3"
                tabstringind_loc(11, 4) = "1"
                tabstringind_loc(11, 5) = ")"
                tabstringind_loc(11, 6) = "<"
                ' Row 11: (-2,3,1)·(1,1,-1) = -2 + 3 - 1 = 0.
                tabstringind_loc(11, 7) = "1"
                tabstringind_loc(11, 8) = "1"
                tabstringind_loc(11, 9) = "-1"
                tabstringind_loc(11, 10) = ">"

                ' Rows 12 to 15 use orderings of (2,1,3).
                tabstringind_loc(12, 1) = "("
                tabstringind_loc(12, 2) = "2"
                tabstringind_loc(12, 3) = "1"
                tabstringind_loc(12, 4) = "3"
                tabstringind_loc(12, 5) = ")"
                tabstringind_loc(12, 6) = "<"
                ' Row 12: (2,1,3)·(1,1,-1) = 2 + 1 - 3 = 0. Indices 12 to 23 fit because the ReDim
                ' above allocated rows 0 to 24.
                tabstringind_loc(12, 7) = "1"
                tabstringind_loc(12, 8) = "1"
                tabstringind_loc(12, 9) = "-1"
                tabstringind_loc(12, 10) = ">"


                tabstringind_loc(13, 1) = "("
                tabstringind_loc(13, 2) = "2"
                tabstringind_loc(13, 3) = "1"
                tabstringind_loc(13, 4) = "-3"
                tabstringind_loc(13, 5) = ")"
                tabstringind_loc(13, 6) = "<"
                ' Row 13: (2,1,-3)·(1,1,1) = 2 + 1 - 3 = 0.
                tabstringind_loc(13, 7) = "1"
                tabstringind_loc(13, 8) = "1"
                tabstringind_loc(13, 9) = "1"
                tabstringind_loc(13, 10) = ">"

                tabstringind_loc(14, 1) = "("
                tabstringind_loc(14, 2) = "2"
                tabstringind_loc(14, 3) = "-1"
                tabstringind_loc(14, 4) = "3"
                tabstringind_loc(14, 5) = ")"
                tabstringind_loc(14, 6) = "<"
                ' Row 14: (2,-1,3)·(-1,1,1) = -2 - 1 + 3 = 0.
                tabstringind_loc(14, 7) = "-1"
                tabstringind_loc(14, 8) = "1"
                tabstringind_loc(14, 9) = "1"
                tabstringind_loc(14, 10) = ">"


                tabstringind_loc(15, 1) = "("
                tabstringind_loc(15, 2) = "-2"
                tabstringind_loc(15, 3) = "1"
                tabstringind_loc(15, 4) = "3"
                tabstringind_loc(15, 5) = ")"
                tabstringind_loc(15, 6) = "<"
                ' Row 15: (-2,1,3)·(1,-1,1) = -2 - 1 + 3 = 0.
                tabstringind_loc(15, 7) = "1"
                tabstringind_loc(15, 8) = "-1"
                tabstringind_loc(15, 9) = "1"
                tabstringind_loc(15, 10) = ">"


                ' Rows 16 to 19 use orderings of (3,1,2).
                tabstringind_loc(16, 1) = "("
                tabstringind_loc(16, 2) = "3"
                tabstringind_loc(16, 3) = "1"
                tabstringind_loc(16, 4) = "2"
                tabstringind_loc(16, 5) = ")"
                tabstringind_loc(16, 6) = "<"
                ' Row 16: (3,1,2)·(-1,1,1) = -3 + 1 + 2 = 0.
                tabstringind_loc(16, 7) = "-1"
                tabstringind_loc(16, 8) = "1"
                tabstringind_loc(16, 9) = "1"
                tabstringind_loc(16, 10) = ">"


                tabstringind_loc(17, 1) = "("
                tabstringind_loc(17, 2) = "3"
                tabstringind_loc(17, 3) = "1"
                tabstringind_loc(17, 4) = "-2"
                tabstringind_loc(17, 5) = ")"
                tabstringind_loc(17, 6) = "<"
                ' Row 17: (3,1,-2)·(1,-1,1) = 3 - 1 - 2 = 0.
                tabstringind_loc(17, 7) = "1"
                tabstringind_loc(17, 8) = "-1"
                tabstringind_loc(17, 9) = "1"
                tabstringind_loc(17, 10) = ">"

                tabstringind_loc(18, 1) = "("
                tabstringind_loc(18, 2) = "3"
                tabstringind_loc(18, 3) = "-1"
                tabstringind_loc(18, 4) = "2"
                tabstringind_loc(18, 5) = ")"
                tabstringind_loc(18, 6) = "<"
                ' Row 18: (3,-1,2)·(1,1,-1) = 3 - 1 - 2 = 0.
                tabstringind_loc(18, 7) = "1"
                tabstringind_loc(18, 8) = "1"
                tabstringind_loc(18, 9) = "-1"
                tabstringind_loc(18, 10) = ">"


                tabstringind_loc(19, 1) = "("
                tabstringind_loc(19, 2) = "-3"
                tabstringind_loc(19, 3) = "1"
                tabstringind_loc(19, 4) = "2"
                tabstringind_loc(19, 5) = ")"
                tabstringind_loc(19, 6) = "<"
                ' Row 19: (-3,1,2)·(1,1,1) = -3 + 1 + 2 = 0.
                tabstringind_loc(19, 7) = "1"
                tabstringind_loc(19, 8) = "1"
                tabstringind_loc(19, 9) = "1"
                tabstringind_loc(19, 10) = ">"

                ' Rows 20 to 23 use orderings of (3,2,1).
                tabstringind_loc(20, 1) = "("
                tabstringind_loc(20, 2) = "3"
                tabstringind_loc(20, 3) = "2"
                tabstringind_loc(20, 4) = "1"
                tabstringind_loc(20, 5) = ")"
                tabstringind_loc(20, 6) = "<"
                ' Row 20: (3,2,1)·(-1,1,1) = -3 + 2 + 1 = 0.
                tabstringind_loc(20, 7) = "-1"
                tabstringind_loc(20, 8) = "1"
                tabstringind_loc(20, 9) = "1"
                tabstringind_loc(20, 10) = ">"


                tabstringind_loc(21, 1) = "("
                tabstringind_loc(21, 2) = "3"
                tabstringind_loc(21, 3) = "2"
                tabstringind_loc(21, 4) = "-1"
                tabstringind_loc(21, 5) = ")"
                tabstringind_loc(21, 6) = "<"
                ' Row 21: (3,2,-1)·(1,-1,1) = 3 - 2 - 1 = 0.
                tabstringind_loc(21, 7) = "1"
                tabstringind_loc(21, 8) = "-1"
                tabstringind_loc(21, 9) = "1"
                tabstringind_loc(21, 10) = ">"

                tabstringind_loc(22, 1) = "("
                tabstringind_loc(22, 2) = "3"
                tabstringind_loc(22, 3) = "-2"
                tabstringind_loc(22, 4) = "1"
                tabstringind_loc(22, 5) = ")"
                tabstringind_loc(22, 6) = "<"
                ' Row 22: (3,-2,1)·(1,1,-1) = 3 - 2 - 1 = 0.
                tabstringind_loc(22, 7) = "1"
                tabstringind_loc(22, 8) = "1"
                tabstringind_loc(22, 9) = "-1"
                tabstringind_loc(22, 10) = ">"


                tabstringind_loc(23, 1) = "("
                tabstringind_loc(23, 2) = "-3"
                tabstringind_loc(23, 3) = "2"
                tabstringind_loc(23, 4) = "1"
                tabstringind_loc(23, 5) = ")"
                tabstringind_loc(23, 6) = "<"
                ' Row 23, the last of 24: (-3,2,1)·(1,1,1) = 0. Its label reads (-321)<111>,
                ' whichever of the two Case names was passed.
                tabstringind_loc(23, 7) = "1"
                tabstringind_loc(23, 8) = "1"
                tabstringind_loc(23, 9) = "1"
                tabstringind_loc(23, 10) = ">"

            ' A cubic twin family with 12 rows. Rows 0 to 3 have the 2 last in the plane, rows 4
            ' to 7 have it in the middle, and rows 8 to 11 have it first. For row 0, 3·1 + 3·1 +
            ' (-2)·3 = 0.
            Case "(332)<113>Twin"
                nbligne_plan = 12
                ReDim tabstringind_loc(nbligne_plan, 11)

                Label_lasym.Text = "Cubic"
                ' Sends this family's rows to nb_tot_TW and nb_tot_Fam_TW instead of the slip
                ' totals.
                is_twin_family = True



                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "3"
                tabstringind_loc(0, 3) = "3"
                tabstringind_loc(0, 4) = "-2"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                tabstringind_loc(0, 7) = "1"
                tabstringind_loc(0, 8) = "1"
                tabstringind_loc(0, 9) = "3"
                tabstringind_loc(0, 10) = ">"

                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "-3"
                tabstringind_loc(1, 3) = "3"
                tabstringind_loc(1, 4) = "2"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1: (-3,3,2)·(-1,1,-3) = 3 + 3 - 6 = 0. In every row each ±3 of the plane
                ' faces a 1 of the same sign, and the ±2 faces a 3 of the opposite sign, giving 3
                ' + 3 - 6.
                tabstringind_loc(1, 7) = "-1"
                tabstringind_loc(1, 8) = "1"
                tabstringind_loc(1, 9) = "-3"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "-3"
                tabstringind_loc(2, 3) = "-3"
                tabstringind_loc(2, 4) = "-2"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: (-3,-3,-2)·(-1,-1,3) = 3 + 3 - 6 = 0.
                tabstringind_loc(2, 7) = "-1"
                tabstringind_loc(2, 8) = "-1"
                tabstringind_loc(2, 9) = "3"
                tabstringind_loc(2, 10) = ">"

                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "3"
                tabstringind_loc(3, 3) = "-3"
                tabstringind_loc(3, 4) = "2"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3: (3,-3,2)·(1,-1,-3) = 3 + 3 - 6 = 0.
                tabstringind_loc(3, 7) = "1"
                tabstringind_loc(3, 8) = "-1"
                tabstringind_loc(3, 9) = "-3"
                tabstringind_loc(3, 10) = ">"


                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "3"
                tabstringind_loc(4, 3) = "-2"
                tabstringind_loc(4, 4) = "3"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (3,-2,3)·(1,3,1) = 3 - 6 + 3 = 0. The 2 has moved to the middle of the
                ' plane, and the direction's 3 follows it.
                tabstringind_loc(4, 7) = "1"
                tabstringind_loc(4, 8) = "3"
                tabstringind_loc(4, 9) = "1"
                tabstringind_loc(4, 10) = ">"


                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "-3"
                tabstringind_loc(5, 3) = "-2"
                tabstringind_loc(5, 4) = "-3"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (-3,-2,-3)·(-1,3,-1) = 3 - 6 + 3 = 0.
                tabstringind_loc(5, 7) = "-1"
                tabstringind_loc(5, 8) = "3"
                tabstringind_loc(5, 9) = "-1"
                tabstringind_loc(5, 10) = ">"


                tabstringind_loc(6, 1) = "("
                tabstringind_loc(6, 2) = "-3"
                tabstringind_loc(6, 3) = "2"
                tabstringind_loc(6, 4) = "3"
                tabstringind_loc(6, 5) = ")"
                tabstringind_loc(6, 6) = "<"
                ' Row 6: (-3,2,3)·(-1,-3,1) = 3 - 6 + 3 = 0.
                tabstringind_loc(6, 7) = "-1"
                tabstringind_loc(6, 8) = "-3"
                tabstringind_loc(6, 9) = "1"
                tabstringind_loc(6, 10) = ">"


                tabstringind_loc(7, 1) = "("
                tabstringind_loc(7, 2) = "3"
                tabstringind_loc(7, 3) = "2"
                tabstringind_loc(7, 4) = "-3"
                tabstringind_loc(7, 5) = ")"
                tabstringind_loc(7, 6) = "<"
                ' Row 7: (3,2,-3)·(1,-3,-1) = 3 - 6 + 3 = 0.
                tabstringind_loc(7, 7) = "1"
                tabstringind_loc(7, 8) = "-3"
                tabstringind_loc(7, 9) = "-1"
                tabstringind_loc(7, 10) = ">"

                tabstringind_loc(8, 1) = "("
                tabstringind_loc(8, 2) = "-2"
                tabstringind_loc(8, 3) = "3"
                tabstringind_loc(8, 4) = "3"
                tabstringind_loc(8, 5) = ")"
                tabstringind_loc(8, 6) = "<"
                ' Row 8: (-2,3,3)·(3,1,1) = -6 + 3 + 3 = 0, with the 2 now first in the plane and
                ' the 3 first in the direction.
                tabstringind_loc(8, 7) = "3"
                tabstringind_loc(8, 8) = "1"
                tabstringind_loc(8, 9) = "1"
                tabstringind_loc(8, 10) = ">"


                tabstringind_loc(9, 1) = "("
                tabstringind_loc(9, 2) = "2"
                tabstringind_loc(9, 3) = "3"
                tabstringind_loc(9, 4) = "-3"
                tabstringind_loc(9, 5) = ")"
                tabstringind_loc(9, 6) = "<"
                ' Row 9: (2,3,-3)·(-3,1,-1) = -6 + 3 + 3 = 0.
                tabstringind_loc(9, 7) = "-3"
                tabstringind_loc(9, 8) = "1"
                tabstringind_loc(9, 9) = "-1"
                tabstringind_loc(9, 10) = ">"


                tabstringind_loc(10, 1) = "("
                tabstringind_loc(10, 2) = "2"
                tabstringind_loc(10, 3) = "-3"
                tabstringind_loc(10, 4) = "3"
                tabstringind_loc(10, 5) = ")"
                tabstringind_loc(10, 6) = "<"
                ' Row 10: (2,-3,3)·(-3,-1,1) = -6 + 3 + 3 = 0.
                tabstringind_loc(10, 7) = "-3"
                tabstringind_loc(10, 8) = "-1"
                tabstringind_loc(10, 9) = "1"
                tabstringind_loc(10, 10) = ">"

                tabstringind_loc(11, 1) = "("
                tabstringind_loc(11, 2) = "-2"
                tabstringind_loc(11, 3) = "-3"
                tabstringind_loc(11, 4) = "-3"
                tabstringind_loc(11, 5) = ")"
                tabstringind_loc(11, 6) = "<"
                ' Row 11: (-2,-3,-3)·(3,-1,-1) = -6 + 3 + 3 = 0. Because is_twin_family is True,
                ' these 12 rows are added to nb_tot_TW, not nb_tot_SS.
                tabstringind_loc(11, 7) = "3"
                tabstringind_loc(11, 8) = "-1"
                tabstringind_loc(11, 9) = "-1"
                tabstringind_loc(11, 10) = ">"

            ' First hexagonal family. From here on each bracket holds three indices, matching the
            ' dotted family names, and Label_lasym reads Hexagonal. One plane, (0,0,1), with three
            ' directions: 3 rows.
            Case "(00.1)<12.0>"
                ' This is the smallest table in the method, so this family adds only 3 rows to the
                ' grid.
                nbligne_plan = 3
                ReDim tabstringind_loc(nbligne_plan, 11)

                Label_lasym.Text = "Hexagonal"
                is_twin_family = False


                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "0"
                tabstringind_loc(0, 3) = "0"
                tabstringind_loc(0, 4) = "1"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                ' Row 0: plane (0,0,1) with direction (1,-2,0). The label loop drops the dots of
                ' the family name, so this row reads (001)<1-20>.
                tabstringind_loc(0, 7) = "1"
                tabstringind_loc(0, 8) = "-2"
                tabstringind_loc(0, 9) = "0"
                tabstringind_loc(0, 10) = ">"


                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "0"
                tabstringind_loc(1, 3) = "0"
                tabstringind_loc(1, 4) = "1"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1: direction (2,-1,0). All three directions keep 0 as their third index
                ' while the plane stays (0,0,1), so each sum h·u + k·v + l·w is 0.
                tabstringind_loc(1, 7) = "2"
                tabstringind_loc(1, 8) = "-1"
                tabstringind_loc(1, 9) = "0"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "0"
                tabstringind_loc(2, 3) = "0"
                tabstringind_loc(2, 4) = "1"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: direction (1,1,0). With nbligne_plan = 3 only rows 0 to 2 are copied.
                tabstringind_loc(2, 7) = "1"
                tabstringind_loc(2, 8) = "1"
                tabstringind_loc(2, 9) = "0"
                tabstringind_loc(2, 10) = ">"

            ' Three planes, one direction each: 3 rows.
            Case "(10.0)<12.0>"
                nbligne_plan = 3
                ReDim tabstringind_loc(nbligne_plan, 11)

                Label_lasym.Text = "Hexagonal"
                is_twin_family = False
                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "1"
                tabstringind_loc(0, 3) = "0"
                tabstringind_loc(0, 4) = "0"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                ' Row 0: plane (1,0,0) with direction (-1,2,0). These three directions, in this
                ' order, are also those of rows 0 to 2 of "(10.1)<12.0>".
                tabstringind_loc(0, 7) = "-1"
                tabstringind_loc(0, 8) = "2"
                tabstringind_loc(0, 9) = "0"
                tabstringind_loc(0, 10) = ">"

                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "1"
                tabstringind_loc(1, 3) = "-1"
                tabstringind_loc(1, 4) = "0"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1: plane (1,-1,0) with direction (1,1,0). Its label reads (1-10)<110>.
                tabstringind_loc(1, 7) = "1"
                tabstringind_loc(1, 8) = "1"
                tabstringind_loc(1, 9) = "0"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "0"
                tabstringind_loc(2, 3) = "-1"
                tabstringind_loc(2, 4) = "0"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: plane (0,-1,0) with direction (2,-1,0). Every plane and direction in this
                ' Case ends in 0.
                tabstringind_loc(2, 7) = "2"
                tabstringind_loc(2, 8) = "-1"
                tabstringind_loc(2, 9) = "0"
                tabstringind_loc(2, 10) = ">"

            ' Six planes, one direction each: 6 rows.
            Case "(10.1)<12.0>"
                nbligne_plan = 6
                ReDim tabstringind_loc(nbligne_plan, 11)
                Label_lasym.Text = "Hexagonal"
                is_twin_family = False
                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "1"
                tabstringind_loc(0, 3) = "0"
                tabstringind_loc(0, 4) = "1"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                ' Row 0: plane (1,0,1) keeps the first two indices of row 0 of "(10.0)<12.0>" with
                ' 1 instead of 0 last, and uses the same direction (-1,2,0).
                tabstringind_loc(0, 7) = "-1"
                tabstringind_loc(0, 8) = "2"
                tabstringind_loc(0, 9) = "0"
                tabstringind_loc(0, 10) = ">"

                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "1"
                tabstringind_loc(1, 3) = "-1"
                tabstringind_loc(1, 4) = "1"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1: plane (1,-1,1) with direction (1,1,0).
                tabstringind_loc(1, 7) = "1"
                tabstringind_loc(1, 8) = "1"
                tabstringind_loc(1, 9) = "0"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "0"
                tabstringind_loc(2, 3) = "-1"
                tabstringind_loc(2, 4) = "1"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: plane (0,-1,1) with direction (2,-1,0).
                tabstringind_loc(2, 7) = "2"
                tabstringind_loc(2, 8) = "-1"
                tabstringind_loc(2, 9) = "0"
                tabstringind_loc(2, 10) = ">"

                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "-1"
                tabstringind_loc(3, 3) = "0"
                tabstringind_loc(3, 4) = "1"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3 mirrors row 0: the first two plane indices and the first two direction
                ' indices change sign, giving (-1,0,1) and (1,-2,0). Rows 4 and 5 mirror rows 1
                ' and 2 the same way.
                tabstringind_loc(3, 7) = "1"
                tabstringind_loc(3, 8) = "-2"
                tabstringind_loc(3, 9) = "0"
                tabstringind_loc(3, 10) = ">"

                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "-1"
                tabstringind_loc(4, 3) = "1"
                tabstringind_loc(4, 4) = "1"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (-1,1,1) with (-1,-1,0), the mirror of row 1.
                tabstringind_loc(4, 7) = "-1"
                tabstringind_loc(4, 8) = "-1"
                tabstringind_loc(4, 9) = "0"
                tabstringind_loc(4, 10) = ">"

                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "0"
                tabstringind_loc(5, 3) = "1"
                tabstringind_loc(5, 4) = "1"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (0,1,1) with (-2,1,0), the mirror of row 2. Its label reads (011)<-210>.
                tabstringind_loc(5, 7) = "-2"
                tabstringind_loc(5, 8) = "1"
                tabstringind_loc(5, 9) = "0"
                tabstringind_loc(5, 10) = ">"
            ' Six planes, two directions each, in consecutive pairs: 12 rows. Rows 0 and 1 share
            ' (1,0,1), 2 and 3 share (0,1,1), 4 and 5 share (-1,1,1), 6 and 7 share (-1,0,1), 8
            ' and 9 share (0,-1,1), and 10 and 11 share (1,-1,1). Every direction ends in -3.
            Case "(10.1)<21.3>"
                nbligne_plan = 12
                ReDim tabstringind_loc(nbligne_plan, 11)
                Label_lasym.Text = "Hexagonal"
                is_twin_family = False
                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "1"
                tabstringind_loc(0, 3) = "0"
                tabstringind_loc(0, 4) = "1"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                ' Row 0: plane (1,0,1) with direction (2,-1,-3). The same direction returns in row
                ' 11, so the 12 rows hold six distinct directions, each shared by two neighbouring
                ' rows with different planes.
                tabstringind_loc(0, 7) = "2"
                tabstringind_loc(0, 8) = "-1"
                tabstringind_loc(0, 9) = "-3"
                tabstringind_loc(0, 10) = ">"

                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "1"
                tabstringind_loc(1, 3) = "0"
                tabstringind_loc(1, 4) = "1"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1: (1,0,1) with (1,1,-3). Row 2 repeats this direction with plane (0,1,1).
                tabstringind_loc(1, 7) = "1"
                tabstringind_loc(1, 8) = "1"
                tabstringind_loc(1, 9) = "-3"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "0"
                tabstringind_loc(2, 3) = "1"
                tabstringind_loc(2, 4) = "1"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: (0,1,1) with (1,1,-3).
                tabstringind_loc(2, 7) = "1"
                tabstringind_loc(2, 8) = "1"
                tabstringind_loc(2, 9) = "-3"
                tabstringind_loc(2, 10) = ">"

                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "0"
                tabstringind_loc(3, 3) = "1"
                tabstringind_loc(3, 4) = "1"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3: (0,1,1) with (-1,2,-3), a direction that row 4 repeats.
                tabstringind_loc(3, 7) = "-1"
                tabstringind_loc(3, 8) = "2"
                tabstringind_loc(3, 9) = "-3"
                tabstringind_loc(3, 10) = ">"

                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "-1"
                tabstringind_loc(4, 3) = "1"
                tabstringind_loc(4, 4) = "1"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (-1,1,1) with (-1,2,-3).
                tabstringind_loc(4, 7) = "-1"
                tabstringind_loc(4, 8) = "2"
                tabstringind_loc(4, 9) = "-3"
                tabstringind_loc(4, 10) = ">"

                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "-1"
                tabstringind_loc(5, 3) = "1"
                tabstringind_loc(5, 4) = "1"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (-1,1,1) with (-2,1,-3), a direction that row 6 repeats.
                tabstringind_loc(5, 7) = "-2"
                tabstringind_loc(5, 8) = "1"
                tabstringind_loc(5, 9) = "-3"
                tabstringind_loc(5, 10) = ">"

                tabstringind_loc(6, 1) = "("
                tabstringind_loc(6, 2) = "-1"
                tabstringind_loc(6, 3) = "0"
                tabstringind_loc(6, 4) = "1"
                tabstringind_loc(6, 5) = ")"
                tabstringind_loc(6, 6) = "<"
                ' Row 6 mirrors row 0: plane (-1,0,1) and direction (-2,1,-3) change the sign of
                ' their first two indices. Rows 7 to 11 mirror rows 1 to 5 in the same way.
                tabstringind_loc(6, 7) = "-2"
                tabstringind_loc(6, 8) = "1"
                tabstringind_loc(6, 9) = "-3"
                tabstringind_loc(6, 10) = ">"

                tabstringind_loc(7, 1) = "("
                tabstringind_loc(7, 2) = "-1"
                tabstringind_loc(7, 3) = "0"
                tabstringind_loc(7, 4) = "1"
                tabstringind_loc(7, 5) = ")"
                tabstringind_loc(7, 6) = "<"
                ' Row 7: (-1,0,1) with (-1,-1,-3), the mirror of row 1.
                tabstringind_loc(7, 7) = "-1"
                tabstringind_loc(7, 8) = "-1"
                tabstringind_loc(7, 9) = "-3"
                tabstringind_loc(7, 10) = ">"

                tabstringind_loc(8, 1) = "("
                tabstringind_loc(8, 2) = "0"
                tabstringind_loc(8, 3) = "-1"
                tabstringind_loc(8, 4) = "1"
                tabstringind_loc(8, 5) = ")"
                tabstringind_loc(8, 6) = "<"
                ' Row 8: (0,-1,1) with (-1,-1,-3), the mirror of row 2.
                tabstringind_loc(8, 7) = "-1"
                tabstringind_loc(8, 8) = "-1"
                tabstringind_loc(8, 9) = "-3"
                tabstringind_loc(8, 10) = ">"

                tabstringind_loc(9, 1) = "("
                tabstringind_loc(9, 2) = "0"
                tabstringind_loc(9, 3) = "-1"
                tabstringind_loc(9, 4) = "1"
                tabstringind_loc(9, 5) = ")"
                tabstringind_loc(9, 6) = "<"
                ' Row 9: (0,-1,1) with (1,-2,-3), the mirror of row 3.
                tabstringind_loc(9, 7) = "1"
                tabstringind_loc(9, 8) = "-2"
                tabstringind_loc(9, 9) = "-3"
                tabstringind_loc(9, 10) = ">"

                tabstringind_loc(10, 1) = "("
                tabstringind_loc(10, 2) = "1"
                tabstringind_loc(10, 3) = "-1"
                tabstringind_loc(10, 4) = "1"
                tabstringind_loc(10, 5) = ")"
                tabstringind_loc(10, 6) = "<"
                ' Row 10: (1,-1,1) with (1,-2,-3), the mirror of row 4.
                tabstringind_loc(10, 7) = "1"
                tabstringind_loc(10, 8) = "-2"
                tabstringind_loc(10, 9) = "-3"
                tabstringind_loc(10, 10) = ">"

                tabstringind_loc(11, 1) = "("
                tabstringind_loc(11, 2) = "1"
                tabstringind_loc(11, 3) = "-1"
                tabstringind_loc(11, 4) = "1"
                tabstringind_loc(11, 5) = ")"
                tabstringind_loc(11, 6) = "<"
                ' Row 11: (1,-1,1) with (2,-1,-3), the mirror of row 5 and the direction of row 0.
                ' Its label reads (1-11)<2-1-3>.
                tabstringind_loc(11, 7) = "2"
                tabstringind_loc(11, 8) = "-1"
                tabstringind_loc(11, 9) = "-3"
                tabstringind_loc(11, 10) = ">"
            ' Six planes, two directions each, in consecutive pairs: 12 rows. Rows 0 and 1 share
            ' (2,-1,2), 2 and 3 share (1,-2,2), 4 and 5 share (-1,-1,2), 6 and 7 share (-2,1,2), 8
            ' and 9 share (-1,2,2), and 10 and 11 share (1,1,2). Every direction ends in 3.
            Case "(21.2)<21.3>"
                nbligne_plan = 12
                ReDim tabstringind_loc(nbligne_plan, 11)
                Label_lasym.Text = "Hexagonal"
                is_twin_family = False
                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "2"
                tabstringind_loc(0, 3) = "-1"
                tabstringind_loc(0, 4) = "2"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                ' Row 0: (2,-1,2) with (-2,4,3). Row 5 pairs the same direction with plane
                ' (-1,-1,2), so here too each of six directions appears twice.
                tabstringind_loc(0, 7) = "-2"
                tabstringind_loc(0, 8) = "4"
                tabstringind_loc(0, 9) = "3"
                tabstringind_loc(0, 10) = ">"

                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "2"
                tabstringind_loc(1, 3) = "-1"
                tabstringind_loc(1, 4) = "2"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1: (2,-1,2) with (-2,-2,3), a direction repeated in row 8.
                tabstringind_loc(1, 7) = "-2"
                tabstringind_loc(1, 8) = "-2"
                tabstringind_loc(1, 9) = "3"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "1"
                tabstringind_loc(2, 3) = "-2"
                tabstringind_loc(2, 4) = "2"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: (1,-2,2) with (2,2,3), a direction repeated in row 7.
                tabstringind_loc(2, 7) = "2"
                tabstringind_loc(2, 8) = "2"
                tabstringind_loc(2, 9) = "3"
                tabstringind_loc(2, 10) = ">"

                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "1"
                tabstringind_loc(3, 3) = "-2"
                tabstringind_loc(3, 4) = "2"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3: (1,-2,2) with (-4,2,3), a direction repeated in row 10.
                tabstringind_loc(3, 7) = "-4"
                tabstringind_loc(3, 8) = "2"
                tabstringind_loc(3, 9) = "3"
                tabstringind_loc(3, 10) = ">"

                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "-1"
                tabstringind_loc(4, 3) = "-1"
                tabstringind_loc(4, 4) = "2"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (-1,-1,2) with (4,-2,3), a direction repeated in row 9.
                tabstringind_loc(4, 7) = "4"
                tabstringind_loc(4, 8) = "-2"
                tabstringind_loc(4, 9) = "3"
                tabstringind_loc(4, 10) = ">"

                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "-1"
                tabstringind_loc(5, 3) = "-1"
                tabstringind_loc(5, 4) = "2"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (-1,-1,2) with (-2,4,3), the direction of row 0.
                tabstringind_loc(5, 7) = "-2"
                tabstringind_loc(5, 8) = "4"
                tabstringind_loc(5, 9) = "3"
                tabstringind_loc(5, 10) = ">"

                tabstringind_loc(6, 1) = "("
                tabstringind_loc(6, 2) = "-2"
                tabstringind_loc(6, 3) = "1"
                tabstringind_loc(6, 4) = "2"
                tabstringind_loc(6, 5) = ")"
                tabstringind_loc(6, 6) = "<"
                ' Row 6 mirrors row 0: (-2,1,2) with (2,-4,3), the first two indices of plane and
                ' direction negated. Rows 7 to 11 mirror rows 1 to 5 the same way.
                tabstringind_loc(6, 7) = "2"
                tabstringind_loc(6, 8) = "-4"
                tabstringind_loc(6, 9) = "3"
                tabstringind_loc(6, 10) = ">"

                tabstringind_loc(7, 1) = "("
                tabstringind_loc(7, 2) = "-2"
                tabstringind_loc(7, 3) = "1"
                tabstringind_loc(7, 4) = "2"
                tabstringind_loc(7, 5) = ")"
                tabstringind_loc(7, 6) = "<"
                ' Row 7: (-2,1,2) with (2,2,3), the mirror of row 1.
                tabstringind_loc(7, 7) = "2"
                tabstringind_loc(7, 8) = "2"
                tabstringind_loc(7, 9) = "3"
                tabstringind_loc(7, 10) = ">"

                tabstringind_loc(8, 1) = "("
                tabstringind_loc(8, 2) = "-1"
                tabstringind_loc(8, 3) = "2"
                tabstringind_loc(8, 4) = "2"
                tabstringind_loc(8, 5) = ")"
                tabstringind_loc(8, 6) = "<"
                ' Row 8: (-1,2,2) with (-2,-2,3), the mirror of row 2.
                tabstringind_loc(8, 7) = "-2"
                tabstringind_loc(8, 8) = "-2"
                tabstringind_loc(8, 9) = "3"
                tabstringind_loc(8, 10) = ">"

                tabstringind_loc(9, 1) = "("
                tabstringind_loc(9, 2) = "-1"
                tabstringind_loc(9, 3) = "2"
                tabstringind_loc(9, 4) = "2"
                tabstringind_loc(9, 5) = ")"
                tabstringind_loc(9, 6) = "<"
                ' Row 9: (-1,2,2) with (4,-2,3), the mirror of row 3.
                tabstringind_loc(9, 7) = "4"
                tabstringind_loc(9, 8) = "-2"
                tabstringind_loc(9, 9) = "3"
                tabstringind_loc(9, 10) = ">"

                tabstringind_loc(10, 1) = "("
                tabstringind_loc(10, 2) = "1"
                tabstringind_loc(10, 3) = "1"
                tabstringind_loc(10, 4) = "2"
                tabstringind_loc(10, 5) = ")"
                tabstringind_loc(10, 6) = "<"
                ' Row 10: (1,1,2) with (-4,2,3), the mirror of row 4.
                tabstringind_loc(10, 7) = "-4"
                tabstringind_loc(10, 8) = "2"
                tabstringind_loc(10, 9) = "3"
                tabstringind_loc(10, 10) = ">"

                tabstringind_loc(11, 1) = "("
                tabstringind_loc(11, 2) = "1"
                tabstringind_loc(11, 3) = "1"
                tabstringind_loc(11, 4) = "2"
                tabstringind_loc(11, 5) = ")"
                tabstringind_loc(11, 6) = "<"
                ' Row 11: (1,1,2) with (2,-4,3), the mirror of row 5 and the direction of row 6.
                ' Its label reads (112)<2-43>.
                tabstringind_loc(11, 7) = "2"
                tabstringind_loc(11, 8) = "-4"
                tabstringind_loc(11, 9) = "3"
                tabstringind_loc(11, 10) = ">"
            ' Twelve rows built from three plane orientations. Each plane is listed with both
            ' signs, and each of those with both signs of its direction. For example, rows 0 to 3
            ' combine (1,1,0) and (-1,-1,0) with (1,-1,0) and (-1,1,0).
            Case "(11.0)<1-1.0>"
                nbligne_plan = 12
                ReDim tabstringind_loc(nbligne_plan, 11)

                Label_lasym.Text = "Hexagonal"
                is_twin_family = False
                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "1"
                tabstringind_loc(0, 3) = "1"
                tabstringind_loc(0, 4) = "0"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                ' Row 0: (1,1,0) with (1,-1,0). Its label reads (110)<1-10>.
                tabstringind_loc(0, 7) = "1"
                tabstringind_loc(0, 8) = "-1"
                tabstringind_loc(0, 9) = "0"
                tabstringind_loc(0, 10) = ">"

                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "1"
                tabstringind_loc(1, 3) = "1"
                tabstringind_loc(1, 4) = "0"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1 keeps the plane and reverses the direction to (-1,1,0).
                tabstringind_loc(1, 7) = "-1"
                tabstringind_loc(1, 8) = "1"
                tabstringind_loc(1, 9) = "0"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "-1"
                tabstringind_loc(2, 3) = "-1"
                tabstringind_loc(2, 4) = "0"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2 is row 0 with every index negated: (-1,-1,0) with (-1,1,0). Each plane and
                ' direction pair therefore appears in the grid with both signs.
                tabstringind_loc(2, 7) = "-1"
                tabstringind_loc(2, 8) = "1"
                tabstringind_loc(2, 9) = "0"
                tabstringind_loc(2, 10) = ">"

                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "-1"
                tabstringind_loc(3, 3) = "-1"
                tabstringind_loc(3, 4) = "0"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3: (-1,-1,0) with (1,-1,0), row 1 with all signs reversed.
                tabstringind_loc(3, 7) = "1"
                tabstringind_loc(3, 8) = "-1"
                tabstringind_loc(3, 9) = "0"
                tabstringind_loc(3, 10) = ">"

                ' Rows 4 to 7 pair (-1,2,0) and (1,-2,0) with (1,0,0) and (-1,0,0).
                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "-1"
                tabstringind_loc(4, 3) = "2"
                tabstringind_loc(4, 4) = "0"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (-1,2,0) with (1,0,0). Row 7 holds the same pair with both signs
                ' reversed.
                tabstringind_loc(4, 7) = "1"
                tabstringind_loc(4, 8) = "0"
                tabstringind_loc(4, 9) = "0"
                tabstringind_loc(4, 10) = ">"

                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "-1"
                tabstringind_loc(5, 3) = "2"
                tabstringind_loc(5, 4) = "0"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (-1,2,0) with (-1,0,0). Row 6 holds the same pair with both signs
                ' reversed.
                tabstringind_loc(5, 7) = "-1"
                tabstringind_loc(5, 8) = "0"
                tabstringind_loc(5, 9) = "0"
                tabstringind_loc(5, 10) = ">"

                tabstringind_loc(6, 1) = "("
                tabstringind_loc(6, 2) = "1"
                tabstringind_loc(6, 3) = "-2"
                tabstringind_loc(6, 4) = "0"
                tabstringind_loc(6, 5) = ")"
                tabstringind_loc(6, 6) = "<"
                ' Row 6: (1,-2,0) with (1,0,0).
                tabstringind_loc(6, 7) = "1"
                tabstringind_loc(6, 8) = "0"
                tabstringind_loc(6, 9) = "0"
                tabstringind_loc(6, 10) = ">"

                tabstringind_loc(7, 1) = "("
                tabstringind_loc(7, 2) = "1"
                tabstringind_loc(7, 3) = "-2"
                tabstringind_loc(7, 4) = "0"
                tabstringind_loc(7, 5) = ")"
                tabstringind_loc(7, 6) = "<"
                ' Row 7: (1,-2,0) with (-1,0,0).
                tabstringind_loc(7, 7) = "-1"
                tabstringind_loc(7, 8) = "0"
                tabstringind_loc(7, 9) = "0"
                tabstringind_loc(7, 10) = ">"

                ' Rows 8 to 11 pair (2,-1,0) and (-2,1,0) with (0,1,0) and (0,-1,0).
                tabstringind_loc(8, 1) = "("
                tabstringind_loc(8, 2) = "2"
                tabstringind_loc(8, 3) = "-1"
                tabstringind_loc(8, 4) = "0"
                tabstringind_loc(8, 5) = ")"
                tabstringind_loc(8, 6) = "<"
                ' Row 8: (2,-1,0) with (0,1,0). Row 11 holds the same pair with both signs
                ' reversed.
                tabstringind_loc(8, 7) = "0"
                tabstringind_loc(8, 8) = "1"
                tabstringind_loc(8, 9) = "0"
                tabstringind_loc(8, 10) = ">"

                tabstringind_loc(9, 1) = "("
                tabstringind_loc(9, 2) = "2"
                tabstringind_loc(9, 3) = "-1"
                tabstringind_loc(9, 4) = "0"
                tabstringind_loc(9, 5) = ")"
                tabstringind_loc(9, 6) = "<"
                ' Row 9: (2,-1,0) with (0,-1,0). Row 10 holds the same pair with both signs
                ' reversed.
                tabstringind_loc(9, 7) = "0"
                tabstringind_loc(9, 8) = "-1"
                tabstringind_loc(9, 9) = "0"
                tabstringind_loc(9, 10) = ">"

                tabstringind_loc(10, 1) = "("
                tabstringind_loc(10, 2) = "-2"
                tabstringind_loc(10, 3) = "1"
                tabstringind_loc(10, 4) = "0"
                tabstringind_loc(10, 5) = ")"
                tabstringind_loc(10, 6) = "<"
                ' Row 10: (-2,1,0) with (0,1,0).
                tabstringind_loc(10, 7) = "0"
                tabstringind_loc(10, 8) = "1"
                tabstringind_loc(10, 9) = "0"
                tabstringind_loc(10, 10) = ">"

                tabstringind_loc(11, 1) = "("
                tabstringind_loc(11, 2) = "-2"
                tabstringind_loc(11, 3) = "1"
                tabstringind_loc(11, 4) = "0"
                tabstringind_loc(11, 5) = ")"
                tabstringind_loc(11, 6) = "<"
                ' Row 11: (-2,1,0) with (0,-1,0). The third index of every plane and direction in
                ' this Case is 0.
                tabstringind_loc(11, 7) = "0"
                tabstringind_loc(11, 8) = "-1"
                tabstringind_loc(11, 9) = "0"
                tabstringind_loc(11, 10) = ">"

            ' A hexagonal twin family with 6 rows. In each row the first two direction indices
            ' repeat the first two plane indices and the last is -1; for example, (1,0,2) pairs
            ' with (1,0,-1).
            Case "(10.2)<10.1>Twin"
                nbligne_plan = 6
                ReDim tabstringind_loc(nbligne_plan, 11)

                Label_lasym.Text = "Hexagonal"
                is_twin_family = True

                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "1"
                tabstringind_loc(0, 3) = "0"
                tabstringind_loc(0, 4) = "2"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                ' Row 0: (1,0,2) gives (1,0,-1). The planes take their first two indices in the
                ' order (1,0), (0,1), (-1,1), (-1,0), (0,-1), (1,-1), so rows 3 to 5 are rows 0 to
                ' 2 with those two negated.
                tabstringind_loc(0, 7) = "1"
                tabstringind_loc(0, 8) = "0"
                tabstringind_loc(0, 9) = "-1"
                tabstringind_loc(0, 10) = ">"

                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "0"
                tabstringind_loc(1, 3) = "1"
                tabstringind_loc(1, 4) = "2"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1: (0,1,2) gives (0,1,-1).
                tabstringind_loc(1, 7) = "0"
                tabstringind_loc(1, 8) = "1"
                tabstringind_loc(1, 9) = "-1"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "-1"
                tabstringind_loc(2, 3) = "1"
                tabstringind_loc(2, 4) = "2"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: (-1,1,2) gives (-1,1,-1).
                tabstringind_loc(2, 7) = "-1"
                tabstringind_loc(2, 8) = "1"
                tabstringind_loc(2, 9) = "-1"
                tabstringind_loc(2, 10) = ">"

                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "-1"
                tabstringind_loc(3, 3) = "0"
                tabstringind_loc(3, 4) = "2"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3: (-1,0,2) gives (-1,0,-1), mirroring row 0.
                tabstringind_loc(3, 7) = "-1"
                tabstringind_loc(3, 8) = "0"
                tabstringind_loc(3, 9) = "-1"
                tabstringind_loc(3, 10) = ">"

                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "0"
                tabstringind_loc(4, 3) = "-1"
                tabstringind_loc(4, 4) = "2"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (0,-1,2) gives (0,-1,-1), mirroring row 1.
                tabstringind_loc(4, 7) = "0"
                tabstringind_loc(4, 8) = "-1"
                tabstringind_loc(4, 9) = "-1"
                tabstringind_loc(4, 10) = ">"

                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "1"
                tabstringind_loc(5, 3) = "-1"
                tabstringind_loc(5, 4) = "2"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (1,-1,2) gives (1,-1,-1). Its label reads (1-12)<1-1-1>, and all six rows
                ' count toward nb_tot_TW.
                tabstringind_loc(5, 7) = "1"
                tabstringind_loc(5, 8) = "-1"
                tabstringind_loc(5, 9) = "-1"
                tabstringind_loc(5, 10) = ">"

            ' A twin family with 6 rows. For plane (h,k,1) the direction is (-h,-k,6); for
            ' example, (2,-1,1) pairs with (-2,1,6).
            Case "(11.1)<11.6>Twin"
                nbligne_plan = 6
                ReDim tabstringind_loc(nbligne_plan, 11)

                Label_lasym.Text = "Hexagonal"
                is_twin_family = True

                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "1"
                tabstringind_loc(0, 3) = "1"
                tabstringind_loc(0, 4) = "1"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                ' Row 0: (1,1,1) gives (-1,-1,6). Rows 3 to 5 use the planes of rows 0 to 2 with
                ' the first two indices negated.
                tabstringind_loc(0, 7) = "-1"
                tabstringind_loc(0, 8) = "-1"
                tabstringind_loc(0, 9) = "6"
                tabstringind_loc(0, 10) = ">"

                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "2"
                tabstringind_loc(1, 3) = "-1"
                tabstringind_loc(1, 4) = "1"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1 shows in the grid as (2-11)<-216>, since the label loop joins the cells
                ' with no separator.
                tabstringind_loc(1, 7) = "-2"
                tabstringind_loc(1, 8) = "1"
                tabstringind_loc(1, 9) = "6"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "1"
                tabstringind_loc(2, 3) = "-2"
                tabstringind_loc(2, 4) = "1"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: (1,-2,1) gives (-1,2,6).
                tabstringind_loc(2, 7) = "-1"
                tabstringind_loc(2, 8) = "2"
                tabstringind_loc(2, 9) = "6"
                tabstringind_loc(2, 10) = ">"

                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "-1"
                tabstringind_loc(3, 3) = "-1"
                tabstringind_loc(3, 4) = "1"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3: (-1,-1,1) gives (1,1,6), mirroring row 0.
                tabstringind_loc(3, 7) = "1"
                tabstringind_loc(3, 8) = "1"
                tabstringind_loc(3, 9) = "6"
                tabstringind_loc(3, 10) = ">"

                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "-2"
                tabstringind_loc(4, 3) = "1"
                tabstringind_loc(4, 4) = "1"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (-2,1,1) gives (2,-1,6), mirroring row 1.
                tabstringind_loc(4, 7) = "2"
                tabstringind_loc(4, 8) = "-1"
                tabstringind_loc(4, 9) = "6"
                tabstringind_loc(4, 10) = ">"

                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "-1"
                tabstringind_loc(5, 3) = "2"
                tabstringind_loc(5, 4) = "1"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (-1,2,1) gives (1,-2,6), mirroring row 2.
                tabstringind_loc(5, 7) = "1"
                tabstringind_loc(5, 8) = "-2"
                tabstringind_loc(5, 9) = "6"
                tabstringind_loc(5, 10) = ">"

            ' A twin family with 6 rows. For plane (h,k,2) the direction is (h,k,-3); for example,
            ' (-1,-1,2) pairs with (-1,-1,-3).
            Case "(11.2)<11.3>Twin"
                nbligne_plan = 6
                ReDim tabstringind_loc(nbligne_plan, 11)

                Label_lasym.Text = "Hexagonal"
                is_twin_family = True

                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "-1"
                tabstringind_loc(0, 3) = "-1"
                tabstringind_loc(0, 4) = "2"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                ' Rows 3 to 5 negate the first two plane indices of rows 0 to 2; for this row,
                ' (-1,-1) becomes (1,1) in row 3.
                tabstringind_loc(0, 7) = "-1"
                tabstringind_loc(0, 8) = "-1"
                tabstringind_loc(0, 9) = "-3"
                tabstringind_loc(0, 10) = ">"

                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "-2"
                tabstringind_loc(1, 3) = "1"
                tabstringind_loc(1, 4) = "2"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1: (-2,1,2) gives (-2,1,-3).
                tabstringind_loc(1, 7) = "-2"
                tabstringind_loc(1, 8) = "1"
                tabstringind_loc(1, 9) = "-3"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "-1"
                tabstringind_loc(2, 3) = "2"
                tabstringind_loc(2, 4) = "2"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: (-1,2,2) gives (-1,2,-3).
                tabstringind_loc(2, 7) = "-1"
                tabstringind_loc(2, 8) = "2"
                tabstringind_loc(2, 9) = "-3"
                tabstringind_loc(2, 10) = ">"

                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "1"
                tabstringind_loc(3, 3) = "1"
                tabstringind_loc(3, 4) = "2"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3: (1,1,2) gives (1,1,-3).
                tabstringind_loc(3, 7) = "1"
                tabstringind_loc(3, 8) = "1"
                tabstringind_loc(3, 9) = "-3"
                tabstringind_loc(3, 10) = ">"

                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "2"
                tabstringind_loc(4, 3) = "-1"
                tabstringind_loc(4, 4) = "2"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (2,-1,2) gives (2,-1,-3).
                tabstringind_loc(4, 7) = "2"
                tabstringind_loc(4, 8) = "-1"
                tabstringind_loc(4, 9) = "-3"
                tabstringind_loc(4, 10) = ">"

                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "1"
                tabstringind_loc(5, 3) = "-2"
                tabstringind_loc(5, 4) = "2"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (1,-2,2) gives (1,-2,-3). Its label reads (1-22)<1-2-3>.
                tabstringind_loc(5, 7) = "1"
                tabstringind_loc(5, 8) = "-2"
                tabstringind_loc(5, 9) = "-3"
                tabstringind_loc(5, 10) = ">"

            ' A twin family with 6 rows. For plane (h,k,1) the direction is (h,k,-2); for example,
            ' (1,0,1) pairs with (1,0,-2).
            Case "(10.1)<10.2>Twin"
                nbligne_plan = 6
                ReDim tabstringind_loc(nbligne_plan, 11)

                Label_lasym.Text = "Hexagonal"
                is_twin_family = True

                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "1"
                tabstringind_loc(0, 3) = "0"
                tabstringind_loc(0, 4) = "1"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                ' The first two plane indices follow the same six pairs, in the same order, as in
                ' "(10.2)<10.1>Twin"; only the third plane and direction indices differ.
                tabstringind_loc(0, 7) = "1"
                tabstringind_loc(0, 8) = "0"
                tabstringind_loc(0, 9) = "-2"
                tabstringind_loc(0, 10) = ">"

                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "0"
                tabstringind_loc(1, 3) = "1"
                tabstringind_loc(1, 4) = "1"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1: (0,1,1) gives (0,1,-2).
                tabstringind_loc(1, 7) = "0"
                tabstringind_loc(1, 8) = "1"
                tabstringind_loc(1, 9) = "-2"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "-1"
                tabstringind_loc(2, 3) = "1"
                tabstringind_loc(2, 4) = "1"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2: (-1,1,1) gives (-1,1,-2).
                tabstringind_loc(2, 7) = "-1"
                tabstringind_loc(2, 8) = "1"
                tabstringind_loc(2, 9) = "-2"
                tabstringind_loc(2, 10) = ">"

                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "-1"
                tabstringind_loc(3, 3) = "0"
                tabstringind_loc(3, 4) = "1"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3: (-1,0,1) gives (-1,0,-2), mirroring row 0.
                tabstringind_loc(3, 7) = "-1"
                tabstringind_loc(3, 8) = "0"
                tabstringind_loc(3, 9) = "-2"
                tabstringind_loc(3, 10) = ">"

                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "0"
                tabstringind_loc(4, 3) = "-1"
                tabstringind_loc(4, 4) = "1"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (0,-1,1) gives (0,-1,-2).
                tabstringind_loc(4, 7) = "0"
                tabstringind_loc(4, 8) = "-1"
                tabstringind_loc(4, 9) = "-2"
                tabstringind_loc(4, 10) = ">"

                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "1"
                tabstringind_loc(5, 3) = "-1"
                tabstringind_loc(5, 4) = "1"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (1,-1,1) gives (1,-1,-2).
                tabstringind_loc(5, 7) = "1"
                tabstringind_loc(5, 8) = "-1"
                tabstringind_loc(5, 9) = "-2"
                tabstringind_loc(5, 10) = ">"

            ' A twin family with 6 rows. For plane (h,k,3) the direction is (3h,3k,-2); for
            ' example, (-1,1,3) pairs with (-3,3,-2).
            Case "(10.3)<30.2>Twin"
                nbligne_plan = 6
                ReDim tabstringind_loc(nbligne_plan, 11)

                Label_lasym.Text = "Hexagonal"
                is_twin_family = True

                tabstringind_loc(0, 1) = "("
                tabstringind_loc(0, 2) = "1"
                tabstringind_loc(0, 3) = "0"
                tabstringind_loc(0, 4) = "3"
                tabstringind_loc(0, 5) = ")"
                tabstringind_loc(0, 6) = "<"
                ' Row 0: (1,0,3) gives (3,0,-2). The plane pairs follow the same order as in the
                ' other two twin Cases that start with (1,0).
                tabstringind_loc(0, 7) = "3"
                tabstringind_loc(0, 8) = "0"
                tabstringind_loc(0, 9) = "-2"
                tabstringind_loc(0, 10) = ">"

                tabstringind_loc(1, 1) = "("
                tabstringind_loc(1, 2) = "0"
                tabstringind_loc(1, 3) = "1"
                tabstringind_loc(1, 4) = "3"
                tabstringind_loc(1, 5) = ")"
                tabstringind_loc(1, 6) = "<"
                ' Row 1: (0,1,3) gives (0,3,-2).
                tabstringind_loc(1, 7) = "0"
                tabstringind_loc(1, 8) = "3"
                tabstringind_loc(1, 9) = "-2"
                tabstringind_loc(1, 10) = ">"

                tabstringind_loc(2, 1) = "("
                tabstringind_loc(2, 2) = "-1"
                tabstringind_loc(2, 3) = "1"
                tabstringind_loc(2, 4) = "3"
                tabstringind_loc(2, 5) = ")"
                tabstringind_loc(2, 6) = "<"
                ' Row 2 shows as (-113)<-33-2> in its label string.
                tabstringind_loc(2, 7) = "-3"
                tabstringind_loc(2, 8) = "3"
                tabstringind_loc(2, 9) = "-2"
                tabstringind_loc(2, 10) = ">"

                tabstringind_loc(3, 1) = "("
                tabstringind_loc(3, 2) = "-1"
                tabstringind_loc(3, 3) = "0"
                tabstringind_loc(3, 4) = "3"
                tabstringind_loc(3, 5) = ")"
                tabstringind_loc(3, 6) = "<"
                ' Row 3: (-1,0,3) gives (-3,0,-2).
                tabstringind_loc(3, 7) = "-3"
                tabstringind_loc(3, 8) = "0"
                tabstringind_loc(3, 9) = "-2"
                tabstringind_loc(3, 10) = ">"

                tabstringind_loc(4, 1) = "("
                tabstringind_loc(4, 2) = "0"
                tabstringind_loc(4, 3) = "-1"
                tabstringind_loc(4, 4) = "3"
                tabstringind_loc(4, 5) = ")"
                tabstringind_loc(4, 6) = "<"
                ' Row 4: (0,-1,3) gives (0,-3,-2).
                tabstringind_loc(4, 7) = "0"
                tabstringind_loc(4, 8) = "-3"
                tabstringind_loc(4, 9) = "-2"
                tabstringind_loc(4, 10) = ">"

                tabstringind_loc(5, 1) = "("
                tabstringind_loc(5, 2) = "1"
                tabstringind_loc(5, 3) = "-1"
                tabstringind_loc(5, 4) = "3"
                tabstringind_loc(5, 5) = ")"
                tabstringind_loc(5, 6) = "<"
                ' Row 5: (1,-1,3) gives (3,-3,-2). After End Select the copy loop reads rows 0 to
                ' 5.
                tabstringind_loc(5, 7) = "3"
                tabstringind_loc(5, 8) = "-3"
                tabstringind_loc(5, 9) = "-2"
                tabstringind_loc(5, 10) = ">"


        End Select

        ' on ajoute des lignes à la datagridview

        tab_nb_slip_fam(nbcomp - 1) = nbligne_plan
        ' New rows go after those from earlier calls, so nb_tot_SS_and_TW is the index of the
        ' first new row here. It is raised only after this loop and the one below, because both
        ' depend on its old value. Example: after a 12-row family, a 6-row family fills rows 12 to
        ' 17. With nbligne_plan at 0 this loop does not run.
        For i = 0 To nbligne_plan - 1

            ' Rows.Add appends one row. The indexing on the next lines assumes it lands at i +
            ' nb_tot_SS_and_TW. That holds only if the grid already held exactly nb_tot_SS_and_TW
            ' system rows before this call, so that counter must always match the rows previous
            ' calls added.
            DataGridView1.Rows.Add()
            ' Cell n takes table column n - 1, a shift of one column. Cell 1 gets column 0, which
            ' no Case sets, so it stays blank under its colour. Cells 2 to 11 get "(" through ">",
            ' and table column 11 is never read.
            For n = 1 To 11

                ' Cell 0 of the new row is not written here; the renumbering loop below fills it.
                DataGridView1.Rows(i + nb_tot_SS_and_TW).Cells(n).Value = tabstringind_loc(i, n - 1)
            Next
        Next

        'on definit une couleur othogonalement pour chaue systeme
        ReDim Preserve tabcouleur(DataGridView1.RowCount - 2)
        ' This array is cleared without Preserve because the loop below builds each string by
        ' appending. Kept entries would end up with their label twice. tabcouleur, just above, is
        ' resized with Preserve, but the loop below rewrites every entry anyway. RowCount - 2 is
        ' taken as the last system row, so the grid's final row is left out of both arrays.
        ReDim tab_slip_system_string(DataGridView1.RowCount - 2)
        ' This runs over every system row, old and new, so numbers, colours and labels are redone
        ' for the whole grid on each call. Every row up to RowCount - 2 must hold values in cells
        ' 2 to 11, because Value.ToString is called on each of them.
        For i = 0 To DataGridView1.RowCount - 2

            ' Numbers start at 1 and follow grid order, so they run on across families. In the
            ' example above, the first row of the second family shows 13.
            DataGridView1.Rows(i).Cells(0).Value = (i + 1).ToString
            ' The upper bound RowCount - 2 changes whenever a family is added. The colours of
            ' earlier rows are therefore recomputed with the new count and may differ from the
            ' ones they had before. With 18 system rows the call is jetcolorbarold(0, 17, i).
            tabcouleur(i) = jetcolorbarold(0, DataGridView1.RowCount - 2, i)
            ' Only cell 1 gets the colour; the label cells 2 to 11 keep the grid's default style.
            DataGridView1.Rows(i).Cells(1).Style.BackColor = tabcouleur(i)
            ' The selection colour is set as well, so the system colour stays visible when the
            ' cell is selected instead of being replaced by the grid's highlight.
            DataGridView1.Rows(i).Cells(1).Style.SelectionBackColor = tabcouleur(i)
            ' This joins cells 2 to 11 with no separator. Row 0 of "(111)<110>" gives
            ' "(11-1)<011>". Cells 0 and 1, the number and the colour, are not part of the label.
            For j = 1 To 10
                ' After the ReDim each entry is Nothing. VB string concatenation treats Nothing as
                ' an empty string, so the first append yields just the text of cell 2.
                tab_slip_system_string(i) = tab_slip_system_string(i) + DataGridView1.Rows(i).Cells(j + 1).Value.ToString
            Next

        Next
        ' on additionne le nombre pour donner le nombre de systeme ou twin

        nb_tot_SS_and_TW += nbligne_plan

        ' nb_tot_SS_and_TW, raised just above, grows by the same amount as exactly one of
        ' nb_tot_TW or nb_tot_SS. Their sum therefore stays equal to it as long as all three start
        ' together. Each call counts one family, even when it adds no rows.
        If is_twin_family Then
            ' Example: a single call with "(332)<113>Twin" raises nb_tot_TW by 12.
            nb_tot_TW += nbligne_plan
            ' This counts twin families, not rows, so that same call raises it by 1.
            nb_tot_Fam_TW += 1
        Else
            ' Example: "(111)<110>" followed by "(100)<110>" leaves nb_tot_SS at 18, equal to
            ' nb_tot_SS_and_TW when no twin family was added.
            nb_tot_SS += nbligne_plan
            ' This counts slip families, not rows, so the two calls in that example leave it at 2.
            nb_tot_Fam_SS += 1
        End If


    End Sub

End Class
