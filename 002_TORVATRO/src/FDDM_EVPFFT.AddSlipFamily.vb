' Builds one new slip or twin family record for the form: add_SS copies the current values of the
' form's numeric controls and of the CB_Ideal combo box into a fresh SS_famille, then picks a
' hard-coded table of plane and direction indices by matching lafamille against fixed Case labels.
' The chosen table is flattened into one text string per system in les_SS, and Label_lasym is set
' to Cubic or Hexagonal. The family name is then appended to ListView1 and coloured, and the
' record is appended to the list of the phase selected in NUD_phase_material. The form-level
' counter nbcomp, ListView1 and list_SS_famille are shared state that this method reads and
' changes. nbcomp has to be raised before the new ListView item is indexed through it.
Partial Public Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Addition of a new slip system / twin family (defined by the user)
    ''' </summary>
    ''' <param name="lafamille"></param>
    Private Sub add_SS(lafamille As String)

        ' les_sys_th holds one row per system of the chosen family, with text tokens in columns 1
        ' to 10: 1 "(", 2-4 plane indices, 5 ")", 6 "<", 7-9 direction indices, 10 ">". Columns 0
        ' and 11 are never written. The array is only dimensioned inside a Case.
        Dim les_sys_th(,) As String

        ' nbcomp is raised before the family is known. It then serves as the ID, as modex and as
        ' the position of the new ListView item. After the Add at the end it must equal the
        ' ListView item count.
        nbcomp = nbcomp + 1

        ' A fresh SS_famille is built on every call, so each added family carries its own copy of
        ' the settings below.
        Dim ajout_nom As New TORVATRO.FDDM_EVPFFT.SS_famille

        ' ID and modex both receive the same running count.
        ajout_nom.ID = nbcomp

        ' name_mode is read from CB_Ideal, not from lafamille. SelectedItem is an Object, so what
        ' gets stored depends on what that combo box holds.
        ajout_nom.name_mode = CB_Ideal.SelectedItem

        ' Nothing further down this method writes ID or modex, so each record leaves here with the
        ' two equal to the running count at the time of the add; a family added third, for
        ' example, gets 3 in both.
        ajout_nom.modex = nbcomp


        ' Each value is read from its control once, here. Editing the controls afterwards does not
        ' alter a family that was already added.
        ajout_nom.nrsx = NUD_strainrate_sens.Value

        ' NumericUpDown.Value is a Decimal, so each read in this block hands a Decimal to the
        ' record field, and the conversion to the field's own type happens at the assignment. The
        ' control's Minimum and Maximum bound what the user can enter; this method makes no range
        ' check of its own.
        ajout_nom.gamd0x = NUD_gamma0.Value
        ' twshx and isectwx are set to 0 for every family in this method, the Twin cases included.
        ' No Case below changes them.
        ajout_nom.twshx = 0
        ' With these two fixed at 0 and every other parameter read from the same controls, the
        ' records for a Twin family and a slip family built here differ only in nsmx and les_SS,
        ' plus the ListView text taken from lafamille.
        ajout_nom.isectwx = 0

        ' tau0xf comes from NUD_strength and is stored once on the record, so every system of the
        ' family shares it. The tau0 figures written in the per-system comments of the tables
        ' below are not read by any code, and editing them changes nothing.
        ajout_nom.tau0xf = NUD_strength.Value
        ' tau0xb has its own control and is not derived from tau0xf, so the two can differ for the
        ' same family; the method does not compare them.
        ajout_nom.tau0xb = NUD_tau0xb.Value
        ' None of these assignments reads a field written earlier in the method, so the block can
        ' be reordered freely as long as each field keeps its control.
        ajout_nom.tau1x = NUD_tau1x.Value
        ' thet0 and thet1 are read independently; nothing here ties them to each other or to
        ' tau0xf and tau1x, so any relation between these values has to be kept by whoever sets
        ' the controls.
        ajout_nom.thet0 = NUD_thet0.Value
        ajout_nom.thet1 = NUD_thet1.Value
        ' The four generic controls q1 to q4 feed hselfx, hlatex, vel0 and coefk0 in that order.
        ' Swapping them changes which parameter gets which value.
        ajout_nom.hselfx = nud_q1.Value
        ' hlatex receives the second generic control; a search for hlatex among the control names
        ' finds nothing, because the mapping lives only in these four lines.
        ajout_nom.hlatex = nud_q2.Value
        ajout_nom.vel0 = nud_q3.Value
        ' coefk0 is the last value taken from the generic controls. If a control is added to or
        ' removed from that group, these four assignments are the only place that decides which
        ' record field it fills.
        ajout_nom.coefk0 = nud_q4.Value

        ' eta, burgers and shmod are stored per record like the values above, so two families of
        ' one phase can carry different values for these three if the controls changed between the
        ' two adds.
        ajout_nom.eta = NUD_eta.Value
        ajout_nom.burgers = NUD_Burgers.Value
        ajout_nom.shmod = NUD_shmod.Value


        ' Each Case label must match the string passed in character for character, including the
        ' "Twin" suffix. A name that matches no Case leaves nsmx at its initial value and
        ' les_sys_th never dimensioned.
        Select Case lafamille

            ' In every cubic row the direction lies in its plane, so h*u + k*v + l*w = 0. For
            ' example, (1 1 -1) with <0 1 1> gives 0 + 1 - 1 = 0. Keep this true when editing a
            ' row.
            Case "(111)<110>"

                ' nsmx sizes both les_sys_th and les_SS and must equal the number of rows filled
                ' below. If it is larger, the extra entries are built from unset cells and contain
                ' only spaces. If it is smaller, the last rows are dropped.
                ajout_nom.nsmx = 12
                ' ReDim bounds are inclusive, so (nsmx, 11) gives rows 0..nsmx and columns 0..11.
                ' With nsmx = 12 that is 13 x 12 cells, of which rows 0-11 and columns 1-10 are
                ' used.
                ReDim les_sys_th(ajout_nom.nsmx, 11)
                ' Label_lasym is rewritten on every add. It therefore shows the lattice of the
                ' most recently added family, not a property of the whole phase.
                Label_lasym.Text = "Cubic"


                'famille (111)<110> :12 systèmes sélectionnés par défaut
                'Schmidt 0.408

                'syst 1
                'slip ( 1  1  -1 ) <0  1  1>
                'tau0 = 541.82
                les_sys_th(0, 1) = "("
                ' Row index is the system number minus one, so reordering rows renumbers the
                ' systems in les_SS. Rows 0-2 share plane (1 1 -1), rows 3-5 (1 -1 -1), rows 6-8
                ' (1 -1 1) and rows 9-11 (1 1 1), with three directions on each.
                les_sys_th(0, 2) = "1"
                ' Each index is stored as text with its sign, so "-1" is two characters and "1" is
                ' one. The join below copies the text unchanged, so strings in les_SS do not line
                ' up column by column when signs differ from row to row.
                les_sys_th(0, 3) = "1"
                les_sys_th(0, 4) = "-1"
                les_sys_th(0, 5) = ")"

                ' Columns 6 and 10 hold the direction brackets. The join at the end skips them, as
                ' it skips columns 1 and 5.
                les_sys_th(0, 6) = "<"
                ' Columns 7, 8 and 9 hold u, v and w in the same order as h, k and l in columns 2,
                ' 3 and 4, so the in-plane check pairs column 2 with 7, column 3 with 8 and column
                ' 4 with 9.
                les_sys_th(0, 7) = "0"
                les_sys_th(0, 8) = "1"
                les_sys_th(0, 9) = "1"
                les_sys_th(0, 10) = ">"

                'syst 2
                'slip ( 1  1  -1 ) <1  0 1>
                'tau0 = 541.82
                les_sys_th(1, 1) = "("
                ' Row 1 repeats the plane of row 0 cell for cell and only the direction changes.
                ' Rows 0-2 must keep identical plane cells, or the three systems stop sharing a
                ' plane.
                les_sys_th(1, 2) = "1"
                les_sys_th(1, 3) = "1"
                les_sys_th(1, 4) = "-1"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                ' <1 0 1> on (1 1 -1): 1 + 0 - 1 = 0. The same direction returns on row 4 with
                ' another plane, so a direction may appear on several rows as long as each of its
                ' planes contains it.
                les_sys_th(1, 7) = "1"
                les_sys_th(1, 8) = "0"
                les_sys_th(1, 9) = "1"
                les_sys_th(1, 10) = ">"


                'syst 3
                'slip ( 1  1  -1 ) <1 -1  0>
                'tau0 = 541.82
                les_sys_th(2, 1) = "("
                les_sys_th(2, 2) = "1"
                les_sys_th(2, 3) = "1"
                les_sys_th(2, 4) = "-1"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                ' <1 -1 0> on (1 1 -1): 1 - 1 + 0 = 0. The three directions of this plane, <0 1
                ' 1>, <1 0 1> and <1 -1 0>, each have their zero in a different column.
                les_sys_th(2, 7) = "1"
                les_sys_th(2, 8) = "-1"
                les_sys_th(2, 9) = "0"
                les_sys_th(2, 10) = ">"


                'syst 4
                'slip ( 1  -1 -1 ) <0  1  -1>
                'tau0 = 541.82
                les_sys_th(3, 1) = "("
                ' Row 3 opens the second plane, (1 -1 -1). Its directions reuse the forms of the
                ' first plane with signs changed so that each still gives zero against the new
                ' plane.
                les_sys_th(3, 2) = "1"
                les_sys_th(3, 3) = "-1"
                les_sys_th(3, 4) = "-1"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                ' <0 1 -1> on (1 -1 -1): 0 - 1 + 1 = 0.
                les_sys_th(3, 7) = "0"
                les_sys_th(3, 8) = "1"
                les_sys_th(3, 9) = "-1"
                les_sys_th(3, 10) = ">"

                'syst 5
                'slip ( 1  -1 -1 ) <1  0 1>
                'tau0 = 541.82
                les_sys_th(4, 1) = "("
                les_sys_th(4, 2) = "1"
                les_sys_th(4, 3) = "-1"
                les_sys_th(4, 4) = "-1"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                ' <1 0 1> on (1 -1 -1): 1 + 0 - 1 = 0, the direction of row 1 on a different
                ' plane.
                les_sys_th(4, 7) = "1"
                les_sys_th(4, 8) = "0"
                les_sys_th(4, 9) = "1"
                les_sys_th(4, 10) = ">"

                'syst 6
                'slip ( 1  -1 -1 ) <1  1  0 >
                'tau0 = 541.82
                les_sys_th(5, 1) = "("
                les_sys_th(5, 2) = "1"
                les_sys_th(5, 3) = "-1"
                les_sys_th(5, 4) = "-1"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                ' <1 1 0> on (1 -1 -1): 1 - 1 + 0 = 0.
                les_sys_th(5, 7) = "1"
                les_sys_th(5, 8) = "1"
                les_sys_th(5, 9) = "0"
                les_sys_th(5, 10) = ">"

                'syst 7
                'slip ( 1  -1 1 ) <0  1  1>
                'tau0 = 541.82
                les_sys_th(6, 1) = "("
                ' Row 6 opens the third plane, (1 -1 1). The first plane index is 1 on all twelve
                ' rows of this family, so only columns 3 and 4 tell the four planes apart.
                les_sys_th(6, 2) = "1"
                les_sys_th(6, 3) = "-1"
                les_sys_th(6, 4) = "1"
                les_sys_th(6, 5) = ")"

                les_sys_th(6, 6) = "<"
                ' <0 1 1> on (1 -1 1): 0 - 1 + 1 = 0, the direction of row 0 on a different plane.
                les_sys_th(6, 7) = "0"
                les_sys_th(6, 8) = "1"
                les_sys_th(6, 9) = "1"
                les_sys_th(6, 10) = ">"

                'syst 8
                'slip ( 1  -1 1 ) <1 0  -1>
                'tau0 = 541.82
                les_sys_th(7, 1) = "("
                les_sys_th(7, 2) = "1"
                les_sys_th(7, 3) = "-1"
                les_sys_th(7, 4) = "1"
                les_sys_th(7, 5) = ")"

                les_sys_th(7, 6) = "<"
                ' <1 0 -1> on (1 -1 1): 1 + 0 - 1 = 0.
                les_sys_th(7, 7) = "1"
                les_sys_th(7, 8) = "0"
                les_sys_th(7, 9) = "-1"
                les_sys_th(7, 10) = ">"

                'syst 9
                'slip ( 1  -1 1 ) <1  1  0 >
                'tau0 = 541.82
                les_sys_th(8, 1) = "("
                les_sys_th(8, 2) = "1"
                les_sys_th(8, 3) = "-1"
                les_sys_th(8, 4) = "1"
                les_sys_th(8, 5) = ")"

                les_sys_th(8, 6) = "<"
                ' <1 1 0> on (1 -1 1): 1 - 1 + 0 = 0; this direction also appears on row 5.
                les_sys_th(8, 7) = "1"
                les_sys_th(8, 8) = "1"
                les_sys_th(8, 9) = "0"
                les_sys_th(8, 10) = ">"

                'syst 10
                'slip ( 1  1  1  ) <0  1  -1>
                'tau0 = 541.82
                les_sys_th(9, 1) = "("
                ' Row 9 opens the last plane, (1 1 1). Since every index of this plane is 1, each
                ' of its directions must have indices summing to zero.
                les_sys_th(9, 2) = "1"
                les_sys_th(9, 3) = "1"
                les_sys_th(9, 4) = "1"
                les_sys_th(9, 5) = ")"

                les_sys_th(9, 6) = "<"
                ' <0 1 -1> gives 0 + 1 - 1 = 0.
                les_sys_th(9, 7) = "0"
                les_sys_th(9, 8) = "1"
                les_sys_th(9, 9) = "-1"
                les_sys_th(9, 10) = ">"


                'syst 11
                'slip ( 1  1  1  ) <1  0  -1>
                'tau0 = 541.82
                les_sys_th(10, 1) = "("
                les_sys_th(10, 2) = "1"
                les_sys_th(10, 3) = "1"
                les_sys_th(10, 4) = "1"
                les_sys_th(10, 5) = ")"

                les_sys_th(10, 6) = "<"
                ' <1 0 -1> gives 1 + 0 - 1 = 0.
                les_sys_th(10, 7) = "1"
                les_sys_th(10, 8) = "0"
                les_sys_th(10, 9) = "-1"
                les_sys_th(10, 10) = ">"


                'syst 12
                'slip ( 1  1  1 ) <1  -1  0>
                'tau0 = 541.82
                les_sys_th(11, 1) = "("
                ' Row 11 is the last filled row, index nsmx - 1. Row 12 exists after the ReDim but
                ' stays unset and is never read by the join loop.
                les_sys_th(11, 2) = "1"
                les_sys_th(11, 3) = "1"
                les_sys_th(11, 4) = "1"
                les_sys_th(11, 5) = ")"

                les_sys_th(11, 6) = "<"
                ' <1 -1 0> against (1 1 1) gives 1 - 1 + 0 = 0.
                les_sys_th(11, 7) = "1"
                les_sys_th(11, 8) = "-1"
                les_sys_th(11, 9) = "0"
                les_sys_th(11, 10) = ">"

            ' These twelve rows use the same four planes in the same order as (111)<110>, three
            ' per plane. Each row lists a single sense of its direction: (1 1 -1) with <-2 1 -1>
            ' gives -2 + 1 + 1 = 0.
            Case "(111)<112>"

                ' nsmx is 12 again, so this family yields as many les_SS entries as (111)<110>.
                ajout_nom.nsmx = 12
                ' ReDim without Preserve allocates a fresh array; since les_sys_th is declared
                ' anew on each call and only one Case runs, no cell from an earlier family is
                ' carried over.
                ReDim les_sys_th(ajout_nom.nsmx, 11)

                ' The label text is fixed per Case and is not stored on ajout_nom, so the record
                ' itself carries no Cubic or Hexagonal marker from this method.
                Label_lasym.Text = "Cubic"

                'famille (111)<112>
                'tau0 = 1323.2
                'schmidt 0.471

                'system 1
                les_sys_th(0, 1) = "("
                ' Rows 0-2 share plane (1 1 -1), rows 3-5 (1 -1 -1), rows 6-8 (1 -1 1) and rows
                ' 9-11 (1 1 1).
                les_sys_th(0, 2) = "1"
                les_sys_th(0, 3) = "1"
                les_sys_th(0, 4) = "-1"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                ' Within each plane group of this family the ±2 of the direction sits in column 7
                ' on the first row, column 9 on the second and column 8 on the third.
                les_sys_th(0, 7) = "-2"
                les_sys_th(0, 8) = "1"
                les_sys_th(0, 9) = "-1"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                ' System 2 repeats the plane (1 1 -1) of system 1; only columns 7-9 differ.
                les_sys_th(1, 2) = "1"
                les_sys_th(1, 3) = "1"
                les_sys_th(1, 4) = "-1"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                les_sys_th(1, 7) = "1"
                les_sys_th(1, 8) = "1"
                ' <1 1 2> on (1 1 -1): 1 + 1 - 2 = 0.
                les_sys_th(1, 9) = "2"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                les_sys_th(2, 2) = "1"
                les_sys_th(2, 3) = "1"
                les_sys_th(2, 4) = "-1"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                les_sys_th(2, 7) = "-1"
                ' <-1 2 1> on (1 1 -1): -1 + 2 - 1 = 0.
                les_sys_th(2, 8) = "2"
                les_sys_th(2, 9) = "1"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                ' Row 3 opens the second plane, (1 -1 -1).
                les_sys_th(3, 2) = "1"
                les_sys_th(3, 3) = "-1"
                les_sys_th(3, 4) = "-1"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                ' <-2 -1 -1> on (1 -1 -1): -2 + 1 + 1 = 0.
                les_sys_th(3, 7) = "-2"
                les_sys_th(3, 8) = "-1"
                les_sys_th(3, 9) = "-1"
                les_sys_th(3, 10) = ">"


                'system 5
                les_sys_th(4, 1) = "("
                les_sys_th(4, 2) = "1"
                les_sys_th(4, 3) = "-1"
                les_sys_th(4, 4) = "-1"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                les_sys_th(4, 7) = "1"
                les_sys_th(4, 8) = "-1"
                ' <1 -1 2> on (1 -1 -1): 1 + 1 - 2 = 0.
                les_sys_th(4, 9) = "2"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                les_sys_th(5, 2) = "1"
                les_sys_th(5, 3) = "-1"
                les_sys_th(5, 4) = "-1"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                les_sys_th(5, 7) = "-1"
                ' <-1 -2 1> on (1 -1 -1): -1 + 2 - 1 = 0.
                les_sys_th(5, 8) = "-2"
                les_sys_th(5, 9) = "1"
                les_sys_th(5, 10) = ">"


                'system 7
                les_sys_th(6, 1) = "("
                ' Row 6 opens the third plane, (1 -1 1).
                les_sys_th(6, 2) = "1"
                les_sys_th(6, 3) = "-1"
                les_sys_th(6, 4) = "1"
                les_sys_th(6, 5) = ")"

                les_sys_th(6, 6) = "<"
                ' <-2 -1 1> on (1 -1 1): -2 + 1 + 1 = 0.
                les_sys_th(6, 7) = "-2"
                les_sys_th(6, 8) = "-1"
                les_sys_th(6, 9) = "1"
                les_sys_th(6, 10) = ">"


                'system 8
                les_sys_th(7, 1) = "("
                les_sys_th(7, 2) = "1"
                les_sys_th(7, 3) = "-1"
                les_sys_th(7, 4) = "1"
                les_sys_th(7, 5) = ")"

                les_sys_th(7, 6) = "<"
                les_sys_th(7, 7) = "1"
                les_sys_th(7, 8) = "-1"
                ' <1 -1 -2> on (1 -1 1): 1 + 1 - 2 = 0.
                les_sys_th(7, 9) = "-2"
                les_sys_th(7, 10) = ">"


                'system 9
                les_sys_th(8, 1) = "("
                les_sys_th(8, 2) = "1"
                les_sys_th(8, 3) = "-1"
                les_sys_th(8, 4) = "1"
                les_sys_th(8, 5) = ")"

                les_sys_th(8, 6) = "<"
                les_sys_th(8, 7) = "-1"
                ' <-1 -2 -1> on (1 -1 1): -1 + 2 - 1 = 0.
                les_sys_th(8, 8) = "-2"
                les_sys_th(8, 9) = "-1"
                les_sys_th(8, 10) = ">"


                'system 10
                les_sys_th(9, 1) = "("
                ' Row 9 opens the last plane, (1 1 1), so each direction here must have indices
                ' summing to zero.
                les_sys_th(9, 2) = "1"
                les_sys_th(9, 3) = "1"
                les_sys_th(9, 4) = "1"
                les_sys_th(9, 5) = ")"

                les_sys_th(9, 6) = "<"
                ' <-2 1 1>: -2 + 1 + 1 = 0.
                les_sys_th(9, 7) = "-2"
                les_sys_th(9, 8) = "1"
                les_sys_th(9, 9) = "1"
                les_sys_th(9, 10) = ">"


                'system 11
                les_sys_th(10, 1) = "("
                les_sys_th(10, 2) = "1"
                les_sys_th(10, 3) = "1"
                les_sys_th(10, 4) = "1"
                les_sys_th(10, 5) = ")"

                les_sys_th(10, 6) = "<"
                les_sys_th(10, 7) = "1"
                les_sys_th(10, 8) = "1"
                ' <1 1 -2>: 1 + 1 - 2 = 0.
                les_sys_th(10, 9) = "-2"
                les_sys_th(10, 10) = ">"


                'system 12
                les_sys_th(11, 1) = "("
                les_sys_th(11, 2) = "1"
                les_sys_th(11, 3) = "1"
                les_sys_th(11, 4) = "1"
                les_sys_th(11, 5) = ")"

                les_sys_th(11, 6) = "<"
                les_sys_th(11, 7) = "-1"
                ' <-1 2 -1>: -1 + 2 - 1 = 0, on the last filled row.
                les_sys_th(11, 8) = "2"
                les_sys_th(11, 9) = "-1"
                les_sys_th(11, 10) = ">"

            ' Each of the three cube planes carries two directions. For example, (1 0 0) takes <0
            ' 1 1> in row 0 and <0 1 -1> in row 1, giving 3 x 2 = 6 systems.
            Case "(100)<110>"

                ' Six rows here, so les_sys_th is 7 x 12 and les_SS gets six strings, half as many
                ' as the 12-row families.
                ajout_nom.nsmx = 6
                ReDim les_sys_th(ajout_nom.nsmx, 11)

                Label_lasym.Text = "Cubic"

                'famille (100)<110>
                'Schmidt 0.5

                'system 1
                les_sys_th(0, 1) = "("
                ' Each plane is one cube axis, a single 1 and two 0s. Rows 0-1 use (1 0 0), rows
                ' 2-3 (0 1 0) and rows 4-5 (0 0 1).
                les_sys_th(0, 2) = "1"
                les_sys_th(0, 3) = "0"
                les_sys_th(0, 4) = "0"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                ' For a cube-axis plane the check reduces to one product: the direction must have
                ' 0 where the plane has its 1, here in column 7.
                les_sys_th(0, 7) = "0"
                les_sys_th(0, 8) = "1"
                les_sys_th(0, 9) = "1"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "1"
                les_sys_th(1, 3) = "0"
                les_sys_th(1, 4) = "0"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                les_sys_th(1, 7) = "0"
                les_sys_th(1, 8) = "1"
                ' <0 1 -1> keeps the 0 in column 7, so the only nonzero plane index meets a zero
                ' and the sum is 0.
                les_sys_th(1, 9) = "-1"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                ' Plane (0 1 0) has its 1 in column 3, so both of its directions carry 0 in column
                ' 8.
                les_sys_th(2, 2) = "0"
                les_sys_th(2, 3) = "1"
                les_sys_th(2, 4) = "0"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                les_sys_th(2, 7) = "1"
                les_sys_th(2, 8) = "0"
                les_sys_th(2, 9) = "1"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                les_sys_th(3, 2) = "0"
                les_sys_th(3, 3) = "1"
                les_sys_th(3, 4) = "0"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                les_sys_th(3, 7) = "1"
                les_sys_th(3, 8) = "0"
                ' <1 0 -1> on (0 1 0): 0 + 0 + 0 = 0.
                les_sys_th(3, 9) = "-1"
                les_sys_th(3, 10) = ">"

                'system 5
                les_sys_th(4, 1) = "("
                ' Plane (0 0 1): the directions on rows 4 and 5 carry their 0 in column 9.
                les_sys_th(4, 2) = "0"
                les_sys_th(4, 3) = "0"
                les_sys_th(4, 4) = "1"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                les_sys_th(4, 7) = "1"
                les_sys_th(4, 8) = "1"
                les_sys_th(4, 9) = "0"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                les_sys_th(5, 2) = "0"
                les_sys_th(5, 3) = "0"
                les_sys_th(5, 4) = "1"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                les_sys_th(5, 7) = "1"
                ' <1 -1 0> on (0 0 1) gives 0. Rows 1, 3 and 5 each hold the other sign variant of
                ' the direction used on rows 0, 2 and 4.
                les_sys_th(5, 8) = "-1"
                les_sys_th(5, 9) = "0"
                les_sys_th(5, 10) = ">"

            ' Each row pairs a plane with a direction of the same form lying in it. For example,
            ' (1 -1 0) with <1 1 0> gives 1 - 1 + 0 = 0.
            Case "(110)<110>"

                ' Six systems; the planes here are the same six used by (110)<100>, in the same
                ' row order.
                ajout_nom.nsmx = 6
                ReDim les_sys_th(ajout_nom.nsmx, 11)

                Label_lasym.Text = "Cubic"

                'famille (110)<110> sélectionnée par défaut
                'Schmidt 0.408

                'system 1
                les_sys_th(0, 1) = "("
                ' Rows 0-2 use planes with one index negated, (1 -1 0), (0 1 -1) and (-1 0 1);
                ' rows 3-5 use the all-positive forms.
                les_sys_th(0, 2) = "1"
                les_sys_th(0, 3) = "-1"
                les_sys_th(0, 4) = "0"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                les_sys_th(0, 7) = "1"
                les_sys_th(0, 8) = "1"
                les_sys_th(0, 9) = "0"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "0"
                les_sys_th(1, 3) = "1"
                les_sys_th(1, 4) = "-1"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                ' <0 1 1> on (0 1 -1): 0 + 1 - 1 = 0.
                les_sys_th(1, 7) = "0"
                les_sys_th(1, 8) = "1"
                les_sys_th(1, 9) = "1"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                les_sys_th(2, 2) = "-1"
                les_sys_th(2, 3) = "0"
                les_sys_th(2, 4) = "1"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                ' <1 0 1> on (-1 0 1): -1 + 0 + 1 = 0.
                les_sys_th(2, 7) = "1"
                les_sys_th(2, 8) = "0"
                les_sys_th(2, 9) = "1"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                ' Row 3 swaps the plane and direction of row 0, giving (1 1 0) with <1 -1 0>. The
                ' dot product is symmetric, so a swapped pair still gives 0; rows 4 and 5 swap
                ' rows 1 and 2 the same way.
                les_sys_th(3, 2) = "1"
                les_sys_th(3, 3) = "1"
                les_sys_th(3, 4) = "0"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                les_sys_th(3, 7) = "1"
                les_sys_th(3, 8) = "-1"
                les_sys_th(3, 9) = "0"
                les_sys_th(3, 10) = ">"


                'system 5
                les_sys_th(4, 1) = "("
                les_sys_th(4, 2) = "0"
                les_sys_th(4, 3) = "1"
                les_sys_th(4, 4) = "1"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                ' <0 1 -1> on (0 1 1): 0 + 1 - 1 = 0, the swap of row 1.
                les_sys_th(4, 7) = "0"
                les_sys_th(4, 8) = "1"
                les_sys_th(4, 9) = "-1"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                les_sys_th(5, 2) = "1"
                les_sys_th(5, 3) = "0"
                les_sys_th(5, 4) = "1"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                ' <-1 0 1> on (1 0 1): -1 + 0 + 1 = 0, the swap of row 2.
                les_sys_th(5, 7) = "-1"
                les_sys_th(5, 8) = "0"
                les_sys_th(5, 9) = "1"
                les_sys_th(5, 10) = ">"

            ' Each of the six planes takes one cube axis lying in it. For example, (1 -1 0) with
            ' <0 0 1> gives 0.
            Case "(110)<100>"

                ' Six systems; each row pairs one of the six planes with a single cube axis.
                ajout_nom.nsmx = 6
                ReDim les_sys_th(ajout_nom.nsmx, 11)

                Label_lasym.Text = "Cubic"

                'famille (110)<100> sélectionnée par défaut
                'Schmidt 0.5

                'system 1
                les_sys_th(0, 1) = "("
                les_sys_th(0, 2) = "1"
                les_sys_th(0, 3) = "-1"
                les_sys_th(0, 4) = "0"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                ' The direction is the cube axis at the column where the plane has its 0: (1 -1 0)
                ' has 0 in column 4, so the 1 of the direction goes in column 9.
                les_sys_th(0, 7) = "0"
                les_sys_th(0, 8) = "0"
                les_sys_th(0, 9) = "1"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "0"
                les_sys_th(1, 3) = "1"
                les_sys_th(1, 4) = "-1"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                ' (0 1 -1) has its 0 in column 2, so the direction is <1 0 0> and every product in
                ' the sum is 0.
                les_sys_th(1, 7) = "1"
                les_sys_th(1, 8) = "0"
                les_sys_th(1, 9) = "0"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                les_sys_th(2, 2) = "-1"
                les_sys_th(2, 3) = "0"
                les_sys_th(2, 4) = "1"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                ' (-1 0 1) has its 0 in column 3, so the direction is <0 1 0>.
                les_sys_th(2, 7) = "0"
                les_sys_th(2, 8) = "1"
                les_sys_th(2, 9) = "0"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                ' Rows 3-5 repeat the directions of rows 0-2 on the all-positive planes, since
                ' each plane keeps its 0 in the same column.
                les_sys_th(3, 2) = "1"
                les_sys_th(3, 3) = "1"
                les_sys_th(3, 4) = "0"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                les_sys_th(3, 7) = "0"
                les_sys_th(3, 8) = "0"
                les_sys_th(3, 9) = "1"
                les_sys_th(3, 10) = ">"


                'system 5
                les_sys_th(4, 1) = "("
                les_sys_th(4, 2) = "0"
                les_sys_th(4, 3) = "1"
                les_sys_th(4, 4) = "1"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                les_sys_th(4, 7) = "1"
                les_sys_th(4, 8) = "0"
                les_sys_th(4, 9) = "0"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                les_sys_th(5, 2) = "1"
                les_sys_th(5, 3) = "0"
                les_sys_th(5, 4) = "1"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                les_sys_th(5, 7) = "0"
                les_sys_th(5, 8) = "1"
                les_sys_th(5, 9) = "0"
                les_sys_th(5, 10) = ">"

            ' Six planes each appear twice with different directions, giving 12 rows. For example,
            ' (0 1 1) is in row 0 with <1 1 -1> and in row 6 with <1 -1 1>, and both give 0 + 1 -
            ' 1 = 0.
            Case "(110)<111>"

                ' Twelve systems from six planes; each plane appears in two direction groups.
                ajout_nom.nsmx = 12
                ReDim les_sys_th(ajout_nom.nsmx, 11)

                Label_lasym.Text = "Cubic"

                '(110)<111> 
                'Schmidt 0.272

                'system 1
                les_sys_th(0, 1) = "("
                ' Rows 0-2 share the direction <1 1 -1>, rows 3-5 <1 -1 -1>, rows 6-8 <1 -1 1> and
                ' rows 9-11 <1 1 1>; each group lists three planes that contain its direction.
                les_sys_th(0, 2) = "0"
                les_sys_th(0, 3) = "1"
                les_sys_th(0, 4) = "1"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                les_sys_th(0, 7) = "1"
                les_sys_th(0, 8) = "1"
                les_sys_th(0, 9) = "-1"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "1"
                les_sys_th(1, 3) = "0"
                les_sys_th(1, 4) = "1"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                ' <1 1 -1> on (1 0 1): 1 + 0 - 1 = 0.
                les_sys_th(1, 7) = "1"
                les_sys_th(1, 8) = "1"
                les_sys_th(1, 9) = "-1"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                les_sys_th(2, 2) = "1"
                les_sys_th(2, 3) = "-1"
                les_sys_th(2, 4) = "0"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                ' <1 1 -1> on (1 -1 0): 1 - 1 + 0 = 0.
                les_sys_th(2, 7) = "1"
                les_sys_th(2, 8) = "1"
                les_sys_th(2, 9) = "-1"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                ' Row 3 opens the <1 -1 -1> group with plane (0 1 -1): 0 - 1 + 1 = 0.
                les_sys_th(3, 2) = "0"
                les_sys_th(3, 3) = "1"
                les_sys_th(3, 4) = "-1"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                les_sys_th(3, 7) = "1"
                les_sys_th(3, 8) = "-1"
                les_sys_th(3, 9) = "-1"
                les_sys_th(3, 10) = ">"


                'system 5
                les_sys_th(4, 1) = "("
                ' (1 0 1) with <1 -1 -1>: 1 + 0 - 1 = 0, the plane of row 1 with a second
                ' direction.
                les_sys_th(4, 2) = "1"
                les_sys_th(4, 3) = "0"
                les_sys_th(4, 4) = "1"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                les_sys_th(4, 7) = "1"
                les_sys_th(4, 8) = "-1"
                les_sys_th(4, 9) = "-1"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                ' (1 1 0) with <1 -1 -1>: 1 - 1 + 0 = 0.
                les_sys_th(5, 2) = "1"
                les_sys_th(5, 3) = "1"
                les_sys_th(5, 4) = "0"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                les_sys_th(5, 7) = "1"
                les_sys_th(5, 8) = "-1"
                les_sys_th(5, 9) = "-1"
                les_sys_th(5, 10) = ">"

                'system 7
                les_sys_th(6, 1) = "("
                les_sys_th(6, 2) = "0"
                les_sys_th(6, 3) = "1"
                les_sys_th(6, 4) = "1"
                les_sys_th(6, 5) = ")"

                les_sys_th(6, 6) = "<"
                les_sys_th(6, 7) = "1"
                les_sys_th(6, 8) = "-1"
                les_sys_th(6, 9) = "1"
                les_sys_th(6, 10) = ">"


                'system 8
                les_sys_th(7, 1) = "("
                ' (1 0 -1) with <1 -1 1>: 1 + 0 - 1 = 0.
                les_sys_th(7, 2) = "1"
                les_sys_th(7, 3) = "0"
                les_sys_th(7, 4) = "-1"
                les_sys_th(7, 5) = ")"

                les_sys_th(7, 6) = "<"
                les_sys_th(7, 7) = "1"
                les_sys_th(7, 8) = "-1"
                les_sys_th(7, 9) = "1"
                les_sys_th(7, 10) = ">"


                'system 9
                les_sys_th(8, 1) = "("
                ' (1 1 0) with <1 -1 1>: 1 - 1 + 0 = 0, the second use of the plane of row 5.
                les_sys_th(8, 2) = "1"
                les_sys_th(8, 3) = "1"
                les_sys_th(8, 4) = "0"
                les_sys_th(8, 5) = ")"

                les_sys_th(8, 6) = "<"
                les_sys_th(8, 7) = "1"
                les_sys_th(8, 8) = "-1"
                les_sys_th(8, 9) = "1"
                les_sys_th(8, 10) = ">"


                'system 10
                les_sys_th(9, 1) = "("
                ' Row 9 opens the <1 1 1> group; each of its planes must have indices summing to
                ' zero, as (0 1 -1) does.
                les_sys_th(9, 2) = "0"
                les_sys_th(9, 3) = "1"
                les_sys_th(9, 4) = "-1"
                les_sys_th(9, 5) = ")"

                les_sys_th(9, 6) = "<"
                les_sys_th(9, 7) = "1"
                les_sys_th(9, 8) = "1"
                les_sys_th(9, 9) = "1"
                les_sys_th(9, 10) = ">"


                'system 11
                les_sys_th(10, 1) = "("
                ' (1 0 -1) with <1 1 1>: 1 + 0 - 1 = 0; this plane is also used on row 7.
                les_sys_th(10, 2) = "1"
                les_sys_th(10, 3) = "0"
                les_sys_th(10, 4) = "-1"
                les_sys_th(10, 5) = ")"

                les_sys_th(10, 6) = "<"
                les_sys_th(10, 7) = "1"
                les_sys_th(10, 8) = "1"
                les_sys_th(10, 9) = "1"
                les_sys_th(10, 10) = ">"


                'system 12
                les_sys_th(11, 1) = "("
                ' (1 -1 0) with <1 1 1>: 1 - 1 + 0 = 0; this plane is also used on row 2.
                les_sys_th(11, 2) = "1"
                les_sys_th(11, 3) = "-1"
                les_sys_th(11, 4) = "0"
                les_sys_th(11, 5) = ")"

                les_sys_th(11, 6) = "<"
                les_sys_th(11, 7) = "1"
                les_sys_th(11, 8) = "1"
                les_sys_th(11, 9) = "1"
                les_sys_th(11, 10) = ">"

            ' Rows are grouped by direction: 0-2 share <1 1 -1>, 3-5 <1 -1 -1>, 6-8 <1 -1 1> and
            ' 9-11 <1 1 1>, each lying in three planes. For example, (2 -1 1) with <1 1 -1> gives
            ' 2 - 1 - 1 = 0.
            Case "(112)<111>"

                ' Twelve systems in four direction groups of three rows each.
                ajout_nom.nsmx = 12
                ReDim les_sys_th(ajout_nom.nsmx, 11)

                Label_lasym.Text = "Cubic"

                '(112)<111>
                'Schmidt =0.156

                'system 1
                les_sys_th(0, 1) = "("
                ' Within each group the 2 of the plane moves through columns 2, 3 and 4 on
                ' successive rows; here it is in column 2.
                les_sys_th(0, 2) = "2"
                les_sys_th(0, 3) = "-1"
                les_sys_th(0, 4) = "1"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                les_sys_th(0, 7) = "1"
                les_sys_th(0, 8) = "1"
                les_sys_th(0, 9) = "-1"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "1"
                ' (1 -2 -1) with <1 1 -1>: 1 - 2 + 1 = 0.
                les_sys_th(1, 3) = "-2"
                les_sys_th(1, 4) = "-1"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                les_sys_th(1, 7) = "1"
                les_sys_th(1, 8) = "1"
                les_sys_th(1, 9) = "-1"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                les_sys_th(2, 2) = "1"
                les_sys_th(2, 3) = "1"
                ' (1 1 2) with <1 1 -1>: 1 + 1 - 2 = 0.
                les_sys_th(2, 4) = "2"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                les_sys_th(2, 7) = "1"
                les_sys_th(2, 8) = "1"
                les_sys_th(2, 9) = "-1"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                ' Row 3 opens the <1 -1 -1> group: (2 1 1) gives 2 - 1 - 1 = 0.
                les_sys_th(3, 2) = "2"
                les_sys_th(3, 3) = "1"
                les_sys_th(3, 4) = "1"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                les_sys_th(3, 7) = "1"
                les_sys_th(3, 8) = "-1"
                les_sys_th(3, 9) = "-1"
                les_sys_th(3, 10) = ">"


                'system 5
                les_sys_th(4, 1) = "("
                les_sys_th(4, 2) = "1"
                ' (1 2 -1) with <1 -1 -1>: 1 - 2 + 1 = 0.
                les_sys_th(4, 3) = "2"
                les_sys_th(4, 4) = "-1"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                les_sys_th(4, 7) = "1"
                les_sys_th(4, 8) = "-1"
                les_sys_th(4, 9) = "-1"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                les_sys_th(5, 2) = "1"
                les_sys_th(5, 3) = "-1"
                ' (1 -1 2) with <1 -1 -1>: 1 + 1 - 2 = 0.
                les_sys_th(5, 4) = "2"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                les_sys_th(5, 7) = "1"
                les_sys_th(5, 8) = "-1"
                les_sys_th(5, 9) = "-1"
                les_sys_th(5, 10) = ">"


                'system 7
                les_sys_th(6, 1) = "("
                ' Row 6 opens the <1 -1 1> group: (2 1 -1) gives 2 - 1 - 1 = 0.
                les_sys_th(6, 2) = "2"
                les_sys_th(6, 3) = "1"
                les_sys_th(6, 4) = "-1"
                les_sys_th(6, 5) = ")"

                les_sys_th(6, 6) = "<"
                les_sys_th(6, 7) = "1"
                les_sys_th(6, 8) = "-1"
                les_sys_th(6, 9) = "1"
                les_sys_th(6, 10) = ">"

                'system 8
                les_sys_th(7, 1) = "("
                les_sys_th(7, 2) = "1"
                ' (1 2 1) with <1 -1 1>: 1 - 2 + 1 = 0.
                les_sys_th(7, 3) = "2"
                les_sys_th(7, 4) = "1"
                les_sys_th(7, 5) = ")"

                les_sys_th(7, 6) = "<"
                les_sys_th(7, 7) = "1"
                les_sys_th(7, 8) = "-1"
                les_sys_th(7, 9) = "1"
                les_sys_th(7, 10) = ">"


                'system 9
                les_sys_th(8, 1) = "("
                les_sys_th(8, 2) = "1"
                les_sys_th(8, 3) = "-1"
                ' (1 -1 -2) with <1 -1 1>: 1 + 1 - 2 = 0.
                les_sys_th(8, 4) = "-2"
                les_sys_th(8, 5) = ")"

                les_sys_th(8, 6) = "<"
                les_sys_th(8, 7) = "1"
                les_sys_th(8, 8) = "-1"
                les_sys_th(8, 9) = "1"
                les_sys_th(8, 10) = ">"


                'system 10
                les_sys_th(9, 1) = "("
                ' Row 9 opens the <1 1 1> group; the plane indices must sum to zero, as those of
                ' (2 -1 -1) do.
                les_sys_th(9, 2) = "2"
                les_sys_th(9, 3) = "-1"
                les_sys_th(9, 4) = "-1"
                les_sys_th(9, 5) = ")"

                les_sys_th(9, 6) = "<"
                les_sys_th(9, 7) = "1"
                les_sys_th(9, 8) = "1"
                les_sys_th(9, 9) = "1"
                les_sys_th(9, 10) = ">"


                'system 11
                les_sys_th(10, 1) = "("
                les_sys_th(10, 2) = "1"
                ' (1 -2 1) sums to 0 against <1 1 1>.
                les_sys_th(10, 3) = "-2"
                les_sys_th(10, 4) = "1"
                les_sys_th(10, 5) = ")"

                les_sys_th(10, 6) = "<"
                les_sys_th(10, 7) = "1"
                les_sys_th(10, 8) = "1"
                les_sys_th(10, 9) = "1"
                les_sys_th(10, 10) = ">"

                'system 12
                les_sys_th(11, 1) = "("
                les_sys_th(11, 2) = "1"
                les_sys_th(11, 3) = "1"
                ' (1 1 -2) sums to 0 against <1 1 1>; this is the last filled row, index 11.
                les_sys_th(11, 4) = "-2"
                les_sys_th(11, 5) = ")"

                les_sys_th(11, 6) = "<"
                les_sys_th(11, 7) = "1"
                les_sys_th(11, 8) = "1"
                les_sys_th(11, 9) = "1"
                les_sys_th(11, 10) = ">"

            ' Both labels give the same 24 rows, because in a cubic crystal {123} and {321} are
            ' the same set of index permutations. Rows 0-7 start with 1 in the plane, rows 8-15
            ' with 2 and rows 16-23 with 3. For example, (1 2 3) with <1 1 -1> gives 1 + 2 - 3 =
            ' 0.
            Case "(123)<111>", "(321)<111>"

                ' At 24 this is the largest family here, so les_sys_th reaches 25 rows x 12
                ' columns in this case.
                ajout_nom.nsmx = 24
                ' The ReDim reads ajout_nom.nsmx, so it has to follow the assignment above; in the
                ' other order the array would be sized from the value nsmx held before.
                ReDim les_sys_th(ajout_nom.nsmx, 11)
                Label_lasym.Text = "Cubic"

                'famille (321)<111>, (123)<111>

                'system 1
                les_sys_th(0, 1) = "("
                ' The 24 planes are the six orderings of 1, 2 and 3, each in four sign variants:
                ' unchanged, then with the third, the second and the first index negated. Rows 0-3
                ' use (1 2 3), 4-7 (1 3 2), 8-11 (2 3 1), 12-15 (2 1 3), 16-19 (3 1 2) and 20-23
                ' (3 2 1).
                les_sys_th(0, 2) = "1"
                les_sys_th(0, 3) = "2"
                les_sys_th(0, 4) = "3"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                les_sys_th(0, 7) = "1"
                les_sys_th(0, 8) = "1"
                les_sys_th(0, 9) = "-1"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "1"
                les_sys_th(1, 3) = "2"
                les_sys_th(1, 4) = "-3"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                ' (1 2 -3) with <1 1 1>: 1 + 2 - 3 = 0.
                les_sys_th(1, 7) = "1"
                les_sys_th(1, 8) = "1"
                les_sys_th(1, 9) = "1"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                les_sys_th(2, 2) = "1"
                les_sys_th(2, 3) = "-2"
                les_sys_th(2, 4) = "3"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                ' (1 -2 3) with <-1 1 1>: -1 - 2 + 3 = 0.
                les_sys_th(2, 7) = "-1"
                les_sys_th(2, 8) = "1"
                les_sys_th(2, 9) = "1"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                les_sys_th(3, 2) = "-1"
                les_sys_th(3, 3) = "2"
                les_sys_th(3, 4) = "3"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                ' (-1 2 3) with <1 -1 1>: -1 - 2 + 3 = 0.
                les_sys_th(3, 7) = "1"
                les_sys_th(3, 8) = "-1"
                les_sys_th(3, 9) = "1"
                les_sys_th(3, 10) = ">"


                'system 5
                les_sys_th(4, 1) = "("
                les_sys_th(4, 2) = "1"
                les_sys_th(4, 3) = "3"
                les_sys_th(4, 4) = "2"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                ' (1 3 2) with <1 -1 1>: 1 - 3 + 2 = 0.
                les_sys_th(4, 7) = "1"
                les_sys_th(4, 8) = "-1"
                les_sys_th(4, 9) = "1"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                les_sys_th(5, 2) = "1"
                les_sys_th(5, 3) = "3"
                les_sys_th(5, 4) = "-2"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                ' (1 3 -2) with <-1 1 1>: -1 + 3 - 2 = 0.
                les_sys_th(5, 7) = "-1"
                les_sys_th(5, 8) = "1"
                les_sys_th(5, 9) = "1"
                les_sys_th(5, 10) = ">"


                'system 7
                les_sys_th(6, 1) = "("
                les_sys_th(6, 2) = "1"
                les_sys_th(6, 3) = "-3"
                les_sys_th(6, 4) = "2"
                les_sys_th(6, 5) = ")"

                les_sys_th(6, 6) = "<"
                ' (1 -3 2) with <1 1 1>: 1 - 3 + 2 = 0.
                les_sys_th(6, 7) = "1"
                les_sys_th(6, 8) = "1"
                les_sys_th(6, 9) = "1"
                les_sys_th(6, 10) = ">"


                'system 8
                les_sys_th(7, 1) = "("
                les_sys_th(7, 2) = "-1"
                les_sys_th(7, 3) = "3"
                les_sys_th(7, 4) = "2"
                les_sys_th(7, 5) = ")"

                les_sys_th(7, 6) = "<"
                ' (-1 3 2) with <1 1 -1>: -1 + 3 - 2 = 0.
                les_sys_th(7, 7) = "1"
                les_sys_th(7, 8) = "1"
                les_sys_th(7, 9) = "-1"
                les_sys_th(7, 10) = ">"


                'system 9
                les_sys_th(8, 1) = "("
                les_sys_th(8, 2) = "2"
                les_sys_th(8, 3) = "3"
                les_sys_th(8, 4) = "1"
                les_sys_th(8, 5) = ")"

                les_sys_th(8, 6) = "<"
                ' (2 3 1) with <1 -1 1>: 2 - 3 + 1 = 0.
                les_sys_th(8, 7) = "1"
                les_sys_th(8, 8) = "-1"
                les_sys_th(8, 9) = "1"
                les_sys_th(8, 10) = ">"


                'system 10
                les_sys_th(9, 1) = "("
                les_sys_th(9, 2) = "2"
                les_sys_th(9, 3) = "3"
                les_sys_th(9, 4) = "-1"
                les_sys_th(9, 5) = ")"

                les_sys_th(9, 6) = "<"
                ' (2 3 -1) with <-1 1 1>: -2 + 3 - 1 = 0.
                les_sys_th(9, 7) = "-1"
                les_sys_th(9, 8) = "1"
                les_sys_th(9, 9) = "1"
                les_sys_th(9, 10) = ">"


                'system 11
                les_sys_th(10, 1) = "("
                les_sys_th(10, 2) = "2"
                les_sys_th(10, 3) = "-3"
                les_sys_th(10, 4) = "1"
                les_sys_th(10, 5) = ")"

                les_sys_th(10, 6) = "<"
                ' (2 -3 1) with <1 1 1>: 2 - 3 + 1 = 0.
                les_sys_th(10, 7) = "1"
                les_sys_th(10, 8) = "1"
                les_sys_th(10, 9) = "1"
                les_sys_th(10, 10) = ">"


                'system 12
                les_sys_th(11, 1) = "("
                les_sys_th(11, 2) = "-2"
                les_sys_th(11, 3) = "3"
                les_sys_th(11, 4) = "1"
                les_sys_th(11, 5) = ")"

                les_sys_th(11, 6) = "<"
                ' (-2 3 1) with <1 1 -1>: -2 + 3 - 1 = 0.
                les_sys_th(11, 7) = "1"
                les_sys_th(11, 8) = "1"
                les_sys_th(11, 9) = "-1"
                les_sys_th(11, 10) = ">"


                'system 13
                les_sys_th(12, 1) = "("
                les_sys_th(12, 2) = "2"
                les_sys_th(12, 3) = "1"
                les_sys_th(12, 4) = "3"
                les_sys_th(12, 5) = ")"

                les_sys_th(12, 6) = "<"
                ' (2 1 3) with <1 1 -1>: 2 + 1 - 3 = 0.
                les_sys_th(12, 7) = "1"
                les_sys_th(12, 8) = "1"
                les_sys_th(12, 9) = "-1"
                les_sys_th(12, 10) = ">"


                'system 14
                les_sys_th(13, 1) = "("
                les_sys_th(13, 2) = "2"
                les_sys_th(13, 3) = "1"
                les_sys_th(13, 4) = "-3"
                les_sys_th(13, 5) = ")"

                les_sys_th(13, 6) = "<"
                ' (2 1 -3) with <1 1 1>: 2 + 1 - 3 = 0.
                les_sys_th(13, 7) = "1"
                les_sys_th(13, 8) = "1"
                les_sys_th(13, 9) = "1"
                les_sys_th(13, 10) = ">"


                'system 15
                les_sys_th(14, 1) = "("
                les_sys_th(14, 2) = "2"
                les_sys_th(14, 3) = "-1"
                les_sys_th(14, 4) = "3"
                les_sys_th(14, 5) = ")"

                les_sys_th(14, 6) = "<"
                ' (2 -1 3) with <-1 1 1>: -2 - 1 + 3 = 0.
                les_sys_th(14, 7) = "-1"
                les_sys_th(14, 8) = "1"
                les_sys_th(14, 9) = "1"
                les_sys_th(14, 10) = ">"


                'system 16
                les_sys_th(15, 1) = "("
                les_sys_th(15, 2) = "-2"
                les_sys_th(15, 3) = "1"
                les_sys_th(15, 4) = "3"
                les_sys_th(15, 5) = ")"

                les_sys_th(15, 6) = "<"
                ' (-2 1 3) with <1 -1 1>: -2 - 1 + 3 = 0.
                les_sys_th(15, 7) = "1"
                les_sys_th(15, 8) = "-1"
                les_sys_th(15, 9) = "1"
                les_sys_th(15, 10) = ">"


                'system 17
                les_sys_th(16, 1) = "("
                les_sys_th(16, 2) = "3"
                les_sys_th(16, 3) = "1"
                les_sys_th(16, 4) = "2"
                les_sys_th(16, 5) = ")"

                les_sys_th(16, 6) = "<"
                ' (3 1 2) with <-1 1 1>: -3 + 1 + 2 = 0.
                les_sys_th(16, 7) = "-1"
                les_sys_th(16, 8) = "1"
                les_sys_th(16, 9) = "1"
                les_sys_th(16, 10) = ">"


                'system 18
                les_sys_th(17, 1) = "("
                les_sys_th(17, 2) = "3"
                les_sys_th(17, 3) = "1"
                les_sys_th(17, 4) = "-2"
                les_sys_th(17, 5) = ")"

                les_sys_th(17, 6) = "<"
                ' (3 1 -2) with <1 -1 1>: 3 - 1 - 2 = 0.
                les_sys_th(17, 7) = "1"
                les_sys_th(17, 8) = "-1"
                les_sys_th(17, 9) = "1"
                les_sys_th(17, 10) = ">"


                'system 19
                les_sys_th(18, 1) = "("
                les_sys_th(18, 2) = "3"
                les_sys_th(18, 3) = "-1"
                les_sys_th(18, 4) = "2"
                les_sys_th(18, 5) = ")"

                les_sys_th(18, 6) = "<"
                ' (3 -1 2) with <1 1 -1>: 3 - 1 - 2 = 0.
                les_sys_th(18, 7) = "1"
                les_sys_th(18, 8) = "1"
                les_sys_th(18, 9) = "-1"
                les_sys_th(18, 10) = ">"


                'system 20
                les_sys_th(19, 1) = "("
                les_sys_th(19, 2) = "-3"
                les_sys_th(19, 3) = "1"
                les_sys_th(19, 4) = "2"
                les_sys_th(19, 5) = ")"

                les_sys_th(19, 6) = "<"
                ' (-3 1 2) with <1 1 1>: -3 + 1 + 2 = 0.
                les_sys_th(19, 7) = "1"
                les_sys_th(19, 8) = "1"
                les_sys_th(19, 9) = "1"
                les_sys_th(19, 10) = ">"


                'system 21
                les_sys_th(20, 1) = "("
                les_sys_th(20, 2) = "3"
                les_sys_th(20, 3) = "2"
                les_sys_th(20, 4) = "1"
                les_sys_th(20, 5) = ")"

                les_sys_th(20, 6) = "<"
                ' (3 2 1) with <-1 1 1>: -3 + 2 + 1 = 0.
                les_sys_th(20, 7) = "-1"
                les_sys_th(20, 8) = "1"
                les_sys_th(20, 9) = "1"
                les_sys_th(20, 10) = ">"


                'system 22
                les_sys_th(21, 1) = "("
                les_sys_th(21, 2) = "3"
                les_sys_th(21, 3) = "2"
                les_sys_th(21, 4) = "-1"
                les_sys_th(21, 5) = ")"

                les_sys_th(21, 6) = "<"
                ' (3 2 -1) with <1 -1 1>: 3 - 2 - 1 = 0.
                les_sys_th(21, 7) = "1"
                les_sys_th(21, 8) = "-1"
                les_sys_th(21, 9) = "1"
                les_sys_th(21, 10) = ">"


                'system 23
                les_sys_th(22, 1) = "("
                les_sys_th(22, 2) = "3"
                les_sys_th(22, 3) = "-2"
                les_sys_th(22, 4) = "1"
                les_sys_th(22, 5) = ")"

                les_sys_th(22, 6) = "<"
                ' (3 -2 1) with <1 1 -1>: 3 - 2 - 1 = 0.
                les_sys_th(22, 7) = "1"
                les_sys_th(22, 8) = "1"
                les_sys_th(22, 9) = "-1"
                les_sys_th(22, 10) = ">"


                'system 24
                les_sys_th(23, 1) = "("
                les_sys_th(23, 2) = "-3"
                les_sys_th(23, 3) = "2"
                les_sys_th(23, 4) = "1"
                les_sys_th(23, 5) = ")"

                les_sys_th(23, 6) = "<"
                ' (-3 2 1) with <1 1 1>: -3 + 2 + 1 = 0. Row 23 is the last filled row, so row 24
                ' of les_sys_th stays unset.
                les_sys_th(23, 7) = "1"
                les_sys_th(23, 8) = "1"
                les_sys_th(23, 9) = "1"
                les_sys_th(23, 10) = ">"

            ' Each of the twelve planes is used once with a single direction sense. For example,
            ' (3 3 -2) with <1 1 3> gives 3 + 3 - 6 = 0, and (-2 3 3) with <3 1 1> gives -6 + 3 +
            ' 3 = 0.
            Case "(332)<113>Twin"

                ' Twelve twin systems; the Twin suffix only decides which Case runs, and the
                ' record is filled the same way as for slip families.
                ajout_nom.nsmx = 12
                ReDim les_sys_th(ajout_nom.nsmx, 11)
                Label_lasym.Text = "Cubic"

                'famille (332)<113>

                'system 1
                les_sys_th(0, 1) = "("
                ' Rows 0-3 hold the plane's 2 in column 4, rows 4-7 in column 3 and rows 8-11 in
                ' column 2. In every row the direction's 3 sits in that same column with the
                ' opposite sign, and its two 1s copy the signs of the plane's two 3s.
                les_sys_th(0, 2) = "3"
                les_sys_th(0, 3) = "3"
                les_sys_th(0, 4) = "-2"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                les_sys_th(0, 7) = "1"
                les_sys_th(0, 8) = "1"
                les_sys_th(0, 9) = "3"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "-3"
                les_sys_th(1, 3) = "3"
                les_sys_th(1, 4) = "2"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                ' (-3 3 2) with <-1 1 -3>: 3 + 3 - 6 = 0.
                les_sys_th(1, 7) = "-1"
                les_sys_th(1, 8) = "1"
                les_sys_th(1, 9) = "-3"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                les_sys_th(2, 2) = "-3"
                les_sys_th(2, 3) = "-3"
                les_sys_th(2, 4) = "-2"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                ' (-3 -3 -2) with <-1 -1 3>: 3 + 3 - 6 = 0.
                les_sys_th(2, 7) = "-1"
                les_sys_th(2, 8) = "-1"
                les_sys_th(2, 9) = "3"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                les_sys_th(3, 2) = "3"
                les_sys_th(3, 3) = "-3"
                les_sys_th(3, 4) = "2"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                ' (3 -3 2) with <1 -1 -3>: 3 + 3 - 6 = 0.
                les_sys_th(3, 7) = "1"
                les_sys_th(3, 8) = "-1"
                les_sys_th(3, 9) = "-3"
                les_sys_th(3, 10) = ">"


                'system 5
                les_sys_th(4, 1) = "("
                les_sys_th(4, 2) = "3"
                les_sys_th(4, 3) = "-2"
                les_sys_th(4, 4) = "3"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                ' (3 -2 3) with <1 3 1>: 3 - 6 + 3 = 0.
                les_sys_th(4, 7) = "1"
                les_sys_th(4, 8) = "3"
                les_sys_th(4, 9) = "1"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                les_sys_th(5, 2) = "-3"
                les_sys_th(5, 3) = "-2"
                les_sys_th(5, 4) = "-3"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                ' (-3 -2 -3) with <-1 3 -1>: 3 - 6 + 3 = 0.
                les_sys_th(5, 7) = "-1"
                les_sys_th(5, 8) = "3"
                les_sys_th(5, 9) = "-1"
                les_sys_th(5, 10) = ">"


                'system 7
                les_sys_th(6, 1) = "("
                les_sys_th(6, 2) = "-3"
                les_sys_th(6, 3) = "2"
                les_sys_th(6, 4) = "3"
                les_sys_th(6, 5) = ")"

                les_sys_th(6, 6) = "<"
                ' (-3 2 3) with <-1 -3 1>: 3 - 6 + 3 = 0.
                les_sys_th(6, 7) = "-1"
                les_sys_th(6, 8) = "-3"
                les_sys_th(6, 9) = "1"
                les_sys_th(6, 10) = ">"


                'system 8
                les_sys_th(7, 1) = "("
                les_sys_th(7, 2) = "3"
                les_sys_th(7, 3) = "2"
                les_sys_th(7, 4) = "-3"
                les_sys_th(7, 5) = ")"

                les_sys_th(7, 6) = "<"
                ' (3 2 -3) with <1 -3 -1>: 3 - 6 + 3 = 0.
                les_sys_th(7, 7) = "1"
                les_sys_th(7, 8) = "-3"
                les_sys_th(7, 9) = "-1"
                les_sys_th(7, 10) = ">"


                'system 9
                les_sys_th(8, 1) = "("
                les_sys_th(8, 2) = "-2"
                les_sys_th(8, 3) = "3"
                les_sys_th(8, 4) = "3"
                les_sys_th(8, 5) = ")"

                les_sys_th(8, 6) = "<"
                les_sys_th(8, 7) = "3"
                les_sys_th(8, 8) = "1"
                les_sys_th(8, 9) = "1"
                les_sys_th(8, 10) = ">"


                'system 10
                les_sys_th(9, 1) = "("
                les_sys_th(9, 2) = "2"
                les_sys_th(9, 3) = "3"
                les_sys_th(9, 4) = "-3"
                les_sys_th(9, 5) = ")"

                les_sys_th(9, 6) = "<"
                ' (2 3 -3) with <-3 1 -1>: -6 + 3 + 3 = 0.
                les_sys_th(9, 7) = "-3"
                les_sys_th(9, 8) = "1"
                les_sys_th(9, 9) = "-1"
                les_sys_th(9, 10) = ">"


                'system 11
                les_sys_th(10, 1) = "("
                les_sys_th(10, 2) = "2"
                les_sys_th(10, 3) = "-3"
                les_sys_th(10, 4) = "3"
                les_sys_th(10, 5) = ")"

                les_sys_th(10, 6) = "<"
                ' (2 -3 3) with <-3 -1 1>: -6 + 3 + 3 = 0.
                les_sys_th(10, 7) = "-3"
                les_sys_th(10, 8) = "-1"
                les_sys_th(10, 9) = "1"
                les_sys_th(10, 10) = ">"


                'system 12
                les_sys_th(11, 1) = "("
                les_sys_th(11, 2) = "-2"
                les_sys_th(11, 3) = "-3"
                les_sys_th(11, 4) = "-3"
                les_sys_th(11, 5) = ")"

                les_sys_th(11, 6) = "<"
                ' (-2 -3 -3) with <3 -1 -1>: -6 + 3 + 3 = 0.
                les_sys_th(11, 7) = "3"
                les_sys_th(11, 8) = "-1"
                les_sys_th(11, 9) = "-1"
                les_sys_th(11, 10) = ">"

            ' From here on only three indices per vector are stored, and the "." in the family
            ' name marks the omitted Miller-Bravais index. That index is -(h+k) for planes and
            ' -(u+v) for directions, so (0 0 1) stands for (0 0 0 1) and <1 -2 0> for <1 -2 1 0>.
            Case "(00.1)<12.0>"

                ' Three systems, the smallest family here, so les_sys_th is 4 x 12 and les_SS
                ' holds three strings.
                ajout_nom.nsmx = 3
                ReDim les_sys_th(ajout_nom.nsmx, 11)

                ' Every case from here down sets "Hexagonal", and every case above sets "Cubic".
                Label_lasym.Text = "Hexagonal"

                'famille (00.1)<12.0>
                'system 1
                les_sys_th(0, 1) = "("
                ' The cubic check does not apply to the three stored numbers of a hexagonal row.
                ' Use the four-index form h*u + k*v + i*t + l*w = 0. For example, (1 0 1) with <-1
                ' 2 0> gives -1 with three indices, but (1 0 -1 1) with <-1 2 -1 0> gives -1 + 0 +
                ' 1 + 0 = 0.
                les_sys_th(0, 2) = "0"
                ' All three rows store the same plane, (0 0 1).
                les_sys_th(0, 3) = "0"
                les_sys_th(0, 4) = "1"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                ' Every direction in this case has w = 0, so its product with (0 0 0 1) is 0
                ' whatever u and v are; in four-index form the three are <1 -2 1 0>, <2 -1 -1 0>
                ' and <1 1 -2 0>.
                les_sys_th(0, 7) = "1"
                les_sys_th(0, 8) = "-2"
                les_sys_th(0, 9) = "0"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "0"
                les_sys_th(1, 3) = "0"
                les_sys_th(1, 4) = "1"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                les_sys_th(1, 7) = "2"
                les_sys_th(1, 8) = "-1"
                les_sys_th(1, 9) = "0"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                les_sys_th(2, 2) = "0"
                les_sys_th(2, 3) = "0"
                les_sys_th(2, 4) = "1"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                les_sys_th(2, 7) = "1"
                les_sys_th(2, 8) = "1"
                les_sys_th(2, 9) = "0"
                les_sys_th(2, 10) = ">"

            ' (0 -1 0) stands for (0 -1 1 0) and <2 -1 0> for <2 -1 -1 0>, which gives 0 + 1 - 1 +
            ' 0 = 0.
            Case "(10.0)<12.0>"

                ' Three systems, one per prism plane.
                ajout_nom.nsmx = 3
                ReDim les_sys_th(ajout_nom.nsmx, 11)

                Label_lasym.Text = "Hexagonal"


                'famille (10.0)<12.0>
                'system 1
                les_sys_th(0, 1) = "("
                ' The directions of rows 0-2 here are the same as on rows 0-2 of (10.1)<12.0>, and
                ' the planes differ only in the stored third index, 0 here and 1 there.
                les_sys_th(0, 2) = "1"
                les_sys_th(0, 3) = "0"
                les_sys_th(0, 4) = "0"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                ' (1 0 -1 0) with <-1 2 -1 0>: -1 + 0 + 1 + 0 = 0.
                les_sys_th(0, 7) = "-1"
                les_sys_th(0, 8) = "2"
                les_sys_th(0, 9) = "0"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "1"
                les_sys_th(1, 3) = "-1"
                les_sys_th(1, 4) = "0"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                ' (1 -1 0 0) with <1 1 -2 0>: 1 - 1 + 0 + 0 = 0.
                les_sys_th(1, 7) = "1"
                les_sys_th(1, 8) = "1"
                les_sys_th(1, 9) = "0"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                les_sys_th(2, 2) = "0"
                les_sys_th(2, 3) = "-1"
                les_sys_th(2, 4) = "0"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                les_sys_th(2, 7) = "2"
                les_sys_th(2, 8) = "-1"
                les_sys_th(2, 9) = "0"
                les_sys_th(2, 10) = ">"

            ' Six planes, each with one basal direction. (1 0 1) stands for (1 0 -1 1) and <-1 2
            ' 0> for <-1 2 -1 0>, which gives -1 + 0 + 1 + 0 = 0.
            Case "(10.1)<12.0>"

                ' Six systems: rows 0-2 give three planes and rows 3-5 their counterparts.
                ajout_nom.nsmx = 6

                ReDim les_sys_th(ajout_nom.nsmx, 11)

                Label_lasym.Text = "Hexagonal"
                'famille (10.1)<12.0>
                'system 1
                les_sys_th(0, 1) = "("
                les_sys_th(0, 2) = "1"
                les_sys_th(0, 3) = "0"
                les_sys_th(0, 4) = "1"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                les_sys_th(0, 7) = "-1"
                les_sys_th(0, 8) = "2"
                les_sys_th(0, 9) = "0"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                ' (1 -1 0 1) with <1 1 -2 0>: 1 - 1 + 0 + 0 = 0.
                les_sys_th(1, 2) = "1"
                les_sys_th(1, 3) = "-1"
                les_sys_th(1, 4) = "1"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                les_sys_th(1, 7) = "1"
                les_sys_th(1, 8) = "1"
                les_sys_th(1, 9) = "0"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                ' (0 -1 1 1) with <2 -1 -1 0>: 0 + 1 - 1 + 0 = 0.
                les_sys_th(2, 2) = "0"
                les_sys_th(2, 3) = "-1"
                les_sys_th(2, 4) = "1"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                les_sys_th(2, 7) = "2"
                les_sys_th(2, 8) = "-1"
                les_sys_th(2, 9) = "0"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                ' Rows 3-5 negate the first two plane indices of rows 0-2 while keeping the last
                ' at 1, and negate the whole direction: row 3 pairs (-1 0 1) with <1 -2 0>,
                ' against (1 0 1) with <-1 2 0> on row 0.
                les_sys_th(3, 2) = "-1"
                les_sys_th(3, 3) = "0"
                les_sys_th(3, 4) = "1"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                les_sys_th(3, 7) = "1"
                les_sys_th(3, 8) = "-2"
                les_sys_th(3, 9) = "0"
                les_sys_th(3, 10) = ">"


                'system 5
                les_sys_th(4, 1) = "("
                ' (-1 1 0 1) with <-1 -1 2 0>: 1 - 1 + 0 + 0 = 0.
                les_sys_th(4, 2) = "-1"
                les_sys_th(4, 3) = "1"
                les_sys_th(4, 4) = "1"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                les_sys_th(4, 7) = "-1"
                les_sys_th(4, 8) = "-1"
                les_sys_th(4, 9) = "0"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                ' (0 1 -1 1) with <-2 1 1 0>: 0 + 1 - 1 + 0 = 0.
                les_sys_th(5, 2) = "0"
                les_sys_th(5, 3) = "1"
                les_sys_th(5, 4) = "1"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                les_sys_th(5, 7) = "-2"
                les_sys_th(5, 8) = "1"
                les_sys_th(5, 9) = "0"
                les_sys_th(5, 10) = ">"

            ' Each of the six planes carries two directions in consecutive rows, for example (1 0
            ' 1) in rows 0 and 1. (1 0 -1 1) with <2 -1 -1 -3> gives 2 + 0 + 1 - 3 = 0.
            Case "(10.1)<21.3>"

                ' Twelve systems; the stored third direction index is -3 on every row.
                ajout_nom.nsmx = 12
                ReDim les_sys_th(ajout_nom.nsmx, 11)

                Label_lasym.Text = "Hexagonal"

                'famille (10.1)<21.3>
                'system 1
                les_sys_th(0, 1) = "("
                ' Consecutive planes share a direction: rows 1 and 2 both hold <1 1 -3>, rows 3
                ' and 4 <-1 2 -3>, and so on round the planes, with row 11 sharing <2 -1 -3> with
                ' row 0.
                les_sys_th(0, 2) = "1"
                les_sys_th(0, 3) = "0"
                les_sys_th(0, 4) = "1"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                les_sys_th(0, 7) = "2"
                les_sys_th(0, 8) = "-1"
                les_sys_th(0, 9) = "-3"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "1"
                les_sys_th(1, 3) = "0"
                les_sys_th(1, 4) = "1"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                ' (1 0 -1 1) with <1 1 -2 -3>: 1 + 0 + 2 - 3 = 0.
                les_sys_th(1, 7) = "1"
                les_sys_th(1, 8) = "1"
                les_sys_th(1, 9) = "-3"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                ' (0 1 -1 1) with <1 1 -2 -3>: 0 + 1 + 2 - 3 = 0.
                les_sys_th(2, 2) = "0"
                les_sys_th(2, 3) = "1"
                les_sys_th(2, 4) = "1"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                les_sys_th(2, 7) = "1"
                les_sys_th(2, 8) = "1"
                les_sys_th(2, 9) = "-3"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                les_sys_th(3, 2) = "0"
                les_sys_th(3, 3) = "1"
                les_sys_th(3, 4) = "1"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                ' (0 1 -1 1) with <-1 2 -1 -3>: 0 + 2 + 1 - 3 = 0.
                les_sys_th(3, 7) = "-1"
                les_sys_th(3, 8) = "2"
                les_sys_th(3, 9) = "-3"
                les_sys_th(3, 10) = ">"


                'system 5
                les_sys_th(4, 1) = "("
                ' (-1 1 0 1) with <-1 2 -1 -3>: 1 + 2 + 0 - 3 = 0.
                les_sys_th(4, 2) = "-1"
                les_sys_th(4, 3) = "1"
                les_sys_th(4, 4) = "1"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                les_sys_th(4, 7) = "-1"
                les_sys_th(4, 8) = "2"
                les_sys_th(4, 9) = "-3"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                les_sys_th(5, 2) = "-1"
                les_sys_th(5, 3) = "1"
                les_sys_th(5, 4) = "1"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                ' (-1 1 0 1) with <-2 1 1 -3>: 2 + 1 + 0 - 3 = 0.
                les_sys_th(5, 7) = "-2"
                les_sys_th(5, 8) = "1"
                les_sys_th(5, 9) = "-3"
                les_sys_th(5, 10) = ">"

                'system 7
                les_sys_th(6, 1) = "("
                ' (-1 0 1 1) with <-2 1 1 -3>: 2 + 0 + 1 - 3 = 0.
                les_sys_th(6, 2) = "-1"
                les_sys_th(6, 3) = "0"
                les_sys_th(6, 4) = "1"
                les_sys_th(6, 5) = ")"

                les_sys_th(6, 6) = "<"
                les_sys_th(6, 7) = "-2"
                les_sys_th(6, 8) = "1"
                les_sys_th(6, 9) = "-3"
                les_sys_th(6, 10) = ">"


                'system 8
                les_sys_th(7, 1) = "("
                les_sys_th(7, 2) = "-1"
                les_sys_th(7, 3) = "0"
                les_sys_th(7, 4) = "1"
                les_sys_th(7, 5) = ")"

                les_sys_th(7, 6) = "<"
                ' (-1 0 1 1) with <-1 -1 2 -3>: 1 + 0 + 2 - 3 = 0.
                les_sys_th(7, 7) = "-1"
                les_sys_th(7, 8) = "-1"
                les_sys_th(7, 9) = "-3"
                les_sys_th(7, 10) = ">"


                'system 9
                les_sys_th(8, 1) = "("
                ' (0 -1 1 1) with <-1 -1 2 -3>: 0 + 1 + 2 - 3 = 0.
                les_sys_th(8, 2) = "0"
                les_sys_th(8, 3) = "-1"
                les_sys_th(8, 4) = "1"
                les_sys_th(8, 5) = ")"

                les_sys_th(8, 6) = "<"
                les_sys_th(8, 7) = "-1"
                les_sys_th(8, 8) = "-1"
                les_sys_th(8, 9) = "-3"
                les_sys_th(8, 10) = ">"


                'system 10
                les_sys_th(9, 1) = "("
                les_sys_th(9, 2) = "0"
                les_sys_th(9, 3) = "-1"
                les_sys_th(9, 4) = "1"
                les_sys_th(9, 5) = ")"

                les_sys_th(9, 6) = "<"
                ' (0 -1 1 1) with <1 -2 1 -3>: 0 + 2 + 1 - 3 = 0.
                les_sys_th(9, 7) = "1"
                les_sys_th(9, 8) = "-2"
                les_sys_th(9, 9) = "-3"
                les_sys_th(9, 10) = ">"


                'system 11
                les_sys_th(10, 1) = "("
                ' (1 -1 0 1) with <1 -2 1 -3>: 1 + 2 + 0 - 3 = 0.
                les_sys_th(10, 2) = "1"
                les_sys_th(10, 3) = "-1"
                les_sys_th(10, 4) = "1"
                les_sys_th(10, 5) = ")"

                les_sys_th(10, 6) = "<"
                les_sys_th(10, 7) = "1"
                les_sys_th(10, 8) = "-2"
                les_sys_th(10, 9) = "-3"
                les_sys_th(10, 10) = ">"


                'system 12
                les_sys_th(11, 1) = "("
                les_sys_th(11, 2) = "1"
                les_sys_th(11, 3) = "-1"
                les_sys_th(11, 4) = "1"
                les_sys_th(11, 5) = ")"

                les_sys_th(11, 6) = "<"
                ' (1 -1 0 1) with <2 -1 -1 -3>: 2 + 1 + 0 - 3 = 0.
                les_sys_th(11, 7) = "2"
                les_sys_th(11, 8) = "-1"
                les_sys_th(11, 9) = "-3"
                les_sys_th(11, 10) = ">"

            ' Each plane appears in two consecutive rows with different directions. (2 -1 2)
            ' stands for (2 -1 -1 2) and <-2 4 3> for <-2 4 -2 3>, which gives -4 - 4 + 2 + 6 = 0.
            Case "(21.2)<21.3>"

                ' Twelve systems; every plane has 2 as its stored third index and every direction
                ' has 3.
                ajout_nom.nsmx = 12
                ReDim les_sys_th(ajout_nom.nsmx, 11)

                Label_lasym.Text = "Hexagonal"
                'famille (21.2)<21.3>
                'system 1
                les_sys_th(0, 1) = "("
                ' The six planes each take two consecutive rows, in the order (2 -1 2), (1 -2 2),
                ' (-1 -1 2), (-2 1 2), (-1 2 2), (1 1 2).
                les_sys_th(0, 2) = "2"
                les_sys_th(0, 3) = "-1"
                les_sys_th(0, 4) = "2"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                les_sys_th(0, 7) = "-2"
                les_sys_th(0, 8) = "4"
                les_sys_th(0, 9) = "3"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "2"
                les_sys_th(1, 3) = "-1"
                les_sys_th(1, 4) = "2"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                ' (2 -1 -1 2) with <-2 -2 4 3>: -4 + 2 - 4 + 6 = 0.
                les_sys_th(1, 7) = "-2"
                les_sys_th(1, 8) = "-2"
                les_sys_th(1, 9) = "3"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                les_sys_th(2, 2) = "1"
                les_sys_th(2, 3) = "-2"
                les_sys_th(2, 4) = "2"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                ' (1 -2 1 2) with <2 2 -4 3>: 2 - 4 - 4 + 6 = 0.
                les_sys_th(2, 7) = "2"
                les_sys_th(2, 8) = "2"
                les_sys_th(2, 9) = "3"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                les_sys_th(3, 2) = "1"
                les_sys_th(3, 3) = "-2"
                les_sys_th(3, 4) = "2"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                ' (1 -2 1 2) with <-4 2 2 3>: -4 - 4 + 2 + 6 = 0.
                les_sys_th(3, 7) = "-4"
                les_sys_th(3, 8) = "2"
                les_sys_th(3, 9) = "3"
                les_sys_th(3, 10) = ">"


                'system 5
                les_sys_th(4, 1) = "("
                les_sys_th(4, 2) = "-1"
                les_sys_th(4, 3) = "-1"
                les_sys_th(4, 4) = "2"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                ' (-1 -1 2 2) with <4 -2 -2 3>: -4 + 2 - 4 + 6 = 0.
                les_sys_th(4, 7) = "4"
                les_sys_th(4, 8) = "-2"
                les_sys_th(4, 9) = "3"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                les_sys_th(5, 2) = "-1"
                les_sys_th(5, 3) = "-1"
                les_sys_th(5, 4) = "2"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                ' (-1 -1 2 2) with <-2 4 -2 3>: 2 - 4 - 4 + 6 = 0.
                les_sys_th(5, 7) = "-2"
                les_sys_th(5, 8) = "4"
                les_sys_th(5, 9) = "3"
                les_sys_th(5, 10) = ">"

                'system 7
                les_sys_th(6, 1) = "("
                les_sys_th(6, 2) = "-2"
                les_sys_th(6, 3) = "1"
                les_sys_th(6, 4) = "2"
                les_sys_th(6, 5) = ")"

                les_sys_th(6, 6) = "<"
                ' (-2 1 1 2) with <2 -4 2 3>: -4 - 4 + 2 + 6 = 0.
                les_sys_th(6, 7) = "2"
                les_sys_th(6, 8) = "-4"
                les_sys_th(6, 9) = "3"
                les_sys_th(6, 10) = ">"


                'system 8
                les_sys_th(7, 1) = "("
                les_sys_th(7, 2) = "-2"
                les_sys_th(7, 3) = "1"
                les_sys_th(7, 4) = "2"
                les_sys_th(7, 5) = ")"

                les_sys_th(7, 6) = "<"
                ' (-2 1 1 2) with <2 2 -4 3>: -4 + 2 - 4 + 6 = 0.
                les_sys_th(7, 7) = "2"
                les_sys_th(7, 8) = "2"
                les_sys_th(7, 9) = "3"
                les_sys_th(7, 10) = ">"


                'system 9
                les_sys_th(8, 1) = "("
                les_sys_th(8, 2) = "-1"
                les_sys_th(8, 3) = "2"
                les_sys_th(8, 4) = "2"
                les_sys_th(8, 5) = ")"

                les_sys_th(8, 6) = "<"
                ' (-1 2 -1 2) with <-2 -2 4 3>: 2 - 4 - 4 + 6 = 0.
                les_sys_th(8, 7) = "-2"
                les_sys_th(8, 8) = "-2"
                les_sys_th(8, 9) = "3"
                les_sys_th(8, 10) = ">"


                'system 10
                les_sys_th(9, 1) = "("
                les_sys_th(9, 2) = "-1"
                les_sys_th(9, 3) = "2"
                les_sys_th(9, 4) = "2"
                les_sys_th(9, 5) = ")"

                les_sys_th(9, 6) = "<"
                ' (-1 2 -1 2) with <4 -2 -2 3>: -4 - 4 + 2 + 6 = 0.
                les_sys_th(9, 7) = "4"
                les_sys_th(9, 8) = "-2"
                les_sys_th(9, 9) = "3"
                les_sys_th(9, 10) = ">"


                'system 11
                les_sys_th(10, 1) = "("
                les_sys_th(10, 2) = "1"
                les_sys_th(10, 3) = "1"
                les_sys_th(10, 4) = "2"
                les_sys_th(10, 5) = ")"

                les_sys_th(10, 6) = "<"
                ' (1 1 -2 2) with <-4 2 2 3>: -4 + 2 - 4 + 6 = 0.
                les_sys_th(10, 7) = "-4"
                les_sys_th(10, 8) = "2"
                les_sys_th(10, 9) = "3"
                les_sys_th(10, 10) = ">"


                'system 12
                les_sys_th(11, 1) = "("
                les_sys_th(11, 2) = "1"
                les_sys_th(11, 3) = "1"
                les_sys_th(11, 4) = "2"
                les_sys_th(11, 5) = ")"

                les_sys_th(11, 6) = "<"
                ' (1 1 -2 2) with <2 -4 2 3>: 2 - 4 - 4 + 6 = 0.
                les_sys_th(11, 7) = "2"
                les_sys_th(11, 8) = "-4"
                les_sys_th(11, 9) = "3"
                les_sys_th(11, 10) = ">"

            ' The 12 rows cover three plane normals, each taken with both signs and with both
            ' senses of the direction. Rows 0-3 use (1 1 0) and (-1 -1 0) with <1 -1 0> and <-1 1
            ' 0>. (1 1 -2 0) with <1 -1 0 0> gives 1 - 1 = 0.
            Case "(11.0)<1-1.0>"

                ' Twelve systems from three plane normals, four rows each.
                ajout_nom.nsmx = 12
                ReDim les_sys_th(ajout_nom.nsmx, 11)

                Label_lasym.Text = "Hexagonal"

                'famille (11.0)<1-1.0>
                'system 1
                les_sys_th(0, 1) = "("
                ' Rows 0-3 use ±(1 1 0) with ±<1 -1 0>, rows 4-7 (-1 2 0) and (1 -2 0) with ±<1 0
                ' 0>, and rows 8-11 (2 -1 0) and (-2 1 0) with ±<0 1 0>. The minus sign inside the
                ' family name is part of the Case text and must be matched exactly.
                les_sys_th(0, 2) = "1"
                les_sys_th(0, 3) = "1"
                les_sys_th(0, 4) = "0"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                les_sys_th(0, 7) = "1"
                les_sys_th(0, 8) = "-1"
                les_sys_th(0, 9) = "0"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "1"
                les_sys_th(1, 3) = "1"
                les_sys_th(1, 4) = "0"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                ' Row 1 keeps the plane of row 0 and reverses the direction; a reversed direction
                ' still gives 0.
                les_sys_th(1, 7) = "-1"
                les_sys_th(1, 8) = "1"
                les_sys_th(1, 9) = "0"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                ' Rows 2 and 3 use the negated plane (-1 -1 0) with both senses of the direction.
                les_sys_th(2, 2) = "-1"
                les_sys_th(2, 3) = "-1"
                les_sys_th(2, 4) = "0"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                les_sys_th(2, 7) = "-1"
                les_sys_th(2, 8) = "1"
                les_sys_th(2, 9) = "0"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                les_sys_th(3, 2) = "-1"
                les_sys_th(3, 3) = "-1"
                les_sys_th(3, 4) = "0"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                les_sys_th(3, 7) = "1"
                les_sys_th(3, 8) = "-1"
                les_sys_th(3, 9) = "0"
                les_sys_th(3, 10) = ">"


                'system 5
                les_sys_th(4, 1) = "("
                les_sys_th(4, 2) = "-1"
                les_sys_th(4, 3) = "2"
                les_sys_th(4, 4) = "0"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                ' (-1 2 -1 0) with <1 0 -1 0>: -1 + 0 + 1 + 0 = 0.
                les_sys_th(4, 7) = "1"
                les_sys_th(4, 8) = "0"
                les_sys_th(4, 9) = "0"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                les_sys_th(5, 2) = "-1"
                les_sys_th(5, 3) = "2"
                les_sys_th(5, 4) = "0"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                les_sys_th(5, 7) = "-1"
                les_sys_th(5, 8) = "0"
                les_sys_th(5, 9) = "0"
                les_sys_th(5, 10) = ">"


                'system 7
                les_sys_th(6, 1) = "("
                les_sys_th(6, 2) = "1"
                les_sys_th(6, 3) = "-2"
                les_sys_th(6, 4) = "0"
                les_sys_th(6, 5) = ")"

                les_sys_th(6, 6) = "<"
                ' (1 -2 1 0) with <1 0 -1 0>: 1 + 0 - 1 + 0 = 0.
                les_sys_th(6, 7) = "1"
                les_sys_th(6, 8) = "0"
                les_sys_th(6, 9) = "0"
                les_sys_th(6, 10) = ">"


                'system 8
                les_sys_th(7, 1) = "("
                les_sys_th(7, 2) = "1"
                les_sys_th(7, 3) = "-2"
                les_sys_th(7, 4) = "0"
                les_sys_th(7, 5) = ")"

                les_sys_th(7, 6) = "<"
                les_sys_th(7, 7) = "-1"
                les_sys_th(7, 8) = "0"
                les_sys_th(7, 9) = "0"
                les_sys_th(7, 10) = ">"


                'system 9
                les_sys_th(8, 1) = "("
                les_sys_th(8, 2) = "2"
                les_sys_th(8, 3) = "-1"
                les_sys_th(8, 4) = "0"
                les_sys_th(8, 5) = ")"

                les_sys_th(8, 6) = "<"
                ' (2 -1 -1 0) with <0 1 -1 0>: 0 - 1 + 1 + 0 = 0.
                les_sys_th(8, 7) = "0"
                les_sys_th(8, 8) = "1"
                les_sys_th(8, 9) = "0"
                les_sys_th(8, 10) = ">"


                'system 10
                les_sys_th(9, 1) = "("
                les_sys_th(9, 2) = "2"
                les_sys_th(9, 3) = "-1"
                les_sys_th(9, 4) = "0"
                les_sys_th(9, 5) = ")"

                les_sys_th(9, 6) = "<"
                les_sys_th(9, 7) = "0"
                les_sys_th(9, 8) = "-1"
                les_sys_th(9, 9) = "0"
                les_sys_th(9, 10) = ">"


                'system 11
                les_sys_th(10, 1) = "("
                les_sys_th(10, 2) = "-2"
                les_sys_th(10, 3) = "1"
                les_sys_th(10, 4) = "0"
                les_sys_th(10, 5) = ")"

                les_sys_th(10, 6) = "<"
                ' (-2 1 1 0) with <0 1 -1 0>: 0 + 1 - 1 + 0 = 0.
                les_sys_th(10, 7) = "0"
                les_sys_th(10, 8) = "1"
                les_sys_th(10, 9) = "0"
                les_sys_th(10, 10) = ">"


                'system 12
                les_sys_th(11, 1) = "("
                les_sys_th(11, 2) = "-2"
                les_sys_th(11, 3) = "1"
                les_sys_th(11, 4) = "0"
                les_sys_th(11, 5) = ")"

                les_sys_th(11, 6) = "<"
                les_sys_th(11, 7) = "0"
                les_sys_th(11, 8) = "-1"
                les_sys_th(11, 9) = "0"
                les_sys_th(11, 10) = ">"

            ' Each plane is listed once with one direction sense, and every direction has w = -1.
            ' (1 0 2) stands for (1 0 -1 2) and <1 0 -1> for <1 0 -1 -1>, which gives 1 + 0 + 1 -
            ' 2 = 0.
            Case "(10.2)<10.1>Twin" 'Twinning mode

                ' Six twin systems, one per plane.
                ajout_nom.nsmx = 6
                ReDim les_sys_th(ajout_nom.nsmx, 11)

                Label_lasym.Text = "Hexagonal"

                'famille (10.2)<10.1>
                'system 1
                les_sys_th(0, 1) = "("
                ' On every row the direction repeats the first two plane indices and only the
                ' third differs: 2 for the plane and -1 for the direction.
                les_sys_th(0, 2) = "1"
                les_sys_th(0, 3) = "0"
                les_sys_th(0, 4) = "2"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                les_sys_th(0, 7) = "1"
                les_sys_th(0, 8) = "0"
                les_sys_th(0, 9) = "-1"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "0"
                les_sys_th(1, 3) = "1"
                les_sys_th(1, 4) = "2"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                ' (0 1 -1 2) with <0 1 -1 -1>: 0 + 1 + 1 - 2 = 0.
                les_sys_th(1, 7) = "0"
                les_sys_th(1, 8) = "1"
                les_sys_th(1, 9) = "-1"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                les_sys_th(2, 2) = "-1"
                les_sys_th(2, 3) = "1"
                les_sys_th(2, 4) = "2"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                ' (-1 1 0 2) with <-1 1 0 -1>: 1 + 1 + 0 - 2 = 0.
                les_sys_th(2, 7) = "-1"
                les_sys_th(2, 8) = "1"
                les_sys_th(2, 9) = "-1"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                les_sys_th(3, 2) = "-1"
                les_sys_th(3, 3) = "0"
                les_sys_th(3, 4) = "2"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                ' (-1 0 1 2) with <-1 0 1 -1>: 1 + 0 + 1 - 2 = 0.
                les_sys_th(3, 7) = "-1"
                les_sys_th(3, 8) = "0"
                les_sys_th(3, 9) = "-1"
                les_sys_th(3, 10) = ">"


                'system 5
                les_sys_th(4, 1) = "("
                les_sys_th(4, 2) = "0"
                les_sys_th(4, 3) = "-1"
                les_sys_th(4, 4) = "2"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                ' (0 -1 1 2) with <0 -1 1 -1>: 0 + 1 + 1 - 2 = 0.
                les_sys_th(4, 7) = "0"
                les_sys_th(4, 8) = "-1"
                les_sys_th(4, 9) = "-1"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                les_sys_th(5, 2) = "1"
                les_sys_th(5, 3) = "-1"
                les_sys_th(5, 4) = "2"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                ' (1 -1 0 2) with <1 -1 0 -1>: 1 + 1 + 0 - 2 = 0.
                les_sys_th(5, 7) = "1"
                les_sys_th(5, 8) = "-1"
                les_sys_th(5, 9) = "-1"
                les_sys_th(5, 10) = ">"

            ' Each plane is listed once, and every direction has w = 6. (1 1 1) stands for (1 1 -2
            ' 1) and <-1 -1 6> for <-1 -1 2 6>, which gives -1 - 1 - 4 + 6 = 0.
            Case "(11.1)<11.6>Twin"

                ' Six twin systems, one per plane.
                ajout_nom.nsmx = 6
                ReDim les_sys_th(ajout_nom.nsmx, 11)

                Label_lasym.Text = "Hexagonal"

                'famille (11.1)<11.6>
                'system 1
                les_sys_th(0, 1) = "("
                ' On each row the direction's first two indices are the negatives of the plane's,
                ' and its stored third index is 6 while the plane's is 1.
                les_sys_th(0, 2) = "1"
                les_sys_th(0, 3) = "1"
                les_sys_th(0, 4) = "1"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                les_sys_th(0, 7) = "-1"
                les_sys_th(0, 8) = "-1"
                les_sys_th(0, 9) = "6"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "2"
                les_sys_th(1, 3) = "-1"
                les_sys_th(1, 4) = "1"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                ' (2 -1 -1 1) with <-2 1 1 6>: -4 - 1 - 1 + 6 = 0.
                les_sys_th(1, 7) = "-2"
                les_sys_th(1, 8) = "1"
                les_sys_th(1, 9) = "6"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                les_sys_th(2, 2) = "1"
                les_sys_th(2, 3) = "-2"
                les_sys_th(2, 4) = "1"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                ' (1 -2 1 1) with <-1 2 -1 6>: -1 - 4 - 1 + 6 = 0.
                les_sys_th(2, 7) = "-1"
                les_sys_th(2, 8) = "2"
                les_sys_th(2, 9) = "6"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                les_sys_th(3, 2) = "-1"
                les_sys_th(3, 3) = "-1"
                les_sys_th(3, 4) = "1"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                ' (-1 -1 2 1) with <1 1 -2 6>: -1 - 1 - 4 + 6 = 0.
                les_sys_th(3, 7) = "1"
                les_sys_th(3, 8) = "1"
                les_sys_th(3, 9) = "6"
                les_sys_th(3, 10) = ">"


                'system 5
                les_sys_th(4, 1) = "("
                les_sys_th(4, 2) = "-2"
                les_sys_th(4, 3) = "1"
                les_sys_th(4, 4) = "1"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                ' (-2 1 1 1) with <2 -1 -1 6>: -4 - 1 - 1 + 6 = 0.
                les_sys_th(4, 7) = "2"
                les_sys_th(4, 8) = "-1"
                les_sys_th(4, 9) = "6"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                les_sys_th(5, 2) = "-1"
                les_sys_th(5, 3) = "2"
                les_sys_th(5, 4) = "1"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                ' (-1 2 -1 1) with <1 -2 1 6>: -1 - 4 - 1 + 6 = 0.
                les_sys_th(5, 7) = "1"
                les_sys_th(5, 8) = "-2"
                les_sys_th(5, 9) = "6"
                les_sys_th(5, 10) = ">"

            ' Each plane is listed once, and every direction has w = -3. (-1 -1 2) stands for (-1
            ' -1 2 2) and <-1 -1 -3> for <-1 -1 2 -3>, which gives 1 + 1 + 4 - 6 = 0.
            Case "(11.2)<11.3>Twin"

                ' Six twin systems, one per plane.
                ajout_nom.nsmx = 6
                ReDim les_sys_th(ajout_nom.nsmx, 11)

                Label_lasym.Text = "Hexagonal"

                'famille (11.2)<11.3>
                'system 1
                les_sys_th(0, 1) = "("
                ' Each direction repeats the first two plane indices; the plane's stored third
                ' index is 2 and the direction's is -3.
                les_sys_th(0, 2) = "-1"
                les_sys_th(0, 3) = "-1"
                les_sys_th(0, 4) = "2"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                les_sys_th(0, 7) = "-1"
                les_sys_th(0, 8) = "-1"
                les_sys_th(0, 9) = "-3"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "-2"
                les_sys_th(1, 3) = "1"
                les_sys_th(1, 4) = "2"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                ' (-2 1 1 2) with <-2 1 1 -3>: 4 + 1 + 1 - 6 = 0.
                les_sys_th(1, 7) = "-2"
                les_sys_th(1, 8) = "1"
                les_sys_th(1, 9) = "-3"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                les_sys_th(2, 2) = "-1"
                les_sys_th(2, 3) = "2"
                les_sys_th(2, 4) = "2"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                ' (-1 2 -1 2) with <-1 2 -1 -3>: 1 + 4 + 1 - 6 = 0.
                les_sys_th(2, 7) = "-1"
                les_sys_th(2, 8) = "2"
                les_sys_th(2, 9) = "-3"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                les_sys_th(3, 2) = "1"
                les_sys_th(3, 3) = "1"
                les_sys_th(3, 4) = "2"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                ' (1 1 -2 2) with <1 1 -2 -3>: 1 + 1 + 4 - 6 = 0.
                les_sys_th(3, 7) = "1"
                les_sys_th(3, 8) = "1"
                les_sys_th(3, 9) = "-3"
                les_sys_th(3, 10) = ">"


                'system 5
                les_sys_th(4, 1) = "("
                les_sys_th(4, 2) = "2"
                les_sys_th(4, 3) = "-1"
                les_sys_th(4, 4) = "2"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                ' (2 -1 -1 2) with <2 -1 -1 -3>: 4 + 1 + 1 - 6 = 0.
                les_sys_th(4, 7) = "2"
                les_sys_th(4, 8) = "-1"
                les_sys_th(4, 9) = "-3"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                les_sys_th(5, 2) = "1"
                les_sys_th(5, 3) = "-2"
                les_sys_th(5, 4) = "2"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                ' (1 -2 1 2) with <1 -2 1 -3>: 1 + 4 + 1 - 6 = 0.
                les_sys_th(5, 7) = "1"
                les_sys_th(5, 8) = "-2"
                les_sys_th(5, 9) = "-3"
                les_sys_th(5, 10) = ">"

            ' Each plane is listed once, and every direction has w = -2. (1 0 -1 1) with <1 0 -1
            ' -2> gives 1 + 0 + 1 - 2 = 0.
            Case "(10.1)<10.2>Twin"

                ' Six twin systems on the same six planes as (10.1)<12.0>, listed in a different
                ' row order.
                ajout_nom.nsmx = 6
                ReDim les_sys_th(ajout_nom.nsmx, 11)

                Label_lasym.Text = "Hexagonal"

                'famille (10.1)<10.2>
                'system 1
                les_sys_th(0, 1) = "("
                ' Each direction repeats the first two plane indices with -2 as its third, and the
                ' rows go round the planes in the order (1 0 1), (0 1 1), (-1 1 1), (-1 0 1), (0
                ' -1 1), (1 -1 1).
                les_sys_th(0, 2) = "1"
                les_sys_th(0, 3) = "0"
                les_sys_th(0, 4) = "1"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                les_sys_th(0, 7) = "1"
                les_sys_th(0, 8) = "0"
                les_sys_th(0, 9) = "-2"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "0"
                les_sys_th(1, 3) = "1"
                les_sys_th(1, 4) = "1"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                ' (0 1 -1 1) with <0 1 -1 -2>: 0 + 1 + 1 - 2 = 0.
                les_sys_th(1, 7) = "0"
                les_sys_th(1, 8) = "1"
                les_sys_th(1, 9) = "-2"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                les_sys_th(2, 2) = "-1"
                les_sys_th(2, 3) = "1"
                les_sys_th(2, 4) = "1"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                ' (-1 1 0 1) with <-1 1 0 -2>: 1 + 1 + 0 - 2 = 0.
                les_sys_th(2, 7) = "-1"
                les_sys_th(2, 8) = "1"
                les_sys_th(2, 9) = "-2"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                les_sys_th(3, 2) = "-1"
                les_sys_th(3, 3) = "0"
                les_sys_th(3, 4) = "1"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                ' (-1 0 1 1) with <-1 0 1 -2>: 1 + 0 + 1 - 2 = 0.
                les_sys_th(3, 7) = "-1"
                les_sys_th(3, 8) = "0"
                les_sys_th(3, 9) = "-2"
                les_sys_th(3, 10) = ">"


                'system 5
                les_sys_th(4, 1) = "("
                les_sys_th(4, 2) = "0"
                les_sys_th(4, 3) = "-1"
                les_sys_th(4, 4) = "1"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                ' (0 -1 1 1) with <0 -1 1 -2>: 0 + 1 + 1 - 2 = 0.
                les_sys_th(4, 7) = "0"
                les_sys_th(4, 8) = "-1"
                les_sys_th(4, 9) = "-2"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                les_sys_th(5, 2) = "1"
                les_sys_th(5, 3) = "-1"
                les_sys_th(5, 4) = "1"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                ' (1 -1 0 1) with <1 -1 0 -2>: 1 + 1 + 0 - 2 = 0.
                les_sys_th(5, 7) = "1"
                les_sys_th(5, 8) = "-1"
                les_sys_th(5, 9) = "-2"
                les_sys_th(5, 10) = ">"

            ' Each plane is listed once, and every direction has w = -2. (1 0 -1 3) with <3 0 -3
            ' -2> gives 3 + 0 + 3 - 6 = 0.
            Case "(10.3)<30.2>Twin"

                ' Six twin systems in the last Case; its rows reach les_SS in the same string
                ' format as those of the slip families.
                ajout_nom.nsmx = 6
                ReDim les_sys_th(ajout_nom.nsmx, 11)

                Label_lasym.Text = "Hexagonal"

                'famille (10.3)<30.2>
                'system 1
                les_sys_th(0, 1) = "("
                ' The direction's first two indices are three times the plane's, and its stored
                ' third index is -2 against the plane's 3; the planes follow the same order as in
                ' (10.1)<10.2>.
                les_sys_th(0, 2) = "1"
                les_sys_th(0, 3) = "0"
                les_sys_th(0, 4) = "3"
                les_sys_th(0, 5) = ")"

                les_sys_th(0, 6) = "<"
                les_sys_th(0, 7) = "3"
                les_sys_th(0, 8) = "0"
                les_sys_th(0, 9) = "-2"
                les_sys_th(0, 10) = ">"


                'system 2
                les_sys_th(1, 1) = "("
                les_sys_th(1, 2) = "0"
                les_sys_th(1, 3) = "1"
                les_sys_th(1, 4) = "3"
                les_sys_th(1, 5) = ")"

                les_sys_th(1, 6) = "<"
                ' (0 1 -1 3) with <0 3 -3 -2>: 0 + 3 + 3 - 6 = 0.
                les_sys_th(1, 7) = "0"
                les_sys_th(1, 8) = "3"
                les_sys_th(1, 9) = "-2"
                les_sys_th(1, 10) = ">"


                'system 3
                les_sys_th(2, 1) = "("
                les_sys_th(2, 2) = "-1"
                les_sys_th(2, 3) = "1"
                les_sys_th(2, 4) = "3"
                les_sys_th(2, 5) = ")"

                les_sys_th(2, 6) = "<"
                ' (-1 1 0 3) with <-3 3 0 -2>: 3 + 3 + 0 - 6 = 0.
                les_sys_th(2, 7) = "-3"
                les_sys_th(2, 8) = "3"
                les_sys_th(2, 9) = "-2"
                les_sys_th(2, 10) = ">"


                'system 4
                les_sys_th(3, 1) = "("
                les_sys_th(3, 2) = "-1"
                les_sys_th(3, 3) = "0"
                les_sys_th(3, 4) = "3"
                les_sys_th(3, 5) = ")"

                les_sys_th(3, 6) = "<"
                ' (-1 0 1 3) with <-3 0 3 -2>: 3 + 0 + 3 - 6 = 0.
                les_sys_th(3, 7) = "-3"
                les_sys_th(3, 8) = "0"
                les_sys_th(3, 9) = "-2"
                les_sys_th(3, 10) = ">"


                'system 5
                les_sys_th(4, 1) = "("
                les_sys_th(4, 2) = "0"
                les_sys_th(4, 3) = "-1"
                les_sys_th(4, 4) = "3"
                les_sys_th(4, 5) = ")"

                les_sys_th(4, 6) = "<"
                ' (0 -1 1 3) with <0 -3 3 -2>: 0 + 3 + 3 - 6 = 0.
                les_sys_th(4, 7) = "0"
                les_sys_th(4, 8) = "-3"
                les_sys_th(4, 9) = "-2"
                les_sys_th(4, 10) = ">"


                'system 6
                les_sys_th(5, 1) = "("
                les_sys_th(5, 2) = "1"
                les_sys_th(5, 3) = "-1"
                les_sys_th(5, 4) = "3"
                les_sys_th(5, 5) = ")"

                les_sys_th(5, 6) = "<"
                ' (1 -1 0 3) with <3 -3 0 -2>: 3 + 3 + 0 - 6 = 0.
                les_sys_th(5, 7) = "3"
                les_sys_th(5, 8) = "-3"
                les_sys_th(5, 9) = "-2"
                les_sys_th(5, 10) = ">"

        End Select

        ' les_SS gets exactly nsmx entries, 0..nsmx-1, so the spare last row of les_sys_th is
        ' never copied. With nsmx = 0 this gives an empty array and the loop below does not run.
        ReDim ajout_nom.les_SS(ajout_nom.nsmx - 1)

        ' Rows are copied in index order, so les_SS(n) always holds the system written on row n of
        ' the chosen table. From here on the indices exist only as text on the record, and
        ' les_sys_th is discarded when the method returns.
        For II As Integer = 0 To ajout_nom.nsmx - 1
            ' Only columns 2-4 and 7-9 are joined, with two spaces between indices and seven
            ' between plane and direction. Row 0 of (111)<110> becomes "1  1  -1       0  1  1".
            ' Hexagonal entries keep three indices, without the Miller-Bravais i and t.
            ajout_nom.les_SS(II) = les_sys_th(II, 2) + "  " + les_sys_th(II, 3) + "  " + les_sys_th(II, 4) + "       " + les_sys_th(II, 7) + "  " + les_sys_th(II, 8) + "  " + les_sys_th(II, 9)
        Next

        ' The item text is lafamille itself. Adding the same family twice gives two items and two
        ' entries in the phase list, and nothing here prevents it.
        ListView1.Items.Add(lafamille)

        ' Index nbcomp - 1 assumes the ListView held nbcomp - 1 items before the Add. If the two
        ' counts drift apart, another item is recoloured or the index is out of range.
        ListView1.Items(nbcomp - 1).ForeColor = Color.GhostWhite

        ' NUD_phase_material counts phases from 1 while the list is indexed from 0, so phase 1
        ' goes to list_SS_famille(0). The family goes to whichever phase is selected, whereas
        ' nbcomp and the ListView above are not kept per phase in this method.
        list_SS_famille(NUD_phase_material.Value - 1).Add(ajout_nom)

    End Sub

End Class
