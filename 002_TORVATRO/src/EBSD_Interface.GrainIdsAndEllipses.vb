' Builds and draws grain-level overlays on the EBSD map shown in PictureBox1: a high-resolution
' snapshot of a map, a supersampled bitmap layer of grain numbers and centre crosses, fitted
' ellipses for all grains, and the highlight of a single grain. The grain overlays read the shared
' grain arrays (XG, YG, GrSize, the ellipse axes and angle). plotgrainIDs, drawellipse and the
' info and neighbour handlers first run Grain_Detection when GrSize is still Nothing. Physical
' coordinates become image pixels by dividing the displayed image size by the cell count and the
' step. The toolbar handlers keep the drawing tools exclusive through reset_toolstrip_button, and
' the texture buttons prepare the ODF data before opening their forms and refreshing the texture
' labels.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Partial Public Class EBSD_Interface
    ''' <summary>
    ''' Renders lamap at export resolution by temporarily enlarging PictureBox1, letting
    ''' AutosizeImage_EBSDmap draw into it and copying the control with DrawToBitmap. The box is
    ''' then put back to the panel size and the current map is redrawn, so the caller gets the large
    ''' bitmap while the screen returns to its normal view.
    ''' </summary>
    Function savemap3D(lamap As MAP, fondblanc As Boolean) As Image

        ' Tamponimage is the same control as PictureBox1, not a copy, so every size change below
        ' acts on the visible box.
        Dim Tamponimage As PictureBox = PictureBox1

        ' The export resolution has a floor of 2000 pixels; larger values come from the numeric
        ' control.
        Resol_Export_EBSD = Math.Max(2000, NUD_min_reso_map.Value)


        ' Fits the longer side to the export resolution without ever shrinking: a 500 x 400
        ' background with 2000 gives min(4, 5) = 4 and a 2000 x 1600 capture, while a 3000 x 2500
        ' background keeps factor 1.
        Dim scale_image As Single = Math.Max(Math.Min(Resol_Export_EBSD / Tamponimage.BackgroundImage.Width, Resol_Export_EBSD / Tamponimage.BackgroundImage.Height), 1)
        Dim width_resize As Single = Tamponimage.BackgroundImage.Width * scale_image
        Dim height_resize As Single = Tamponimage.BackgroundImage.Height * scale_image

        Tamponimage.Width = width_resize
        Tamponimage.Height = height_resize

        Dim width_image As Integer = Tamponimage.Width
        Dim height_image As Integer = Tamponimage.Height
        ' The background is cleared so that only the image drawn by AutosizeImage_EBSDmap ends up
        ' in the capture.
        Tamponimage.BackgroundImage = Nothing


        ' The map is laid out with PictureBoxSizeMode.Normal on the enlarged box, and DrawToBitmap
        ' then copies that rendering into a 32-bit ARGB bitmap of the same size.
        AutosizeImage_EBSDmap(lamap.limage, Tamponimage, PictureBoxSizeMode.Normal)
        Dim resultatmap As New System.Drawing.Bitmap(width_image, height_image, Imaging.PixelFormat.Format32bppArgb)
        Tamponimage.DrawToBitmap(resultatmap, New System.Drawing.Rectangle(0, 0, width_image, height_image))

        ' Restores the box to fill Panel43, resets the zoom counter, redraws the current map and
        ' moves the box back to the panel origin, undoing the temporary enlargement.
        PictureBox1.Width = map_size_ini.Width
        PictureBox1.Height = map_size_ini.Height
        PictureBox1.Width = Panel43.Width
        PictureBox1.Height = Panel43.Height
        nbzoomcount = 0
        redraw(currentmap)
        PictureBox1.Location = New System.Drawing.Point(0, 0)


        savemap3D = resultatmap

    End Function

    Private Sub ToolStripButton_GRnumber_Click(sender As Object, e As EventArgs) Handles ToolStripButton_GRnumber.Click
        create_layer_grainID(True)
    End Sub
    ''' <summary>
    ''' Builds the "Grains ID" layer as a bitmap layer_scale times larger than the displayed map,
    ''' draws the labels into it, stores it in listlayer and lists it in the layer view, with toshow
    ''' passed through to CreateMyListView_layer.
    ''' </summary>
    Public Sub create_layer_grainID(toshow As Boolean)

        ' Supersampling falls as the map gets wider, which keeps the layer bitmap bounded: a 2500
        ' px wide map gets 3 (a 7500 px layer), a 4500 px map gets 1.
        layer_scale = 4
        If PictureBox1.BackgroundImage.Width > 2000 Then layer_scale = 3
        If PictureBox1.BackgroundImage.Width > 3000 Then layer_scale = 2
        If PictureBox1.BackgroundImage.Width > 4000 Then layer_scale = 1

        ' Drops the previous grain-ID layer before the field points at a new one; the second
        ' Remove just before Add keeps the new layer from being listed twice.
        listlayer.Remove(layer_grainID)


        layer_grainID = New LAYER
        layer_grainID.nommap = "Grains ID"
        layer_grainID.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, Imaging.PixelFormat.Format32bppArgb)
        layer_grainID.legraphic = Graphics.FromImage(layer_grainID.limage)

        ' plotgrainIDs flushes and disposes the Graphics it is given, so legraphic can no longer
        ' be drawn on once this returns.
        plotgrainIDs(layer_grainID.legraphic, 0, 0, layer_scale)

        listlayer.Remove(layer_grainID)
        listlayer.Add(layer_grainID)

        CreateMyListView_layer(layer_grainID.nommap, toshow)


    End Sub

    ''' <summary>
    ''' For each grain, draws a cross at its centre and its number beside it, on a surface scale
    ''' times larger than the displayed map. The label colour comes from the mean brightness of the
    ''' map cells under the label: dark text on bright areas, light text on dark ones. The Graphics
    ''' passed in is disposed at the end.
    ''' </summary>
    Public Sub plotgrainIDs(g As Graphics, pos_X As Single, pos_Y As Single, scale As Integer)

        ' Grain arrays are filled on demand; N_Step_G and I_Step_G are set to 5 and 0 during
        ' detection and set back to 0 afterwards.
        If GrSize Is Nothing Then
            Dim dgr As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            dgr.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If

        Dim font_grain As New Drawing.Font("Arial", 12, FontStyle.Bold)

        ' Pixels per physical unit on the layer: displayed width / cell count / step, times scale.
        ' For a 1000 px image, 200 cells, step 0.5 and scale 4 this gives 10 x 4 = 40.
        Dim invstep_X As Single = Me.PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX / lo_EBSD.stepX * scale
        Dim invstep_Y As Single = Me.PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY / lo_EBSD.stepY * scale

        Dim breversecolor As Color
        Dim maPenRGColor As New Pen(System.Drawing.Color.GreenYellow, 1)
        Dim maPenBlColor As New Pen(System.Drawing.Color.DodgerBlue, 1)
        Dim mabrushSRGColor As New SolidBrush(System.Drawing.Color.White)

        Dim grsizemin = Minifromarray1D(GrSize)
        Dim grsizemax = Maxifromarray1D(GrSize)

        ' Grains run from 1 to nbgrain, so the per-grain arrays are read from index 1.
        For igrain As Integer = 1 To nbgrain
            Dim localbrightness As Single = 0
            Dim countpix As Integer = 0

            Dim lacouleurdugrain As Color

            ' The label size grows with grain size in displayed pixels and is clamped to 8–24 pt.
            ' GrSize 20 at 10 px per unit gives 20 x 10 x 0.75 / 5 = 30, clamped to 24. This font
            ' only measures and places the label.
            Dim fontsize_g = CInt(GrSize(igrain) * invstep_X / scale * 12 / 16 / 5)
            If fontsize_g < 8 Then fontsize_g = 8
            If fontsize_g > 24 Then fontsize_g = 24
            font_grain.Dispose()
            font_grain = New Drawing.Font("Arial", fontsize_g, FontStyle.Bold)

            Dim ecart_text = 4 * scale
            Dim x_grain_barycentre = XG(igrain)
            Dim y_grain_barycentre = YG(igrain)

            ' When the HR_EBSD form is open and holds reference points, labels follow those points
            ' (cell indices times step) instead of the centroids; the form is accessed late-bound.
            Dim HR_EBSD_ouvert As Object = Application.OpenForms("HR_EBSD")
            If HR_EBSD_ouvert IsNot Nothing AndAlso HR_EBSD_ouvert.Grain_Ref_HREBSD IsNot Nothing Then
                x_grain_barycentre = HR_EBSD_ouvert.Grain_Ref_HREBSD(igrain).X * lo_EBSD.stepX
                y_grain_barycentre = HR_EBSD_ouvert.Grain_Ref_HREBSD(igrain).Y * lo_EBSD.stepY
            End If


            Dim textsize = g.MeasureString(igrain.ToString, font_grain)
            ' The label position is in displayed-image pixels, 4*scale to the right of the centre.
            ' When the label would pass the right or bottom edge, it moves to the left of or above
            ' the centre.
            Dim pos_x_text = (x_grain_barycentre * invstep_X + ecart_text) / scale
            Dim pos_y_text = (y_grain_barycentre * invstep_Y) / scale

            If (pos_x_text + textsize.Width > PictureBox1.BackgroundImage.Width) Then
                pos_x_text = (x_grain_barycentre * invstep_X - ecart_text) / scale - textsize.Width
            End If
            If (pos_y_text + textsize.Height > PictureBox1.BackgroundImage.Height) Then
                pos_y_text = (y_grain_barycentre * invstep_Y - ecart_text) / scale - textsize.Height
            End If

            ' Converts the label box back to map cell indices, clamped to the grid, and sums the
            ' luminance 0.3 R + 0.59 G + 0.11 B of the current map colours over those cells.
            For i = Math.Max(pos_x_text / PictureBox1.BackgroundImage.Width * lo_EBSD.NbpixX, 0) To Math.Min((pos_x_text + textsize.Width) / PictureBox1.BackgroundImage.Width * lo_EBSD.NbpixX, lo_EBSD.NbpixX - 1)
                For j = Math.Max(pos_y_text / PictureBox1.BackgroundImage.Height * lo_EBSD.NbpixY, 0) To Math.Min((pos_y_text + textsize.Height) / PictureBox1.BackgroundImage.Height * lo_EBSD.NbpixY, lo_EBSD.NbpixY - 1)
                    countpix = countpix + 1
                    lacouleurdugrain = currentmap.lescouleurdelamap(i, j)
                    localbrightness = localbrightness + (0.3 * lacouleurdugrain.R + 0.59 * lacouleurdugrain.G + 0.11 * lacouleurdugrain.B)
                Next
            Next

            ' A mean above 128 (mid-grey on a 0–255 scale) gives dark text, otherwise GhostWhite.
            ' If no cell was sampled, 0/0 is NaN, the test fails and GhostWhite is used.
            If (localbrightness / countpix) > 128 Then
                breversecolor = Color.FromArgb(255, 38, 46, 54)
            Else
                breversecolor = Color.GhostWhite
            End If

            ' The pen and brush are recreated for each grain with the chosen colour, and the
            ' previous ones are disposed first.
            maPenRGColor.Dispose()
            mabrushSRGColor.Dispose()
            maPenRGColor = New Pen(breversecolor, 2)
            mabrushSRGColor = New SolidBrush(breversecolor)


            Dim ecart = 4 * scale
            ' The drawn font is rescaled to layer pixels and clamped to 32–48, so it is larger
            ' than the font used for placement.
            fontsize_g = CInt(fontsize_g * invstep_X / scale)
            If fontsize_g < 32 Then fontsize_g = 32
            If fontsize_g > 48 Then fontsize_g = 48
            font_grain.Dispose()
            font_grain = New Drawing.Font("Arial", fontsize_g, FontStyle.Bold)

            ' The incoming pos_X and pos_Y are replaced by half a step in layer pixels, which
            ' shifts the marks from the cell corner to the cell centre.
            pos_X = lo_EBSD.stepX / 2 * invstep_X
            pos_Y = lo_EBSD.stepY / 2 * invstep_Y
            ' Each cross arm is 4*scale pixels long; the text position is multiplied back by scale
            ' to land on the layer.
            g.DrawLine(maPenRGColor, (x_grain_barycentre * invstep_X - ecart) + pos_X, (y_grain_barycentre * invstep_Y) + pos_Y, (x_grain_barycentre * invstep_X + ecart) + pos_X, (y_grain_barycentre * invstep_Y) + pos_Y)
            g.DrawLine(maPenRGColor, (x_grain_barycentre * invstep_X) + pos_X, (y_grain_barycentre * invstep_Y - ecart) + pos_Y, (x_grain_barycentre * invstep_X) + pos_X, (y_grain_barycentre * invstep_Y + ecart) + pos_Y)
            g.DrawString(igrain.ToString, font_grain, mabrushSRGColor, pos_x_text * scale + pos_X, pos_y_text * scale + pos_Y)

        Next
        font_grain.Dispose()
        maPenRGColor.Dispose()
        maPenBlColor.Dispose()
        mabrushSRGColor.Dispose()
        ' Because g is disposed here, the caller must not draw on it again.
        g.Flush()
        g.Dispose()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Draws directly onto the control's surface, so the ellipses are not kept in a layer and
    ''' vanish at the next repaint or redraw.
    ''' </summary>
    Private Sub ToolStripBtnEllipse_Click(sender As Object, e As EventArgs) Handles ToolStripBtnEllipse.Click
        Dim gr As System.Drawing.Graphics
        gr = PictureBox1.CreateGraphics
        drawellipse(gr, 0, 0)
        gr.Dispose()

    End Sub

    ''' <summary>
    ''' With ToolStripBtnEllipse checked, redraws the map and overlays each grain's centre cross
    ''' and, when the fit is usable, its fitted ellipse. When unchecked it only redraws the map,
    ''' which removes them. The other grain tools are unchecked first.
    ''' </summary>
    Public Sub drawellipse(g As Graphics, pos_X As Single, pos_Y As Single)

        ToolStripBtnInfoGrain.Checked = False
        ToolStripMeasure.Checked = False
        ToolStripBtnSuper.Checked = False

        ToolStripBtnNeigh.Checked = False


        Me.Cursor = Cursors.Default
        If GrSize Is Nothing Then
            Dim dgr As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            dgr.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If


        If ToolStripBtnEllipse.Checked Then

            Me.Cursor = Cursors.WaitCursor
            redraw(currentmap)
            Dim width_image As Integer = PictureBox1.BackgroundImage.Width
            Dim height_image As Integer = PictureBox1.BackgroundImage.Height
            ' Pixels per physical unit on the displayed image, without the layer supersampling
            ' used in plotgrainIDs.
            Dim invstep_X As Single = Me.PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX / lo_EBSD.stepX
            Dim invstep_Y As Single = Me.PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY / lo_EBSD.stepY

            Dim maBrushTranslucideToFill As New SolidBrush(System.Drawing.Color.FromArgb(96, 173, 255, 47))
            Dim maBrushFindGrain As New SolidBrush(System.Drawing.Color.Red)
            Dim maPenSGreenYellow As New Pen(System.Drawing.Color.GreenYellow, 2)
            Dim maPenSDodgerBlue As New Pen(System.Drawing.Color.GreenYellow, 2)
            Dim maPenFindGrain As New Pen(System.Drawing.Color.Red, 2)
            Dim GrandAxe As Single
            Dim PetitAxe As Single
            Dim AngEll As Single
            Dim EllError As Integer

            For igrain As Integer = 1 To nbgrain
                GrandAxe = GrGrandAxe(igrain)
                PetitAxe = GrpetitAxe(igrain)
                AngEll = GrEllAngle(igrain)
                EllError = GrEllError(igrain)
                ' The stored angle is mirrored as 180 minus it before use; for example 30 becomes
                ' 150.
                AngEll = 180 - AngEll
                ' A green-yellow cross marks grains with both axes nonzero; a red cross marks
                ' grains whose fit gave a zero axis.
                If GrandAxe <> 0 And PetitAxe <> 0 Then
                    g.DrawLine(maPenSGreenYellow, XG(igrain) * invstep_X - 5 + pos_X, YG(igrain) * invstep_Y + pos_Y, XG(igrain) * invstep_X + 5 + pos_X, YG(igrain) * invstep_Y + pos_Y)
                    g.DrawLine(maPenSGreenYellow, XG(igrain) * invstep_X + pos_X, YG(igrain) * invstep_Y - 5 + pos_Y, XG(igrain) * invstep_X + pos_X, YG(igrain) * invstep_Y + 5 + pos_Y)
                Else
                    g.DrawLine(maPenFindGrain, XG(igrain) * invstep_X - 5 + pos_Y, YG(igrain) * invstep_Y + pos_Y, XG(igrain) * invstep_X + 5 + pos_Y, YG(igrain) * invstep_Y + pos_Y)
                    g.DrawLine(maPenFindGrain, XG(igrain) * invstep_X + pos_Y, YG(igrain) * invstep_Y - 5 + pos_Y, XG(igrain) * invstep_X + pos_Y, YG(igrain) * invstep_Y + 5 + pos_Y)

                End If
                ' An ellipse is traced only when the fit reported no error and no value is
                ' infinite. Any exception is swallowed, so one bad grain does not stop the loop.
                If EllError = 0 And Not (Single.IsInfinity(GrandAxe) Or Single.IsInfinity(PetitAxe) Or Single.IsInfinity(AngEll)) Then
                    Try
                        ' idem qu'avant, mais avec un angle modifié :
                        If (GrandAxe / PetitAxe > 100 Or PetitAxe / GrandAxe > 100 Or (GrandAxe = 0 Or PetitAxe = 0)) Then Exit Try ' Grains 1 * 1 px
                        ' The outline is sampled at 601 angles from 0 to 2π in steps of π/300, so
                        ' it closes on itself. Points are built axis-aligned around the centre,
                        ' rotated about the origin, then shifted by the centre minus its own
                        ' rotated image (xo1, yo1), which amounts to a rotation about the centre.
                        Dim cosa As Single = Math.Cos(AngEll * Math.PI / 180)
                        Dim sina As Single = Math.Sin(AngEll * Math.PI / 180)
                        Dim xo1 As Single
                        Dim yo1 As Single
                        xo1 = XG(igrain) * cosa - YG(igrain) * sina
                        yo1 = XG(igrain) * sina + YG(igrain) * cosa
                        Dim teta1 As Single
                        Dim x1 As Single
                        Dim y1 As Single
                        Dim xp1 As Single
                        Dim yp1 As Single
                        Dim xp2 As Single
                        Dim yp2 As Single
                        For i = 0 To 600
                            teta1 = i * Math.PI / 300
                            x1 = XG(igrain) + GrandAxe * Math.Cos(teta1)
                            y1 = YG(igrain) + PetitAxe * Math.Sin(teta1)
                            xp1 = x1 * cosa - y1 * sina + XG(igrain) - xo1
                            yp1 = x1 * sina + y1 * cosa + YG(igrain) - yo1

                            xp1 = xp1 * invstep_X
                            yp1 = yp1 * invstep_Y
                            ' Each point is joined to the previous one, so the first point only
                            ' seeds xp2 and yp2; coordinates are converted to whole pixels by the
                            ' Point constructor.
                            If i > 0 Then g.DrawLine(maPenSDodgerBlue, New System.Drawing.Point(xp1 + pos_X, yp1 + pos_Y), New System.Drawing.Point(xp2 + pos_X, yp2 + pos_Y))
                            xp2 = xp1
                            yp2 = yp1
                        Next i
                    Catch ex As Exception
                    End Try
                End If
            Next
            maBrushTranslucideToFill.Dispose()
            maBrushFindGrain.Dispose()
            maPenSGreenYellow.Dispose()
            maPenSDodgerBlue.Dispose()
            maPenFindGrain.Dispose()
            Me.Cursor = Cursors.Default
        Else
            redraw(currentmap)
        End If

        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Makes the toolbar tools exclusive: every tool other than the one passed (compared by Name)
    ''' is unchecked. Then the effects of the new state are applied (highlight colour, zoom lens,
    ''' superimposition controls, refresh), and both grain-picking modes and their lists are
    ''' cleared. The passed button's own Checked state is left unchanged.
    ''' </summary>
    Private Sub reset_toolstrip_button(letoolstrip_selected As Windows.Forms.ToolStripButton)
        ' instantplot is closed and disposed on every tool change.
        instantplot.Close()
        instantplot.Dispose()
        If letoolstrip_selected.Name <> "ToolStripGlasses" Then
            ToolStripGlasses.Checked = False
        End If

        ' Unchecking ToolStripBtnSuper raises its CheckStateChanged handler when the state
        ' actually changes, and that handler runs the same overlay-off steps as below.
        If letoolstrip_selected.Name <> "ToolStripBtnSuper" Then
            ToolStripBtnSuper.Checked = False
        End If

        If letoolstrip_selected.Name <> "ToolStripMeasure" Then
            ToolStripMeasure.Checked = False
        End If

        If letoolstrip_selected.Name <> "ToolStripBtnCell" Then
            ToolStripBtnCell.Checked = False
        End If

        If letoolstrip_selected.Name <> "ToolStripBtnProj" Then
            ToolStripBtnProj.Checked = False
        End If

        If letoolstrip_selected.Name <> "ToolStripBtnInfoGrain" Then
            ToolStripBtnInfoGrain.Checked = False
        End If

        If letoolstrip_selected.Name <> "ToolStripBtnNeigh" Then
            ToolStripBtnNeigh.Checked = False
        End If

        If letoolstrip_selected.Name <> "ToolStripBtnEllipse" Then
            ToolStripBtnEllipse.Checked = False
        End If
        If letoolstrip_selected.Name <> "ToolStripBtnIsolignes" Then
            ToolStripBtnIsolignes.Checked = False
        End If

        If letoolstrip_selected.Name <> "ToolStripButton_TALLAZA" Then
            ToolStripButton_TALLAZA.Checked = False
        End If

        If letoolstrip_selected.Checked = True Then
            letoolstrip_selected.BackColor = Color.FromArgb(255, Color.GreenYellow.R, Color.GreenYellow.G, Color.GreenYellow.B)
        Else
            letoolstrip_selected.BackColor = Color.FromArgb(255, System.Drawing.Color.FromArgb(255, 38, 46, 54))
        End If

        ' Selecting neighbour mode also checks ToolStripBtnInfoGrain.
        If ToolStripBtnNeigh.Checked Then
            ToolStripBtnInfoGrain.Checked = True
        End If

        If ToolStripGlasses.Checked Then
            pic_zoom.Visible = True
        Else
            pic_zoom.Visible = False
        End If

        ' Overlay off clears PictureBox1.Image, hides and zeroes the opacity slider and shows the
        ' legend. Overlay on shows the slider at 25% and hides the legend.
        If ToolStripBtnSuper.Checked = False Then
            PictureBox1.Image = Nothing
            TrackBar_superimposed.Visible = False
            LblOpacity.Visible = False
            TrackBar_superimposed.Value = 0
            LblOpacity.Text = TrackBar_superimposed.Value.ToString + "%"
            PB_legende.Visible = True
            redraw(currentmap)
        Else
            TrackBar_superimposed.Visible = True
            LblOpacity.Visible = True
            TrackBar_superimposed.Value = 25
            LblOpacity.Text = TrackBar_superimposed.Value.ToString + "%"
            PB_legende.Visible = False
        End If

        ' The picture is not refreshed while the projection tool is active.
        If ToolStripBtnProj.Checked = False Then
            PictureBox1.Refresh()
            Panel43.Refresh()
        End If

        ' Both pick and remove modes are cleared, their buttons go back to the idle colour, and
        ' the picked-grain lists are emptied.
        pickgrain_parti_flag = False
        removegrain_parti_flag = False
        btn_parti_removegrains.BackColor = System.Drawing.Color.FromArgb(255, 43, 51, 59)
        btn_parti_pickgrains.BackColor = System.Drawing.Color.FromArgb(255, 43, 51, 59)

        removegrain_parti_flag_rem = False
        pickgrain_parti_flag_rem = False
        btn_parti_removegrains.BackColor = System.Drawing.Color.FromArgb(255, 43, 51, 59)
        btn_parti_pickgrains.BackColor = System.Drawing.Color.FromArgb(255, 43, 51, 59)
        pickedgrlist.Clear()
        pickedgrlist_rem.Clear()
        If pickedgrlist.Count > 0 Then Draw_Grains_In_List(pickedgrlist)
        If pickedgrlist_rem.Count > 0 Then Draw_Grains_In_List(pickedgrlist_rem)

    End Sub

    ''' <summary>
    ''' Grain info mode resets the other tools, makes sure grain data exist, hides the info label
    ''' and redraws the map to clear earlier marks.
    ''' </summary>
    Private Sub ToolStripBtnInfoGrain_Click(sender As Object, e As EventArgs) Handles ToolStripBtnInfoGrain.Click
        reset_toolstrip_button(ToolStripBtnInfoGrain)
        Me.Cursor = Cursors.Default
        If GrSize Is Nothing Then
            Dim dgr As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            dgr.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If
        lblGrInfo.Visible = False
        redraw(currentmap)

    End Sub

    ''' <summary>
    ''' reset_toolstrip_button also checks the info tool when this one is on; grain detection runs
    ''' here if the grain arrays are still empty.
    ''' </summary>
    Private Sub ToolStripBtnNeigh_Click(sender As Object, e As EventArgs) Handles ToolStripBtnNeigh.Click
        reset_toolstrip_button(ToolStripBtnNeigh)
        If GrSize Is Nothing Then
            Dim dgr As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            dgr.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If
    End Sub

    ''' <summary>
    ''' After resetting the other tools, applies the overlay state for the button's current Checked
    ''' value; the same steps also run from CheckStateChanged.
    ''' </summary>
    Private Sub ToolStripBtnSuper_Click(sender As Object, e As EventArgs) Handles ToolStripBtnSuper.Click

        reset_toolstrip_button(ToolStripBtnSuper)

        If ToolStripBtnSuper.Checked = False Then

            PictureBox1.Image = Nothing
            TrackBar_superimposed.Visible = False
            LblOpacity.Visible = False
            TrackBar_superimposed.Value = 0
            LblOpacity.Text = TrackBar_superimposed.Value.ToString + "%"
            PB_legende.Visible = True
            redraw(currentmap)
        Else

            TrackBar_superimposed.Visible = True
            LblOpacity.Visible = True
            TrackBar_superimposed.Value = 25
            LblOpacity.Text = TrackBar_superimposed.Value.ToString + "%"
            PB_legende.Visible = False

        End If
    End Sub

    Private Sub ToolStripBtnSuper_CheckStateChanged(sender As Object, e As EventArgs) Handles ToolStripBtnSuper.CheckStateChanged

        If ToolStripBtnSuper.Checked = False Then

            PictureBox1.Image = Nothing
            TrackBar_superimposed.Visible = False
            LblOpacity.Visible = False
            TrackBar_superimposed.Value = 0
            LblOpacity.Text = TrackBar_superimposed.Value.ToString + "%"
            PB_legende.Visible = True
            redraw(currentmap)
        Else

            TrackBar_superimposed.Visible = True
            LblOpacity.Visible = True
            TrackBar_superimposed.Value = 25
            LblOpacity.Text = TrackBar_superimposed.Value.ToString + "%"
            PB_legende.Visible = False

        End If
    End Sub


    ''' <summary>
    ''' Highlights one grain on screen: fills every cell whose igrain equals legrain with
    ''' translucent green, then draws a cross at its centre and its fitted ellipse. Drawing goes
    ''' directly to the control surface, and any exception silently abandons the rest.
    ''' </summary>
    Private Sub colorlegrain(legrain As Integer)

        Try
            Dim GrandAxe As Single
            Dim PetitAxe As Single
            Dim AngEll As Single
            Dim EllError As Integer

            ' maxfactor is pixels per cell along the image's longer side, then per physical unit:
            ' an 800 x 600 image of 400 cells with step 0.25 gives 2 / 0.25 = 8. The same factor
            ' serves both axes.
            Dim maxfactor As Single
            If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
                maxfactor = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
            Else
                maxfactor = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
            End If
            maxfactor = maxfactor / lo_EBSD.stepX

            Dim ix = x1 / maxfactor
            Dim iy = y1 / maxfactor
            Dim i As Integer = Int(ix / lo_EBSD.stepX)
            Dim j As Integer = Int(iy / lo_EBSD.stepY)

            Dim maBrushTranslucideToFill As New SolidBrush(System.Drawing.Color.FromArgb(96, 173, 255, 47))
            Dim maBrushFindGrain As New SolidBrush(System.Drawing.Color.Red)
            Dim maPenSGreenYellow As New Pen(System.Drawing.Color.GreenYellow, 2)
            Dim maPenSDodgerBlue As New Pen(System.Drawing.Color.GreenYellow, 2)

            Dim g As Graphics
            g = PictureBox1.CreateGraphics
            g.InterpolationMode = InterpolationMode.NearestNeighbor
            g.PixelOffsetMode = PixelOffsetMode.HighQuality
            Dim pixelmaculecount As Integer = 0
            Dim grain_complet As Boolean = False
            ' The grid scan stops early once the number of filled cells reaches NbPixInGrain for
            ' the grain. The inner Exit For leaves only the j loop, so the flag is what ends the i
            ' loop.
            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1

                    If igrain(i, j) = legrain Then
                        pixelmaculecount = pixelmaculecount + 1
                        g.FillRectangle(maBrushTranslucideToFill, i * maxfactor * lo_EBSD.stepX, j * maxfactor * lo_EBSD.stepY, lo_EBSD.stepX * maxfactor, lo_EBSD.stepY * maxfactor)
                        If pixelmaculecount = NbPixInGrain(legrain) Then
                            grain_complet = True
                            Exit For
                        End If
                    End If
                Next
                If grain_complet Then Exit For
            Next

            g.DrawLine(maPenSGreenYellow, XG(legrain) * maxfactor - 5, YG(legrain) * maxfactor, (XG(legrain) * maxfactor + 5), YG(legrain) * maxfactor)
            g.DrawLine(maPenSGreenYellow, XG(legrain) * maxfactor, YG(legrain) * maxfactor - 5, XG(legrain) * maxfactor, YG(legrain) * maxfactor + 5)

            GrandAxe = GrGrandAxe(legrain)
            PetitAxe = GrpetitAxe(legrain)
            AngEll = GrEllAngle(legrain)
            EllError = GrEllError(legrain)
            ' Uses the same mirrored angle and centre rotation as drawellipse, here without the
            ' axis-ratio check and without a position offset.
            AngEll = 180 - AngEll

            If EllError = 0 And Not (Single.IsInfinity(GrandAxe) Or Single.IsInfinity(PetitAxe) Or Single.IsInfinity(AngEll)) Then
                ' idem qu'avant, mais avec un angle modifié :
                Dim cosa As Single = Math.Cos(AngEll * Math.PI / 180)
                Dim sina As Single = Math.Sin(AngEll * Math.PI / 180)
                Dim xo1 As Single
                Dim yo1 As Single
                xo1 = XG(legrain) * cosa - YG(legrain) * sina
                yo1 = XG(legrain) * sina + YG(legrain) * cosa
                Dim teta1 As Single
                Dim x1 As Single
                Dim y1 As Single
                Dim xp1 As Single
                Dim yp1 As Single
                Dim xp2 As Single
                Dim yp2 As Single
                For i = 0 To 600
                    teta1 = i * Math.PI / 300
                    x1 = XG(legrain) + GrandAxe * Math.Cos(teta1)
                    y1 = YG(legrain) + PetitAxe * Math.Sin(teta1)
                    xp1 = x1 * cosa - y1 * sina + XG(legrain) - xo1
                    yp1 = x1 * sina + y1 * cosa + YG(legrain) - yo1
                    xp1 = xp1 * maxfactor
                    yp1 = yp1 * maxfactor
                    If i > 0 Then g.DrawLine(maPenSDodgerBlue, New System.Drawing.Point(xp1, yp1), New System.Drawing.Point(xp2, yp2))
                    xp2 = xp1
                    yp2 = yp1
                Next i
            End If

            maBrushTranslucideToFill.Dispose()
            maBrushFindGrain.Dispose()
            maPenSGreenYellow.Dispose()
            maPenSDodgerBlue.Dispose()
            g.Dispose()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub btn_noisered_Click(sender As Object, e As EventArgs) Handles btn_noisered.Click

        ' The progress bar is started before the noise form is opened and ended after Show
        ' returns.
        debut_PGB("Plotting IPF", 0, 0)
        EBSD_Corrections_noise.Show()
        fin_PGB()
    End Sub

    Private Sub btn_noiseadv_Click(sender As Object, e As EventArgs) Handles btn_noiseadv.Click

        ' The message is informational only; the answer changes nothing that follows, and the
        ' noise form opens either way.
        Dim sp_Question As String = "This Function Is Not yet ready, sorry"
        Dim answer As DialogResult
        Dim askagain As Boolean = False
        Dim skip As Boolean = False
        answer = New MessageBox(sp_Question, askagain, skip, "info").ShowDialog
        If answer = DialogResult.Yes Then
        ElseIf answer = DialogResult.No Then
        End If

        EBSD_Corrections_noise.Show()
    End Sub

    Private Sub btn_PolFig_Click(sender As Object, e As EventArgs) Handles btn_PolFig.Click

        ' The form is closed first so that Show opens it again after Read_Param_CLMN("texture")
        ' and Prepare_data_CLM have run; the texture labels are refreshed afterwards.
        Pole_Figures.Close()
        ODF_CLMN.Read_Param_CLMN("texture")
        ODF_CLMN.Prepare_data_CLM()
        Pole_Figures.Show()
        actualise_results_texture()

    End Sub

    Private Sub btn_Sections_Click(sender As Object, e As EventArgs) Handles btn_Sections.Click


        ' Same sequence as the pole-figure button, for the Euler sections form.
        Euler_Sections.Close()
        ODF_CLMN.Read_Param_CLMN("texture")
        ODF_CLMN.Prepare_data_CLM()
        Euler_Sections.Show()
        actualise_results_texture()


    End Sub

    Private Sub btn_IPFs_Click(sender As Object, e As EventArgs) Handles btn_IPFs.Click
        ' Same sequence as the pole-figure button, for the IPF form.
        IPF.Close()
        ODF_CLMN.Read_Param_CLMN("texture")
        ODF_CLMN.Prepare_data_CLM()
        IPF.Show()
        actualise_results_texture()


    End Sub

    ''' <summary>
    ''' Fills the texture labels from the ODF held by Lo_xipf_trace. Maximum and minimum intensity
    ''' are shown to 2 decimals and the texture index to 3. The phase lattice is shown as a - b - c
    ''' | alpha - beta - gamma, each to 3 decimals.
    ''' </summary>
    Public Sub actualise_results_texture()

        Dim la As CLMN = Lo_xipf_trace.l_ODF

        ' Values below -1000 are treated as not computed and shown as N/A.
        If la.Fdeg_Max < -1000 Then
            Lbl_Fdeg_Max.Text = "Maximum Intensity: N/A"
        Else
            Lbl_Fdeg_Max.Text = "Maximum Intensity: " & Math.Round(la.Fdeg_Max, 2).ToString
        End If

        If la.Fdeg_Min < -1000 Then
            Lbl_Fdeg_Min.Text = "Minimum Intensity: N/A"
        Else
            Lbl_Fdeg_Min.Text = "Minimum Intensity: " & Math.Round(la.Fdeg_Min, 2).ToString
        End If

        lbl_Texture_Index.Text = "Texture Index: " & Math.Round(la.Texture_Index, 3).ToString
        Lbl__CLMN_Phase.Text = "Phase: " & Math.Round(la.la_phase.latt_a, 3).ToString & " - " & Math.Round(la.la_phase.Latt_b, 3).ToString & " - " & Math.Round(la.la_phase.latt_c, 3).ToString & " | " & Math.Round(la.la_phase.latt_al, 3).ToString & " - " & Math.Round(la.la_phase.latt_be, 3).ToString & " - " & Math.Round(la.la_phase.latt_ga, 3).ToString

        ' Only clears the local variable.
        la = Nothing


    End Sub

End Class
