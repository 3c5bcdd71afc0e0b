' Handles the form's grain-boundary tools. One run draws a "Bound Special" layer from a min/max
' angle, an axis u v w and an axis tolerance, and can add a "Bound Consistent/Inconsistent" layer
' after grain detection. Another run draws a "Bound Custom" layer for up to six angle ranges and
' shows each range's share and the total length in labels. Every layer rebuild follows one
' sequence: pick layer_scale from the background width, release and recreate the LAYER, allocate a
' scaled 32-bit ARGB bitmap and its Graphics, call excludebound if an exclusion box is checked,
' draw, then re-register the layer. The progress counters I_Step_G and N_Step_G are shared with
' the draw and detection routines.
Imports System.Security.Cryptography
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports Accord.Video

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set from the CSL combo box on each boundary run; it keeps its previous value when no item is
    ''' selected.
    ''' </summary>
    Public nom_csl As String

    Private Sub btn_boundpar_Click(sender As Object, e As EventArgs) Handles btn_boundpar.Click
        Dim it_par As Integer

        Try
            ' When nothing is selected, SelectedItem is Nothing and ToString throws, so the empty
            ' Catch leaves nom_csl unchanged.
            nom_csl = CB_CSL.SelectedItem.ToString
        Catch ex As Exception

        End Try

        ' Later tests overwrite earlier ones, so the largest threshold exceeded wins: width 1500
        ' gives 4, 2500 gives 3, 3500 gives 2 and 5000 gives 1. Bigger maps therefore get a
        ' smaller multiplier, e.g. 2500 × 3 = 7500 px wide.
        layer_scale = 4
        If PictureBox1.BackgroundImage.Width > 2000 Then layer_scale = 3
        If PictureBox1.BackgroundImage.Width > 3000 Then layer_scale = 2
        If PictureBox1.BackgroundImage.Width > 4000 Then layer_scale = 1


        ' The old layer leaves listlayer and is released before being replaced; the
        ' null-conditional call covers the first run, when no layer exists yet. Removing the name
        ' before adding it keeps one "Bound Special" entry at the end of list_layer_TALLAZA,
        ' provided there was at most one before.
        listlayer.Remove(layer_TALLAZA_PARTI)
        layer_TALLAZA_PARTI?.libere()
        layer_TALLAZA_PARTI = New LAYER
        layer_TALLAZA_PARTI.nommap = "Bound Special"
        list_layer_TALLAZA.Remove("Bound Special")
        list_layer_TALLAZA.Add("Bound Special")

        layer_TALLAZA_PARTI.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        layer_TALLAZA_PARTI.legraphic = Graphics.FromImage(layer_TALLAZA_PARTI.limage)

        ' Since = binds tighter than Or, this is true when any of the three exclusion boxes is
        ' checked, and excludebound then runs before drawing.
        If CB_Ex_1.Checked Or CB_Ex_2.Checked Or CB_Ex_3.Checked = True Then
            excludebound()
        End If

        ' The progress counter starts at 1 for this first draw.
        I_Step_G = 1
        draw_TALLAZA_Parti(layer_TALLAZA_PARTI.legraphic, 0, 0, layer_scale, NUD_MinAngle_par2.Value, NUD_MaxAngle_par.Value, NUD_axDes_u.Value, NUD_axDes_v.Value, NUD_axDes_w.Value, NUD_AxeTolAng.Value)
        ' Removing and re-adding after the draw leaves the layer once, at the end of listlayer,
        ' before it is listed and shown.
        listlayer.Remove(layer_TALLAZA_PARTI)
        listlayer.Add(layer_TALLAZA_PARTI)
        CreateMyListView_layer(layer_TALLAZA_PARTI.nommap, True)


        If CB_split_coherent.Checked = True Then
            N_Step_G = 3
            ' Grain detection runs only while GrSize is still Nothing; the step total rises from 3
            ' to 7 to cover it, and I_Step_G restarts at 0.
            If GrSize Is Nothing Then
                Dim mapsave As MAP
                ' currentmap is saved before detectgr and restored and redrawn after it, so the
                ' displayed map is the one current before the run.
                mapsave = currentmap

                N_Step_G = 7
                Dim gd As New Grain_Detection
                I_Step_G = 0
                gd.detectgr(False, True, False, True)

                currentmap = mapsave
                redraw(currentmap)
            End If

            ' ReDim without Preserve discards the old content and allocates a zeroed NbpixX by
            ' NbpixY by 2 array before normalbound is called.
            ReDim lecouple_bound(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 1)
            I_Step_G = I_Step_G + 1
            normalbound(I_Step_G, N_Step_G, True)

            ' The scale is chosen again with the same thresholds for the second layer, after the
            ' detection and redraw above.
            layer_scale = 4
            If PictureBox1.BackgroundImage.Width > 2000 Then layer_scale = 3
            If PictureBox1.BackgroundImage.Width > 3000 Then layer_scale = 2
            If PictureBox1.BackgroundImage.Width > 4000 Then layer_scale = 1

            listlayer.Remove(layer_TALLAZA_SPLIT)
            layer_TALLAZA_SPLIT?.libere()
            layer_TALLAZA_SPLIT = New LAYER
            layer_TALLAZA_SPLIT.nommap = "Bound Consistent/Inconsistent"
            list_layer_TALLAZA.Remove("Bound Consistent/Inconsistent")
            list_layer_TALLAZA.Add("Bound Consistent/Inconsistent")

            layer_TALLAZA_SPLIT.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            layer_TALLAZA_SPLIT.legraphic = Graphics.FromImage(layer_TALLAZA_SPLIT.limage)

            If CB_Ex_1.Checked Or CB_Ex_2.Checked Or CB_Ex_3.Checked = True Then
                excludebound()
            End If

            I_Step_G = I_Step_G + 1
            draw_TALLAZA_Split(layer_TALLAZA_SPLIT.legraphic, 0, 0, layer_scale, NUD_MinAngle_par2.Value, NUD_MaxAngle_par.Value, NUD_axDes_u.Value, NUD_axDes_v.Value, NUD_axDes_w.Value, NUD_AxeTolAng.Value)
            listlayer.Remove(layer_TALLAZA_SPLIT)
            listlayer.Add(layer_TALLAZA_SPLIT)
            CreateMyListView_layer(layer_TALLAZA_SPLIT.nommap, True)
        End If

        ' Both counters go back to 0 and fin_PGB is called once drawing ends, whether or not the
        ' split branch ran.
        N_Step_G = 0
        I_Step_G = 0
        fin_PGB()


        ' aiguillageaxe is set to "boundpar" before DesoAxesProj is shown and initval is called;
        ' the custom-color run sets "boundcustomcolor" instead.
        If CB_plot_disor_axes.Checked = True Then
            aiguillageaxe = "boundpar"
            DesoAxesProj.Show()
            DesoAxesProj.initval()
        End If

    End Sub

    ''' <summary>
    ''' Checks that the checked ranges leave no gap, rebuilds the "Bound Custom" layer, then counts
    ''' boundary values per range and reports shares and total length.
    ''' </summary>
    Private Sub btn_colorbound_Click(sender As Object, e As EventArgs) Handles btn_colorbound.Click

        Dim c1minr As Single
        Dim c1maxr As Single
        Dim c2minr As Single
        Dim c2maxr As Single
        Dim c3minr As Single
        Dim c3maxr As Single

        Dim c4minr As Single
        Dim c4maxr As Single
        Dim c5minr As Single
        Dim c5maxr As Single
        Dim c6minr As Single
        Dim c6maxr As Single

        Dim c1 As Single = 0
        Dim c2 As Single = 0
        Dim c3 As Single = 0
        Dim c4 As Single = 0
        Dim c5 As Single = 0
        Dim c6 As Single = 0

        Dim nbtot As Integer
        Dim rangemin As Single
        Dim intervalrange As Single

        ' Each level passes when its box is unchecked or all lower-numbered boxes are checked, so
        ' checked boxes must form a run starting at 1. Checking 1, 2 and 3 passes. Checking 1 and
        ' 3 fails at the third test because 2 is unchecked, and control falls to the message
        ' below. With no box checked every test passes and all labels show "-".
        If Not CB_colorbound6.Checked Or (CB_colorbound5.Checked And CB_colorbound4.Checked And CB_colorbound3.Checked And CB_colorbound2.Checked And CB_colorbound1.Checked) Then
            If Not CB_colorbound5.Checked Or (CB_colorbound4.Checked And CB_colorbound3.Checked And CB_colorbound2.Checked And CB_colorbound1.Checked) Then
                If Not CB_colorbound4.Checked Or (CB_colorbound3.Checked And CB_colorbound2.Checked And CB_colorbound1.Checked) Then
                    If Not CB_colorbound3.Checked Or (CB_colorbound2.Checked And CB_colorbound1.Checked) Then
                        If Not CB_colorbound2.Checked Or (CB_colorbound1.Checked) Then

                            ' The layer is rebuilt and shown before the statistics are computed.
                            create_layer_bound_custom(True)

                            ' The NUD values are degrees; converting them to radians lets them be
                            ' compared directly with ttheta below. For example, 15° becomes about
                            ' 0.2618 rad.
                            c1minr = NUD_colorboundmin1.Value * Math.PI / 180
                            c1maxr = NUD_colorboundmax1.Value * Math.PI / 180
                            c2minr = NUD_colorboundmin2.Value * Math.PI / 180
                            c2maxr = NUD_colorboundmax2.Value * Math.PI / 180
                            c3minr = NUD_colorboundmin3.Value * Math.PI / 180
                            c3maxr = NUD_colorboundmax3.Value * Math.PI / 180

                            c4minr = NUD_colorboundmin4.Value * Math.PI / 180
                            c4maxr = NUD_colorboundmax4.Value * Math.PI / 180
                            c5minr = NUD_colorboundmin5.Value * Math.PI / 180
                            c5maxr = NUD_colorboundmax5.Value * Math.PI / 180
                            c6minr = NUD_colorboundmin6.Value * Math.PI / 180
                            c6maxr = NUD_colorboundmax6.Value * Math.PI / 180

                            nbtot = 0


                            ' Each pixel contributes two values, columns 0 and 1 of ttheta, and
                            ' each is tested against every checked range on its own. Ranges are
                            ' half-open [min, max), so a value equal to max is not counted in that
                            ' range. Overlapping ranges count the same value once per range.
                            For i = 0 To lo_EBSD.nbpix - 1


                                If CB_colorbound1.Checked And lo_EBSD.ttheta(i, 0) >= c1minr And lo_EBSD.ttheta(i, 0) < c1maxr Then
                                    c1 = c1 + 1
                                End If
                                If CB_colorbound2.Checked And lo_EBSD.ttheta(i, 0) >= c2minr And lo_EBSD.ttheta(i, 0) < c2maxr Then
                                    c2 = c2 + 1
                                End If
                                If CB_colorbound3.Checked And lo_EBSD.ttheta(i, 0) >= c3minr And lo_EBSD.ttheta(i, 0) < c3maxr Then
                                    c3 = c3 + 1
                                End If
                                If CB_colorbound4.Checked And lo_EBSD.ttheta(i, 0) >= c4minr And lo_EBSD.ttheta(i, 0) < c4maxr Then
                                    c4 = c4 + 1
                                End If
                                If CB_colorbound5.Checked And lo_EBSD.ttheta(i, 0) >= c5minr And lo_EBSD.ttheta(i, 0) < c5maxr Then
                                    c5 = c5 + 1
                                End If
                                If CB_colorbound6.Checked And lo_EBSD.ttheta(i, 0) >= c6minr And lo_EBSD.ttheta(i, 0) < c6maxr Then
                                    c6 = c6 + 1
                                End If


                                If CB_colorbound1.Checked And lo_EBSD.ttheta(i, 1) >= c1minr And lo_EBSD.ttheta(i, 1) < c1maxr Then
                                    c1 = c1 + 1
                                End If
                                If CB_colorbound2.Checked And lo_EBSD.ttheta(i, 1) >= c2minr And lo_EBSD.ttheta(i, 1) < c2maxr Then
                                    c2 = c2 + 1
                                End If
                                If CB_colorbound3.Checked And lo_EBSD.ttheta(i, 1) >= c3minr And lo_EBSD.ttheta(i, 1) < c3maxr Then
                                    c3 = c3 + 1
                                End If
                                If CB_colorbound4.Checked And lo_EBSD.ttheta(i, 1) >= c4minr And lo_EBSD.ttheta(i, 1) < c4maxr Then
                                    c4 = c4 + 1
                                End If
                                If CB_colorbound5.Checked And lo_EBSD.ttheta(i, 1) >= c5minr And lo_EBSD.ttheta(i, 1) < c5maxr Then
                                    c5 = c5 + 1
                                End If
                                If CB_colorbound6.Checked And lo_EBSD.ttheta(i, 1) >= c6minr And lo_EBSD.ttheta(i, 1) < c6maxr Then
                                    c6 = c6 + 1
                                End If
                            Next

                            ' Percentages are shares of the boundaries counted in the checked
                            ' ranges, not of all boundaries. With c1 = 30 and c2 = 10, nbtot is
                            ' 40, giving 75% and 25%. If nothing falls in any checked range, nbtot
                            ' is 0 and every percentage stays 0.
                            nbtot = c1 + c2 + c3 + c4 + c5 + c6
                            If nbtot > 0 Then
                                c1 = c1 / nbtot * 100
                                c2 = c2 / nbtot * 100
                                c3 = c3 / nbtot * 100
                                c4 = c4 / nbtot * 100
                                c5 = c5 / nbtot * 100
                                c6 = c6 / nbtot * 100
                            End If
                            ' Reallocated with six entries, indices 0 to 5, on each run; ranges
                            ' left unchecked stay 0.
                            ReDim bound_pourcent(5)
                            bound_pourcent(0) = c1
                            bound_pourcent(1) = c2
                            bound_pourcent(2) = c3
                            bound_pourcent(3) = c4
                            bound_pourcent(4) = c5
                            bound_pourcent(5) = c6

                            ' Labels are reset to "-" first, so unchecked ranges show a dash
                            ' rather than a value from an earlier run.
                            lbl_bound1.Text = "-"
                            lbl_bound2.Text = "-"
                            lbl_bound3.Text = "-"
                            lbl_bound4.Text = "-"
                            lbl_bound5.Text = "-"
                            lbl_bound6.Text = "-"

                            If CB_colorbound1.Checked Then
                                lbl_bound1.Text = Math.Round(c1, 1).ToString & "%"
                            End If
                            If CB_colorbound2.Checked Then
                                lbl_bound2.Text = Math.Round(c2, 1).ToString & "%"
                            End If
                            If CB_colorbound3.Checked Then
                                lbl_bound3.Text = Math.Round(c3, 1).ToString & "%"
                            End If
                            If CB_colorbound4.Checked Then
                                lbl_bound4.Text = Math.Round(c4, 1).ToString & "%"
                            End If
                            If CB_colorbound5.Checked Then
                                lbl_bound5.Text = Math.Round(c5, 1).ToString & "%"
                            End If
                            If CB_colorbound6.Checked Then
                                lbl_bound6.Text = Math.Round(c6, 1).ToString & "%"
                            End If

                            ' nbtot is the raw count taken before the percentage division, so the
                            ' length is count times stepX: 40 values with stepX 0.5 give 20.
                            lbl_bound_tot.Text = "Tot. Boundaries Length (µm): " & Single_to_string_max(nbtot * lo_EBSD.stepX)

                            If CB_plot_disor_axes.Checked = True Then
                                aiguillageaxe = "boundcustomcolor"
                                DesoAxesProj.Show()
                                DesoAxesProj.initval()
                            End If
                            ' Leaving here after a successful run skips the warning below.
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        ' Reached only when the checked boxes leave a gap in the order 1 to 6.
        Dim mg As String = "Please don't skip a line, keep your values in the order of the disorientation"
        Dim a As Boolean = False
        Dim b As Boolean = False
        Dim md As MessageBox = New MessageBox(mg, a, b, "echec")
        Dim rps As DialogResult = md.ShowDialog()
        If rps = Windows.Forms.DialogResult.Yes Then

        ElseIf rps = Windows.Forms.DialogResult.No Then

        End If


    End Sub


    ''' <summary>
    ''' This rebuilds the "Bound Custom" layer at the scale chosen from the background width. PGB,
    ''' i_step and n_step are passed straight to draw_TALLAZA_custom, and toshow is passed to
    ''' CreateMyListView_layer.
    ''' </summary>
    Sub create_layer_bound_custom(toshow As Boolean, Optional PGB As Boolean = False, Optional i_step As Integer = 0, Optional n_step As Integer = 0)
        layer_scale = 4
        If PictureBox1.BackgroundImage.Width > 2000 Then layer_scale = 3
        If PictureBox1.BackgroundImage.Width > 3000 Then layer_scale = 2
        If PictureBox1.BackgroundImage.Width > 4000 Then layer_scale = 1

        ' The previous layer is removed from listlayer and released before replacement; ?. skips
        ' the release on the first call.
        listlayer.Remove(layer_TALLAZA_CUSTOM)
        layer_TALLAZA_CUSTOM?.libere()
        layer_TALLAZA_CUSTOM = New LAYER
        layer_TALLAZA_CUSTOM.nommap = "Bound Custom"
        list_layer_TALLAZA.Remove("Bound Custom")
        list_layer_TALLAZA.Add("Bound Custom")


        layer_TALLAZA_CUSTOM.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        layer_TALLAZA_CUSTOM.legraphic = Graphics.FromImage(layer_TALLAZA_CUSTOM.limage)

        If CB_Ex_1.Checked Or CB_Ex_2.Checked Or CB_Ex_3.Checked = True Then
            excludebound()
        End If

        ' The layer is re-added to listlayer only after drawing, so it appears once and last.
        draw_TALLAZA_custom(layer_TALLAZA_CUSTOM.legraphic, 0, 0, layer_scale, PGB, i_step, n_step)
        listlayer.Remove(layer_TALLAZA_CUSTOM)
        listlayer.Add(layer_TALLAZA_CUSTOM)
        CreateMyListView_layer(layer_TALLAZA_CUSTOM.nommap, toshow)

    End Sub
    ''' <summary>
    ''' This follows the same rebuild sequence as create_layer_bound_custom, but for the "Bound
    ''' Phases" layer drawn by draw_TALLAZA_phase.
    ''' </summary>
    Sub create_layer_TALLAZA_phase(toshow As Boolean, Optional PGB As Boolean = False, Optional i_step As Integer = 0, Optional n_step As Integer = 0)
        layer_scale = 4
        If PictureBox1.BackgroundImage.Width > 2000 Then layer_scale = 3
        If PictureBox1.BackgroundImage.Width > 3000 Then layer_scale = 2
        If PictureBox1.BackgroundImage.Width > 4000 Then layer_scale = 1

        listlayer.Remove(layer_TALLAZA_PHASE)
        layer_TALLAZA_PHASE?.libere()
        layer_TALLAZA_PHASE = New LAYER
        layer_TALLAZA_PHASE.nommap = "Bound Phases"
        list_layer_TALLAZA.Remove("Bound Phases")
        list_layer_TALLAZA.Add("Bound Phases")

        layer_TALLAZA_PHASE.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        layer_TALLAZA_PHASE.legraphic = Graphics.FromImage(layer_TALLAZA_PHASE.limage)

        ' excludebound is called before the draw here too, in the same order as for the other
        ' layers.
        If CB_Ex_1.Checked Or CB_Ex_2.Checked Or CB_Ex_3.Checked = True Then
            excludebound()
        End If

        draw_TALLAZA_phase(layer_TALLAZA_PHASE.legraphic, 0, 0, layer_scale, PGB, i_step, n_step)
        listlayer.Remove(layer_TALLAZA_PHASE)
        listlayer.Add(layer_TALLAZA_PHASE)
        CreateMyListView_layer(layer_TALLAZA_PHASE.nommap, toshow)


    End Sub

    ''' <summary>
    ''' Each value change, whether by scroll or set in code, calls superimp.
    ''' </summary>
    Private Sub TrackBar_superimposed_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar_superimposed.ValueChanged

        superimp()

    End Sub


    Private Sub TrackBar_superimposed_Scroll(sender As Object, e As EventArgs) Handles TrackBar_superimposed.Scroll

        ' Scroll updates only the label, e.g. value 40 shows "40%".
        LblOpacity.Text = TrackBar_superimposed.Value.ToString + "%"

    End Sub

    Private Sub TrackBar_superimposed_MouseUp(sender As Object, e As MouseEventArgs) Handles TrackBar_superimposed.MouseUp

    End Sub

    Private Sub Button24_Click(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' This handler and the ones below it only open other forms or call acturesult.
    ''' </summary>
    Private Sub Btn_report_Click(sender As Object, e As EventArgs) Handles btn_report.Click

        report_EBSD.Show()

    End Sub

    Private Sub ToolStripButton_3D_EBSDmap_Click(sender As Object, e As EventArgs) Handles ToolStripButton_3D_EBSDmap.Click

        Map3D.Show()


    End Sub


    Private Sub Label169_Click(sender As Object, e As EventArgs) Handles Label169.Click

        acturesult()


    End Sub

    Private Sub Btn_Crystal_Plasticity_Click(sender As Object, e As EventArgs) Handles btn_Crystal_Plasticity.Click

        Crystal_Plasticity_EBSD.Show()


    End Sub


End Class
