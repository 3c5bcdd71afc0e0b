' Draws the colour legend beside a Raman map: either one coloured square and share per PCA
' cluster, or a framed colour scale with rounded tick values, an optional value histogram along
' its edge, and min/max labels with the map's unit. trace_une_colorbar_raman does all the drawing
' and calls histo_legende to bin the map's pixel values. Single_to_string formats a single value
' with the same plain-versus-exponent rule. The event handlers keep the map picture sized to its
' panel, switch the shown map when a list item is selected (or blend it as a transparent overlay),
' and refresh the options-tab preview.
Imports System.Drawing.Drawing2D
Partial Public Class Raman_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the legend for lamap into gimage inside lacolorbar: cluster legend when legendetype is
    ''' "Clusters", otherwise the scale, ticks, gradient, optional histogram and end labels.
    ''' vertical puts the minimum at the bottom; Tick_length and shift_text set how far ticks and
    ''' text stand off the bar; hauteur_histo is the pixel length of the tallest histogram bin.
    ''' </summary>
    Public Sub trace_une_colorbar_raman(gimage As Graphics, lacolorbar As Rectangle, lamap As MAP, vertical As Boolean, FontSize_colorbar As Integer, couleurtext As Color, pen_with As Integer, Tick_length As Integer, shift_text As Integer, hauteur_histo As Integer, distribution As Boolean, histotype As Boolean)

        ' Font, brush and pen are created once here, shared by every branch, and disposed at the
        ' end of the method.
        Dim font_name As String = "Arial"
        Dim lafontraman As New Font(font_name, FontSize_colorbar, FontStyle.Bold)
        Dim textbrush As New SolidBrush(couleurtext)
        Dim mypen = New Pen(couleurtext, pen_with)
        Dim TL As Integer = Tick_length
        Dim angle_text As Single

        ' 270 degrees makes the gradient brush run upward for a vertical bar, so the first blend
        ' colour sits at the bottom next to leMin; 0 runs it left to right.
        If vertical Then
            angle_text = 270
        Else
            angle_text = 0
        End If

        ' Held at 1, so every multiplication by shiftscaling below leaves pixel positions
        ' unchanged.
        Dim shiftscaling As Single = 1 ' (1 = scaling pour la taille des lettres 1 : initialisation de la variable scale

        ' Tracé de la colorbar

        ' On optimise le nombre de ticks sur la colorbar!

        Dim interval As Single = Math.Abs(lamap.leMax - lamap.leMin) / 8
        ' Snaps one eighth of the value range to a round tick step; e.g. range 0..37 gives 4.625,
        ' which falls under 5 and becomes 4. Steps under 0.01 or of 1000 and above keep their raw
        ' value.
        If interval < 0.01 Then ' on recâle l'optimisation des intervals
            interval = interval
        ElseIf interval < 0.1 Then
            interval = 0.05
        ElseIf interval < 0.2 Then
            interval = 0.1
        ElseIf interval < 0.3 Then
            interval = 0.2
        ElseIf interval < 0.4 Then
            interval = 0.3
        ElseIf interval < 0.5 Then
            interval = 0.4
        ElseIf interval < 1 Then
            interval = 0.5
        ElseIf interval < 2 Then
            interval = 1
        ElseIf interval < 3 Then
            interval = 2
        ElseIf interval < 4 Then
            interval = 3
        ElseIf interval < 5 Then
            interval = 4
        ElseIf interval < 10 Then
            interval = 5
        ElseIf interval < 100 Then
            ' CInt rounds half to even, so 31.25 gives CInt(3.125)*10 = 30, while 25 gives
            ' CInt(2.5)*10 = 20.
            interval = CInt(interval / 10) * 10
        ElseIf interval < 1000 Then
            interval = CInt(interval / 100) * 100
        End If


        ' legendetype picks the legend kind: "Clusters" draws the cluster key and skips the
        ' numeric scale entirely.
        Dim intervallestring As String = lamap.legendetype

        If intervallestring = "Clusters" Then
            ' trace la legende des clusters
            ' Trace un carré de couleur + cluster name + proportion name 

            If vertical Then
                Dim text_format As String = "Cluster 00"
                Dim gapscale As Single = 10


                ' One entry per cluster, with its colour taken from labels_clusters_couleurs at
                ' the same index, so that list must hold at least as many colours as there are
                ' clusters.
                For labelindex = 0 To Raman_PCA.clusters.Count - 1

                    Dim text_cluster As String = "Cluster " & (labelindex + 1).ToString

                    ' le carré

                    Dim labelrect As New RectangleF

                    labelrect.X = lacolorbar.X
                    ' Squares stack downward every four bar widths; each square is two bar widths
                    ' tall, so consecutive entries leave a gap of two bar widths.
                    labelrect.Y = lacolorbar.Y + labelindex * lacolorbar.Width * 4
                    labelrect.Width = 2 * lacolorbar.Width * 1.61
                    labelrect.Height = 2 * lacolorbar.Width

                    Dim carré_couleur As Color = labels_clusters_couleurs(labelindex)
                    Using carré_brush As New SolidBrush(carré_couleur)
                        gimage.FillRectangle(carré_brush, labelrect)
                    End Using


                    Dim labelsize As SizeF = gimage.MeasureString(text_format, lafontraman)

                    ' Label is "Cluster n | p%" with n one-based and p the cluster proportion
                    ' times 100 rounded to two decimals, e.g. 0.12345 gives "Cluster 1 | 12.35%".
                    ' The text starts gapscale pixels right of the square, at its top edge.
                    gimage.DrawString("Cluster " & (labelindex + 1).ToString & " | " & Math.Round(Raman_PCA.clusters.Proportions(labelindex) * 100, 2).ToString & "%", lafontraman, textbrush, New Point(labelrect.X + labelrect.Width + gapscale, labelrect.Y))


                Next

            Else

                Dim labelw As Single = 0
                Dim gapscale As Single = 10
                Dim textsize As SizeF

                ' Mesure la textesize max
                For labelindex = 0 To Raman_PCA.clusters.Count - 1
                    ' First pass finds the widest label so every column of the horizontal key
                    ' advances by the same amount.
                    If textsize.Width < gimage.MeasureString("Cluster " & (labelindex + 1).ToString & " | " & Math.Round(Raman_PCA.clusters.Proportions(labelindex) * 100, 2).ToString & "%", lafontraman).Width Then
                        textsize = gimage.MeasureString("Cluster " & (labelindex + 1).ToString & " | " & Math.Round(Raman_PCA.clusters.Proportions(labelindex) * 100, 2).ToString & "%", lafontraman)
                    End If
                Next


                For labelindex = 0 To Raman_PCA.clusters.Count - 1
                    ' Clusters are laid out in pairs: even indices go on an upper row, odd indices
                    ' on a lower row in the same column, e.g. five clusters give columns (1,2),
                    ' (3,4), (5).
                    If labelindex Mod 2 = 0 Then

                        ' le carré
                        Dim labelrect As New RectangleF


                        labelrect.X = lacolorbar.X + labelw
                        ' Upper row is raised by two thirds of the label height and the lower row
                        ' below is lowered by the same amount, centring the pair on the bar's Y.
                        labelrect.Y = lacolorbar.Y - textsize.Height * 2 / 3
                        labelrect.Width = 2 * lacolorbar.Height * 1.61
                        labelrect.Height = 2 * lacolorbar.Height

                        Dim carré_couleur As Color = labels_clusters_couleurs(labelindex)
                        Using carré_brush As New SolidBrush(carré_couleur)
                            gimage.FillRectangle(carré_brush, labelrect)
                        End Using
                        gimage.DrawString("Cluster " & (labelindex + 1).ToString & " | " & Math.Round(Raman_PCA.clusters.Proportions(labelindex) * 100, 2).ToString & "%", lafontraman, textbrush, New Point(labelrect.X + labelrect.Width + gapscale, labelrect.Y))
                        labelw = labelw
                    Else
                        ' le carré
                        Dim labelrect As New RectangleF

                        labelrect.X = lacolorbar.X + labelw
                        labelrect.Y = lacolorbar.Y + textsize.Height * 2 / 3
                        labelrect.Width = 2 * lacolorbar.Height * 1.61
                        labelrect.Height = 2 * lacolorbar.Height

                        Dim carré_couleur As Color = labels_clusters_couleurs(labelindex)
                        Using carré_brush As New SolidBrush(carré_couleur)
                            gimage.FillRectangle(carré_brush, labelrect)
                        End Using

                        gimage.DrawString("Cluster " & (labelindex + 1).ToString & " | " & Math.Round(Raman_PCA.clusters.Proportions(labelindex) * 100, 2).ToString & "%", lafontraman, textbrush, New Point(labelrect.X + labelrect.Width + gapscale, labelrect.Y))

                        ' The column offset advances only after the odd (lower) entry, by square
                        ' width + gap + widest label, so the next pair starts clear of both texts.
                        labelw = labelw + labelrect.Width + gapscale + textsize.Width
                    End If

                Next

            End If

        Else
            ' The numeric scale needs a colour bar type and a non-zero range; the range is divided
            ' by (leMax - leMin) throughout, so an equal min and max draws nothing here.
            If lamap.colorbartype <> "" And lamap.leMax <> lamap.leMin Then
                ' Définit si on utilise la notation E ou normale

                Dim booltextN As Boolean = True

                ' Plain rounded numbers are used only for tick steps strictly between 0.01 and
                ' 100; anything else switches the labels to exponent notation.
                If Math.Abs(interval) > 0.01 And Math.Abs(interval) < 100 Then
                    booltextN = False
                End If

                ' on défini la string utiliser pour la notation Exp
                Dim SNS As String = "0" ' SNS : string of "0" to use for the exp nomenclatur
                Dim [iN] As Integer = 1
                ' jN is the range relative to leMax. Each pass multiplies it by 10 and adds one
                ' more decimal to the rounding, so the loop stops once it rounds to non-zero; e.g.
                ' leMin 0 gives jN 1 and no pass, leaving iN 1 and SNS "0".
                Dim jN As Single = (lamap.leMax - lamap.leMin) / lamap.leMax
                While Math.Round(jN, [iN]) = 0
                    [iN] = [iN] + 1 ' nombre de 0 devant le premier chifre significatif (ex : 0.001 :  iN = 3)
                    SNS = SNS & "0"
                    jN = jN * 10
                End While

                ' With SNS "0" the format is "0.0e0", so 1234 prints as 1.2e3; each extra zero in
                ' SNS adds one mantissa decimal, and iN carries the same precision to
                ' SciE_to_10power.
                Dim sss As String = "0." & SNS & "e0"

                Dim scale_rect As Rectangle

                ' on pose les "ticks" avec une intervalle déterminée à l'avance
                Dim delta_intervalles As Single
                Dim nbrecursiveinterval As Integer
                If vertical Then ' le bas de la colorbar est "leMin" : on part de "leMin"
                    gimage.DrawRectangle(mypen, lacolorbar)
                    scale_rect = lacolorbar
                    ' Pixels per tick step along the bar, e.g. height 200, range 0..37, step 4
                    ' gives about 21.6 px.
                    delta_intervalles = scale_rect.Height / (lamap.leMax - lamap.leMin) * interval * shiftscaling
                    nbrecursiveinterval = 0
                    Dim firstint As Single = 0
                    Dim valuefirstint As Single
                    ' For a non-negative minimum, counts steps up from zero until the first
                    ' multiple of interval strictly above leMin; e.g. leMin 3, step 4 stops at 4
                    ' with count 1. valuefirstint is that tick's pixel offset from the bottom.
                    If lamap.leMin >= 0 Then
                        While firstint <= Math.Abs(lamap.leMin) ' le bas de la colorbar tombe sur un ticks
                            nbrecursiveinterval += 1
                            firstint += interval
                        End While

                        valuefirstint = scale_rect.Height * Math.Abs(firstint - lamap.leMin) / (lamap.leMax - lamap.leMin) * shiftscaling

                        ' When one step already exceeds leMin the first tick is the step value
                        ' itself, so the count is forced back to 1.
                        If interval > lamap.leMin Then
                            nbrecursiveinterval = 1
                        End If

                    Else
                        ' For a negative leMin the search starts at the step at or below leMin and
                        ' moves up to the first multiple above leMin.
                        nbrecursiveinterval = CInt(Math.Floor(lamap.leMin / interval))
                        firstint = nbrecursiveinterval * interval

                        ' E.g. leMin -7, step 5: Floor(-1.4) = -2 gives -10, then -5 is the first
                        ' multiple above -7, so the count is -1 and the first tick sits 2 value
                        ' units above the bottom.
                        While firstint <= lamap.leMin ' le bas de la colorbar tombe sur un ticks
                            nbrecursiveinterval += 1
                            firstint = nbrecursiveinterval * interval
                        End While

                        valuefirstint = scale_rect.Height * Math.Abs(lamap.leMin - firstint) / (lamap.leMax - lamap.leMin) * shiftscaling

                    End If

                    Dim Nintervals_tot As Integer = 0
