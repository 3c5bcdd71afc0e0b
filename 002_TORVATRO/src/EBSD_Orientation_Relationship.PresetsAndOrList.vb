' Manages the orientation-relationship panel of the EBSD form. A preset picker fills the twelve
' plane and direction index boxes and the name box. An Add button turns the box values, phases,
' tolerance, name and colour into a new entry stored in parallel class-level arrays and shown as a
' checked line in ListView1. Entries share index nbcsl-1 across the arrays and the list, so both
' must grow and shrink together, and Remove always drops the newest entry. A colour dialog sets
' the colour for the next Add, and a recolour button reassigns colours to every entry and to the
' points of the chart's first series.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class EBSD_Orientation_Relationship
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the two plane and two direction index boxes and the short name from a preset chosen by
    ''' its exact combo text. Suffix 1 belongs to the first phase and suffix 2 to the second. Text
    ''' that matches no case leaves every box and TB_NAME untouched.
    ''' </summary>
    Private Sub CB_CSL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_CSL.SelectedIndexChanged
        ' Planes use h,k,l and directions u,v,w for each side; they are held locally and pushed to
        ' the boxes only after the Select has finished.
        Dim plh1, plk1, pll1, plh2, plk2, pll2, diu1, div1, diw1, diu2, div2, diw2 As Single
        ' flagrien is a form field, reset on each change; only the Else branch sets it True.
        flagrien = False
        ' Matching is on the exact display string, so if a combo item's text is edited, its Case
        ' string must change with it or the preset falls into Else.
        Select Case CB_CSL.Text
            Case "Bain: {010}g//{010}a - <001>g//<101>a"
                plh1 = 0
                plk1 = 1
                pll1 = 0
                plh2 = 0
                plk2 = 1
                pll2 = 0
                diu1 = 0
                div1 = 0
                diw1 = 1
                diu2 = 1
                div2 = 0
                diw2 = 1
                TB_NAME.Text = "Bai"
            Case "K.-S.: {111}g//{110}a - <1-10>g//<1-11>a"
                plh1 = 1
                plk1 = 1
                pll1 = 1
                plh2 = 1
                plk2 = 1
                pll2 = 0
                diu1 = 1
                div1 = -1
                diw1 = 0
                diu2 = 1
                div2 = -1
                diw2 = 1
                TB_NAME.Text = "K-S"
            Case "N.-W.: {111}g//{110}a - <0-11>g//<001>a"
                plh1 = 1
                plk1 = 1
                pll1 = 1
                plh2 = 1
                plk2 = 1
                pll2 = 0
                diu1 = 0
                div1 = -1
                diw1 = 1
                diu2 = 0
                div2 = 0
                diw2 = 1
                TB_NAME.Text = "N-W"
            Case "G.-T.: {111}g//{110}a - <-12-1>g//<1-10>a"
                plh1 = 1
                plk1 = 1
                pll1 = 1
                plh2 = 1
                plk2 = 1
                pll2 = 0
                diu1 = -1
                div1 = 2
                diw1 = -1
                diu2 = 1
                div2 = -1
                diw2 = 0
                TB_NAME.Text = "G-T"
            Case "G.T'.: {110}g//{111}a - <133>g//<123>a"
                plh1 = 1
                plk1 = 1
                pll1 = 0
                plh2 = 1
                plk2 = 1
                pll2 = 1
                diu1 = 1
                div1 = 3
                diw1 = 3
                diu2 = 1
                div2 = 2
                diw2 = 3
                TB_NAME.Text = "GT'"
            Case "Pitsch: {001}g//{-101}a - <110>g//<111>a"
                plh1 = 0
                plk1 = 0
                pll1 = 1
                plh2 = -1
                plk2 = 0
                pll2 = 1
                diu1 = 1
                div1 = 1
                diw1 = 0
                diu2 = 1
                div2 = 1
                diw2 = 1
                TB_NAME.Text = "Pit"
            Case "Ti2/Alum: {110}//{001} - <1-11>//<110>"
                plh1 = 1
                plk1 = 1
                pll1 = 0
                plh2 = 0
                plk2 = 0
                pll2 = 1
                diu1 = 1
                div1 = -1
                diw1 = 1
                diu2 = 1
                div2 = 1
                diw2 = 0
                TB_NAME.Text = "Ti2"
            ' Hexagonal presets store only three indices, h, k, l of {hkil} and u, v, w of <uvtw>;
            ' btn_Add rebuilds the third index as -(h+k) or -(u+v). For example, basal {0001} is
            ' stored as 0,0,1, giving i = 0.
            Case "Nishi: {0001}//{111} - <10-10>//<1-10>"
                plh1 = 0
                plk1 = 0
                pll1 = 1
                plh2 = 1
                plk2 = 1
                pll2 = 1
                diu1 = 1
                div1 = 0
                diw1 = 0
                diu2 = 1
                div2 = -1
                diw2 = 0
                TB_NAME.Text = "Nishi"
            ' <11-20> is stored as 1,1,0 and shown again as <11-20> because t = -(1+1) = -2.
            Case "Burgers: {0001}//{110} - <11-20>//<1-11>"
                plh1 = 0
                plk1 = 0
                pll1 = 1
                plh2 = 1
                plk2 = 1
                pll2 = 0
                diu1 = 1
                div1 = 1
                diw1 = 0
                diu2 = 1
                div2 = -1
                diw2 = 1
                TB_NAME.Text = "Burgers"
            Case "Crawley: {0001}//{111} - <11-20>//<11-2>"
                plh1 = 0
                plk1 = 0
                pll1 = 1
                plh2 = 1
                plk2 = 1
                pll2 = 1
                diu1 = 1
                div1 = 1
                diw1 = 0
                diu2 = 1
                div2 = 1
                diw2 = -2
                TB_NAME.Text = "Crawley"
            Case "Gjonnes-Ostmoe: {0001}//{110} - <11-20>//<1-12>"
                plh1 = 0
                plk1 = 0
                pll1 = 1
                plh2 = 1
                plk2 = 1
                pll2 = 0
                diu1 = 1
                div1 = 1
                diw1 = 0
                diu2 = 1
                div2 = -1
                diw2 = 2
                TB_NAME.Text = "Gjonnes"
            ' {1-21-1} is stored as 1,-2,-1; Add recomputes i = -(1 + -2) = 1 and prints {1-21-1}.
            Case "Porter: {1-21-1}//{110} - <10-10>//<1-10>"
                plh1 = 1
                plk1 = -2
                pll1 = -1
                plh2 = 1
                plk2 = 1
                pll2 = 0
                diu1 = 1
                div1 = 0
                diw1 = 0
                diu2 = 1
                div2 = -1
                diw2 = 0
                TB_NAME.Text = "Porter"
            Case "gTi/Alum: {0001}//{111} - <11-20>hcp//<1-10>"
                plh1 = 0
                plk1 = 0
                pll1 = 1
                plh2 = 1
                plk2 = 1
                pll2 = 1
                diu1 = 1
                div1 = 1
                diw1 = 0
                diu2 = 1
                div2 = -1
                diw2 = 0
                TB_NAME.Text = "gTi"
            ' Same planes as the earlier Nishi case but with a <11-20> direction. Both set TB_NAME
            ' to "Nishi", so list entries from the two differ only in their indices.
            Case "Nishi: {0001}//{111} - <11-20>//<1-10>"
                plh1 = 0
                plk1 = 0
                pll1 = 1
                plh2 = 1
                plk2 = 1
                pll2 = 1
                diu1 = 1
                div1 = 1
                diw1 = 0
                diu2 = 1
                div2 = -1
                diw2 = 0
                TB_NAME.Text = "Nishi"
            Case "Burgers: {0001}//{110} - <10-10>//<1-11>"
                plh1 = 0
                plk1 = 0
                pll1 = 1
                plh2 = 1
                plk2 = 1
                pll2 = 0
                diu1 = 1
                div1 = 0
                diw1 = 0
                diu2 = 1
                div2 = -1
                diw2 = 1
                TB_NAME.Text = "Burgers"
            Case "Crawley: {0001}//{111} - <10-10>//<11-2>"
                plh1 = 0
                plk1 = 0
                pll1 = 1
                plh2 = 1
                plk2 = 1
                pll2 = 1
                diu1 = 1
                div1 = 0
                diw1 = 0
                diu2 = 1
                div2 = 1
                diw2 = -2
                TB_NAME.Text = "Crawley"
            Case "Gjonnes-Ostmoe: {0001}//{110} - <10-10>//<1-12>"
                plh1 = 0
                plk1 = 0
                pll1 = 1
                plh2 = 1
                plk2 = 1
                pll2 = 0
                diu1 = 1
                div1 = 0
                diw1 = 0
                diu2 = 1
                div2 = -1
                diw2 = 2
                TB_NAME.Text = "Gjonnes"
            Case "Porter: {0-11-1}//{110} - <2-1-10>//<1-10>"
                plh1 = 0
                plk1 = -1
                pll1 = -1
                plh2 = 1
                plk2 = 1
                pll2 = 0
                diu1 = 2
                div1 = -1
                diw1 = 0
                diu2 = 1
                div2 = -1
                diw2 = 0
                TB_NAME.Text = "Porter"
            Case "gTi/Alum: {0001}//{111}- <10-10>hcp//<1-10>"
                plh1 = 0
                plk1 = 0
                pll1 = 1
                plh2 = 1
                plk2 = 1
                pll2 = 1
                diu1 = 1
                div1 = 0
                diw1 = 0
                diu2 = 1
                div2 = -1
                diw2 = 0
                TB_NAME.Text = "gTi"
            Case Else
                flagrien = True
        End Select
        ' NumericUpDown.Value throws ArgumentOutOfRangeException outside Minimum..Maximum, so
        ' every preset index, here from -2 to 3, must fit the boxes' ranges.
        If Not flagrien Then
            NUD_Plane1_h.Value = CType(plh1, Decimal)
            NUD_Plane1_k.Value = CType(plk1, Decimal)
            NUD_Plane1_l.Value = CType(pll1, Decimal)
            NUD_Plane2_h.Value = CType(plh2, Decimal)
            NUD_Plane2_k.Value = CType(plk2, Decimal)
            NUD_Plane2_l.Value = CType(pll2, Decimal)
            NUD_Dir1_u.Value = CType(diu1, Decimal)
            NUD_Dir1_v.Value = CType(div1, Decimal)
            NUD_Dir1_w.Value = CType(diw1, Decimal)
            NUD_Dir2_u.Value = CType(diu2, Decimal)
            NUD_Dir2_v.Value = CType(div2, Decimal)
            NUD_Dir2_w.Value = CType(diw2, Decimal)
        End If
    End Sub
    ''' <summary>
    ''' Appends the current box values as a new entry at index nbcsl-1 of every csl_ array and of
    ''' ListView1. It then builds the entry's label, using four-index notation for any side whose
    ''' phase is hexagonal.
    ''' </summary>
    Private Sub btn_Add_Click(sender As Object, e As EventArgs) Handles btn_Add.Click
        Dim toadd As String
        Dim phan1h1, phan2h2, trancv1 As String
        Dim trancv2, phan1k1, phan2k2, trancv3, trancv4 As String
        Dim valh, valu As Single

        ' The cap is checked before any array grows, so a rejected click leaves the count, the
        ' arrays and the list unchanged.
        If nbcsl = 5 Then
            Dim d_op As DialogResult
            Dim opt1 As Boolean = False
            Dim opt2 As Boolean = False
            ' Uses a project MessageBox type with a four-argument constructor, then returns before
            ' nbcsl changes.
            d_op = (New MessageBox("Five OR maximum", opt1, opt2, "info")).ShowDialog
            Exit Sub
        End If

        ' The new entry takes slot nbcsl-1; for example, the third Add fills index 2.
        nbcsl = nbcsl + 1
        ' ReDim Preserve keeps the earlier entries and adds one slot. Any array written below that
        ' is not grown here would throw IndexOutOfRangeException.
        ReDim Preserve csl_h1(nbcsl - 1)
        ReDim Preserve csl_k1(nbcsl - 1)
        ReDim Preserve csl_l1(nbcsl - 1)
        ReDim Preserve csl_u1(nbcsl - 1)
        ReDim Preserve csl_v1(nbcsl - 1)
        ReDim Preserve csl_w1(nbcsl - 1)

        ReDim Preserve csl_h2(nbcsl - 1)
        ReDim Preserve csl_k2(nbcsl - 1)
        ReDim Preserve csl_l2(nbcsl - 1)
        ReDim Preserve csl_u2(nbcsl - 1)
        ReDim Preserve csl_v2(nbcsl - 1)
        ReDim Preserve csl_w2(nbcsl - 1)


        ReDim Preserve csl_plane_tol(nbcsl - 1)
        ReDim Preserve csl_dir_tol(nbcsl - 1)

        ReDim Preserve csl_col(nbcsl - 1)
        ReDim Preserve csl_id(nbcsl - 1)
        ReDim Preserve csl_pha1(nbcsl - 1)
        ReDim Preserve csl_pha2(nbcsl - 1)

        csl_h1(nbcsl - 1) = NUD_Plane1_h.Value
        csl_k1(nbcsl - 1) = NUD_Plane1_k.Value
        csl_l1(nbcsl - 1) = NUD_Plane1_l.Value
        csl_h2(nbcsl - 1) = NUD_Plane2_h.Value
        csl_k2(nbcsl - 1) = NUD_Plane2_k.Value
        csl_l2(nbcsl - 1) = NUD_Plane2_l.Value
        csl_u1(nbcsl - 1) = NUD_Dir1_u.Value
        csl_v1(nbcsl - 1) = NUD_Dir1_v.Value
        csl_w1(nbcsl - 1) = NUD_Dir1_w.Value
        csl_u2(nbcsl - 1) = NUD_Dir2_u.Value
        csl_v2(nbcsl - 1) = NUD_Dir2_v.Value
        csl_w2(nbcsl - 1) = NUD_Dir2_w.Value

        ' Phase numbers are stored as entered, 1-based.
        csl_pha1(nbcsl - 1) = CSng(NUDPhase1.Value)
        csl_pha2(nbcsl - 1) = CSng(NUDPhase2.Value)
        ' The entry colour is the button's BackColor, which Btn_color_Click sets.
        csl_col(nbcsl - 1) = Btn_color.BackColor
        csl_id(nbcsl - 1) = TB_NAME.Text
        csl_plane_tol(nbcsl - 1) = CSng(NUD_Plane_Tol.Value)

        phan1h1 = ""
        phan2h2 = ""
        trancv2 = ""
        trancv3 = ""
        ' The phase box is 1-based while les_phases is 0-based, so phase 1 reads les_phases(0).
        If lo_EBSD.les_phases(NUDPhase1.Value - 1).SystemCrist = "Hexagonal" Then
            ' The Miller-Bravais third index is -(h+k); a stored plane 1,1,0 gives -2 and the
            ' label {11-20}.
            valh = -csl_h1(nbcsl - 1) - csl_k1(nbcsl - 1)
            phan1k1 = valh.ToString
            valu = -csl_u1(nbcsl - 1) - csl_v1(nbcsl - 1)
            trancv1 = valu.ToString
            ' Indices are joined with no separator, so only minus signs split them. For example,
            ' 0,0,0,1 with phase 2 prints "{0001}ph2".
            phan1h1 = "{" & csl_h1(nbcsl - 1).ToString & csl_k1(nbcsl - 1).ToString & phan1k1 & csl_l1(nbcsl - 1).ToString & "}ph" & csl_pha1(nbcsl - 1).ToString
            trancv2 = "<" & csl_u1(nbcsl - 1).ToString & csl_v1(nbcsl - 1).ToString & trancv1 & csl_w1(nbcsl - 1).ToString & ">ph" & csl_pha1(nbcsl - 1).ToString

        Else
            ' Other crystal systems show three indices, for example {111}ph1.
            phan1h1 = "{" & csl_h1(nbcsl - 1).ToString & csl_k1(nbcsl - 1).ToString & csl_l1(nbcsl - 1).ToString & "}ph" & csl_pha1(nbcsl - 1).ToString
            trancv2 = "<" & csl_u1(nbcsl - 1).ToString & csl_v1(nbcsl - 1).ToString & csl_w1(nbcsl - 1).ToString & ">ph" & csl_pha1(nbcsl - 1).ToString
        End If
        If lo_EBSD.les_phases(NUDPhase2.Value - 1).SystemCrist = "Hexagonal" Then
            valh = -csl_h2(nbcsl - 1) - csl_k2(nbcsl - 1)
            phan2k2 = valh.ToString
            valu = -csl_u2(nbcsl - 1) - csl_v2(nbcsl - 1)
            trancv4 = valu.ToString
            phan2h2 = "{" & csl_h2(nbcsl - 1).ToString & csl_k2(nbcsl - 1).ToString & phan2k2 & csl_l2(nbcsl - 1).ToString & "}ph" & csl_pha2(nbcsl - 1).ToString
            trancv3 = "<" & csl_u2(nbcsl - 1).ToString & csl_v2(nbcsl - 1).ToString & trancv4 & csl_w2(nbcsl - 1).ToString & ">ph" & csl_pha2(nbcsl - 1).ToString

        Else
            phan2h2 = "{" & csl_h2(nbcsl - 1).ToString & csl_k2(nbcsl - 1).ToString & csl_l2(nbcsl - 1).ToString & "}ph" & csl_pha2(nbcsl - 1).ToString
            trancv3 = "<" & csl_u2(nbcsl - 1).ToString & csl_v2(nbcsl - 1).ToString & csl_w2(nbcsl - 1).ToString & ">ph" & csl_pha2(nbcsl - 1).ToString
        End If
        ' With tolerance 5 the label reads, for example, "K-S:{111}ph1//{110}ph2 -
        ' <1-10>ph1//<1-11>ph2 Tol=5°". Only the plane tolerance appears in it.
        toadd = TB_NAME.Text & ":" & phan1h1 & "//" & phan2h2 & " - " & trancv2 & "//" & trancv3 & " Tol=" & NUD_Plane_Tol.Value.ToString & "°"
        ListView1.Items.Add(toadd)
        ' Items(nbcsl-1) is the item just added only while ListView1 holds exactly one item per
        ' entry. New entries start checked, which places them in the CheckedItems that
        ' Btn_Compcolor_Click walks.
        ListView1.Items(nbcsl - 1).ForeColor = Btn_color.BackColor
        ListView1.Items(nbcsl - 1).Checked = True
    End Sub


    ''' <summary>
    ''' Removes the most recent entry, not the selected one. The count drops by one, the listed
    ''' arrays are cut to the new count, and the last list item is deleted. When one entry remains,
    ''' ReDim to upper bound -1 leaves empty arrays.
    ''' </summary>
    Private Sub btn_remove_Click(sender As Object, e As EventArgs) Handles btn_remove.Click
        If nbcsl > 0 Then
            nbcsl = nbcsl - 1
            ReDim Preserve csl_ang(nbcsl - 1)
            ReDim Preserve csl_ami(nbcsl - 1)
            ReDim Preserve csl_ama(nbcsl - 1)
            ReDim Preserve csl_axt(nbcsl - 1)
            ReDim Preserve csl_h(nbcsl - 1)
            ReDim Preserve csl_k(nbcsl - 1)
            ReDim Preserve csl_l(nbcsl - 1)
            ReDim Preserve csl_pha1(nbcsl - 1)
            ReDim Preserve csl_pha2(nbcsl - 1)
            ReDim Preserve csl_col(nbcsl - 1)
            ReDim Preserve csl_id(nbcsl - 1)

            ' After the decrement nbcsl equals the last item's index; with three entries, Items(2)
            ' is removed.
            ListView1.Items.Remove(ListView1.Items(nbcsl))
        End If
    End Sub

    ''' <summary>
    ''' Sets the colour for the next Add; cancelling the dialog keeps the current colour.
    ''' </summary>
    Private Sub Btn_color_Click(sender As Object, e As EventArgs) Handles Btn_color.Click
        Dim okayPushed As DialogResult
        okayPushed = ColorDialog1.ShowDialog()
        If okayPushed = DialogResult.OK Then
            Btn_color.BackColor = ColorDialog1.Color
        End If
    End Sub
    ''' <summary>
    ''' Recolours every entry by its position in the list, then copies the new colours onto the
    ''' chart's first series for the checked entries.
    ''' </summary>
    Private Sub Btn_Compcolor_Click(sender As Object, e As EventArgs) Handles Btn_Compcolor.Click
        Dim le_item As ListViewItem
        Dim nele As Integer

        nele = ListView1.Items.Count
        For Each le_item In ListView1.Items
            ' jetcolorbarold is given the range 0 to nele-1 and the item's index; with four items
            ' it receives indices 0 to 3. csl_col needs one slot per list item.
            csl_col(le_item.Index) = jetcolorbarold(0, nele - 1, le_item.Index)
            ListView1.Items(le_item.Index).ForeColor = csl_col(le_item.Index)
        Next

        Try
            If Chart1.Series(0) Is Nothing Then
            Else
                Dim rip As Integer = 0
                ' The k-th checked item colours point k-1 of the series. The two stay in step only
                ' when the series holds one point per checked entry, in list order.
                For Each le_item In ListView1.CheckedItems
                    rip = rip + 1
                    Chart1.Series(0).Points.ElementAt(rip - 1).Color = csl_col(le_item.Index)
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
