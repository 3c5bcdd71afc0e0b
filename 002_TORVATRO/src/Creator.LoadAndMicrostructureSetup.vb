' Prepares the Creator form when it loads and sets up the microstructure generator's controls,
' phase table and working arrays. On load, both tab controls have their headers hidden, the menu
' buttons are coloured, and the microstructure and texture tools are initialised. The
' microstructure setup limits the phase selectors, fills one editable row per phase in
' DataGridView_prof and draws the shape preview. Clicking a row's button copies that row into the
' shared current phase, opens the phase dialog, and writes the result back to both the grid and
' les_phases_creator. bring_param reads the map and grain settings, derives relative growth speeds
' and the node total, and resizes the shared pixel and node arrays to match.
Imports Accord.Math
Imports Accord.Statistics.Models.Markov.Learning
Imports HDF.PInvoke

Partial Public Class Creator
    Inherits System.Windows.Forms.Form

    Private Sub Creator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' set the visibility of 0 (default page) and 1 (page 2)
        Me.Tab_Control_MICGEN.Appearance = TabAppearance.FlatButtons
        ' Flat buttons with a 0-by-1 item size hide the tab headers; Fixed size mode is needed for
        ' ItemSize to take effect.
        Me.Tab_Control_MICGEN.ItemSize = New Size(0, 1)
        Me.Tab_Control_MICGEN.SizeMode = TabSizeMode.Fixed
        ' Colorize the Main Menu 0-9
        Me.Btn_menu_Microstructure.ForeColor = Color.GreenYellow
        Public_Functions.color_bouton_menu(Me.FlowLayoutPanel10, 0)
        Me.Tab_Control_MICGEN_KIND.Appearance = TabAppearance.FlatButtons
        Me.Tab_Control_MICGEN_KIND.ItemSize = New Size(0, 1)
        Me.Tab_Control_MICGEN_KIND.SizeMode = TabSizeMode.Fixed
        Me.btn_menu_mic.ForeColor = Color.GreenYellow
        Public_Functions.color_bouton_menu(Me.FlowLayoutPanel1, 0)
        ' initialize Some variables
        iteration = 0
        ' Initialize some tools
        initools_microstructure()
        initools_texture()
        ' Resize Menu Bar
        Public_Functions.resize_bouton_menu_horizontal(FlowLayoutPanel1, 0, 3000)
    End Sub

    Private Sub initools_microstructure()
        ' initialize the microstructure creator
        NUD_phase_mic1.Maximum = 1
        NUD_phase_mic2.Maximum = 1
        NUD_phase_mic3.Maximum = 1
        NUD_lam_lay1.Maximum = 1
        NUD_lam_lay2.Maximum = 1
        NUD_lam_lay3.Maximum = 1
        nud_phase_gr1.Maximum = 1
        nud_phase_gr2.Maximum = 1
        nud_phase_gr3.Maximum = 1
        NUD_Incl_phase.Maximum = 1
        NUD_mat_phase.Maximum = 1
        NUD_phase_mic1.Value = 1
        NUD_phase_mic2.Value = 1
        NUD_phase_mic3.Value = 1
        NUD_Aspe_ph1.Value = 1
        NUD_Aspe_ph2.Value = 1
        NUD_Aspe_ph3.Value = 1
        ' Only the phase 1 panel stays editable at start.
        Panel_micro_ph2.Enabled = False
        Panel_micro_ph3.Enabled = False
        ' count the phases
        nbno = 0

        ' One styled template cell is cloned for each row, since a single DataGridViewCell
        ' instance cannot belong to more than one row.
        Dim ButtonCell As New DataGridViewButtonCell
        ButtonCell.FlatStyle = FlatStyle.Flat
        ButtonCell.Style.ForeColor = Color.GhostWhite
        ButtonCell.Style.BackColor = Color.DodgerBlue
        DataGridView_prof.ColumnCount = 9
        ' The row count follows nud_nbphase_tricrystal; a value of 0 leaves the grid empty and the
        ' fill loop does nothing.
        DataGridView_prof.RowCount = nud_nbphase_tricrystal.Value

        ' Each row starts as a unit cell (a = b = c = 1, all angles 90) with space group 229, so
        ' row 0 gets header "#1" and name "Ph. 1". The Decimal counter is converted implicitly
        ' when used as a row index.
        For i As Decimal = 0 To nud_nbphase_tricrystal.Value - 1
            DataGridView_prof.Rows(i).HeaderCell.Value = "#" & (i + 1).ToString
            DataGridView_prof.Rows(i).Cells(0).Value = "1"
            DataGridView_prof.Rows(i).Cells(1).Value = "1"
            DataGridView_prof.Rows(i).Cells(2).Value = "1"
            DataGridView_prof.Rows(i).Cells(3).Value = "90"
            DataGridView_prof.Rows(i).Cells(4).Value = "90"
            DataGridView_prof.Rows(i).Cells(5).Value = "90"
            DataGridView_prof.Rows(i).Cells(6).Value = 229
            DataGridView_prof.Rows(i).Cells(7).Value = "Ph. " & (i + 1).ToString
            DataGridView_prof.Rows(i).Cells(8) = ButtonCell.Clone
            DataGridView_prof.Rows(i).Cells(8).Value = "Custom..."
            CtrlPhase()
        Next
        ' Resize the column to fit in the frame
        For i As Integer = 0 To DataGridView_prof.ColumnCount - 1
            ' Every column starts at 35 pixels; the Name and button columns are widened to 50 just
            ' after.
            DataGridView_prof.Columns(i).Width = 35
            DataGridView_prof.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        ' Select Column for Name
        DataGridView_prof.Columns(7).Width = 50
        DataGridView_prof.Columns(8).Width = 50

        ' Headers of the table
        DataGridView_prof.ColumnHeadersVisible = True
        DataGridView_prof.ColumnHeadersHeight = 17
        DataGridView_prof.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView_prof.Columns(0).HeaderText = "a"
        DataGridView_prof.Columns(1).HeaderText = "b"
        DataGridView_prof.Columns(2).HeaderText = "c"
        DataGridView_prof.Columns(3).HeaderText = "alpha"
        DataGridView_prof.Columns(4).HeaderText = "beta"
        DataGridView_prof.Columns(5).HeaderText = "gamma"
        DataGridView_prof.Columns(6).HeaderText = "Sp.Gr"
        DataGridView_prof.Columns(7).HeaderText = "Name"
        DataGridView_prof.Columns(8).HeaderText = "Avd."
        DataGridView_prof.Visible = True
        ' Only the first entry of les_phases_creator is created here.
        les_phases_creator(0) = New Structure_Phase
        drawshape()
        ' Lets pending paint messages run so the grid and the drawn shape appear straight away.
        Application.DoEvents()
    End Sub

    Private Sub DataGridView_prof_ButtonClick(ByVal sender As DataGridView, ByVal e As DataGridViewCellEventArgs) Handles DataGridView_prof.CellClick
        ' Column 8 holds the button; RowIndex is -1 for a header click, which is excluded.
        If e.ColumnIndex = 8 AndAlso e.RowIndex >= 0 Then
            ' Recall the structure_phase
            numero_phase_courante = e.RowIndex + 1
            la_phase_courante = les_phases_creator(numero_phase_courante - 1)
            ' Grid values overwrite the stored lattice fields so the dialog starts from whatever
            ' the user last typed in the row.
            la_phase_courante.latt_a = DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(0).Value
            la_phase_courante.Latt_b = DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(1).Value
            la_phase_courante.latt_c = DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(2).Value
            la_phase_courante.latt_al = DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(3).Value
            la_phase_courante.latt_be = DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(4).Value
            la_phase_courante.latt_ga = DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(5).Value
            la_phase_courante.Spatial_Grp = DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(6).Value
            la_phase_courante.Nom = DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(7).Value
            ' ShowDialog blocks until phases_test closes; whatever la_phase_courante holds
            ' afterwards is copied back into the row.
            phases_test.ShowDialog()
            DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(0).Value = la_phase_courante.latt_a
            DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(1).Value = la_phase_courante.Latt_b
            DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(2).Value = la_phase_courante.latt_c
            DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(3).Value = la_phase_courante.latt_al
            DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(4).Value = la_phase_courante.latt_be
            DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(5).Value = la_phase_courante.latt_ga
            DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(6).Value = la_phase_courante.Spatial_Grp
            DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(7).Value = la_phase_courante.Nom
            ' Only this row's button cell is relabelled and recoloured, which works because each
            ' row owns its own cloned cell.
            DataGridView_prof.Rows.Item(numero_phase_courante - 1).Cells.Item(8).Value = "Modified"
            DataGridView_prof.Rows(numero_phase_courante - 1).Cells.Item(8).Style.BackColor = Color.GreenYellow
            DataGridView_prof.Rows(numero_phase_courante - 1).Cells.Item(8).Style.ForeColor = Color.FromArgb(255, 38, 46, 54)
            ' Storing back at the same index keeps the array and the grid row in step.
            les_phases_creator(numero_phase_courante - 1) = la_phase_courante
        End If
    End Sub

    Private Sub bring_param()
        stepsize = NUD_stepsize.Value
        nbpixX = NUD_NbpixX.Value
        nbpixY = NUD_NbpixY.Value
        ' For a 200 by 150 map, nbpix is 30000; with stepsize 0.5, surfacepix is 0.25 and
        ' surfacemap is 7500.
        nbpix = CInt(nbpixX * nbpixY)
        surfacepix = stepsize * stepsize
        surfacemap = nbpixX * nbpixY * stepsize * stepsize
        nbnodes_ph1 = NUD_nbgr_ph1.Value
        nbnodes_ph2 = NUD_nbgr_ph2.Value
        nbnodes_ph3 = NUD_nbgr_ph3.Value
        grsize_ph1 = NUD_Size_ph1.Value
        grsize_ph2 = NUD_Size_ph2.Value
        grsize_ph3 = NUD_Size_ph3.Value

        nbnodes_ph1 = NUD_nbgr_ph1.Value
        nbnodes_ph2 = NUD_nbgr_ph2.Value
        nbnodes_ph3 = NUD_nbgr_ph3.Value
        ' determine the velocity of each phase for
        ' the poisson disk distribution
        ' especially when the grain size is different
        ' the smaller grain will grow faster
        If nbphase = 1 Then
            vitesse_ph1 = 1
        End If

        If nbphase = 2 Then
            ' Speeds are each phase's share of the summed sizes, then rescaled so the lower one
            ' becomes 1. Sizes 10 and 30 give 0.25 and 0.75, so vitesse_ph1 = 1 and vitesse_ph2 =
            ' 3. Equal sizes take the Else branch and both become 1.
            vitesse_ph1 = NUD_Size_ph1.Value / (NUD_Size_ph1.Value + NUD_Size_ph2.Value)
            vitesse_ph2 = NUD_Size_ph2.Value / (NUD_Size_ph1.Value + NUD_Size_ph2.Value)
            If (vitesse_ph2 > vitesse_ph1) Then
                vitesse_ph2 = vitesse_ph2 / vitesse_ph1
                vitesse_ph1 = 1
            Else
                vitesse_ph1 = vitesse_ph1 / vitesse_ph2
                vitesse_ph2 = 1
            End If
        End If

        If nbphase = 3 Then
            ' Dividing by the smallest share gives that phase a speed of 1 and the others their
            ' size ratios: sizes 10, 20 and 40 give 1, 2 and 4.
            vitesse_ph1 = NUD_Size_ph1.Value / (NUD_Size_ph1.Value + NUD_Size_ph2.Value + NUD_Size_ph3.Value)
            vitesse_ph2 = NUD_Size_ph2.Value / (NUD_Size_ph1.Value + NUD_Size_ph2.Value + NUD_Size_ph3.Value)
            vitesse_ph3 = NUD_Size_ph3.Value / (NUD_Size_ph1.Value + NUD_Size_ph2.Value + NUD_Size_ph3.Value)
            Dim minimum As Single = Math.Min(vitesse_ph1, vitesse_ph2)
            minimum = Math.Min(minimum, vitesse_ph3)
            vitesse_ph1 = vitesse_ph1 / minimum
            vitesse_ph2 = vitesse_ph2 / minimum
            vitesse_ph3 = vitesse_ph3 / minimum
            ' The message only warns; the arrays are still sized afterwards.
            If nbnodes_ph1 < 1 Or nbnodes_ph2 < 1 Or nbnodes_ph3 < 1 Then
                MsgBox("The grain size is too big for this map size")
            End If
        End If

        ' determine the total number of nodes according to the phase number
        If nbphase = 1 Then
            ' nbnodes_total sums the node counts of the active phases and keeps its previous value
            ' when nbphase is not 1, 2 or 3.
            nbnodes_total = nbnodes_ph1
        End If
        If nbphase = 2 Then
            nbnodes_total = nbnodes_ph1 + nbnodes_ph2
        End If
        If nbphase = 3 Then
            nbnodes_total = nbnodes_ph1 + nbnodes_ph2 + nbnodes_ph3
        End If

        ' Declare Tables according to the current map settings
        ReDim tabpixcolor(0 To nbpixX - 1, 0 To nbpixY - 1)
        ' ReDim without Preserve clears earlier contents. Pixel arrays are indexed (x, y),
        ' tabflagselect is flat with nbpix entries, and node arrays hold one entry per node across
        ' all phases.
        ReDim tabnodes(0 To nbnodes_total - 1)
        ReDim tabcolornodes(0 To nbnodes_total - 1)
        ReDim tabflagselect(0 To nbpix - 1)
        ReDim tabpixflag(0 To nbpixX - 1, 0 To nbpixY - 1)
        ReDim tabpixgrainID(0 To nbpixX - 1, 0 To nbpixY - 1)
        ReDim tabphase(0 To nbpixX - 1, 0 To nbpixY - 1)
        ReDim tabphasenodes(0 To nbnodes_total - 1)

        If nbphase = 1 Then
            ' Grain tables include the upper bound, so 50 nodes give indices 0 to 50 (51 entries),
            ' one more than the per-node arrays.
            ReDim tab_grain_ph1(0 To nbnodes_ph1)
        End If

        If nbphase = 2 Then
            ReDim tab_grain_ph2(0 To nbnodes_ph2)
            ReDim tab_grain_ph1(0 To nbnodes_ph1)
        End If
        If nbphase = 3 Then
            ReDim tab_grain_ph3(0 To nbnodes_ph3)
            ReDim tab_grain_ph2(0 To nbnodes_ph2)
            ReDim tab_grain_ph1(0 To nbnodes_ph1)
        End If
    End Sub
End Class
