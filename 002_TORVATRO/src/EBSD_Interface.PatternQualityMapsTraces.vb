' Builds colour maps of per-point EBSD acquisition quantities (band contrast, band slope, MAD,
' band count, beam and pattern-centre positions, detector distance, pattern quality) from lo_EBSD
' arrays, and draws traces from grain or pixel Euler angles. It also holds small handlers for
' colour pickers, colour-bar pickers and a panel toggle. Each requested map is rebuilt, removed
' from and re-added to listmap, made currentmap and redrawn, and CreateMyListView refreshes the
' list afterwards. Traces go either into a new bitmap LAYER sized from the background image, or
' straight onto PictureBox1 for a picked grain, in which case every earlier pick kept in the
' unit_traces_* parallel arrays is redrawn first. The colour-bar handlers rely on
' lacolorbaractuelle being set before the Colorbars dialog opens and on lacolorbar being read
' after it closes.
Imports TORVATRO.Schmid_factor
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Size record passed with Panel_Texture_Results to repli_Petit_Panel when the Texture Results
    ''' label is clicked.
    ''' </summary>
    Private Panel_Texture_results_Taille As Taille

    'pour afficher les taces de plusieurs grains
    Private unit_traces_list_grains() As Integer
    ''' <summary>
    ''' Coordinates used as X and Y indices into the lo_EBSD angle and phase arrays, read in
    ''' parallel with unit_traces_POS_pixels and unit_traces_SIZE_pixels up to
    ''' unit_traces_compt_pixels.
    ''' </summary>
    Private unit_traces_list_pixels() As PointF

    ''' <summary>
    ''' Pick positions in map length units (the screen position divided by ratioInfoGrain), where
    ''' each grain trace is drawn.
    ''' </summary>
    Private unit_traces_POS_grains() As PointF
    Private unit_traces_POS_pixels() As PointF
    ''' <summary>
    ''' Size passed to draw_traces for each grain entry: the grain's GrSize, or NbpixX divided by
    ''' the image width when no grain was under the pick.
    ''' </summary>
    Private unit_traces_SIZE_grains() As Single
    Private unit_traces_SIZE_pixels() As Single


    ''' <summary>
    ''' Rebuilds each checked quantity map whose min and max boxes both pass checkTB, in a fixed
    ''' order: BC, BS, MAD, Bands, BeamX, BeamY, DD, PCX, PCY, PQ. Every rebuilt map becomes
    ''' currentmap and is redrawn, so the last checked one in that order stays shown; for example,
    ''' checking BC and PQ leaves PQ shown. Because the conditions use And rather than AndAlso, both
    ''' checkTB calls run even when the checkbox is cleared.
    ''' </summary>
    Private Sub btn_pat_maps_Click(sender As Object, e As EventArgs) Handles btn_pat_maps.Click

        If CB_pat_BC.Checked And checkTB(TB_pat_min_BC.Text, -1.0E+10F, 1.0E+10F, TB_pat_min_BC) And checkTB(TB_pat_max_BC.Text, -1.0E+10F, 1.0E+10F, TB_pat_max_BC) Then
            ' The map is taken out of listmap before plotting and removed once more before Add, so
            ' a rebuilt map is not listed twice. Band contrast, band slope and MAD reuse their
            ' existing MAP instance, while the quantities from band count onward get a new one.
            listmap.Remove(map_BC)
            ' CSng reads the two texts that checkTB accepted just above and uses them as the lower
            ' and upper limits of the map's colour range.
            map_BC.plot_les_maps_pattern(lo_EBSD.BC, "BAND_CONTRAST ", "", "pos", CSng(TB_pat_min_BC.Text), CSng(TB_pat_max_BC.Text), btn_pat_boundcolor.BackColor, True, 0, 0)
            listmap.Remove(map_BC)
            listmap.Add(map_BC)

            map_BC.titre = "Band Contrast"
            currentmap = map_BC
            redraw(map_BC)
        End If

        If CB_pat_BS.Checked And checkTB(TB_pat_min_BS.Text, -1.0E+10F, 1.0E+10F, TB_pat_min_BS) And checkTB(TB_pat_max_BS.Text, -1.0E+10F, 1.0E+10F, TB_pat_max_BS) Then
            listmap.Remove(map_BS)
            map_BS.plot_les_maps_pattern(lo_EBSD.BS, "BAND_SLOPE ", "", "pos", CSng(TB_pat_min_BS.Text), CSng(TB_pat_max_BS.Text), btn_pat_boundcolor.BackColor, True, 0, 0)
            listmap.Remove(map_BS)
            listmap.Add(map_BS)

            map_BS.titre = "Band Slope"
            currentmap = map_BS
            redraw(map_BS)
        End If

        If CB_pat_MAD.Checked And checkTB(TB_pat_min_MAD.Text, -1.0E+10F, 1.0E+10F, TB_pat_min_MAD) And checkTB(TB_pat_max_MAD.Text, -1.0E+10F, 1.0E+10F, TB_pat_max_MAD) Then
            listmap.Remove(map_MAD)
            map_MAD.plot_les_maps_pattern(lo_EBSD.MAD, "M.A.D.    ", "", "pos", CSng(TB_pat_min_MAD.Text), CSng(TB_pat_max_MAD.Text), btn_pat_boundcolor.BackColor, True, 0, 0)
            listmap.Remove(map_MAD)
            listmap.Add(map_MAD)

            map_MAD.titre = "Misorientation Average Deviation"
            map_MAD.unite = "°"
            currentmap = map_MAD
            redraw(map_MAD)
        End If

        If CB_pat_Bands.Checked And checkTB(TB_pat_min_Bands.Text, -1.0E+10F, 1.0E+10F, TB_pat_min_Bands) And checkTB(TB_pat_max_Bands.Text, -1.0E+10F, 1.0E+10F, TB_pat_max_Bands) Then
            listmap.Remove(map_BAND)
            map_BAND = New MAP()
            map_BAND.plot_les_maps_pattern(lo_EBSD.BAND, "Nb of Band", "", "pos", CSng(TB_pat_min_Bands.Text), CSng(TB_pat_max_Bands.Text), btn_pat_boundcolor.BackColor, True, 0, 0)
            listmap.Remove(map_BAND)
            listmap.Add(map_BAND)

            map_BAND.titre = "Number of bands positively indexed"
            map_BAND.unite = "Bands"
            currentmap = map_BAND
            redraw(map_BAND)
        End If


        If CB_pat_BeamX.Checked And checkTB(TB_pat_min_BeamX.Text, -1.0E+10F, 1.0E+10F, TB_pat_min_BeamX) And checkTB(TB_pat_max_BeamX.Text, -1.0E+10F, 1.0E+10F, TB_pat_max_BeamX) Then
            listmap.Remove(map_BEAMX)
            map_BEAMX = New MAP()
            map_BEAMX.plot_les_maps_pattern(lo_EBSD.BEAMX, "Beam X Pos", "", "pos", CSng(TB_pat_min_BeamX.Text), CSng(TB_pat_max_BeamX.Text), btn_pat_boundcolor.BackColor, True, 0, 0)
            listmap.Remove(map_BEAMX)
            listmap.Add(map_BEAMX)

            map_BEAMX.titre = "Beam Position X"
            map_BEAMX.unite = "µm"
            map_BEAMX.COMMENTAIRE = "X position of the beam in the real-world (in micrometers). The origin is in the center of the image, and a mathematical Y axis that is positive when going from bottom to top"
            currentmap = map_BEAMX
            redraw(map_BEAMX)
        End If

        If CB_pat_BeamY.Checked And checkTB(TB_pat_min_BeamY.Text, -1.0E+10F, 1.0E+10F, TB_pat_min_BeamY) And checkTB(TB_pat_max_BeamY.Text, -1.0E+10F, 1.0E+10F, TB_pat_max_BeamY) Then
            listmap.Remove(map_BEAMY)
            map_BEAMY = New MAP()
            map_BEAMY.plot_les_maps_pattern(lo_EBSD.BEAMY, "Beam Y Pos", "", "pos", CSng(TB_pat_min_BeamY.Text), CSng(TB_pat_max_BeamY.Text), btn_pat_boundcolor.BackColor, True, 0, 0)
            listmap.Remove(map_BEAMY)
            listmap.Add(map_BEAMY)

            map_BEAMY.titre = "Beam Position Y"
            map_BEAMY.unite = "µm"
            map_BEAMY.COMMENTAIRE = "Y position of the beam in the real-world (in micrometers). The origin is in the center of the image, and a mathematical Y axis that is positive when going from bottom to top"
            currentmap = map_BEAMY
            redraw(map_BEAMY)
        End If

        If CB_pat_DD.Checked And checkTB(TB_pat_min_DD.Text, -1.0E+10F, 1.0E+10F, TB_pat_min_DD) And checkTB(TB_pat_max_DD.Text, -1.0E+10F, 1.0E+10F, TB_pat_max_DD) Then
            listmap.Remove(map_DD)
            map_DD = New MAP()
            map_DD.plot_les_maps_pattern(lo_EBSD.DD, "Det. Dist ", "", "pos", CSng(TB_pat_min_DD.Text), CSng(TB_pat_max_DD.Text), btn_pat_boundcolor.BackColor, True, 0, 0)
            listmap.Remove(map_DD)
            listmap.Add(map_DD)

            map_DD.titre = "Detector Distance"
            map_DD.unite = "mm"
            map_DD.COMMENTAIRE = "Detector distance scaled to the width of the image."
            currentmap = map_DD
            redraw(map_DD)
        End If

        If CB_pat_PCX.Checked And checkTB(TB_pat_min_PCX.Text, -1.0E+10F, 1.0E+10F, TB_pat_min_PCX) And checkTB(TB_pat_max_PCX.Text, -1.0E+10F, 1.0E+10F, TB_pat_max_PCX) Then
            listmap.Remove(map_PCX)
            map_PCX = New MAP()
            map_PCX.plot_les_maps_pattern(lo_EBSD.PCX, "Pat_Cen_X ", "", "pos", CSng(TB_pat_min_PCX.Text), CSng(TB_pat_max_PCX.Text), btn_pat_boundcolor.BackColor, True, 0, 0)
            listmap.Remove(map_PCX)
            listmap.Add(map_PCX)

            map_PCX.titre = "Pattern Center X"
            map_PCX.COMMENTAIRE = "Pattern center X position scaled to the width of the image. This means that an X value of 0.5 is in the middle on the horizontal axis of the image. The origin is in the bottom left corner."
            currentmap = map_PCX
            redraw(map_PCX)
        End If

        If CB_pat_PCY.Checked And checkTB(TB_pat_min_PCY.Text, -1.0E+10F, 1.0E+10F, TB_pat_min_PCY) And checkTB(TB_pat_max_PCY.Text, -1.0E+10F, 1.0E+10F, TB_pat_max_PCY) Then
            listmap.Remove(map_PCY)
            map_PCY = New MAP()
            map_PCY.plot_les_maps_pattern(lo_EBSD.PCY, "Pat_Cen_Y ", "", "pos", CSng(TB_pat_min_PCY.Text), CSng(TB_pat_max_PCY.Text), btn_pat_boundcolor.BackColor, True, 0, 0)
            listmap.Remove(map_PCY)
            listmap.Add(map_PCY)

            map_PCY.titre = "Pattern Center Y"
            map_PCY.COMMENTAIRE = "Pattern center Y position scaled to the width of the image. Note that for a non-square image a Y value of 0.5 is not in the center of the vertical axis of the image. The origin is in the bottom left corner."
            currentmap = map_PCY
            redraw(map_PCY)
        End If

        If CB_pat_PQ.Checked And checkTB(TB_pat_min_PQ.Text, -1.0E+10F, 1.0E+10F, TB_pat_min_PQ) And checkTB(TB_pat_max_PQ.Text, -1.0E+10F, 1.0E+10F, TB_pat_max_PQ) Then
            listmap.Remove(map_PQ)
            map_PQ = New MAP()
            map_PQ.plot_les_maps_pattern(lo_EBSD.PQ, "Pat. Qual.", "", "pos", CSng(TB_pat_min_PQ.Text), CSng(TB_pat_max_PQ.Text), btn_pat_boundcolor.BackColor, True, 0, 0)
            listmap.Remove(map_PQ)
            listmap.Add(map_PQ)

            map_PQ.titre = "Pattern Quality"
            currentmap = map_PQ
            redraw(map_PQ)
        End If

        ' Runs once after all the maps, so the list view reflects every map added above, and it
        ' runs even when none was rebuilt.
        CreateMyListView()
    End Sub
    ''' <summary>
    ''' Hands the current colour bar to the Colorbars dialog through lacolorbaractuelle and takes
    ''' lacolorbar back once the dialog closes. The dialog result is not checked, so whatever
    ''' lacolorbar holds then becomes colorbar_pat, and the button shows its horizontal image.
    ''' </summary>
    Private Sub btn_colorbar_pat_Click(sender As Object, e As EventArgs) Handles btn_colorbar_pat.Click
        lacolorbaractuelle = colorbar_pat
        Colorbars.ShowDialog()
        colorbar_pat = lacolorbar
        btn_colorbar_pat.BackgroundImage = colorbar_pat.Image_Colorbar_H
    End Sub
    Private Sub btn_pat_boundcolor_Click(sender As Object, e As EventArgs) Handles btn_pat_boundcolor.Click
        ' The colour is taken only when the dialog is confirmed. ColorDialog1 is shared by all the
        ' colour buttons, so it opens on the last colour chosen for any of them.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            btn_pat_boundcolor.BackColor = ColorDialog1.Color
        End If
    End Sub
    ''' <summary>
    ''' Shared by all twenty min and max boxes; sender is the box that changed and is read
    ''' late-bound. The range here is ±1e8, narrower than the ±1e10 used when the maps button is
    ''' pressed.
    ''' </summary>
    Private Sub TB_pat_min_BC_TextChanged(sender As Object, e As EventArgs) Handles TB_pat_min_BC.TextChanged, TB_pat_max_BC.TextChanged, TB_pat_min_BS.TextChanged, TB_pat_max_BS.TextChanged, TB_pat_min_MAD.TextChanged, TB_pat_max_MAD.TextChanged, TB_pat_min_Bands.TextChanged, TB_pat_max_Bands.TextChanged, TB_pat_min_BeamX.TextChanged, TB_pat_max_BeamX.TextChanged, TB_pat_min_BeamY.TextChanged, TB_pat_max_BeamY.TextChanged, TB_pat_min_DD.TextChanged, TB_pat_max_DD.TextChanged, TB_pat_min_PCX.TextChanged, TB_pat_max_PCX.TextChanged, TB_pat_min_PCY.TextChanged, TB_pat_max_PCY.TextChanged, TB_pat_min_PQ.TextChanged, TB_pat_max_PQ.TextChanged
        checkTB(sender.text, -100000000.0F, 100000000.0F, sender)
    End Sub
    Private Sub label_Texture_Results_Click(sender As Object, e As EventArgs) Handles label_Texture_Results.Click
        repli_Petit_Panel(Panel_Texture_Results, Panel_Texture_results_Taille)
    End Sub
    ''' <summary>
    ''' Uses the same shared ColorDialog1 as the boundary colour. The chosen colour is kept only as
    ''' the button's BackColor and changes only on OK.
    ''' </summary>
    Private Sub btn_trace_color_Click(sender As Object, e As EventArgs) Handles btn_trace_color.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_trace_color.BackColor = ColorDialog1.Color
    End Sub
    Private Sub btn_trace_text_color_Click(sender As Object, e As EventArgs) Handles btn_trace_text_color.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_trace_text_color.BackColor = ColorDialog1.Color
    End Sub
    ''' <summary>
    ''' Same hand-off through lacolorbaractuelle and lacolorbar as the pattern colour bar, here for
    ''' colorbar_discli_norme.
    ''' </summary>
    Private Sub btn_colorbar_discli_norme_Click(sender As Object, e As EventArgs) Handles btn_colorbar_discli_norme.Click
        lacolorbaractuelle = colorbar_discli_norme
        Colorbars.ShowDialog()
        colorbar_discli_norme = lacolorbar
        btn_colorbar_discli_norme.BackgroundImage = colorbar_discli_norme.Image_Colorbar_H
    End Sub
    ''' <summary>
    ''' Draws traces for all grains into a new layer whose bitmap is layer_scale times the
    ''' background image size. The scale drops as the image widens: 4 up to 2000 px, 3 up to 3000
    ''' px, 2 up to 4000 px and 1 beyond that. For example, a 2500 px wide image gets scale 3 and a
    ''' 7500 px bitmap, and for images up to 4000 px the layer is never wider than 9000 px.
    ''' </summary>
    Private Sub btn_all_traces_in_grains_Click(sender As Object, e As EventArgs) Handles btn_all_traces_in_grains.Click
        layer_scale = 4
        If Me.PictureBox1.BackgroundImage.Width > 2000 Then  'to decide the scale of the image for the map
            layer_scale = 3
        End If
        If Me.PictureBox1.BackgroundImage.Width > 3000 Then  'to decide the scale of the image for the map
            layer_scale = 2
        End If
        If Me.PictureBox1.BackgroundImage.Width > 4000 Then  'to decide the scale of the image for the map
            layer_scale = 1
        End If

        ' The old layer leaves listlayer before it is released, and ?. covers the first call, when
        ' no layer exists yet.
        listlayer.Remove(layer_traces)
        layer_traces?.libere()
        layer_traces = New LAYER()
        layer_traces.nommap = "Plan Traces"
        ' A new 32bpp ARGB bitmap starts fully transparent, so only the drawn traces cover
        ' whatever lies beneath the layer.
        layer_traces.limage = New Bitmap(Me.PictureBox1.BackgroundImage.Width * layer_scale, Me.PictureBox1.BackgroundImage.Height * layer_scale, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        layer_traces.legraphic = Graphics.FromImage(layer_traces.limage)
        draw_traces_allgrains(layer_traces.legraphic, 0, 0, layer_scale)
        listlayer.Remove(layer_traces)
        listlayer.Add(layer_traces)
        CreateMyListView_layer(layer_traces.nommap, True)
    End Sub

    Private Sub CB_traces_all_phases_CheckedChanged(sender As Object, e As EventArgs) Handles CB_traces_all_phases.CheckedChanged
        ' The phase selector is disabled while all phases are chosen and enabled again when that
        ' box is cleared.
        If CB_traces_all_phases.Checked Then
            lbl_traces_phases.Enabled = False
            NUD_traces_phases.Enabled = False
        Else
            lbl_traces_phases.Enabled = True
            NUD_traces_phases.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Adds a trace at the last picked point and redraws all picked traces directly on PictureBox1.
    ''' If GrSize is still empty, grain detection runs first, with N_Step_G set to 5 while it runs
    ''' and both step counters reset to zero afterwards.
    ''' </summary>
    Private Sub CurrentGrainToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CurrentGrainToolStripMenuItem.Click
        If GrSize Is Nothing Then
            Dim laclasse As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            laclasse.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If


        ' Screen pixels per map length unit. For example, a 1000 px wide image of 500 points at
        ' stepX 0.5 gives 1000 / 500 / 0.5 = 4, so a pick at X = 400 maps to 100 length units and
        ' to column Int(100 / 0.5) = 200.
        ratioInfoGrain = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX / lo_EBSD.stepX

        Dim lapos_graphiqueX, lapos_graphiqueY As Single
        lapos_graphiqueX = le_point_pick.X / ratioInfoGrain
        lapos_graphiqueY = le_point_pick.Y / ratioInfoGrain
        'prise en compte du ratio de trace des limite de grains par rapport au dessin de la map d'IPF
        NumPixXlocMouse = Int(lapos_graphiqueX / lo_EBSD.stepX)
        NumPixYlocMouse = Int(lapos_graphiqueY / lo_EBSD.stepY)

        ' Grain number at the pick. Zero or less means no grain, and only positive values get a
        ' trace drawn.
        Dim IGRAIN_local = igrain(NumPixXlocMouse, NumPixYlocMouse)

        ' CreateGraphics draws straight onto the control surface and not into its image, so these
        ' traces are lost when the control repaints. Every earlier pick is therefore drawn again
        ' on each call.
        Dim GRAPH = PictureBox1.CreateGraphics
        For I = 1 To unit_traces_compt_grains
            If unit_traces_list_grains(I - 1) > 0 Then
                draw_traces(GrEul(unit_traces_list_grains(I - 1)).fi1, GrEul(unit_traces_list_grains(I - 1)).fi, GrEul(unit_traces_list_grains(I - 1)).fi2, GrPhase(unit_traces_list_grains(I - 1)) - 1, unit_traces_POS_grains(I - 1).X, unit_traces_POS_grains(I - 1).Y, unit_traces_SIZE_grains(I - 1), GRAPH, 0, 0)
            End If
        Next

        ' Pixel traces are redrawn from the Euler angles and phase of the stored pixel, with its
        ' PointF coordinates converted to array indices.
        For I = 1 To unit_traces_compt_pixels
            draw_traces(lo_EBSD.Phi1(unit_traces_list_pixels(I - 1).X, unit_traces_list_pixels(I - 1).Y), lo_EBSD.Phi0(unit_traces_list_pixels(I - 1).X, unit_traces_list_pixels(I - 1).Y), lo_EBSD.Phi2(unit_traces_list_pixels(I - 1).X, unit_traces_list_pixels(I - 1).Y), lo_EBSD.Phase(unit_traces_list_pixels(I - 1).X, unit_traces_list_pixels(I - 1).Y) - 1, unit_traces_POS_pixels(I - 1).X, unit_traces_POS_pixels(I - 1).Y, unit_traces_SIZE_pixels(I - 1), GRAPH, 0, 0)
        Next

        Dim the_size_grain As Single
        If IGRAIN_local > 0 Then
            the_size_grain = GrSize(IGRAIN_local)
        Else
            ' With no grain under the pick, the size falls back to data points per screen pixel;
            ' for example, 500 points on a 1000 px image gives 0.5.
            the_size_grain = lo_EBSD.NbpixX / PictureBox1.BackgroundImage.Width
        End If

        ' The pick is stored even when no grain was found, which keeps the three grain arrays
        ' aligned. ReDim Preserve keeps the earlier entries while it adds one slot.
        unit_traces_compt_grains += 1
        ReDim Preserve unit_traces_list_grains(0 To unit_traces_compt_grains - 1)
        ReDim Preserve unit_traces_POS_grains(unit_traces_compt_grains - 1)
        ReDim Preserve unit_traces_SIZE_grains(unit_traces_compt_grains - 1)
        unit_traces_list_grains(unit_traces_compt_grains - 1) = IGRAIN_local
        unit_traces_POS_grains(unit_traces_compt_grains - 1).X = lapos_graphiqueX
        unit_traces_POS_grains(unit_traces_compt_grains - 1).Y = lapos_graphiqueY
        unit_traces_SIZE_grains(unit_traces_compt_grains - 1) = the_size_grain

        ' Only a real grain gets a trace here, and a stored entry with no grain is also skipped on
        ' every later redraw.
        If IGRAIN_local > 0 Then
            draw_traces(GrEul(IGRAIN_local).fi1, GrEul(IGRAIN_local).fi, GrEul(IGRAIN_local).fi2, GrPhase(IGRAIN_local) - 1, lapos_graphiqueX, lapos_graphiqueY, the_size_grain, GRAPH, 0, 0)
        End If
        ' The Graphics from CreateGraphics is not kept, so it is disposed once all traces are
        ' drawn.
        GRAPH.Dispose()

    End Sub

End Class
