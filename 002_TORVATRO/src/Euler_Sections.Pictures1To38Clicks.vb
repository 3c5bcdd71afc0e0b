' Keeps the ODF section grid in step with the angular-step spinner and routes mouse clicks on the
' 38 section picture boxes. A step change recomputes the node counts and spinner increments on the
' shared lo_ODF_Sections object, settles the cut type from the type combo and empties
' Les_Sections. Only then does it call CtrlGrid_ODF, so the section list is rebuilt from the new
' values. Each picture-box handler either stores a right-click mark in the shared fields
' La_Section_Marque and Coord_Marque, or passes the click position and the box's 0-based index to
' the detail view and live graph transfer routines.
Partial Public Class Euler_Sections
    Inherits System.Windows.Forms.Form


#Region "GESTION GRILLE ODF"


    ''' <summary>
    ''' Rebuilds the grid description whenever the angular step changes and throws away all computed
    ''' sections, since they belong to the old grid. It does nothing until both the section object
    ''' and its section list exist. Any step change before then is not applied here.
    ''' </summary>
    Private Sub NUD_ODFangstep_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_ODFangstep.ValueChanged
        ' This guard stops the handler whenever the spinner changes before any section object
        ' exists, because every statement below reads or writes lo_ODF_Sections.
        If lo_ODF_Sections Is Nothing Then Exit Sub
        ' InitVal_ODF creates lo_ODF_Sections before it writes NUD_ODFangstep.Value. If that write
        ' changes the value and Les_Sections already exists, this handler runs partway through
        ' initialisation, using whatever limits the object holds at that moment. The CtrlGrid_ODF
        ' call at the end of InitVal_ODF then adds its sections after the ones built here.
        If lo_ODF_Sections.Les_Sections Is Nothing Then Exit Sub

        With lo_ODF_Sections
            ' One spinner drives all three axes, so the grid is always isotropic. Changing only
            ' one of Pas_Phi1, Pas_Phi0 or Pas_Phi2 elsewhere would be overwritten on the next
            ' step change.
            .Pas_Phi1 = Val(NUD_ODFangstep.Value)
            ' Pas_Phi0 is the step CtrlGrid_ODF uses to place Phi sections (type 0), so Phi
            ' sections keep the same spacing as the other two axes.
            .Pas_Phi0 = Val(NUD_ODFangstep.Value)
            ' Pas_Phi2 places the phi2 sections, which are type 2 and the type InitVal_ODF selects
            ' for the "O" symmetry.
            .Pas_Phi2 = Val(NUD_ODFangstep.Value)
            ' Node count along each axis includes both ends of the range, hence the + 1. For
            ' example, a limit of 90 with a step of 5 gives Int(18) + 1 = 19 nodes (0, 5, ...,
            ' 90). With a step of 7 it gives Int(12.857) + 1 = 13 nodes, the last at 84, so the
            ' limit itself is not a node when the step does not divide it.
            .Nb_Phi1 = CInt(Int(.Phi1_Limit / .Pas_Phi1) + 1)
            ' For a D-group symmetry InitVal_ODF limits Phi to 90, so the default step of 3 gives
            ' Int(30) + 1 = 31 nodes. A C group with limit 180 gives 61. A zero step cannot yield
            ' a count: the division or the CInt conversion throws, and nothing in this handler
            ' catches it.
            .Nb_Phi0 = CInt(Int(.Phi0_Limit / .Pas_Phi0) + 1)
            ' A hexagonal limit of 60 with step 3 gives 21 nodes. With step 7 it gives Int(8.57) +
            ' 1 = 9 nodes, the last at 56. These counts read the stored limit fields, not the max
            ' spinners.
            .Nb_Phi2 = CInt(Int(.Phi2_Limit / .Pas_Phi2) + 1)
            ' The max spinners now move in whole grid steps, so a limit chosen with them changes
            ' by one node at a time rather than falling between nodes.
            NUD_odfmaxphi1.Increment = .Pas_Phi1
            ' NumericUpDown.Increment is a Decimal, so the stored step converts back to one. With
            ' step 5, each arrow press moves the phi1 maximum by 5, which keeps it a whole number
            ' of grid steps from any value that already was.
            NUD_odfmaxphi0.Increment = .Pas_Phi0
            ' The Phi2 spinner gets the same increment. With step 3, a maximum of 60 is 20 presses
            ' above 0.
            NUD_odfmaxphi2.Increment = .Pas_Phi2

            ' If the combo box has no selection, CStr gives an empty string and no case matches.
            ' The same happens for any text other than the three listed, and Type then keeps
            ' whatever value it had before.
            Select Case CStr(ComboBoxType_Sections.SelectedItem)
                ' The Type values match the cases CtrlGrid_ODF handles: 0 builds from Nb_Phi0, 1
                ' from Nb_Phi1 and 2 from Nb_Phi2. InitVal_ODF sets Type from SelectedIndex
                ' instead, so the two routes agree only while the combo lists Phi, Phi1 and Phi2
                ' in that order.
                Case "Phi"
                    ' Type 0 cuts along Phi, so the list CtrlGrid_ODF builds has Nb_Phi0 entries
                    ' plus the trailing "sum" entry.
                    .Type = 0 'phi
                Case "Phi1"
                    ' Type 1 is the default that InitVal_ODF picks for every supported symmetry
                    ' except "O".
                    .Type = 1 'phi1
                Case "Phi2"
                    .Type = 2 'phi2
            End Select

            ' Removing from the last index down keeps every remaining index valid and never shifts
            ' elements. An empty list skips the loop. The list object itself stays in place; only
            ' its contents go, so later code sees an empty but non-Nothing list.
            For i As Integer = .Les_Sections.Count To 1 Step -1
                ' Index i - 1 turns the 1-based counter into the list's 0-based index. With a
                ' Count of 3, indexes 2, 1 and 0 are removed in that order.
                .Les_Sections.RemoveAt(i - 1)
            Next
        End With

        ' Called only after the step, counts, type and emptied list are all set, so the grid
        ' control is rebuilt from the new values rather than the old ones.
        Call CtrlGrid_ODF()

        ' No computed sections remain, so redrawing has nothing to show. Execution is re-enabled
        ' so the sections can be recomputed on the new grid.
        ToolStripBtn_Redraw.Enabled = False
        ' These buttons change only after CtrlGrid_ODF returns. If that call throws, the toolbar
        ' keeps its earlier state while the section list is already empty.
        ToolStripBtn_EXE.Enabled = True
    End Sub

    ''' <summary>
    ''' Every section picture box has a handler of this same shape. A right click only records the
    ''' mark and leaves, so it never reaches the detail or live graph windows. Any other button, not
    ''' just the left, forwards the click position with the 0-based section index.
    ''' </summary>
    Private Sub Pict_ODF_1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_1.MouseDown
        ' Each right click replaces the previous mark, so only the last marked section and point
        ' are kept, whichever box they came from.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The mark is 1-based and equals the box number. The index sent to the other windows
            ' is 0-based, so section 1 is marked 1 but forwarded as 0.
            La_Section_Marque = 1
            ' Exit Sub here is what keeps a right click from also being forwarded below. Moving
            ' the forwarding calls above this block would send marking clicks to the other
            ' windows.
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        ' Forwarding happens only while a detail window instance exists and its handle has been
        ' created. The live graph check below is independent, so a click can go to either window,
        ' both or neither.
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 0)
        ' The live graph gets the same three arguments as the detail window. A click can therefore
        ' reach both with identical coordinates and index.
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 0)
    End Sub
    ''' <summary>
    ''' Same pattern as section 1: right click marks section 2, any other click forwards index 1.
    ''' </summary>
    Private Sub Pict_ODF_2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_2.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Mark 2 overwrites any earlier mark, including one set from a different box, so the
            ' mark number alone tells which box was last right-clicked.
            La_Section_Marque = 2
            ' The colon separators keep both coordinate writes and the Exit Sub inside the If
            ' block. All three run only for a right click, and the mark and its point are always
            ' updated together.
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        ' Index 1 pairs with mark 2. Each handler's forwarded index is its mark number minus one.
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 1)
        ' This call passes the same index 1 as the detail view call above it.
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 1)
    End Sub
    ''' <summary>
    ''' Handlers 3 to 37 repeat the pattern. The numbers are fixed in each body and tied to its
    ''' control through the Handles clause, not to where the box sits on the form.
    ''' </summary>
    Private Sub Pict_ODF_3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_3.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Mark 3 is stored for box Pict_ODF_3. Code that reads La_Section_Marque gets 3 here,
            ' never the 0-based index 2.
            La_Section_Marque = 3
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        ' Index 2 goes to the detail view only while a form named "Dview" is open.
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 2)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 2)
    End Sub
    Private Sub Pict_ODF_4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_4.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 4
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 3)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 3)
    End Sub
    ''' <summary>
    ''' Box 5 follows the same pairing: mark 5 on a right click, index 4 on any other button.
    ''' </summary>
    Private Sub Pict_ODF_5_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_5.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 5
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 4)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 4)
    End Sub
    Private Sub Pict_ODF_6_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_6.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 6
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 5)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 5)
    End Sub
    ''' <summary>
    ''' For box 7 a right click records mark 7 and its point in the shared Coord_Marque, replacing
    ''' any point stored from another box.
    ''' </summary>
    Private Sub Pict_ODF_7_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_7.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 7
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 6)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 6)
    End Sub
    Private Sub Pict_ODF_8_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_8.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 8
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 7)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 7)
    End Sub
    ''' <summary>
    ''' Box 9 forwards index 8. Changing one number in a handler without the other would break the
    ''' mark-to-index pairing kept by every handler.
    ''' </summary>
    Private Sub Pict_ODF_9_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_9.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 9
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 8)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 8)
    End Sub
    Private Sub Pict_ODF_10_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_10.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 10
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 9)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 9)
    End Sub
    ''' <summary>
    ''' Box 11 marks 11 and forwards 10. The same click position is sent to both target windows.
    ''' </summary>
    Private Sub Pict_ODF_11_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_11.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 11
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 10)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 10)
    End Sub
    Private Sub Pict_ODF_12_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_12.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 12
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 11)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 11)
    End Sub
    Private Sub Pict_ODF_13_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_13.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 13
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 12)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 12)
    End Sub
    ''' <summary>
    ''' Box 14 marks 14 and forwards 13. The Exit Sub on the right-click line keeps a marking click
    ''' from reaching the transfer calls.
    ''' </summary>
    Private Sub Pict_ODF_14_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_14.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 14
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 13)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 13)
    End Sub
    Private Sub Pict_ODF_15_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_15.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 15
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 14)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 14)
    End Sub
    Private Sub Pict_ODF_16_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_16.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 16
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 15)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 15)
    End Sub
    Private Sub Pict_ODF_17_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_17.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 17
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 16)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 16)
    End Sub
    ''' <summary>
    ''' Box 18 marks 18 and forwards 17. Both forwarding checks are made on every non-right click,
    ''' so no earlier state is needed for either to fire.
    ''' </summary>
    Private Sub Pict_ODF_18_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_18.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 18
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 17)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 17)
    End Sub
    Private Sub Pict_ODF_19_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_19.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 19
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 18)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 18)
    End Sub
    Private Sub Pict_ODF_20_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_20.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 20
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 19)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 19)
    End Sub
    Private Sub Pict_ODF_21_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_21.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 21
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 20)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 20)
    End Sub
    ''' <summary>
    ''' Box 22 marks 22 and forwards 21, following the same rule of mark number minus one.
    ''' </summary>
    Private Sub Pict_ODF_22_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_22.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 22
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 21)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 21)
    End Sub
    Private Sub Pict_ODF_23_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_23.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 23
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 22)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 22)
    End Sub
    Private Sub Pict_ODF_24_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_24.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 24
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 23)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 23)
    End Sub
    Private Sub Pict_ODF_25_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_25.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 25
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 24)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 24)
    End Sub
    ''' <summary>
    ''' Box 26 marks 26 and forwards 25. The coordinates stored on a right click are the same pixel
    ''' values that a left click would forward.
    ''' </summary>
    Private Sub Pict_ODF_26_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_26.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 26
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 25)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 25)
    End Sub
    Private Sub Pict_ODF_27_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_27.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 27
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 26)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 26)
    End Sub
    Private Sub Pict_ODF_28_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_28.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 28
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 27)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 27)
    End Sub
    Private Sub Pict_ODF_29_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_29.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 29
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 28)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 28)
    End Sub
    ''' <summary>
    ''' Box 30 marks 30 and forwards 29.
    ''' </summary>
    Private Sub Pict_ODF_30_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_30.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 30
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 29)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 29)
    End Sub
    Private Sub Pict_ODF_31_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_31.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 31
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 30)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 30)
    End Sub
    Private Sub Pict_ODF_32_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_32.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 32
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 31)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 31)
    End Sub
    Private Sub Pict_ODF_33_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_33.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 33
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 32)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 32)
    End Sub
    ''' <summary>
    ''' Box 34 marks 34 and forwards 33. Like every handler here, it does not check whether section
    ''' 34 has been computed before forwarding.
    ''' </summary>
    Private Sub Pict_ODF_34_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_34.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 34
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 33)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 33)
    End Sub
    Private Sub Pict_ODF_35_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_35.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 35
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 34)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 34)
    End Sub
    Private Sub Pict_ODF_36_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_36.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 36
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 35)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 35)
    End Sub
    ''' <summary>
    ''' Box 37 marks 37 and forwards 36.
    ''' </summary>
    Private Sub Pict_ODF_37_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_37.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            La_Section_Marque = 37
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 36)
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 36)
    End Sub
    ''' <summary>
    ''' Last of the 38 section boxes; it marks 38 and forwards index 37. Adding a section box means
    ''' adding a handler that keeps this pairing of mark number and index.
    ''' </summary>
    Private Sub Pict_ODF_38_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict_ODF_38.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Mark 38 is the highest value any handler in this set writes to La_Section_Marque.
            La_Section_Marque = 38
            Coord_Marque.X = e.X : Coord_Marque.Y = e.Y : Exit Sub
        End If
        ' Index 37 is the highest index forwarded from these boxes, so the transfer routines
        ' receive values from 0 to 37 from them.
        If Application.OpenForms("Dview") IsNot Nothing Then Call transfert_to_dview(e.X, e.Y, 37)
        ' As in every other box, the live graph gets the same index 37 as the detail view.
        If My.Forms.m_instantgraph IsNot Nothing And My.Forms.instantgraph.IsHandleCreated Then Call transfert_to_instantgraph(e.X, e.Y, 37)
    End Sub
#End Region

End Class
