' Draws two overlays onto a caller-supplied Graphics for the EBSD map shown in PictureBox1. One
' overlay shades every phase-0 pixel. The other traces the edges between neighbouring pixels,
' coloring each edge by its ttheta angle through the TALLAZA colorbar, and can add a scale bar and
' a histogram. Both routines derive the same cell size from the background image and the lo_EBSD
' pixel counts, and drive the progress bar in the same way: debut_PGB once, active_PGB per pixel,
' and fin_PGB at the end. Each routine disposes the Graphics it receives, so the caller must not
' draw with it afterwards.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

#Region "Drawing Procedure"


    ''' <summary>
    ''' Paints one translucent square per phase-0 pixel in the color of btn_nonindex_layer_color;
    ''' scale multiplies the cell size, and i_step/n_step place this drawing within a multi-step
    ''' progress run.
    ''' </summary>
    Private Sub draw_layer_nonindex(ByVal g As Graphics, ByVal pos_X As Single, ByVal pos_Y As Single, ByVal scale As Integer, Optional ByVal PGB As Boolean = False, Optional i_step As Integer = 0, Optional n_step As Integer = 0)
        Dim i As Integer
        Me.Cursor = Cursors.WaitCursor
        Dim facteur As Single
        ' The cell size is the longer image side divided by the pixel count along that side, so
        ' the map spans that side; e.g. a 1200×800 image over 300 columns gives 4 units per pixel
        ' before scale is applied.
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            facteur = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            facteur = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        Dim facteur_scale As Single = facteur * scale
        Dim size_etoile As Single = PictureBox1.BackgroundImage.Width / Math.Sqrt(nbgrain) / 8 * scale * NUD_triple_size.Value
        Dim thetamin As Single = NUD_MinBoundAngle.Value * Math.PI / 180
        Dim thetamax As Single = NUD_MaxBoundAngle.Value * Math.PI / 180
        Dim thickness_default As Single = Math.Min(facteur_scale / 2, 12)
        If RB_TALLAZA_CUSTOM_THICKNESS.Checked Then
            thickness_default = NUD_sizebound.Value
        End If
        Dim pen_default As Pen = New System.Drawing.Pen(Color.FromArgb(255, 255, 0, 0), thickness_default)
        ' The control holds percent transparency, which is turned into an alpha value and clamped;
        ' e.g. 25 gives 0.75×255 = 191.25, stored as 191, while 0 gives opaque 255 and 100 gives
        ' invisible 0.
        Dim transparency As Integer = Math.Max(Math.Min(((1 - NUD_nonidex_layer_transparency.Value / 100) * 255), 255), 0)
        Dim colorindex As Color = Color.FromArgb(transparency, btn_nonindex_layer_color.BackColor)
        Dim brush As New SolidBrush(Color.FromArgb(transparency, colorindex))
        Dim ligne(,,) As Single = New Single(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 1) {}
        If PGB Then
            debut_PGB("Plotting GB Colored Layer", i_step, n_step)
        End If
        For x = 0 To lo_EBSD.NbpixX - 1
            For y = 0 To lo_EBSD.NbpixY - 1
                i = y * lo_EBSD.NbpixX + x
                If PGB Then
                    ' Progress follows the loop order (x outer, y inner), so x*NbpixY+y climbs
                    ' from 0 to nbpix-1 in step with the pixels visited.
                    active_PGB(x * lo_EBSD.NbpixY + y, lo_EBSD.nbpix, i_step, n_step)
                End If
                If lo_EBSD.Phase(x, y) = 0 Then
                    ' Each rectangle covers exactly one cell, so neighbouring phase-0 pixels tile
                    ' without gaps.
                    g.FillRectangle(brush, x * facteur_scale, y * facteur_scale, facteur_scale, facteur_scale)
                End If
            Next y
        Next x
        brush.Dispose()
        pen_default.Dispose()
        g.Flush()
        ' The Graphics belongs to the caller but is disposed here.
        g.Dispose()
        ' The progress bar closes on the last step of a multi-step run, or whenever n_step is 0,
        ' even if PGB is False.
        If (PGB And n_step = i_step) Or n_step = 0 Then
            fin_PGB()
        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Draws each pixel's right and bottom edge whose angle lies in the chosen range, colored by
    ''' the TALLAZA colorbar, and records the drawn angles in CustomColor for the optional histogram
    ''' under the scale bar.
    ''' </summary>
    Private Sub draw_TALLAZA_colored(ByVal g As Graphics, ByVal pos_X As Single, ByVal pos_Y As Single, ByVal scale As Integer, Optional ByVal PGB As Boolean = False, Optional i_step As Integer = 0, Optional n_step As Integer = 0)
        Me.Cursor = Cursors.WaitCursor
        Dim Pos_x1, Pos_x2, Pos_y1, Pos_y2 As Single
        Dim facteur As Single
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            facteur = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            facteur = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        Dim facteur_scale As Single = facteur * scale
        Dim size_etoile As Single = PictureBox1.BackgroundImage.Width / Math.Sqrt(nbgrain) / 8 * scale * NUD_triple_size.Value
        Dim thetamin As Single = NUD_MinBoundAngle.Value * Math.PI / 180
        Dim thetamax As Single = NUD_MaxBoundAngle.Value * Math.PI / 180
        Dim thickness_default As Single = Math.Min(facteur_scale / 2, 12)
        If RB_TALLAZA_CUSTOM_THICKNESS.Checked Then
            thickness_default = NUD_sizebound.Value
        End If
        Dim pen_default As Pen = New System.Drawing.Pen(Color.FromArgb(255, 255, 0, 0), thickness_default)


        Dim pen_colored As Pen
        ' Colors and interval positions come from the same colorbar settings, so the edge colors,
        ' the gradient and the histogram bins all share one scale.
        Dim colorbar As Color() = Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type).couleurs
        Dim colorbar_interval As Single() = Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type).intervals
        Dim CustomColor(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 1) As Single
        Dim colorgrain As Color
        Dim i As Integer
        If (PGB) Then
            debut_PGB("Plotting GB Colored Layer", i_step, n_step)
        End If
        For x = 0 To lo_EBSD.NbpixX - 1
            For y = 0 To lo_EBSD.NbpixY - 1
                ' ttheta is indexed by pixel in row order, i = y*NbpixX + x; column 0 colors the
                ' edge shared with the right neighbour and column 1 colors the edge shared with
                ' the pixel below.
                i = y * lo_EBSD.NbpixX + x
                If PGB Then
                    active_PGB(x * lo_EBSD.NbpixY + y, lo_EBSD.nbpix, i_step, n_step)
                End If

                ' The range is half-open, so an angle exactly equal to the maximum is not drawn.
                If lo_EBSD.ttheta(i, 0) >= thetamin And lo_EBSD.ttheta(i, 0) < thetamax Then
                    colorgrain = Map_colorbar(thetamin, thetamax, lo_EBSD.ttheta(i, 0), colorbar, colorbar_interval, colorbar_TALLAZA.progression_type)
                    ' A new pen is made for each edge and disposed right after, because each edge
                    ' can have its own color.
                    pen_colored = New System.Drawing.Pen(Color.FromArgb(255, colorgrain), thickness_default)
                    ' A right edge is drawn only when a right neighbour exists and at least one of
                    ' the two pixels has a nonzero phase; it is the vertical line at x+1 from y to
                    ' y+1.
                    If x + 1 < lo_EBSD.NbpixX AndAlso (lo_EBSD.Phase(x + 1, y) <> 0 Or lo_EBSD.Phase(x, y) <> 0) Then
                        Pos_x1 = (x + 1) * facteur_scale
                        Pos_y1 = (y) * facteur_scale
                        Pos_y2 = (y + 1) * facteur_scale
                        g.DrawLine(pen_colored, Pos_x1, Pos_y1, Pos_x1, Pos_y2)
                        ' Only drawn edges are recorded, so the histogram reflects what is
                        ' visible; edges that are not drawn stay 0.
                        CustomColor(x, y, 0) = lo_EBSD.ttheta(i, 0)
                    End If
                    pen_colored.Dispose()
                End If
                If lo_EBSD.ttheta(i, 1) >= thetamin And lo_EBSD.ttheta(i, 1) < thetamax Then
                    colorgrain = Map_colorbar(thetamin, thetamax, lo_EBSD.ttheta(i, 1), colorbar, colorbar_interval, colorbar_TALLAZA.progression_type)
                    pen_colored = New System.Drawing.Pen(Color.FromArgb(255, colorgrain), thickness_default)
                    ' The same rule applies downward: a neighbour below must exist, and the
                    ' horizontal line at y+1 runs from x to x+1.
                    If y + 1 < lo_EBSD.NbpixY AndAlso (lo_EBSD.Phase(x, y + 1) <> 0 Or lo_EBSD.Phase(x, y) <> 0) Then
                        Pos_x1 = (x) * facteur_scale
                        Pos_x2 = (x + 1) * facteur_scale
                        Pos_y1 = (y + 1) * facteur_scale
                        g.DrawLine(pen_colored, Pos_x1, Pos_y1, Pos_x2, Pos_y1)
                        CustomColor(x, y, 1) = lo_EBSD.ttheta(i, 1)
                    End If
                    pen_colored.Dispose()
                End If
            Next y
        Next x


        If CB_TALLAZA_add_scale.Checked Then
            ' The bar height is a twentieth of the scaled image height, capped at 100; e.g. an
            ' 800-high image at scale 1 gives 40.
            Dim height As Single = Math.Min(100, PictureBox1.BackgroundImage.Height * scale / 20)
            Dim marge As Single = 40
            Dim Scale_background As New SolidBrush(Color.FromArgb(96, 0, 0, 0))
            Dim rectscale As RectangleF
            rectscale.Height = height
            rectscale.X = 0
            ' The band spans the full scaled width along the bottom edge of the image.
            rectscale.Y = PictureBox1.BackgroundImage.Height * scale - rectscale.Height
            rectscale.Width = PictureBox1.BackgroundImage.Width * scale
            Dim labelthickness As String = Math.Round(thetamin * 180 / Math.PI, 1).ToString + "°"
            Dim labelfont_size As Integer = 24
            Dim labelfont As Font = New Font("Arial", labelfont_size, FontStyle.Bold)
            Dim labelsize As SizeF = g.MeasureString(labelthickness, labelfont)
            Dim check As Boolean = CB_add_distribution.Checked
            Dim posy As Single
            If check = False Then
                posy = rectscale.Y + rectscale.Height / 2
            Else
                ' When a distribution is added, the gradient drops a quarter of the bar height,
                ' leaving the upper part free for the bins.
                posy = rectscale.Y + rectscale.Height / 2 + rectscale.Height / 4
            End If
            Dim labelpos As New PointF(marge, posy)
            Dim linescale As RectangleF
            g.FillRectangle(Scale_background, rectscale)
            linescale.Height = height / 6
            ' From left to right the layout is: a 40 margin, the minimum label, a 20 gap, the
            ' gradient at one third of the bar width, a 20 gap, and the maximum label, as
            ' labelpos2 repeats.
            linescale.X = labelpos.X + labelsize.Width + marge / 2
            linescale.Y = posy - linescale.Height / 2
            linescale.Width = rectscale.Width / 3

            g.SmoothingMode = SmoothingMode.HighQuality

            ' GDI+ requires the Colors and Positions of a ColorBlend to have equal length, with
            ' positions running from 0 to 1; the colorbar structure is relied on to supply them
            ' that way.
            Dim cb As New ColorBlend
            cb.Colors = colorbar
            cb.Positions = colorbar_interval
            ' White and Black are only placeholders that InterpolationColors replaces; angle 0
            ' makes the gradient run left to right, from the minimum label to the maximum.
            Using linBrush As New LinearGradientBrush(linescale, Color.White, Color.Black, 0)
                linBrush.InterpolationColors = cb
                g.FillRectangle(linBrush, linescale)
            End Using

            Dim labelpos2 As New PointF(labelpos.X + labelsize.Width + marge / 2 + linescale.Width + marge / 2, posy)

            ''Draw Min and Max Bound Angle
            g.DrawString(Math.Round(thetamin * 180 / Math.PI, 1).ToString + "°", labelfont, Brushes.GhostWhite, labelpos.X, posy - labelsize.Height / 2)
            g.DrawString(Math.Round(thetamax * 180 / Math.PI, 1).ToString + "°", labelfont, Brushes.GhostWhite, labelpos2.X, posy - labelsize.Height / 2)
            labelfont.Dispose()
            Scale_background.Dispose()


            'Add distribution such as histo or density
            If check Then
                Try
                    Dim histogram_mode As Boolean = False
                    If RB_distrib_histo.Checked Then
                        histogram_mode = True
                    End If
                    Dim histo_size As Single = linescale.Height * 2.5
                    Dim legende_histo() As Single
                    Dim limite_min As Single = thetamin
                    Dim limite_max As Single = thetamax
                    ' Equal limits leave no range to divide into bins, so leaving the Try skips
                    ' the distribution.
                    If limite_min = limite_max Then Exit Try
                    legende_histo = histo_legende_allphases_TALLAZA(limite_min, limite_max, CustomColor)
                    Dim maxi_histo As Single = Maxifromarray1D(legende_histo)
                    Dim nb_inter As Integer = legende_histo.Length
                    Dim legende_histo_keep(nb_inter - 1) As Single
                    ' The bins span the gradient with nb_inter-1 gaps; e.g. 11 values over a
                    ' 300-wide gradient give 30-unit bins.
                    Dim largeur_sous_rect As Single = linescale.Width / (nb_inter - 1)
                    Dim colorinter As Color
                    Dim decalage As Integer = -10
                    Dim rectsinter(0) As RectangleF
                    Dim points(nb_inter - 1 + 3) As PointF
                    points(0).X = linescale.X
                    points(0).Y = linescale.Y + decalage + 5
                    points(nb_inter + 1).X = linescale.X + linescale.Width
                    points(nb_inter + 1).Y = linescale.Y + decalage + 5
                    points(nb_inter + 2).X = points(0).X
                    points(nb_inter + 2).Y = points(0).Y
                    Dim pathpolygone As New System.Drawing.Drawing2D.GraphicsPath

                    For i = 0 To nb_inter - 1

                        ' Mapping the bin index over 0..nb_inter-1 gives each bin the gradient
                        ' color beneath it.
                        colorinter = Map_colorbar(0, nb_inter - 1, i, colorbar, colorbar_interval, colorbar_TALLAZA.progression_type)
                        rectsinter(0).Width = largeur_sous_rect
                        ' Heights are scaled so the tallest bin reaches histo_size, 2.5 times the
                        ' gradient height.
                        rectsinter(0).Height = Math.Abs(histo_size * legende_histo(i) / maxi_histo)
                        ' With an odd bin count, the bins shift by half a bin.
                        If nb_inter Mod 2 > 0 Then rectsinter(0).X = linescale.X + i * largeur_sous_rect + largeur_sous_rect / 2 Else rectsinter(0).X = linescale.X + i * largeur_sous_rect
                        ' The bar's base sits 10 units above the top of the gradient.
                        rectsinter(0).Y = linescale.Y - rectsinter(0).Height + decalage
                        points(i + 1) = New Point(rectsinter(0).X, rectsinter(0).Y)

                        'Build and draw each segment
                        If histogram_mode Then
                            ' Each bar moves one bin width to the left and 5 units down, since
                            ' subtracting decalage/2 adds 5; this leaves its base 5 units above
                            ' the gradient.
                            rectsinter(0).X = rectsinter(0).X - rectsinter(0).Width
                            rectsinter(0).Y = rectsinter(0).Y - decalage / 2
                            Using binBrush As New SolidBrush(colorinter), binPen As New Pen(Color.DimGray, 1)
                                g.FillRectangles(binBrush, rectsinter)
                                g.DrawRectangles(binPen, rectsinter)
                            End Using
                        End If
                    Next

                Catch ex As Exception
                End Try
            End If


        End If

        pen_default.Dispose()
        g.Flush()
        ' As in draw_layer_nonindex, the caller's Graphics is disposed here.
        g.Dispose()
        If (PGB And n_step = i_step) Or n_step = 0 Then
            fin_PGB()
        End If
        Me.Cursor = Cursors.Default

    End Sub


#End Region

End Class
