' Builds one unit-cell drawing layer per crystal phase and adds each to the layer list, running
' grain detection first when no grain sizes exist yet. The shared counters I_Step_G and N_Step_G
' track progress across detection and drawing: they are set before detection, advanced once per
' phase, and reset to zero before fin_PGB is called. The toolbar button rebuilds the layers and
' redraws the current map, while each colour button stores the chosen colour in its own BackColor.
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    Private Sub btn_unitcellproj_Click(sender As System.Object, e As System.EventArgs) Handles btn_unitcellproj.Click
        ' currentmap is saved and restored around the rebuild so the redraw uses the map that was
        ' current at the click.
        Dim mapcur As MAP = currentmap
        create_layer_unitcell(True)
        currentmap = mapcur
        redraw(currentmap)
    End Sub

    Public Sub create_layer_unitcell(ByVal toshow As Boolean)
        If GrSize Is Nothing Then
            Dim gra = New Grain_Detection
            ' Detection adds 5 progress steps on top of one step per phase, so 2 phases give
            ' N_Step_G = 7.
            N_Step_G = 5 + lo_EBSD.Nbphase

            I_Step_G = 0
            gra.detectgr(False, True, False, False)
        Else
            N_Step_G = lo_EBSD.Nbphase
            I_Step_G = 0
        End If
        ' Old layers are taken out of listlayer and freed before the array is resized. Any
        ' exception, such as one from an array not yet created, is ignored so the rebuild still
        ' goes ahead.
        Try
            For n_lay = 0 To layer_unitcell.Length - 1
                listlayer.Remove(layer_unitcell(n_lay))
                layer_unitcell(n_lay)?.libere()
            Next
        Catch ex As Exception

        End Try
        ReDim layer_unitcell(lo_EBSD.Nbphase - 1)
        For nphase = 0 To lo_EBSD.Nbphase - 1
            I_Step_G = I_Step_G + 1
            ' The scale shrinks as the map widens, to limit bitmap size: a width of 2500 gives
            ' scale 3 and a 7500-pixel-wide layer, while a width of 4500 gives scale 1.
            layer_scale = 4
            If PictureBox1.BackgroundImage.Width > 2000 Then
                layer_scale = 3
            End If
            If PictureBox1.BackgroundImage.Width > 3000 Then
                layer_scale = 2
            End If
            If PictureBox1.BackgroundImage.Width > 4000 Then
                layer_scale = 1
            End If
            listlayer.Remove(layer_unitcell(nphase))
            layer_unitcell(nphase) = New LAYER
            layer_unitcell(nphase).nommap = "Unit Cells " + lo_EBSD.les_phases(nphase).Nom 'to change the name which will appear in the list of map 
            layer_unitcell(nphase).limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, Imaging.PixelFormat.Format32bppArgb)
            layer_unitcell(nphase).legraphic = System.Drawing.Graphics.FromImage(layer_unitcell(nphase).limage)
            If CB_Hide_Mode.Checked Then
                ' Phase numbers passed to the drawing routines start at 1, hence nphase + 1.
                drawunitcellallgrains_hide(layer_unitcell(nphase).legraphic, 0, 0, layer_scale, nphase + 1, True, I_Step_G, N_Step_G)
            Else
                drawunitcellallgrains(layer_unitcell(nphase).legraphic, 0, 0, layer_scale, nphase + 1, True, I_Step_G, N_Step_G)
            End If

            ' Removing before adding keeps a single entry for this layer, placed at the end of the
            ' list.
            listlayer.Remove(layer_unitcell(nphase))
            listlayer.Add(layer_unitcell(nphase))
            CreateMyListView_layer(layer_unitcell(nphase).nommap, toshow)
        Next
        N_Step_G = 0
        I_Step_G = 0
        fin_PGB()
    End Sub

    Private Sub btn_color_unitcell_Click(sender As System.Object, e As System.EventArgs) Handles btn_color_unitcell.Click
        ' The colour is applied only when the dialog is confirmed with OK.
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The button's BackColor holds the chosen colour, and the handlers below follow the
            ' same pattern.
            btn_color_unitcell.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub btn_show_phase_grain_Click(sender As System.Object, e As System.EventArgs) Handles btn_show_phase_grain.Click
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            btn_show_phase_grain.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub btn_show_phase_bound_Click(sender As System.Object, e As System.EventArgs) Handles btn_show_phase_bound.Click
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            btn_show_phase_bound.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub btn_phase_color_Click(sender As System.Object, e As System.EventArgs) Handles btn_phase_color.Click
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            btn_phase_color.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub btn_showGB_grainint_Click(sender As System.Object, e As System.EventArgs) Handles btn_showGB_grainint.Click
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            btn_showGB_grainint.BackColor = ColorDialog1.Color
        End If
    End Sub

End Class
