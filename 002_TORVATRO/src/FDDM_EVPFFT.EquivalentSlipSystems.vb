' Fills a data grid on the form with crystallographic slip and twinning systems, one named family
' per call, and keeps the form's tallies of them. The single method maps the family name through
' one Select Case to a local string table of plane and direction indices. It copies that table
' below the rows already in DataGridView1, then rebuilds tab_slip_system_string and the row
' numbers from the grid. Form-level state is shared with the rest of the class: nbcomp is read to
' pick the slot in tab_nb_slip_fam, and nb_tot_SS_and_TW serves as the row offset and is raised
' only after the copy. Families are appended in call order, so the grid, the string array and the
' counters stay in step only while no other code adds or removes grid rows between calls.
Imports NationalInstruments.DAQmx
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms
Imports System.IO.Directory
Imports System.IO.Path
Imports PureHDF
Imports PureHDF.filters
Imports Microsoft.VisualBasic.FileIO
Imports System.Management

Partial Public Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form

    'Génère les informations du datagridview de Gtime_slip systems...
    'Cette procédure a un paramètre :
    'IN lafamille : nom de la famille considérée
    'OUT tab_nb_slip_fam selon index alphabétique : nombre de système de la famille considéré ()
    'OUT tab_slip_system_string() chaine de caractères correspondant au système de la famille considérée
    'OUT nb_tot_SS tous familles confondues
    'OUT nb_tot_TW tous familles confondues
    Private Sub genere_equivalent_dans_datagridview(lafamille As String)
        ' Adds the systems of one family to DataGridView1 below those already shown, sets
        ' Label_lasym to the crystal symmetry, and updates tab_nb_slip_fam, tab_slip_system_string
        ' and the running totals. Nothing here checks whether the family was added before, so
        ' calling it twice with the same name adds its rows and counts twice.
        Dim nbsystemdeglisse_local As Integer
        ' ssgl is local to this call, so each family starts from a fresh table and no entries from
        ' an earlier family can reach the rows copied below. A matching case is the only place
        ' that allocates it, so every read of ssgl depends on the Select Case having matched.
        Dim ssgl(,) As String
        ' Twelve columns are needed because the copy loop writes up to Cells(11), and fewer
        ' columns would make that index throw. Setting the same count again on a later call keeps
        ' the rows already present.
        DataGridView1.ColumnCount = 12
        ' Column 0 takes the running system number. Column 1 receives ssgl column 0, which no case
        ' fills, so this method leaves it empty.
        DataGridView1.Columns.Item(0).Width = 20
        ' Widths are in pixels and are applied again on every call. Any width set elsewhere before
        ' this method runs is replaced each time a family is added.
        DataGridView1.Columns.Item(1).Width = 35
        ' All index columns get 25 first, and then the four that hold only a bracket character are
        ' narrowed. The narrowing has to come after this loop or the loop would overwrite it.
        For j = 2 To 11
            ' The index cells, 3 to 5 and 8 to 10, keep this width because the narrowing that
            ' follows skips them. In the tables below they hold at most two characters, such as
            ' "-1", "-3" or "-4".
            DataGridView1.Columns.Item(j).Width = 25
        Next
        ' Cells 2, 6, 7 and 11 receive "(", ")", "<" and ">" from the copy below, hence the width
        ' of 10.
        DataGridView1.Columns.Item(2).Width = 10
        ' Narrowing changes only how the grid is drawn. The text read back later for
        ' tab_slip_system_string comes from the cell values, so no width setting can alter those
        ' strings.
        DataGridView1.Columns.Item(6).Width = 10
        DataGridView1.Columns.Item(7).Width = 10
        DataGridView1.Columns.Item(11).Width = 10
        ' Stays False for slip families. Only the cases whose name ends in "Twin" set it to True,
        ' and the counters updated at the end depend on it.
        Dim is_twin As Boolean = False
        ' Adjust row header width
        DataGridView1.RowHeadersWidth = 60

        ' The name must match a case label exactly, including the "Twin" suffix of twinning
        ' families. Any other text falls through to Case Else.
        Select Case lafamille

            '------------#1-----(111)<110>#12 ------------------------------
            Case "(111)<110>"
                ' Four {111} planes with three <110> directions each, grouped by plane, so rows 0
                ' to 2 share (1 1 -1). In every cubic row the direction lies in its plane, so h*u
                ' + k*v + l*w = 0. For row 0 that is 1*0 + 1*1 + (-1)*1 = 0, and new cubic rows
                ' should keep this.
                nbsystemdeglisse_local = 12
                ' ReDim bounds are inclusive, so this gives rows 0 to 12 and columns 0 to 11. Only
                ' rows 0 to 11 and columns 1 to 10 are filled. Row 12, column 0 and column 11 stay
                ' Nothing, and the copy loop reads neither row 12 nor column 11. Every case sizes
                ' ssgl the same way from its own count.
                ReDim ssgl(nbsystemdeglisse_local, 11)

                ' Each matched case writes this label, so after several calls it reports the
                ' symmetry of the last matched family only, never a combination of the families
                ' added so far.
                Label_lasym.Text = "Cubic"

                ' Every slip case sets False explicitly and every case whose name ends in "Twin"
                ' sets True, so the value that reaches the counter update at the end is fixed by
                ' the matched case alone.
                is_twin = False
                ' Each row uses columns 1 to 10 in a fixed order: "(", three plane indices, ")",
                ' "<", three direction indices, ">". A new row must keep this order and fill all
                ' ten columns, because the grid layout and the string built at the end both depend
                ' on it.
                ssgl(0, 1) = "("
                ssgl(0, 2) = "1"
                ssgl(0, 3) = "1"
                ssgl(0, 4) = "-1"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ' Direction <0 1 1> comes back in row 6 under plane (1 -1 1). In this case each of
                ' the six <110> directions sits under exactly two of the four planes: <1 0 1> in
                ' rows 1 and 4, <1 -1 0> in rows 2 and 11, <0 1 -1> in rows 3 and 9, <1 1 0> in
                ' rows 5 and 8, and <1 0 -1> in rows 7 and 10.
                ssgl(0, 7) = "0"
                ssgl(0, 8) = "1"
                ssgl(0, 9) = "1"
                ssgl(0, 10) = ">"

                ' Row 1 keeps plane (1 1 -1) and checks as 1*1 + 1*0 + (-1)*1 = 0.
                ssgl(1, 1) = "("
                ssgl(1, 2) = "1"
                ssgl(1, 3) = "1"
                ssgl(1, 4) = "-1"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "1"
                ssgl(1, 8) = "0"
                ssgl(1, 9) = "1"
                ssgl(1, 10) = ">"

                ' Row 2 closes the first plane block with 1*1 + 1*(-1) + (-1)*0 = 0. Plane (1 1
                ' -1) therefore carries <0 1 1>, <1 0 1> and <1 -1 0>.
                ssgl(2, 1) = "("
                ssgl(2, 2) = "1"
                ssgl(2, 3) = "1"
                ssgl(2, 4) = "-1"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "1"
                ssgl(2, 8) = "-1"
                ssgl(2, 9) = "0"
                ssgl(2, 10) = ">"

                ' Row 3 opens the second plane block, (1 -1 -1), and checks as 1*0 + (-1)*1 +
                ' (-1)*(-1) = 0. Rows 3 to 5 all keep this plane.
                ssgl(3, 1) = "("
                ssgl(3, 2) = "1"
                ssgl(3, 3) = "-1"
                ssgl(3, 4) = "-1"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "0"
                ssgl(3, 8) = "1"
                ssgl(3, 9) = "-1"
                ssgl(3, 10) = ">"

                ' Row 4 checks as 1*1 + (-1)*0 + (-1)*1 = 0.
                ssgl(4, 1) = "("
                ssgl(4, 2) = "1"
                ssgl(4, 3) = "-1"
                ssgl(4, 4) = "-1"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "1"
                ssgl(4, 8) = "0"
                ssgl(4, 9) = "1"
                ssgl(4, 10) = ">"

                ssgl(5, 1) = "("
                ssgl(5, 2) = "1"
                ssgl(5, 3) = "-1"
                ssgl(5, 4) = "-1"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "1"
                ssgl(5, 8) = "1"
                ssgl(5, 9) = "0"
                ssgl(5, 10) = ">"

                ' Row 6 opens the third block, with plane (1 -1 1): 1*0 + (-1)*1 + 1*1 = 0.
                ssgl(6, 1) = "("
                ssgl(6, 2) = "1"
                ssgl(6, 3) = "-1"
                ssgl(6, 4) = "1"
                ssgl(6, 5) = ")"
                ssgl(6, 6) = "<"
                ssgl(6, 7) = "0"
                ssgl(6, 8) = "1"
                ssgl(6, 9) = "1"
                ssgl(6, 10) = ">"

                ssgl(7, 1) = "("
                ssgl(7, 2) = "1"
                ssgl(7, 3) = "-1"
                ssgl(7, 4) = "1"
                ssgl(7, 5) = ")"
                ssgl(7, 6) = "<"
                ssgl(7, 7) = "1"
                ssgl(7, 8) = "0"
                ssgl(7, 9) = "-1"
                ssgl(7, 10) = ">"

                ssgl(8, 1) = "("
                ssgl(8, 2) = "1"
                ssgl(8, 3) = "-1"
                ssgl(8, 4) = "1"
                ssgl(8, 5) = ")"
                ssgl(8, 6) = "<"
                ssgl(8, 7) = "1"
                ssgl(8, 8) = "1"
                ssgl(8, 9) = "0"
                ssgl(8, 10) = ">"

                ' Rows 9 to 11 form the last block, with plane (1 1 1). Row 9 checks as 1*0 + 1*1
                ' + 1*(-1) = 0.
                ssgl(9, 1) = "("
                ssgl(9, 2) = "1"
                ssgl(9, 3) = "1"
                ssgl(9, 4) = "1"
                ssgl(9, 5) = ")"
                ssgl(9, 6) = "<"
                ssgl(9, 7) = "0"
                ssgl(9, 8) = "1"
                ssgl(9, 9) = "-1"
                ssgl(9, 10) = ">"

                ssgl(10, 1) = "("
                ssgl(10, 2) = "1"
                ssgl(10, 3) = "1"
                ssgl(10, 4) = "1"
                ssgl(10, 5) = ")"
                ssgl(10, 6) = "<"
                ssgl(10, 7) = "1"
                ssgl(10, 8) = "0"
                ssgl(10, 9) = "-1"
                ssgl(10, 10) = ">"

                ' Row 11 is the highest row written in this case and checks as 1*1 + 1*(-1) + 1*0
                ' = 0. Its stored string becomes "(111)<1-10>".
                ssgl(11, 1) = "("
                ssgl(11, 2) = "1"
                ssgl(11, 3) = "1"
                ssgl(11, 4) = "1"
                ssgl(11, 5) = ")"
                ssgl(11, 6) = "<"
                ssgl(11, 7) = "1"
                ssgl(11, 8) = "-1"
                ssgl(11, 9) = "0"
                ssgl(11, 10) = ">"
                '------------#2-----(111)<112>#12 segmented + 3 mixed------------------------------
            Case "(111)<112>"
                ' Same four {111} planes and the same plane order as the previous case, now each
                ' with three <112> directions. Row 0 checks as 1*(-2) + 1*1 + (-1)*(-1) = 0, and
                ' row 1 as 1 + 1 - 2 = 0.
                nbsystemdeglisse_local = 12
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Cubic"

                is_twin = False
                ssgl(0, 1) = "("
                ssgl(0, 2) = "1"
                ssgl(0, 3) = "1"
                ssgl(0, 4) = "-1"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ' Row 0's direction reads -2, 1, -1. Every direction in this case has one entry of
                ' size 2 and two of size 1, and the string built later for this row is
                ' "(11-1)<-21-1>".
                ssgl(0, 7) = "-2"
                ssgl(0, 8) = "1"
                ssgl(0, 9) = "-1"
                ssgl(0, 10) = ">"

                ssgl(1, 1) = "("
                ssgl(1, 2) = "1"
                ssgl(1, 3) = "1"
                ssgl(1, 4) = "-1"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "1"
                ssgl(1, 8) = "1"
                ssgl(1, 9) = "2"
                ssgl(1, 10) = ">"

                ' Row 2 checks as 1*(-1) + 1*2 + (-1)*1 = 0, which completes the three directions
                ' of plane (1 1 -1).
                ssgl(2, 1) = "("
                ssgl(2, 2) = "1"
                ssgl(2, 3) = "1"
                ssgl(2, 4) = "-1"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "-1"
                ssgl(2, 8) = "2"
                ssgl(2, 9) = "1"
                ssgl(2, 10) = ">"

                ' Row 3 starts plane (1 -1 -1): 1*(-2) + (-1)*(-1) + (-1)*(-1) = -2 + 1 + 1 = 0.
                ssgl(3, 1) = "("
                ssgl(3, 2) = "1"
                ssgl(3, 3) = "-1"
                ssgl(3, 4) = "-1"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "-2"
                ssgl(3, 8) = "-1"
                ssgl(3, 9) = "-1"
                ssgl(3, 10) = ">"

                ' Row 4 checks as 1*1 + (-1)*(-1) + (-1)*2 = 1 + 1 - 2 = 0.
                ssgl(4, 1) = "("
                ssgl(4, 2) = "1"
                ssgl(4, 3) = "-1"
                ssgl(4, 4) = "-1"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "1"
                ssgl(4, 8) = "-1"
                ssgl(4, 9) = "2"
                ssgl(4, 10) = ">"

                ssgl(5, 1) = "("
                ssgl(5, 2) = "1"
                ssgl(5, 3) = "-1"
                ssgl(5, 4) = "-1"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "-1"
                ssgl(5, 8) = "-2"
                ssgl(5, 9) = "1"
                ssgl(5, 10) = ">"

                ' Row 6 starts plane (1 -1 1): 1*(-2) + (-1)*(-1) + 1*1 = 0.
                ssgl(6, 1) = "("
                ssgl(6, 2) = "1"
                ssgl(6, 3) = "-1"
                ssgl(6, 4) = "1"
                ssgl(6, 5) = ")"
                ssgl(6, 6) = "<"
                ssgl(6, 7) = "-2"
                ssgl(6, 8) = "-1"
                ssgl(6, 9) = "1"
                ssgl(6, 10) = ">"

                ssgl(7, 1) = "("
                ssgl(7, 2) = "1"
                ssgl(7, 3) = "-1"
                ssgl(7, 4) = "1"
                ssgl(7, 5) = ")"
                ssgl(7, 6) = "<"
                ssgl(7, 7) = "1"
                ssgl(7, 8) = "-1"
                ssgl(7, 9) = "-2"
                ssgl(7, 10) = ">"

                ' Row 8 checks as 1*(-1) + (-1)*(-2) + 1*(-1) = -1 + 2 - 1 = 0.
                ssgl(8, 1) = "("
                ssgl(8, 2) = "1"
                ssgl(8, 3) = "-1"
                ssgl(8, 4) = "1"
                ssgl(8, 5) = ")"
                ssgl(8, 6) = "<"
                ssgl(8, 7) = "-1"
                ssgl(8, 8) = "-2"
                ssgl(8, 9) = "-1"
                ssgl(8, 10) = ">"

                ' Row 9 starts plane (1 1 1), paired with <-2 1 1>: -2 + 1 + 1 = 0. The plane
                ' blocks here follow the same order as in (111)<110>.
                ssgl(9, 1) = "("
                ssgl(9, 2) = "1"
                ssgl(9, 3) = "1"
                ssgl(9, 4) = "1"
                ssgl(9, 5) = ")"
                ssgl(9, 6) = "<"
                ssgl(9, 7) = "-2"
                ssgl(9, 8) = "1"
                ssgl(9, 9) = "1"
                ssgl(9, 10) = ">"

                ssgl(10, 1) = "("
                ssgl(10, 2) = "1"
                ssgl(10, 3) = "1"
                ssgl(10, 4) = "1"
                ssgl(10, 5) = ")"
                ssgl(10, 6) = "<"
                ssgl(10, 7) = "1"
                ssgl(10, 8) = "1"
                ssgl(10, 9) = "-2"
                ssgl(10, 10) = ">"

                ' Row 11 is the last row: 1*(-1) + 1*2 + 1*(-1) = 0. Its stored string is
                ' "(111)<-12-1>".
                ssgl(11, 1) = "("
                ssgl(11, 2) = "1"
                ssgl(11, 3) = "1"
                ssgl(11, 4) = "1"
                ssgl(11, 5) = ")"
                ssgl(11, 6) = "<"
                ssgl(11, 7) = "-1"
                ssgl(11, 8) = "2"
                ssgl(11, 9) = "-1"
                ssgl(11, 10) = ">"
            ' Six systems here mean that the copy loop adds six grid rows and that nb_tot_SS grows
            ' by 6 for this family.
            Case "(100)<110>"
                '------------#3-----(100)<110>#6 ------------------------------
                nbsystemdeglisse_local = 6
                ' Three {100} planes with two <110> directions each. Rows 0 and 1 share (1 0 0),
                ' with <0 1 1> and <0 1 -1>, and each direction has a zero where its plane has its
                ' one.
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Cubic"

                is_twin = False
                ssgl(0, 1) = "("
                ssgl(0, 2) = "1"
                ssgl(0, 3) = "0"
                ssgl(0, 4) = "0"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "0"
                ssgl(0, 8) = "1"
                ssgl(0, 9) = "1"
                ssgl(0, 10) = ">"

                ssgl(1, 1) = "("
                ssgl(1, 2) = "1"
                ssgl(1, 3) = "0"
                ssgl(1, 4) = "0"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "0"
                ssgl(1, 8) = "1"
                ssgl(1, 9) = "-1"
                ssgl(1, 10) = ">"

                ' Rows 2 and 3 share plane (0 1 0), with <1 0 1> and <1 0 -1>. Rows 4 and 5 share
                ' (0 0 1), with <1 1 0> and <1 -1 0>.
                ssgl(2, 1) = "("
                ssgl(2, 2) = "0"
                ssgl(2, 3) = "1"
                ssgl(2, 4) = "0"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "1"
                ssgl(2, 8) = "0"
                ssgl(2, 9) = "1"
                ssgl(2, 10) = ">"

                ' Row 3 checks as 0*1 + 1*0 + 0*(-1) = 0. Its string is "(010)<10-1>".
                ssgl(3, 1) = "("
                ssgl(3, 2) = "0"
                ssgl(3, 3) = "1"
                ssgl(3, 4) = "0"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "1"
                ssgl(3, 8) = "0"
                ssgl(3, 9) = "-1"
                ssgl(3, 10) = ">"

                ' Row 5, which follows, is the last one written in this seven-row array, so rows 0
                ' to 5 are the ones copied to the grid.
                ssgl(4, 1) = "("
                ssgl(4, 2) = "0"
                ssgl(4, 3) = "0"
                ssgl(4, 4) = "1"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "1"
                ssgl(4, 8) = "1"
                ssgl(4, 9) = "0"
                ssgl(4, 10) = ">"

                ssgl(5, 1) = "("
                ssgl(5, 2) = "0"
                ssgl(5, 3) = "0"
                ssgl(5, 4) = "1"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "1"
                ssgl(5, 8) = "-1"
                ssgl(5, 9) = "0"
                ssgl(5, 10) = ">"

                '------------#4-----(110)<110>#6 ------------------------------
            Case "(110)<110>"
                ' Six distinct {110} planes, one <110> direction each, and no plane is repeated.
                ' Row 0 pairs (1 -1 0) with <1 1 0>, which gives 1 - 1 + 0 = 0.
                nbsystemdeglisse_local = 6
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Cubic"

                is_twin = False
                ssgl(0, 1) = "("
                ssgl(0, 2) = "1"
                ssgl(0, 3) = "-1"
                ssgl(0, 4) = "0"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "1"
                ssgl(0, 8) = "1"
                ssgl(0, 9) = "0"
                ssgl(0, 10) = ">"

                ' Row 1 checks as 0*0 + 1*1 + (-1)*1 = 0.
                ssgl(1, 1) = "("
                ssgl(1, 2) = "0"
                ssgl(1, 3) = "1"
                ssgl(1, 4) = "-1"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "0"
                ssgl(1, 8) = "1"
                ssgl(1, 9) = "1"
                ssgl(1, 10) = ">"

                ' Row 2 checks as (-1)*1 + 0*0 + 1*1 = 0.
                ssgl(2, 1) = "("
                ssgl(2, 2) = "-1"
                ssgl(2, 3) = "0"
                ssgl(2, 4) = "1"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "1"
                ssgl(2, 8) = "0"
                ssgl(2, 9) = "1"
                ssgl(2, 10) = ">"

                ' Rows 3 to 5 swap the plane and direction of rows 0 to 2. Row 3, (1 1 0)<1 -1 0>,
                ' is row 0, (1 -1 0)<1 1 0>, with the two index sets exchanged, and rows 4 and 5
                ' do the same for rows 1 and 2.
                ssgl(3, 1) = "("
                ssgl(3, 2) = "1"
                ssgl(3, 3) = "1"
                ssgl(3, 4) = "0"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "1"
                ssgl(3, 8) = "-1"
                ssgl(3, 9) = "0"
                ssgl(3, 10) = ">"

                ssgl(4, 1) = "("
                ssgl(4, 2) = "0"
                ssgl(4, 3) = "1"
                ssgl(4, 4) = "1"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "0"
                ssgl(4, 8) = "1"
                ssgl(4, 9) = "-1"
                ssgl(4, 10) = ">"

                ' Row 5 checks as 1*(-1) + 0*0 + 1*1 = 0, and its stored string is "(101)<-101>".
                ssgl(5, 1) = "("
                ssgl(5, 2) = "1"
                ssgl(5, 3) = "0"
                ssgl(5, 4) = "1"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "-1"
                ssgl(5, 8) = "0"
                ssgl(5, 9) = "1"
                ssgl(5, 10) = ">"

                '------------#5-----(110)<100>#6 ------------------------------
            Case "(110)<100>"
                ' Same six {110} planes in the same order as the previous case, each now paired
                ' with the one <100> axis it contains. For example, (1 -1 0) goes with <0 0 1> and
                ' (0 1 -1) with <1 0 0>.
                nbsystemdeglisse_local = 6
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Cubic"

                is_twin = False
                ' Each <100> axis is used by two planes: <0 0 1> in rows 0 and 3, <1 0 0> in rows
                ' 1 and 4, and <0 1 0> in rows 2 and 5.
                ssgl(0, 1) = "("
                ssgl(0, 2) = "1"
                ssgl(0, 3) = "-1"
                ssgl(0, 4) = "0"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "0"
                ssgl(0, 8) = "0"
                ssgl(0, 9) = "1"
                ssgl(0, 10) = ">"

                ' Row 1 checks as 0*1 + 1*0 + (-1)*0 = 0.
                ssgl(1, 1) = "("
                ssgl(1, 2) = "0"
                ssgl(1, 3) = "1"
                ssgl(1, 4) = "-1"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "1"
                ssgl(1, 8) = "0"
                ssgl(1, 9) = "0"
                ssgl(1, 10) = ">"

                ' Row 2 checks as (-1)*0 + 0*1 + 1*0 = 0.
                ssgl(2, 1) = "("
                ssgl(2, 2) = "-1"
                ssgl(2, 3) = "0"
                ssgl(2, 4) = "1"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "0"
                ssgl(2, 8) = "1"
                ssgl(2, 9) = "0"
                ssgl(2, 10) = ">"

                ssgl(3, 1) = "("
                ssgl(3, 2) = "1"
                ssgl(3, 3) = "1"
                ssgl(3, 4) = "0"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "0"
                ssgl(3, 8) = "0"
                ssgl(3, 9) = "1"
                ssgl(3, 10) = ">"

                ssgl(4, 1) = "("
                ssgl(4, 2) = "0"
                ssgl(4, 3) = "1"
                ssgl(4, 4) = "1"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "1"
                ssgl(4, 8) = "0"
                ssgl(4, 9) = "0"
                ssgl(4, 10) = ">"

                ' The last row pairs (1 0 1) with <0 1 0>, which gives "(101)<010>" in
                ' tab_slip_system_string.
                ssgl(5, 1) = "("
                ssgl(5, 2) = "1"
                ssgl(5, 3) = "0"
                ssgl(5, 4) = "1"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "0"
                ssgl(5, 8) = "1"
                ssgl(5, 9) = "0"
                ssgl(5, 10) = ">"

                '------------#6-----(110)<111>#12 ------------------------------
            Case "(110)<111>"
                ' Grouped by direction rather than by plane. Rows 0 to 2 share <1 1 -1>, each on a
                ' different {110} plane, and the four <111> directions fill the four blocks of
                ' three. Row 3 checks as 0*1 + 1*(-1) + (-1)*(-1) = 0.
                nbsystemdeglisse_local = 12
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Cubic"

                is_twin = False
                ' Row 0 checks as 0*1 + 1*1 + 1*(-1) = 0.
                ssgl(0, 1) = "("
                ssgl(0, 2) = "0"
                ssgl(0, 3) = "1"
                ssgl(0, 4) = "1"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "1"
                ssgl(0, 8) = "1"
                ssgl(0, 9) = "-1"
                ssgl(0, 10) = ">"

                ' Row 1 checks as 1*1 + 0*1 + 1*(-1) = 0.
                ssgl(1, 1) = "("
                ssgl(1, 2) = "1"
                ssgl(1, 3) = "0"
                ssgl(1, 4) = "1"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "1"
                ssgl(1, 8) = "1"
                ssgl(1, 9) = "-1"
                ssgl(1, 10) = ">"

                ssgl(2, 1) = "("
                ssgl(2, 2) = "1"
                ssgl(2, 3) = "-1"
                ssgl(2, 4) = "0"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "1"
                ssgl(2, 8) = "1"
                ssgl(2, 9) = "-1"
                ssgl(2, 10) = ">"

                ssgl(3, 1) = "("
                ssgl(3, 2) = "0"
                ssgl(3, 3) = "1"
                ssgl(3, 4) = "-1"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "1"
                ssgl(3, 8) = "-1"
                ssgl(3, 9) = "-1"
                ssgl(3, 10) = ">"

                ' Each {110} plane is used twice across the direction blocks: (0 1 1) in rows 0
                ' and 6, (1 0 1) in rows 1 and 4, (1 -1 0) in rows 2 and 11, (0 1 -1) in rows 3
                ' and 9, (1 1 0) in rows 5 and 8, and (1 0 -1) in rows 7 and 10.
                ssgl(4, 1) = "("
                ssgl(4, 2) = "1"
                ssgl(4, 3) = "0"
                ssgl(4, 4) = "1"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "1"
                ssgl(4, 8) = "-1"
                ssgl(4, 9) = "-1"
                ssgl(4, 10) = ">"

                ssgl(5, 1) = "("
                ssgl(5, 2) = "1"
                ssgl(5, 3) = "1"
                ssgl(5, 4) = "0"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "1"
                ssgl(5, 8) = "-1"
                ssgl(5, 9) = "-1"
                ssgl(5, 10) = ">"

                ' Row 6 starts the third direction block, <1 -1 1>: 0*1 + 1*(-1) + 1*1 = 0.
                ssgl(6, 1) = "("
                ssgl(6, 2) = "0"
                ssgl(6, 3) = "1"
                ssgl(6, 4) = "1"
                ssgl(6, 5) = ")"
                ssgl(6, 6) = "<"
                ssgl(6, 7) = "1"
                ssgl(6, 8) = "-1"
                ssgl(6, 9) = "1"
                ssgl(6, 10) = ">"

                ssgl(7, 1) = "("
                ssgl(7, 2) = "1"
                ssgl(7, 3) = "0"
                ssgl(7, 4) = "-1"
                ssgl(7, 5) = ")"
                ssgl(7, 6) = "<"
                ssgl(7, 7) = "1"
                ssgl(7, 8) = "-1"
                ssgl(7, 9) = "1"
                ssgl(7, 10) = ">"

                ssgl(8, 1) = "("
                ssgl(8, 2) = "1"
                ssgl(8, 3) = "1"
                ssgl(8, 4) = "0"
                ssgl(8, 5) = ")"
                ssgl(8, 6) = "<"
                ssgl(8, 7) = "1"
                ssgl(8, 8) = "-1"
                ssgl(8, 9) = "1"
                ssgl(8, 10) = ">"

                ' Row 9 starts the last block, <1 1 1>: 0*1 + 1*1 + (-1)*1 = 0.
                ssgl(9, 1) = "("
                ssgl(9, 2) = "0"
                ssgl(9, 3) = "1"
                ssgl(9, 4) = "-1"
                ssgl(9, 5) = ")"
                ssgl(9, 6) = "<"
                ssgl(9, 7) = "1"
                ssgl(9, 8) = "1"
                ssgl(9, 9) = "1"
                ssgl(9, 10) = ">"

                ' Row 10 checks as 1*1 + 0*1 + (-1)*1 = 0.
                ssgl(10, 1) = "("
                ssgl(10, 2) = "1"
                ssgl(10, 3) = "0"
                ssgl(10, 4) = "-1"
                ssgl(10, 5) = ")"
                ssgl(10, 6) = "<"
                ssgl(10, 7) = "1"
                ssgl(10, 8) = "1"
                ssgl(10, 9) = "1"
                ssgl(10, 10) = ">"

                ssgl(11, 1) = "("
                ssgl(11, 2) = "1"
                ssgl(11, 3) = "-1"
                ssgl(11, 4) = "0"
                ssgl(11, 5) = ")"
                ssgl(11, 6) = "<"
                ssgl(11, 7) = "1"
                ssgl(11, 8) = "1"
                ssgl(11, 9) = "1"
                ssgl(11, 10) = ">"

                '------------#8-----(112)<111>#12 ------------------------------
            Case "(112)<111>"
                ' Also grouped by direction in blocks of three, with three {112} planes for each
                ' <111> direction. Row 1 checks as 1*1 + (-2)*1 + (-1)*(-1) = 0.
                nbsystemdeglisse_local = 12
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Cubic"

                is_twin = False
                ' Row 0 checks as 2*1 + (-1)*1 + 1*(-1) = 0. Rows 0 to 2 all use <1 1 -1>.
                ssgl(0, 1) = "("
                ssgl(0, 2) = "2"
                ssgl(0, 3) = "-1"
                ssgl(0, 4) = "1"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "1"
                ssgl(0, 8) = "1"
                ssgl(0, 9) = "-1"
                ssgl(0, 10) = ">"

                ssgl(1, 1) = "("
                ssgl(1, 2) = "1"
                ssgl(1, 3) = "-2"
                ssgl(1, 4) = "-1"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "1"
                ssgl(1, 8) = "1"
                ssgl(1, 9) = "-1"
                ssgl(1, 10) = ">"

                ssgl(2, 1) = "("
                ssgl(2, 2) = "1"
                ssgl(2, 3) = "1"
                ssgl(2, 4) = "2"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "1"
                ssgl(2, 8) = "1"
                ssgl(2, 9) = "-1"
                ssgl(2, 10) = ">"

                ' Row 3 starts the <1 -1 -1> block: 2*1 + 1*(-1) + 1*(-1) = 0.
                ssgl(3, 1) = "("
                ssgl(3, 2) = "2"
                ssgl(3, 3) = "1"
                ssgl(3, 4) = "1"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "1"
                ssgl(3, 8) = "-1"
                ssgl(3, 9) = "-1"
                ssgl(3, 10) = ">"

                ' Row 4 checks as 1*1 + 2*(-1) + (-1)*(-1) = 1 - 2 + 1 = 0.
                ssgl(4, 1) = "("
                ssgl(4, 2) = "1"
                ssgl(4, 3) = "2"
                ssgl(4, 4) = "-1"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "1"
                ssgl(4, 8) = "-1"
                ssgl(4, 9) = "-1"
                ssgl(4, 10) = ">"

                ssgl(5, 1) = "("
                ssgl(5, 2) = "1"
                ssgl(5, 3) = "-1"
                ssgl(5, 4) = "2"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "1"
                ssgl(5, 8) = "-1"
                ssgl(5, 9) = "-1"
                ssgl(5, 10) = ">"

                ' Row 6 starts the <1 -1 1> block: 2*1 + 1*(-1) + (-1)*1 = 0.
                ssgl(6, 1) = "("
                ssgl(6, 2) = "2"
                ssgl(6, 3) = "1"
                ssgl(6, 4) = "-1"
                ssgl(6, 5) = ")"
                ssgl(6, 6) = "<"
                ssgl(6, 7) = "1"
                ssgl(6, 8) = "-1"
                ssgl(6, 9) = "1"
                ssgl(6, 10) = ">"

                ssgl(7, 1) = "("
                ssgl(7, 2) = "1"
                ssgl(7, 3) = "2"
                ssgl(7, 4) = "1"
                ssgl(7, 5) = ")"
                ssgl(7, 6) = "<"
                ssgl(7, 7) = "1"
                ssgl(7, 8) = "-1"
                ssgl(7, 9) = "1"
                ssgl(7, 10) = ">"

                ssgl(8, 1) = "("
                ssgl(8, 2) = "1"
                ssgl(8, 3) = "-1"
                ssgl(8, 4) = "-2"
                ssgl(8, 5) = ")"
                ssgl(8, 6) = "<"
                ssgl(8, 7) = "1"
                ssgl(8, 8) = "-1"
                ssgl(8, 9) = "1"
                ssgl(8, 10) = ">"

                ' Row 9 starts the <1 1 1> block: 2 - 1 - 1 = 0. Unlike (110)<111>, none of the
                ' twelve planes in this case is repeated.
                ssgl(9, 1) = "("
                ssgl(9, 2) = "2"
                ssgl(9, 3) = "-1"
                ssgl(9, 4) = "-1"
                ssgl(9, 5) = ")"
                ssgl(9, 6) = "<"
                ssgl(9, 7) = "1"
                ssgl(9, 8) = "1"
                ssgl(9, 9) = "1"
                ssgl(9, 10) = ">"

                ssgl(10, 1) = "("
                ssgl(10, 2) = "1"
                ssgl(10, 3) = "-2"
                ssgl(10, 4) = "1"
                ssgl(10, 5) = ")"
                ssgl(10, 6) = "<"
                ssgl(10, 7) = "1"
                ssgl(10, 8) = "1"
                ssgl(10, 9) = "1"
                ssgl(10, 10) = ">"

                ' Row 11 checks as 1 + 1 - 2 = 0, and its stored string is "(11-2)<111>".
                ssgl(11, 1) = "("
                ssgl(11, 2) = "1"
                ssgl(11, 3) = "1"
                ssgl(11, 4) = "-2"
                ssgl(11, 5) = ")"
                ssgl(11, 6) = "<"
                ssgl(11, 7) = "1"
                ssgl(11, 8) = "1"
                ssgl(11, 9) = "1"
                ssgl(11, 10) = ">"
                '------------#9-----(123)<111>#24------------------------------
            Case "(123)<111>", "(321)<111>"
                ' Both labels lead to the same 24 rows. Planes come in blocks of four sign
                ' variants of one index order: rows 0 to 3 are 123, rows 4 to 7 are 132, and then
                ' come 231, 213, 312 and 321. Row 0 checks as 1 + 2 - 3 = 0, and row 23 as -3 + 2
                ' + 1 = 0.
                nbsystemdeglisse_local = 24
                ' With 24 systems the array runs from row 0 to row 24. No other case fills rows 12
                ' to 23, so this is the only family that adds 24 grid rows in one call.
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Cubic"

                is_twin = False
                ' Within each block of four the plane's sign pattern is fixed: no minus sign, then
                ' a minus on the third, the second and the first index. Rows 0 to 3 are therefore
                ' (1 2 3), (1 2 -3), (1 -2 3) and (-1 2 3).
                ssgl(0, 1) = "("
                ssgl(0, 2) = "1"
                ssgl(0, 3) = "2"
                ssgl(0, 4) = "3"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "1"
                ssgl(0, 8) = "1"
                ssgl(0, 9) = "-1"
                ssgl(0, 10) = ">"

                ' Each block of four uses each <111> direction once, so across the case every
                ' direction appears six times. For example, <1 1 1> sits in rows 1, 6, 10, 13, 19
                ' and 23.
                ssgl(1, 1) = "("
                ssgl(1, 2) = "1"
                ssgl(1, 3) = "2"
                ssgl(1, 4) = "-3"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "1"
                ssgl(1, 8) = "1"
                ssgl(1, 9) = "1"
                ssgl(1, 10) = ">"

                ' Row 2 checks as 1*(-1) + (-2)*1 + 3*1 = 0.
                ssgl(2, 1) = "("
                ssgl(2, 2) = "1"
                ssgl(2, 3) = "-2"
                ssgl(2, 4) = "3"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "-1"
                ssgl(2, 8) = "1"
                ssgl(2, 9) = "1"
                ssgl(2, 10) = ">"

                ssgl(3, 1) = "("
                ssgl(3, 2) = "-1"
                ssgl(3, 3) = "2"
                ssgl(3, 4) = "3"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "1"
                ssgl(3, 8) = "-1"
                ssgl(3, 9) = "1"
                ssgl(3, 10) = ">"

                ' Row 4 starts the 132 block: 1*1 + 3*(-1) + 2*1 = 0.
                ssgl(4, 1) = "("
                ssgl(4, 2) = "1"
                ssgl(4, 3) = "3"
                ssgl(4, 4) = "2"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "1"
                ssgl(4, 8) = "-1"
                ssgl(4, 9) = "1"
                ssgl(4, 10) = ">"

                ssgl(5, 1) = "("
                ssgl(5, 2) = "1"
                ssgl(5, 3) = "3"
                ssgl(5, 4) = "-2"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "-1"
                ssgl(5, 8) = "1"
                ssgl(5, 9) = "1"
                ssgl(5, 10) = ">"

                ' Row 6 checks as 1*1 + (-3)*1 + 2*1 = 0.
                ssgl(6, 1) = "("
                ssgl(6, 2) = "1"
                ssgl(6, 3) = "-3"
                ssgl(6, 4) = "2"
                ssgl(6, 5) = ")"
                ssgl(6, 6) = "<"
                ssgl(6, 7) = "1"
                ssgl(6, 8) = "1"
                ssgl(6, 9) = "1"
                ssgl(6, 10) = ">"

                ssgl(7, 1) = "("
                ssgl(7, 2) = "-1"
                ssgl(7, 3) = "3"
                ssgl(7, 4) = "2"
                ssgl(7, 5) = ")"
                ssgl(7, 6) = "<"
                ssgl(7, 7) = "1"
                ssgl(7, 8) = "1"
                ssgl(7, 9) = "-1"
                ssgl(7, 10) = ">"

                ' Row 8 starts the 231 block: 2*1 + 3*(-1) + 1*1 = 0.
                ssgl(8, 1) = "("
                ssgl(8, 2) = "2"
                ssgl(8, 3) = "3"
                ssgl(8, 4) = "1"
                ssgl(8, 5) = ")"
                ssgl(8, 6) = "<"
                ssgl(8, 7) = "1"
                ssgl(8, 8) = "-1"
                ssgl(8, 9) = "1"
                ssgl(8, 10) = ">"

                ssgl(9, 1) = "("
                ssgl(9, 2) = "2"
                ssgl(9, 3) = "3"
                ssgl(9, 4) = "-1"
                ssgl(9, 5) = ")"
                ssgl(9, 6) = "<"
                ssgl(9, 7) = "-1"
                ssgl(9, 8) = "1"
                ssgl(9, 9) = "1"
                ssgl(9, 10) = ">"

                ssgl(10, 1) = "("
                ssgl(10, 2) = "2"
                ssgl(10, 3) = "-3"
                ssgl(10, 4) = "1"
                ssgl(10, 5) = ")"
                ssgl(10, 6) = "<"
                ssgl(10, 7) = "1"
                ssgl(10, 8) = "1"
                ssgl(10, 9) = "1"
                ssgl(10, 10) = ">"

                ssgl(11, 1) = "("
                ssgl(11, 2) = "-2"
                ssgl(11, 3) = "3"
                ssgl(11, 4) = "1"
                ssgl(11, 5) = ")"
                ssgl(11, 6) = "<"
                ssgl(11, 7) = "1"
                ssgl(11, 8) = "1"
                ssgl(11, 9) = "-1"
                ssgl(11, 10) = ">"

                ' Row 12 starts the 213 block: 2*1 + 1*1 + 3*(-1) = 0. It is stored as
                ' "(213)<11-1>".
                ssgl(12, 1) = "("
                ssgl(12, 2) = "2"
                ssgl(12, 3) = "1"
                ssgl(12, 4) = "3"
                ssgl(12, 5) = ")"
                ssgl(12, 6) = "<"
                ssgl(12, 7) = "1"
                ssgl(12, 8) = "1"
                ssgl(12, 9) = "-1"
                ssgl(12, 10) = ">"

                ssgl(13, 1) = "("
                ssgl(13, 2) = "2"
                ssgl(13, 3) = "1"
                ssgl(13, 4) = "-3"
                ssgl(13, 5) = ")"
                ssgl(13, 6) = "<"
                ssgl(13, 7) = "1"
                ssgl(13, 8) = "1"
                ssgl(13, 9) = "1"
                ssgl(13, 10) = ">"

                ' Row 14 checks as 2*(-1) + (-1)*1 + 3*1 = 0.
                ssgl(14, 1) = "("
                ssgl(14, 2) = "2"
                ssgl(14, 3) = "-1"
                ssgl(14, 4) = "3"
                ssgl(14, 5) = ")"
                ssgl(14, 6) = "<"
                ssgl(14, 7) = "-1"
                ssgl(14, 8) = "1"
                ssgl(14, 9) = "1"
                ssgl(14, 10) = ">"

                ssgl(15, 1) = "("
                ssgl(15, 2) = "-2"
                ssgl(15, 3) = "1"
                ssgl(15, 4) = "3"
                ssgl(15, 5) = ")"
                ssgl(15, 6) = "<"
                ssgl(15, 7) = "1"
                ssgl(15, 8) = "-1"
                ssgl(15, 9) = "1"
                ssgl(15, 10) = ">"

                ' Row 16 starts the 312 block: 3*(-1) + 1*1 + 2*1 = 0.
                ssgl(16, 1) = "("
                ssgl(16, 2) = "3"
                ssgl(16, 3) = "1"
                ssgl(16, 4) = "2"
                ssgl(16, 5) = ")"
                ssgl(16, 6) = "<"
                ssgl(16, 7) = "-1"
                ssgl(16, 8) = "1"
                ssgl(16, 9) = "1"
                ssgl(16, 10) = ">"

                ssgl(17, 1) = "("
                ssgl(17, 2) = "3"
                ssgl(17, 3) = "1"
                ssgl(17, 4) = "-2"
                ssgl(17, 5) = ")"
                ssgl(17, 6) = "<"
                ssgl(17, 7) = "1"
                ssgl(17, 8) = "-1"
                ssgl(17, 9) = "1"
                ssgl(17, 10) = ">"

                ssgl(18, 1) = "("
                ssgl(18, 2) = "3"
                ssgl(18, 3) = "-1"
                ssgl(18, 4) = "2"
                ssgl(18, 5) = ")"
                ssgl(18, 6) = "<"
                ssgl(18, 7) = "1"
                ssgl(18, 8) = "1"
                ssgl(18, 9) = "-1"
                ssgl(18, 10) = ">"

                ssgl(19, 1) = "("
                ssgl(19, 2) = "-3"
                ssgl(19, 3) = "1"
                ssgl(19, 4) = "2"
                ssgl(19, 5) = ")"
                ssgl(19, 6) = "<"
                ssgl(19, 7) = "1"
                ssgl(19, 8) = "1"
                ssgl(19, 9) = "1"
                ssgl(19, 10) = ">"

                ' Row 20 starts the 321 block: 3*(-1) + 2*1 + 1*1 = 0.
                ssgl(20, 1) = "("
                ssgl(20, 2) = "3"
                ssgl(20, 3) = "2"
                ssgl(20, 4) = "1"
                ssgl(20, 5) = ")"
                ssgl(20, 6) = "<"
                ssgl(20, 7) = "-1"
                ssgl(20, 8) = "1"
                ssgl(20, 9) = "1"
                ssgl(20, 10) = ">"

                ssgl(21, 1) = "("
                ssgl(21, 2) = "3"
                ssgl(21, 3) = "2"
                ssgl(21, 4) = "-1"
                ssgl(21, 5) = ")"
                ssgl(21, 6) = "<"
                ssgl(21, 7) = "1"
                ssgl(21, 8) = "-1"
                ssgl(21, 9) = "1"
                ssgl(21, 10) = ">"

                ' Row 22 checks as 3*1 + (-2)*1 + 1*(-1) = 0.
                ssgl(22, 1) = "("
                ssgl(22, 2) = "3"
                ssgl(22, 3) = "-2"
                ssgl(22, 4) = "1"
                ssgl(22, 5) = ")"
                ssgl(22, 6) = "<"
                ssgl(22, 7) = "1"
                ssgl(22, 8) = "1"
                ssgl(22, 9) = "-1"
                ssgl(22, 10) = ">"

                ssgl(23, 1) = "("
                ssgl(23, 2) = "-3"
                ssgl(23, 3) = "2"
                ssgl(23, 4) = "1"
                ssgl(23, 5) = ")"
                ssgl(23, 6) = "<"
                ssgl(23, 7) = "1"
                ssgl(23, 8) = "1"
                ssgl(23, 9) = "1"
                ssgl(23, 10) = ">"

                '------------#10-----(332)<113>Twinning #12 ------------------------------
            Case "(332)<113>Twin"
                ' Twinning family, so its counts go to the twin totals. Row 0 checks as 3*1 + 3*1
                ' + (-2)*3 = 0, the same in-plane rule as the cubic slip rows.
                nbsystemdeglisse_local = 12
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Cubic"

                is_twin = True
                ' Every row follows one rule. Where the plane has ±3, the direction has ±1 with
                ' the same sign, and where the plane has ±2, the direction has 3 of the opposite
                ' sign. Row 0 turns (3 3 -2) into <1 1 3>, which is why each dot product is 3 + 3
                ' - 6 = 0.
                ssgl(0, 1) = "("
                ssgl(0, 2) = "3"
                ssgl(0, 3) = "3"
                ssgl(0, 4) = "-2"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "1"
                ssgl(0, 8) = "1"
                ssgl(0, 9) = "3"
                ssgl(0, 10) = ">"

                ' Row 1 checks as (-3)*(-1) + 3*1 + 2*(-3) = 3 + 3 - 6 = 0.
                ssgl(1, 1) = "("
                ssgl(1, 2) = "-3"
                ssgl(1, 3) = "3"
                ssgl(1, 4) = "2"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "-1"
                ssgl(1, 8) = "1"
                ssgl(1, 9) = "-3"
                ssgl(1, 10) = ">"

                ssgl(2, 1) = "("
                ssgl(2, 2) = "-3"
                ssgl(2, 3) = "-3"
                ssgl(2, 4) = "-2"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "-1"
                ssgl(2, 8) = "-1"
                ssgl(2, 9) = "3"
                ssgl(2, 10) = ">"

                ssgl(3, 1) = "("
                ssgl(3, 2) = "3"
                ssgl(3, 3) = "-3"
                ssgl(3, 4) = "2"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "1"
                ssgl(3, 8) = "-1"
                ssgl(3, 9) = "-3"
                ssgl(3, 10) = ">"

                ' Rows 4 to 7 put the ±2 in the middle. Row 4 checks as 3*1 + (-2)*3 + 3*1 = 0.
                ssgl(4, 1) = "("
                ssgl(4, 2) = "3"
                ssgl(4, 3) = "-2"
                ssgl(4, 4) = "3"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "1"
                ssgl(4, 8) = "3"
                ssgl(4, 9) = "1"
                ssgl(4, 10) = ">"

                ssgl(5, 1) = "("
                ssgl(5, 2) = "-3"
                ssgl(5, 3) = "-2"
                ssgl(5, 4) = "-3"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "-1"
                ssgl(5, 8) = "3"
                ssgl(5, 9) = "-1"
                ssgl(5, 10) = ">"

                ' Row 6 checks as (-3)*(-1) + 2*(-3) + 3*1 = 3 - 6 + 3 = 0.
                ssgl(6, 1) = "("
                ssgl(6, 2) = "-3"
                ssgl(6, 3) = "2"
                ssgl(6, 4) = "3"
                ssgl(6, 5) = ")"
                ssgl(6, 6) = "<"
                ssgl(6, 7) = "-1"
                ssgl(6, 8) = "-3"
                ssgl(6, 9) = "1"
                ssgl(6, 10) = ">"

                ssgl(7, 1) = "("
                ssgl(7, 2) = "3"
                ssgl(7, 3) = "2"
                ssgl(7, 4) = "-3"
                ssgl(7, 5) = ")"
                ssgl(7, 6) = "<"
                ssgl(7, 7) = "1"
                ssgl(7, 8) = "-3"
                ssgl(7, 9) = "-1"
                ssgl(7, 10) = ">"

                ' Rows 8 to 11 put the ±2 first. Row 8 checks as (-2)*3 + 3*1 + 3*1 = 0.
                ssgl(8, 1) = "("
                ssgl(8, 2) = "-2"
                ssgl(8, 3) = "3"
                ssgl(8, 4) = "3"
                ssgl(8, 5) = ")"
                ssgl(8, 6) = "<"
                ssgl(8, 7) = "3"
                ssgl(8, 8) = "1"
                ssgl(8, 9) = "1"
                ssgl(8, 10) = ">"

                ssgl(9, 1) = "("
                ssgl(9, 2) = "2"
                ssgl(9, 3) = "3"
                ssgl(9, 4) = "-3"
                ssgl(9, 5) = ")"
                ssgl(9, 6) = "<"
                ssgl(9, 7) = "-3"
                ssgl(9, 8) = "1"
                ssgl(9, 9) = "-1"
                ssgl(9, 10) = ">"

                ssgl(10, 1) = "("
                ssgl(10, 2) = "2"
                ssgl(10, 3) = "-3"
                ssgl(10, 4) = "3"
                ssgl(10, 5) = ")"
                ssgl(10, 6) = "<"
                ssgl(10, 7) = "-3"
                ssgl(10, 8) = "-1"
                ssgl(10, 9) = "1"
                ssgl(10, 10) = ">"

                ' Row 11 checks as (-2)*3 + (-3)*(-1) + (-3)*(-1) = 0. Its stored string is
                ' "(-2-3-3)<3-1-1>".
                ssgl(11, 1) = "("
                ssgl(11, 2) = "-2"
                ssgl(11, 3) = "-3"
                ssgl(11, 4) = "-3"
                ssgl(11, 5) = ")"
                ssgl(11, 6) = "<"
                ssgl(11, 7) = "3"
                ssgl(11, 8) = "-1"
                ssgl(11, 9) = "-1"
                ssgl(11, 10) = ">"
                '------------#11---(00.1)<12.0>#3 ------------------------------
            Case "(00.1)<12.0>"
                ' One basal plane, (0 0 1), with three in-plane directions, hence three rows that
                ' share the same plane.
                nbsystemdeglisse_local = 3
                ' Three systems give a four-row array. Only rows 0 to 2 are written, and the copy
                ' loop adds three grid rows.
                ReDim ssgl(nbsystemdeglisse_local, 11)

                ' Hexagonal families keep three numbers per index set, as in the dotted labels
                ' such as (10.1). The redundant third Miller-Bravais index, which is minus the sum
                ' of the first two, is left out. Row 0 here, <1 -2 0>, stands for <1 -2 1 0>, and
                ' the plane (0 0 1) stands for (0 0 0 1).
                Label_lasym.Text = "Hexagonal"

                is_twin = False
                ' All three rows repeat plane (0 0 1), and every direction here has 0 as its third
                ' index: <1 -2 0>, <2 -1 0> and <1 1 0>.
                ssgl(0, 1) = "("
                ssgl(0, 2) = "0"
                ssgl(0, 3) = "0"
                ssgl(0, 4) = "1"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "1"
                ssgl(0, 8) = "-2"
                ssgl(0, 9) = "0"
                ssgl(0, 10) = ">"

                ssgl(1, 1) = "("
                ssgl(1, 2) = "0"
                ssgl(1, 3) = "0"
                ssgl(1, 4) = "1"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "2"
                ssgl(1, 8) = "-1"
                ssgl(1, 9) = "0"
                ssgl(1, 10) = ">"

                ssgl(2, 1) = "("
                ssgl(2, 2) = "0"
                ssgl(2, 3) = "0"
                ssgl(2, 4) = "1"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "1"
                ssgl(2, 8) = "1"
                ssgl(2, 9) = "0"
                ssgl(2, 10) = ">"

                '------------#12---(10.0)<12.0>#3 ------------------------------
            Case "(10.0)<12.0>"
                ' Three prismatic planes, one direction each. Row 2 gives the plane as (0 -1 0),
                ' which is (0 -1 1 0) in four indices.
                nbsystemdeglisse_local = 3
                ReDim ssgl(nbsystemdeglisse_local, 11)

                ' Nothing stops cubic and hexagonal families from being mixed across calls. Adding
                ' (111)<110> and then (00.1)<12.0> leaves this label at "Hexagonal" while the grid
                ' holds both.
                Label_lasym.Text = "Hexagonal"

                is_twin = False
                ' All six index sets in this case end in 0: the planes (1 0 0), (1 -1 0) and (0 -1
                ' 0), and the directions <-1 2 0>, <1 1 0> and <2 -1 0>.
                ssgl(0, 1) = "("
                ssgl(0, 2) = "1"
                ssgl(0, 3) = "0"
                ssgl(0, 4) = "0"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "-1"
                ssgl(0, 8) = "2"
                ssgl(0, 9) = "0"
                ssgl(0, 10) = ">"

                ssgl(1, 1) = "("
                ssgl(1, 2) = "1"
                ssgl(1, 3) = "-1"
                ssgl(1, 4) = "0"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "1"
                ssgl(1, 8) = "1"
                ssgl(1, 9) = "0"
                ssgl(1, 10) = ">"

                ssgl(2, 1) = "("
                ssgl(2, 2) = "0"
                ssgl(2, 3) = "-1"
                ssgl(2, 4) = "0"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "2"
                ssgl(2, 8) = "-1"
                ssgl(2, 9) = "0"
                ssgl(2, 10) = ">"
                '------------#13-----(10.1)<12.0>#6 ------------------------------
            Case "(10.1)<12.0>"
                ' Six planes of the (10.1) form, one direction each, and every direction has 0 as
                ' its third index.
                nbsystemdeglisse_local = 6
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Hexagonal"

                is_twin = False
                ' Rows 0 to 2 repeat rows 0 to 2 of (10.0)<12.0> with a plane third index of 1
                ' instead of 0. Here (1 0 1)<-1 2 0> corresponds to (1 0 0)<-1 2 0> there.
                ssgl(0, 1) = "("
                ssgl(0, 2) = "1"
                ssgl(0, 3) = "0"
                ssgl(0, 4) = "1"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "-1"
                ssgl(0, 8) = "2"
                ssgl(0, 9) = "0"
                ssgl(0, 10) = ">"

                ssgl(1, 1) = "("
                ssgl(1, 2) = "1"
                ssgl(1, 3) = "-1"
                ssgl(1, 4) = "1"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "1"
                ssgl(1, 8) = "1"
                ssgl(1, 9) = "0"
                ssgl(1, 10) = ">"

                ssgl(2, 1) = "("
                ssgl(2, 2) = "0"
                ssgl(2, 3) = "-1"
                ssgl(2, 4) = "1"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "2"
                ssgl(2, 8) = "-1"
                ssgl(2, 9) = "0"
                ssgl(2, 10) = ">"

                ' Rows 3 to 5 negate the first two plane indices and the whole direction of rows 0
                ' to 2. Row 3, (-1 0 1)<1 -2 0>, mirrors row 0, (1 0 1)<-1 2 0>.
                ssgl(3, 1) = "("
                ssgl(3, 2) = "-1"
                ssgl(3, 3) = "0"
                ssgl(3, 4) = "1"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "1"
                ssgl(3, 8) = "-2"
                ssgl(3, 9) = "0"
                ssgl(3, 10) = ">"

                ssgl(4, 1) = "("
                ssgl(4, 2) = "-1"
                ssgl(4, 3) = "1"
                ssgl(4, 4) = "1"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "-1"
                ssgl(4, 8) = "-1"
                ssgl(4, 9) = "0"
                ssgl(4, 10) = ">"

                ssgl(5, 1) = "("
                ssgl(5, 2) = "0"
                ssgl(5, 3) = "1"
                ssgl(5, 4) = "1"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "-2"
                ssgl(5, 8) = "1"
                ssgl(5, 9) = "0"
                ssgl(5, 10) = ">"
                '------------#14---(10.1)<21.3>#12 ------------------------------
            Case "(10.1)<21.3>"
                ' Six planes with two directions each, in consecutive pairs: rows 0 and 1 share (1
                ' 0 1), rows 2 and 3 share (0 1 1), and so on. Every direction ends in -3.
                nbsystemdeglisse_local = 12
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Hexagonal"

                is_twin = False
                ' Consecutive plane pairs are chained. The second direction of each pair is the
                ' first direction of the next, as with <1 1 -3> in rows 1 and 2, and row 11's <2
                ' -1 -3> wraps back to row 0.
                ssgl(0, 1) = "("
                ssgl(0, 2) = "1"
                ssgl(0, 3) = "0"
                ssgl(0, 4) = "1"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "2"
                ssgl(0, 8) = "-1"
                ssgl(0, 9) = "-3"
                ssgl(0, 10) = ">"

                ssgl(1, 1) = "("
                ssgl(1, 2) = "1"
                ssgl(1, 3) = "0"
                ssgl(1, 4) = "1"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "1"
                ssgl(1, 8) = "1"
                ssgl(1, 9) = "-3"
                ssgl(1, 10) = ">"

                ' Row 2 repeats row 1's direction, <1 1 -3>, now under plane (0 1 1).
                ssgl(2, 1) = "("
                ssgl(2, 2) = "0"
                ssgl(2, 3) = "1"
                ssgl(2, 4) = "1"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "1"
                ssgl(2, 8) = "1"
                ssgl(2, 9) = "-3"
                ssgl(2, 10) = ">"

                ssgl(3, 1) = "("
                ssgl(3, 2) = "0"
                ssgl(3, 3) = "1"
                ssgl(3, 4) = "1"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "-1"
                ssgl(3, 8) = "2"
                ssgl(3, 9) = "-3"
                ssgl(3, 10) = ">"

                ' The first two plane indices run through (1 0), (0 1), (-1 1), (-1 0), (0 -1) and
                ' (1 -1), two rows each, and the third plane index is 1 throughout.
                ssgl(4, 1) = "("
                ssgl(4, 2) = "-1"
                ssgl(4, 3) = "1"
                ssgl(4, 4) = "1"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "-1"
                ssgl(4, 8) = "2"
                ssgl(4, 9) = "-3"
                ssgl(4, 10) = ">"

                ssgl(5, 1) = "("
                ssgl(5, 2) = "-1"
                ssgl(5, 3) = "1"
                ssgl(5, 4) = "1"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "-2"
                ssgl(5, 8) = "1"
                ssgl(5, 9) = "-3"
                ssgl(5, 10) = ">"

                ssgl(6, 1) = "("
                ssgl(6, 2) = "-1"
                ssgl(6, 3) = "0"
                ssgl(6, 4) = "1"
                ssgl(6, 5) = ")"
                ssgl(6, 6) = "<"
                ssgl(6, 7) = "-2"
                ssgl(6, 8) = "1"
                ssgl(6, 9) = "-3"
                ssgl(6, 10) = ">"

                ssgl(7, 1) = "("
                ssgl(7, 2) = "-1"
                ssgl(7, 3) = "0"
                ssgl(7, 4) = "1"
                ssgl(7, 5) = ")"
                ssgl(7, 6) = "<"
                ssgl(7, 7) = "-1"
                ssgl(7, 8) = "-1"
                ssgl(7, 9) = "-3"
                ssgl(7, 10) = ">"

                ssgl(8, 1) = "("
                ssgl(8, 2) = "0"
                ssgl(8, 3) = "-1"
                ssgl(8, 4) = "1"
                ssgl(8, 5) = ")"
                ssgl(8, 6) = "<"
                ssgl(8, 7) = "-1"
                ssgl(8, 8) = "-1"
                ssgl(8, 9) = "-3"
                ssgl(8, 10) = ">"

                ssgl(9, 1) = "("
                ssgl(9, 2) = "0"
                ssgl(9, 3) = "-1"
                ssgl(9, 4) = "1"
                ssgl(9, 5) = ")"
                ssgl(9, 6) = "<"
                ssgl(9, 7) = "1"
                ssgl(9, 8) = "-2"
                ssgl(9, 9) = "-3"
                ssgl(9, 10) = ">"

                ssgl(10, 1) = "("
                ssgl(10, 2) = "1"
                ssgl(10, 3) = "-1"
                ssgl(10, 4) = "1"
                ssgl(10, 5) = ")"
                ssgl(10, 6) = "<"
                ssgl(10, 7) = "1"
                ssgl(10, 8) = "-2"
                ssgl(10, 9) = "-3"
                ssgl(10, 10) = ">"

                ssgl(11, 1) = "("
                ssgl(11, 2) = "1"
                ssgl(11, 3) = "-1"
                ssgl(11, 4) = "1"
                ssgl(11, 5) = ")"
                ssgl(11, 6) = "<"
                ssgl(11, 7) = "2"
                ssgl(11, 8) = "-1"
                ssgl(11, 9) = "-3"
                ssgl(11, 10) = ">"

                '------------#16-----(21.2)<21.3>#12 ------------------------------
            Case "(21.2)<21.3>"
                ' Same pairing as the previous case: six planes with two directions each, rows 0
                ' and 1 share (2 -1 2), and every direction ends in 3.
                nbsystemdeglisse_local = 12
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Hexagonal"

                is_twin = False
                ' Each direction in this case appears on two rows. For example, <-2 4 3> is in
                ' rows 0 and 5, <-2 -2 3> in rows 1 and 8, and <2 2 3> in rows 2 and 7.
                ssgl(0, 1) = "("
                ssgl(0, 2) = "2"
                ssgl(0, 3) = "-1"
                ssgl(0, 4) = "2"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "-2"
                ssgl(0, 8) = "4"
                ssgl(0, 9) = "3"
                ssgl(0, 10) = ">"

                ' Row 1's direction, <-2 -2 3>, reappears in row 8 under plane (-1 2 2).
                ssgl(1, 1) = "("
                ssgl(1, 2) = "2"
                ssgl(1, 3) = "-1"
                ssgl(1, 4) = "2"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "-2"
                ssgl(1, 8) = "-2"
                ssgl(1, 9) = "3"
                ssgl(1, 10) = ">"

                ssgl(2, 1) = "("
                ssgl(2, 2) = "1"
                ssgl(2, 3) = "-2"
                ssgl(2, 4) = "2"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "2"
                ssgl(2, 8) = "2"
                ssgl(2, 9) = "3"
                ssgl(2, 10) = ">"

                ssgl(3, 1) = "("
                ssgl(3, 2) = "1"
                ssgl(3, 3) = "-2"
                ssgl(3, 4) = "2"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ' "-4" is two characters, like "-1", so it fits the index column width set above.
                ' The stored string for this row is "(1-22)<-423>".
                ssgl(3, 7) = "-4"
                ssgl(3, 8) = "2"
                ssgl(3, 9) = "3"
                ssgl(3, 10) = ">"

                ssgl(4, 1) = "("
                ssgl(4, 2) = "-1"
                ssgl(4, 3) = "-1"
                ssgl(4, 4) = "2"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "4"
                ssgl(4, 8) = "-2"
                ssgl(4, 9) = "3"
                ssgl(4, 10) = ">"

                ssgl(5, 1) = "("
                ssgl(5, 2) = "-1"
                ssgl(5, 3) = "-1"
                ssgl(5, 4) = "2"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "-2"
                ssgl(5, 8) = "4"
                ssgl(5, 9) = "3"
                ssgl(5, 10) = ">"

                ssgl(6, 1) = "("
                ssgl(6, 2) = "-2"
                ssgl(6, 3) = "1"
                ssgl(6, 4) = "2"
                ssgl(6, 5) = ")"
                ssgl(6, 6) = "<"
                ssgl(6, 7) = "2"
                ssgl(6, 8) = "-4"
                ssgl(6, 9) = "3"
                ssgl(6, 10) = ">"

                ssgl(7, 1) = "("
                ssgl(7, 2) = "-2"
                ssgl(7, 3) = "1"
                ssgl(7, 4) = "2"
                ssgl(7, 5) = ")"
                ssgl(7, 6) = "<"
                ssgl(7, 7) = "2"
                ssgl(7, 8) = "2"
                ssgl(7, 9) = "3"
                ssgl(7, 10) = ">"

                ssgl(8, 1) = "("
                ssgl(8, 2) = "-1"
                ssgl(8, 3) = "2"
                ssgl(8, 4) = "2"
                ssgl(8, 5) = ")"
                ssgl(8, 6) = "<"
                ssgl(8, 7) = "-2"
                ssgl(8, 8) = "-2"
                ssgl(8, 9) = "3"
                ssgl(8, 10) = ">"

                ssgl(9, 1) = "("
                ssgl(9, 2) = "-1"
                ssgl(9, 3) = "2"
                ssgl(9, 4) = "2"
                ssgl(9, 5) = ")"
                ssgl(9, 6) = "<"
                ssgl(9, 7) = "4"
                ssgl(9, 8) = "-2"
                ssgl(9, 9) = "3"
                ssgl(9, 10) = ">"

                ssgl(10, 1) = "("
                ssgl(10, 2) = "1"
                ssgl(10, 3) = "1"
                ssgl(10, 4) = "2"
                ssgl(10, 5) = ")"
                ssgl(10, 6) = "<"
                ssgl(10, 7) = "-4"
                ssgl(10, 8) = "2"
                ssgl(10, 9) = "3"
                ssgl(10, 10) = ">"

                ssgl(11, 1) = "("
                ssgl(11, 2) = "1"
                ssgl(11, 3) = "1"
                ssgl(11, 4) = "2"
                ssgl(11, 5) = ")"
                ssgl(11, 6) = "<"
                ssgl(11, 7) = "2"
                ssgl(11, 8) = "-4"
                ssgl(11, 9) = "3"
                ssgl(11, 10) = ">"

                '------------#17-----(11.0)<1-1.0>#12 ------------------------------
            Case "(11.0)<1-1.0>"
                ' Rows come in fours for each of three planes. Rows 0 to 3 combine (1 1 0) and (-1
                ' -1 0) with <1 -1 0> and <-1 1 0>, rows 4 to 7 use (-1 2 0) and (1 -2 0) with ±<1
                ' 0 0>, and rows 8 to 11 use (2 -1 0) and (-2 1 0) with ±<0 1 0>. Each plane and
                ' direction therefore appears with both signs, unlike the other families.
                nbsystemdeglisse_local = 12
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Hexagonal"

                is_twin = False
                ' Row 0 is stored as "(110)<1-10>". Because the indices are joined without
                ' separators, a reader of tab_slip_system_string must split on the minus signs and
                ' digits.
                ssgl(0, 1) = "("
                ssgl(0, 2) = "1"
                ssgl(0, 3) = "1"
                ssgl(0, 4) = "0"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "1"
                ssgl(0, 8) = "-1"
                ssgl(0, 9) = "0"
                ssgl(0, 10) = ">"

                ssgl(1, 1) = "("
                ssgl(1, 2) = "1"
                ssgl(1, 3) = "1"
                ssgl(1, 4) = "0"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "-1"
                ssgl(1, 8) = "1"
                ssgl(1, 9) = "0"
                ssgl(1, 10) = ">"

                ssgl(2, 1) = "("
                ssgl(2, 2) = "-1"
                ssgl(2, 3) = "-1"
                ssgl(2, 4) = "0"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "-1"
                ssgl(2, 8) = "1"
                ssgl(2, 9) = "0"
                ssgl(2, 10) = ">"

                ssgl(3, 1) = "("
                ssgl(3, 2) = "-1"
                ssgl(3, 3) = "-1"
                ssgl(3, 4) = "0"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "1"
                ssgl(3, 8) = "-1"
                ssgl(3, 9) = "0"
                ssgl(3, 10) = ">"

                ssgl(4, 1) = "("
                ssgl(4, 2) = "-1"
                ssgl(4, 3) = "2"
                ssgl(4, 4) = "0"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "1"
                ssgl(4, 8) = "0"
                ssgl(4, 9) = "0"
                ssgl(4, 10) = ">"

                ssgl(5, 1) = "("
                ssgl(5, 2) = "-1"
                ssgl(5, 3) = "2"
                ssgl(5, 4) = "0"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "-1"
                ssgl(5, 8) = "0"
                ssgl(5, 9) = "0"
                ssgl(5, 10) = ">"

                ssgl(6, 1) = "("
                ssgl(6, 2) = "1"
                ssgl(6, 3) = "-2"
                ssgl(6, 4) = "0"
                ssgl(6, 5) = ")"
                ssgl(6, 6) = "<"
                ssgl(6, 7) = "1"
                ssgl(6, 8) = "0"
                ssgl(6, 9) = "0"
                ssgl(6, 10) = ">"

                ssgl(7, 1) = "("
                ssgl(7, 2) = "1"
                ssgl(7, 3) = "-2"
                ssgl(7, 4) = "0"
                ssgl(7, 5) = ")"
                ssgl(7, 6) = "<"
                ssgl(7, 7) = "-1"
                ssgl(7, 8) = "0"
                ssgl(7, 9) = "0"
                ssgl(7, 10) = ">"

                ssgl(8, 1) = "("
                ssgl(8, 2) = "2"
                ssgl(8, 3) = "-1"
                ssgl(8, 4) = "0"
                ssgl(8, 5) = ")"
                ssgl(8, 6) = "<"
                ssgl(8, 7) = "0"
                ssgl(8, 8) = "1"
                ssgl(8, 9) = "0"
                ssgl(8, 10) = ">"

                ssgl(9, 1) = "("
                ssgl(9, 2) = "2"
                ssgl(9, 3) = "-1"
                ssgl(9, 4) = "0"
                ssgl(9, 5) = ")"
                ssgl(9, 6) = "<"
                ssgl(9, 7) = "0"
                ssgl(9, 8) = "-1"
                ssgl(9, 9) = "0"
                ssgl(9, 10) = ">"

                ssgl(10, 1) = "("
                ssgl(10, 2) = "-2"
                ssgl(10, 3) = "1"
                ssgl(10, 4) = "0"
                ssgl(10, 5) = ")"
                ssgl(10, 6) = "<"
                ssgl(10, 7) = "0"
                ssgl(10, 8) = "1"
                ssgl(10, 9) = "0"
                ssgl(10, 10) = ">"

                ssgl(11, 1) = "("
                ssgl(11, 2) = "-2"
                ssgl(11, 3) = "1"
                ssgl(11, 4) = "0"
                ssgl(11, 5) = ")"
                ssgl(11, 6) = "<"
                ssgl(11, 7) = "0"
                ssgl(11, 8) = "-1"
                ssgl(11, 9) = "0"
                ssgl(11, 10) = ">"
                '------------#17-----(10.2)<10.1>Twinning#6 ------------------------------
            Case "(10.2)<10.1>Twin"
                ' Twinning family. In every row the direction repeats the plane's first two
                ' indices and ends in -1, so (1 0 2) pairs with <1 0 -1> and (-1 1 2) pairs with
                ' <-1 1 -1>.
                nbsystemdeglisse_local = 6
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Hexagonal"
                ' The twin flag is only read after the copy loop, so its position inside the case
                ' makes no difference to the rows or the counters.
                is_twin = True
                ' The first two plane indices run (1 0), (0 1), (-1 1), (-1 0), (0 -1), (1 -1),
                ' the same order as in (10.1)<10.2>Twin and (10.3)<30.2>Twin. Row k of these three
                ' cases therefore shares its first two plane indices.
                ssgl(0, 1) = "("
                ssgl(0, 2) = "1"
                ssgl(0, 3) = "0"
                ssgl(0, 4) = "2"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "1"
                ssgl(0, 8) = "0"
                ssgl(0, 9) = "-1"
                ssgl(0, 10) = ">"

                ssgl(1, 1) = "("
                ssgl(1, 2) = "0"
                ssgl(1, 3) = "1"
                ssgl(1, 4) = "2"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "0"
                ssgl(1, 8) = "1"
                ssgl(1, 9) = "-1"
                ssgl(1, 10) = ">"

                ssgl(2, 1) = "("
                ssgl(2, 2) = "-1"
                ssgl(2, 3) = "1"
                ssgl(2, 4) = "2"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "-1"
                ssgl(2, 8) = "1"
                ssgl(2, 9) = "-1"
                ssgl(2, 10) = ">"

                ' Row 3 pairs (-1 0 2) with <-1 0 -1> and is stored as "(-102)<-10-1>".
                ssgl(3, 1) = "("
                ssgl(3, 2) = "-1"
                ssgl(3, 3) = "0"
                ssgl(3, 4) = "2"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "-1"
                ssgl(3, 8) = "0"
                ssgl(3, 9) = "-1"
                ssgl(3, 10) = ">"

                ssgl(4, 1) = "("
                ssgl(4, 2) = "0"
                ssgl(4, 3) = "-1"
                ssgl(4, 4) = "2"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "0"
                ssgl(4, 8) = "-1"
                ssgl(4, 9) = "-1"
                ssgl(4, 10) = ">"

                ssgl(5, 1) = "("
                ssgl(5, 2) = "1"
                ssgl(5, 3) = "-1"
                ssgl(5, 4) = "2"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "1"
                ssgl(5, 8) = "-1"
                ssgl(5, 9) = "-1"
                ssgl(5, 10) = ">"

                '------------#18-----(11.1)<11.6>Twinning#6 ------------------------------
            Case "(11.1)<11.6>Twin"

                ' Twinning family. Each direction negates the plane's first two indices and ends
                ' in 6, so (1 1 1) pairs with <-1 -1 6> and (2 -1 1) pairs with <-2 1 6>.
                nbsystemdeglisse_local = 6
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Hexagonal"
                is_twin = True
                ' The first two plane indices run (1 1), (2 -1), (1 -2), (-1 -1), (-2 1), (-1 2).
                ' Rows 3 to 5 negate rows 0 to 2 in those two positions, while the third plane
                ' index stays 1.
                ssgl(0, 1) = "("
                ssgl(0, 2) = "1"
                ssgl(0, 3) = "1"
                ssgl(0, 4) = "1"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "-1"
                ssgl(0, 8) = "-1"
                ssgl(0, 9) = "6"
                ssgl(0, 10) = ">"

                ssgl(1, 1) = "("
                ssgl(1, 2) = "2"
                ssgl(1, 3) = "-1"
                ssgl(1, 4) = "1"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "-2"
                ssgl(1, 8) = "1"
                ssgl(1, 9) = "6"
                ssgl(1, 10) = ">"

                ssgl(2, 1) = "("
                ssgl(2, 2) = "1"
                ssgl(2, 3) = "-2"
                ssgl(2, 4) = "1"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "-1"
                ssgl(2, 8) = "2"
                ssgl(2, 9) = "6"
                ssgl(2, 10) = ">"

                ' Row 3 negates row 0 in the first two positions of both plane and direction, so
                ' (1 1 1)<-1 -1 6> becomes (-1 -1 1)<1 1 6>.
                ssgl(3, 1) = "("
                ssgl(3, 2) = "-1"
                ssgl(3, 3) = "-1"
                ssgl(3, 4) = "1"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "1"
                ssgl(3, 8) = "1"
                ssgl(3, 9) = "6"
                ssgl(3, 10) = ">"

                ssgl(4, 1) = "("
                ssgl(4, 2) = "-2"
                ssgl(4, 3) = "1"
                ssgl(4, 4) = "1"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "2"
                ssgl(4, 8) = "-1"
                ssgl(4, 9) = "6"
                ssgl(4, 10) = ">"

                ssgl(5, 1) = "("
                ssgl(5, 2) = "-1"
                ssgl(5, 3) = "2"
                ssgl(5, 4) = "1"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "1"
                ssgl(5, 8) = "-2"
                ssgl(5, 9) = "6"
                ssgl(5, 10) = ">"
                '------------#19-----(11.2)<11.3>Twinning#6 ------------------------------
            Case "(11.2)<11.3>Twin"
                ' Twinning family. Each direction repeats the plane's first two indices and ends
                ' in -3, so (-1 -1 2) pairs with <-1 -1 -3> and (-2 1 2) pairs with <-2 1 -3>.
                nbsystemdeglisse_local = 6
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Hexagonal"
                is_twin = True
                ' This case uses the same six first-two-index pairs as (11.1)<11.6>Twin, starting
                ' at (-1 -1). Its rows 0 to 2 equal that case's rows 3 to 5 in those positions,
                ' and its rows 3 to 5 equal that case's rows 0 to 2.
                ssgl(0, 1) = "("
                ssgl(0, 2) = "-1"
                ssgl(0, 3) = "-1"
                ssgl(0, 4) = "2"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "-1"
                ssgl(0, 8) = "-1"
                ssgl(0, 9) = "-3"
                ssgl(0, 10) = ">"

                ssgl(1, 1) = "("
                ssgl(1, 2) = "-2"
                ssgl(1, 3) = "1"
                ssgl(1, 4) = "2"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "-2"
                ssgl(1, 8) = "1"
                ssgl(1, 9) = "-3"
                ssgl(1, 10) = ">"

                ssgl(2, 1) = "("
                ssgl(2, 2) = "-1"
                ssgl(2, 3) = "2"
                ssgl(2, 4) = "2"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "-1"
                ssgl(2, 8) = "2"
                ssgl(2, 9) = "-3"
                ssgl(2, 10) = ">"

                ssgl(3, 1) = "("
                ssgl(3, 2) = "1"
                ssgl(3, 3) = "1"
                ssgl(3, 4) = "2"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "1"
                ssgl(3, 8) = "1"
                ssgl(3, 9) = "-3"
                ssgl(3, 10) = ">"

                ssgl(4, 1) = "("
                ssgl(4, 2) = "2"
                ssgl(4, 3) = "-1"
                ssgl(4, 4) = "2"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "2"
                ssgl(4, 8) = "-1"
                ssgl(4, 9) = "-3"
                ssgl(4, 10) = ">"

                ssgl(5, 1) = "("
                ssgl(5, 2) = "1"
                ssgl(5, 3) = "-2"
                ssgl(5, 4) = "2"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "1"
                ssgl(5, 8) = "-2"
                ssgl(5, 9) = "-3"
                ssgl(5, 10) = ">"
                '------------#20-----(10.1)<10.2>Twinning#6 ------------------------------
            Case "(10.1)<10.2>Twin"
                ' Twinning family. Each direction repeats the plane's first two indices and ends
                ' in -2, so (1 0 1) pairs with <1 0 -2>.
                nbsystemdeglisse_local = 6
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Hexagonal"
                is_twin = True
                ' Rows line up plane by plane with (10.2)<10.1>Twin. Only the third indices
                ' differ: 1 against 2 in the plane, and -2 against -1 in the direction.
                ssgl(0, 1) = "("
                ssgl(0, 2) = "1"
                ssgl(0, 3) = "0"
                ssgl(0, 4) = "1"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "1"
                ssgl(0, 8) = "0"
                ssgl(0, 9) = "-2"
                ssgl(0, 10) = ">"

                ssgl(1, 1) = "("
                ssgl(1, 2) = "0"
                ssgl(1, 3) = "1"
                ssgl(1, 4) = "1"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "0"
                ssgl(1, 8) = "1"
                ssgl(1, 9) = "-2"
                ssgl(1, 10) = ">"

                ssgl(2, 1) = "("
                ssgl(2, 2) = "-1"
                ssgl(2, 3) = "1"
                ssgl(2, 4) = "1"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "-1"
                ssgl(2, 8) = "1"
                ssgl(2, 9) = "-2"
                ssgl(2, 10) = ">"

                ssgl(3, 1) = "("
                ssgl(3, 2) = "-1"
                ssgl(3, 3) = "0"
                ssgl(3, 4) = "1"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "-1"
                ssgl(3, 8) = "0"
                ssgl(3, 9) = "-2"
                ssgl(3, 10) = ">"

                ssgl(4, 1) = "("
                ssgl(4, 2) = "0"
                ssgl(4, 3) = "-1"
                ssgl(4, 4) = "1"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "0"
                ssgl(4, 8) = "-1"
                ssgl(4, 9) = "-2"
                ssgl(4, 10) = ">"

                ssgl(5, 1) = "("
                ssgl(5, 2) = "1"
                ssgl(5, 3) = "-1"
                ssgl(5, 4) = "1"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "1"
                ssgl(5, 8) = "-1"
                ssgl(5, 9) = "-2"
                ssgl(5, 10) = ">"
                '------------#21-----(10.3)<30.2>Twinning#6 ------------------------------
            Case "(10.3)<30.2>Twin"

                ' Twinning family. Each direction triples the plane's first two indices and ends
                ' in -2, so (1 0 3) pairs with <3 0 -2> and (-1 1 3) pairs with <-3 3 -2>.
                nbsystemdeglisse_local = 6
                ReDim ssgl(nbsystemdeglisse_local, 11)

                Label_lasym.Text = "Hexagonal"
                is_twin = True
                ' Row 0 is stored as "(103)<30-2>". The rows that follow keep the same
                ' first-two-index order as the other (10.x) twin cases.
                ssgl(0, 1) = "("
                ssgl(0, 2) = "1"
                ssgl(0, 3) = "0"
                ssgl(0, 4) = "3"
                ssgl(0, 5) = ")"
                ssgl(0, 6) = "<"
                ssgl(0, 7) = "3"
                ssgl(0, 8) = "0"
                ssgl(0, 9) = "-2"
                ssgl(0, 10) = ">"

                ssgl(1, 1) = "("
                ssgl(1, 2) = "0"
                ssgl(1, 3) = "1"
                ssgl(1, 4) = "3"
                ssgl(1, 5) = ")"
                ssgl(1, 6) = "<"
                ssgl(1, 7) = "0"
                ssgl(1, 8) = "3"
                ssgl(1, 9) = "-2"
                ssgl(1, 10) = ">"

                ssgl(2, 1) = "("
                ssgl(2, 2) = "-1"
                ssgl(2, 3) = "1"
                ssgl(2, 4) = "3"
                ssgl(2, 5) = ")"
                ssgl(2, 6) = "<"
                ssgl(2, 7) = "-3"
                ssgl(2, 8) = "3"
                ssgl(2, 9) = "-2"
                ssgl(2, 10) = ">"

                ssgl(3, 1) = "("
                ssgl(3, 2) = "-1"
                ssgl(3, 3) = "0"
                ssgl(3, 4) = "3"
                ssgl(3, 5) = ")"
                ssgl(3, 6) = "<"
                ssgl(3, 7) = "-3"
                ssgl(3, 8) = "0"
                ssgl(3, 9) = "-2"
                ssgl(3, 10) = ">"

                ssgl(4, 1) = "("
                ssgl(4, 2) = "0"
                ssgl(4, 3) = "-1"
                ssgl(4, 4) = "3"
                ssgl(4, 5) = ")"
                ssgl(4, 6) = "<"
                ssgl(4, 7) = "0"
                ssgl(4, 8) = "-3"
                ssgl(4, 9) = "-2"
                ssgl(4, 10) = ">"

                ssgl(5, 1) = "("
                ssgl(5, 2) = "1"
                ssgl(5, 3) = "-1"
                ssgl(5, 4) = "3"
                ssgl(5, 5) = ")"
                ssgl(5, 6) = "<"
                ssgl(5, 7) = "3"
                ssgl(5, 8) = "-3"
                ssgl(5, 9) = "-2"
                ssgl(5, 10) = ">"

            ' An unmatched name leaves nbsystemdeglisse_local at its initial 0 and ssgl
            ' unallocated. The copy loop then runs from 0 to -1 and never touches ssgl, no rows
            ' are added, 0 goes into tab_nb_slip_fam, and Label_lasym keeps whatever text it had
            ' before.
            Case Else

        End Select

        ' nbcomp is read as a one-based position: the count for this family goes to index nbcomp -
        ' 1. So nbcomp must be at least 1 and within the bounds of tab_nb_slip_fam when this runs.
        ' For a family with 12 systems and nbcomp = 2, tab_nb_slip_fam(1) becomes 12.
        tab_nb_slip_fam(nbcomp - 1) = nbsystemdeglisse_local

        ' New rows go below the rows of earlier families. Row k of this family lands at index k +
        ' nb_tot_SS_and_TW, which is right only while nb_tot_SS_and_TW equals the number of system
        ' rows already in the grid. With 12 rows already present, a 6-system family fills indexes
        ' 12 to 17.
        For k = 0 To nbsystemdeglisse_local - 1 Step 1
            ' One row is added for each system before its cells are written, so the computed index
            ' used below already exists when it is addressed.
            DataGridView1.Rows.Add()
            ' l runs to 11 so that ssgl columns 0 to 10 are read. ssgl column 11, though
            ' allocated, is never read.
            For l = 1 To 11 Step 1
                ' The grid column is one ahead of the ssgl column. Cell l receives ssgl(k, l - 1),
                ' so cell 1 gets ssgl(k, 0), which no case fills, and stays Nothing. Cells 2 to 11
                ' receive "(", h, k, l, ")", "<", u, v, w and ">". For the first (111)<110> row,
                ' that puts "(" in cell 2, "1", "1", "-1" in cells 3 to 5 and ">" in cell 11.
                DataGridView1.Rows.Item(k + nb_tot_SS_and_TW).Cells(l).Value = ssgl(k, l - 1)
            Next
        Next

        ' ReDim without Preserve drops the previous strings, so every call rebuilds the whole list
        ' from the grid, earlier families included. The upper bound RowCount - 2 treats the last
        ' grid row as the blank new row, which leaves RowCount - 1 system rows. When only that
        ' blank row exists, the bound is -1, the array is empty and the loop below does not run.
        ReDim tab_slip_system_string(DataGridView1.RowCount - 2)
        ' After the ReDim each element starts as Nothing. VB string concatenation treats Nothing
        ' as empty, so the first pass of the inner loop leaves just "(" and the later passes
        ' append the remaining cells.
        For k = 0 To DataGridView1.RowCount - 2 Step 1
            ' Numbering in cell 0 runs over all rows on every call. The numbers therefore continue
            ' across families instead of restarting at 1: after a 12-system family, the first row
            ' of the next family is numbered 13.
            DataGridView1.Rows.Item(k).Cells(0).Value = (k + 1).ToString()
            ' Remplir la variable tab_slip_system_string(k) pour mémoire 
            For l = 1 To 10 Step 1
                ' Concatenation starts at cell 2 because cell 1 holds Nothing, and calling
                ' ToString on it would throw. Every cell from 2 to 11 is filled by the copy loop,
                ' so each ToString here has a value. For the first (111)<110> row the result is
                ' "(11-1)<011>", with a barred index kept as its minus sign and no separators, so
                ' "-1" and "1" next to each other read as "-11".
                tab_slip_system_string(k) = tab_slip_system_string(k) + DataGridView1.Rows(k).Cells(l + 1).Value.ToString
            Next
        Next
        ' The running total is raised only after the copy loop has used its old value as the row
        ' offset. Raising it before that loop would shift every write past the rows just added.
        ' After (111)<110> and then (332)<113>Twin, this total is 24.
        nb_tot_SS_and_TW = nb_tot_SS_and_TW + nbsystemdeglisse_local
        ' is_twin decides which pair of totals grows. Twin families add to nb_tot_TW and
        ' nb_tot_Fam_TW, and all other families add to nb_tot_SS and nb_tot_Fam_SS. For example, a
        ' 12-system twin family adds 12 to nb_tot_TW and 1 to nb_tot_Fam_TW, while nb_tot_SS stays
        ' as it was.
        If is_twin Then
            ' Each call adds this family's count to nb_tot_SS_and_TW and to exactly one of
            ' nb_tot_TW or nb_tot_SS. nb_tot_SS_and_TW therefore stays equal to nb_tot_SS +
            ' nb_tot_TW if the three agreed before the first call.
            nb_tot_TW = nb_tot_TW + nbsystemdeglisse_local
            ' This counter rises by one per call, not per system. After (332)<113>Twin and then
            ' (10.2)<10.1>Twin, nb_tot_TW has grown by 18 and nb_tot_Fam_TW by 2.
            nb_tot_Fam_TW = nb_tot_Fam_TW + 1
        Else
            ' After (111)<110> and then (123)<111>, nb_tot_SS has grown by 12 + 24 = 36 and
            ' nb_tot_Fam_SS by 2.
            nb_tot_SS = nb_tot_SS + nbsystemdeglisse_local
            ' An unmatched name also reaches this branch, because is_twin keeps its initial False.
            ' It adds 0 to nb_tot_SS but still adds 1 to nb_tot_Fam_SS.
            nb_tot_Fam_SS = nb_tot_Fam_SS + 1
        End If
    End Sub

End Class