' GoTo loop over tick offsets 0 to 50; tick value is (offset + count) * interval and its pixel
' height above the bottom is valuefirstint + offset * delta.
nextintervals2:
                    ' A tick is drawn only if it stays more than half a step below the top, where
                    ' the max label goes, and only when the offset from the first tick is at least
                    ' half of valuefirstint.
                    If valuefirstint + Nintervals_tot * delta_intervalles < scale_rect.Height * shiftscaling - delta_intervalles * 0.5 And Nintervals_tot * delta_intervalles >= valuefirstint * 0.5 Then
                        Dim Stringlabels As String

                        ' Exponent labels follow the RB_sci_E radio button: .NET "e" formatting
                        ' with sss, or SciE_to_10power with iN digits; plain labels are rounded to
                        ' three decimals.
                        If booltextN Then
                            If RB_sci_E.Checked Then
                                Stringlabels = ((Nintervals_tot + nbrecursiveinterval) * interval).ToString(sss)
                            Else
                                Stringlabels = SciE_to_10power((Nintervals_tot + nbrecursiveinterval) * interval, [iN])
                            End If
                        Else
                            Stringlabels = Math.Round((Nintervals_tot + nbrecursiveinterval) * interval, 3).ToString
                        End If

                        Dim valueyint As SizeF = gimage.MeasureString(Stringlabels, lafontraman)

                        ' Y grows downward in GDI+, so the tick's height is subtracted from the
                        ' bar's bottom edge; the line overhangs both sides of the bar by TL.
                        gimage.DrawLine(mypen, scale_rect.X - TL, scale_rect.Y + lacolorbar.Height - valuefirstint - Nintervals_tot * delta_intervalles, scale_rect.X + lacolorbar.Width + TL, scale_rect.Y + lacolorbar.Height - valuefirstint - Nintervals_tot * delta_intervalles)

                        ' Label goes right of the bar past the tick overhang and is centred
                        ' vertically on the tick using its measured height.
                        gimage.DrawString(Stringlabels, lafontraman, textbrush, New Point(scale_rect.X + scale_rect.Width + TL + shift_text, CInt(scale_rect.Y + scale_rect.Height - valuefirstint - Nintervals_tot * delta_intervalles - valueyint.Height / 2)))

                    End If

                    Nintervals_tot += 1
                    ' Fixed cap of 51 passes; ticks past the bar end are filtered by the test
                    ' above rather than by ending the loop.
                    If Nintervals_tot <= 50 Then
                        GoTo nextintervals2
                    End If

                Else ' le bas de la colorbar est "leMax" : on part de "leMax"
                    gimage.DrawRectangle(mypen, lacolorbar)
                    scale_rect = lacolorbar
                    ' Horizontal bar mirrors the vertical logic along the width, with
                    ' Nintervals_tot holding the step count of the first tick and the minimum at
                    ' the left end.
                    delta_intervalles = scale_rect.Width / (lamap.leMax - lamap.leMin) * interval * shiftscaling
                    Dim Nintervals_tot As Integer = 0

                    Dim firstint As Single = 0
                    Dim valuefirstint As Single
                    ' Same search as the vertical case: first multiple of interval strictly above
                    ' leMin, and a step larger than leMin resets the count to 1.
                    If lamap.leMin >= 0 Then
                        While firstint <= Math.Abs(lamap.leMin) ' le bas de la colorbar tombe sur un ticks
                            Nintervals_tot += 1
                            firstint = Nintervals_tot * interval
                        End While

                        valuefirstint = scale_rect.Width * Math.Abs(firstint - lamap.leMin) / (lamap.leMax - lamap.leMin) * shiftscaling

                        If interval > lamap.leMin Then
                            Nintervals_tot = 1
                        End If

                    Else
                        ' Negative minimum: start at the step at or below leMin and move up to the
                        ' first multiple above it.
                        Nintervals_tot = CInt(Math.Floor(lamap.leMin / interval))
                        firstint = Nintervals_tot * interval

                        While firstint <= lamap.leMin ' le bas de la colorbar tombe sur un ticks
                            Nintervals_tot += 1
                            firstint = Nintervals_tot * interval
                        End While

                        valuefirstint = scale_rect.Width * Math.Abs(lamap.leMin - firstint) / (lamap.leMax - lamap.leMin) * shiftscaling

                    End If

                    ' Separate counter for the tick offset so Nintervals_tot can keep the base
                    ' step count used in the label value.
                    Dim nintervals_tot_string As Integer = 0

