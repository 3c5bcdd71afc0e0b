' Handles the form's menu and button actions for overlay layers: picking a map pixel to draw its
' traces, clearing the trace and unit-cell selections, keeping paired menu items and checkboxes in
' step, switching the side panel between the map list and the layer list, and building bitmap
' layers for triple points and boundaries. A pixel pick is converted from screen position to map
' indices, every stored selection is redrawn, and the new pick is appended to shared growable
' arrays. Each layer builder picks a bitmap scale from the background image width, releases and
' replaces the previous layer of the same role in listlayer, draws into a new ARGB bitmap, and
' registers the layer by name in the layers list view. The boundary builder hands each drawing the
' next step number in turn and sets flaglayer at the end, which the item-checked handler needs
' before it copies checked layers into the plot list.
#Region "Imports"

Imports TORVATRO.Public_Functions
Imports TORVATRO.ModulepublicDeclarations

#End Region

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

#Region "My Declarations"


#Region "SELECTION FOR TRACES BULD UNIT CELL AND NEW FEATURES FOR TESTS"


#End Region

#End Region


#Region "Actions Sur Layers (traces, unit cell, poles figures)"

    ''' <summary>
    ''' Draws crystal traces for the pixel at le_point_pick and adds that pixel to the trace
    ''' selection. Grain detection runs first when GrSize is still Nothing, because the grain lookup
    ''' and the trace size below read the detection results.
    ''' </summary>
    Private Sub CurrentPixelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentPixelToolStripMenuItem.Click

        'Convert the position of the screen in position array

        'extract PHI from array and draw traces

        If GrSize Is Nothing Then
            Dim GR As New Grain_Detection
            ' The global step counters are set for the detection run and set back to zero
            ' afterwards, so later work starts from zero.
            N_Step_G = 5
            I_Step_G = 0
            GR.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If


        ' ratioInfoGrain is screen pixels per map length unit: image width divided by map width in
        ' pixels, then by stepX. Example: a 1000-pixel-wide image of a 500-pixel map with stepX
        ' 0.5 gives 1000 / 500 / 0.5 = 4.
        ratioInfoGrain = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX / lo_EBSD.stepX

        Dim loc_ratioXpix As Single
        Dim loc_ratioYpix As Single

        ' The pick is turned into map length units; with a ratio of 4, a pick at X = 200 gives 50.
        loc_ratioXpix = (le_point_pick.X / ratioInfoGrain)
        loc_ratioYpix = (le_point_pick.Y / ratioInfoGrain)

        ' Int truncates to the map pixel index; 50 / 0.5 gives pixel 100.
        NumPixXlocMouse = Int(loc_ratioXpix / lo_EBSD.stepX)
        NumPixYlocMouse = Int(loc_ratioYpix / lo_EBSD.stepY)

        Dim grain_to_user As Integer
        ' igrain gives the grain number for the pixel; a value of zero or less is treated below as
        ' no grain.
        grain_to_user = igrain(NumPixXlocMouse, NumPixYlocMouse)

        Dim g As Graphics
        ' Drawing goes straight onto the control surface rather than into the background image, so
        ' a repaint removes it; each call therefore redraws all saved selections before the new
        ' one.
        g = PictureBox1.CreateGraphics

        Dim sizetobegive_grains As Single

        'Draw the saved selections (grains)
        For unit_traces_compteur_draw_grain As Int32 = 1 To unit_traces_compt_grains
            ' Grain entries holding zero or less are skipped; the others are drawn from the
            ' grain's mean Euler angles and phase, at the stored position and size.
            If unit_traces_list_grains(unit_traces_compteur_draw_grain - 1) > 0 Then
            draw_traces(GrEul(unit_traces_list_grains(unit_traces_compteur_draw_grain - 1)).fi1,
                GrEul(unit_traces_list_grains(unit_traces_compteur_draw_grain - 1)).fi,
                GrEul(unit_traces_list_grains(unit_traces_compteur_draw_grain - 1)).fi2,
                GrPhase(unit_traces_list_grains(unit_traces_compteur_draw_grain - 1)) - 1,
                unit_traces_POS_grains(unit_traces_compteur_draw_grain - 1).X,
                unit_traces_POS_grains(unit_traces_compteur_draw_grain - 1).Y,
                unit_traces_SIZE_grains(unit_traces_compteur_draw_grain - 1), g, 0, 0)
            End If
        Next

        'Draw the saved selections (pixels)
        For unit_traces_compteur_draw_pixels As Int32 = 1 To unit_traces_compt_pixels
            ' Pixel entries read the Euler angles and phase directly from the map arrays at the
            ' stored pixel indices.
            draw_traces(lo_EBSD.Phi1(unit_traces_list_pixels(unit_traces_compteur_draw_pixels - 1).X, unit_traces_list_pixels(unit_traces_compteur_draw_pixels - 1).Y),
            lo_EBSD.Phi0(unit_traces_list_pixels(unit_traces_compteur_draw_pixels - 1).X, unit_traces_list_pixels(unit_traces_compteur_draw_pixels - 1).Y),
            lo_EBSD.Phi2(unit_traces_list_pixels(unit_traces_compteur_draw_pixels - 1).X, unit_traces_list_pixels(unit_traces_compteur_draw_pixels - 1).Y),
            lo_EBSD.Phase(unit_traces_list_pixels(unit_traces_compteur_draw_pixels - 1).X, unit_traces_list_pixels(unit_traces_compteur_draw_pixels - 1).Y) - 1,
            unit_traces_POS_pixels(unit_traces_compteur_draw_pixels - 1).X,
            unit_traces_POS_pixels(unit_traces_compteur_draw_pixels - 1).Y,
            unit_traces_SIZE_pixels(unit_traces_compteur_draw_pixels - 1),
            g, 0, 0)
        Next

        'ADD THE CURRENT TO THE SELECTION LIST AND SHOW IT
        If grain_to_user > 0 Then
            ' A pick inside a grain uses that grain's size; otherwise the size is map pixels per
            ' screen pixel, for example 500 / 1000 = 0.5.
            sizetobegive_grains = GrSize(grain_to_user)
        Else
            sizetobegive_grains = (lo_EBSD.NbpixX / PictureBox1.BackgroundImage.Width)
        End If

        ' The counter is raised first and each parallel array is resized to upper bound counter -
        ' 1 with its contents kept, so all three arrays stay the same length and index counter - 1
        ' holds the new entry.
        unit_traces_compt_pixels += 1
        ReDim Preserve unit_traces_list_pixels(unit_traces_compt_pixels - 1)
        ReDim Preserve unit_traces_POS_pixels(unit_traces_compt_pixels - 1)
        ReDim Preserve unit_traces_SIZE_pixels(unit_traces_compt_pixels - 1)

        unit_traces_list_pixels(unit_traces_compt_pixels - 1).X = NumPixXlocMouse
        unit_traces_list_pixels(unit_traces_compt_pixels - 1).Y = NumPixYlocMouse

        ' The position is kept in map length units, not as the pixel index, because draw_traces
        ' places the trace from it.
        unit_traces_POS_pixels(unit_traces_compt_pixels - 1).X = loc_ratioXpix
        unit_traces_POS_pixels(unit_traces_compt_pixels - 1).Y = loc_ratioYpix

        unit_traces_SIZE_pixels(unit_traces_compt_pixels - 1) = sizetobegive_grains

        ' The new pick is drawn last, after all earlier selections.
        draw_traces(
            lo_EBSD.Phi1(NumPixXlocMouse, NumPixYlocMouse),
            lo_EBSD.Phi0(NumPixXlocMouse, NumPixYlocMouse),
            lo_EBSD.Phi2(NumPixXlocMouse, NumPixYlocMouse),
            lo_EBSD.Phase(NumPixXlocMouse, NumPixYlocMouse) - 1,
            loc_ratioXpix,
            loc_ratioYpix,
            sizetobegive_grains,
            g, 0, 0)
        ' The Graphics from CreateGraphics is disposed once all drawing is finished.
        g.Dispose()

    End Sub

    ''' <summary>
    ''' Clears the trace selection: with both counters at zero the drawing loops run no times, and
    ''' the list and position arrays go back to a single element. Any exception is ignored.
    ''' </summary>
    Private Sub btn_reset_selection_traces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_reset_selection_traces.Click
        Try
            unit_traces_compt_grains = 0
            unit_traces_compt_pixels = 0
            ReDim unit_traces_list_grains(0)
            ReDim unit_traces_list_pixels(0)
            ReDim unit_traces_POS_grains(0)
            ReDim unit_traces_POS_pixels(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same reset for the unit-cell selection, shared by its menu item and its button.
    ''' </summary>
    Private Sub ResetToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetToolStripMenuItem1.Click, btn_reset_selection_unitcell.Click
        Try
            unit_cell_compt_grains = 0
            unit_cell_compt_pixels = 0
            ReDim unit_cell_list_grains(0)
            ReDim unit_cell_list_pixels(0)
            ReDim unit_cell_POS_grains(0)
            ReDim unit_cell_POS_pixels(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Menu counterpart of the trace reset button, with the same steps.
    ''' </summary>
    Private Sub ResetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetToolStripMenuItem.Click
        Try
            unit_traces_compt_grains = 0
            unit_traces_compt_pixels = 0
            ReDim unit_traces_list_grains(0)
            ReDim unit_traces_list_pixels(0)
            ReDim unit_traces_POS_grains(0)
            ReDim unit_traces_POS_pixels(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the menu check state onto the export checkbox. Setting the checkbox raises its
    ''' CheckedChanged handler, which sets the menu item's Checked; that does not raise Click, so
    ''' the handlers do not keep calling each other.
    ''' </summary>
    Private Sub add_unitcell_to_map_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles add_unitcell_to_map.Click
        CB_include_UnitCell_Selection_in_export_map.Checked = add_unitcell_to_map.Checked
    End Sub

    Private Sub add_to_map_traces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles add_to_map_traces.Click
        CB_include_traces_Selection_in_export_map.Checked = add_to_map_traces.Checked
    End Sub

    ''' <summary>
    ''' Mirrors the export checkbox back onto its menu item, keeping the two controls in the same
    ''' state from either side.
    ''' </summary>
    Private Sub CB_include_UnitCell_Selection_in_export_map_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_include_UnitCell_Selection_in_export_map.CheckedChanged
        add_unitcell_to_map.Checked = CB_include_UnitCell_Selection_in_export_map.Checked
    End Sub

    Private Sub CB_include_traces_Selection_in_export_map_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_include_traces_Selection_in_export_map.CheckedChanged
        add_to_map_traces.Checked = CB_include_traces_Selection_in_export_map.Checked
    End Sub

    ''' <summary>
    ''' When turned on, recomputes the IPF map from the three direction values and the phase number.
    ''' If CB_BC_IPF is on, it is switched off before the call and on again after, so its own
    ''' CheckedChanged handler runs on both sides of the recomputation. Turning this box off does
    ''' nothing.
    ''' </summary>
    Private Sub CB_IPF_color_local_info_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_IPF_color_local_info.CheckedChanged
        If CB_IPF_color_local_info.Checked Then
            If CB_BC_IPF.Checked Then
                CB_BC_IPF.Checked = False
                lo_EBSD.IPF_EBSD(CSng(NUD_IPF_1.Value), CSng(NUD_IPF_2.Value), CSng(NUD_IPF_3.Value), CInt(CSng(IPF_NUDPhase.Value)), True)
                CB_BC_IPF.Checked = True
            Else
                lo_EBSD.IPF_EBSD(CSng(NUD_IPF_1.Value), CSng(NUD_IPF_2.Value), CSng(NUD_IPF_3.Value), CInt(CSng(IPF_NUDPhase.Value)), True)
            End If
        End If
    End Sub

    Private Sub btn_my_maps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_my_maps.Click
        active_map_view()
    End Sub

    Private Sub btn_my_layers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_my_layers.Click
        active_layer_view()
    End Sub

    ''' <summary>
    ''' Shows the layer list at (12, 95) and hides the map list; the active button is outlined in
    ''' GreenYellow and the other in DodgerBlue, and the layer-order label is shown only in this
    ''' view.
    ''' </summary>
    Private Sub active_layer_view()
        Me.ListView_layers.Visible = True
        Me.ListView_layers.Location = New System.Drawing.Point(12, 95)
        ListView_layers.Width = 203
        btn_my_layers.ForeColor = Color.GreenYellow
        btn_my_layers.FlatAppearance.BorderColor = Color.GreenYellow

        btn_my_maps.ForeColor = Color.DodgerBlue
        btn_my_maps.FlatAppearance.BorderColor = Color.DodgerBlue

        label_layer_order.Visible = True

        Me.ListView1.Visible = False
    End Sub

    ''' <summary>
    ''' Mirror of active_layer_view: the map list sits higher at (12, 36) and the layer-order label
    ''' is hidden.
    ''' </summary>
    Private Sub active_map_view()
        Me.ListView1.Visible = True
        Me.ListView1.Location = New System.Drawing.Point(12, 36)
        ListView1.Width = 203
        btn_my_maps.ForeColor = Color.GreenYellow
        btn_my_maps.FlatAppearance.BorderColor = Color.GreenYellow

        btn_my_layers.ForeColor = Color.DodgerBlue
        btn_my_layers.FlatAppearance.BorderColor = Color.DodgerBlue

        label_layer_order.Visible = False

        Me.ListView_layers.Visible = False

    End Sub

    ''' <summary>
    ''' Acts only once flaglayer is set by the boundary builder. A checked layer is coloured
    ''' GreenYellow and a clone is added to the plot list unless an item with the same text is
    ''' already there; an unchecked layer is coloured DodgerBlue and its same-text items are
    ''' removed. Errors are ignored, and redraw_layers runs in every case.
    ''' </summary>
    Private Sub ListView_layers_ItemChecked(sender As Object, e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView_layers.ItemChecked
        Try
            If flaglayer Then
                If e.Item.Checked Then
                    e.Item.ForeColor = Color.GreenYellow
                Else
                    e.Item.ForeColor = Color.DodgerBlue

                End If
                If e.Item.Checked Then
                    ' A clone is added, since the checked item itself stays in ListView_layers.
                    Dim NewItem As ListViewItem

                    'dim the item
                    NewItem = e.Item.Clone

                    'add the item
                    If Not ListView_layer_tobeplotted.Items.Cast(Of ListViewItem).Any(Function(x) x.Text = NewItem.Text) Then ListView_layer_tobeplotted.Items.Add(NewItem)

                Else
                    For Each ee In ListView_layer_tobeplotted.Items
                        If ee.text = e.Item.Text Then
                            ListView_layer_tobeplotted.Items.Remove(ee)
                        End If
                    Next
                End If
                ListView_layer_tobeplotted.Refresh()
            End If

        Catch ex As Exception

        End Try

        redraw_layers()

    End Sub

    Private Sub btn_triple_points_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_triple_points.Click
        create_layer_triple(True)
    End Sub


    ''' <summary>
    ''' Rebuilds the triple-point layer; toshow is passed on to CreateMyListView_layer.
    ''' </summary>
    Public Sub create_layer_triple(ByVal toshow As Boolean)
        ' The width checks run in ascending order, so the last match wins: scale 4 up to 2000
        ' pixels wide, 3 up to 3000, 2 up to 4000, else 1. A 2500-wide image gives 3 and a
        ' 7500-pixel-wide layer bitmap.
        layer_scale = 4
        If PictureBox1.BackgroundImage.Width > 2000 Then layer_scale = 3
        If PictureBox1.BackgroundImage.Width > 3000 Then layer_scale = 2
        If PictureBox1.BackgroundImage.Width > 4000 Then layer_scale = 1

        ' The previous layer is taken out of listlayer and released before a new one replaces it;
        ' the null-conditional call skips the release on the first build.
        listlayer.Remove(layer_triple)
        layer_triple?.libere()
        layer_triple = New LAYER
        layer_triple.nommap = "Triple Points"
        layer_triple.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, Imaging.PixelFormat.Format32bppArgb)
        layer_triple.legraphic = Graphics.FromImage(layer_triple.limage)
        drawtriplepoint(layer_triple.legraphic, 0, 0, layer_scale)

        ' Removing before adding leaves the new layer once, at the end of listlayer.
        listlayer.Remove(layer_triple)
        listlayer.Add(layer_triple)
        CreateMyListView_layer(layer_triple.nommap, toshow)

    End Sub

    ''' <summary>
    ''' Rebuilds the boundary layers: five single-colour layers and two misorientation-axis layers,
    ''' each named with the current minimum boundary angle. Boundary exclusion runs first when any
    ''' of the three exclusion boxes is checked.
    ''' </summary>
    Private Sub draw_TALLAZA_cinq_couleur(Optional ByVal PGB As Boolean = True, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)
        If CB_Ex_1.Checked Or CB_Ex_2.Checked Or CB_Ex_3.Checked Then excludebound()

        ' Same width-to-scale rule as create_layer_triple.
        layer_scale = 4
        If PictureBox1.BackgroundImage.Width > 2000 Then layer_scale = 3
        If PictureBox1.BackgroundImage.Width > 3000 Then layer_scale = 2
        If PictureBox1.BackgroundImage.Width > 4000 Then layer_scale = 1

        ' i_step starts from I_Step_G + 1, replacing the value passed in, and goes up by one after
        ' each layer so each drawing gets the next step number.
        i_step = I_Step_G + 1

        ' BLANC
        listlayer.Remove(layer_TALLAZA_WHITE)
        layer_TALLAZA_WHITE?.libere()
        layer_TALLAZA_WHITE = New LAYER
        ' The layer name carries the angle, while list_layer_TALLAZA keeps the base name; removing
        ' it before adding keeps one copy, moved to the end.
        layer_TALLAZA_WHITE.nommap = "Bound White > " + NUD_MinBoundAngle.Value.ToString + "°"
        list_layer_TALLAZA.Remove("Bound White")
        list_layer_TALLAZA.Add("Bound White")
        layer_TALLAZA_WHITE.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, Imaging.PixelFormat.Format32bppArgb)
        layer_TALLAZA_WHITE.legraphic = Graphics.FromImage(layer_TALLAZA_WHITE.limage)
        draw_TALLAZA(layer_TALLAZA_WHITE.legraphic, 0, 0, layer_scale, Color.GhostWhite, True, i_step, n_step)
        listlayer.Remove(layer_TALLAZA_WHITE)
        listlayer.Add(layer_TALLAZA_WHITE)
        CreateMyListView_layer(layer_TALLAZA_WHITE.nommap, False)
        i_step += 1

        ' Rouge
        listlayer.Remove(layer_TALLAZA_ROUGE)
        layer_TALLAZA_ROUGE?.libere()
        layer_TALLAZA_ROUGE = New LAYER
        layer_TALLAZA_ROUGE.nommap = "Bound Red > " + NUD_MinBoundAngle.Value.ToString + "°"
        list_layer_TALLAZA.Remove("Bound Red")
        list_layer_TALLAZA.Add("Bound Red")
        layer_TALLAZA_ROUGE.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, Imaging.PixelFormat.Format32bppArgb)
        layer_TALLAZA_ROUGE.legraphic = Graphics.FromImage(layer_TALLAZA_ROUGE.limage)
        draw_TALLAZA(layer_TALLAZA_ROUGE.legraphic, 0, 0, layer_scale, Color.OrangeRed, True, i_step, n_step)
        listlayer.Remove(layer_TALLAZA_ROUGE)
        listlayer.Add(layer_TALLAZA_ROUGE)
        CreateMyListView_layer(layer_TALLAZA_ROUGE.nommap, False)
        i_step += 1


        ' VERT
        listlayer.Remove(layer_TALLAZA_VERT)
        layer_TALLAZA_VERT?.libere()
        layer_TALLAZA_VERT = New LAYER
        layer_TALLAZA_VERT.nommap = "Bound Green > " + NUD_MinBoundAngle.Value.ToString + "°"
        list_layer_TALLAZA.Remove("Bound Green")
        list_layer_TALLAZA.Add("Bound Green")
        layer_TALLAZA_VERT.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, Imaging.PixelFormat.Format32bppArgb)
        layer_TALLAZA_VERT.legraphic = Graphics.FromImage(layer_TALLAZA_VERT.limage)
        draw_TALLAZA(layer_TALLAZA_VERT.legraphic, 0, 0, layer_scale, Color.GreenYellow, True, i_step, n_step)
        listlayer.Remove(layer_TALLAZA_VERT)
        listlayer.Add(layer_TALLAZA_VERT)
        CreateMyListView_layer(layer_TALLAZA_VERT.nommap, False)
        i_step += 1

        ' BLEU
        listlayer.Remove(layer_TALLAZA_BLEU)
        layer_TALLAZA_BLEU?.libere()
        layer_TALLAZA_BLEU = New LAYER
        layer_TALLAZA_BLEU.nommap = "Bound Blue > " + NUD_MinBoundAngle.Value.ToString + "°"
        list_layer_TALLAZA.Remove("Bound Blue")
        list_layer_TALLAZA.Add("Bound Blue")
        layer_TALLAZA_BLEU.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, Imaging.PixelFormat.Format32bppArgb)
        layer_TALLAZA_BLEU.legraphic = Graphics.FromImage(layer_TALLAZA_BLEU.limage)
        draw_TALLAZA(layer_TALLAZA_BLEU.legraphic, 0, 0, layer_scale, Color.DodgerBlue, True, i_step, n_step)
        listlayer.Remove(layer_TALLAZA_BLEU)
        listlayer.Add(layer_TALLAZA_BLEU)
        CreateMyListView_layer(layer_TALLAZA_BLEU.nommap, False)
        i_step += 1

        '   NOIR
        listlayer.Remove(layer_TALLAZA_BLACK)
        layer_TALLAZA_BLACK?.libere()
        layer_TALLAZA_BLACK = New LAYER
        layer_TALLAZA_BLACK.nommap = "Bound Black > " + NUD_MinBoundAngle.Value.ToString + "°"
        list_layer_TALLAZA.Remove("Bound Black")
        list_layer_TALLAZA.Add("Bound Black")
        layer_TALLAZA_BLACK.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, Imaging.PixelFormat.Format32bppArgb)
        layer_TALLAZA_BLACK.legraphic = Graphics.FromImage(layer_TALLAZA_BLACK.limage)
        draw_TALLAZA(layer_TALLAZA_BLACK.legraphic, 0, 0, layer_scale, Color.Black, True, i_step, n_step)
        listlayer.Remove(layer_TALLAZA_BLACK)
        listlayer.Add(layer_TALLAZA_BLACK)
        ' Only the black boundary layer is passed True for toshow; the others are registered with
        ' False.
        CreateMyListView_layer(layer_TALLAZA_BLACK.nommap, True)
        i_step += 1

        listlayer.Remove(layer_TALLAZA_AXES_COLOR)
        layer_TALLAZA_AXES_COLOR?.libere()
        layer_TALLAZA_AXES_COLOR = New LAYER
        layer_TALLAZA_AXES_COLOR.nommap = "Bound Axes IPF Colored > " + NUD_MinBoundAngle.Value.ToString + "°"
        list_layer_TALLAZA.Remove("Bound Axes IPF Colored")
        list_layer_TALLAZA.Add("Bound Axes IPF Colored")
        layer_TALLAZA_AXES_COLOR.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, Imaging.PixelFormat.Format32bppArgb)
        layer_TALLAZA_AXES_COLOR.legraphic = Graphics.FromImage(layer_TALLAZA_AXES_COLOR.limage)
        ' The axis layers use their own drawing routines in place of draw_TALLAZA, but are
        ' replaced and registered the same way.
        draw_TALLAZA_AXES_COLOR(layer_TALLAZA_AXES_COLOR.legraphic, 0, 0, layer_scale, Color.Black, True, i_step, n_step)
        listlayer.Remove(layer_TALLAZA_AXES_COLOR)
        listlayer.Add(layer_TALLAZA_AXES_COLOR)
        CreateMyListView_layer(layer_TALLAZA_AXES_COLOR.nommap, False)
        i_step += 1

        listlayer.Remove(layer_TALLAZA_AXES_PROJ)
        layer_TALLAZA_AXES_PROJ?.libere()
        layer_TALLAZA_AXES_PROJ = New LAYER
        layer_TALLAZA_AXES_PROJ.nommap = "Bound Dis. Axes Proj. > " + NUD_MinBoundAngle.Value.ToString + "°"
        list_layer_TALLAZA.Remove("Bound Disor. Axes Proj.")
        list_layer_TALLAZA.Add("Bound Disor. Axes Proj.")
        layer_TALLAZA_AXES_PROJ.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, Imaging.PixelFormat.Format32bppArgb)
        layer_TALLAZA_AXES_PROJ.legraphic = Graphics.FromImage(layer_TALLAZA_AXES_PROJ.limage)
        draw_TALLAZA_AXES_PROJ(layer_TALLAZA_AXES_PROJ.legraphic, 0, 0, layer_scale, Color.Black, True, i_step, n_step)
        listlayer.Remove(layer_TALLAZA_AXES_PROJ)
        listlayer.Add(layer_TALLAZA_AXES_PROJ)
        CreateMyListView_layer(layer_TALLAZA_AXES_PROJ.nommap, False)

        ' Setting flaglayer lets ListView_layers_ItemChecked start syncing the plot list.
        flaglayer = True

    End Sub

#End Region

End Class
