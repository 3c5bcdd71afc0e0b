' Renders an EBSD map as an export image. The form's picture box is enlarged so its longer side
' reaches at least 2000 px, its contents are captured with DrawToBitmap, and the capture is either
' returned bare (map-only or blank mode) or placed on a padded canvas. That canvas gets a scale
' ruler or scale bar, colorbar, iso-level keys, title, statistics, name/date/logo, layers, unit
' cells, traces and ellipse. Every position derives from one padding value and its halves down to
' 1/32, and the legend orientation (vertical at the right, or horizontal below) picks the canvas
' size. Because the picture box is resized and moved for the capture, each return path and the
' catch block put it back at the panel size and origin.
Imports TORVATRO.Public_Functions
Imports System.Math
Imports TORVATRO.iToolsLib.iTools

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a new image that the caller owns, or Nothing when an exception reaches the outer
    ''' Catch. fondblanc fills the canvas with white. dark picks a light drawing colour instead of
    ''' the dark slate one. maponly returns only the captured map plus checked layers. _blank
    ''' returns an empty image of the size the other settings would produce.
    ''' </summary>
    Function savemapasclipboard2(lamap As MAP, fondblanc As Boolean, dark As Boolean, Optional maponly As Boolean = False, Optional _blank As Boolean = False) As Image
        ' Left edge of the contour keys and of the vertical info block. It is set only when the
        ' legend is shown, and read only inside that branch.
        Dim fw As Integer
        ' Right edge of the vertical info panel, used to fit the info font. It keeps its default
        ' of 0 unless the vertical layout with info and the legend shadow branch assigns it.
        Dim legend_right As Single
        Try
            ' b is the colour for all legend text, tick pens and the scale bar. dark = True
            ' selects GhostWhite, meant for a dark background; otherwise the dark slate set here
            ' is kept.
            Dim b As Color = System.Drawing.Color.FromArgb(255, 38, 46, 54)
            If dark = True Then
                b = Color.GhostWhite
            Else
                b = Color.FromArgb(255, 38, 46, 54)
            End If
            ' The box is moved by the panel's size while it is enlarged. Every exit path sets it
            ' back to the panel's size at (0, 0).
            PictureBox1.Location = New Point(Panel43.Width, Panel43.Height + 25)
            Dim pbox As PictureBox = PictureBox1
            With pbox
                ' The export resolution never drops below 2000 px, even if the numeric control is
                ' set lower.
                Resol_Export_EBSD = Convert.ToInt32(Math.Max(2000, NUD_min_reso_map.Value))
                ' Scale factor that brings the longer side of the box up to Resol_Export_EBSD,
                ' never below 1, so the box is only enlarged. Example: an 800x600 box with 2000
                ' gives Min(2.5, 3.33) = 2.5, so the box becomes 2000x1500.
                Dim ratio As Single = Math.Max(Math.Min(Resol_Export_EBSD / .Width, Resol_Export_EBSD / .Height), 1)
                Dim width0 As Single = .Width * ratio
                Dim height0 As Single = .Height * ratio
                Dim width1 As Integer
                Dim height1 As Integer
                ' The control stores integer sizes, so width1 and height1 are read back after the
                ' assignment. All later layout uses these integer values rather than width0 and
                ' height0.
                .Width = width0
                .Height = height0
                width1 = .Width
                height1 = .Height
                ' The on-screen layers stay out of the capture (drawn below at export size; redraw restores them).
                .Image = Nothing

                ' In blank mode the map image is not placed into the box, so the capture holds no
                ' map.
                If _blank = False Then
                    AutosizeImage_EBSDmap_BKG(lamap.limage, pbox, PictureBoxSizeMode.Normal)
                End If

                ' When superimposition is toggled on and a superimposed map exists, its image is
                ' put into the box and superimp() composes it before the capture.
                If ToolStripBtnSuper.Checked = True AndAlso mapsuper.limage IsNot Nothing Then
                    AutosizeImage_EBSDmap(mapsuper.limage, pbox, PictureBoxSizeMode.AutoSize)
                    superimp()
                End If
                ' Snapshot of the enlarged box in 32-bit ARGB. Every later drawing of the map uses
                ' this bitmap, not the live control.
                Dim immapcliche As New Bitmap(width1, height1, Imaging.PixelFormat.Format32bppArgb)
                .DrawToBitmap(immapcliche, New Rectangle(0, 0, width1, height1))

                Dim fontfamily As String = "Arial"
                ' The sample-string sizing loops below start from 1 pt and grow this value.
                Dim fontsize As Single = 1
                Dim mysz As SizeF
                Dim myfont As Font = New Font(fontfamily, fontsize, FontStyle.Bold)

                ' Map-only export: no padding, legend or ruler. The returned bitmap is the capture
                ' itself, or a blank bitmap of the same size.
                If maponly = True Then
                    If _blank = False Then
                        ' nbzoomcount is reset before redraw(lamap) so the on-screen view is
                        ' rebuilt unzoomed after the capture. The same pair is called again after
                        ' the box is restored.
                        nbzoomcount = 0
                        redraw(lamap)
                        Dim gmap As Graphics = Graphics.FromImage(immapcliche) ' Make the ImageObject an Graphics object
                        Dim sbBackGround As New SolidBrush(Color.FromArgb(128, 255, 255, 255))
                        Dim fontfamily2 As String = "Arial Black"
                        Try
                            myfont = New Font(fontfamily2, 1, FontStyle.Bold)
                        Catch ex As Exception
                            fontfamily2 = "Arial"
                            myfont = New Font(fontfamily2, 1, FontStyle.Bold)
                        End Try
                        ' A zero size makes the loop below measure at least once.
                        mysz = New Size(0, 0)
                        Dim diviseur As Integer = 10
                        ' Portrait captures use half the width as the target and landscape
                        ' captures a tenth, so the sample string is scaled to a larger share of
                        ' narrow images.
                        If immapcliche.Width < immapcliche.Height Then diviseur = 2

                        ' The font grows 1 pt per pass until the measured sample string reaches
                        ' the target. Because the measurement comes before the increment, fontsize
                        ' ends one point above the size that first reached it.
                        Do Until mysz.Width >= immapcliche.Width / diviseur
                            mysz = gmap.MeasureString("  A T E X ", myfont)
                            fontsize += 1
                            myfont = New Font(fontfamily2, fontsize, FontStyle.Bold)
                        Loop

                        ' The grown size is capped at 14 pt, then scaled by the square root of the
                        ' enlargement ratio. Example: ratio 2.5 gives 14 × 1.58 ≈ 22.1 pt.
                        fontsize = Math.Min(fontsize, 14)
                        myfont = New Font(fontfamily2, CSng(fontsize * Math.Sqrt(ratio)), FontStyle.Bold)
                        mysz = gmap.MeasureString("  A T E X ", myfont)

                        PictureBox1.Width = Panel43.Width
                        PictureBox1.Height = Panel43.Height
                        PictureBox1.Location = New Point(0, 0)
                        Try
                            ' Layers are drawn in the order of the to-be-plotted list. A plotted
                            ' item is drawn once for each checked layer with the same text,
                            ' resized to the capture size at its origin.
                            For Each itm In ListView_layer_tobeplotted.Items
                                For Each thelayer In ListView_layers.CheckedItems
                                    If itm.text = thelayer.text Then
                                        gmap.DrawImage(Resize_une_image(listlayer(thelayer.Index).limage, width1, height1), 0, 0)
                                    End If
                                Next
                            Next
                        Catch ex As Exception

                        End Try
                        nbzoomcount = 0
                        redraw(lamap)
                        ' The capture is returned without disposing it; the caller takes
                        ' ownership.
                        Return immapcliche
                    Else
                        ' A new 32-bit bitmap starts fully transparent, so blank map-only mode
                        ' returns a transparent image the size of the capture.
                        Dim blankimage As New Bitmap(immapcliche.Width, immapcliche.Height, Imaging.PixelFormat.Format32bppArgb)
                        PictureBox1.Width = Panel43.Width
                        PictureBox1.Height = Panel43.Height
                        PictureBox1.Location = New Point(0, 0)
                        nbzoomcount = 0
                        redraw(lamap)
                        Return blankimage
                    End If
                End If
                'PADDING'''''''''''''''''''
                Dim fontsizetitre As Integer = NUD_legende_titre_font.Value
                Dim fontsizeinfo As Integer = NUD_legende_info_font.Value
                Dim fontsizecolorbar As Integer = NUD_legende_colorbar_font.Value
                Dim fontsizescalebar As Integer = NUD_legende_scale_font.Value

                Dim myfonttitre As New Font(fontfamily, fontsizetitre, FontStyle.Bold)
                Dim myfontinfo As New Font(fontfamily, fontsizeinfo, FontStyle.Bold)
                Dim myfontcolorbar As New Font(fontfamily, fontsizecolorbar, FontStyle.Bold)
                Dim myfontscalebar As New Font(fontfamily, fontsizescalebar, FontStyle.Bold)

                Dim sbBack As New SolidBrush(b)
                Dim sb As New SolidBrush(Color.FromArgb(255, 224, 224, 224))
                Dim myfont2 As New Font("Arial", 38, FontStyle.Bold)

                ' p (4 px) draws major ticks and the frame; pfin (2 px) draws the minor ruler
                ' ticks. Both use the legend colour b.
                Dim p As New Pen(b, 4)
                Dim pfin As New Pen(b, 2)
                Dim probe As SolidBrush
                Dim pointline As New Pen(System.Drawing.Color.GhostWhite, 12)
                Dim legend_vertical As Boolean = False
                ' Orientation rules: AUTO makes the legend vertical only for portrait captures,
                ' VERT forces it vertical, and HORI, checked last, forces it horizontal.
                If RB_Orient_Scale_AUTO.Checked = True AndAlso height1 > width1 Then legend_vertical = True
                If RB_Orient_Scale_VERT.Checked = True Then legend_vertical = True
                If RB_Orient_Scale_HORI.Checked = True Then legend_vertical = False

                ' The padding is a fifth of the larger capture side, made even so that halving
                ' stays exact. Example: a 1600x1200 capture gives 320, so div2 = 160, div4 = 80,
                ' div8 = 40, div16 = 20 and div32 = 10.
                Dim padding As Integer = Math.Max(width1 * 0.2, height1 * 0.2)
                If padding Mod 2 > 0 Then padding += 1
                Dim padding_div_2 As Integer = padding / 2
                Dim padding_div_4 As Integer = padding / 4
                Dim pading_div_8 As Integer = padding / 8
                Dim pading_div_16 As Integer = padding / 16
                Dim pading_div_32 As Integer = padding / 32
                Dim pading_left As Integer = padding
                ' This first canvas is only a surface for measuring text with the legend fonts. It
                ' is disposed at the end of this section, and the real canvas is created
                ' afterwards.
                Dim newimage As Image = New Bitmap(width1 + padding + padding + padding, height1 + padding + padding, Imaging.PixelFormat.Format32bppArgb)
                Dim g As Graphics = Graphics.FromImage(newimage)
                ' When a grid-step text already exists, the padding grows if the ruler band is too
                ' narrow for its labels. The ruler baseline sits at div8 + div4, which is 3/8 of
                ' the padding.
                If TB_Grid_Step.Visible = True Then
                    Dim grid_step_size As SizeF
                    Dim zero_size As SizeF

                    grid_step_size = g.MeasureString(TB_Grid_Step.Text, myfontscalebar)
                    zero_size = g.MeasureString("0", myfontscalebar)
                    If pading_div_8 + padding_div_4 < grid_step_size.Width + zero_size.Width Then
                        ' Growing the padding by 8/3 of the shortfall grows div8 + div4 by exactly
                        ' the shortfall. Example: the baseline is 120 but the labels need 150, so
                        ' the padding grows by 80, from 320 to 400, and the baseline moves to 150.
                        padding += 8 * (grid_step_size.Width + zero_size.Width - (pading_div_8 + padding_div_4)) / 3
                    End If
                    ' Every fraction is recomputed from the new padding, keeping it even as
                    ' before.
                    If padding Mod 2 > 0 Then padding += 1
                    padding_div_2 = padding / 2
                    padding_div_4 = padding / 4
                    pading_div_8 = padding / 8
                    pading_div_16 = padding / 16
                    pading_div_32 = padding / 32
                    pading_left = padding
                End If
                ' Width of the widest colorbar label, the maximum in "0.00e0" format plus the
                ' unit. Half of it is added to each canvas width so a label centred on the
                ' colorbar's right end can overhang the map edge.
                Dim WidthColorbarleMax As SizeF = g.MeasureString(lamap.leMax.ToString("0.00e0") & " " & lamap.unite, myfontscalebar)

                g.FillRectangle(Brushes.White, padding_div_2 - 2 * pading_div_32, padding_div_2 - 2 * pading_div_32, width1 + 4 * pading_div_32, height1 + 4 * pading_div_32)
                g.DrawRectangle(p, padding_div_2 - 2 * pading_div_32, padding_div_2 - 2 * pading_div_32, width1 + 4 * pading_div_32, height1 + 4 * pading_div_32)

                ' Anything drawn on the measuring canvas is discarded together with it.
                g.Dispose()
                newimage.Dispose()
                ' Canvas sizes, each rounded up to even. With no legend, the width is width1 +
                ' div2 + div4 + half the label width, and the height is height1 + padding, so the
                ' map sits at div2 from the top-left.
                If CB_show_legende.Checked = False Then
                    Dim total_width As Integer = width1 + padding_div_2 + padding_div_4 + WidthColorbarleMax.Width / 2
                    Dim total_height As Integer = height1 + padding
                    If total_width Mod 2 > 0 Then total_width += 1
                    If total_height Mod 2 > 0 Then total_height += 1
                    newimage = New Bitmap(total_width, total_height, Imaging.PixelFormat.Format32bppArgb)
                    g = Graphics.FromImage(newimage)
                    If fondblanc = True Then
                        g.FillRectangle(Brushes.White, 0, 0, total_width, total_height)
                    End If

                Else
                    If legend_vertical = True Then
                        ' A vertical legend needs three paddings to the right of the map for the
                        ' colorbar, the keys and the info column.
                        Dim total_width As Integer = width1 + padding + padding + padding + WidthColorbarleMax.Width / 2
                        Dim total_height As Integer = height1 + padding
                        If total_width Mod 2 > 0 Then total_width += 1
                        If total_height Mod 2 > 0 Then total_height += 1
                        newimage = New Bitmap(total_width, total_height, Imaging.PixelFormat.Format32bppArgb)
                        g = Graphics.FromImage(newimage)
                        If fondblanc = True Then
                            g.FillRectangle(Brushes.White, 0, 0, total_width, total_height)
                        End If

                    Else
                        Dim shift_to_iso As Integer = 0
                        ' Horizontal iso-level keys wrap to a second row offset by div8, so the
                        ' canvas gains that height when isolines are shown.
                        If ToolStripBtnIsolignes.Checked = True Then shift_to_iso = pading_div_8

                        Dim total_width As Integer = width1 + padding_div_2 + padding_div_4 + WidthColorbarleMax.Width / 2
                        ' The horizontal layout reserves two paddings of height: the map margins
                        ' plus one padding below the map for the colorbar, keys and info lines.
                        Dim total_height As Integer = height1 + padding + padding + shift_to_iso
                        If total_width Mod 2 > 0 Then total_width += 1
                        If total_height Mod 2 > 0 Then total_height += 1
                        newimage = New Bitmap(total_width, total_height, Imaging.PixelFormat.Format32bppArgb)
                        g = Graphics.FromImage(newimage)
                        If fondblanc = True Then
                            g.FillRectangle(Brushes.White, 0, 0, total_width, total_height)
                        End If
                    End If
                End If
                Dim note As String
                ' With _blank the sized and possibly white canvas is returned with nothing drawn
                ' on it, after the picture box is restored.
                If _blank = False Then

                    'Calcul des longueurs réelles 

                    Dim length_of_map_in_realUnit As Single = lo_EBSD.NbpixX * lo_EBSD.stepX
                    ' Physical length per exported pixel. Example: 500 columns × 0.2 µm = 100 µm
                    ' over 2000 px gives 0.05 µm per pixel.
                    Dim map_scalebar_multiplier As Single = length_of_map_in_realUnit / width1

                    ' One tenth of the exported width, rounded to whole pixels and converted to
                    ' physical length. With the example above: 200 px × 0.05 = 10 µm.
                    Dim width_in_µm As Single = Round(width1 / 10) * map_scalebar_multiplier
                    Dim rounded_width As Single

                    ' Snaps the tenth-width to a readable step. Values below 0.001 are kept as
                    ' they are, small values step up to 0.01, 0.1 to 0.5, 1 to 5 and 10, and
                    ' values up to 1000 round to tens or hundreds. Example: 37 becomes 40.
                    ' Math.Round rounds halves to even, so 25 becomes 20. Anything from 1000 up
                    ' becomes 1000.
                    If width_in_µm < 0.001 Then
                        rounded_width = width_in_µm
                    ElseIf width_in_µm < 0.01 Then
                        rounded_width = 0.01
                    ElseIf width_in_µm < 0.1 Then
                        rounded_width = 0.1
                    ElseIf width_in_µm < 0.2 Then
                        rounded_width = 0.2
                    ElseIf width_in_µm < 0.3 Then
                        rounded_width = 0.3
                    ElseIf width_in_µm < 0.4 Then
                        rounded_width = 0.4
                    ElseIf width_in_µm < 0.5 Then
                        rounded_width = 0.5
                    ElseIf width_in_µm < 1 Then
                        rounded_width = 1
                    ElseIf width_in_µm < 2 Then
                        rounded_width = 2
                    ElseIf width_in_µm < 3 Then
                        rounded_width = 3
                    ElseIf width_in_µm < 4 Then
                        rounded_width = 4
                    ElseIf width_in_µm < 5 Then
                        rounded_width = 5
                    ElseIf width_in_µm < 10 Then
                        rounded_width = 10
                    ElseIf width_in_µm < 100 Then
                        ' Example: 10 is not below 10, so it lands here and Round(1) × 10 keeps
                        ' 10.
                        rounded_width = Round(width_in_µm / 10) * 10
                    ElseIf width_in_µm < 1000 Then
                        rounded_width = Round(width_in_µm / 100) * 100
                    Else
                        rounded_width = 1000
                    End If

                    ' The step is doubled in both orientations. Example: 10 becomes 20.
                    If legend_vertical = True Then
                        rounded_width = 2 * rounded_width
                    Else
                        rounded_width = 2 * rounded_width
                    End If

                    ' On the first export the computed step fills the text box and the box is
                    ' shown. Later exports take the user's text instead.
                    If TB_Grid_Step.Visible = False Then
                        TB_Grid_Step.Text = rounded_width.ToString
                        TB_Grid_Step.Visible = True
                        Label386.Visible = True
                    Else
                        Try
                            ' The implicit string-to-Single conversion throws on unparsable text.
                            ' The catch then writes the computed step back, and the computed value
                            ' is kept.
                            rounded_width = TB_Grid_Step.Text
                        Catch ex As Exception
                            TB_Grid_Step.Text = rounded_width.ToString
                        End Try
                    End If

                    ' Number of digits after the period in the step text, or 0 when there is none.
                    ' Every ruler label is padded or rounded to this count so the labels line up.
                    ' Example: "0.5" gives 1.
                    Dim after_comma As Integer = 0
                    note = TB_Grid_Step.Text
                    If note.IndexOf(".") > 0 Then after_comma = note.Length - note.IndexOf(".") - 1
                    Dim length_of_width = rounded_width.ToString.Length
                    Dim index_of_width = rounded_width.ToString.IndexOf(".")
                    ' Pixel distance between labelled ticks. Example: a 20 µm step at 0.05 µm per
                    ' pixel gives 400 px.
                    Dim width_in_10µm As Single = rounded_width / map_scalebar_multiplier

                    ' The grid legend draws rulers along the top and the left of the map. Ticks
                    ' start at the map origin (div2) and stop at the map's width or height.
                    If RB_grid_legende.Checked = True Then
                        ' DRAW SMALL DOTS
                        Dim newlabeldistancestart As Single = rounded_width / 4 / map_scalebar_multiplier
                        Dim square_length As Single = padding_div_2 - pading_div_32
                        ' Ruler baseline, measured from the top edge for the top ruler and from
                        ' the left edge for the left one. Example: with padding 320 it is 120,
                        ' minor ticks span 130 to 150, and the map begins at 160.
                        Dim baseline_distance As Integer = pading_div_8 + padding_div_4
                        ' The loop always runs 2001 times, but ticks beyond width1 or height1 are
                        ' not drawn. Example: 100 px spacing on a 2000 px width draws i = 0 to 20.
                        For i = 0 To 2000
                            If i * newlabeldistancestart <= width1 Then
                                g.DrawLine(pfin, i * newlabeldistancestart + padding_div_2, baseline_distance + pading_div_32, i * newlabeldistancestart + padding_div_2, baseline_distance + 3 * pading_div_32)
                            End If
                            If i * newlabeldistancestart <= height1 Then
                                g.DrawLine(pfin, baseline_distance + pading_div_32, i * newlabeldistancestart + padding_div_2, baseline_distance + 3 * pading_div_32, i * newlabeldistancestart + padding_div_2)
                            End If
                        Next
                        ' MONTRE AVEC LES GRANDS CHIFFRES'

                        For i = 0 To 500
                            ' Major ticks are taller than minor ones: they span from the baseline
                            ' itself down to baseline + 3·div32. Each is labelled with
                            ' rounded_width × i.
                            If i * width_in_10µm <= width1 Then
                                'draw the point 
                                g.DrawLine(p, i * width_in_10µm + padding_div_2, baseline_distance, i * width_in_10µm + padding_div_2, baseline_distance + 3 * pading_div_32)

                                note = (rounded_width * i).ToString
                                ' Labels are normalised to after_comma decimals. Longer ones are
                                ' rounded, shorter ones padded with zeros, and whole numbers gain
                                ' a period and zeros. Example: with "0.5", i = 2 prints "1", which
                                ' becomes "1.0". This only applies when ToString writes a period
                                ' as the decimal separator.
                                If note.IndexOf(".") > 0 Then
                                    Dim after_comma2 As Integer = note.Length - note.IndexOf(".") - 1
                                    If after_comma2 > after_comma Then
                                        'trop de chiffres après la virgule
                                        note = Round(rounded_width * i, after_comma).ToString
                                    ElseIf after_comma2 < after_comma Then
                                        'pas assez de zero
                                        For j = after_comma2 To after_comma - 1
                                            note = note & "0"
                                        Next
                                    End If
                                ElseIf after_comma > 0 Then
                                    note = note & "."
                                    For j = 0 To after_comma - 1
                                        note = note & "0"
                                    Next
                                End If

                                mysz = g.MeasureString(note, myfontscalebar)
                                ' The label is centred horizontally on its tick and ends 3 px
                                ' above the baseline.
                                g.DrawString(note, myfontscalebar, sbBack, New Point(i * width_in_10µm + padding_div_2 - mysz.Width / 2, baseline_distance - mysz.Height - 3))
                            End If

                            ' The left ruler reuses the same spacing and labels, with the
                            ' coordinates swapped.
                            If i * width_in_10µm <= height1 Then
                                'draw the point 
                                g.DrawLine(p, baseline_distance, i * width_in_10µm + padding_div_2, baseline_distance + 3 * pading_div_32, i * width_in_10µm + padding_div_2)

                                note = (rounded_width * i).ToString
                                If note.IndexOf(".") > 0 Then
                                    Dim after_comma2 As Integer = note.Length - note.IndexOf(".") - 1
                                    If after_comma2 > after_comma Then
                                        'trop de chiffres après la virgule
                                        note = Round(rounded_width * i, after_comma).ToString
                                    ElseIf after_comma2 < after_comma Then
                                        'pas assez de zero
                                        For j = after_comma2 To after_comma - 1
                                            note = note & "0"
                                        Next
                                    End If
                                ElseIf after_comma > 0 Then
                                    note = note & "."
                                    For j = 0 To after_comma - 1
                                        note = note & "0"
                                    Next
                                End If

                                mysz = g.MeasureString(note, myfontscalebar)
                                ' The left label is right-aligned 3 px before the baseline and
                                ' centred vertically on its tick.
                                g.DrawString(note, myfontscalebar, sbBack, New Point(baseline_distance - mysz.Width - 3, i * width_in_10µm + padding_div_2 - mysz.Height / 2))
                            End If
                        Next
                        ' The width of "µm__" is measured, but only "µm" is drawn. The two extra
                        ' characters' width stays as a gap before the map's left edge, at the
                        ' height of the top labels.
                        mysz = g.MeasureString("µm__", myfontscalebar)
                        g.DrawString("µm", myfontscalebar, sbBack, New Point(padding_div_2 - mysz.Width, baseline_distance - mysz.Height - 3))

                    End If

                    'image du centre
                    If CB_show_legende.Checked = False Then
                        ' The optional map shadow is a black fill at alpha 196, offset by div32
                        ' right and down. It is drawn before the map so only its offset edge
                        ' shows.
                        If CB_map_shadow.Checked = True Then g.FillRectangle(New SolidBrush(Color.FromArgb(196, 0, 0, 0)), padding_div_2 + pading_div_32, padding_div_2 + pading_div_32, width1, height1)
                        g.DrawImage(immapcliche, padding_div_2, padding_div_2, width1, height1)
                    Else
                        If legend_vertical = True Then
                            If CB_legende_Info.Checked Then
                                If CB_map_shadow.Checked Then g.FillRectangle(New SolidBrush(Color.FromArgb(196, 0, 0, 0)), padding_div_2 + pading_div_32, padding_div_2 + pading_div_32, width1, height1)
                                g.DrawImage(immapcliche, padding_div_2, padding_div_2, width1, height1)
                                ' With info shown, the vertical legend shadow spans two paddings
                                ' to the right of the map. Its right edge is stored in
                                ' legend_right and later bounds the info text width.
                                If CB_legende_shadow.Checked Then g.FillRectangle(New SolidBrush(Color.FromArgb(196, 0, 0, 0)), padding_div_2 + width1 + 2 * pading_div_32 + pading_div_32, padding_div_2 + pading_div_32, pading_left + pading_left, height1)
                                legend_right = padding_div_2 + width1 + 2 * pading_div_32 + pading_left + pading_left

                            Else
                                If CB_map_shadow.Checked = True Then g.FillRectangle(New SolidBrush(Color.FromArgb(196, 0, 0, 0)), padding_div_2 + pading_div_32, padding_div_2 + pading_div_32, width1, height1)
                                g.DrawImage(immapcliche, padding_div_2, padding_div_2, width1, height1)
                                ' Without the info block, the vertical legend shadow is only 1.5
                                ' paddings wide.
                                If CB_legende_shadow.Checked Then g.FillRectangle(New SolidBrush(Color.FromArgb(196, 0, 0, 0)), padding_div_2 + width1 + 2 * pading_div_32 + pading_div_32, padding_div_2 + pading_div_32, CSng(pading_left * 1.5), height1)
                            End If

                        Else
                            If CB_map_shadow.Checked = True Then g.FillRectangle(New SolidBrush(Color.FromArgb(196, 0, 0, 0)), padding_div_2 + pading_div_32, padding_div_2 + pading_div_32, width1, height1)
                            g.DrawImage(immapcliche, padding_div_2, padding_div_2, width1, height1)
                            ' The horizontal legend shadow is one padding tall, starting just
                            ' below the map.
                            If CB_legende_shadow.Checked Then g.FillRectangle(New SolidBrush(Color.FromArgb(196, 0, 0, 0)), padding_div_2 + pading_div_32, padding_div_2 + height1 + 2 * pading_div_32 + pading_div_32, width1, pading_left)

                        End If
                    End If
                    ' With the classic legend, the capture is drawn once more at the map position,
                    ' on top of any shadow.
                    If RB_classic_legende.Checked = True Then
                        g.DrawImage(immapcliche, padding_div_2, padding_div_2, width1, height1)
                    End If
                    'TEXTE AU DESSUS  SI LOUPE : DEBUT
                    '*******************************************************************************
                    Dim sbBackGround As New SolidBrush(Color.FromArgb(128, 255, 255, 255))
                    Dim fontfamily2 As String = "Arial Black"
                    Try
                        myfont = New Font(fontfamily2, 1, FontStyle.Bold)
                    Catch ex As Exception
                        fontfamily2 = "Arial"
                        myfont = New Font(fontfamily2, 1, FontStyle.Bold)
                    End Try
                    mysz = New Size(0, 0)
                    Dim diviseur As Integer = 10
                    ' Same sizing of the sample string as in the map-only branch. fontsize is
                    ' still 1 here, because map-only mode returned earlier.
                    If immapcliche.Width < immapcliche.Height Then diviseur = 2

                    Do Until mysz.Width >= immapcliche.Width / diviseur
                        mysz = g.MeasureString("  A T E X ", myfont)
                        fontsize += 1
                        myfont = New Font(fontfamily2, fontsize, FontStyle.Bold)
                    Loop

                    fontsize = Math.Min(fontsize, 14)
                    myfont = New Font(fontfamily2, CSng(fontsize * Math.Sqrt(ratio)), FontStyle.Bold)
                    mysz = g.MeasureString("  A T E X ", myfont)

                    'INFOS
                    '*******************************************

                    If CB_show_legende.Checked = True Then
                        'TITRE : Debut'
                        '*******************************************
                        Dim isPHASE As Boolean = False
                        ' isPHASE depends on the toolbar combo selection and is passed on to
                        ' trace_une_colorbar together with the histogram option.
                        If ToolStripComboBox_EBSD.SelectedItem = "Add Distribution on Colorbars" Then isPHASE = True
                        Dim position_y As Integer
                        ' Top of the text area below the map in the horizontal layout. Example:
                        ' height1 1200 with padding 320 gives 14 + 1200 + 320 + 80 = 1614.
                        position_y = 14 + height1 + padding_div_2 + padding_div_2 + padding_div_4
                        Dim position_x As Integer
                        Dim position_y_colorbar As Integer
                        Dim widthcolorbar As Integer
                        Dim heightcolorbar As Integer
                        ' fw is the left edge of the contour keys and of the vertical info
                        ' block, half a padding to the right of the colorbar position.
                        fw = padding + width1 + pading_div_8 + padding_div_2
                        'COLORBAR
                        If CB_legende_colorbar.Checked = True Then
                            If legend_vertical = True Then
                                ' The vertical colorbar is 24 px wide and as tall as the map,
                                ' placed div2 + div8 right of the map's right edge (div2 +
                                ' width1).
                                position_x = padding + width1 + pading_div_8
                                position_y_colorbar = padding_div_2
                                trace_une_colorbar(g, New Rectangle(position_x, position_y_colorbar, 24, height1), lamap, True, fontsizecolorbar, b, 4, 10, 10, 60, isPHASE, RB_distrib_histo.Checked)

                            Else
                                position_x = padding_div_2
                                ' The horizontal colorbar is 24 px tall and as wide as the map.
                                ' Example: its top is at 1200 + 160 + 80 + 40 + 20 = 1500.
                                position_y_colorbar = height1 + padding_div_2 + padding_div_4 + pading_div_8 + pading_div_16
                                trace_une_colorbar(g, New Rectangle(position_x, position_y_colorbar, width1, 24), lamap, False, fontsizecolorbar, b, 4, 10, 0, 60, isPHASE, RB_distrib_histo.Checked)
                            End If

                            If ToolStripBtnIsolignes.Checked = True Then
                                'Drawing the levels curves together with the colorbar
                                Dim characsize As SizeF = g.MeasureString("00.0e+22", myfontinfo)
                                Dim pen_iso As Pen
                                ' The key outline and text colour follow the white-background
                                ' flag, not dark. Keys are dark on a white canvas and white
                                ' otherwise.
                                If fondblanc Then
                                    pen_iso = New Pen(Color.FromArgb(255, 38, 46, 54), 1)
                                Else
                                    pen_iso = New Pen(Color.FromArgb(255, 255, 255, 255), 1)
                                End If
                                If legend_vertical = True Then

                                    With EBSD_isolignes

                                        ' Vertical keys are stacked from the top, highest level
                                        ' first: index NUD_nblevel - i - 1 reverses both the
                                        ' colour list and the level list. Each box is div4 wide,
                                        ' about 2/3 of div8 tall, and spaced twice its height
                                        ' apart.
                                        For i = 0 To .NUD_nblevel.Value - 1
                                            Dim rect2 As Rectangle
                                            rect2.Width = padding_div_4
                                            rect2.Height = 2 * pading_div_8 / 3
                                            rect2.X = fw + pading_div_32
                                            rect2.Y = padding_div_2 + (2 * rect2.Height) * i
                                            g.FillRectangle(New SolidBrush(.couleurs_local(.NUD_nblevel.Value - i - 1)), rect2)
                                            g.DrawRectangle(pen_iso, rect2)
                                            g.DrawString(.Levels_local(.NUD_nblevel.Value - (i) - 1).ToString("0.00e0"), myfontinfo, New SolidBrush(pen_iso.Color), rect2.X + rect2.Width + rect2.Height, rect2.Y)
                                        Next
                                    End With

                                Else
                                    Dim rect2 As Rectangle
                                    With EBSD_isolignes
                                        For i = 0 To .NUD_nblevel.Value - 1
                                            Dim add_space As Integer = 0
                                            ' Levels past the sixth go to a second row, div8
                                            ' lower. Their columns restart at i - 6, so level 7
                                            ' sits under level 1.
                                            If i > 5 Then add_space = pading_div_8
                                            rect2.Width = padding_div_4
                                            rect2.Height = 2 * pading_div_8 / 3
                                            If i <= 5 Then
                                                ' Column pitch is four box heights plus the sample
                                                ' label width.
                                                rect2.X = padding_div_2 + (4 * rect2.Height + characsize.Width) * i
                                            Else
                                                rect2.X = padding_div_2 + (4 * rect2.Height + characsize.Width) * (i - 6)
                                            End If
                                            rect2.Y = position_y + add_space
                                            g.FillRectangle(New SolidBrush(.couleurs_local(i)), rect2)
                                            g.DrawRectangle(pen_iso, rect2)
                                            g.DrawString(.Levels_local(i).ToString("0.00e0"), myfontinfo, New SolidBrush(pen_iso.Color), rect2.X + rect2.Width + rect2.Height / 2, rect2.Y)
                                        Next
                                    End With
                                    ' The info lines start below the key rows.
                                    position_y += 4 * rect2.Height
                                End If
                            End If
                        End If

                        'TITRE !!!!

                        If CB_legende_titre.Checked = True Then
                            If legend_vertical = True Then
                                Dim drawFormat As New StringFormat
                                drawFormat.FormatFlags = StringFormatFlags.DirectionVertical
                                Dim note2 As String
                                note2 = lamap.titre
                                Dim testsize As SizeF
                                testsize = g.MeasureString(note2, myfonttitre)
                                ' For a vertical title the horizontal measured width equals the
                                ' drawn length. The font shrinks 1 pt at a time until the title
                                ' fits the map height.
                                Do Until testsize.Width <= height1
                                    fontsizetitre -= 1
                                    myfonttitre = New Font(fontfamily, fontsizetitre, FontStyle.Bold)
                                    testsize = g.MeasureString(note2, myfonttitre)
                                Loop
                                Dim point0x As Single
                                Dim point0y As Single
                                ' The vertical title runs top-down next to the colorbar, 6·div32
                                ' right of the map edge, starting at the map's top.
                                point0x = padding_div_2 + width1 + 6 * pading_div_32
                                point0y = padding_div_2
                                g.DrawString(note2, myfonttitre, New SolidBrush(b), New Point(point0x, point0y), drawFormat)

                            Else
                                Dim note2 As String = lamap.titre
                                Dim testsize As SizeF
                                testsize = g.MeasureString(note2, myfonttitre)
                                ' The horizontal title shrinks until it fits the map width.
                                Do Until testsize.Width <= width1
                                    fontsizetitre -= 1
                                    myfonttitre = New Font(fontfamily, fontsizetitre, FontStyle.Bold)
                                    testsize = g.MeasureString(note2, myfonttitre)
                                Loop
                                ' With the grid legend the top band holds the ruler, so the title
                                ' goes just below the map. Otherwise it sits above the map by its
                                ' own height plus 2·div32.
                                If RB_grid_legende.Checked Then
                                    g.DrawString(note2, myfonttitre, New SolidBrush(b), New Point(padding_div_2, padding_div_2 + height1 + pading_div_32))
                                Else
                                    g.DrawString(note2, myfonttitre, New SolidBrush(b), New Point(padding_div_2, padding_div_2 - testsize.Height - 2 * pading_div_32))
                                End If
                            End If
                        End If

                        'statistiques !
                        If CB_legende_Info.Checked = True Then
                            Dim stats As moy_ecartype
                            ' Statistics come from the map values together with the phase array.
                            ' The entropy is computed separately from the map.
                            stats = average2D_nonindex(lamap.lesdonneesdelamap, lo_EBSD.Phase)
                            Dim entropy As Single = entropy_from_map(lamap, True)
                            If legend_vertical = True Then
                                Dim texte1 As String = "Resolution: " & lo_EBSD.NbpixX.ToString & "x" & lo_EBSD.NbpixY.ToString
                                Dim texte2 As String = "Step size: " & Round(lo_EBSD.stepX, 3).ToString & "µm"
                                Dim texte3 As String = "Index. Rate: " & Round(indexrate, 0).ToString & "%"
                                Dim texte4 As String = "Magnification: x" & lo_EBSD.Magnification.ToString
                                Dim texte5 As String = "Tension: " & lo_EBSD.Tension.ToString & "kV"
                                Dim texte6 As String = "Minimum: " & Single_to_string(lamap.leMinABS, lamap)
                                Dim texte7 As String = "Maximum: " & Single_to_string(lamap.leMaxABS, lamap)

                                ' Min and max are blanked when both are zero or when the title is
                                ' "Phases".
                                If (lamap.leMinABS = 0 And lamap.leMaxABS = 0) Or lamap.titre = "Phases" Then
                                    texte6 = ""
                                    texte7 = ""
                                End If
                                Dim extraforcolorbar As Single = 0
                                ' With no colorbar type, or a flat range (max equals min), the
                                ' info block is pulled left by half a padding.
                                If lamap.colorbartype = "" Or lamap.leMax = lamap.leMin Then

                                    extraforcolorbar = -padding_div_2

                                End If

                                Dim texte8 As String
                                Dim texte9 As String
                                Dim texte10 As String
                                Dim texte11 As String
                                Dim texte12 As String
                                Dim texte13 As String
                                Dim texte14 As String
                                ' All seven statistic lines are blanked when the standard
                                ' deviation is zero, or when the title is "Phases" or "Components
                                ' Map".
                                If stats.ecartype = 0 Or lamap.titre = "Phases" Or lamap.titre = "Components Map" Then
                                    texte8 = ""
                                    texte9 = ""
                                    texte10 = ""
                                    texte11 = ""
                                    texte12 = ""
                                    texte13 = ""
                                    texte14 = ""
                                Else
                                    texte8 = "Average: " & Single_to_string(stats.moy, lamap)
                                    texte9 = "S. Dev: " & Single_to_string(stats.ecartype, lamap)
                                    texte10 = "Entropy: " & Round(entropy, 3).ToString
                                    texte11 = "Median: " & Round(stats.mediane, 3).ToString
                                    texte12 = "Mode: " & Round(stats.mode, 3).ToString
                                    texte13 = "Skewness: " & Round(stats.skewness, 3).ToString
                                    texte14 = "Kurtosis: " & Round(stats.kurtosis, 3).ToString
                                End If

                                ' Picks the line with the most characters as a proxy for the
                                ' widest one. Only that line is measured while fitting the font.
                                note = texte1
                                If note.Length < texte2.Length Then note = texte2
                                If note.Length < texte3.Length Then note = texte3
                                If note.Length < texte4.Length Then note = texte4
                                If note.Length < texte5.Length Then note = texte5
                                If note.Length < texte6.Length Then note = texte6
                                If note.Length < texte7.Length Then note = texte7
                                If note.Length < texte8.Length Then note = texte8
                                If note.Length < texte9.Length Then note = texte9
                                If note.Length < texte10.Length Then note = texte10
                                If note.Length < texte11.Length Then note = texte11
                                If note.Length < texte12.Length Then note = texte12
                                If note.Length < texte13.Length Then note = texte13
                                If note.Length < texte14.Length Then note = texte14
                                Dim testsize As SizeF
                                testsize = g.MeasureString(note, myfontinfo)
                                ' The info font shrinks until the longest line fits between fw and
                                ' legend_right, less 2·div32.
                                Do Until testsize.Width <= legend_right - fw - 2 * pading_div_32
                                    fontsizeinfo -= 1
                                    myfontinfo = New Font(fontfamily, fontsizeinfo, FontStyle.Bold)
                                    testsize = g.MeasureString(note, myfontinfo)
                                Loop
                                ' The block is anchored 17 text-heights above the map's bottom
                                ' edge. Its 14 lines are spaced div8 apart, not by text height.
                                Dim hauteur0 As Single = testsize.Height * 17
                                g.DrawString(texte1, myfontinfo, New SolidBrush(b), New Point(extraforcolorbar + fw + pading_div_32, padding_div_2 + height1 - hauteur0))
                                g.DrawString(texte2, myfontinfo, New SolidBrush(b), New Point(extraforcolorbar + fw + pading_div_32, padding_div_2 + height1 - hauteur0 + pading_div_8))
                                g.DrawString(texte3, myfontinfo, New SolidBrush(b), New Point(extraforcolorbar + fw + pading_div_32, padding_div_2 + height1 - hauteur0 + 2 * pading_div_8))
                                g.DrawString(texte4, myfontinfo, New SolidBrush(b), New Point(extraforcolorbar + fw + pading_div_32, padding_div_2 + height1 - hauteur0 + 3 * pading_div_8))
                                g.DrawString(texte5, myfontinfo, New SolidBrush(b), New Point(extraforcolorbar + fw + pading_div_32, padding_div_2 + height1 - hauteur0 + 4 * pading_div_8))
                                g.DrawString(texte6, myfontinfo, New SolidBrush(b), New Point(extraforcolorbar + fw + pading_div_32, padding_div_2 + height1 - hauteur0 + 5 * pading_div_8))
                                g.DrawString(texte7, myfontinfo, New SolidBrush(b), New Point(extraforcolorbar + fw + pading_div_32, padding_div_2 + height1 - hauteur0 + 6 * pading_div_8))
                                g.DrawString(texte8, myfontinfo, New SolidBrush(b), New Point(extraforcolorbar + fw + pading_div_32, padding_div_2 + height1 - hauteur0 + 7 * pading_div_8))
                                g.DrawString(texte9, myfontinfo, New SolidBrush(b), New Point(extraforcolorbar + fw + pading_div_32, padding_div_2 + height1 - hauteur0 + 8 * pading_div_8))
                                g.DrawString(texte10, myfontinfo, New SolidBrush(b), New Point(extraforcolorbar + fw + pading_div_32, padding_div_2 + height1 - hauteur0 + 9 * pading_div_8))
                                g.DrawString(texte11, myfontinfo, New SolidBrush(b), New Point(extraforcolorbar + fw + pading_div_32, padding_div_2 + height1 - hauteur0 + 10 * pading_div_8))
                                g.DrawString(texte12, myfontinfo, New SolidBrush(b), New Point(extraforcolorbar + fw + pading_div_32, padding_div_2 + height1 - hauteur0 + 11 * pading_div_8))
                                g.DrawString(texte13, myfontinfo, New SolidBrush(b), New Point(extraforcolorbar + fw + pading_div_32, padding_div_2 + height1 - hauteur0 + 12 * pading_div_8))
                                g.DrawString(texte14, myfontinfo, New SolidBrush(b), New Point(extraforcolorbar + fw + pading_div_32, padding_div_2 + height1 - hauteur0 + 13 * pading_div_8))

                            Else

                                ' The horizontal layout puts acquisition data on a single line.
                                ' Its font shrinks until the line fits the canvas width less one
                                ' padding.
                                Dim texte_y1 As String = "Step size: " & Round(lo_EBSD.stepX, 3).ToString & "µm    Resolution: " & lo_EBSD.NbpixX.ToString & "x" & lo_EBSD.NbpixY.ToString & "    Index. Rate: " & Round(indexrate, 0).ToString & "%    Magnification: x" & lo_EBSD.Magnification.ToString & "    Tension: " & lo_EBSD.Tension.ToString & "kV"
                                Dim mysz_info As SizeF
                                mysz_info = g.MeasureString(texte_y1, myfontinfo)
                                Do Until mysz_info.Width <= newimage.Width - padding_div_2 - padding_div_2
                                    fontsizeinfo -= 1
                                    myfontinfo = New Font(fontfamily, fontsizeinfo, FontStyle.Bold)
                                    mysz_info = g.MeasureString(texte_y1, myfontinfo)
                                Loop

                                Dim texte_y2 As String
                                Dim texte_y3 As String = ""
                                ' The value line always starts with min and max. Average,
                                ' deviation and entropy, plus a third line of moments, are added
                                ' unless the deviation is zero or the title is "Phases".
                                If stats.ecartype = 0 Or lamap.titre = "Phases" Then
                                    texte_y2 = "Minimum: " & Single_to_string(lamap.leMinABS, lamap) & "    Maximum: " & Single_to_string(lamap.leMaxABS, lamap)
                                Else
                                    texte_y2 = "Minimum: " & Single_to_string(lamap.leMinABS, lamap) & "    Maximum: " & Single_to_string(lamap.leMaxABS, lamap) & "    Average: " & Single_to_string(stats.moy, lamap) & "    S. Dev: " & Single_to_string(stats.ecartype, lamap) & "    Entropy: " & Round(entropy, 3).ToString
                                    texte_y3 = "Skewness: " & Single_to_string(stats.skewness, lamap) & "    Kurtosis: " & Single_to_string(stats.kurtosis, lamap) & "    Median: " & Single_to_string(stats.mediane, lamap) & "    Mode: " & Single_to_string(stats.mode, lamap)
                                End If
                                If (lamap.leMinABS = 0 And lamap.leMaxABS = 0) Or lamap.titre = "Phases" Then
                                    texte_y2 = ""
                                    texte_y3 = ""
                                End If
                                Dim extraforcolorbar As Single = 0
                                If lamap.titre <> "Phases" Then

                                    ' OrElse skips the Substring call for titles shorter than 8
                                    ' characters, which would otherwise throw. Titles starting
                                    ' with "Clusters", or equal to "Components Map", never get the
                                    ' upward shift.
                                    If lamap.titre.Length < 8 OrElse (lamap.titre.Substring(0, 8) <> "Clusters" And lamap.titre <> "Components Map") Then

                                        If lamap.colorbartype = "" Or lamap.leMax = lamap.leMin Then

                                            ' When no colorbar is drawn, the text moves up by div2
                                            ' + div32 + div16 to take its place.
                                            extraforcolorbar = -(padding_div_2 + pading_div_32 + pading_div_16)

                                        End If
                                    End If

                                End If
                                ' The three lines are spaced by the measured line height plus 10
                                ' px and indented by 4·div32.
                                g.DrawString(texte_y1, myfontinfo, New SolidBrush(b), New Point(padding_div_2 + 4 * pading_div_32, extraforcolorbar + position_y))
                                g.DrawString(texte_y2, myfontinfo, New SolidBrush(b), New Point(padding_div_2 + 4 * pading_div_32, extraforcolorbar + position_y + mysz_info.Height + 10))
                                g.DrawString(texte_y3, myfontinfo, New SolidBrush(b), New Point(padding_div_2 + 4 * pading_div_32, extraforcolorbar + position_y + 2 * (mysz_info.Height + 10)))
                                Dim block3 As Integer = 14 + height1 + padding_div_2 + padding_div_2 + padding_div_4 + 2 * (mysz_info.Height + 10)
                            End If
                        End If
                        'END OF INFOS

                        'NAME AND COMPANY TOP
                        If CB_name_date.Checked Or CB_logo.Checked Then
                            Dim mythirdfont As New Font("Arial", 16, FontStyle.Italic)
                            ' What goes after the map depends on EDITION. "ACA" writes three text
                            ' lines. "PRO" and "EDU" write two lines and can add the user logo.
                            ' Any other value draws nothing here.
                            Select Case EDITION
                                Case "ACA"
                                    If legend_vertical = True Then
                                        Dim drawFormat As New StringFormat
                                        drawFormat.FormatFlags = StringFormatFlags.DirectionVertical
                                        Dim texte2 As String = NomUTILISATEUR & " " & NomUTILISATEUR2 & " - " & LADATE
                                        Dim mysz2 As SizeF = g.MeasureString(texte2, mythirdfont)
                                        ' Vertical text grows downward by its measured width.
                                        ' Subtracting that width from the map bottom aligns the
                                        ' end of each line with the bottom edge, and each further
                                        ' line moves right by one text height.
                                        If CB_name_date.Checked Then g.DrawString(texte2, mythirdfont, New SolidBrush(b), New Point(padding_div_2 + width1 + 3, padding_div_2 + height1 - mysz2.Width), drawFormat)

                                        ' Substring(0, Length) takes the whole string.
                                        texte2 = FileSansExt.Substring(0, FileSansExt.Length())
                                        Dim mysz22 As SizeF = g.MeasureString(texte2, mythirdfont)
                                        If CB_name_date.Checked Then g.DrawString(texte2, mythirdfont, New SolidBrush(b), New Point(padding_div_2 + width1 + 3 + mysz2.Height, padding_div_2 + height1 - mysz22.Width), drawFormat)

                                        texte2 = "www.texture-maps.example"
                                        Dim mysz222 As SizeF = g.MeasureString(texte2, mythirdfont)
                                        If CB_name_date.Checked Then g.DrawString(texte2, mythirdfont, New SolidBrush(b), New Point(padding_div_2 + width1 + 3 + 2 * mysz2.Height, padding_div_2 + height1 - mysz222.Width), drawFormat)

                                    Else
                                        Dim texte2 As String = NomUTILISATEUR & " " & NomUTILISATEUR2 & " - " & LADATE
                                        Dim mysz2 As SizeF = g.MeasureString(texte2, mythirdfont)
                                        ' Horizontal lines are right-aligned to the map's right
                                        ' edge and stacked below the map, starting 3 px under it.
                                        If CB_name_date.Checked Then g.DrawString(texte2, mythirdfont, New SolidBrush(b), New Point(padding_div_2 + width1 - mysz2.Width, padding_div_2 + height1 + 3))

                                        texte2 = FileSansExt.Substring(0, FileSansExt.Length())
                                        Dim mysz22 As SizeF = g.MeasureString(texte2, mythirdfont)
                                        If CB_name_date.Checked Then g.DrawString(texte2, mythirdfont, New SolidBrush(b), New Point(padding_div_2 + width1 - mysz22.Width, padding_div_2 + height1 + 3 + mysz2.Height))

                                        texte2 = "www.texture-maps.example"
                                        Dim mysz222 As SizeF = g.MeasureString(texte2, mythirdfont)
                                        If CB_name_date.Checked Then g.DrawString(texte2, mythirdfont, New SolidBrush(b), New Point(padding_div_2 + width1 - mysz222.Width, padding_div_2 + height1 + 3 + 2 * mysz2.Height))
                                    End If

                                Case "PRO", "EDU"
                                    If legend_vertical = True Then
                                        Dim drawFormat As New StringFormat
                                        drawFormat.FormatFlags = StringFormatFlags.DirectionVertical
                                        Dim texte2 As String = NomUTILISATEUR & " " & NomUTILISATEUR2 & " - " & LADATE
                                        Dim mysz2 As SizeF = g.MeasureString(texte2, mythirdfont)
                                        texte2 = FileSansExt.Substring(0, FileSansExt.Length())
                                        Dim mysz22 As SizeF = g.MeasureString(texte2, mythirdfont)
                                        ' The logo is rotated for the vertical layout. Its drawn
                                        ' width is two text heights, and its length keeps the
                                        ' logo's aspect ratio.
                                        Dim drawimg2 As Image = rotate_image(LOGO_USER)
                                        Dim target As New Size(mysz2.Height * 2, LOGO_USER.Width * mysz2.Height * 2 / LOGO_USER.Height)
                                        If CB_logo.Checked Then
                                            g.DrawImage(drawimg2, padding_div_2 + width1 + 3, padding_div_2 + height1 - target.Height, target.Width, target.Height)
                                        Else
                                            ' Without a logo, target.Height = -5 cancels the "- 5"
                                            ' gap below, so the text ends flush with the map
                                            ' bottom.
                                            target.Height = -5
                                        End If
                                        texte2 = NomUTILISATEUR & " " & NomUTILISATEUR2 & " - " & LADATE
                                        mysz2 = g.MeasureString(texte2, mythirdfont)
                                        If CB_name_date.Checked Then g.DrawString(texte2, mythirdfont, New SolidBrush(b), New Point(padding_div_2 + width1 + 3, padding_div_2 + height1 - mysz2.Width - target.Height - 5), drawFormat)

                                        texte2 = FileSansExt.Substring(0, FileSansExt.Length())
                                        mysz22 = g.MeasureString(texte2, mythirdfont)
                                        If CB_name_date.Checked Then g.DrawString(texte2, mythirdfont, New SolidBrush(b), New Point(padding_div_2 + width1 + 3 + mysz2.Height, padding_div_2 + height1 - mysz22.Width - target.Height - 5), drawFormat)

                                    Else
                                        Dim texte2 As String = NomUTILISATEUR & " " & NomUTILISATEUR2 & " - " & LADATE
                                        Dim mysz2 As SizeF = g.MeasureString(texte2, mythirdfont)
                                        texte2 = FileSansExt.Substring(0, FileSansExt.Length())
                                        Dim mysz22 As SizeF = g.MeasureString(texte2, mythirdfont)
                                        ' The horizontal logo is two text heights tall, with its
                                        ' width scaled by the logo's aspect ratio, and sits flush
                                        ' right under the map.
                                        Dim target As New Size(LOGO_USER.Width * mysz2.Height * 2 / LOGO_USER.Height, mysz2.Height * 2)
                                        If CB_logo.Checked Then
                                            g.DrawImage(LOGO_USER, padding_div_2 + width1 - target.Width, padding_div_2 + height1 + 3, target.Width, target.Height)
                                        Else
                                            ' Without a logo, target.Width = -5 cancels the 5 px
                                            ' gap, so the name and file lines right-align to the
                                            ' map edge.
                                            target.Width = -5
                                        End If

                                        texte2 = NomUTILISATEUR & " " & NomUTILISATEUR2 & " - " & LADATE
                                        mysz2 = g.MeasureString(texte2, mythirdfont)
                                        If CB_name_date.Checked Then g.DrawString(texte2, mythirdfont, New SolidBrush(b), New Point(padding_div_2 + width1 - mysz2.Width - target.Width - 5, padding_div_2 + height1 + 3))

                                        texte2 = FileSansExt.Substring(0, FileSansExt.Length())
                                        mysz22 = g.MeasureString(texte2, mythirdfont)
                                        If CB_name_date.Checked Then g.DrawString(texte2, mythirdfont, New SolidBrush(b), New Point(padding_div_2 + width1 - mysz22.Width - target.Width - 5, padding_div_2 + height1 + 3 + mysz2.Height))
                                    End If
                            End Select
                        End If

                    End If
                    'add layers
                    Try
                        ' Layers are resized to the capture size and drawn at the map origin,
                        ' offset by div2 to match the padded canvas.
                        For Each itm In ListView_layer_tobeplotted.Items
                            For Each thelayer In ListView_layers.CheckedItems
                                If itm.text = thelayer.text Then
                                    g.DrawImage(Resize_une_image(listlayer(thelayer.Index).limage, width1, height1), padding_div_2, padding_div_2)
                                End If
                            Next
                        Next
                    Catch ex As Exception
                        'il y a pu avoir un ajoput ou une suppression pendant l'execution
                    End Try
                    'UNITCELL!
                    If CB_include_UnitCell_Selection_in_export_map.Checked = True Then
                        ' The counters are 1-based, while the lists are read at i - 1. Phase
                        ' numbers are passed minus 1. Grain entries read Euler angles by grain id;
                        ' pixel entries read them from the scan arrays at the stored pixel
                        ' position.
                        For i = 1 To unit_cell_compt_grains
                            drawunitcell(GrEul(unit_cell_list_grains(i - 1)).fi1, GrEul(unit_cell_list_grains(i - 1)).fi, GrEul(unit_cell_list_grains(i - 1)).fi2, GrPhase(unit_cell_list_grains(i - 1)) - 1, unit_cell_POS_grains(i - 1).X, unit_cell_POS_grains(i - 1).Y, unit_cell_SIZE_grains(i - 1), g, padding_div_2, padding_div_2)
                        Next
                        For i = 1 To unit_cell_compt_pixels
                            drawunitcell(lo_EBSD.Phi1(unit_cell_list_pixels(i - 1).X, unit_cell_list_pixels(i - 1).Y), lo_EBSD.Phi0(unit_cell_list_pixels(i - 1).X, unit_cell_list_pixels(i - 1).Y), lo_EBSD.Phi2(unit_cell_list_pixels(i - 1).X, unit_cell_list_pixels(i - 1).Y), lo_EBSD.Phase(unit_cell_list_pixels(i - 1).X, unit_cell_list_pixels(i - 1).Y) - 1, unit_cell_POS_pixels(i - 1).X, unit_cell_POS_pixels(i - 1).Y, unit_cell_SIZE_pixels(i - 1), g, padding_div_2, padding_div_2)
                        Next
                    End If
                    'TRACES
                    If CB_include_traces_Selection_in_export_map.Checked = True Then
                        For i = 1 To unit_traces_compt_grains
                            ' Grain traces are drawn only for grain ids above 0.
                            If unit_traces_list_grains(i - 1) > 0 Then draw_traces(GrEul(unit_traces_list_grains(i - 1)).fi1, GrEul(unit_traces_list_grains(i - 1)).fi, GrEul(unit_traces_list_grains(i - 1)).fi2, GrPhase(unit_traces_list_grains(i - 1)) - 1, unit_traces_POS_grains(i - 1).X, unit_traces_POS_grains(i - 1).Y, unit_traces_SIZE_grains(i - 1), g, padding_div_2, padding_div_2)
                        Next
                        For i = 1 To unit_traces_compt_pixels
                            draw_traces(lo_EBSD.Phi1(unit_traces_list_pixels(i - 1).X, unit_traces_list_pixels(i - 1).Y), lo_EBSD.Phi0(unit_traces_list_pixels(i - 1).X, unit_traces_list_pixels(i - 1).Y), lo_EBSD.Phi2(unit_traces_list_pixels(i - 1).X, unit_traces_list_pixels(i - 1).Y), lo_EBSD.Phase(unit_traces_list_pixels(i - 1).X, unit_traces_list_pixels(i - 1).Y) - 1, unit_traces_POS_pixels(i - 1).X, unit_traces_POS_pixels(i - 1).Y, unit_traces_SIZE_pixels(i - 1), g, padding_div_2, padding_div_2)
                        Next
                    End If

                    ' The ellipse overlay is offset to the map origin like the other overlays.
                    If ToolStripBtnEllipse.Checked Then drawellipse(g, padding_div_2, padding_div_2)

                    'LEGENDE: Debut'
                    '*******************************************
                    If RB_classic_legende.Checked = True Then
                        Dim sbBackGround2 As New SolidBrush(Color.FromArgb(64, 0, 0, 0))

                        Dim fontfamily3 As String = "Arial"
                        Dim myfont3 As New Font(fontfamily3, fontsizescalebar, FontStyle.Bold)
                        Dim sbBack2 As New SolidBrush(b)

                        'linewidth
                        Dim linewidth0 As Single = padding_div_4
                        Dim linewidth1 As Single = linewidth0 / 4
                        Dim lineheight As Single = width_in_10µm
                        Dim textsz As SizeF
                        textsz = g.MeasureString(Round(rounded_width, 1).ToString & " µm", myfont3)
                        Dim lenombon As SizeF
                        probe = New SolidBrush(Color.FromArgb(96, 248, 248, 255))
                        lenombon = g.MeasureString("TORVATRO", myfont3)

                        Dim lx As Single = padding_div_2
                        Dim ly As Single = padding_div_2
                        g.FillRectangle(sbBack2, lx, ly + linewidth0 / 4 + height1, lineheight, linewidth1)
                        ' The label sits right of the bar, separated by div4/4. Its value is the
                        ' step rounded to one decimal, with "µm" appended.
                        g.DrawString(Round(rounded_width, 1).ToString & " µm", myfont3, sbBack2, New Point(lx + lineheight + linewidth0 / 4, ly + (linewidth0 - textsz.Height) / 4 + height1))

                    End If

                    'legend: fin

                End If
                ' Restores the box before returning, then redraws the view unzoomed. The capture
                ' is disposed once everything has been drawn onto the canvas.
                PictureBox1.Width = Panel43.Width
                PictureBox1.Height = Panel43.Height
                PictureBox1.Location = New Point(0, 0)
                nbzoomcount = 0
                redraw(lamap)

                g.Dispose()
                immapcliche.Dispose()
                ' The canvas is returned undisposed; the caller owns it.
                Return newimage
            End With
        Catch ex As Exception
            ' On failure the box is put back without a redraw. The function then returns Nothing,
            ' and any canvas or capture made so far is not disposed.
            PictureBox1.Width = Panel43.Width
            PictureBox1.Height = Panel43.Height
            PictureBox1.Location = New Point(0, 0)
        End Try
    End Function


End Class