nextintervals:
                    ' Ticks are kept at least half a step from both ends, leaving room for the min
                    ' and max labels drawn at the bar's edges.
                    If valuefirstint + nintervals_tot_string * delta_intervalles < scale_rect.Width * shiftscaling - delta_intervalles * 0.5 And valuefirstint + nintervals_tot_string * delta_intervalles >= delta_intervalles * 0.5 Then

                        Dim Stringlabels As String

                        If booltextN Then
                            If RB_sci_E.Checked Then
                                Stringlabels = ((nintervals_tot_string + Nintervals_tot) * interval).ToString(sss)
                            Else
                                Stringlabels = SciE_to_10power((nintervals_tot_string + Nintervals_tot) * interval, [iN])
                            End If
                        Else
                            Stringlabels = Math.Round((nintervals_tot_string + Nintervals_tot) * interval, 3).ToString
                        End If

                        Dim valueyint As SizeF = gimage.MeasureString(Stringlabels, lafontraman)

                        gimage.DrawLine(mypen, scale_rect.X + valuefirstint + nintervals_tot_string * delta_intervalles, scale_rect.Y + TL + scale_rect.Height, scale_rect.X + valuefirstint + nintervals_tot_string * delta_intervalles, scale_rect.Y - TL)

                        ' Label is centred horizontally under its tick using the measured text
                        ' width.
                        gimage.DrawString(Stringlabels, lafontraman, textbrush, New Point(scale_rect.X + valuefirstint + nintervals_tot_string * delta_intervalles - valueyint.Width / 2, scale_rect.Y + TL + shift_text + scale_rect.Height))

                    End If

                    nintervals_tot_string += 1


                    If nintervals_tot_string <= 50 Then
                        GoTo nextintervals
                    End If

                End If

                ' End ticks are always drawn at both ends of the bar, where the min and max labels
                ' go.
                If vertical Then
                    gimage.DrawLine(mypen, scale_rect.X - TL, scale_rect.Y, scale_rect.X + lacolorbar.Width + TL, scale_rect.Y)
                    gimage.DrawLine(mypen, scale_rect.X - TL, scale_rect.Y + lacolorbar.Height, scale_rect.X + lacolorbar.Width + TL, scale_rect.Y + lacolorbar.Height)
                Else
                    gimage.DrawLine(mypen, scale_rect.X, scale_rect.Y + TL + scale_rect.Height, scale_rect.X, scale_rect.Y - TL)
                    gimage.DrawLine(mypen, scale_rect.X + lacolorbar.Width, scale_rect.Y + TL + scale_rect.Height, scale_rect.X + lacolorbar.Width, scale_rect.Y - TL)
                End If

                Dim lgBrushH As LinearGradientBrush

                ' dessine le gradient de la colorbar
                If lamap.colorbartype <> "" Then
                    gimage.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

                    ' GDI+ requires ColorBlend.Colors and Positions to have equal length, with
                    ' positions starting at 0 and ending at 1, so scale_couleurs and
                    ' scale_intervals must meet that for the gradient fill.
                    Dim colorBlend As New ColorBlend
                    colorBlend.Colors = lamap.scale_couleurs
                    colorBlend.Positions = lamap.scale_intervals

                    ' "sector" draws equal flat cells, one per colour, ignoring the positions.
                    If lamap.progression_type = "sector" Then
                        Dim nsruf As Integer = colorBlend.Colors.Length
                        If vertical Then

                            For i = 0 To nsruf - 1
                                ' Vertical cells are filled top to bottom with colours in reverse,
                                ' so the first colour lands at the bottom next to leMin; e.g. four
                                ' colours on a 200 px bar put colour 3 in the top 50 px.
                                Dim scale_rect_cell As RectangleF = New Rectangle(scale_rect.X, scale_rect.Y + i * scale_rect.Height / nsruf, scale_rect.Width, scale_rect.Height / nsruf)
                                Using cell_brush As New SolidBrush(colorBlend.Colors(nsruf - i - 1))
                                    gimage.FillRectangle(cell_brush, scale_rect_cell)
                                End Using
                            Next

                        Else
                            For i = 0 To nsruf - 1
                                Dim scale_rect_cell As RectangleF = New Rectangle(scale_rect.X + i * scale_rect.Width / nsruf, scale_rect.Y, scale_rect.Width / nsruf, scale_rect.Height)
                                Using cell_brush As New SolidBrush(colorBlend.Colors(i))
                                    gimage.FillRectangle(cell_brush, scale_rect_cell)
                                End Using
                            Next

                        End If
                    Else
                        ' White and Black are only placeholders; InterpolationColors replaces them
                        ' with the map's blend across the bar.
                        Using lgBrush As LinearGradientBrush = New LinearGradientBrush(scale_rect, Color.White, Color.Black, angle_text)
                            lgBrush.InterpolationColors = colorBlend
                            gimage.FillRectangle(lgBrush, scale_rect)
                        End Using
                        ' A second brush with the same blend is kept to fill the histogram outline
                        ' later; it exists only for non-sector bars, which are the only ones
                        ' allowed to draw a histogram.
                        lgBrushH = New LinearGradientBrush(scale_rect, Color.White, Color.Black, angle_text)
                        lgBrushH.InterpolationColors = colorBlend
                    End If

                End If

                ' on trace l'histo sur la colorbar
                If lamap.progression_type = "sector" Then
                    ' Sector bars never get a histogram, so lgBrushH is never needed while it is
                    ' still Nothing.
                    distribution = False
                End If

                If distribution Then
                    ' Any exception while building or drawing the histogram is caught and
                    ' discarded, so the end labels below are still drawn.
                    Try
                        Dim HISTO() As Single
                        Dim lengthhistomin, lengthhistomax As Single
                        Dim lengthhisto As Integer
                        lengthhistomin = lamap.leMin
                        lengthhistomax = lamap.leMax
                        If lengthhistomin <> lengthhistomax Then
                            ' Bins come from histo_legende over the same min..max range as the
                            ' bar, so bin i lines up with position i along the bar.
                            HISTO = histo_legende(lengthhistomin, lengthhistomax, lamap)

                            ' The largest bin scales every bar so the tallest one is exactly
                            ' hauteur_histo pixels long.
                            Dim imax As Single = Maxifromarray1D(HISTO)

                            lengthhisto = HISTO.Length

                            Dim laspectratio(lengthhisto - 1) As Single
                            Dim imincouleur As Color
                            If vertical Then


                                ' Trace l'histo sur le côté de la colorbar
                                Dim rh As Single = (scale_rect.Height / (lengthhisto - 1))
                                ' -10 shifts the histogram outward from the bar; the polygon's
                                ' baseline sits at X - 5, 5 px outside the bar.
                                Dim facteur_agrandissement As Integer = -10
                                Dim polydessinlignevh(0) As RectangleF
                                ' Polygon points: 0 is the baseline at the bar bottom,
                                ' 1..lengthhisto are the bin tips, lengthhisto+1 is the baseline
                                ' at the top, and the last point repeats point 0 to close the
                                ' shape.
                                Dim polydessinligneh(lengthhisto - 1 + 3) As PointF
                                polydessinligneh(0).X = scale_rect.X + facteur_agrandissement + 5
                                polydessinligneh(0).Y = CSng(scale_rect.Y + scale_rect.Height)
                                polydessinligneh(lengthhisto + 1).X = scale_rect.X + facteur_agrandissement + 5
                                polydessinligneh(lengthhisto + 1).Y = CSng(scale_rect.Y)
                                polydessinligneh(lengthhisto + 2).X = polydessinligneh(0).X
                                polydessinligneh(lengthhisto + 2).Y = polydessinligneh(0).Y

                                Dim gp As New GraphicsPath


                                For i = 0 To lengthhisto - 1

                                    ' Colour of bin i is read from the map's own colour scale over
                                    ' the range 0..lengthhisto-1, so bar colours follow the
                                    ' gradient.
                                    imincouleur = Map_colorbar(0, lengthhisto - 1 - 0, i, lamap.scale_couleurs, lamap.scale_intervals, lamap.progression_type)

                                    ' Bin length is proportional to its density relative to the
                                    ' tallest bin; rh divides the bar into lengthhisto - 1 steps,
                                    ' so the bins span exactly the bar length.
                                    polydessinlignevh(0).Width = Math.Abs(hauteur_histo * HISTO(i) / imax)
                                    polydessinlignevh(0).Height = rh
                                    If histotype Then
                                        polydessinlignevh(0).X = scale_rect.X - polydessinlignevh(0).Height + facteur_agrandissement
                                    Else
                                        polydessinlignevh(0).X = scale_rect.X - polydessinlignevh(0).Width + facteur_agrandissement
                                    End If
                                    ' Bins are placed from the bottom upward, rh pixels apart,
                                    ' matching leMin at the bottom.
                                    polydessinlignevh(0).Y = CSng(scale_rect.Y + scale_rect.Height - i * rh)

                                    ' The bin tip becomes the next polygon vertex, used only for
                                    ' the outline style.
                                    polydessinligneh(i + 1) = New Point(polydessinlignevh(0).X, polydessinlignevh(0).Y)
                                    If histotype Then
                                        polydessinlignevh(0).X = polydessinlignevh(0).X - polydessinlignevh(0).Width - 3 * facteur_agrandissement
                                        polydessinlignevh(0).Y = polydessinlignevh(0).Y
                                        Using histo_brush As New SolidBrush(imincouleur), histo_pen As New Pen(Color.DimGray, 1)
                                            gimage.FillRectangles(histo_brush, polydessinlignevh)
                                            gimage.DrawRectangles(histo_pen, polydessinlignevh)
                                        End Using
                                    End If
                                Next
                                ' With histotype off the histogram is one filled outline painted
                                ' with the bar's gradient brush instead of separate coloured
                                ' rectangles.
                                If histotype = False Then
                                    gp.AddLines(polydessinligneh)
                                    gimage.FillPath(lgBrushH, gp)
                                End If

                            Else
                                ' Horizontal version: bins run left to right along the width and
                                ' grow upward above the bar.
                                Dim rh As Single = (scale_rect.Width / (lengthhisto - 1))
                                Dim facteur_agrandissement As Integer = -10
                                Dim polydessinlignevh(0) As RectangleF
                                Dim polydessinligneh(lengthhisto - 1 + 3) As PointF
                                polydessinligneh(0).X = CSng(scale_rect.X)
                                polydessinligneh(0).Y = scale_rect.Y + facteur_agrandissement + 5
                                polydessinligneh(lengthhisto + 1).X = CSng(scale_rect.X + scale_rect.Width)
                                polydessinligneh(lengthhisto + 1).Y = scale_rect.Y + facteur_agrandissement + 5
                                polydessinligneh(lengthhisto + 2).X = polydessinligneh(0).X
                                polydessinligneh(lengthhisto + 2).Y = polydessinligneh(0).Y

                                Dim gp As New GraphicsPath

                                For i = 0 To lengthhisto - 1

                                    imincouleur = Map_colorbar(0, lengthhisto - 1 - 0, i, lamap.scale_couleurs, lamap.scale_intervals, lamap.progression_type)

                                    polydessinlignevh(0).Width = rh
                                    polydessinlignevh(0).Height = Math.Abs(hauteur_histo * HISTO(i) / imax)
                                    polydessinlignevh(0).X = CSng(scale_rect.X + i * rh)
                                    ' Y is moved up by the bin height so the bar grows away from
                                    ' the colour bar, with the same -10 offset.
                                    polydessinlignevh(0).Y = scale_rect.Y - polydessinlignevh(0).Height + facteur_agrandissement

                                    polydessinligneh(i + 1) = New Point(polydessinlignevh(0).X, polydessinlignevh(0).Y)
                                    If histotype Then
                                        polydessinlignevh(0).X = polydessinlignevh(0).X - polydessinlignevh(0).Width
                                        polydessinlignevh(0).Y = polydessinlignevh(0).Y - facteur_agrandissement / 2
                                        Using histo_brush As New SolidBrush(imincouleur), histo_pen As New Pen(Color.DimGray, 1)
                                            gimage.FillRectangles(histo_brush, polydessinlignevh)
                                            gimage.DrawRectangles(histo_pen, polydessinlignevh)
                                        End Using
                                    End If
                                Next
                                If histotype = False Then
                                    gp.AddLines(polydessinligneh)
                                    gimage.FillPath(lgBrushH, gp)
                                End If
                            End If
                        End If

                    Catch ex As Exception
                    End Try

                End If
                ' Only the gradient case ever creates lgBrushH, so it is disposed here only when
                ' it exists.
                If lgBrushH IsNot Nothing Then lgBrushH.Dispose()

                ' on trace les labels

                ' on ecrit les textes représentant les valeurs min/max
                Dim stringlelabel1 As String
                Dim stringlelabel2 As String

                Dim valuetext1 As SizeF
                Dim valuetext2 As SizeF
                Dim location1 As PointF
                Dim location2 As PointF

                ' End labels use the same notation choice as the ticks, decided by the tick step.
                If booltextN Then
                    If RB_sci_E.Checked Then
                        stringlelabel1 = lamap.leMin.ToString(sss)
                        stringlelabel2 = lamap.leMax.ToString(sss)
                    Else
                        stringlelabel1 = SciE_to_10power(lamap.leMin, [iN])
                        stringlelabel2 = SciE_to_10power(lamap.leMax, [iN])
                    End If

                    valuetext1 = gimage.MeasureString(stringlelabel1, lafontraman)
                    valuetext2 = gimage.MeasureString(stringlelabel2, lafontraman)

                Else
                    ' Plain labels get fewer decimals the larger leMax is: above 100 none, above
                    ' 10 one, above 1 two, otherwise three; e.g. leMax 37.46 prints 37.5. The
                    ' rounded Single is converted to String implicitly.
                    If Math.Abs(lamap.leMax) > 100 Then
                        stringlelabel1 = Math.Round(lamap.leMin, 0)
                        stringlelabel2 = Math.Round(lamap.leMax, 0)
                        valuetext1 = gimage.MeasureString(Math.Round(lamap.leMin, 0).ToString, lafontraman)
                        valuetext2 = gimage.MeasureString(Math.Round(lamap.leMax, 0).ToString, lafontraman)
                    ElseIf Math.Abs(lamap.leMax) > 10 Then
                        stringlelabel1 = Math.Round(lamap.leMin, 1)
                        stringlelabel2 = Math.Round(lamap.leMax, 1)
                        valuetext1 = gimage.MeasureString(Math.Round(lamap.leMin, 1).ToString, lafontraman)
                        valuetext2 = gimage.MeasureString(Math.Round(lamap.leMax, 1).ToString, lafontraman)
                    ElseIf Math.Abs(lamap.leMax) > 1 Then
                        stringlelabel1 = Math.Round(lamap.leMin, 2)
                        stringlelabel2 = Math.Round(lamap.leMax, 2)
                        valuetext1 = gimage.MeasureString(Math.Round(lamap.leMin, 2).ToString, lafontraman)
                        valuetext2 = gimage.MeasureString(Math.Round(lamap.leMax, 2).ToString, lafontraman)
                    Else
                        stringlelabel1 = Math.Round(lamap.leMin, 3)
                        stringlelabel2 = Math.Round(lamap.leMax, 3)
                        valuetext1 = gimage.MeasureString(Math.Round(lamap.leMin, 3).ToString, lafontraman)
                        valuetext2 = gimage.MeasureString(Math.Round(lamap.leMax, 3).ToString, lafontraman)
                    End If
                End If

                If vertical Then
                    ' Vertical: minimum label beside the bottom edge and maximum beside the top
                    ' edge, each centred vertically on that edge.
                    location1 = New Point(scale_rect.X + scale_rect.Width + TL + shift_text, CInt(scale_rect.Y + scale_rect.Height * shiftscaling - valuetext1.Height / 2))
                    location2 = New Point(scale_rect.X + scale_rect.Width + TL + shift_text, CInt(scale_rect.Y - valuetext2.Height / 2))

                Else
                    ' Horizontal: labels are centred under the left and right ends of the bar.
                    location1 = New Point(CInt(scale_rect.X - valuetext1.Width / 2), scale_rect.Y + TL + shift_text + scale_rect.Height)
                    location2 = New Point(CInt(scale_rect.X + scale_rect.Width * shiftscaling - valuetext2.Width / 2), scale_rect.Y + TL + shift_text + scale_rect.Height)
                End If
                gimage.DrawString(stringlelabel1, lafontraman, textbrush, location1)
                ' The map's unit follows only the maximum label.
                gimage.DrawString(stringlelabel2.ToString & " " & lamap.unite, lafontraman, textbrush, location2)
            End If
        End If
        ' Releases the font, brush and pen created at the start; every branch reaches this point.
        lafontraman.Dispose()
        textbrush.Dispose()
        mypen.Dispose()
    End Sub
    ''' <summary>
    ''' Builds a density histogram of the map's pixel values between lemin and lemax; it returns
    ''' Nothing when the map has no pixels.
    ''' </summary>
    Private Function histo_legende(lemin As Single, lemax As Single, lamap As MAP) As Array

        ' Créer un histogramme de la map pour donner la même couleur avec la même fréquentie dans les pixels
        Dim nwidth As Integer = lamap.lesdonneesdelamap.GetLength(0)
        Dim nheight As Integer = lamap.lesdonneesdelamap.GetLength(1)
        ' Pixel count drives the bin count, so larger maps get finer histograms.
        Dim nbpixel As Integer = nheight * nwidth
        Dim themap(nwidth, nheight) As Single

        themap = lamap.lesdonneesdelamap

        Dim nsturge As Integer = nbpixel
        Dim lemin_v, lemax_v As Single
        Dim intervalle As Single


        Dim moyenne As Single = 0
        Dim carresomme As Single = 0

        Dim histopeak As Single

        ' An empty map (zero pixels) falls through to Return Nothing.
        Select Case nsturge
            Case 0

            Case Else
                lemin_v = lemin
                lemax_v = lemax
                ' Bin count grows with the natural log of the pixel count; e.g. a 100x100 map
                ' gives 1 + 10*ln(10000)/3, about 31.7 bins of width range/31.7.
                Dim nsturge_texture As Single = 1 + 10 * Math.Log(nsturge) / 3
                intervalle = (lemax_v - lemin_v) / (nsturge_texture)
                ' A zero range would make every bin index divide by zero, so the width falls back
                ' to 1.
                If intervalle = 0 Then intervalle = 1

                ' Upper bound CInt(nsturge_texture + 1), e.g. 33 for 31.7, leaves room for the +1
                ' offset in the bin index.
                Dim HISTO(CInt(nsturge_texture + 1)) As Single

                Dim position As Integer

                For ii = 0 To nwidth - 1
                    For jj = 0 To nheight - 1

                        moyenne = moyenne + themap(ii, jj)
                        carresomme = carresomme + themap(ii, jj) * themap(ii, jj)

                        ' Only values strictly inside the range are counted; pixels equal to lemin
                        ' or lemax are left out.
                        If themap(ii, jj) < lemax_v And themap(ii, jj) > lemin_v Then
                            ' Index starts at 1, so bin 0 is always empty; e.g. value 5 with min 0
                            ' and width 2 goes to bin 3.
                            position = Int((themap(ii, jj) - lemin_v) / intervalle) + 1
                            HISTO(position) = HISTO(position) + 1
                            histopeak = histopeak + 1
                        End If
                    Next
                Next

                ' Normalise l'histogramme
                For ii = 0 To nsturge_texture + 1
                    If histopeak > 0 Then
                        ' Dividing by the counted total and by the bin width turns counts into a
                        ' density; if nothing was counted, all bins stay zero.
                        HISTO(ii) = HISTO(ii) / histopeak / intervalle
                    Else
                        HISTO(ii) = 0
                    End If
                Next

                moyenne = moyenne / nsturge
                carresomme = carresomme / nsturge

                Return HISTO
        End Select

        Return Nothing

    End Function

    ''' <summary>
    ''' Formats one value for display: plain text rounded to two decimals when 0.01 &lt; |value|
    ''' &lt; 100, otherwise exponent notation with precision derived from the map's relative range,
    ''' as the colour bar does.
    ''' </summary>
    Private Function Single_to_string(lavaleur As Single, lamap As MAP) As String

        Dim stringrep As String

        Dim booltextN As Boolean = True

        ' Unlike the colour bar, the notation choice here depends on the value itself rather than
        ' on a tick step.
        If Math.Abs(lavaleur) > 0.01 And Math.Abs(lavaleur) < 100 Then
            booltextN = False
        End If

        ' on défini la string utiliser pour la notation Exp
        Dim SNS As String = "0" ' SNS : string of "0" to use for the exp nomenclatur
        Dim [iN] As Integer = 1
        Dim jN As Single = (lamap.leMax - lamap.leMin) / lamap.leMax
        ' A zero relative range (leMin equal to leMax) would never round to non-zero, so the zero
        ' search is skipped and one decimal is used.
        If jN = 0 Then
            SNS = "0"
        Else
            While Math.Round(jN, [iN]) = 0
                [iN] = [iN] + 1 ' nombre de 0 devant le premier chifre significatif (ex : 0.001 :  iN = 3)
                SNS = SNS & "0"
                jN = jN * 10
            End While
        End If

        Dim sss As String = "0." & SNS & "e0"

        If booltextN Then
            If RB_sci_E.Checked Then
                stringrep = lavaleur.ToString(sss)
            Else
                stringrep = SciE_to_10power(lavaleur, [iN])
            End If
        Else
            stringrep = Math.Round(lavaleur, 2).ToString
        End If


        Return stringrep

    End Function
    ''' <summary>
    ''' After a resize, the picture box is fitted to its panel and the current map is redrawn at
    ''' that size, with the zoom counter reset.
    ''' </summary>
    Private Sub Raman_Form_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        update_spliters()
        nbzoomcount = 0
        PcB_Btmp.Width = Panel43.Width
        PcB_Btmp.Height = Panel43.Height
        redraw_raman_map(currentmap_raman)
    End Sub
    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        ' Only selection events act; the deselection event raised for the previous item is
        ' ignored.
        If e.IsSelected Then

            Panel43.Refresh()
            ' All items are recoloured first so only the newly selected one stands out.
            For Each item As Object In ListView1.Items
                item.ForeColor = Color.DodgerBlue
            Next
            e.Item.ForeColor = Color.GreenYellow

            ' Switching maps ends any measurement mode and restores the cursor.
            ToolStripMeasure.Checked = False
            Me.Cursor = Cursors.Default

            Dim index As Integer = e.ItemIndex

            Dim nommap As String = ListView1.Items(index).Text ' Get filename
            lbl_title.Text = listmap_raman(index).titre

            ' Normal mode replaces the current map and redraws it, and any failure leaves the
            ' previous display; superimpose mode keeps the current map and shows the selected
            ' map's image as a transparent overlay in the picture box.
            If Not ToolStripBtnSuper.Checked Then
                Try
                    currentmap_raman = listmap_raman(index)
                    redraw_raman_map(currentmap_raman)
                Catch ex As Exception

                End Try
            Else
                Dim lamapinf As New MAP
                AutosizeImagebackground(listmap_raman(index).limage, PcB_Btmp, PictureBoxSizeMode.AutoSize)
                superimp()
            End If
            ' The preview is rebuilt only while the options tab is visible.
            If Tab_Control_RAMAN.SelectedTab.Name = "TAB_Options" Then
                map_preview_raman()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Applies the slider's transparency to the image in PcB_Btmp, then refreshes it and the panel
    ''' behind it.
    ''' </summary>
    Public Sub superimp()
        Dim bmp As Bitmap = DirectCast(PcB_Btmp.Image, Bitmap)
        Dim transparency As Byte
        ' Slider at 0 gives 255 and at its maximum gives 0; e.g. 25 of 100 gives 0.75*255 =
        ' 191.25, which CByte rounds to 191.
        transparency = CByte((1 - TrackBar_superimposed.Value / TrackBar_superimposed.Maximum) * 255)
        SetTransparency(bmp, transparency)
        PcB_Btmp.Refresh()
        Panel43.Refresh()
    End Sub
    ''' <summary>
    ''' Rebuilds the options-tab preview from the current map, honouring the map-only checkbox; any
    ''' failure is ignored and leaves the previous preview in place.
    ''' </summary>
    Private Sub map_preview_raman()
        Try
            PB_map_preview.Refresh()
            PB_map_preview.BackgroundImage = savemapasclipboard2_raman(currentmap_raman, False, True, CB_Map_Only.Checked, False)
        Catch ex As Exception

        End Try
    End Sub

End Class
