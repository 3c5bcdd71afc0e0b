' Event handlers for the Creator form, which builds a synthetic grain map and collects the phase
' and lattice data behind it. The six lattice text boxes jointly gate Bt_Generate, and
' btn_choose_phase fills them from the phase chosen in the phases_test dialog. microgen does the
' main work: it reads the selected rows of DataGridView_prof through readphase and checks each
' phase's symmetry. It then seeds nodes, assigns random texture and grows grains pass by pass
' while the debut_PGB/active_PGB/fin_PGB trio reports progress, and finally copies each grain's
' orientation onto its pixels and plots the map. Linked numeric boxes keep each phase's shape
' parameters in step and redraw the shape preview, and several handlers move, maximise and resize
' the form itself.
Imports TORVATRO.Schmid_factor
Partial Public Class Creator
    Inherits System.Windows.Forms.Form

    Private Sub CB_Generate_Compo_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Generate_Compo.CheckedChanged
        If CB_Generate_Compo.Checked Then
            GB_Compo.Enabled = True
        Else
            GB_Compo.Enabled = False
        End If
    End Sub

    Private Sub CB_Random_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Random.CheckedChanged
        If CB_Random.Checked Then
            GB_Random.Enabled = True
        Else
            GB_Random.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Both the box being edited and all six boxes are checked, so Bt_Generate turns on only after
    ''' the last invalid box is corrected, whichever box is edited.
    ''' </summary>
    Private Sub TB_a_TextChanged(sender As Object, e As EventArgs) Handles TB_a.TextChanged
        ' Accepted range is 0.0001 to 10000. The Generate button is enabled only when all six
        ' lattice boxes pass the check.
        If checkTB(TB_a.Text, 0.0001, 10000.0, TB_a) AndAlso lattice_boxes_ok() Then
            Bt_Generate.Enabled = True
        Else
            Bt_Generate.Enabled = False
        End If
    End Sub

    Private Sub TB_b_TextChanged(sender As Object, e As EventArgs) Handles TB_b.TextChanged
        If checkTB(TB_b.Text, 0.0001, 10000.0, TB_b) AndAlso lattice_boxes_ok() Then
            Bt_Generate.Enabled = True
        Else
            Bt_Generate.Enabled = False
        End If
    End Sub

    Private Sub TB_c_TextChanged(sender As Object, e As EventArgs) Handles TB_c.TextChanged
        If checkTB(TB_c.Text, 0.0001, 10000.0, TB_c) AndAlso lattice_boxes_ok() Then
            Bt_Generate.Enabled = True
        Else
            Bt_Generate.Enabled = False
        End If
    End Sub

    Private Sub TB_al_TextChanged(sender As Object, e As EventArgs) Handles TB_al.TextChanged
        If checkTB(TB_al.Text, 0.0001, 10000.0, TB_al) AndAlso lattice_boxes_ok() Then
            Bt_Generate.Enabled = True
        Else
            Bt_Generate.Enabled = False
        End If
    End Sub

    Private Sub TB_be_TextChanged(sender As Object, e As EventArgs) Handles TB_be.TextChanged
        If checkTB(TB_be.Text, 0.0001, 10000.0, TB_be) AndAlso lattice_boxes_ok() Then
            Bt_Generate.Enabled = True
        Else
            Bt_Generate.Enabled = False
        End If
    End Sub

    Private Sub TB_ga_TextChanged(sender As Object, e As EventArgs) Handles TB_ga.TextChanged
        If checkTB(TB_ga.Text, 0.0001, 10000.0, TB_ga) AndAlso lattice_boxes_ok() Then
            Bt_Generate.Enabled = True
        Else
            Bt_Generate.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checks all six lattice boxes against the same 0.0001 to 10000 range. AndAlso stops at the
    ''' first failing box, so the boxes after it are not checked on that call.
    ''' </summary>
    Private Function lattice_boxes_ok() As Boolean
        Return checkTB(TB_a.Text, 0.0001, 10000.0, TB_a) AndAlso checkTB(TB_b.Text, 0.0001, 10000.0, TB_b) AndAlso
            checkTB(TB_c.Text, 0.0001, 10000.0, TB_c) AndAlso checkTB(TB_al.Text, 0.0001, 10000.0, TB_al) AndAlso
            checkTB(TB_be.Text, 0.0001, 10000.0, TB_be) AndAlso checkTB(TB_ga.Text, 0.0001, 10000.0, TB_ga)
    End Function

    Private Sub CB_Structure_Generate_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Structure_Generate.SelectedIndexChanged

    End Sub



    Private Sub btn_xa_texgen_Click(sender As Object, e As EventArgs) Handles btn_xa_texgen.Click
        rb_xa_texgen.Checked = True
    End Sub

    Private Sub btn_ya_texgen_Click(sender As Object, e As EventArgs) Handles btn_ya_texgen.Click
        rb_ya_texgen.Checked = True
    End Sub


    Private Sub SaveFileDialog_texgen_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog_texgen.FileOk
        ' The directory, full path, last three characters and base name of the chosen file are
        ' kept in the data_*GEN fields for code that runs after the dialog closes.
        data_DirNameGEN = System.IO.Path.GetDirectoryName(SaveFileDialog_texgen.FileName)
        data_DataFileFullGEN = System.IO.Path.GetFullPath(SaveFileDialog_texgen.FileName)
        ' Mid starts three characters before the end, so only three characters are left even
        ' though the length asked for is 4. For "C:\a\x.txt" (length 10) it starts at 8 and
        ' returns "txt".
        data_FileExtensionGEN = Mid(data_DataFileFullGEN, Len(data_DataFileFullGEN) - 2, 4)
        data_FileSansExtGEN = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog_texgen.FileName)
    End Sub

    ''' <summary>
    ''' Stores the cursor's offset from the form's top-left corner so that dragging Label4 moves the
    ''' form without the form jumping under the cursor.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown
        leX = Control.MousePosition.X - Me.Location.X
        leY = Control.MousePosition.Y - Me.Location.Y
    End Sub

    ''' <summary>
    ''' Keeps the offset from MouseDown while the left button is held. With the form at (100,100)
    ''' and a click at (130,110), the offset is (30,10), so moving the cursor to (200,150) puts the
    ''' form at (170,140).
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = Control.MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Toggles on leresize. The first click fills the primary screen's working area from (0,0). The
    ''' next click shrinks the form by 100 px each way and moves it 40 px right and down, but only
    ''' if its height is within 80 px of the full height of the screen it is on. Either way,
    ''' leresize is cleared.
    ''' </summary>
    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        Dim screenleX As Integer
        Dim screenleY As Integer
        Dim hscreen As Integer
        Dim wscreen As Integer

        If leresize = False Then
            wscreen = Screen.PrimaryScreen.WorkingArea.Width
            hscreen = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New System.Drawing.Point(0, 0)
            Me.Height = hscreen
            Me.Width = wscreen
            leresize = True
        Else
            screenleY = Screen.FromControl(Me).Bounds.Size.Height
            screenleX = Screen.FromControl(Me).Bounds.Size.Width
            If Math.Abs(Me.Height - screenleY) < 80 Then
                Me.Height -= 100
                Me.Width -= 100
                Me.Location = New System.Drawing.Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If
    End Sub

    ''' <summary>
    ''' Resizes the form so its bottom-right corner follows the cursor while the left button is
    ''' held. Width and height are measured from the form's current top-left corner.
    ''' </summary>
    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = Control.MousePosition
            Me.Size = New System.Drawing.Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub

    ''' <summary>
    ''' Edits phase slot 1. A default cubic phase is created before phases_test is shown. When the
    ''' dialog closes, la_phase_courante's lattice values fill the six boxes. Each write raises that
    ''' box's TextChanged handler, which re-evaluates Bt_Generate.
    ''' </summary>
    Private Sub btn_choose_phase_Click(sender As Object, e As EventArgs) Handles btn_choose_phase.Click
        numero_phase_courante = 1
        Try
            la_phase_courante = New Structure_Phase
            la_phase_courante.Set_Phase_to_default_Cubic()
        Catch ex As Exception
            Dim strMsg As String
            Dim i As System.Windows.Forms.DialogResult
            strMsg = "Check your phase parameters"
            i = New MessageBox(strMsg, True, True, "echec").ShowDialog()
            If i = System.Windows.Forms.DialogResult.Yes Then
            ElseIf i = System.Windows.Forms.DialogResult.No Then
            End If
        End Try
        ' The dialog is modal, so the boxes below are filled only after it closes.
        phases_test.ShowDialog()

        TB_a.Text = la_phase_courante.latt_a.ToString
        TB_b.Text = la_phase_courante.Latt_b.ToString
        TB_c.Text = la_phase_courante.latt_c.ToString
        TB_al.Text = la_phase_courante.latt_al.ToString
        TB_be.Text = la_phase_courante.latt_be.ToString
        TB_ga.Text = la_phase_courante.latt_ga.ToString
        TB_SG.Text = la_phase_courante.Spatial_Grp.ToString
        TB_phase_name.Text = la_phase_courante.Nom.ToString

        ' Slot numbers are 1-based while les_phases_creator is 0-based, so phase 1 is stored at
        ' index 0.
        les_phases_creator(numero_phase_courante - 1) = la_phase_courante

    End Sub

    ''' <summary>
    ''' A label text starting with "Plotting" shows only the wait message, with no bar. Any other
    ''' text resets the bar: the 10 px marker starts centred just left of the track and the trail
    ''' starts at zero width. The caller ends the sequence with fin_PGB.
    ''' </summary>
    Private Sub debut_PGB(ByVal letext As String)
        Me.Cursor = Cursors.WaitCursor
        lbl_info.Text = letext + ", please wait..."
        Panel_progressbar.Visible = True
        ' DoEvents lets the panel and cursor repaint before the long work that follows runs on the
        ' same thread.
        Application.DoEvents()
        If letext.Substring(0, 8) = "Plotting" Then
            PanBgPGB.Visible = False
            lbl_pgbar.Visible = False
        Else
            PanBgPGB.Visible = True
            lbl_pgbar.Visible = True
            PanFgPGB.Width = CInt(PanBgPGB.Width / 40) 'environ 2.5% de telle sorte qu'il y ait 40 etapes au pgbar 
            PanFgPGB.Width = 10 'environ 2.5% de telle sorte qu'il y ait 40 etapes au pgbar 
            PanFgPGB.Height = 4
            PanFgPGB.Location = New System.Drawing.Point(-5, 2)
            PnPG2.Height = 2
            PnPG2.Width = 0
            PnPG2.Visible = True
            PnPG2.Location = New System.Drawing.Point(2, 3)
        End If
    End Sub
    Private Sub fin_PGB()
        Panel_progressbar.Visible = False
        Application.DoEvents()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Moves the progress marker for step i of lemax. Steps are counted from zero, so i+1 steps are
    ''' shown as done.
    ''' </summary>
    Private Sub active_PGB(ByVal i As Single, ByVal lemax As Single)

        ' With lemax 0, the label is blanked and the method returns before any of the divisions
        ' below.
        If lemax = 0 Then
            lbl_pgbar.Text = " "
            Exit Sub

        ElseIf Math.Round(100 * (i + 1) / lemax, 0) = 0 Then
            lbl_pgbar.Text = Math.Min(Math.Round(100 * (i + 1) / lemax, 1), 100).ToString + "%"
        Else
            lbl_pgbar.Text = Math.Min(Math.Round(100 * (i + 1) / lemax, 0), 100).ToString + "%"
        End If

        ' Centres the marker at the completed fraction of the track width. With a 400 px track,
        ' i=199 and lemax=400, the centre lands at 200.
        PanFgPGB.Location = New System.Drawing.Point(CInt(PanBgPGB.Width * (i + 1) / lemax) - (PanFgPGB.Width / 2), 2)


        ' Up to halfway, the trail grows from the left edge to the marker. Past halfway, its width
        ' is the remaining fraction and it is placed to end at the marker's left edge. For a 400
        ' px track at i/lemax=0.75 it is 100 px wide and starts 100 px left of the marker.
        If i / lemax > 0.5 Then
            PnPG2.Width = PanBgPGB.Width * (1 - (i / lemax))
            PnPG2.Location = New System.Drawing.Point(PanFgPGB.Location.X - PnPG2.Width, 3)
        Else
            PnPG2.Width = PanBgPGB.Width * (i + 1) / lemax
        End If
        Application.DoEvents()

    End Sub

    Private Sub NUD_roll_ph3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_roll_ph3.ValueChanged
        ' Sets the aspect from the percentage: 1/(1−p/100), so 20 gives 1.25 and 50 gives 2.
        ' Inclination is reset to 0. Each change fires the matching Aspe/Incl handler, which
        ' redraws.
        NUD_Aspe_ph3.Value = 1 / (1 - NUD_roll_ph3.Value / 100)
        NUD_Incl_ph3.Value = 0
    End Sub

    Private Sub NUD_roll_ph2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_roll_ph2.ValueChanged
        NUD_Aspe_ph2.Value = 1 / (1 - NUD_roll_ph2.Value / 100)
        NUD_Incl_ph2.Value = 0
    End Sub

    Private Sub NUD_roll_ph1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_roll_ph1.ValueChanged
        NUD_Aspe_ph1.Value = 1 / (1 - NUD_roll_ph1.Value / 100)
        NUD_Incl_ph1.Value = 0
    End Sub

    Private Sub NUD_Shea_ph3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Shea_ph3.ValueChanged
        ' The aspect is the square of t, the larger root of t² − s·t − 1 = 0. For s=1, t≈1.618 and
        ' the aspect ≈ 2.618. The inclination is half of atan(2/s), in degrees, so s=1 gives
        ' ≈31.7°.
        NUD_Aspe_ph3.Value = 0.5 * (2 + NUD_Shea_ph3.Value ^ 2 + NUD_Shea_ph3.Value * Math.Sqrt(NUD_Shea_ph3.Value * NUD_Shea_ph3.Value + 4))
        ' At 0 the aspect formula gives 1, and the inclination is set directly to avoid dividing
        ' by zero in 2/s.
        If NUD_Shea_ph3.Value = 0 Then
            NUD_Incl_ph3.Value = 0
        Else
            NUD_Incl_ph3.Value = 0.5 * Math.Atan(2 / NUD_Shea_ph3.Value) * 180.0 / Math.PI
        End If
    End Sub

    Private Sub NUD_Shea_ph2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Shea_ph2.ValueChanged
        NUD_Aspe_ph2.Value = 0.5 * (2 + NUD_Shea_ph2.Value ^ 2 + NUD_Shea_ph2.Value * Math.Sqrt(NUD_Shea_ph2.Value * NUD_Shea_ph2.Value + 4))
        If NUD_Shea_ph2.Value = 0 Then
            NUD_Incl_ph2.Value = 0
        Else
            NUD_Incl_ph2.Value = 0.5 * Math.Atan(2 / NUD_Shea_ph2.Value) * 180.0 / Math.PI
        End If
    End Sub

    Private Sub NUD_Shea_ph1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Shea_ph1.ValueChanged
        NUD_Aspe_ph1.Value = 0.5 * (2 + NUD_Shea_ph1.Value ^ 2 + NUD_Shea_ph1.Value * Math.Sqrt(NUD_Shea_ph1.Value * NUD_Shea_ph1.Value + 4))
        If NUD_Shea_ph1.Value = 0 Then
            NUD_Incl_ph1.Value = 0
        Else
            NUD_Incl_ph1.Value = 0.5 * Math.Atan(2 / NUD_Shea_ph1.Value) * 180.0 / Math.PI
        End If
    End Sub

    ''' <summary>
    ''' Every inclination or aspect change redraws the shape preview, including changes made in code
    ''' by the handlers above.
    ''' </summary>
    Private Sub NUD_Incl_ph3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Incl_ph3.ValueChanged
        drawshape()
    End Sub

    Private Sub NUD_Incl_ph2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Incl_ph2.ValueChanged
        drawshape()
    End Sub

    Private Sub NUD_Incl_ph1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Incl_ph1.ValueChanged
        drawshape()
    End Sub

    Private Sub NUD_Aspe_ph3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Aspe_ph3.ValueChanged
        drawshape()
    End Sub

    Private Sub NUD_Aspe_ph2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Aspe_ph2.ValueChanged
        drawshape()
    End Sub

    Private Sub NUD_Aspe_ph1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Aspe_ph1.ValueChanged
        drawshape()
    End Sub

    Private Sub btn_run_micro_gen_Click(sender As Object, e As EventArgs) Handles btn_run_micro_gen.Click
        microgen()
    End Sub

    ''' <summary>
    ''' Generates the grain map from the phase table. Validation failures show a message and return
    ''' before any map state is changed. The growth loop then runs until every pixel is indexed or
    ''' progress stops, and the per-grain results are copied onto pixels and plotted.
    ''' </summary>
    Private Sub microgen()
        Dim lem, i, j As Integer
        Dim valide As Boolean
        Dim incr As Single
        'gestion data table de phase 

        valide = True
        ' The checkboxes are nested: phase 3 implies three phase numbers are read; otherwise phase
        ' 2 implies two; otherwise only the first is read.
        If cb_mic_ph3.Checked = True Then
            valide = readphase(3, CInt(NUD_phase_mic1.Value), CInt(NUD_phase_mic2.Value), CInt(NUD_phase_mic3.Value), 0)
        End If
        If cb_mic_ph3.Checked = False Then
            If cb_mic_ph2.Checked = True Then
                valide = readphase(2, CInt(NUD_phase_mic1.Value), CInt(NUD_phase_mic2.Value), 0, 0)
            Else
                valide = readphase(1, CInt(NUD_phase_mic1.Value), 0, 0, 0)
            End If
        End If


        If valide = False Then
            Dim strMsg As String
            Dim choix As System.Windows.Forms.DialogResult

            strMsg = "There is a mistake in the phase table"
            choix = New MessageBox(strMsg, False, False, "echec").ShowDialog()
            If choix = System.Windows.Forms.DialogResult.Yes Then
            ElseIf choix = System.Windows.Forms.DialogResult.No Then
            End If
            Exit Sub
        End If

        ' nbphase here is the number of distinct phase rows that readphase found. Each row's six
        ' values must pass detectsym_bonne before any generation starts.
        For i = 0 To nbphase - 1
            If detectsym_bonne(asy(i), bsy(i), csy(i), alsy(i), besy(i), gasy(i)) = False Then

                Dim strMsg As String
                Dim choix As System.Windows.Forms.DialogResult

                strMsg = "The symmetry of the phase " + (i + 1).ToString + " is not supported by the current TORVATRO version"
                choix = New MessageBox(strMsg, False, False, "echec").ShowDialog()

                If choix = System.Windows.Forms.DialogResult.Yes Then
                ElseIf choix = System.Windows.Forms.DialogResult.No Then
                End If
                Exit Sub
            End If
        Next i

        'on met les cases à cocher 
        CB_Ran_Tex_ph1.Checked = True
        CB_Ran_Tex_ph2.Checked = True
        CB_Ran_Tex_ph3.Checked = True
        btn_tex_ph1.BackColor = Color.FromArgb(255, 38, 46, 54)
        btn_tex_ph2.BackColor = Color.FromArgb(255, 38, 46, 54)
        btn_tex_ph3.BackColor = Color.FromArgb(255, 38, 46, 54)
        ' Only the texture buttons of the phases actually in use are enabled.
        If nbphase = 1 Then btn_tex_ph1.Enabled = True
        If nbphase = 2 Then btn_tex_ph1.Enabled = True : btn_tex_ph2.Enabled = True
        If nbphase = 3 Then btn_tex_ph1.Enabled = True : btn_tex_ph2.Enabled = True : btn_tex_ph3.Enabled = True

        incr = CSng(NUD_increment.Value)
        ' State is reset before seeding: the iteration counter and the count of indexed pixels
        ' both start at zero. selectnodes seeds nodes, and randomtexture then receives
        ' nbnodes_total as its count.
        bring_param()
        iteration = 0
        nbindex = 0
        selectnodes()

        'repartition de la texture 
        randomtexture(nbnodes_total)

        debut_PGB("creating Map")

        lem = 0
        ' Each pass adds incr to iteration and grows the grains. The loop ends when nbindex
        ' reaches nbpix, or when a pass after the 50th indexes no new pixel, so a stalled growth
        ' cannot loop forever.
        Do While nbindex < nbpix
            lem += 1
            Dim encours As Integer
            encours = nbindex
            active_PGB(nbindex, nbpix)
            iteration = iteration + incr
            If CB_Periodic.Checked Then
                growth_periodic()
            Else
                growth()
            End If

            If (encours - nbindex) = 0 And lem > 50 Then Exit Do
        Loop
        fin_PGB()
        grainsize()
        faitlhisto("Size")
        Panel_stats.Visible = True
        'dessin du treillis et des cartes d'orientations pour control
        drawshape()
        ' phase is sized from nbpixX and nbpixY and filled from tabphase. It is indexed with the
        ' same (column, row) order as the other per-pixel tables.
        ReDim phase(nbpixX - 1, nbpixY - 1)

        For j = 0 To nbpixX - 1
            For i = 0 To nbpixY - 1
                ' Grain IDs are 1-based, so ID n reads entry n−1 of the per-grain angle tables.
                ' Pixels with ID 0 or below get zero angles.
                If tabpixgrainID(j, i) > 0 Then
                    phi1(j, i) = phi1_tout(tabpixgrainID(j, i) - 1)
                    phi0(j, i) = phi0_tout(tabpixgrainID(j, i) - 1)
                    phi2(j, i) = phi2_tout(tabpixgrainID(j, i) - 1)
                Else
                    phi1(j, i) = 0.0
                    phi0(j, i) = 0.0
                    phi2(j, i) = 0.0
                End If
                phase(j, i) = tabphase(j, i)
            Next i
        Next j

        ' After generation, nbphase is taken from the checkboxes alone rather than from the
        ' distinct count that readphase computed.
        nbphase = 1
        If cb_mic_ph2.Checked = True Then nbphase = 2
        If cb_mic_ph3.Checked = True Then nbphase = 3
        If CB_add_inclusion_mic.Checked = True Then
            inclusion_only()
        End If
        ' The colour map built from tabpixcolor is shown in PB_map, and the save button is then
        ' made visible.
        lacarte = plotmap2(tabpixcolor, 1)
        Indexation.AutosizeImageCCfromImage(lacarte, PB_map, PictureBoxSizeMode.AutoSize)
        Btn_Save_micgen.Visible = True
    End Sub

    ''' <summary>
    ''' Reads the lattice values for the chosen phase rows into asy…gasy and returns False if any
    ''' cell is not numeric. When ph1 is 0 or less, nothing is read and True is returned.
    ''' </summary>
    Private Function readphase(ByVal nb As Integer, ByVal ph1 As Integer, ByVal ph2 As Integer, ByVal ph3 As Integer, ByVal ph4 As Integer) As Boolean
        Dim i As Integer

        readphase = True
        If ph1 > 0 Then
            ReDim asy(3), bsy(3), csy(3)
            ReDim alsy(3), besy(3), gasy(3)

            Dim cb() As Single
            ReDim cb(3)
            cb(0) = ph1
            cb(1) = ph2
            cb(2) = ph3
            cb(3) = ph4

            ' Keeps only the first nb phase numbers, then sorts them and removes duplicates. For
            ' nb=3 and (2,1,2), the values become (1,2,2), then {1,2}, so nbphase=2,
            ' tabphasetrier(0)=1 and tabphasetrier(1)=2.
            ReDim Preserve cb(nb - 1)
            Array.Sort(cb)
            nbuser2 = cb.Distinct
            nbphase = nbuser2.Count
            For i = 0 To nbphase - 1
                tabphasetrier(CInt(nbuser2.ElementAt(i) - 1)) = i + 1
            Next i
            For i = 0 To nbphase - 1
                Dim indice As Integer
                indice = CInt(nbuser2.ElementAt(i) - 1)
                ' All six cells are first reset to the normal colour, so markings from an earlier
                ' failed run are cleared. Only cells that fail this time turn OrangeRed.
                DataGridView_prof.Rows(indice).Cells(0).Style.BackColor = Color.FromArgb(255, 38, 46, 54)
                DataGridView_prof.Rows(indice).Cells(1).Style.BackColor = Color.FromArgb(255, 38, 46, 54)
                DataGridView_prof.Rows(indice).Cells(2).Style.BackColor = Color.FromArgb(255, 38, 46, 54)
                DataGridView_prof.Rows(indice).Cells(3).Style.BackColor = Color.FromArgb(255, 38, 46, 54)
                DataGridView_prof.Rows(indice).Cells(4).Style.BackColor = Color.FromArgb(255, 38, 46, 54)
                DataGridView_prof.Rows(indice).Cells(5).Style.BackColor = Color.FromArgb(255, 38, 46, 54)
                If IsNumeric(DataGridView_prof.Rows(indice).Cells(0).Value) = True Then asy(i) = DataGridView_prof.Rows(indice).Cells(0).Value Else DataGridView_prof.Rows(indice).Cells(0).Style.BackColor = Color.OrangeRed
                If IsNumeric(DataGridView_prof.Rows(indice).Cells(1).Value) = True Then bsy(i) = DataGridView_prof.Rows(indice).Cells(1).Value Else DataGridView_prof.Rows(indice).Cells(1).Style.BackColor = Color.OrangeRed
                If IsNumeric(DataGridView_prof.Rows(indice).Cells(2).Value) = True Then csy(i) = DataGridView_prof.Rows(indice).Cells(2).Value Else DataGridView_prof.Rows(indice).Cells(2).Style.BackColor = Color.OrangeRed
                If IsNumeric(DataGridView_prof.Rows(indice).Cells(3).Value) = True Then alsy(i) = DataGridView_prof.Rows(indice).Cells(3).Value Else DataGridView_prof.Rows(indice).Cells(3).Style.BackColor = Color.OrangeRed
                If IsNumeric(DataGridView_prof.Rows(indice).Cells(4).Value) = True Then besy(i) = DataGridView_prof.Rows(indice).Cells(4).Value Else DataGridView_prof.Rows(indice).Cells(4).Style.BackColor = Color.OrangeRed
                If IsNumeric(DataGridView_prof.Rows(indice).Cells(5).Value) = True Then gasy(i) = DataGridView_prof.Rows(indice).Cells(5).Value Else DataGridView_prof.Rows(indice).Cells(5).Style.BackColor = Color.OrangeRed
                ' Validity is read back from the cell colours. Every bad cell in every row is
                ' marked before the result is returned.
                If DataGridView_prof.Rows(indice).Cells(0).Style.BackColor = Color.OrangeRed Then readphase = False
                If DataGridView_prof.Rows(indice).Cells(1).Style.BackColor = Color.OrangeRed Then readphase = False
                If DataGridView_prof.Rows(indice).Cells(2).Style.BackColor = Color.OrangeRed Then readphase = False
                If DataGridView_prof.Rows(indice).Cells(3).Style.BackColor = Color.OrangeRed Then readphase = False
                If DataGridView_prof.Rows(indice).Cells(4).Style.BackColor = Color.OrangeRed Then readphase = False
                If DataGridView_prof.Rows(indice).Cells(5).Style.BackColor = Color.OrangeRed Then readphase = False
            Next i
        End If

    End Function

    ''' <summary>
    ''' Rebuilds the size histogram with the new number of classes.
    ''' </summary>
    Private Sub NUD_classes_ValueChanged(sender As Object, e As EventArgs) Handles NUD_classes.ValueChanged
        faitlhisto("Size")
    End Sub


    Private Sub btn_tex_ph1_Click(sender As Object, e As EventArgs) Handles btn_tex_ph1.Click
        ' nbnodes_ph1 must be positive, which is the case after microgen has seeded the phase-1
        ' nodes. Otherwise a message is shown and no file dialog opens.
        If nbnodes_ph1 <= 0 Then
            Dim strMsg As String
            Dim i As System.Windows.Forms.DialogResult

            strMsg = "Please first generate a microstructure"
            i = New MessageBox(strMsg, False, False, "info").ShowDialog()

            If i = System.Windows.Forms.DialogResult.Yes Then
            ElseIf i = System.Windows.Forms.DialogResult.No Then
            End If
            Exit Sub
        End If
        OpenFileDialog_creator_texture.Title = "Open Texture File (h5atex)"
        OpenFileDialog_creator_texture.InitialDirectory = DirName_TORVATRO
        OpenFileDialog_creator_texture.Filter = "Bin files (*.h5atex)|*.h5atex"
        If OpenFileDialog_creator_texture.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DirName_Tex_creator = System.IO.Path.GetDirectoryName(OpenFileDialog_creator_texture.FileName)
            datafilefull_Tex_creator = System.IO.Path.GetFullPath(OpenFileDialog_creator_texture.FileName)
            ' As in the save handler, Mid starting three characters from the end returns only the
            ' last three characters, even though a length of 9 is asked for.
            FileExtension_Tex_creator = Mid(datafilefull_Tex_creator, Len(datafilefull_Tex_creator) - 2, 9)
            FileSansExt_Tex_creator = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog_creator_texture.FileName)
            Try
                ' Any exception from readorli is caught and reported in a message box, so a bad
                ' file leaves the form open.
                readorli(datafilefull_Tex_creator, 1)
            Catch ex As Exception
                Dim strMsg As String
                Dim i As System.Windows.Forms.DialogResult

                strMsg = "It seems that the result file does not correcpond to the opened data"
                i = New MessageBox(strMsg, False, False, "info").ShowDialog()

                If i = System.Windows.Forms.DialogResult.Yes Then
                ElseIf i = System.Windows.Forms.DialogResult.No Then
                End If
            End Try
        End If
    End Sub
End Class
