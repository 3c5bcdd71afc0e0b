' Builds an export image of a Raman map from the on-screen preview box PcB_Btmp. The box is first
' enlarged so that its longer side reaches an export resolution, and its rendering (the map, an
' optional superimposed layer and an optional video background) is captured into a bitmap. That
' capture is either returned on its own or drawn onto a larger canvas, with margins, a micrometre
' grid or scale bar, a colour bar, a title, a statistics block and name, date and logo lines, each
' chosen by form controls. Every margin comes from one base size and its successive halvings, so
' the layout scales with the map. On each exit the box is put back to the panel's size and
' position.
Option Strict Off
Option Explicit On

Partial Public Class Raman_Form
    Inherits Form

    ''' <summary>
    ''' Returns the finished image, or Nothing if an exception is caught. maponly returns the bare
    ''' capture with no margins. _blank keeps the map out of the capture; combined with maponly it
    ''' returns an empty bitmap of the same size, otherwise the empty canvas. fondblanc paints the
    ''' canvas white instead of leaving it transparent. dark switches the legend colour.
    ''' </summary>
    Function savemapasclipboard2_raman(lamap As MAP, fondblanc As Boolean, dark As Boolean, Optional maponly As Boolean = False, Optional _blank As Boolean = False) As Image
        ' Right-hand limit for the text of the vertical information block; compared against
        ' posixhmestextes when the info font is shrunk to fit.
        Dim posixmestextes As Single
        ' Left x of the vertical information block, placed just past the colour bar.
        Dim posixhmestextes As Integer
        Try

            ' Despite its name, this colour becomes couleurTXT and is used for all legend text,
            ' ticks and frame pens. The default is a dark slate; dark switches it to GhostWhite so
            ' text stays readable on a dark page.
            Dim backcolor As Color = Color.FromArgb(255, 38, 46, 54)
            If dark Then backcolor = Color.GhostWhite

            ' While enlarged, the box is moved below and to the right of Panel43. Every exit path
            ' resets it to (0,0) at the panel size.
            PcB_Btmp.Location = New Point(Panel43.Width, Panel43.Height + 25)

            'Map resolution:
            Dim mapwidth As Integer
            Dim mapheight As Integer
            Dim ratio As Single

            With PcB_Btmp
                ' The export target is at least 2000 pixels, even if the numeric control holds a
                ' lower value. The result is stored in the shared field Resol_Export_EBSD.
                Resol_Export_EBSD = CInt(Math.Max(2000, NUD_min_reso_map.Value))
                ' Taking the smaller of the two scale factors makes the larger side reach the
                ' target. Clamping at 1 means the box is never shrunk. Example: a 400x300 box
                ' gives min(5, 6.67) = 5, so it becomes 2000x1500. A box 2500 wide would give 0.8,
                ' which is clamped to 1.
                ratio = Math.Max(Math.Min(CSng(Resol_Export_EBSD) / .Width, CSng(Resol_Export_EBSD) / .Height), 1.0F)
                Dim new_width As Single = .Width * ratio
                Dim new_height As Single = .Height * ratio

                .Width = new_width  'do not set directly to the values neither .Width *= !! else error
                .Height = new_height

                ' The size the control actually took is read back. All later layout uses these
                ' integers, not new_width or new_height.
                mapwidth = .Width
                mapheight = .Height

                ' Called with PictureBoxSizeMode.Normal at the enlarged size. With _blank it is
                ' skipped, so the capture holds no map image.
                If Not _blank Then AutosizeImage_EBSDmap(lamap.limage, PcB_Btmp, PictureBoxSizeMode.Normal) ' resize la min map
                If ToolStripBtnSuper.Checked Then
                    ' The superimposed layer is applied only when the toolbar button is checked
                    ' and an image is present.
                    If mapsuper.limage IsNot Nothing Then
                        Public_Functions.AutosizeImagebackground(mapsuper.limage, PcB_Btmp, PictureBoxSizeMode.AutoSize)
                        superimp()
                    End If
                End If
                If CB_add_bkg_image.Checked Then ' this should be placed after the autosize and background image
                    If lo_RAMA.image_video IsNot Nothing Then
                        ' The video image is stretched over the whole enlarged box as its
                        ' background, and superimp is run again over it.
                        PcB_Btmp.BackgroundImage = lo_RAMA.image_video
                        PcB_Btmp.BackgroundImageLayout = ImageLayout.Stretch
                        superimp()
                    End If
                End If

            End With

            'BITMAP MAP:
            Dim lamapbitmap As New Bitmap(mapwidth, mapheight, Imaging.PixelFormat.Format32bppArgb)
            ' DrawToBitmap renders the control, background included, at its enlarged size. This
            ' single capture is the source for every output this method returns.
            PcB_Btmp.DrawToBitmap(lamapbitmap, New Rectangle(0, 0, mapwidth, mapheight))


            'Legende Parameters
            Dim couleurTXT As Color = backcolor
            Dim layfontt As String = "Arial"
            Dim laISfontt As Single = 1
            Dim SizeFontt As SizeF
            ' The font starts at 1 point and is grown by the sizing loop below.
            Dim bordfont As New Font(layfontt, laISfontt, FontStyle.Bold)

            ' Map-only export: returns the capture itself, with no canvas or legend.
            If maponly Then
                If Not _blank Then
                    ' The zoom counter is reset to 0 before each redraw_raman_map call in this
                    ' method.
                    nbzoomcount = 0
                    redraw_raman_map(lamap)
                    Dim graphmap As Graphics = Graphics.FromImage(lamapbitmap)
                    Dim couleurTXTbrushh As New SolidBrush(Color.FromArgb(128, 255, 255, 255))
                    Dim ff8 As String = "Arial Black"
                    Try
                        ' If creating an Arial Black font throws, the code falls back to Arial.
                        bordfont = New Font(ff8, 1, FontStyle.Bold)
                    Catch ex As Exception
                        ff8 = "Arial"
                        bordfont = New Font(ff8, 1, FontStyle.Bold)
                    End Try

                    SizeFontt = New Size(0, 0)
                    Dim coeff As Integer = 10
                    ' Sets the target text width: a tenth of the bitmap width for landscape or
                    ' square captures, and half of it for portrait ones.
                    If lamapbitmap.Width >= lamapbitmap.Height Then
                        coeff = 10
                    Else
                        coeff = 2
                    End If
                    ' Grows the font one point at a time until the measured string width reaches
                    ' the target. The measurement uses the previous font, so the loop ends with
                    ' laISfontt one point above the last size measured. Example: if the 9-point
                    ' font is the first to reach the target, laISfontt ends at 10.
                    While SizeFontt.Width < lamapbitmap.Width / coeff
                        SizeFontt = graphmap.MeasureString("  A T E X ", bordfont)
                        laISfontt += 1
                        bordfont.Dispose()
                        bordfont = New Font(ff8, laISfontt, FontStyle.Bold)
                    End While
                    ' The size is capped at 14, then scaled by the square root of the enlargement.
                    ' For example, 14 with ratio 5 gives about 31.3 points.
                    laISfontt = Math.Min(laISfontt, 14)
                    bordfont.Dispose()
                    bordfont = New Font(ff8, CSng(laISfontt * Math.Sqrt(ratio)), FontStyle.Bold)
                    SizeFontt = graphmap.MeasureString("  A T E X ", bordfont)

                    ' Puts the preview back at the panel's size and origin and redraws it before
                    ' returning the capture.
                    PcB_Btmp.Width = Panel43.Width
                    PcB_Btmp.Height = Panel43.Height
                    PcB_Btmp.Location = New Point(0, 0)
                    nbzoomcount = 0
                    redraw_raman_map(lamap)
                    ' These GDI objects are disposed here. The returned bitmap becomes the
                    ' caller's to dispose.
                    bordfont.Dispose()
                    couleurTXTbrushh.Dispose()
                    graphmap.Dispose()
                    Return lamapbitmap
                End If

                ' A new 32-bit ARGB bitmap that is never drawn on, so it is fully transparent. The
                ' capture is disposed instead of being returned.
                Dim blackeBmp As New Bitmap(lamapbitmap.Width, lamapbitmap.Height, Imaging.PixelFormat.Format32bppArgb)
                PcB_Btmp.Width = Panel43.Width
                PcB_Btmp.Height = Panel43.Height
                PcB_Btmp.Location = New Point(0, 0)
                nbzoomcount = 0
                redraw_raman_map(lamap)
                lamapbitmap.Dispose()
                Return blackeBmp
            End If

            ' The numeric control values are converted to Integer implicitly under Option Strict
            ' Off. The title and info sizes are reduced further down if their text does not fit.
            Dim legende_titre_font As Integer = NUD_legende_titre_font.Value
            Dim legende_info_font As Integer = NUD_legende_info_font.Value
            Dim legende_colorbar_font As Integer = NUD_legende_colorbar_font.Value
            Dim legende_scale_font As Integer = NUD_legende_scale_font.Value

            ' Four legend fonts: title, info, colour-bar and scale. Only the first two are ever
            ' rebuilt smaller.
            Dim legendefont As New Font(layfontt, legende_titre_font, FontStyle.Bold)
            Dim legendefontI As New Font(layfontt, legende_info_font, FontStyle.Bold)
            Dim legendefontO As New Font(layfontt, legende_colorbar_font, FontStyle.Bold)
            Dim legendefontS As New Font(layfontt, legende_scale_font, FontStyle.Bold)

            Dim couleurTXTbrush As New SolidBrush(couleurTXT)
            Dim couleurTXTshadowbrush As New SolidBrush(Color.FromArgb(255, 224, 224, 224))
            Dim noirfont As New Font("Arial", 38, FontStyle.Bold)
            ' The 4-pixel pen draws major ticks and frames, and the 2-pixel pen draws minor ticks.
            ' Both use the legend colour, not black.
            Dim noir As New Pen(couleurTXT, 4)
            Dim noir2 As New Pen(couleurTXT, 2)
            Dim blanc As New Pen(Color.GhostWhite, 12)

            'force if vertical colorbar set to true:
            Dim verticalscale As Boolean = False
            ' AUTO picks a vertical layout only for portrait maps. VERT and HORI force the
            ' orientation, and because they are tested later they override AUTO.
            If RB_Orient_Scale_AUTO.Checked Then If mapheight > mapwidth Then verticalscale = True
            If RB_Orient_Scale_VERT.Checked Then verticalscale = True
            If RB_Orient_Scale_HORI.Checked Then verticalscale = False

            ' The base margin is 20% of the larger map side, rounded up to an even number.
            ' Example: 2000x1500 gives 400, so the fractions are 200, 100, 50, 25, and CInt(12.5)
            ' = 12 under banker's rounding.
            Dim margeext10 As Integer = Math.Max(CInt(mapwidth * 0.2), CInt(mapheight * 0.2))
            If margeext10 Mod 2 > 0 Then margeext10 += 1
            Dim margeext20 As Integer = CInt(margeext10 / 2)
            Dim margeext40 As Integer = CInt(margeext10 / 4)
            Dim margeext80 As Integer = CInt(margeext10 / 8)
            Dim margeext160 As Integer = CInt(margeext10 / 16)
            Dim margeext320 As Integer = CInt(margeext10 / 32)
            ' Keeps the base margin as it was before any grid widening. It is used below for the
            ' widths of the legend shadows.
            Dim margeext320init320 As Integer = margeext10

            ' This canvas is only a temporary surface to measure text on. It is disposed below,
            ' and the real canvas is created once the margins are final.
            Dim Map_final As New Bitmap(mapwidth + margeext10 + margeext10 + margeext10, mapheight + margeext10 + margeext10, Imaging.PixelFormat.Format32bppArgb)
            Dim graph As Graphics = Graphics.FromImage(Map_final)

            ' The step box is visible on every export after the first. If its label plus one digit
            ' is wider than the 3/8-of-base gap before the map, the base is increased by 8/3 of
            ' the shortfall. Example: base 400 gives a 150-pixel gap; a 180-pixel label is 30
            ' short, so the base becomes 480, and 3/8 of 480 is 180.
            If TB_Grid_Step.Visible Then
                Dim cobefertext As SizeF = graph.MeasureString(TB_Grid_Step.Text, legendefontS)
                Dim cobefertext2 As SizeF = graph.MeasureString("0", legendefontS)
                If margeext80 + margeext40 < cobefertext.Width + cobefertext2.Width Then
                    margeext10 = CInt(margeext10 + 8 * (cobefertext.Width + cobefertext2.Width - (margeext80 + margeext40)) / 3)
                End If
                'unecase gratuite :
                If margeext10 Mod 2 > 0 Then margeext10 += 1
                ' All fractions are recomputed from the widened base. The earlier fractions would
                ' no longer match it.
                margeext20 = CInt(margeext10 / 2)
                margeext40 = CInt(margeext10 / 4)
                margeext80 = CInt(margeext10 / 8)
                margeext160 = CInt(margeext10 / 16)
                margeext320 = CInt(margeext10 / 32)
            End If

            ' Width of the largest value in scientific notation plus its unit, in the scale font.
            ' Half of this width is added to each canvas width below as room on the right.
            Dim segmentcolorlength As SizeF = graph.MeasureString(lamap.leMax.ToString("0.00e0") + " " + lamap.unite, legendefontS)

            graph.FillRectangle(Brushes.White, margeext20 - (2 * margeext320), margeext20 - (2 * margeext320), mapwidth + (4 * margeext320), mapheight + (4 * margeext320))
            graph.DrawRectangle(noir, margeext20 - (2 * margeext320), margeext20 - (2 * margeext320), mapwidth + (4 * margeext320), mapheight + (4 * margeext320))
            graph.Dispose()
            Map_final.Dispose()

            ' The map is always placed at (margeext20, margeext20). With no legend, the canvas
            ' adds 3/4 of a base plus half the label width across, and one base down.
            If Not CB_show_legende.Checked Then
                Map_final = New Bitmap(CInt(mapwidth + margeext20 + margeext40 + segmentcolorlength.Width / 2),
                                        mapheight + margeext10, Imaging.PixelFormat.Format32bppArgb)
                graph = Graphics.FromImage(Map_final)
                ' When fondblanc is False the canvas is left transparent.
                If fondblanc Then graph.FillRectangle(Brushes.White, 0, 0, mapwidth + margeext20 + margeext40 + segmentcolorlength.Width / 2, mapheight + margeext10)
            ElseIf verticalscale Then ' vertical scale
                ' With a vertical scale, three bases are added across to hold the colour bar,
                ' title and info column to the right of the map.
                Map_final = New Bitmap(CInt(mapwidth + margeext10 + margeext10 + margeext10 + segmentcolorlength.Width / 2),
                                        mapheight + margeext10, Imaging.PixelFormat.Format32bppArgb)
                graph = Graphics.FromImage(Map_final)
                If fondblanc Then graph.FillRectangle(Brushes.White, 0, 0, mapwidth + margeext10 + margeext10 + margeext10 + segmentcolorlength.Width / 2, mapheight + margeext10)
            Else 'horizontal scale
                ' With a horizontal scale, two bases are added down, because the colour bar, title
                ' and info lines sit below the map.
                Map_final = New Bitmap(CInt(mapwidth + margeext20 + margeext40 + segmentcolorlength.Width / 2),
                                       mapheight + margeext10 + margeext10, Imaging.PixelFormat.Format32bppArgb)
                graph = Graphics.FromImage(Map_final)
                If fondblanc Then graph.FillRectangle(Brushes.White, 0, 0, mapwidth + margeext20 + margeext40 + segmentcolorlength.Width / 2, mapheight + margeext10 + margeext10)
            End If

            ' With _blank the canvas is returned sized and filled but with nothing drawn on it.
            If Not _blank Then

                'ajoute lechelle ici:
                Dim nbpixx As Integer = mapwidth
                ' Micrometres per output pixel: the scan width (pixel count times step) divided by
                ' the capture width.
                Dim echellpetitpt As Single = CSng(lo_RAMA.NbpixX * lo_RAMA.stepX / mapwidth)

                ' The starting major step is the physical length of a tenth of the capture width.
                ' It is then snapped to a rounded value. Example: capture width 2000 at 0.1 µm per
                ' pixel gives 200 pixels, or 20 µm. That stays at CInt(2)*10 = 20, and is then
                ' doubled to 40.
                Dim echellegrospoints As Single = CInt(CSng(nbpixx / 10))
                echellegrospoints *= echellpetitpt
                ' Values below 0.001 keep their computed value. Values from 0.001 up to 10 are
                ' raised to the next value on the ladder.
                If echellegrospoints < 0.001 Then
                    echellegrospoints = echellegrospoints
                ElseIf echellegrospoints < 0.01 Then
                    echellegrospoints = 0.01
                ElseIf echellegrospoints < 0.1 Then
                    echellegrospoints = 0.1
                ElseIf echellegrospoints < 0.2 Then
                    echellegrospoints = 0.2
                ElseIf echellegrospoints < 0.3 Then
                    echellegrospoints = 0.3
                ElseIf echellegrospoints < 0.4 Then
                    echellegrospoints = 0.4
                ElseIf echellegrospoints < 0.5 Then
                    echellegrospoints = 0.5
                ElseIf echellegrospoints < 1 Then
                    echellegrospoints = 1
                ElseIf echellegrospoints < 2 Then
                    echellegrospoints = 2
                ElseIf echellegrospoints < 3 Then
                    echellegrospoints = 3
                ElseIf echellegrospoints < 4 Then
                    echellegrospoints = 4
                ElseIf echellegrospoints < 5 Then
                    echellegrospoints = 5
                ElseIf echellegrospoints < 10 Then
                    echellegrospoints = 10
                ElseIf echellegrospoints < 100 Then
                    ' CInt uses banker's rounding, so 25 becomes 20 but 35 becomes 40.
                    echellegrospoints = CInt(echellegrospoints / 10) * 10
                ElseIf echellegrospoints < 1000 Then
                    echellegrospoints = CInt(echellegrospoints / 100) * 100
                Else
                    echellegrospoints = 1000
                End If
                ' The step is doubled whichever orientation is chosen.
                If verticalscale Then
                    echellegrospoints = 2 * echellegrospoints
                Else
                    echellegrospoints = 2 * echellegrospoints
                End If

                ' On the first export the computed step is written into the box, and the box and
                ' its label are shown. Later exports use whatever the user typed. If the text
                ' cannot be converted, the computed step is written back into the box.
                If Not TB_Grid_Step.Visible Then
                    TB_Grid_Step.Text = echellegrospoints.ToString
                    TB_Grid_Step.Visible = True
                    Label386.Visible = True
                Else
                    'application du step renseigne dans le tb...
                    Try
                        echellegrospoints = CSng(TB_Grid_Step.Text)
                    Catch

                        TB_Grid_Step.Text = echellegrospoints.ToString

                    End Try

                End If

                'precision sur le nombre de chiffres après la virgule dans le TB:
                Dim mmm As String = TB_Grid_Step.Text
                Dim countdeci As Integer
                If mmm.IndexOf(".") > 0 Then
                    countdeci = mmm.Length - mmm.IndexOf(".") - 1
                Else
                    countdeci = 0
                End If


                Dim m As Integer = echellegrospoints.ToString.Length
                Dim m1 As Integer = echellegrospoints.ToString.IndexOf(".")

                ' Pixel spacing of the major ticks. In the example above it is 40 / 0.1 = 400
                ' pixels.
                Dim gyn As Single = CSng(echellegrospoints / echellpetitpt)

                ' Grid legend: ticks and labels run along the top and left edges of the map.
                If RB_grid_legende.Checked Then

                    'petites gradations:
                    Dim kyyyr As Single = CSng(echellegrospoints / 4 / echellpetitpt)
                    Dim i As Integer
                    For i = 0 To 2000
                        If i * kyyyr <= mapwidth Then
                            graph.DrawLine(noir2, (i * kyyyr) + margeext20, margeext40 + margeext80 + margeext320, (i * kyyyr) + margeext20, margeext40 + margeext80 + (3 * margeext320))
                        End If
                        If i * kyyyr <= mapheight Then
                            graph.DrawLine(noir2, margeext40 + margeext80 + margeext320, (i * kyyyr) + margeext20, margeext40 + margeext80 + (3 * margeext320), (i * kyyyr) + margeext20)
                        End If
                    Next

                    For i = 0 To 500
                        ' Major ticks along the top. Each label is centred on its tick, with its
                        ' bottom 3 pixels above the tick.
                        If i * gyn <= mapwidth Then
                            graph.DrawLine(noir, i * gyn + margeext20, margeext40 + margeext80, i * gyn + margeext20, margeext40 + margeext80 + (3 * margeext320))
                            ' The label's decimals are forced to countdeci: extra decimals are
                            ' rounded off, and short ones are padded with zeros. Example: with
                            ' countdeci 1 and step 0.5, i = 3 gives "1.5", and i = 2 gives "1",
                            ' which becomes "1.0".
                            Dim txtecrit As String = (echellegrospoints * i).ToString
                            If txtecrit.IndexOf(".") > 0 Then
                                Dim shshdhsekjk As Integer = txtecrit.Length - txtecrit.IndexOf(".") - 1
                                If shshdhsekjk > countdeci Then txtecrit = Math.Round(echellegrospoints * i, countdeci).ToString
                                If shshdhsekjk < countdeci Then
                                    For zzz = shshdhsekjk To countdeci - 1
                                        txtecrit = txtecrit + "0"
                                    Next
                                End If

                            Else

                                If countdeci > 0 Then
                                    txtecrit = txtecrit + "."
                                    For zzz = 0 To countdeci - 1
                                        txtecrit = txtecrit + "0"
                                    Next
                                End If
                            End If
                            Dim texttestsize As SizeF = graph.MeasureString(txtecrit, legendefontS)
                            graph.DrawString(txtecrit, legendefontS, couleurTXTbrush, New Point(CInt(i * gyn + margeext20 - (texttestsize.Width / 2)), CInt(margeext40 + margeext80 - texttestsize.Height - 3)))
                        End If
                        ' The same ticks along the left edge. Labels are right-aligned 3 pixels
                        ' short of the tick and centred on it vertically.
                        If i * gyn <= mapheight Then
                            graph.DrawLine(noir, margeext40 + margeext80, i * gyn + margeext20, margeext40 + margeext80 + (3 * margeext320), i * gyn + margeext20)
                            Dim txtecrit As String = (echellegrospoints * i).ToString
                            If txtecrit.IndexOf(".") > 0 Then
                                Dim shshdhsekjk As Integer = txtecrit.Length - txtecrit.IndexOf(".") - 1
                                If shshdhsekjk > countdeci Then txtecrit = Math.Round(echellegrospoints * i, countdeci).ToString
                                If shshdhsekjk < countdeci Then
                                    For zzz = shshdhsekjk To countdeci - 1
                                        txtecrit = txtecrit + "0"
                                    Next
                                End If

                            Else
                                If countdeci > 0 Then
                                    txtecrit = txtecrit + "."
                                    For zzz = 0 To countdeci - 1
                                        txtecrit = txtecrit + "0"
                                    Next
                                End If
                            End If
                            Dim texttestsize As SizeF = graph.MeasureString(txtecrit, legendefontS)
                            graph.DrawString(txtecrit, legendefontS, couleurTXTbrush, New Point(CInt(margeext40 + margeext80 - texttestsize.Width - 3), CInt(i * gyn + margeext20 - (texttestsize.Height / 2))))
                        End If
                    Next

                    ' The unit goes at the top-left corner. It is measured with two extra
                    ' characters so that it stands clear of the first label.
                    Dim ffff As SizeF = graph.MeasureString("µm__", legendefontS)
                    graph.DrawString("µm", legendefontS, couleurTXTbrush, New Point(CInt(margeext20 - ffff.Width), CInt(margeext40 + margeext80 - ffff.Height - 3)))

                End If

                If Not CB_show_legende.Checked Then
                    ' The shadow is filled first, offset by margeext320, and the map is drawn over
                    ' it. Reversing the two would hide the map.
                    If CB_map_shadow.Checked Then graph.FillRectangle(New SolidBrush(Color.FromArgb(196, 0, 0, 0)), margeext20 + margeext320, margeext20 + margeext320, mapwidth, mapheight)
                    graph.DrawImage(lamapbitmap, margeext20, margeext20, mapwidth, mapheight)

                ElseIf verticalscale Then ' vertical scale
                    If CB_legende_Info.Checked Then
                        If CB_map_shadow.Checked Then graph.FillRectangle(New SolidBrush(Color.FromArgb(196, 0, 0, 0)), margeext20 + margeext320, margeext20 + margeext320, mapwidth, mapheight)  'little shadow
                        graph.DrawImage(lamapbitmap, margeext20, margeext20, mapwidth, mapheight)
                        If CB_legende_shadow.Checked Then
                            ' The legend-panel shadow starts just right of the map and is two
                            ' original bases wide, matching the column reserved for the info text.
                            graph.FillRectangle(New SolidBrush(Color.FromArgb(196, 0, 0, 0)), margeext20 + mapwidth + (2 * margeext320) + margeext320, margeext20 + margeext320, margeext320init320 + margeext320init320, mapheight)
                        End If
                        ' posixmestextes keeps its Dim value 0 unless this branch runs; posixhmestextes
                        ' is set here and again with the colour bar. The vertical info block
                        ' subtracts one from the other.
                        posixmestextes = margeext20 + mapwidth + (2 * margeext320) + margeext320init320 + margeext320init320
                        posixhmestextes = margeext10 + mapwidth + margeext80 + margeext20
                    Else
                        If CB_map_shadow.Checked Then graph.FillRectangle(New SolidBrush(Color.FromArgb(196, 0, 0, 0)), margeext20 + margeext320, margeext20 + margeext320, mapwidth, mapheight)  'little shadow
                        graph.DrawImage(lamapbitmap, margeext20, margeext20, mapwidth, mapheight)
                        If CB_legende_shadow.Checked Then
                            graph.FillRectangle(New SolidBrush(Color.FromArgb(196, 0, 0, 0)), margeext20 + mapwidth + (2 * margeext320) + margeext320, margeext20 + margeext320, CInt(margeext320init320 * 1.5), mapheight)
                        End If
                    End If
                Else 'horizontal scale
                    If CB_map_shadow.Checked Then graph.FillRectangle(New SolidBrush(Color.FromArgb(196, 0, 0, 0)), margeext20 + margeext320, margeext20 + margeext320, mapwidth, mapheight)  'little shadow
                    graph.DrawImage(lamapbitmap, margeext20, margeext20, mapwidth, mapheight)
                    If CB_legende_shadow.Checked Then
                        graph.FillRectangle(New SolidBrush(Color.FromArgb(196, 0, 0, 0)), CInt(margeext20 + margeext320), margeext20 + mapheight + (2 * margeext320) + margeext320, mapwidth, margeext320init320)
                    End If
                End If

                ' The classic legend draws the capture again at the same position.
                If RB_classic_legende.Checked Then
                    graph.DrawImage(lamapbitmap, margeext20, margeext20, mapwidth, mapheight)

                End If

                Dim legendefont3 As Font

                Dim couleurTXTbrushh As New SolidBrush(Color.FromArgb(128, 255, 255, 255))
                Dim ff8 As String = "Arial Black"
                Try
                    legendefont3 = New Font(ff8, 1, FontStyle.Bold)
                Catch ex As Exception
                    ff8 = "Arial"
                    legendefont3 = New Font(ff8, 1, FontStyle.Bold)
                End Try

                Dim finsizeFontt As SizeF = New Size(0, 0)
                Dim coeff As Integer = 10
                If lamapbitmap.Width >= lamapbitmap.Height Then
                    coeff = 10
                Else
                    coeff = 2
                End If
                While finsizeFontt.Width < lamapbitmap.Width / coeff
                    finsizeFontt = graph.MeasureString("  A T E X ", legendefont3)
                    laISfontt += 1
                    legendefont3 = New Font(ff8, laISfontt, FontStyle.Bold)
                End While
                laISfontt = Math.Min(laISfontt, 14)
                legendefont3 = New Font(ff8, CSng(laISfontt * Math.Sqrt(ratio)), FontStyle.Bold)
                finsizeFontt = graph.MeasureString("  A T E X ", legendefont3)


                If CB_show_legende.Checked Then


                    ' Tells the colour-bar routine whether to add the distribution, and whether to
                    ' draw it as a histogram.
                    Dim resul_indexé2 As Boolean = False
                    If CB_add_distribution.Checked Then resul_indexé2 = True


                    'COLORBAR LEGENDE:
                    If CB_legende_colorbar.Checked Then
                        Dim anchorcolorbar As Point

                        ' The colour bar is 24 pixels thick. Vertically it sits right of the map
                        ' and spans the map height. Horizontally it sits below the map and spans
                        ' the map width.
                        If verticalscale Then
                            anchorcolorbar = New Point(CInt(margeext10 + mapwidth + margeext80), CInt(margeext20))
                            trace_une_colorbar_raman(graph, New Rectangle(anchorcolorbar.X, anchorcolorbar.Y, 24, mapheight), lamap, True, legende_colorbar_font, couleurTXT, 4, 10, 10, 60, resul_indexé2, RB_distrib_histo.Checked)
                        Else
                            anchorcolorbar = New Point(CInt(margeext20), CInt(mapheight + margeext20 + margeext40 + margeext80 + margeext160))
                            trace_une_colorbar_raman(graph, New Rectangle(anchorcolorbar.X, anchorcolorbar.Y, mapwidth, 24), lamap, False, legende_colorbar_font, couleurTXT, 4, 10, 0, 60, resul_indexé2, RB_distrib_histo.Checked)
                        End If
                        ' The info column's left edge is set here too, so the vertical info block
                        ' still gets a left bound when the colour bar is shown.
                        posixhmestextes = margeext10 + mapwidth + margeext80 + margeext20
                    End If

                    'TITRE LEGENDE:
                    If CB_legende_titre.Checked Then
                        ' The vertical title is drawn top-down to the right of the map. Its font
                        ' loses one point at a time until the title is no longer than the map
                        ' height.
                        If verticalscale Then
                            Dim sf As New StringFormat()
                            sf.FormatFlags = StringFormatFlags.DirectionVertical
                            Dim lechainetitre As String = lamap.titre
                            Dim sizetitrelongueur As SizeF = graph.MeasureString(lechainetitre, legendefont)
                            While sizetitrelongueur.Width > mapheight
                                legende_titre_font -= 1
                                legendefont = New Font(layfontt, legende_titre_font, FontStyle.Bold)
                                sizetitrelongueur = graph.MeasureString(lechainetitre, legendefont)
                            End While

                            Dim textposx As Single = margeext20 + mapwidth + (6 * margeext320)
                            Dim textposy As Single = margeext20
                            graph.DrawString(lechainetitre, legendefont, New SolidBrush(couleurTXT), New Point(CInt(textposx), CInt(textposy)), sf)
                        Else
                            Dim lechainetitre As String = lamap.titre
                            Dim sizetitrelongueur As SizeF = graph.MeasureString(lechainetitre, legendefont)
                            While sizetitrelongueur.Width > mapwidth
                                legende_titre_font -= 1
                                legendefont = New Font(layfontt, legende_titre_font, FontStyle.Bold)
                                sizetitrelongueur = graph.MeasureString(lechainetitre, legendefont)
                            End While
                            ' In the horizontal layout the title goes below the map when the grid
                            ' labels occupy the top edge, and above the map otherwise.
                            If RB_grid_legende.Checked Then
                                graph.DrawString(lechainetitre, legendefont, New SolidBrush(couleurTXT), New Point(CInt(margeext20), CInt(margeext20 + mapheight + 1 * margeext320)))
                            Else
                                graph.DrawString(lechainetitre, legendefont, New SolidBrush(couleurTXT), New Point(CInt(margeext20), CInt(margeext20 - sizetitrelongueur.Height - (2 * margeext320))))
                            End If
                        End If
                    End If

                    'INFO LEGENDE:
                    If CB_legende_Info.Checked Then

                        ' Map statistics and entropy are computed once and shared by both info
                        ' layouts.
                        Dim lesstatsmoy As moy_ecartype = average2D(lamap.lesdonneesdelamap)
                        Dim entropy1 As Single = entropy_from_map(lamap, False)

                        If verticalscale Then
                            Dim chaineA As String = "Resolution: " + lo_RAMA.NbpixX.ToString + "x" + lo_RAMA.NbpixY.ToString
                            Dim chaineB As String = "Step size: " + Math.Round(lo_RAMA.stepX, 3).ToString + "µm"
                            Dim chaineC As String = "Index. Rate: " + Math.Round(indexrate, 0).ToString + "%"

                            Dim chaineD As String = "Minimum: " + Single_to_string(lamap.leMinABS, lamap)
                            Dim chaineE As String = "Maximum: " + Single_to_string(lamap.leMaxABS, lamap)
                            ' In VB, And binds tighter than Or. Minimum and maximum are hidden
                            ' when both are zero, or when the map is titled "Phases".
                            If lamap.leMinABS = 0 And lamap.leMaxABS = 0 Or lamap.titre = "Phases" Then
                                chaineD = ""
                                chaineE = ""
                            End If

                            Dim chaineF, chaineG, chaineH, chaineI, chaineJ As String
                            ' When the standard deviation is zero, or the map is the phases map,
                            ' every statistics line is blanked.
                            If lesstatsmoy.ecartype = 0 Or lamap.titre = "Phases" Then
                                chaineF = ""
                                chaineG = ""
                                chaineH = ""
                                chaineI = ""
                                chaineJ = ""
                            Else
                                chaineF = "Average: " + Single_to_string(lesstatsmoy.moy, lamap)
                                chaineG = "S. Dev: " + Single_to_string(lesstatsmoy.ecartype, lamap)
                                chaineH = "Entropy: " + Math.Round(entropy1, 3).ToString
                                chaineI = "Median: " + Math.Round(lesstatsmoy.mediane, 3).ToString
                                chaineJ = "Mode: " + Math.Round(lesstatsmoy.mode, 3).ToString
                            End If
                            'définit la chaine la plus longue parmi les infos:
                            Dim chainelaplus As String = chaineA
                            If chainelaplus.Length < chaineB.Length Then chainelaplus = chaineB
                            If chainelaplus.Length < chaineC.Length Then chainelaplus = chaineC
                            If chainelaplus.Length < chaineD.Length Then chainelaplus = chaineD
                            If chainelaplus.Length < chaineE.Length Then chainelaplus = chaineE
                            If chainelaplus.Length < chaineF.Length Then chainelaplus = chaineF
                            If chainelaplus.Length < chaineG.Length Then chainelaplus = chaineG
                            If chainelaplus.Length < chaineH.Length Then chainelaplus = chaineH
                            If chainelaplus.Length < chaineI.Length Then chainelaplus = chaineI
                            If chainelaplus.Length < chaineJ.Length Then chainelaplus = chaineJ

                            Dim sizetitrelongueur As SizeF = graph.MeasureString(chainelaplus, legendefontI)
                            While sizetitrelongueur.Width > (posixmestextes - posixhmestextes - (2 * margeext320))
                                legende_info_font -= 1
                                legendefontI = New Font(layfontt, legende_info_font, FontStyle.Bold)
                                sizetitrelongueur = graph.MeasureString(chainelaplus, legendefontI)
                            End While

                            ' The block's top sits nine text heights plus half a base above the
                            ' map bottom. Rows step by margeext80, and the row offsets 3 and 4 are
                            ' left empty between the scan details and the value statistics.
                            Dim posy As Single = (sizetitrelongueur.Height * 9) + (4 * margeext80)   'la on a 9 ligne de 15 pix

                            graph.DrawString(chaineA, legendefontI, New SolidBrush(couleurTXT), New Point(CInt(posixhmestextes + margeext320), CInt(margeext20 + mapheight - posy)))
                            graph.DrawString(chaineB, legendefontI, New SolidBrush(couleurTXT), New Point(CInt(posixhmestextes + margeext320), CInt(margeext20 + mapheight - posy + margeext80)))
                            graph.DrawString(chaineC, legendefontI, New SolidBrush(couleurTXT), New Point(CInt(posixhmestextes + margeext320), CInt(margeext20 + mapheight - posy + 2 * margeext80)))
                            graph.DrawString(chaineD, legendefontI, New SolidBrush(couleurTXT), New Point(CInt(posixhmestextes + margeext320), CInt(margeext20 + mapheight - posy + 5 * margeext80)))
                            graph.DrawString(chaineE, legendefontI, New SolidBrush(couleurTXT), New Point(CInt(posixhmestextes + margeext320), CInt(margeext20 + mapheight - posy + 6 * margeext80)))
                            graph.DrawString(chaineF, legendefontI, New SolidBrush(couleurTXT), New Point(CInt(posixhmestextes + margeext320), CInt(margeext20 + mapheight - posy + 7 * margeext80)))
                            graph.DrawString(chaineG, legendefontI, New SolidBrush(couleurTXT), New Point(CInt(posixhmestextes + margeext320), CInt(margeext20 + mapheight - posy + 8 * margeext80)))
                            graph.DrawString(chaineH, legendefontI, New SolidBrush(couleurTXT), New Point(CInt(posixhmestextes + margeext320), CInt(margeext20 + mapheight - posy + 9 * margeext80)))
                            graph.DrawString(chaineI, legendefontI, New SolidBrush(couleurTXT), New Point(CInt(posixhmestextes + margeext320), CInt(margeext20 + mapheight - posy + 10 * margeext80)))
                            graph.DrawString(chaineJ, legendefontI, New SolidBrush(couleurTXT), New Point(CInt(posixhmestextes + margeext320), CInt(margeext20 + mapheight - posy + 11 * margeext80)))

                        Else

                            ' The first info line is shrunk until it fits the canvas width less
                            ' one base. The statistics lines reuse that same font.
                            Dim txt As String = "Step size: " + Math.Round(lo_RAMA.stepX, 3).ToString + "µm    " +
                                "Resolution: " + lo_RAMA.NbpixX.ToString + "x" + lo_RAMA.NbpixY.ToString + "    Index. Rate: " + Math.Round(indexrate, 0).ToString + "%    "
                            Dim sizetitrelongueur As SizeF = graph.MeasureString(txt, legendefontI)
                            While sizetitrelongueur.Width > (Map_final.Width - margeext20 - margeext20)
                                legende_info_font -= 1
                                legendefontI = New Font(layfontt, legende_info_font, FontStyle.Bold)
                                sizetitrelongueur = graph.MeasureString(txt, legendefontI)
                            End While
                            Dim chaineA As String
                            Dim chaineB As String = ""
                            If lesstatsmoy.ecartype = 0 Or lamap.titre = "Phases" Then
                                chaineA = "Minimum: " + Single_to_string(lamap.leMinABS, lamap) + "    Maximum: " + Single_to_string(lamap.leMaxABS, lamap)
                            Else
                                chaineA = "Minimum: " + Single_to_string(lamap.leMinABS, lamap) + "    Maximum: " + Single_to_string(lamap.leMaxABS, lamap) + "    Average: " + Single_to_string(lesstatsmoy.moy, lamap) + "    S. Dev: " + Single_to_string(lesstatsmoy.ecartype, lamap) + "    Entropy: " + Math.Round(entropy1, 3).ToString
                                chaineB = "Median: " + Single_to_string(lesstatsmoy.mediane, lamap) + "    Mode: " + Single_to_string(lesstatsmoy.mode, lamap)
                            End If

                            ' The same rule as in the vertical layout clears the value lines for
                            ' an all-zero map or the phases map.
                            If lamap.leMinABS = 0 And lamap.leMaxABS = 0 Or lamap.titre = "Phases" Then
                                chaineA = ""
                                chaineB = ""
                            End If

                            ' Three lines start 14 pixels below a point that is margeext20*2 +
                            ' margeext40 past the map bottom. Each following line is one text
                            ' height plus 10 pixels lower.
                            graph.DrawString(txt, legendefontI, New SolidBrush(couleurTXT), New Point(CInt(margeext20 + (4 * margeext320)), CInt(14 + mapheight + margeext20 + margeext20 + margeext40)))
                            graph.DrawString(chaineA, legendefontI, New SolidBrush(couleurTXT), New Point(CInt(margeext20 + (4 * margeext320)), CInt(14 + mapheight + margeext20 + margeext20 + margeext40 + sizetitrelongueur.Height + 10)))
                            graph.DrawString(chaineB, legendefontI, New SolidBrush(couleurTXT), New Point(CInt(margeext20 + (4 * margeext320)), CInt(14 + mapheight + margeext20 + margeext20 + margeext40 + (2 * (sizetitrelongueur.Height + 10)))))

                        End If
                    End If

                    'DATE ET LOGO BAS ou coté
                    If CB_name_date.Checked Or CB_logo.Checked Then

                        Dim legendefont4 As New Font("Arial", 16, FontStyle.Italic)
                        ' The shared field FileSansExt is overwritten with this fixed text. This
                        ' text is the second line drawn below.
                        FileSansExt = "NOM_TEMPORAIRE" '13_11_2018...
                        Select Case EDITION
                            Case "ACA"
                                ' Vertical layout: two top-down lines right of the map, with their
                                ' ends aligned to the map bottom (bottom minus text width). The
                                ' second line is offset right by one line height.
                                If verticalscale Then
                                    Dim sf As New StringFormat()
                                    sf.FormatFlags = StringFormatFlags.DirectionVertical
                                    Dim chaineinfo As String = NomUTILISATEUR + " " + NomUTILISATEUR2 + " - " + LADATE
                                    Dim sizeinfo1 As SizeF = graph.MeasureString(chaineinfo, legendefont4)
                                    If CB_name_date.Checked Then graph.DrawString(chaineinfo, legendefont4,
                                              New SolidBrush(couleurTXT), New Point(CInt(margeext20 + mapwidth + 3),
                                                                                    CInt(margeext20 + mapheight - sizeinfo1.Width)), sf)

                                    ' Substring(0, Length) returns the whole string.
                                    chaineinfo = FileSansExt.Substring(0, FileSansExt.Length)
                                    Dim sizeinfo2 As SizeF = graph.MeasureString(chaineinfo, legendefont4)
                                    If CB_name_date.Checked Then
                                        graph.DrawString(chaineinfo, legendefont4, New SolidBrush(couleurTXT),
                                                     New Point(CInt(margeext20 + mapwidth + 3 + sizeinfo1.Height), CInt(margeext20 + mapheight - sizeinfo2.Width)), sf)
                                    End If


                                Else
                                    ' Horizontal layout: two lines right-aligned to the map's
                                    ' right edge, just below the map, one above the other.
                                    Dim chaineinfo As String = NomUTILISATEUR + " " + NomUTILISATEUR2 + " - " + LADATE
                                    Dim sizeinfo1 As SizeF = graph.MeasureString(chaineinfo, legendefont4)
                                    If CB_name_date.Checked Then
                                        graph.DrawString(chaineinfo, legendefont4, New SolidBrush(couleurTXT),
                                                     New Point(CInt(margeext20 + mapwidth - sizeinfo1.Width), CInt(margeext20 + mapheight + 3)))
                                    End If
                                    chaineinfo = FileSansExt.Substring(0, FileSansExt.Length)
                                    Dim sizeinfo2 As SizeF = graph.MeasureString(chaineinfo, legendefont4)
                                    If CB_name_date.Checked Then
                                        graph.DrawString(chaineinfo, legendefont4, New SolidBrush(couleurTXT),
                                                         New Point(CInt(margeext20 + mapwidth - sizeinfo2.Width), CInt(margeext20 + mapheight + 3 + sizeinfo1.Height)))
                                    End If

                                End If

                            Case "PRO", "EDU"

                                If verticalscale Then

                                    Dim sf As New StringFormat()
                                    sf.FormatFlags = StringFormatFlags.DirectionVertical
                                    Dim chaineinfo As String = NomUTILISATEUR + " " + NomUTILISATEUR2 + " - " + LADATE 'FROM SETTINGS
                                    Dim sizeinfo1 As SizeF = graph.MeasureString(chaineinfo, legendefont4)
                                    chaineinfo = FileSansExt.Substring(0, FileSansExt.Length)
                                    Dim sizeinfo2 As SizeF = graph.MeasureString(chaineinfo, legendefont4)
                                    ' The logo box is two text lines wide, with its height
                                    ' following the logo's width-to-height ratio to suit the
                                    ' rotated image. It is aligned to the map bottom.
                                    Dim lelogorrr As Image = rotate_image(LOGO_USER)
                                    Dim lamaxlogosize As New Size(CInt(sizeinfo1.Height * 2), CInt(LOGO_USER.Width * sizeinfo1.Height * 2 / LOGO_USER.Height))
                                    If CB_logo.Checked Then
                                        graph.DrawImage(lelogorrr, CInt(margeext20 + mapwidth + 3), CInt(margeext20 + mapheight - lamaxlogosize.Height), lamaxlogosize.Width, lamaxlogosize.Height)
                                    Else
                                        ' When the logo is hidden, the height of -5 cancels the
                                        ' 5-pixel gap below, so the text drops to the map bottom.
                                        lamaxlogosize.Height = -5
                                    End If
                                    chaineinfo = NomUTILISATEUR + " " + NomUTILISATEUR2 + " - " + LADATE 'FROM SETTINGS
                                    sizeinfo1 = graph.MeasureString(chaineinfo, legendefont4)
                                    If CB_name_date.Checked Then
                                        graph.DrawString(chaineinfo, legendefont4, New SolidBrush(couleurTXT),
                                                     New Point(CInt(margeext20 + mapwidth + 3), CInt(margeext20 + mapheight - (sizeinfo1.Width) - (lamaxlogosize.Height) - 5)), sf)
                                    End If
                                    chaineinfo = FileSansExt.Substring(0, FileSansExt.Length)
                                    sizeinfo2 = graph.MeasureString(chaineinfo, legendefont4)
                                    If CB_name_date.Checked Then
                                        graph.DrawString(chaineinfo, legendefont4, New SolidBrush(couleurTXT),
                                                     New Point(CInt(margeext20 + mapwidth + 3 + sizeinfo1.Height), CInt(margeext20 + mapheight - (sizeinfo2.Width) - (lamaxlogosize.Height) - 5)), sf)
                                    End If

                                Else

                                    Dim chaineinfo As String = NomUTILISATEUR + " " + NomUTILISATEUR2 + " - " + LADATE 'FROM SETTINGS
                                    Dim sizeinfo1 As SizeF = graph.MeasureString(chaineinfo, legendefont4)
                                    chaineinfo = FileSansExt.Substring(0, FileSansExt.Length)
                                    Dim sizeinfo2 As SizeF = graph.MeasureString(chaineinfo, legendefont4)

                                    ' The logo is two text lines tall, with its width set by its
                                    ' aspect ratio. Example: a 300x100 logo with 20-pixel text
                                    ' becomes 120x40. It is right-aligned under the map, and the
                                    ' text is placed to its left.
                                    Dim lamaxlogosize As New Size(CInt(LOGO_USER.Width * sizeinfo1.Height * 2 / LOGO_USER.Height), CInt(sizeinfo1.Height * 2))
                                    If CB_logo.Checked Then
                                        graph.DrawImage(LOGO_USER, CInt(margeext20 + mapwidth - lamaxlogosize.Width), CInt(margeext20 + mapheight + 3), lamaxlogosize.Width, lamaxlogosize.Height)
                                    Else
                                        ' A width of -5 cancels the 5-pixel gap, so without a logo
                                        ' the text is right-aligned to the map edge.
                                        lamaxlogosize.Width = -5
                                    End If

                                    chaineinfo = NomUTILISATEUR + " " + NomUTILISATEUR2 + " - " + LADATE 'FROM SETTINGS
                                    sizeinfo1 = graph.MeasureString(chaineinfo, legendefont4)
                                    If CB_name_date.Checked Then
                                        graph.DrawString(chaineinfo, legendefont4, New SolidBrush(couleurTXT),
                                                     New Point(CInt(margeext20 + mapwidth - sizeinfo1.Width - (lamaxlogosize.Width) - 5), CInt(margeext20 + mapheight + 3)))
                                    End If
                                    chaineinfo = FileSansExt.Substring(0, FileSansExt.Length)
                                    sizeinfo2 = graph.MeasureString(chaineinfo, legendefont4)
                                    If CB_name_date.Checked Then
                                        graph.DrawString(chaineinfo, legendefont4, New SolidBrush(couleurTXT),
                                                     New Point(CInt(margeext20 + mapwidth - sizeinfo2.Width - (lamaxlogosize.Width) - 5), CInt(margeext20 + mapheight + 3 + sizeinfo1.Height)))
                                    End If

                                End If

                        End Select

                    End If
                End If
                ' Classic scale bar below the map: a filled bar one major step (gyn pixels) long
                ' and a quarter of margeext40 thick. Its length is labelled to its right, rounded
                ' to one decimal.
                If RB_classic_legende.Checked Then
                    Dim couleurTXTbrushb As New SolidBrush(Color.FromArgb(64, 0, 0, 0))
                    Dim ff7 As String = "Arial"
                    Dim legendefont2 As New Font(ff7, legende_scale_font, FontStyle.Bold)
                    Dim couleurTXTbrushhbis As New SolidBrush(couleurTXT)

                    Dim maxh As Single = margeext40
                    Dim maxh4 As Single = maxh / 4
                    Dim segmentlength As Single = gyn
                    Dim ksq As SizeF = graph.MeasureString(Math.Round(echellegrospoints, 1).ToString + " µm", legendefont2)

                    Dim couleurTXTbrushtextfond As New SolidBrush(Color.FromArgb(96, 248, 248, 255))
                    Dim ksqtext As SizeF = graph.MeasureString("TORVATRO", legendefont2)
                    Dim laposx As Single = margeext20
                    Dim laposy As Single = margeext20
                    graph.FillRectangle(couleurTXTbrushhbis, laposx, laposy + maxh4 + mapheight, segmentlength, maxh4)
                    graph.DrawString(Math.Round(echellegrospoints, 1).ToString + " µm", legendefont2, couleurTXTbrushhbis, New Point(CInt(laposx + segmentlength + (maxh4)), CInt(laposy + (maxh - ksq.Height) / 4 + mapheight)))

                End If

                ' The preview is restored and redrawn at the panel size after the export is drawn.
                PcB_Btmp.Width = Panel43.Width
                PcB_Btmp.Height = Panel43.Height
                PcB_Btmp.Location = New Point(0, 0)
                nbzoomcount = 0
                redraw_raman_map(lamap)

            End If

            ' The canvas Graphics and the capture are released. The returned canvas belongs to the
            ' caller.
            graph.Dispose()
            lamapbitmap.Dispose()
            Return Map_final

        Catch

            ' On any exception the box gets its panel size and origin back, and the function
            ' returns Nothing.
            PcB_Btmp.Width = Panel43.Width
            PcB_Btmp.Height = Panel43.Height
            PcB_Btmp.Location = New Point(0, 0)

        End Try

    End Function

End Class
