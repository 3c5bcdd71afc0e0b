' Draws on a Graphics surface the EBSD boundary segments whose misorientation angle lies in a
' chosen range and whose misorientation axis lies within a tolerance of a given crystal direction,
' colouring each segment by its angle through the TALLAZA colorbar. Each indexed pixel is tested
' against two neighbours. Slot 0 is the pixel at i+1, drawn as a vertical edge, and slot 1 is the
' pixel at j+1, drawn as a horizontal edge. Matches are flagged in flagboundparD and
' flagboundparG, and those flags are counted against every boundary in the form's angle range to
' give the percentage label. An optional legend adds a gradient bar and a histogram of the drawn
' angles.
Imports Accord.Imaging.Filters
Imports System.IO

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' scale multiplies every drawn coordinate. minbound and maxbound arrive in degrees, and ax_u,
    ''' ax_v, ax_w give the direction tested against each misorientation axis, with ax_tol in
    ''' degrees.
    ''' </summary>
    Private Sub draw_TALLAZA_Parti(ByVal g As Graphics, ByVal pos_X As Single, ByVal pos_Y As Single, ByVal scale As Integer, minbound As Single, maxbound As Single, ax_u As Single, ax_v As Single, ax_w As Single, ax_tol As Single)

        Me.Cursor = Cursors.WaitCursor

        Dim ratio As Single

        ' ratio is screen pixels per map cell, taken from the larger image side. For example, an
        ' 800x600 image with NbpixX 200 gives 4, and scale 2 makes it 8.
        If ((Me.PictureBox1.BackgroundImage.Width > Me.PictureBox1.BackgroundImage.Height)) Then
            ratio = Me.PictureBox1.BackgroundImage.Width / (lo_EBSD.NbpixX)
        Else
            ratio = Me.PictureBox1.BackgroundImage.Height / (lo_EBSD.NbpixY)
        End If

        ratio = ratio * scale

        Dim size_sym_triple As Single = CSng(((Me.PictureBox1.BackgroundImage.Width / Math.Sqrt(nbgrain)) / 8) * scale * CDbl(Me.NUD_triple_size.Value))
        Dim minb As Single = (CSng((CDbl(Me.NUD_MinBoundAngle.Value) * Math.PI) / 180.0#))
        Dim maxb As Single = (CSng((CDbl(Me.NUD_MaxBoundAngle.Value) * Math.PI) / 180.0#))

        Dim ii As Integer
        ' Line width is half a cell, capped at 12: ratio 8 gives 4 and ratio 30 gives 12. The
        ' custom-thickness option replaces it with the user value.
        Dim sizebound As Single = Math.Min(ratio / 2, 12)
        If (Me.RB_TALLAZA_CUSTOM_THICKNESS.Checked = True) Then
            sizebound = CSng(Me.NUD_sizebound.Value)
        End If
        Dim pen = New Pen(Color.FromArgb(255, 255, 0, 0), sizebound)
        Dim x0, y0, x1, y1, xx As Single
        Dim ColorGB As Color
        Dim colorbar_custom() As Color = Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type).couleurs
        Dim intervals_custom() As Single = Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type).intervals
        ' Converted to radians because ttheta is compared in radians below. The legend converts
        ' back to degrees for its labels.
        minbound = (CSng((CDbl(minbound) * Math.PI) / 180.0#))
        maxbound = (CSng((CDbl(maxbound) * Math.PI) / 180.0#))
        Dim p As Single

        ' Working copies of the axis are reset for every pixel, since the hexagonal conversion and
        ' the normalisation overwrite them.
        Dim ax_u0 As Single = ax_u
        Dim ax_v0 As Single = ax_v
        Dim ax_w0 As Single = ax_w
        Dim ref1(2) As Single
        Dim ref2(2) As Single

        ' Fresh flag arrays on every call, so flags from an earlier drawing never leak into the
        ' count. Both are indexed by ii = j*NbpixX + i.
        flagboundparG = New Boolean((lo_EBSD.nbpix) - 1) {}
        flagboundparD = New Boolean((lo_EBSD.nbpix) - 1) {}
        colorbar_custom = Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type).couleurs
        intervals_custom = Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type).intervals
        Dim nbd As Single = 0
        Dim nbt As Single = 0
        ' Holds the angle of each boundary actually drawn, per pixel and slot, and stays zero
        ' elsewhere. The histogram in the legend is built from it.
        Dim tablocal(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 1) As Single

        For i As Integer = 0 To ((lo_EBSD.NbpixX) - 1)
            For j As Integer = 0 To ((lo_EBSD.NbpixY) - 1)

                ' Row-major index into the per-pixel tables. With NbpixX 200, i=5 and j=3 give
                ' 605.
                ii = j * lo_EBSD.NbpixX + i
                ' Pixels with phase 0 are skipped entirely, so they draw nothing and never set a
                ' flag.
                If Not (lo_EBSD.Phase(i, j) = 0.0#) Then

                    ax_u0 = ax_u
                    ax_v0 = ax_v
                    ax_w0 = ax_w

                    ' For hexagonal phases the direction is first converted to three-index
                    ' Cartesian form using that phase and the x-in-a option. Other symmetries use
                    ' the components as given.
                    If (CStr(lo_EBSD.LesSyms(lo_EBSD.Phase(i, j) - 1)) = "Hexagonal") Then
                        Dim vector As vecteur = HEXAGONAL_direction_MB4_to_M3(ax_u0, ax_v0, ax_w0, lo_EBSD.les_phases(CInt(Math.Round(lo_EBSD.Phase(i, j) - 1))), Me.RB_x_in_a.Checked)
                        ax_u0 = vector.X
                        ax_v0 = vector.Y
                        ax_w0 = vector.Z
                    End If
                    ' Normalised so that its dot product with the unit misorientation axis is a
                    ' cosine. A zero direction gives NaN components, so no angle test passes.
                    p = CSng((CSng(Math.Sqrt((ax_u0 * ax_u0) + (ax_v0 * ax_v0) + (ax_w0 * ax_w0)))))
                    ax_u0 = ax_u0 / p
                    ax_v0 = ax_v0 / p
                    ax_w0 = ax_w0 / p
                    Dim ax3D(2) As Single
                    Dim mm(2) As Single

                    mm(0) = ax_u0
                    mm(1) = ax_v0
                    mm(2) = ax_w0

                    Dim nbsym1 As Integer = lo_EBSD.LesMatSyms(CInt(Math.Round(lo_EBSD.Phase(i, j) - 1))).Rows.Count
                    Dim bo As Boolean = False
                    Dim bg As Boolean = False
                    ' Bounds are strict here, so a boundary exactly at the minimum or maximum is
                    ' never drawn.
                    If ((lo_EBSD.ttheta(ii, 0) > minbound) And (lo_EBSD.ttheta(ii, 0) < maxbound)) Then
                        ' The right-hand neighbour must lie inside the map.
                        If ((i + 1 < lo_EBSD.NbpixX) AndAlso (Not (lo_EBSD.Phase(i + 1, j) = 0) Or Not (lo_EBSD.Phase(i, j) = 0))) Then
                            ' The stored misorientation axis is normalised in place, which changes
                            ' lo_EBSD's data. A zero axis is left as is and gives a dot product of
                            ' 0, which is 90 degrees.
                            Dim p2 As Single = CSng(Math.Sqrt(lo_EBSD.AxeDeso1(ii, 0) * lo_EBSD.AxeDeso1(ii, 0) + lo_EBSD.AxeDeso2(ii, 0) * lo_EBSD.AxeDeso2(ii, 0) + lo_EBSD.AxeDeso3(ii, 0) * lo_EBSD.AxeDeso3(ii, 0)))
                            If p2 > 0 Then
                                lo_EBSD.AxeDeso1(ii, 0) = lo_EBSD.AxeDeso1(ii, 0) / p2
                                lo_EBSD.AxeDeso2(ii, 0) = lo_EBSD.AxeDeso2(ii, 0) / p2
                                lo_EBSD.AxeDeso3(ii, 0) = lo_EBSD.AxeDeso3(ii, 0) / p2
                            End If
                            bg = False
                            ' Every symmetry-equivalent of the reference direction is tried, and
                            ' any one within ax_tol degrees marks the boundary. Several operators
                            ' may match the same boundary.
                            For k As Integer = 0 To nbsym1 - 1

                                ax3D = MULTVECtable(mm, lo_EBSD.LesMatSyms(CInt(Math.Round(lo_EBSD.Phase(i, j) - 1))), k)
                                ' The dot product is clamped to [-1, 1] because rounding can push
                                ' it slightly outside, and Acos would then return NaN. For
                                ' example, ax_tol 5 is compared as about 0.0873 rad.
                                Dim aangle As Single = Math.Acos(Math.Max(-1.0, Math.Min(1.0, ax3D(0) * lo_EBSD.AxeDeso1(ii, 0) + ax3D(1) * lo_EBSD.AxeDeso2(ii, 0) + ax3D(2) * lo_EBSD.AxeDeso3(ii, 0))))

                                If (Math.Abs(aangle) < ((ax_tol * Math.PI) / 180.0#)) Then
                                    bg = True
                                    flagboundparD(ii) = True
                                    nbd = nbd + 1
                                End If
                            Next

                            If (bg = True) Then
                                ' Colour is the angle's position between minbound and maxbound on
                                ' the colorbar.
                                ColorGB = Map_colorbar(minbound, maxbound, lo_EBSD.ttheta(ii, 0), colorbar_custom, intervals_custom, colorbar_TALLAZA.progression_type)

                                ' A new pen is needed for each colour. The old one is disposed
                                ' first to release its GDI handle.
                                pen.Dispose()
                                pen = New Pen(Color.FromArgb(255, ColorGB), sizebound)
                                ' The edge shared with pixel (i+1, j) is the vertical line at
                                ' x=(i+1)*ratio. With ratio 8, i=5 and j=3, it runs from (48,24)
                                ' to (48,32).
                                x0 = (i + 1) * ratio
                                y0 = j * ratio
                                y1 = (j + 1) * ratio
                                g.DrawLine(pen, x0, y0, x0, y1)
                                tablocal(i, j, 0) = lo_EBSD.ttheta(ii, 0)
                            End If
                        End If
                    End If

                    ' Slot 1 is the neighbour at j+1, tested the same way as slot 0 and drawn as a
                    ' horizontal line at y=(j+1)*ratio.
                    If ((lo_EBSD.ttheta(ii, 1) > minbound) And (lo_EBSD.ttheta(ii, 1) < maxbound)) Then
                        If ((j + 1 < lo_EBSD.NbpixY) AndAlso (Not (lo_EBSD.Phase(i, j + 1) = 0) Or Not (lo_EBSD.Phase(i, j) = 0))) Then
                            Dim p2 As Single = CSng(Math.Sqrt(lo_EBSD.AxeDeso1(ii, 1) * lo_EBSD.AxeDeso1(ii, 1) + lo_EBSD.AxeDeso2(ii, 1) * lo_EBSD.AxeDeso2(ii, 1) + lo_EBSD.AxeDeso3(ii, 1) * lo_EBSD.AxeDeso3(ii, 1)))
                            If p2 > 0 Then
                                lo_EBSD.AxeDeso1(ii, 1) = lo_EBSD.AxeDeso1(ii, 1) / p2
                                lo_EBSD.AxeDeso2(ii, 1) = lo_EBSD.AxeDeso2(ii, 1) / p2
                                lo_EBSD.AxeDeso3(ii, 1) = lo_EBSD.AxeDeso3(ii, 1) / p2
                            End If
                            bo = False
                            For k As Integer = 0 To nbsym1 - 1

                                ax3D = MULTVECtable(mm, lo_EBSD.LesMatSyms(CInt(Math.Round(lo_EBSD.Phase(i, j) - 1))), k)
                                Dim aangle As Single = Math.Acos(Math.Max(-1.0, Math.Min(1.0, ax3D(0) * lo_EBSD.AxeDeso1(ii, 1) + ax3D(1) * lo_EBSD.AxeDeso2(ii, 1) + ax3D(2) * lo_EBSD.AxeDeso3(ii, 1))))
                                If (Math.Abs(aangle) < ((ax_tol * Math.PI) / 180.0#)) Then
                                    flagboundparG(ii) = True
                                    nbd = nbd + 1
                                    bo = True

                                End If
                            Next
                            If (bo = True) Then
                                ColorGB = Map_colorbar(minbound, maxbound, lo_EBSD.ttheta(ii, 1), colorbar_custom, intervals_custom, colorbar_TALLAZA.progression_type)

                                pen.Dispose()
                                pen = New Pen(Color.FromArgb(255, ColorGB), sizebound)

                                x0 = i * ratio
                                x1 = (i + 1) * ratio
                                y0 = (j + 1) * ratio
                                g.DrawLine(pen, x0, y0, x1, y0)
                                tablocal(i, j, 1) = lo_EBSD.ttheta(ii, 1)
                            End If
                        End If
                    End If
                End If
            Next
        Next


        ' nbd is recounted from the flags, so each boundary counts once however many symmetry
        ' operators matched it.
        nbd = 0
        For j As Integer = 0 To ((lo_EBSD.NbpixY) - 1)
            For k As Integer = 0 To ((lo_EBSD.NbpixX) - 1)
                ii = j * lo_EBSD.NbpixX + k

                If (flagboundparD(ii)) Then
                    nbd = nbd + 1
                End If
                If (flagboundparG(ii)) Then
                    nbd = nbd + 1
                End If

                ' The denominator counts every boundary with an angle in (min, max] taken from the
                ' form's numeric controls, regardless of axis. If none qualify, the division gives
                ' NaN and the label shows it.
                If ((((lo_EBSD.ttheta(ii, 0) > ((CDbl(Me.NUD_MinBoundAngle.Value) * Math.PI) / 180.0#)) And (lo_EBSD.ttheta(ii, 0) <= ((CDbl(Me.NUD_MaxBoundAngle.Value) * Math.PI) / 180.0#))))) Then nbt = nbt + 1
                If ((((lo_EBSD.ttheta(ii, 1) > ((CDbl(Me.NUD_MinBoundAngle.Value) * Math.PI) / 180.0#)) And (lo_EBSD.ttheta(ii, 1) <= ((CDbl(Me.NUD_MaxBoundAngle.Value) * Math.PI) / 180.0#))))) Then nbt = nbt + 1

            Next
        Next

        ' For example, 30 flagged boundaries out of 400 in range give 7.5%.
        Me.lbl_results_split.Text = "    CSL fraction: " & Math.Round(nbd / nbt * 100, 1).ToString & "%"
        Me.lbl_results_split2.Text = ""

        If (Me.CB_TALLAZA_parti_add_scale.Checked) Then

            ' The legend band height is image height times scale over 20, capped at 100. A 600 px
            ' image at scale 1 gives 30.
            Dim maxscalebar As Single = Math.Min(100, Me.PictureBox1.BackgroundImage.Height * scale / 20)
            Dim txtpos_x As Single = 40

            Dim brushfond = New SolidBrush(Color.FromArgb(96, 0, 0, 0))
            Dim rectscal As RectangleF
            Dim rectscal2 As RectangleF

            rectscal.Height = maxscalebar
            rectscal.X = 0
            rectscal.Y = (Me.PictureBox1.BackgroundImage.Height * scale) - rectscal.Height
            rectscal.Width = Me.PictureBox1.BackgroundImage.Width * scale
            Dim text0 As String = Math.Round(minbound * 180 / Math.PI, 1).ToString & "°"
            Dim fontsize As Integer = 24
            Dim fontLegende As Font = New Font("Arial", fontsize, FontStyle.Bold)
            Dim psize As SizeF = g.MeasureString(text0, fontLegende)
            Dim Ypos_bar As Single
            ' When the distribution is shown, the bar drops a quarter band lower to leave room
            ' above it for the histogram.
            If (CB_add_distribution.Checked = False) Then
                Ypos_bar = rectscal.Y + rectscal.Height / 2
            Else
                Ypos_bar = rectscal.Y + rectscal.Height / 2 + rectscal.Height / 4
            End If

            Dim pointscale As PointF = New PointF(txtpos_x, Ypos_bar)
            g.FillRectangle(brushfond, rectscal)

            ' The gradient bar is one sixth of the band high and one third of its width. It starts
            ' after the minimum label plus a 20 px gap.
            rectscal2.Height = maxscalebar / 6
            rectscal2.X = pointscale.X + psize.Width + txtpos_x / 2
            rectscal2.Y = Ypos_bar - rectscal2.Height / 2
            rectscal2.Width = rectscal.Width / 3

            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality


            ' The legend uses the same colours and positions as the boundary colouring, so it
            ' matches the drawn lines. ColorBlend requires positions running from 0 to 1, one per
            ' colour.
            Dim cb As New Drawing2D.ColorBlend
            cb.Colors = colorbar_custom
            cb.Positions = intervals_custom

            ' The white and black end colours are replaced by InterpolationColors, and angle 0
            ' runs the gradient left to right.
            Using gradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush(rectscal2, Color.White, Color.Black, 0.0F)
                gradientBrush.InterpolationColors = cb
                g.FillRectangle(gradientBrush, rectscal2)
            End Using


            ' The maximum label sits 20 px past the right end of the bar.
            Dim pointscale2 As PointF = New PointF(pointscale.X + psize.Width + txtpos_x / 2 + rectscal2.Width + txtpos_x / 2, Ypos_bar)

            g.DrawString(Math.Round(minbound * 180 / Math.PI, 1).ToString & "°", fontLegende, System.Drawing.Brushes.GhostWhite, pointscale.X, Ypos_bar - psize.Height / 2)
            g.DrawString(Math.Round(maxbound * 180 / Math.PI, 1).ToString & "°", fontLegende, System.Drawing.Brushes.GhostWhite, pointscale2.X, Ypos_bar - psize.Height / 2)


            If (Me.CB_add_distribution.Checked = True) Then
                ' Any exception while building the histogram is swallowed, leaving the legend
                ' without it.
                Try


                    Dim fill_space As Boolean = False
                    If (Me.RB_distrib_histo.Checked = True) Then fill_space = True

                    Dim th As Single = CSng((rectscal2.Height * 2.5))

                    Dim table1D() As Single


                    ' Equal bounds give an empty range, so the histogram is skipped.
                    If (minbound = maxbound) Then Exit Try
                    ' Bins the drawn angles between the bounds. Bar heights are scaled so the
                    ' tallest bin reaches th, which is 2.5 times the bar height.
                    table1D = histo_legende_allphases_TALLAZA(minbound, maxbound, tablocal)
                    Dim max1D As Single = Maxifromarray1D(table1D)
                    Dim Lx As Integer = table1D.Length
                    Dim table1Dnorm(Lx - 1) As Single

                    Dim ColorGB2 As Color
                    ' Bin width spreads Lx bins across the bar as Lx-1 steps.
                    Dim yl As Single = CSng(rectscal2.Width / (Lx - 1))
                    Dim position_y_rect As Integer = -10
                    Dim Rectangle() As RectangleF
                    ReDim Rectangle(1 - 1)
                    Dim points(Lx - 1 + 3) As PointF
                    points((0)).X = rectscal2.X
                    points((0)).Y = rectscal2.Y + position_y_rect + 5
                    points((Lx + 1)).X = rectscal2.X + rectscal2.Width
                    points((Lx + 1)).Y = rectscal2.Y + position_y_rect + 5
                    points(Lx + 2) = points((0))
                    Dim path As New System.Drawing.Drawing2D.GraphicsPath()

                    For i As Integer = 0 To Lx - 1

                        ' Bin colour comes from its index over 0..Lx-1, so bin i matches the same
                        ' relative point of the gradient bar.
                        ColorGB2 = Map_colorbar(0, Lx - 1, i, colorbar_custom, intervals_custom, colorbar_TALLAZA.progression_type)
                        Rectangle(0).Width = CSng((yl))
                        Rectangle(0).Height = CSng(Math.Abs(th * table1D((i)) / max1D))
                        ' An odd bin count shifts every bin half a width to the right.
                        If (Lx Mod 2 > 0) Then

                            Rectangle(0).X = rectscal2.X + (i * yl) + yl / 2

                        Else
                            Rectangle(0).X = rectscal2.X + (i * yl)


                        End If
                        Rectangle(0).Y = rectscal2.Y - Rectangle(0).Height + position_y_rect
                        points(i + 1) = (New Point((Rectangle(0).X), (Rectangle(0).Y)))

                        ' Rectangles are drawn only in histogram mode.
                        If (fill_space) Then

                            ' Each bin moves one width left and 5 px down, since position_y_rect/2
                            ' is -5.
                            Rectangle(0).X = Rectangle(0).X - Rectangle(0).Width

                            Rectangle(0).Y = Rectangle(0).Y - position_y_rect / 2
                            Using brushBin As New SolidBrush(ColorGB2), penBin As New Pen(Color.DimGray, 1)
                                g.FillRectangles(brushBin, Rectangle)
                                g.DrawRectangles(penBin, Rectangle)
                            End Using

                        End If
                    Next

                Catch ex As Exception

                End Try

            End If
        End If

        ' The caller's Graphics is disposed here, so the caller cannot draw with it after this
        ' returns.
        pen.Dispose()
        g.Flush()
        g.Dispose()
        Me.Cursor = Cursors.Default
    End Sub
End Class
