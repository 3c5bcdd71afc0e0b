' Handlers for the map window's toolstrip: rebuilding a gravity map, toggling the zoom lens,
' fitting the map to its panel, redrawing for legend and grid, marking extreme pixels and saving
' the rendered map to a file. They share currentmap, lo_EBSD and PictureBox1, and most redraws go
' through redraw(currentmap). Several handlers call reset_toolstrip_button on their own button
' before reading its Checked state.
Imports System.Drawing.Imaging
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    Private Sub btn_rescale_Click(sender As Object, e As EventArgs)
        ' For GND and DCL maps the whole nommap is compared; for other maps only its first six
        ' characters (or fewer, for a shorter name) are compared against the cases below.
        Select Case If(currentmap.nommap.StartsWith("GND") OrElse currentmap.nommap.StartsWith("DCL"), currentmap.nommap, currentmap.nommap.Substring(0, Math.Min(6, currentmap.nommap.Length))) 'on enleve le numero de la map si il y en a un avant d'afficher
            Case "GRAV_1"
                ' The old map is removed by its current reference, so this must happen before
                ' map_GRAV_1 is reassigned. Otherwise the discarded map would stay in listmap next
                ' to the new one.
                listmap.Remove(map_GRAV_1)
                map_GRAV_1 = New MAP
                listmap.Add(map_GRAV_1)
            ' Names from here to DCL33 match a case but take no action, so they do not reach the
            ' message. Only names that are not listed reach Case Else.
            Case "GRAV_2"
            Case "GRAV_3"
            Case "DIS_GR"
            Case "Custom"
            Case "DIS_AV"
            Case "BAND_C"
            Case "BAND_S"
            Case "M.A.D."
            Case "THER_E"
            Case "THER_C"
            Case "ELEC_R"
            Case "MECH_L"
            Case "PIEZ_E"
            Case "ELAS_S"
            Case "SCHMID"
            Case "GND11"
            Case "GND12"
            Case "GND13"
            Case "GND21"
            Case "GND22"
            Case "GND23"
            Case "GND31"
            Case "GND32"
            Case "GND33"
            Case "GNDnorm3D"
            Case "GNDtot3D"
            Case "GNDnorm"
            Case "GNDtot"
            Case "DCL13"
            Case "DCL23"
            Case "DCL33"
            Case Else
                MsgBox("Sorry I can Not rescale this map", MsgBoxStyle.Information, "A T E X - Info")
        End Select


    End Sub


    Private Sub ToolStripGlasses_Click(sender As Object, e As EventArgs) Handles ToolStripGlasses.Click
        reset_toolstrip_button(ToolStripGlasses)

        ' The lens visibility follows the button's Checked state as it stands after
        ' reset_toolstrip_button has run.
        If ToolStripGlasses.Checked = True Then
            pic_zoom.Visible = True
        Else
            pic_zoom.Visible = False

        End If
    End Sub

    Private Sub ToolStripBtnResize_Click(sender As Object, e As EventArgs) Handles ToolStripBtnResize.Click
        resize_lap_map()
    End Sub
    ''' <summary>
    ''' The zoom counter is reset before redraw, so the redraw runs at zoom level zero. The picture
    ''' box is then moved back to the panel's origin, which removes any earlier offset.
    ''' </summary>
    Sub resize_lap_map()
        PictureBox1.Width = Panel43.Width
        PictureBox1.Height = Panel43.Height
        nbzoomcount = 0 'on remet le zoom à Zero
        redraw(currentmap)
        PictureBox1.Location = New Point(0, 0)

    End Sub

    Private Sub PictureBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp

        ' Only in the custom-shape or custom-phase modes is lenumpointbouge set to -1 on release;
        ' in other modes it keeps its value.
        If CB_parti_custom_shape.Checked = True Or CB_custom_change_phases.Checked = True Then
            lenumpointbouge = -1
        End If

    End Sub

    ''' <summary>
    ''' Unchecks the measure, overlay and ellipse tools, then closes and disposes instantplot.
    ''' </summary>
    Private Sub ToolStripDrag_Click(sender As Object, e As EventArgs)
        ToolStripMeasure.Checked = False
        ToolStripBtnSuper.Checked = False
        ToolStripBtnEllipse.Checked = False

        instantplot.Close()
        instantplot.Dispose()

    End Sub

    Private Sub ToolStripBtnLegend_Click(sender As Object, e As EventArgs) Handles ToolStripBtnLegend.Click
        reset_toolstrip_button(ToolStripBtnLegend)
        redraw(currentmap)
    End Sub

    Private Sub ToolStripBtnGrid_Click(sender As Object, e As EventArgs) Handles ToolStripBtnGrid.Click

        redraw(currentmap)

    End Sub


    Private Sub ToolStripBtnCell_Click(sender As Object, e As EventArgs) Handles ToolStripBtnCell.Click
        Lattice3D.Show()
    End Sub

    Private Sub ToolStripBtnProj_Click(sender As Object, e As EventArgs) Handles ToolStripBtnProj.Click
        reset_toolstrip_button(ToolStripBtnProj)

        ' When projection is unchecked, both controls are forced to repaint.
        If ToolStripBtnProj.Checked = False Then
            PictureBox1.Refresh()
            Panel43.Refresh()

        End If
    End Sub


    ''' <summary>
    ''' A first pass finds the extreme values over pixels with Phase &gt; 0 only; a second pass
    ''' marks up to two pixels for each. For phased values 3, 5, 5, 1 this gives max 5 and min 1.
    ''' Because themax starts at 0, a map whose phased values are all negative keeps themax at 0.
    ''' </summary>
    Private Sub ToolStrip_btnshowmax_Click(sender As Object, e As EventArgs) Handles ToolStrip_btnshowmax.Click
        Dim themax As Single = 0
        Dim themin As Single = Single.MaxValue
        For i As Integer = 0 To lo_EBSD.NbpixX - 1
            For j As Integer = 0 To lo_EBSD.NbpixY - 1
                If themax < currentmap.lesdonneesdelamap(i, j) And lo_EBSD.Phase(i, j) > 0 Then
                    themax = currentmap.lesdonneesdelamap(i, j)

                End If
                If themin > currentmap.lesdonneesdelamap(i, j) And lo_EBSD.Phase(i, j) > 0 Then
                    themin = currentmap.lesdonneesdelamap(i, j)

                End If
            Next j
        Next i
        ' Equal extremes mean a flat map with nothing to mark; the handler exits whatever the
        ' dialog returns.
        If themin = themax Then

            Dim response As Windows.Forms.DialogResult = New MessageBox("No Maximum/Minimum For this Map", False, False, "info").ShowDialog()

            If response = Windows.Forms.DialogResult.Yes OrElse response = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                Exit Sub
            End If
        End If

        ' Maximum markers are a translucent white disc with an orange-red ring and cross; minimum
        ' markers use the same disc with a yellow-green ring and a single horizontal bar.
        Dim br1 As New SolidBrush(Color.FromArgb(96, 255, 255, 255))

        Dim brcross As New SolidBrush(Color.FromArgb(255, 255, 69, 0))
        Dim penmax As Pen = New Pen(Color.FromArgb(255, 255, 69, 0), 2)
        Dim penmaxcircle As Pen = New Pen(Color.FromArgb(255, 255, 69, 0), 2)

        Dim br2 As New SolidBrush(Color.FromArgb(96, 255, 255, 255))

        Dim brmin As New SolidBrush(Color.FromArgb(255, 255, 0, 0))
        Dim penmin As Pen = New Pen(Color.FromArgb(255, 173, 255, 47), 2)
        Dim penmincircle As Pen = New Pen(Color.FromArgb(255, 173, 255, 47), 2)


        Dim g As System.Drawing.Graphics
        ' CreateGraphics draws straight onto the control, so the marks are not part of the
        ' background image and disappear on the next repaint.
        g = PictureBox1.CreateGraphics
        Try
        Dim diametreind As Single = 24
        Dim coefzoom As Single
        ' The scale comes from the image's longer side. For an 800x400 image with NbpixX = 200,
        ' coefzoom is 4, so pixel (10, 5) is drawn centred at (40, 20) with a 24-pixel circle and
        ' arms 6 pixels long.
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            coefzoom = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            coefzoom = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        Dim nbmax As Integer = 0
        Dim nbmin As Integer = 0
        For i As Integer = 0 To lo_EBSD.NbpixX - 1
            For j As Integer = 0 To lo_EBSD.NbpixY - 1
                ' Pixels are scanned column by column (i outer), so the first two matches in that
                ' order are the ones marked.
                If nbmax < 2 Then
                    If currentmap.lesdonneesdelamap(i, j) = themax And lo_EBSD.Phase(i, j) > 0 Then
                        nbmax = nbmax + 1

                        g.FillEllipse(br1, i * coefzoom - diametreind / 2, j * coefzoom - diametreind / 2, diametreind, diametreind)
                        g.DrawEllipse(penmaxcircle, i * coefzoom - diametreind / 2, j * coefzoom - diametreind / 2, diametreind, diametreind)
                        g.DrawLine(penmax, i * coefzoom - diametreind / 4, j * coefzoom, i * coefzoom + diametreind / 4, j * coefzoom)
                        g.DrawLine(penmax, i * coefzoom, j * coefzoom - diametreind / 4, i * coefzoom, j * coefzoom + diametreind / 4)
                    End If
                End If
                If nbmin < 2 Then
                    If currentmap.lesdonneesdelamap(i, j) = themin And lo_EBSD.Phase(i, j) > 0 Then
                        nbmin = nbmin + 1

                        g.FillEllipse(br2, i * coefzoom - diametreind / 2, j * coefzoom - diametreind / 2, diametreind, diametreind)
                        g.DrawEllipse(penmincircle, i * coefzoom - diametreind / 2, j * coefzoom - diametreind / 2, diametreind, diametreind)
                        g.DrawLine(penmin, i * coefzoom - diametreind / 4, j * coefzoom, i * coefzoom + diametreind / 4, j * coefzoom)

                    End If
                End If
                ' Once both counts reach two, the sub exits early; the Finally block still runs.
                If nbmin = 2 And nbmax = 2 Then
                    Exit Sub
                End If
            Next j
        Next i

        Finally
            ' Every exit path, including the early Exit Sub, releases the Graphics object and all
            ' GDI brushes and pens.
            g.Dispose()
            br1.Dispose()
            brcross.Dispose()
            penmax.Dispose()
            penmaxcircle.Dispose()
            br2.Dispose()
            brmin.Dispose()
            penmin.Dispose()
            penmincircle.Dispose()
        End Try

    End Sub
    Private Sub ToolStripMeasure_Click(sender As Object, e As EventArgs) Handles ToolStripMeasure.Click
        reset_toolstrip_button(ToolStripMeasure)
        Cursor = Cursors.Default
    End Sub


    Private Sub ToolStripBtnSavePic_Click(sender As Object, e As EventArgs) Handles ToolStripBtnSavePic.Click
        savemapasimage()
    End Sub
    Private Sub ToolStripBtn_calc_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_calc.Click
        PROF_Fit_Param.Show()

    End Sub

    ''' <summary>
    ''' The format comes from the file's extension, compared without regard to case, so "Map.Png" is
    ''' saved as PNG. Any other extension, such as ".tif", keeps the JPEG default.
    ''' </summary>
    Private Sub savemapasimage()

        Dim savebmp As New SaveFileDialog
        savebmp.Title = "Save your BackgroundImage picture As...."
        savebmp.InitialDirectory = DirName_TORVATRO
        savebmp.Filter = "Png files (*.png)|*.png|Jpeg files (*.jpg)|*.jpg|Bitmap files (*.bmp)|*.bmp"

        If savebmp.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If savebmp.FileName <> String.Empty Then
                Dim typeiimage As ImageFormat = ImageFormat.Jpeg
                If savebmp.FileName.ToString.ToUpper.EndsWith("JPG") = True Then
                    typeiimage = ImageFormat.Jpeg
                ElseIf savebmp.FileName.ToString.ToUpper.EndsWith("BMP") = True Then
                    typeiimage = ImageFormat.Bmp
                ElseIf savebmp.FileName.ToString.ToUpper.EndsWith("PNG") = True Then
                    typeiimage = ImageFormat.Png
                End If
                ' The current map is rendered through savemapasclipboard2, which receives the
                ' dark-background and map-only checkbox states, and the image is then saved in the
                ' chosen format.
                Try
                    ' Any exception from building or saving the image is reported with its own
                    ' message, and nothing is written.
                    savemapasclipboard2(currentmap, False, CB_dark_background.Checked, CB_Map_Only.Checked, False).Save(savebmp.FileName, typeiimage)
                Catch ex As Exception
                    MsgBox("The image could not be saved: " & ex.Message, MsgBoxStyle.Information, "A T E X - Info")

                End Try


            End If
        End If

    End Sub


End Class
