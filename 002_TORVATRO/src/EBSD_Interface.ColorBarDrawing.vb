' Draws the colour-bar legend of a map into a GDI+ Graphics, with one Select Case branch for each
' legend kind named in lamap.legendetype. The swatch legends (Coherent, the two cluster kinds,
' phases, boundaries, OR and COMPO) fill a small rectangle per entry through remplir_rect and
' write a label beside it. When vertical they stack down the bar; when horizontal they lay out in
' side-by-side columns. The log, logposneg and linear branches draw the bar outline and ticks
' first, then paint the gradient over the bar, and only the linear branch can add a histogram and
' its min and max end labels afterwards. The font, brush and pen made at the start are released in
' the Finally block on every exit, and much of the data is read from form fields such as clusters,
' prop_surf, lo_EBSD, the OR_ and COMPO_ arrays and the RB_sci_E and CB_colorbar_phases_GND
' controls.
Imports System.Drawing.Drawing2D

Partial Public Class EBSD_Interface
    Inherits Form


#Region "Mapping"


    ''' <summary>
    ''' Draws the legend for lamap in or around lacolorbar, chosen by lamap.legendetype. A vertical
    ''' bar runs from min at the bottom to max at the top, with labels on the right; a horizontal
    ''' bar runs left to right, with labels below. hauteur_histo is the length of the longest
    ''' histogram bar. distribution turns the histogram on, and histotype picks coloured bars (True)
    ''' or a gradient-filled outline (False).
    ''' </summary>
    Public Sub trace_une_colorbar(ByVal gimage As Graphics, ByVal lacolorbar As Rectangle, ByVal lamap As MAP, ByVal vertical As Boolean, ByVal FontSize_colorbar As Integer, ByVal couleurtext As Color, ByVal pen_with As Integer, ByVal Tick_length As Integer, ByVal shift_text As Integer, hauteur_histo As Integer, distribution As Boolean, histotype As Boolean)

        Dim BASEfont As String = "Arial"
        ' New Font with a family name and a size measures the size in points, and the Bold style
        ' applies to every tick label, swatch label and end label drawn below.
        Dim tick As Font = New Font(BASEfont, FontSize_colorbar, FontStyle.Bold)
        Dim tickbrush As SolidBrush = New SolidBrush(couleurtext)
        ' One pen serves the bar outline, every tick line and the swatch outlines in the
        ' boundaries, OR and COMPO legends, so pen_with sets the stroke width of all of them at
        ' once.
        Dim tickpen As Pen = New Pen(couleurtext, pen_with)
        ' The Try is there for its Finally block: the log and linear branches leave through Return
        ' when there is no scale or no range, and the font, brush and pen above are still disposed
        ' on that path.
        Try
        ' Full ticks stick out Tick_length past both bar edges, and minor log ticks stick out half
        ' of that; the end ticks of the linear bar also use the full length.
        Dim length_tick As Integer = Tick_length
        ' angle is reused by every LinearGradientBrush in the method, including the per-phase GND
        ' bands, so all gradients run in the same direction as the bar they fill.
        Dim angle As Single
        ' With angle 270 the gradient runs upward, so the first blend colour sits at the bottom of
        ' a vertical bar, matching the minimum there; angle 0 puts it at the left.
        If vertical Then angle = 270 Else angle = 0
        ' A factor of 1 maps the full bar length to leMin..leMax; tick and end-label positions all
        ' scale by it.
        Dim max_min_factor As Single = 1
        ' The step aims for about eight intervals and is snapped to a round value; below 0.01 and
        ' from 1000 up it is kept as is. Examples: range 0–30 gives 3.75, snapped to 3; 0–1 gives
        ' 0.125, snapped to 0.1; 0–500 gives 62.5, and CInt(6.25) × 10 = 60. Between 10 and 100,
        ' CInt rounds to the nearest ten, so 95 becomes 100.
        Dim pas As Single = Math.Abs(lamap.leMax - lamap.leMin) / 8
        ' Only the linear branch (Case Else) reads pas, both for tick spacing and to choose
        ' between plain and scientific labels; the swatch and log branches never use it.
        If pas < 0.01 Then
            pas = pas
        ElseIf pas < 0.1 Then
            pas = 0.05
        ElseIf pas < 0.2 Then
            pas = 0.1
        ElseIf pas < 0.3 Then
            pas = 0.2
        ElseIf pas < 0.4 Then
            pas = 0.3
        ElseIf pas < 0.5 Then
            pas = 0.4
        ElseIf pas < 1 Then
            pas = 0.5
        ElseIf pas < 2 Then
            pas = 1
        ElseIf pas < 3 Then
            pas = 2
        ElseIf pas < 4 Then
            pas = 3
        ElseIf pas < 5 Then
            pas = 4
        ElseIf pas < 10 Then
            pas = 5
        ElseIf pas < 100 Then
            ' CInt rounds halves to even, so a raw step of 25 becomes CInt(2.5) × 10 = 20, while
            ' 35 becomes CInt(3.5) × 10 = 40.
            pas = CInt(pas / 10) * 10
        ElseIf pas < 1000 Then
            ' Steps from 100 up to 1000 snap to whole hundreds in the same way: 250 gives
            ' CInt(2.5) = 2, so 200, and 960 gives CInt(9.6) = 10, so 1000.
            pas = CInt(pas / 100) * 100
        End If


        ' Discrete legends draw colour swatches; "log", "logposneg" and any other value draw a
        ' gradient bar with ticks.
        Select Case lamap.legendetype

            ' Two swatches, consistent (DodgerBlue) and inconsistent (OrangeRed). Each label shows
            ' the class's share of the two classes and, after "|", its share of all boundaries;
            ' frac_coherent and frac_incoherent are fractions of 1. If both are 0, the first
            ' percentage shows as NaN.
            Case "Coherent"
                'legende dessin

                If vertical Then
                    ' RectangleF is a value type declared once for the branch, and every field is
                    ' rewritten on each pass, so nothing carries over from the previous swatch.
                    Dim Laposition As RectangleF
                    Dim textlegende As String = "Inconsistent 100%"
                    ' textpos is the 10 px gap between a swatch's right edge and the start of its
                    ' label; every swatch legend below uses it the same way.
                    Dim textpos As Single = 10
                    ' Index 0 is the consistent class and index 1 the inconsistent one; the swatch
                    ' colour and the label text both switch on this index.
                    For boucle As Integer = 0 To 1
                        Laposition.X = lacolorbar.X
                        ' A swatch is 2w tall and 2w × 1.61 wide (w = bar width); rows step 4w,
                        ' leaving a 2w gap.
                        Laposition.Y = lacolorbar.Y + boucle * lacolorbar.Width * 4
                        Laposition.Width = 2 * lacolorbar.Width * 1.61
                        Laposition.Height = 2 * lacolorbar.Width
                        Dim couleur As Color = Color.DodgerBlue
                        If boucle = 1 Then
                            couleur = Color.OrangeRed
                        End If
                        ' The swatch is filled before its label is drawn. remplir_rect makes and
                        ' disposes its own brush, so no brush outlives the call.
                        remplir_rect(gimage, couleur, Laposition)

                        Dim lataillelegende As SizeF = gimage.MeasureString(textlegende, tick)
                        If boucle = 0 Then
                            ' Example: frac_coherent 0.3 and frac_incoherent 0.1 give 0.3 / 0.4 ×
                            ' 100 = 75 and 0.3 × 100 = 30, so the label reads "Consistent 75% | of
                            ' total boundaries 30%". The text's top-left sits level with the
                            ' swatch top, rounded to whole pixels by New Point.
                            gimage.DrawString("Consistent " & Math.Round(lamap.frac_coherent / (lamap.frac_coherent + lamap.frac_incoherent) * 100, 1).ToString & "% | of total boundaries " & Math.Round(lamap.frac_coherent * 100, 1).ToString & "%", tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                        End If
                        If boucle = 1 Then
                            ' With the same fractions the inconsistent label reads "Inconsistent
                            ' 25% | of total boundaries 10%", since 0.1 / 0.4 × 100 = 25 and 0.1 ×
                            ' 100 = 10.
                            gimage.DrawString("Inconsistent " & Math.Round(lamap.frac_incoherent / (lamap.frac_coherent + lamap.frac_incoherent) * 100, 1).ToString & "% | of total boundaries " & Math.Round(lamap.frac_incoherent * 100, 1).ToString & "%", tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                        End If


                    Next
                Else
                    Dim Laposition As RectangleF
                    Dim textlegende As String = "Inconsistent 100%"
                    Dim textpos As Single = 10

                    ' actual_pos is the running horizontal offset of the current column from the
                    ' bar's left edge. It only grows, so columns do not overlap as long as the
                    ' measured width covers each label.
                    Dim actual_pos As Single = 0.0

                    ' Column width is measured on a fixed sample text, not the actual labels.
                    Dim lataillelegende As SizeF = gimage.MeasureString(textlegende, tick)
                    ' With two entries this yields a single column: the consistent swatch above
                    ' the bar line and the inconsistent one below it, both at actual_pos 0.
                    For boucle As Integer = 0 To 1
                        ' Entries pair up in one column: the even index sits 2/3 of a text line
                        ' above the bar top, the odd index the same amount below. actual_pos moves
                        ' on only after the odd entry, by swatch, gap and label width.
                        If boucle Mod 2 = 0 Then
                            Laposition.X = lacolorbar.X + actual_pos
                            Laposition.Y = lacolorbar.Y - lataillelegende.Height * 2 / 3
                            ' In the horizontal layout the swatch size comes from the bar height
                            ' rather than its width: a bar 15 px tall gives swatches 48.3 px wide
                            ' and 30 px tall.
                            Laposition.Width = 2 * lacolorbar.Height * 1.61
                            Laposition.Height = 2 * lacolorbar.Height
                            Dim couleur As Color = Color.DodgerBlue
                            remplir_rect(gimage, couleur, Laposition)


                            gimage.DrawString("Consistent " & Math.Round(lamap.frac_coherent / (lamap.frac_coherent + lamap.frac_incoherent) * 100, 1).ToString & "% | of total boundaries " & Math.Round(lamap.frac_coherent * 100, 1).ToString & "%", tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                            actual_pos = actual_pos
                        Else
                            Laposition.X = lacolorbar.X + actual_pos
                            Laposition.Y = lacolorbar.Y + lataillelegende.Height * 2 / 3
                            Laposition.Width = 2 * lacolorbar.Height * 1.61
                            Laposition.Height = 2 * lacolorbar.Height
                            Dim couleur As Color = Color.OrangeRed
                            remplir_rect(gimage, couleur, Laposition)

                            gimage.DrawString("Inconsistent " & Math.Round(lamap.frac_incoherent / (lamap.frac_coherent + lamap.frac_incoherent) * 100, 1).ToString & "% | of total boundaries " & Math.Round(lamap.frac_incoherent * 100, 1).ToString & "%", tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                            actual_pos += Laposition.Width + textpos + lataillelegende.Width
                        End If
                    Next
                End If
            ' Cluster shares come from EBSD_PCA.clusters.Proportions (fractions of the samples,
            ' shown × 100). When prop_surf is set, each label also shows the surface fraction.
            ' labels_clusters_couleurs needs at least clusters.Count colours.
            Case "Clusters_PCA"
                'legende dessin
                If vertical Then
                    Dim Laposition As RectangleF
                    Dim textlegende As String = "Cluster 00"
                    Dim textpos As Single = 10
                    ' One swatch per EBSD_PCA cluster, stacked downward 4 × the bar width apart.
                    ' clusters.Proportions and prop_surf are read at the same index, so both need
                    ' at least clusters.Count entries.
                    For boucle As Integer = 0 To EBSD_PCA.clusters.Count - 1
                        Dim toto As String = "Cluster " & (boucle + 1).ToString
                        Laposition.X = lacolorbar.X
                        Laposition.Y = lacolorbar.Y + boucle * lacolorbar.Width * 4
                        Laposition.Width = 2 * lacolorbar.Width * 1.61
                        Laposition.Height = 2 * lacolorbar.Width
                        ' The cluster numbered boucle + 1 in the label takes colour boucle, so the
                        ' legend order follows the cluster index, not the size of each cluster.
                        Dim couleur As Color = labels_clusters_couleurs(boucle)
                        remplir_rect(gimage, couleur, Laposition)

                        Dim lataillelegende As SizeF = gimage.MeasureString(textlegende, tick)

                        If Not EBSD_PCA.prop_surf Is Nothing Then
                            ' Example: a cluster with Proportions 0.125 and prop_surf 0.2 reads
                            ' "Cl. 1 | Nb: 12.5% | Surf: 20%"; Math.Round to two places leaves no
                            ' trailing zeros in the text.
                            gimage.DrawString("Cl. " & (boucle + 1).ToString & " | Nb: " & Math.Round(EBSD_PCA.clusters.Proportions(boucle) * 100, 2).ToString & "% | Surf: " & Math.Round(EBSD_PCA.prop_surf(boucle) * 100, 2).ToString & "%", tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                        Else
                            ' Without surface fractions the label takes the form "Cluster 1 |
                            ' 12.5%", under the same two-place rounding.
                            gimage.DrawString("Cluster " & (boucle + 1).ToString & " | " & Math.Round(EBSD_PCA.clusters.Proportions(boucle) * 100, 2).ToString & "%", tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                        End If


                    Next
                Else
                    Dim Laposition As RectangleF
                    Dim textlegende As String = "Inconsistent 100%"
                    Dim textpos As Single = 10
                    Dim actual_pos As Single = 0.0
                    ' Starts at 0 × 0, so the first label always sets the width. The pass keeps
                    ' the widest label, so every column advances by the same amount.
                    Dim lataillelegende As SizeF
                    ' This first pass only measures. Each candidate label is measured with the
                    ' same font and kept when it is wider than the widest so far, so
                    ' lataillelegende ends with the largest width and that label's height.
                    For boucle As Integer = 0 To EBSD_PCA.clusters.Count - 1
                        If EBSD_PCA.prop_surf IsNot Nothing Then
                            Dim oldwidth = lataillelegende.Width
                            Dim newtaille As SizeF = gimage.MeasureString("Cl. " & (boucle + 1).ToString & " | Nb: " & Math.Round(EBSD_PCA.clusters.Proportions(boucle) * 100, 2).ToString & "% | Surf: " & Math.Round(EBSD_PCA.prop_surf(boucle) * 100, 2).ToString & "%", tick)
                            If oldwidth < newtaille.Width Then
                                lataillelegende = gimage.MeasureString("Cl. " & (boucle + 1).ToString & " | Nb: " & Math.Round(EBSD_PCA.clusters.Proportions(boucle) * 100, 2).ToString & "% | Surf: " & Math.Round(EBSD_PCA.prop_surf(boucle) * 100, 2).ToString & "%", tick)
                            End If
                        Else
                            Dim oldwidth = lataillelegende.Width

                            Dim newtaille As SizeF = gimage.MeasureString("Cluster " & (boucle + 1).ToString & " | " & Math.Round(EBSD_PCA.clusters.Proportions(boucle) * 100, 2).ToString & "%", tick)
                            If oldwidth < newtaille.Width Then
                                lataillelegende = gimage.MeasureString("Cluster " & (boucle + 1).ToString & " | " & Math.Round(EBSD_PCA.clusters.Proportions(boucle) * 100, 2).ToString & "%", tick)
                            End If
                        End If

                    Next

                    ' Same two-per-column layout as "Coherent".
                    For boucle As Integer = 0 To EBSD_PCA.clusters.Count - 1
                        ' Even indices go above the bar line and odd ones below. actual_pos does
                        ' not change here, so the next, odd entry lands directly under this one.
                        If boucle Mod 2 = 0 Then
                            Laposition.X = lacolorbar.X + actual_pos
                            Laposition.Y = lacolorbar.Y - lataillelegende.Height * 2 / 3
                            Laposition.Width = 2 * lacolorbar.Height * 1.61
                            Laposition.Height = 2 * lacolorbar.Height
                            Dim couleur As Color = labels_clusters_couleurs(boucle)
                            remplir_rect(gimage, couleur, Laposition)

                            If Not EBSD_PCA.prop_surf Is Nothing Then
                                gimage.DrawString("Cl. " & (boucle + 1).ToString & " | Nb: " & Math.Round(EBSD_PCA.clusters.Proportions(boucle) * 100, 2).ToString & "% | Surf: " & Math.Round(EBSD_PCA.prop_surf(boucle) * 100, 2).ToString & "%", tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                            Else
                                gimage.DrawString("Cluster " & (boucle + 1).ToString & " | " & Math.Round(EBSD_PCA.clusters.Proportions(boucle) * 100, 2).ToString & "%", tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                            End If
                            actual_pos = actual_pos
                        Else

                            Laposition.X = lacolorbar.X + actual_pos
                            Laposition.Y = lacolorbar.Y + lataillelegende.Height * 2 / 3
                            Laposition.Width = 2 * lacolorbar.Height * 1.61
                            Laposition.Height = 2 * lacolorbar.Height
                            Dim couleur As Color = labels_clusters_couleurs(boucle)
                            remplir_rect(gimage, couleur, Laposition)

                            If Not EBSD_PCA.prop_surf Is Nothing Then
                                gimage.DrawString("Cl. " & (boucle + 1).ToString & " | Nb: " & Math.Round(EBSD_PCA.clusters.Proportions(boucle) * 100, 2).ToString & "% | Surf: " & Math.Round(EBSD_PCA.prop_surf(boucle) * 100, 2).ToString & "%", tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                            Else
                                gimage.DrawString("Cluster " & (boucle + 1).ToString & " | " & Math.Round(EBSD_PCA.clusters.Proportions(boucle) * 100, 2).ToString & "%", tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                            End If

                            ' After each odd entry the column moves right by the swatch width, the
                            ' 10 px gap and the widest label, so every column is as wide as the
                            ' widest label.
                            actual_pos += Laposition.Width + textpos + lataillelegende.Width
                        End If


                    Next
                End If
            ' Same labels as Clusters_PCA, taken from the form's own clusters and prop_surf.
            Case "Clusters"
                'legende dessin
                If vertical Then
                    Dim Laposition As RectangleF
                    Dim textlegende As String = "Cluster 00"
                    Dim textpos As Single = 10
                    ' Same stacked layout as Clusters_PCA, but reading the form's clusters,
                    ' clusters.Proportions and prop_surf instead of the EBSD_PCA copies.
                    For boucle As Integer = 0 To clusters.Count - 1
                        Dim toto As String = "Cluster " & (boucle + 1).ToString
                        Laposition.X = lacolorbar.X
                        Laposition.Y = lacolorbar.Y + boucle * lacolorbar.Width * 4
                        Laposition.Width = 2 * lacolorbar.Width * 1.61
                        Laposition.Height = 2 * lacolorbar.Width
                        Dim couleur As Color = labels_clusters_couleurs(boucle)
                        remplir_rect(gimage, couleur, Laposition)

                        Dim lataillelegende As SizeF = gimage.MeasureString(textlegende, tick)

                        If Not prop_surf Is Nothing Then
                            gimage.DrawString("Cl. " & (boucle + 1).ToString & " | Nb: " & Math.Round(clusters.Proportions(boucle) * 100, 2).ToString & "% | Surf: " & Math.Round(prop_surf(boucle) * 100, 2).ToString & "%", tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                        Else
                            gimage.DrawString("Cluster " & (boucle + 1).ToString & " | " & Math.Round(clusters.Proportions(boucle) * 100, 2).ToString & "%", tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                        End If


                    Next
                Else
                    Dim Laposition As RectangleF
                    Dim textlegende As String = "Inconsistent 100%"
                    Dim textpos As Single = 10
                    Dim actual_pos As Single = 0.0
                    Dim lataillelegende As SizeF

                    ' As in Clusters_PCA, this pass keeps the widest label, so every column of the
                    ' grid below gets the same width.
                    For boucle As Integer = 0 To clusters.Count - 1
                        If Not prop_surf Is Nothing Then
                            Dim oldwidth = lataillelegende.Width

                            Dim newtaille As SizeF = gimage.MeasureString("Cl. " & (boucle + 1).ToString & " | Nb: " & Math.Round(clusters.Proportions(boucle) * 100, 2).ToString & "% | Surf: " & Math.Round(prop_surf(boucle) * 100, 2).ToString & "%", tick)
                            If oldwidth < newtaille.Width Then
                                lataillelegende = gimage.MeasureString("Cl. " & (boucle + 1).ToString & " | Nb: " & Math.Round(clusters.Proportions(boucle) * 100, 2).ToString & "% | Surf: " & Math.Round(prop_surf(boucle) * 100, 2).ToString & "%", tick)
                            End If
                        Else

                            Dim oldwidth = lataillelegende.Width
                            Dim newtaille As SizeF = gimage.MeasureString("Cluster " & (boucle + 1).ToString & " | " & Math.Round(clusters.Proportions(boucle) * 100, 2).ToString & "%", tick)
                            If oldwidth < newtaille.Width Then
                                lataillelegende = gimage.MeasureString("Cluster " & (boucle + 1).ToString & " | " & Math.Round(clusters.Proportions(boucle) * 100, 2).ToString & "%", tick)
                            End If
                        End If
                    Next

                    ' Horizontal grid of three columns, filled column by column. Example 7
                    ' clusters: 3 rows; column 0 gets clusters 1–3, column 1 gets 4–6, column 2
                    ' gets 7.
                    Dim nb_col = 3

                    ' Count / nb_col is a floating-point division, so Ceiling rounds up: 7
                    ' clusters give Ceiling(2.33) = 3 rows, 6 give 2 rows, and 0 give 0 rows and
                    ' empty grids.
                    Dim nb_row As Integer = CInt(Math.Ceiling(clusters.Count / nb_col))
                    ' The three grids copy each cluster's share, surface fraction and colour into
                    ' a grid cell, so the drawing pass can read them by column and row without
                    ' recomputing the cluster index.
                    Dim Nboder(0 To nb_col - 1, 0 To nb_row - 1) As Double
                    Dim Nprop_surf(0 To nb_col - 1, 0 To nb_row - 1) As Single
                    Dim Ncolor(0 To nb_col - 1, 0 To nb_row - 1) As Color

                    ' compteur is 0-based here for indexing and 1-based in the drawing pass. Both
                    ' walk the grid in the same order, so each label number matches its stored
                    ' values.
                    Dim compteur As Integer = -1
                    ' The fill pass walks columns in the outer loop and rows in the inner one, so
                    ' cluster indices run down each column before moving right.
                    For cont_col = 0 To nb_col - 1
                        For cont_row = 0 To nb_row - 1
                            compteur += 1
                            ' The last column may be short: with 7 clusters in 3 × 3 cells,
                            ' indices 7 and 8 are skipped and their cells keep default values.
                            If compteur < clusters.Count Then
                                Nboder(cont_col, cont_row) = clusters.Proportions(compteur)
                                If Not prop_surf Is Nothing Then
                                    Nprop_surf(cont_col, cont_row) = prop_surf(compteur)
                                End If
                                Ncolor(cont_col, cont_row) = labels_clusters_couleurs(compteur)
                            End If
                        Next
                    Next

                    compteur = 0
                    For cont_col = 0 To nb_col - 1
                        For cont_row = 0 To nb_row - 1
                            compteur += 1
                            ' compteur now runs 1..9 over the same 3 × 3 walk, so this test skips
                            ' exactly the cells the filling pass left empty.
                            If compteur <= clusters.Count Then
                                ' All rows of one column share this X and only Y changes with
                                ' cont_row, so the cluster numbers read downward first, then
                                ' across.
                                Laposition.X = lacolorbar.X + actual_pos
                                ' Row 0 sits one line height × 1.1 above the bar top, and rows
                                ' step by that same amount.
                                Laposition.Y = lacolorbar.Y + (cont_row - 1) * lataillelegende.Height * 1.1
                                Laposition.Width = 2 * lacolorbar.Height * 1.61
                                Laposition.Height = 2 * lacolorbar.Height
                                ' The grid cell holds labels_clusters_couleurs(compteur − 1) from
                                ' the filling pass, so the colour matches the number printed in
                                ' the label.
                                Dim couleur As Color = Ncolor(cont_col, cont_row)
                                remplir_rect(gimage, couleur, Laposition)

                                If Not prop_surf Is Nothing Then
                                    gimage.DrawString("Cl. " & compteur.ToString & " | Nb: " & Math.Round(Nboder(cont_col, cont_row) * 100, 2).ToString & "% | Surf: " & Math.Round(Nprop_surf(cont_col, cont_row) * 100, 2).ToString & "%", tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                                Else
                                    gimage.DrawString("Cluster " & compteur.ToString & " | " & Math.Round(Nboder(cont_col, cont_row) * 100, 2).ToString & "%", tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                                End If
                            End If
                        Next
                        ' Each column advances by the widest label plus 25 px.
                        actual_pos += lataillelegende.Width + 25
                    Next
                End If

            Case "phases"
                ' Slot 0 counts pixels of phase 0; slot k (1..Nbphase) pairs with les_phases(k −
                ' 1). Every Phase(x, y) must lie within 0..Nbphase.
                Dim prop(0 To lo_EBSD.Nbphase) As Single

                ' Counts every pixel of the map into the slot of its phase index, so the loop
                ' visits NbpixX × NbpixY entries before any drawing starts.
                For x = 0 To lo_EBSD.NbpixX - 1
                    For y = 0 To lo_EBSD.NbpixY - 1
                        prop(lo_EBSD.Phase(x, y)) += 1
                    Next
                Next

                ' The percentages are rounded once here and reused as text, so each phase label
                ' shows at most two decimals. Example: 1234 pixels of one phase out of 10000 give
                ' 12.34.
                For cont = 0 To lo_EBSD.Nbphase
                    ' Percent of all pixels, rounded to two places; with nbpix 0 the values become
                    ' NaN.
                    prop(cont) = Math.Round(prop(cont) / lo_EBSD.nbpix * 100, 2)
                Next

                If vertical Then
                    'legende dessin
                    Dim longueurmaxi As String = lo_EBSD.les_phases(0).Nom.ToString


                    For boucle = 0 To lo_EBSD.Nbphase - 1
                        If longueurmaxi.Length < lo_EBSD.les_phases(boucle).Nom.Length Then
                            longueurmaxi = lo_EBSD.les_phases(boucle).Nom.Length
                        End If
                    Next

                    Dim Laposition As RectangleF
                    Dim textpos As Single = 10
                    ' One swatch per phase, stacked like the other vertical legends. The label
                    ' number is boucle + 1 and its percentage comes from prop(boucle + 1), so slot
                    ' 0 does not appear in this legend.
                    For boucle = 0 To lo_EBSD.Nbphase - 1
                        Dim nom As String = lo_EBSD.les_phases(boucle).Nom.ToString
                        Dim leTrimlarg As String = nom.TrimEnd()

                        Laposition.X = lacolorbar.X
                        Laposition.Y = lacolorbar.Y + boucle * lacolorbar.Width * 4
                        Laposition.Width = 2 * lacolorbar.Width * 1.61
                        Laposition.Height = 2 * lacolorbar.Width
                        ' Each phase supplies its own colour from les_phases, so the swatch shows
                        ' the colour stored for that phase.
                        Dim couleur As Color = lo_EBSD.les_phases(boucle).couleur
                        remplir_rect(gimage, couleur, Laposition)

                        Dim lataillelegende As SizeF = gimage.MeasureString("9. " & longueurmaxi, tick)

                        ' Example: a phase named "Alpha " covering 45.2% reads "1. Alpha | 45.2%",
                        ' with the trailing spaces of the name trimmed.
                        gimage.DrawString((boucle + 1).ToString & ". " & lo_EBSD.les_phases(boucle).Nom.ToString.TrimEnd() & " | " & prop(boucle + 1).ToString & "%", tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                    Next
                Else
                    Dim Laposition As RectangleF
                    Dim textpos As Single = 10

                    Dim actual_pos As Single = 0.0

                    Dim lataillelegende As SizeF
                    ' Measures each full phase label and keeps the widest, as in the cluster
                    ' legends. The same TrimEnd and prop index are used, so the measured width
                    ' matches the drawn text.
                    For boucle = 0 To lo_EBSD.Nbphase - 1
                        Dim oldwidth = lataillelegende.Width
                        Dim newtaille As SizeF = gimage.MeasureString((boucle + 1).ToString & ". " & lo_EBSD.les_phases(boucle).Nom.TrimEnd() & " | " & prop(boucle + 1).ToString & "%", tick)
                        If oldwidth < newtaille.Width Then
                            lataillelegende = gimage.MeasureString((boucle + 1).ToString & ". " & lo_EBSD.les_phases(boucle).Nom.TrimEnd() & " | " & prop(boucle + 1).ToString & "%", tick)
                        End If
                    Next

                    Dim nb_col = 3

                    ' Rows come from the length of les_phases. One, two and three phases override
                    ' this with a 1 × 1 grid, one column of 2 rows, and a 2 × 2 grid.
                    Dim nb_row As Integer = CInt(Math.Ceiling(lo_EBSD.les_phases.Length / nb_col))

                    If lo_EBSD.Nbphase = 1 Then
                        nb_col = 1
                        nb_row = 1
                    End If

                    If lo_EBSD.Nbphase = 2 Then
                        nb_col = 1
                        nb_row = 2
                    End If

                    If lo_EBSD.Nbphase = 3 Then
                        nb_col = 2
                        nb_row = 2
                    End If


                    ' Filled column by column as in the cluster grid; cells past the last phase
                    ' stay empty and are skipped when drawing.
                    Dim Nboder(0 To nb_col - 1, 0 To nb_row - 1) As String
                    Dim Ncolor(0 To nb_col - 1, 0 To nb_row - 1) As Color
                    Dim Nprop(0 To nb_col - 1, 0 To nb_row - 1) As String
                    Dim compteur As Integer = -1
                    For cont_col = 0 To nb_col - 1
                        For cont_row = 0 To nb_row - 1
                            compteur += 1
                            ' compteur is 0-based here and indexes les_phases directly; prop is
                            ' read one slot later because slot 0 counts phase 0.
                            If compteur <= lo_EBSD.Nbphase - 1 Then
                                Nboder(cont_col, cont_row) = lo_EBSD.les_phases(compteur).Nom.TrimEnd()
                                Ncolor(cont_col, cont_row) = lo_EBSD.les_phases(compteur).couleur
                                Nprop(cont_col, cont_row) = prop(compteur + 1).ToString
                            End If
                        Next
                    Next

                    ' The drawing pass counts from 1, so the test uses <= Nbphase, and the number
                    ' drawn is the phase's position in les_phases plus one.
                    compteur = 0
                    For cont_col = 0 To nb_col - 1
                        For cont_row = 0 To nb_row - 1
                            compteur += 1
                            If compteur <= lo_EBSD.Nbphase Then
                                Laposition.X = lacolorbar.X + actual_pos
                                ' Rows step by 1.1 × the widest label's height, with row 0 one
                                ' step above the bar top, as in the cluster grid.
                                Laposition.Y = lacolorbar.Y + (cont_row - 1) * lataillelegende.Height * 1.1
                                Laposition.Width = 2 * lacolorbar.Height * 1.61
                                Laposition.Height = 2 * lacolorbar.Height
                                Dim couleur As Color = Ncolor(cont_col, cont_row)
                                remplir_rect(gimage, couleur, Laposition)

                                ' Nboder and Nprop already hold text, so the label is assembled
                                ' from the grid without reading les_phases again.
                                gimage.DrawString(compteur.ToString & ". " & Nboder(cont_col, cont_row) & " | " & Nprop(cont_col, cont_row).ToString & "%", tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                            End If
                        Next
                        ' The column step is the widest label plus the swatch width plus 10 px.
                        actual_pos += lataillelegende.Width + Laposition.Width + 10
                    Next
                End If

            ' Each entry of the list built from map_IPF.IPFcolorcode by RemoveDuplicatedItems is
            ' opened as an image file, and one image is drawn for each entry.
            Case "ipf"
                'legende dessin
                Dim ListFiles = RemoveDuplicatedItems(map_IPF.IPFcolorcode)


                If vertical Then
                    ' Lapos accumulates the vertical offset: each image lands below the previous
                    ' one, plus the 20 px delta.
                    Dim Lapos As Single = 0.0
                    Dim delta As Single = 20
                    For boucle = 0 To ListFiles.Length - 1

                        ' Each entry of ListFiles is a file path loaded as a key image.
                        Using img As Image = Image.FromFile(ListFiles(boucle))
                        ' The interpolation mode set here stays on gimage after the call, so later
                        ' drawing on the same Graphics also uses bicubic resampling.
                        gimage.InterpolationMode = InterpolationMode.HighQualityBicubic
                        ' The scale drops in 1 % steps until the image is no wider than 10 × the
                        ' bar width; images are never enlarged. Example: a 400 px image beside a
                        ' 20 px bar stops near 0.5.
                        Dim coefmul As Single = 1
                        Dim newwidth As Integer = img.Width
                        While newwidth * coefmul > 10 * lacolorbar.Width
                            coefmul -= 0.01
                        End While

                        Dim Laposition As Rectangle
                        ' Each image is shifted left by a third of its scaled width, and images
                        ' stack downward with a 20 px gap.
                        Laposition.X = lacolorbar.X - (img.Width * coefmul / 3)
                        Laposition.Y = lacolorbar.Y + Lapos
                        Laposition.Width = img.Width * coefmul
                        Laposition.Height = img.Height * coefmul
                        ' The whole source image (0, 0, Width, Height in pixels) is scaled into
                        ' Laposition, whose integer fields are rounded from the scaled size.
                        gimage.DrawImage(img, Laposition, New Rectangle(0, 0, img.Width, img.Height), GraphicsUnit.Pixel)

                        ' The next image starts below this one's scaled height plus delta.
                        Lapos = Lapos + Laposition.Height + delta
                        End Using



                    Next
                Else
                    Dim Lapos As Single = 0.0
                    Dim delta As Single = 20
                    ' Ypos records the first image's top, so every later image is placed at the
                    ' same Y.
                    Dim Ypos As Integer = 0
                    For boucle = 0 To ListFiles.Length - 1

                        Using img As Image = Image.FromFile(ListFiles(boucle))
                        gimage.InterpolationMode = InterpolationMode.HighQualityBicubic
                        Dim coefmul As Single = 1
                        Dim newheigth As Integer = img.Height
                        ' Horizontal limit is 10 × the bar height. Images sit side by side, 20 px
                        ' apart, all top-aligned with the first.
                        While newheigth * coefmul > 10 * lacolorbar.Height
                            coefmul -= 0.01
                        End While

                        Dim Laposition As Rectangle
                        ' Images advance to the right by their scaled width plus 20 px, starting
                        ' at the bar's left edge.
                        Laposition.X = lacolorbar.X + Lapos
                        If boucle = 0 Then
                            Laposition.Y = lacolorbar.Y
                            Ypos = Laposition.Y
                        Else
                            Laposition.Y = Ypos
                        End If

                        Laposition.Width = img.Width * coefmul
                        Laposition.Height = img.Height * coefmul
                        gimage.DrawImage(img, Laposition, New Rectangle(0, 0, img.Width, img.Height), GraphicsUnit.Pixel)
                        Lapos += Laposition.Width + delta
                        End Using

                    Next
                End If

            ' "csl" draws nothing.
            Case "csl"

            Case "boundaries"

                If vertical Then
                    'legende dessin
                    Dim Laposition As Rectangle
                    Dim textpos As Single = 10
                    ' One swatch per boundary colour class. colorboundminangle,
                    ' colorboundmaxangle, bound_pourcent and lacouleurbound are all read at the
                    ' same index, so each needs nbcolorbound entries.
                    For boucle = 0 To lamap.nbcolorbound - 1
                        ' Angles are stored in radians and shown in degrees to one place (0.2618
                        ' rad shows as 15°); bound_pourcent is already a percentage.
                        Dim textlegende As String = Math.Round(colorboundminangle(boucle) * 180 / Math.PI, 1).ToString & "° to " & Math.Round(colorboundmaxangle(boucle) * 180 / Math.PI, 1).ToString & "° | " & Math.Round(bound_pourcent(boucle), 2).ToString & "%"
                        Laposition.X = lacolorbar.X
                        Laposition.Y = lacolorbar.Y + boucle * lacolorbar.Width * 4
                        ' Laposition is an integer Rectangle here, so the swatch size is rounded:
                        ' a bar 20 px wide gives 64.4, stored as 64.
                        Laposition.Width = 2 * lacolorbar.Width * 1.61
                        Laposition.Height = 2 * lacolorbar.Width
                        ' The swatch takes its class colour from lacouleurbound at the same index
                        ' as its angle range.
                        Dim couleur As Color = lacouleurbound(boucle)
                        remplir_rect(gimage, couleur, Laposition)

                        ' The outline is drawn after the fill so the border stays on top.
                        gimage.DrawRectangle(tickpen, Laposition)
                        Dim lataillelegende As SizeF = gimage.MeasureString(colorboundminangle(boucle).ToString & "00° to " & colorboundmaxangle(boucle).ToString & "00° | " & Math.Round(bound_pourcent(boucle), 2).ToString & "%", tick)

                        ' The label is drawn 10 px right of the swatch, level with its top; the
                        ' drawn text is textlegende, with angles in degrees.
                        gimage.DrawString(textlegende, tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                    Next
                Else
                    Dim Laposition As Rectangle
                    Dim textpos As Single = 10

                    Dim actual_pos As Single = 0.0

                    For boucle = 0 To lamap.nbcolorbound - 1
                        ' Example: a class from 0.2618 to 0.5236 rad covering 12.5% of boundaries
                        ' reads "15° to 30° | 12.5%".
                        Dim textlegende As String = Math.Round(colorboundminangle(boucle) * 180 / Math.PI, 1).ToString & "° to " & Math.Round(colorboundmaxangle(boucle) * 180 / Math.PI, 1).ToString & "° | " & Math.Round(bound_pourcent(boucle), 2).ToString & "%"
                        ' The measuring text carries two extra zeros, so the column width leaves
                        ' room beyond the shown digits.
                        Dim lataillelegende As SizeF = gimage.MeasureString(Math.Round(colorboundminangle(boucle) * 180 / Math.PI, 1).ToString & "00° to " & Math.Round(colorboundmaxangle(boucle) * 180 / Math.PI, 1).ToString & "00° | " & Math.Round(bound_pourcent(boucle), 2).ToString & "%", tick)

                        ' Boundary classes pair up two per column, the first above the bar line
                        ' and the second below, and the column advances only after the odd entry.
                        If boucle Mod 2 = 0 Then
                            Laposition.X = lacolorbar.X + actual_pos
                            Laposition.Y = lacolorbar.Y - lataillelegende.Height * 2 / 3
                            Laposition.Width = 2 * lacolorbar.Height * 1.61
                            Laposition.Height = 2 * lacolorbar.Height
                            Dim couleur As Color = lacouleurbound(boucle)
                            remplir_rect(gimage, couleur, Laposition)

                            gimage.DrawRectangle(tickpen, Laposition)
                            gimage.DrawString(textlegende, tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                            actual_pos = actual_pos
                        Else

                            Laposition.X = lacolorbar.X + actual_pos
                            Laposition.Y = lacolorbar.Y + lataillelegende.Height * 2 / 3
                            Laposition.Width = 2 * lacolorbar.Height * 1.61
                            Laposition.Height = 2 * lacolorbar.Height
                            Dim couleur As Color = lacouleurbound(boucle)
                            remplir_rect(gimage, couleur, Laposition)

                            gimage.DrawRectangle(tickpen, Laposition)

                            gimage.DrawString(textlegende, tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))

                            ' The column step uses the width measured for this pair's second
                            ' entry, so columns can differ in width when the class labels differ
                            ' in length.
                            actual_pos += Laposition.Width + textpos + lataillelegende.Width
                        End If
                    Next
                End If

            Case "OR"
                'legende dessin
                Dim OR_name_max As String = ""
                ' The longest name, measured with " | 100.00%" as the widest percentage, sets one
                ' column width for every entry.
                For cont = 0 To OR_nb - 1
                    ' Only the length in characters is compared, so the chosen name is the longest
                    ' string, which need not be the widest in pixels.
                    If OR_name_max.Length < OR_name(cont).Length Then
                        OR_name_max = OR_name(cont)
                    End If
                Next
                If vertical Then
                    Dim Laposition As Rectangle
                    Dim textpos As Single = 10
                    ' One swatch per orientation relationship, with OR_name, OR_pourcent and
                    ' OR_color read at the same index up to OR_nb − 1.
                    For boucle = 0 To OR_nb - 1
                        ' Example: an entry with OR_pourcent 33.333 shows its name followed by " |
                        ' 33.33%".
                        Dim textlegende As String = OR_name(boucle) & " | " & Math.Round(OR_pourcent(boucle), 2).ToString & "%"
                        Laposition.X = lacolorbar.X
                        Laposition.Y = lacolorbar.Y + boucle * lacolorbar.Width * 4
                        Laposition.Width = 2 * lacolorbar.Width * 1.61
                        Laposition.Height = 2 * lacolorbar.Width
                        Dim couleur As Color = OR_color(boucle)
                        remplir_rect(gimage, couleur, Laposition)
                        gimage.DrawRectangle(tickpen, Laposition)

                        Dim lataillelegende As SizeF = gimage.MeasureString(OR_name_max & " | 100.00%", tick)
                        gimage.DrawString(textlegende, tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                    Next
                Else
                    Dim Laposition As Rectangle
                    Dim textpos As Single = 10

                    Dim actual_pos As Single = 0.0

                    For boucle = 0 To OR_nb - 1
                        Dim textlegende As String = OR_name(boucle) & " | " & Math.Round(OR_pourcent(boucle), 2).ToString & "%"
                        ' Every entry measures the same sample text, so all columns advance by the
                        ' same width.
                        Dim lataillelegende As SizeF = gimage.MeasureString(OR_name_max & " | 100.00%", tick)

                        If boucle Mod 2 = 0 Then
                            Laposition.X = lacolorbar.X + actual_pos
                            Laposition.Y = lacolorbar.Y - lataillelegende.Height * 2 / 3
                            Laposition.Width = 2 * lacolorbar.Height * 1.61
                            Laposition.Height = 2 * lacolorbar.Height
                            Dim couleur As Color = OR_color(boucle)
                            remplir_rect(gimage, couleur, Laposition)
                            gimage.DrawRectangle(tickpen, Laposition)

                            gimage.DrawString(textlegende, tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                            actual_pos = actual_pos
                        Else

                            Laposition.X = lacolorbar.X + actual_pos
                            Laposition.Y = lacolorbar.Y + lataillelegende.Height * 2 / 3
                            Laposition.Width = 2 * lacolorbar.Height * 1.61
                            Laposition.Height = 2 * lacolorbar.Height
                            Dim couleur As Color = OR_color(boucle)
                            remplir_rect(gimage, couleur, Laposition)
                            gimage.DrawRectangle(tickpen, Laposition)

                            gimage.DrawString(textlegende, tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))

                            ' After the odd entry the column moves right by the swatch, the gap
                            ' and the common sample width.
                            actual_pos += Laposition.Width + textpos + lataillelegende.Width
                        End If
                    Next
                End If

            Case "COMPO"
                ' The longest name, measured with " | 100.00%", sets one column width for every
                ' entry.
                Dim COMPO_name_max As String = ""
                For cont = 0 To COMPO_nb - 1
                    If COMPO_name_max.Length < COMPO_name(cont).Length Then
                        COMPO_name_max = COMPO_name(cont)
                    End If
                Next
                If vertical Then
                    Dim Laposition As Rectangle
                    Dim textpos As Single = 10
                    ' One swatch per composition entry, reading COMPO_name, COMPO_pourcent and
                    ' COMPO_color at the same index up to COMPO_nb − 1.
                    For boucle = 0 To COMPO_nb - 1
                        Dim textlegende As String = COMPO_name(boucle) & " | " & Math.Round(COMPO_pourcent(boucle), 2).ToString & "%"
                        Laposition.X = lacolorbar.X
                        Laposition.Y = lacolorbar.Y + boucle * lacolorbar.Width * 4
                        Laposition.Width = 2 * lacolorbar.Width * 1.61
                        Laposition.Height = 2 * lacolorbar.Width
                        Dim couleur As Color = COMPO_color(boucle)
                        remplir_rect(gimage, couleur, Laposition)
                        gimage.DrawRectangle(tickpen, Laposition)

                        Dim lataillelegende As SizeF = gimage.MeasureString(COMPO_name_max & " | 100.00%", tick)
                        gimage.DrawString(textlegende, tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                    Next
                Else
                    Dim Laposition As Rectangle
                    Dim textpos As Single = 10

                    Dim actual_pos As Single = 0.0

                    For boucle = 0 To COMPO_nb - 1
                        Dim textlegende As String = COMPO_name(boucle) & " | " & Math.Round(COMPO_pourcent(boucle), 2).ToString & "%"
                        ' As in the OR legend, every entry measures the longest name with a " |
                        ' 100.00%" tail, so the columns share one width.
                        Dim lataillelegende As SizeF = gimage.MeasureString(COMPO_name_max & " | 100.00%", tick)

                        If boucle Mod 2 = 0 Then
                            Laposition.X = lacolorbar.X + actual_pos
                            Laposition.Y = lacolorbar.Y - lataillelegende.Height * 2 / 3
                            Laposition.Width = 2 * lacolorbar.Height * 1.61
                            Laposition.Height = 2 * lacolorbar.Height
                            Dim couleur As Color = COMPO_color(boucle)
                            remplir_rect(gimage, couleur, Laposition)
                            gimage.DrawRectangle(tickpen, Laposition)

                            gimage.DrawString(textlegende, tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))
                            actual_pos = actual_pos
                        Else

                            Laposition.X = lacolorbar.X + actual_pos
                            Laposition.Y = lacolorbar.Y + lataillelegende.Height * 2 / 3
                            Laposition.Width = 2 * lacolorbar.Height * 1.61
                            Laposition.Height = 2 * lacolorbar.Height
                            Dim couleur As Color = COMPO_color(boucle)
                            remplir_rect(gimage, couleur, Laposition)
                            gimage.DrawRectangle(tickpen, Laposition)

                            gimage.DrawString(textlegende, tick, tickbrush, New Point(Laposition.X + Laposition.Width + textpos, Laposition.Y))

                            ' The column moves right only after each odd entry, by swatch, gap and
                            ' the shared width.
                            actual_pos += Laposition.Width + textpos + lataillelegende.Width
                        End If
                    Next
                End If

            ' Logarithmic bar from minneeded to maxneeded, both rounded from leMin and leMax.
            Case "log"
                ' Draws nothing when there is no colour scale or when max equals min, since the
                ' scale maths below divides by the range.
                If Not (lamap.colorbartype <> "" And lamap.leMax <> lamap.leMin) Then
                    Return
                End If

                'legende dessin
                Dim tickverif As Boolean = True

                ' The search starts at one decimal place, so the tick format is at least "0.0e0";
                ' each added digit lengthens both the rounding and the format.
                Dim nbaprésvirgule As Integer = 1
                Dim precisehisto As String = "0"

                ' Digits after the decimal point grow until the relative range (max − min) / max
                ' no longer rounds to zero, and each extra digit adds a 0 to the scientific
                ' format. Example min 0.99, max 1: diff 0.01 rounds to 0 at one place, so two
                ' places are used and the format becomes "0.00e0".
                Dim diff = (lamap.leMax - lamap.leMin) / lamap.leMax
                ' The guard above makes leMax − leMin non-zero, and diff grows tenfold on each
                ' pass, so the loop ends. A zero leMax makes diff infinite, which does not round
                ' to 0, so the loop does not run.
                While Math.Round(diff, nbaprésvirgule) = 0
                    nbaprésvirgule += 1
                    precisehisto = precisehisto & "0"
                    diff *= 10
                End While
                ' With two places the format is "0.00e0", so 0.0042 prints as "4.20e-3".
                Dim formatstringtick As String = "0." & precisehisto & "e0"

                ' Assumes leMin > 0, since a zero or negative minimum gives no decade to
                ' normalise. The rounded decade of leMin leaves a mantissa between about 0.3 and
                ' 3.2, and one below 1 is scaled up a decade so the mantissa starts at 1 or more.
                ' Example 0.004: decade -2 and mantissa 0.4 become mantissa 4 with decade -3.
                Dim verif As Integer = Math.Round(Math.Log10(Math.Abs(lamap.leMin)), 0)
                ' The decade is written as text such as "1e-2" and converted by CSng to get the
                ' power of ten that divides leMin.
                Dim puissance As String = "1e" & verif
                Dim minliss As Single = Math.Round(lamap.leMin / CSng(puissance), nbaprésvirgule).ToString
                While minliss < 1
                    minliss *= 10
                    verif -= 1
                End While

                ' The same decade normalisation for leMax. With leMax 250, Log10 gives 2.398,
                ' which rounds to 2, and the mantissa 2.5 is already at least 1.
                Dim verifmax As Integer = Math.Round(Math.Log10(Math.Abs(lamap.leMax)), 0)
                puissance = "1e" & verifmax
                Dim maxliss As Single = Math.Round(lamap.leMax / CSng(puissance), nbaprésvirgule).ToString
                While maxliss < 1
                    maxliss *= 10
                    verifmax -= 1
                End While

                ' The bounds are rebuilt as the text "mantissa e decade" and parsed, with the
                ' mantissa rounded to a whole number. Example: leMin 0.004 gives 4e-3; leMax 250
                ' has mantissa 2.5, which becomes 2 (Math.Round sends halves to even), giving 2e2.
                ' fracneeded is their ratio, 50000 here, so the bar ends at 200, not 250.
                Dim minneeded As Double = Math.Round(minliss, 0).ToString & "e" & verif.ToString
                Dim maxneeded As Double = Math.Round(maxliss, 0).ToString & "e" & verifmax.ToString
                Dim fracneeded As Double = maxneeded / minneeded
                ' Mantissas are re-rounded to five places to drop float noise from the parse, so
                ' the 1e-6 overshoot test in the loop compares clean values.
                minneeded = Math.Round(minneeded / 10 ^ verif, 5) * 10 ^ verif
                maxneeded = Math.Round(maxneeded / 10 ^ verifmax, 5) * 10 ^ verifmax
                Dim nb_intervals As Integer = Math.Round(Math.Log10(fracneeded), 0) + 1

                ' Room for 1001 values, about 110 decades at nine steps per decade; ReDim Preserve
                ' later trims to what was used.
                Dim halfaxis(0 To 1000) As Double
                Dim halfaxisamps(0 To 1000) As Single

                ' The tick list starts at minneeded, so the first tick sits on the bar start.
                halfaxis(0) = minneeded
                ' borne_boucle counts generated values; after the loop it is cut back to the index
                ' of the last value kept.
                Dim borne_boucle As Integer = 0
                ' nbzerorajoute holds the decade of the current step as a Single. It sets the step
                ' size 1e<decade> and is stored with each tick.
                Dim nbzerorajoute As Single = verif
                halfaxisamps(0) = nbzerorajoute
                For boucle = 1 To 1000

                    ' Tick values walk the decades like log paper. Each step adds one unit of the
                    ' current decade (4e-3, 5e-3 … 9e-3, then 0.01, 0.02 …). Once a value reaches
                    ' 9.99 × 10^decade, the step grows tenfold. Rounding the mantissa to five
                    ' places strips float noise, so the later test for a mantissa of 10 still
                    ' matches.
                    halfaxis(boucle) = Math.Round((halfaxis(boucle - 1) + CType("1e" & nbzerorajoute.ToString, Double)) / 10 ^ nbzerorajoute, 5) * 10 ^ nbzerorajoute

                    borne_boucle += 1
                    ' Each value keeps the decade of the step that produced it, so the first value
                    ' of a new decade reads as mantissa 10 (0.01 is stored with decade -3).
                    ' Because of this, the label test "rounded mantissa = 10" fires exactly on
                    ' decade boundaries.
                    halfaxisamps(boucle) = nbzerorajoute
                    ' Example in decade -3: after 9e-3 the next value is 0.010, which is at or
                    ' above 9.99e-3, so the steps after it become 0.01.
                    If halfaxis(boucle) >= CType((9.99).ToString & "e" & nbzerorajoute.ToString, Double) Then
                        nbzerorajoute += 1
                    End If

                    ' The overshoot test uses a fixed absolute margin of 1e-6, so the last kept
                    ' value may equal maxneeded within that margin.
                    If halfaxis(boucle) - maxneeded > 0.000001 Then
                        Exit For
                    End If
                Next
                ' The loop stops on the first value past maxneeded, and dropping one entry removes
                ' that overshoot, so the last tick never lies beyond the bar. Example 0.004 to
                ' 200: 4–9e-3, 0.01–0.09, 0.1–0.9, 1–9, 10–90, 100 and 200 are kept, and 300 is
                ' dropped. If nothing overshoots within 1000 steps, the final value is dropped
                ' anyway.
                borne_boucle -= 1
                ReDim Preserve halfaxis(0 To borne_boucle)
                ReDim Preserve halfaxisamps(0 To borne_boucle)


                ' compteurtick counts the ticks since the last label and drives the five-tick
                ' spacing rule below.
                Dim compteurtick As Integer = 0
                Dim Laposition As Rectangle

                If vertical Then
                    ' The outline is drawn before the gradient, which is painted over Laposition
                    ' once all ticks are in place.
                    gimage.DrawRectangle(tickpen, lacolorbar)
                    Laposition = lacolorbar
                    ' Positions follow log10(v / minneeded) / log10(maxneeded / minneeded) × bar
                    ' length, so minneeded lands on the bar start and maxneeded on its end.
                    ' Example 0.004 to 200, height 400: value 2 gives 2.699 / 4.699 ≈ 0.574, about
                    ' 230 px up from the bottom.
                    Dim minmoinsepaisseur As Single = Laposition.Height * Math.Log10(halfaxis(0)) / Math.Log10(fracneeded)
                    ' Every kept value gets a tick. Index 0 lands on the bottom edge, because its
                    ' offset is minmoinsepaisseur minus itself.
                    For boucle = 0 To borne_boucle
                        compteurtick += 1
                        ' The offset is measured up from the bar bottom, so it is subtracted from
                        ' Y + Height to get the screen row.
                        Dim lepohybonduit As Single = Laposition.Height * Math.Log10(halfaxis(boucle)) / Math.Log10(fracneeded) - minmoinsepaisseur

                        ' Every value gets a half-length tick across the bar edges; labelled
                        ' values get a full-length tick drawn over it below.
                        gimage.DrawLine(tickpen, lacolorbar.X - length_tick / 2.0F, lacolorbar.Y + lacolorbar.Height - lepohybonduit, lacolorbar.X + lacolorbar.Width + length_tick / 2.0F, lacolorbar.Y + lacolorbar.Height - lepohybonduit)

                        ' "And" binds tighter than "Or". The first and last values are always
                        ' labelled; a decade boundary is labelled only when at least five ticks
                        ' have passed since the previous label, which thins labels where decades
                        ' are short.
                        If boucle = 0 Or boucle = borne_boucle Or Math.Round(halfaxis(boucle) / 10 ^ halfaxisamps(boucle), 0) = 10 And compteurtick >= 5 Then
                            compteurtick = 0
                            Dim textlegende As String = ""
                            If tickverif Then
                                ' When RB_sci_E is checked, labels use the "0.0…e0" format;
                                ' otherwise SciE_to_10power is called with the same digit count.
                                If RB_sci_E.Checked Then
                                    textlegende = halfaxis(boucle).ToString(formatstringtick)
                                Else
                                    textlegende = SciE_to_10power(halfaxis(boucle), nbaprésvirgule)
                                End If
                            Else
                                textlegende = Math.Round(halfaxis(boucle), 5).ToString
                                If boucle = 0 Then
                                    textlegende = Math.Round(halfaxis(boucle), 5).ToString
                                End If
                            End If
                            ' Vertical bars put the unit after the top (last) label; the
                            ' horizontal branch puts it after the first label instead.
                            If boucle = borne_boucle Then
                                textlegende &= " " & lamap.unite
                            End If
                            ' The label's height is measured so the text can be centred on its
                            ' tick line.
                            Dim lataillelegende As SizeF = gimage.MeasureString(textlegende, tick)
                            ' The full-length tick is drawn over the half tick, which marks the
                            ' labelled values.
                            gimage.DrawLine(tickpen, lacolorbar.X - length_tick, lacolorbar.Y + lacolorbar.Height - lepohybonduit, lacolorbar.X + lacolorbar.Width + length_tick, lacolorbar.Y + lacolorbar.Height - lepohybonduit)
                            ' Labels sit right of the bar, past the tick and shift_text,
                            ' vertically centred on their tick.
                            gimage.DrawString(textlegende, tick, tickbrush, New Point(lacolorbar.X + lacolorbar.Width + length_tick + shift_text, lacolorbar.Y + lacolorbar.Height - lepohybonduit - lataillelegende.Height / 2))
                        End If

                    Next
                Else
                    gimage.DrawRectangle(tickpen, lacolorbar)
                    Laposition = lacolorbar
                    ' The horizontal bar uses its width for the same log mapping, with values
                    ' growing to the right from the bar's left edge.
                    Dim minmoinsepaisseur As Single = Laposition.Width * Math.Log10(halfaxis(0)) / Math.Log10(fracneeded)
                    For boucle = 0 To borne_boucle
                        compteurtick += 1
                        Dim lepohybonduit As Single = Laposition.Width * Math.Log10(halfaxis(boucle)) / Math.Log10(fracneeded) - minmoinsepaisseur

                        ' Half-length ticks cross the top and bottom edges of the bar at the
                        ' mapped X.
                        gimage.DrawLine(tickpen, lacolorbar.X + lepohybonduit, lacolorbar.Y + length_tick / 2.0F + lacolorbar.Height, lacolorbar.X + lepohybonduit, lacolorbar.Y - length_tick / 2.0F)
                        If boucle = 0 Or boucle = borne_boucle Or Math.Round(halfaxis(boucle) / 10 ^ halfaxisamps(boucle), 0) = 10 And compteurtick >= 5 Then

                            compteurtick = 0
                            Dim textlegende As String = ""
                            If tickverif Then
                                If RB_sci_E.Checked Then
                                    textlegende = halfaxis(boucle).ToString(formatstringtick)
                                Else
                                    textlegende = SciE_to_10power(halfaxis(boucle), nbaprésvirgule)
                                End If
                            Else
                                textlegende = Math.Round(halfaxis(boucle), nbaprésvirgule).ToString
                                If boucle = 0 Then
                                    textlegende = Math.Round(halfaxis(boucle), nbaprésvirgule + 1).ToString
                                End If
                            End If
                            If boucle = 0 Then
                                textlegende &= " " & lamap.unite
                            End If
                            Dim lataillelegende As SizeF = gimage.MeasureString(textlegende, tick)
                            gimage.DrawLine(tickpen, lacolorbar.X + lepohybonduit, lacolorbar.Y + length_tick + lacolorbar.Height, lacolorbar.X + lepohybonduit, lacolorbar.Y - length_tick)
                            ' Horizontal labels are centred under their tick, length_tick plus
                            ' shift_text below the bar.
                            gimage.DrawString(textlegende, tick, tickbrush, New Point(lacolorbar.X + lepohybonduit - lataillelegende.Width / 2, lacolorbar.Y + length_tick + shift_text + lacolorbar.Height))
                        End If


                    Next
                End If

                ' The gradient is painted after the ticks, so it covers the middle of every tick
                ' line and leaves only the stubs sticking out past the bar edges. Painting it
                ' first would draw the ticks across the colours.
                Dim lagbrush As LinearGradientBrush
                If lamap.colorbartype <> "" Then
                    gimage.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

                    Dim myBlend0 As New ColorBlend
                    ' GDI+ needs Colors and Positions of equal length, with Positions starting at
                    ' 0 and ending at 1; otherwise setting InterpolationColors throws.
                    myBlend0.Colors = lamap.scale_couleurs
                    myBlend0.Positions = lamap.scale_intervals

                    ' The gradient fills the bar rectangle inside a Using block, so this brush is
                    ' disposed right after painting.
                    Using myBrush As New LinearGradientBrush(Laposition, Color.White, Color.Black, angle)
                        myBrush.InterpolationColors = myBlend0
                        gimage.FillRectangle(myBrush, Laposition)
                    End Using

                    ' A second brush with the same blend is kept in lagbrush and released at the
                    ' end of this branch.
                    lagbrush = New LinearGradientBrush(Laposition, Color.White, Color.Black, angle)
                    lagbrush.InterpolationColors = myBlend0
                End If


                distribution = False
                If distribution = True Then
                    Try
                        Dim lemin As Single = lamap.leMin
                        Dim lemax As Single = lamap.leMax
                        If lemin = lemax Then
                            Exit Try
                        End If

                        Dim Alldata As Single() = histo_legende_allphases(lemin, lemax, lamap)
                        Dim maxialldata As Single = Maxifromarray1D(Alldata)
                        Dim Nbinalldata = Alldata.Length
                        Dim Ndata(0 To Nbinalldata - 1) As Single
                        Dim couleur As Color

                        If vertical Then
                            Dim pas_histo As Single = Laposition.Height / (Nbinalldata - 1)
                            Dim dec As Integer = -10
                            Dim Nlist As Integer = Nbinalldata
                            Dim points(0 To Nlist + 2) As PointF
                            points(0).X = Laposition.X + dec + 5
                            points(0).Y = Laposition.Height
                            points(Nlist + 1).X = dec + 5
                            points(Nlist + 1).Y = 0
                            points(Nlist + 2).X = points(0).X
                            points(Nlist + 2).Y = points(0).Y
                            points(0).X = Laposition.X + dec + 5
                            points(0).Y = Laposition.Y
                            points(1).X = points(0).X
                            points(1).Y = points(0).Y
                            points(Nlist + 1).X = points(0).X + dec + 5
                            points(Nlist + 1).Y = points(0).Y + Laposition.Height
                            points(Nlist + 2).X = points(0).X
                            points(Nlist + 2).Y = points(0).Y + Laposition.Height

                            Dim path As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()

                            Dim ListeDATApos(0 To Nbinalldata - 1) As Single
                            Dim barrehisto As RectangleF

                            For boucle = 1 To Nbinalldata - 1
                                couleur = Map_colorbar(1, Nbinalldata, boucle, lamap.scale_couleurs, lamap.scale_intervals, "log")

                                Dim coeffA As Single = Math.Log10((Nbinalldata - 1) / 1)
                                Dim coeffB As Single = Math.Log10(1) / coeffA
                                ListeDATApos(boucle) = Math.Log10(boucle) / coeffA - coeffB
                                barrehisto.Width = Math.Abs(hauteur_histo * Alldata(boucle) / maxialldata)
                                barrehisto.Height = Laposition.Width / (ListeDATApos(boucle) * pas_histo * (Nbinalldata - 1) - 1)
                                If histotype Then
                                    barrehisto.X = Laposition.X - barrehisto.Height + dec
                                Else
                                    barrehisto.X = Laposition.X - barrehisto.Width + dec
                                End If

                                barrehisto.Y = Laposition.Y + ListeDATApos(boucle) * pas_histo * (Nbinalldata - 1)
                                points(boucle + 1) = New Point(barrehisto.X, barrehisto.Y)
                                If histotype Then
                                    barrehisto.X = barrehisto.X - barrehisto.Width - 2 * dec
                                    barrehisto.Y = barrehisto.Y - barrehisto.Height
                                    gimage.FillRectangle(New SolidBrush(couleur), barrehisto)

                                End If
                            Next
                            If Not histotype Then
                                path.AddLines(points)
                                gimage.FillPath(lagbrush, path)
                            End If
                        Else
                            Dim pas_histo As Single = Laposition.Width / (Nbinalldata - 1)
                            Dim dec As Integer = -10
                            Dim Nlist As Integer = Nbinalldata
                            Dim points(0 To Nlist + 2) As PointF
                            points(0).X = Laposition.X + Laposition.Width
                            points(0).Y = Laposition.Y + dec + 5
                            points(1).X = points(0).X
                            points(1).Y = points(0).Y
                            points(Nlist + 1).X = points(0).X - Laposition.Width
                            points(Nlist + 1).Y = points(0).Y
                            points(Nlist + 2).X = points(0).X
                            points(Nlist + 2).Y = points(0).Y

                            Dim path As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()

                            Dim ListeDATApos(0 To Nbinalldata - 1) As Single
                            Dim barrehistolargeur As RectangleF

                            For boucle = 1 To Nbinalldata - 1

                                Dim coeffA As Single = Math.Log10((Nbinalldata - 1) / 1)
                                Dim coeffB As Single = Math.Log10(1) / coeffA
                                ListeDATApos(boucle) = Math.Log10(boucle) / coeffA - coeffB
                                ListeDATApos(boucle) = 1 - ListeDATApos(boucle)
                            Next

                            For boucle = 1 To Nbinalldata - 1

                                couleur = Map_colorbar(0, 1, ListeDATApos(boucle), lamap.scale_couleurs, lamap.scale_intervals, lamap.progression_type)
                                If boucle + 1 < Nbinalldata - 1 Then
                                    barrehistolargeur.Width = Math.Abs(ListeDATApos(boucle + 1) - ListeDATApos(boucle)) * Laposition.Width
                                Else
                                    barrehistolargeur.Width = 0
                                End If

                                barrehistolargeur.Height = Math.Abs(hauteur_histo * Alldata(boucle) / maxialldata)
                                barrehistolargeur.X = Laposition.X + ListeDATApos(boucle) * pas_histo * (Nbinalldata - 1)
                                barrehistolargeur.Y = Laposition.Y - barrehistolargeur.Height + dec
                                points(boucle + 1) = New Point(barrehistolargeur.X, barrehistolargeur.Y)
                                If histotype Then
                                    barrehistolargeur.X = barrehistolargeur.X - barrehistolargeur.Width

                                    gimage.FillRectangle(New SolidBrush(couleur), barrehistolargeur)
                                End If
                            Next
                            If Not histotype Then
                                path.AddLines(points)
                                gimage.FillPath(lagbrush, path)
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                End If

                ' The guard at the top of this branch already required a non-empty colorbartype,
                ' so lagbrush was assigned above and is released here.
                If lagbrush IsNot Nothing Then lagbrush.Dispose()

            ' Symmetric bar for signed data: the smallest magnitude sits at the centre, maxneeded
            ' at both ends, with negatives mirrored.
            Case "logposneg"
                ' Same guard as in the log branch: with no scale, or with max equal to min,
                ' nothing is drawn.
                If Not (lamap.colorbartype <> "" And lamap.leMax <> lamap.leMin) Then
                    Return
                End If

                'legende dessin
                Dim tickverif As Boolean = True

                Dim nbaprésvirgule As Integer = 1
                Dim precisehisto As String = "0"

                ' Decimal places and the tick format are found exactly as in the log branch.
                Dim diff = (lamap.leMax - lamap.leMin) / lamap.leMax
                While Math.Round(diff, nbaprésvirgule) = 0
                    nbaprésvirgule += 1
                    precisehisto = precisehisto & "0"
                    diff *= 10
                End While
                Dim formatstringtick As String = "0." & precisehisto & "e0"

                ' Decade normalisation for leMin and leMax follows the log branch step for step.
                Dim verif As Integer = Math.Round(Math.Log10(Math.Abs(lamap.leMin)), 0)
                Dim puissance As String = "1e" & verif
                Dim minliss As Single = Math.Round(lamap.leMin / CSng(puissance), nbaprésvirgule).ToString
                While minliss < 1
                    minliss *= 10
                    verif -= 1
                End While

                Dim verifmax As Integer = Math.Round(Math.Log10(Math.Abs(lamap.leMax)), 0)
                puissance = "1e" & verifmax
                Dim maxliss As Single = Math.Round(lamap.leMax / CSng(puissance), nbaprésvirgule).ToString
                While maxliss < 1
                    maxliss *= 10
                    verifmax -= 1
                End While

                ' Unlike the "log" case, Int truncates the mantissa here (2.7 becomes 2, where
                ' Math.Round gives 3), so both bounds are taken at or below the data's own
                ' mantissas.
                Dim minneeded As Double = Int(minliss).ToString & "e" & verif.ToString
                Dim maxneeded As Double = Int(maxliss).ToString & "e" & verifmax.ToString
                Dim fracneeded As Double = maxneeded / minneeded
                minneeded = Math.Round(minneeded / 10 ^ verif, 5) * 10 ^ verif
                maxneeded = Math.Round(maxneeded / 10 ^ verifmax, 5) * 10 ^ verifmax
                Dim nb_intervals As Integer = Math.Round(Math.Log10(fracneeded), 0) + 1

                ' The tick list is built as in the log branch, from minneeded through the first
                ' value past maxneeded, which is then dropped.
                Dim halfaxis(0 To 1000) As Double
                Dim halfaxisamps(0 To 1000) As Single

                halfaxis(0) = minneeded
                Dim borne_boucle As Integer = 0
                Dim nbzerorajoute As Single = verif
                halfaxisamps(0) = nbzerorajoute
                For boucle = 1 To 1000

                    halfaxis(boucle) = Math.Round((halfaxis(boucle - 1) + CType("1e" & nbzerorajoute.ToString, Double)) / 10 ^ nbzerorajoute, 5) * 10 ^ nbzerorajoute

                    borne_boucle += 1
                    halfaxisamps(boucle) = nbzerorajoute
                    If halfaxis(boucle) >= CType((9.99).ToString & "e" & nbzerorajoute.ToString, Double) Then
                        nbzerorajoute += 1
                    End If

                    If halfaxis(boucle) - maxneeded > 0.000001 Then
                        Exit For
                    End If
                Next
                borne_boucle -= 1
                ReDim Preserve halfaxis(0 To borne_boucle)
                ReDim Preserve halfaxisamps(0 To borne_boucle)


                Dim compteurtick As Integer = 0
                ' compteurtick_neg is a second counter for the mirrored negative labels. It
                ' advances with compteurtick, but only negative labels reset it.
                Dim compteurtick_neg As Integer = 0
                Dim Laposition As Rectangle

                If vertical Then
                    gimage.DrawRectangle(tickpen, lacolorbar)
                    Laposition = lacolorbar
                    ' Each half of the bar holds the whole log axis. Values are placed outward
                    ' from the centre over Height / 2, positive ones upward and their negatives
                    ' mirrored downward. Example height 200: a value halfway along the log range
                    ' sits 50 px above and 50 px below the centre.
                    Dim minmoinsepaisseur As Single = Laposition.Height / 2 * Math.Log10(halfaxis(0)) / Math.Log10(fracneeded)
                    For boucle = 0 To borne_boucle
                        ' Offsets are measured from the centre, so index 0 (minneeded) sits on the
                        ' centre line with offset 0.
                        Dim lepohybonduit As Single = Laposition.Height / 2 * Math.Log10(halfaxis(boucle)) / Math.Log10(fracneeded) - minmoinsepaisseur
                        compteurtick += 1
                        compteurtick_neg += 1
                        ' The centre line is at Y + Height / 2, and lepohybonduit is subtracted
                        ' for the positive, upper side.
                        gimage.DrawLine(tickpen, lacolorbar.X - length_tick / 2.0F, lacolorbar.Y + lacolorbar.Height - lepohybonduit - lacolorbar.Height / 2.0F, lacolorbar.X + lacolorbar.Width + length_tick / 2.0F, lacolorbar.Y + lacolorbar.Height - lepohybonduit - lacolorbar.Height / 2.0F)

                        ' The positive side uses the log branch's labelling rule: the first and
                        ' last values, plus decade boundaries at least five ticks after the
                        ' previous label.
                        If boucle = 0 Or boucle = borne_boucle Or Math.Round(halfaxis(boucle) / 10 ^ halfaxisamps(boucle), 0) = 10 And compteurtick >= 5 Then
                            compteurtick = 0

                            Dim textlegende As String = ""
                            If tickverif Then
                                If RB_sci_E.Checked Then
                                    textlegende = halfaxis(boucle).ToString(formatstringtick)
                                Else
                                    textlegende = SciE_to_10power(halfaxis(boucle), nbaprésvirgule)
                                End If
                            Else
                                textlegende = Math.Round(halfaxis(boucle), 5).ToString
                                If boucle = 0 Then
                                    textlegende = Math.Round(halfaxis(boucle), 5).ToString
                                End If
                            End If
                            ' The smallest magnitude sits at the centre and is labelled once, with
                            ' the _p_o_m prefix. The negative side skips index 0 so the centre is
                            ' not labelled twice.
                            If boucle = 0 Then
                                textlegende = _p_o_m & textlegende
                            End If
                            ' In the vertical layout the unit follows the top label, the largest
                            ' positive value.
                            If boucle = borne_boucle Then
                                textlegende &= " " & lamap.unite
                            End If
                            Dim lataillelegende As SizeF = gimage.MeasureString(textlegende, tick)


                            ' The full tick for a labelled positive value, on the same row as its
                            ' half tick above the centre.
                            gimage.DrawLine(tickpen, lacolorbar.X - length_tick, lacolorbar.Y + lacolorbar.Height - lepohybonduit - lacolorbar.Height / 2.0F, lacolorbar.X + lacolorbar.Width + length_tick, lacolorbar.Y + lacolorbar.Height - lepohybonduit - lacolorbar.Height / 2.0F)
                            ' The label is centred on that row, to the right of the bar.
                            gimage.DrawString(textlegende, tick, tickbrush, New Point(lacolorbar.X + lacolorbar.Width + length_tick + shift_text, lacolorbar.Y + lacolorbar.Height - lepohybonduit - lataillelegende.Height / 2 - lacolorbar.Height / 2))
                        End If

                        ' Mirror tick for the negative value, placed lepohybonduit below the
                        ' centre.
                        gimage.DrawLine(tickpen, lacolorbar.X - length_tick / 2.0F, lacolorbar.Y + lacolorbar.Height + lepohybonduit - lacolorbar.Height / 2.0F, lacolorbar.X + lacolorbar.Width + length_tick / 2.0F, lacolorbar.Y + lacolorbar.Height + lepohybonduit - lacolorbar.Height / 2.0F)

                        ' Negative labels keep their own counter, so their spacing follows the
                        ' same five-tick rule independently; the last index is always labelled as
                        ' the negative end.
                        If boucle = borne_boucle Or Math.Round(halfaxis(boucle) / 10 ^ halfaxisamps(boucle), 0) = 10 And compteurtick_neg >= 5 Then
                            compteurtick_neg = 0
                            Dim textlegende As String = ""
                            If tickverif Then
                                If RB_sci_E.Checked Then
                                    ' A negative label is the positive text with a leading minus,
                                    ' in the same format.
                                    textlegende = "-" & halfaxis(boucle).ToString(formatstringtick)
                                Else
                                    textlegende = "-" & SciE_to_10power(halfaxis(boucle), nbaprésvirgule)
                                End If
                            Else
                                Dim tochange As String = "-"
                                textlegende = tochange & Math.Round(halfaxis(boucle), 5).ToString
                            End If
                            Dim lataillelegende As SizeF = gimage.MeasureString(textlegende, tick)
                            ' Full tick and label for the negative value, lepohybonduit below the
                            ' centre line.
                            gimage.DrawLine(tickpen, lacolorbar.X - length_tick, lacolorbar.Y + lacolorbar.Height + lepohybonduit - lacolorbar.Height / 2.0F, lacolorbar.X + lacolorbar.Width + length_tick, lacolorbar.Y + lacolorbar.Height + lepohybonduit - lacolorbar.Height / 2.0F)
                            gimage.DrawString(textlegende, tick, tickbrush, New Point(lacolorbar.X + lacolorbar.Width + length_tick + shift_text, lacolorbar.Y + lacolorbar.Height + lepohybonduit - lataillelegende.Height / 2 - lacolorbar.Height / 2))
                        End If
                    Next
                Else
                    gimage.DrawRectangle(tickpen, lacolorbar)
                    Laposition = lacolorbar
                    ' Horizontal layout: positive values run right of the centre over half the
                    ' width, and negative values run left.
                    Dim minmoinsepaisseur As Single = Laposition.Width / 2 * Math.Log10(halfaxis(0)) / Math.Log10(fracneeded)
                    For boucle = 0 To borne_boucle
                        Dim lepohybonduit As Single = Laposition.Width / 2 * Math.Log10(halfaxis(boucle)) / Math.Log10(fracneeded) - minmoinsepaisseur
                        compteurtick += 1
                        compteurtick_neg += 1
                        ' Half tick for the positive value, at the centre plus its offset.
                        gimage.DrawLine(tickpen, lacolorbar.X + lepohybonduit + lacolorbar.Width / 2.0F, lacolorbar.Y + length_tick / 2.0F + lacolorbar.Height, lacolorbar.X + lepohybonduit + lacolorbar.Width / 2.0F, lacolorbar.Y - length_tick / 2.0F)
                        If boucle = 0 Or boucle = borne_boucle Or Math.Round(halfaxis(boucle) / 10 ^ halfaxisamps(boucle), 0) = 10 And compteurtick >= 5 Then
                            compteurtick = 0
                            Dim textlegende As String = ""
                            If tickverif Then
                                If RB_sci_E.Checked Then
                                    textlegende = halfaxis(boucle).ToString(formatstringtick)
                                Else
                                    textlegende = SciE_to_10power(halfaxis(boucle), nbaprésvirgule)
                                End If
                            Else
                                textlegende = Math.Round(halfaxis(boucle), nbaprésvirgule).ToString
                                If boucle = 0 Then
                                    textlegende = Math.Round(halfaxis(boucle), nbaprésvirgule + 1).ToString
                                End If
                            End If

                            ' Horizontal bars put the unit after the centre label, not at an end.
                            If boucle = 0 Then
                                textlegende = _p_o_m & textlegende & " " & lamap.unite
                            End If

                            Dim lataillelegende As SizeF = gimage.MeasureString(textlegende, tick)
                            ' Full tick and a label centred below the bar for a labelled positive
                            ' value.
                            gimage.DrawLine(tickpen, lacolorbar.X + lepohybonduit + lacolorbar.Width / 2.0F, lacolorbar.Y + length_tick + lacolorbar.Height, lacolorbar.X + lepohybonduit + lacolorbar.Width / 2.0F, lacolorbar.Y - length_tick)
                            gimage.DrawString(textlegende, tick, tickbrush, New Point(lacolorbar.X + lepohybonduit + lacolorbar.Width / 2 - lataillelegende.Width / 2, lacolorbar.Y + length_tick + shift_text + lacolorbar.Height))

                        End If
                        ' The negative side runs left from the centre by the same offset.
                        gimage.DrawLine(tickpen, lacolorbar.X - lepohybonduit + lacolorbar.Width / 2.0F, lacolorbar.Y + length_tick / 2.0F + lacolorbar.Height, lacolorbar.X - lepohybonduit + lacolorbar.Width / 2.0F, lacolorbar.Y - length_tick / 2.0F)

                        ' The negative side again skips index 0 and always labels the last index,
                        ' as the left end.
                        If boucle = borne_boucle Or Math.Round(halfaxis(boucle) / 10 ^ halfaxisamps(boucle), 0) = 10 And compteurtick_neg >= 5 Then
                            compteurtick_neg = 0
                            Dim textlegende As String = ""
                            If tickverif Then
                                If RB_sci_E.Checked Then
                                    textlegende = "-" & halfaxis(boucle).ToString(formatstringtick)
                                Else
                                    textlegende = "-" & SciE_to_10power(halfaxis(boucle), nbaprésvirgule)
                                End If
                            Else
                                Dim tochange As String = "-"
                                textlegende = tochange & Math.Round(halfaxis(boucle), nbaprésvirgule).ToString
                            End If

                            Dim lataillelegende As SizeF = gimage.MeasureString(textlegende, tick)
                            ' Full tick and centred label for the negative value, left of the
                            ' centre.
                            gimage.DrawLine(tickpen, lacolorbar.X - lepohybonduit + lacolorbar.Width / 2.0F, lacolorbar.Y + length_tick + lacolorbar.Height, lacolorbar.X - lepohybonduit + lacolorbar.Width / 2.0F, lacolorbar.Y - length_tick)
                            gimage.DrawString(textlegende, tick, tickbrush, New Point(lacolorbar.X - lepohybonduit + lacolorbar.Width / 2 - lataillelegende.Width / 2, lacolorbar.Y + length_tick + shift_text + lacolorbar.Height))

                        End If

                    Next
                End If

                ' Same order as in "log": the gradient covers the tick lines inside the bar.
                Dim lagbrushposneg As LinearGradientBrush
                ' One gradient covers the whole bar, both halves; lamap.scale_couleurs and
                ' scale_intervals set where each colour falls along it.
                If lamap.colorbartype <> "" Then
                    gimage.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

                    Dim myBlend0 As New ColorBlend
                    myBlend0.Colors = lamap.scale_couleurs
                    myBlend0.Positions = lamap.scale_intervals

                    Using myBrush As New LinearGradientBrush(Laposition, Color.White, Color.Black, angle)
                        myBrush.InterpolationColors = myBlend0
                        gimage.FillRectangle(myBrush, Laposition)
                    End Using

                    ' Kept brush, released at the end of this branch.
                    lagbrushposneg = New LinearGradientBrush(Laposition, Color.White, Color.Black, angle)
                    lagbrushposneg.InterpolationColors = myBlend0
                End If


                distribution = False
                If distribution = True Then
                    Try
                        Dim lemin As Single = lamap.leMin
                        Dim lemax As Single = lamap.leMax
                        If lemin = lemax Then
                            Exit Try
                        End If

                        Dim Alldata As Single(,) = histo_legende(-lemax, lemax, lamap)
                        Dim maxialldata As Single = Maxifromarray(Alldata)
                        Dim Nbinalldata = Alldata.GetLength(0)
                        Dim Ndata(0 To Nbinalldata - 1) As Single

                        Dim couleur As Color

                        If vertical Then
                            Dim pas_histo As Single = Laposition.Height / (Nbinalldata - 1)
                            Dim dec As Integer = -10
                            Dim Nlist As Integer = Nbinalldata
                            Dim points(0 To Nlist + 2) As PointF
                            points(0).X = Laposition.X + dec + 5
                            points(0).Y = Laposition.Y + Laposition.Height
                            points(Nlist + 1).X = Laposition.X + dec + 5
                            points(Nlist + 1).Y = Laposition.Y
                            points(Nlist + 2).X = points(0).X
                            points(Nlist + 2).Y = points(0).Y

                            Dim path As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()
                            Dim barrehisto As RectangleF

                            For boucle = 0 To Nbinalldata - 1

                                couleur = Map_colorbar(0, Nbinalldata, boucle, lamap.scale_couleurs, lamap.scale_intervals, "logposneg")

                                barrehisto.Width = pas_histo
                                barrehisto.Height = Math.Abs(hauteur_histo * Alldata(boucle, 0) / maxialldata)
                                barrehisto.X = Laposition.X - barrehisto.Height + dec
                                barrehisto.Y = Laposition.Y + Laposition.Height - boucle * pas_histo
                                points(boucle + 1) = New Point(barrehisto.X, barrehisto.Y)
                                If histotype Then
                                    barrehisto.Y = barrehisto.Y - barrehisto.Width
                                    gimage.FillRectangle(New SolidBrush(couleur), barrehisto)
                                End If
                            Next
                            If Not histotype Then
                                path.AddLines(points)
                                gimage.FillPath(lagbrushposneg, path)
                            End If

                        Else
                            Dim pas_histo As Single = Laposition.Width / (Nbinalldata - 1)
                            Dim dec As Integer = -10
                            Dim Nlist As Integer = Nbinalldata
                            Dim points(0 To Nlist + 2) As PointF
                            points(0).X = Laposition.X
                            points(0).Y = Laposition.Y + dec + 5
                            points(Nlist + 1).X = Laposition.X + Laposition.Width
                            points(Nlist + 1).Y = Laposition.Y + dec + 5
                            points(Nlist + 2).X = points(0).X
                            points(Nlist + 2).Y = points(0).Y

                            Dim path As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()
                            Dim barrehistologposneg As RectangleF

                            For boucle = 0 To Nbinalldata - 1
                                couleur = Map_colorbar(0, Nbinalldata, boucle, lamap.scale_couleurs, lamap.scale_intervals, "logposneg")
                                barrehistologposneg.Width = pas_histo
                                barrehistologposneg.Height = Math.Abs(hauteur_histo * Alldata(boucle, 0) / maxialldata)
                                barrehistologposneg.X = Laposition.X + boucle * pas_histo
                                barrehistologposneg.Y = Laposition.Y - barrehistologposneg.Height + dec
                                points(boucle + 1) = New Point(barrehistologposneg.X, barrehistologposneg.Y)
                                If histotype Then
                                    barrehistologposneg.X = barrehistologposneg.X - barrehistologposneg.Width
                                    gimage.FillRectangle(New SolidBrush(couleur), barrehistologposneg)
                                End If
                            Next
                            If Not histotype Then
                                path.AddLines(points)
                                gimage.FillPath(lagbrushposneg, path)
                            End If

                        End If
                    Catch ex As Exception

                    End Try
                End If

                ' The guard at the top required a non-empty colorbartype, so the brush was
                ' assigned above and is released here.
                If lagbrushposneg IsNot Nothing Then lagbrushposneg.Dispose()

            ' Linear bar with a tick every pas and separate end labels for leMin and leMax.
            Case Else
                ' Same guard as in the log branches.
                If Not (lamap.colorbartype <> "" And lamap.leMax <> lamap.leMin) Then
                    Return
                End If

                'legende dessin
                Dim tickverif As Boolean = True

                ' Labels are plain decimals rounded to 3 places when the step is between 0.01 and
                ' 100, and scientific text otherwise. Example range 0–30: step 3, plain labels.
                ' Range 0–2e-5: step 2.5e-6, scientific.
                If Math.Abs(pas) > 0.01 And Math.Abs(pas) < 100 Then
                    tickverif = False
                End If
                ' Decimal places and the tick format are found as in the log branch; they are used
                ' only when tickverif is True.
                Dim nbaprésvirgule As Integer = 1
                Dim precisehisto As String = "0"

                Dim diff = (lamap.leMax - lamap.leMin) / lamap.leMax
                While Math.Round(diff, nbaprésvirgule) = 0
                    nbaprésvirgule += 1
                    precisehisto = precisehisto & "0"
                    diff *= 10
                End While
                Dim formatstringtick As String = "0." & precisehisto & "e0"

                Dim Laposition As Rectangle

                If vertical Then
                    gimage.DrawRectangle(tickpen, lacolorbar)

                    Laposition = lacolorbar
                    ' Pixels per step. Example height 400, range 0–30, step 3: 40 px.
                    Dim oneper = (lacolorbar.Height) / (lamap.leMax - lamap.leMin) * pas * max_min_factor
                    ' slide is the pixel offset of the first tick from the bar start, i_inf the
                    ' value of that tick, and startboucle its index counted in steps of pas.
                    Dim slide As Single
                    Dim i_inf As Single
                    Dim startboucle As Integer = 0
                    ' For leMin ≥ 0, find the first multiple of pas strictly above leMin; slide is
                    ' its pixel distance from the bar start. Example range 1–31 over 400 px with
                    ' step 3: first tick at 3, slide ≈ 26.7 px. With leMin 0 the first tick is pas
                    ' itself, one step in, and 0 is shown by the end labels.
                    If lamap.leMin >= 0 Then
                        ' Example leMin 1, pas 3: i_inf 0 is at or below 1, so startboucle becomes
                        ' 1 and i_inf 3, which ends the loop.
                        While i_inf <= Math.Abs(lamap.leMin)
                            startboucle += 1
                            i_inf += pas
                        End While
                        slide = lacolorbar.Height * Math.Abs(i_inf - lamap.leMin) / (lamap.leMax - lamap.leMin) * max_min_factor
                        ' When leMin is below one step, the first multiple is pas, at index 1.
                        If pas > lamap.leMin Then
                            startboucle = 1
                        End If

                    Else
                        ' Counting starts at the step at or below leMin.
                        startboucle = CInt(Math.Floor(lamap.leMin / pas))
                        i_inf = startboucle * pas
                        ' Example leMin −7, pas 3: Floor(−2.33) = −3 gives i_inf −9. One pass
                        ' moves to index −2 and i_inf −6, which is above −7, so slide spans the 1
                        ' unit between leMin and −6.
                        While i_inf <= lamap.leMin
                            startboucle += 1
                            i_inf = startboucle * pas
                        End While
                        slide = lacolorbar.Height * Math.Abs(lamap.leMin - i_inf) / (lamap.leMax - lamap.leMin) * max_min_factor
                    End If

                    ' Tick k has the value (k + startboucle) × pas and sits slide + k × oneper
                    ' from the bar start; ticks that fail the test are skipped, and the loop
                    ' carries on to the end.
                    For boucle1 = 0 To 50

                        ' Up to 51 ticks are tried. A tick is skipped when it is within half a
                        ' step of the far end of the bar, where the max label sits.
                        If slide + boucle1 * oneper < lacolorbar.Height * max_min_factor - oneper * 0.5 And slide + boucle1 * oneper >= slide * 0.5 Then
                            Dim textlegende As String

                            If tickverif Then
                                If RB_sci_E.Checked Then
                                    ' Example startboucle 1, pas 3: boucle1 = 0, 1, 2 give 3, 6
                                    ' and 9.
                                    textlegende = ((boucle1 + startboucle) * pas).ToString(formatstringtick)
                                Else
                                    textlegende = SciE_to_10power(((boucle1 + startboucle) * pas), nbaprésvirgule)
                                End If
                            Else
                                ' Plain labels keep at most three decimals, enough for the
                                ' smallest plain step, 0.05.
                                textlegende = Math.Round(((boucle1 + startboucle) * pas), 3).ToString
                            End If

                            Dim lataillelegende As SizeF = gimage.MeasureString(textlegende, tick)
                            ' Values grow upward, so offsets are subtracted from the bar bottom.
                            gimage.DrawLine(tickpen, lacolorbar.X - length_tick, lacolorbar.Y + lacolorbar.Height - slide - (boucle1) * oneper, lacolorbar.X + lacolorbar.Width + length_tick, lacolorbar.Y + lacolorbar.Height - slide - (boucle1) * oneper)
                            gimage.DrawString(textlegende, tick, tickbrush, New Point(lacolorbar.X + lacolorbar.Width + length_tick + shift_text, lacolorbar.Y + lacolorbar.Height - slide - (boucle1) * oneper - lataillelegende.Height / 2))
                        End If
                    Next
                Else
                    gimage.DrawRectangle(tickpen, lacolorbar)

                    Laposition = lacolorbar
                    ' Pixels per step along the width, as in the vertical branch.
                    Dim oneper = (lacolorbar.Width) / (lamap.leMax - lamap.leMin) * pas * max_min_factor
                    Dim slide As Single
                    Dim i_inf As Single
                    Dim startboucle As Integer = 0
                    If lamap.leMin >= 0 Then
                        ' Same search for the first multiple of pas above leMin, recomputing i_inf
                        ' from the index on each pass.
                        While i_inf <= Math.Abs(lamap.leMin)
                            startboucle += 1
                            i_inf = startboucle * pas
                        End While
                        slide = lacolorbar.Width * Math.Abs(i_inf - lamap.leMin) / (lamap.leMax - lamap.leMin) * max_min_factor
                        If pas > lamap.leMin Then
                            startboucle = 1
                        End If
                    Else
                        startboucle = CInt(Math.Floor(lamap.leMin / pas))
                        i_inf = startboucle * pas
                        While i_inf <= lamap.leMin
                            startboucle += 1
                            i_inf = startboucle * pas
                        End While
                        slide = lacolorbar.Width * Math.Abs(lamap.leMin - i_inf) / (lamap.leMax - lamap.leMin) * max_min_factor
                    End If

                    ' Ticks are placed from the left edge at slide + k × oneper.
                    For boucle = 0 To 50

                        ' Horizontal ticks are also skipped within half a step of the bar start,
                        ' where the min label sits.
                        If slide + boucle * oneper < lacolorbar.Width * max_min_factor - oneper * 0.5 And slide + boucle * oneper >= oneper * 0.5 Then
                            Dim textlegende As String
                            If tickverif Then
                                If RB_sci_E.Checked Then
                                    textlegende = ((boucle + startboucle) * pas).ToString(formatstringtick)
                                Else
                                    textlegende = SciE_to_10power(((boucle + startboucle) * pas), nbaprésvirgule)
                                End If
                            Else
                                textlegende = Math.Round(((boucle + startboucle) * pas), 3).ToString
                            End If


                            Dim lataillelegende As SizeF = gimage.MeasureString(textlegende, tick)
                            ' Horizontal labels are centred under their tick, below the bar.
                            gimage.DrawLine(tickpen, lacolorbar.X + slide + boucle * oneper, lacolorbar.Y + length_tick + lacolorbar.Height, lacolorbar.X + slide + boucle * oneper, lacolorbar.Y - length_tick)
                            gimage.DrawString(textlegende, tick, tickbrush, New Point(lacolorbar.X + slide + boucle * oneper - lataillelegende.Width / 2, lacolorbar.Y + length_tick + shift_text + lacolorbar.Height))
                        End If
                    Next
                End If

                ' Full-length ticks at both ends mark min and max, which get their own labels at
                ' the end.
                If vertical Then
                    ' Top end tick, marking leMax.
                    gimage.DrawLine(tickpen, lacolorbar.X - length_tick, lacolorbar.Y, lacolorbar.X + lacolorbar.Width + length_tick, lacolorbar.Y)
                    ' Bottom end tick, marking leMin.
                    gimage.DrawLine(tickpen, lacolorbar.X - length_tick, lacolorbar.Y + lacolorbar.Height, lacolorbar.X + lacolorbar.Width + length_tick, lacolorbar.Y + lacolorbar.Height)
                Else
                    ' Left end tick, marking leMin.
                    gimage.DrawLine(tickpen, lacolorbar.X, lacolorbar.Y + length_tick + lacolorbar.Height, lacolorbar.X, lacolorbar.Y - length_tick)
                    ' Right end tick, marking leMax.
                    gimage.DrawLine(tickpen, lacolorbar.X + lacolorbar.Width, lacolorbar.Y + length_tick + lacolorbar.Height, lacolorbar.X + lacolorbar.Width, lacolorbar.Y - length_tick)
                End If

                ' lagbrush stays Nothing for sector scales, which paint flat blocks instead; the
                ' final Dispose checks for that.
                Dim lagbrush As LinearGradientBrush
                If lamap.colorbartype <> "" Then
                    gimage.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

                    Dim myBlend0 As New ColorBlend
                    myBlend0.Colors = lamap.scale_couleurs
                    myBlend0.Positions = lamap.scale_intervals

                    ' Sector scales show one flat block per colour, all the same size, ignoring
                    ' Positions. Example 4 colours on 200 px: 50 px each.
                    If lamap.progression_type = "sector" Then
                        ' Ntick is the number of colours in the scale, one block for each.
                        Dim Ntick = myBlend0.Colors.Length

                        If vertical Then
                            'on le positionne verticalement
                            For boucle = 0 To Ntick - 1
                                ' Blocks are painted from the top down with colours taken from the
                                ' end of the array, so the first colour lands at the bottom, where
                                ' leMin is. New Rectangle takes integers, so each block's position
                                ' and size are rounded.
                                Dim shiftrect As RectangleF = New Rectangle(Laposition.X, Laposition.Y + boucle * Laposition.Height / Ntick, Laposition.Width, Laposition.Height / Ntick)
                                remplir_rect(gimage, myBlend0.Colors(Ntick - boucle - 1), shiftrect)

                            Next
                        Else
                            'on le positionne horizontalement
                            For boucle = 0 To Ntick - 1
                                ' Horizontal blocks run left to right in array order, so the first
                                ' colour sits at the left end, with leMin.
                                Dim shiftrect As RectangleF = New Rectangle(Laposition.X + boucle * Laposition.Width / Ntick, Laposition.Y, Laposition.Width / Ntick, Laposition.Height)
                                remplir_rect(gimage, myBlend0.Colors(boucle), shiftrect)

                            Next
                        End If
                    Else
                        ' Non-sector scales get a continuous gradient, with the colours of
                        ' scale_couleurs placed at scale_intervals.
                        Using myBrush As New LinearGradientBrush(Laposition, Color.White, Color.Black, angle)
                            myBrush.InterpolationColors = myBlend0
                            gimage.FillRectangle(myBrush, Laposition)
                        End Using

                        ' Kept for filling the histogram outline further down.
                        lagbrush = New LinearGradientBrush(Laposition, Color.White, Color.Black, angle)
                        lagbrush.InterpolationColors = myBlend0
                        ' VB "And" evaluates both operands, so nommap needs at least three
                        ' characters even when the box is unchecked.
                        If CB_colorbar_phases_GND.Checked And (lamap.nommap.Substring(0, 3) = "GND") Then
                            Dim Laposition2 As RectangleF = Laposition
                            ' Each phase gets a band half the bar height, stacked downward from
                            ' the bar top. lagbrush ends up as the last phase's brush.
                            Laposition2.Height = Laposition2.Height / 2

                            For boucle = 0 To lo_EBSD.Nbphase - 1
                                Dim myBlend0phase As New ColorBlend
                                ' scale_couleurs_phases and scale_intervals_phases give each phase
                                ' its own colour blend, indexed by phase.
                                myBlend0phase.Colors = scale_couleurs_phases(boucle)
                                myBlend0phase.Positions = scale_intervals_phases(boucle)

                                ' With two phases, the bands start at the bar top and at
                                ' mid-height.
                                Laposition2.Y = lacolorbar.Y + (boucle) * Laposition2.Height

                                Using myBrush As New LinearGradientBrush(Laposition2, Color.White, Color.Black, angle)
                                    myBrush.InterpolationColors = myBlend0phase
                                    gimage.FillRectangle(myBrush, Laposition2)
                                End Using

                                ' The previous brush is disposed before the new one is made, so
                                ' only the last phase's brush is left to fill the histogram
                                ' outline.
                                lagbrush.Dispose()
                                lagbrush = New LinearGradientBrush(Laposition2, Color.White, Color.Black, angle)
                                lagbrush.InterpolationColors = myBlend0phase
                            Next
                        End If
                    End If
                End If

                ' Sector scales never get the histogram.
                If lamap.progression_type = "sector" Then
                    distribution = False
                End If

                ' distribution comes from the caller and was forced to False just above for sector
                ' scales.
                If distribution Then
                    Try
                        Dim lemin As Single = lamap.leMin
                        Dim lemax As Single = lamap.leMax
                        If lemin = lemax Then
                            Exit Try
                        End If

                        ' One count per bin over leMin..leMax; lengths are scaled so the largest
                        ' bin reaches hauteur_histo. Any exception in this block is caught and the
                        ' histogram is left out.
                        Dim Alldata As Single() = histo_legende_allphases(lemin, lemax, lamap)
                        ' The largest bin is the divisor for every bar length.
                        Dim maxialldata As Single = Maxifromarray1D(Alldata)
                        ' Nbinalldata is the number of bins returned by histo_legende_allphases.
                        Dim Nbinalldata = Alldata.Length
                        Dim Ndata(0 To Nbinalldata - 1) As Single

                        Dim couleur As Color

                        If vertical Then
                            ' Bins are spread over N − 1 steps, so the first and last bins sit on
                            ' the bar ends; this needs at least two bins.
                            Dim pas_histo As Single = Laposition.Height / (Nbinalldata - 1)
                            ' dec = -10 moves the histogram 10 px outside the bar, to the left in
                            ' this layout.
                            Dim dec As Integer = -10
                            Dim barrehisto As RectangleF
                            Dim Nlist As Integer = Nbinalldata
                            ' Outline polygon: points 0 and N + 1 sit 5 px off the bar at its two
                            ' ends, points 1..N are the bin tips, and point N + 2 closes back to
                            ' point 0. It is filled with the gradient brush when histotype is
                            ' False.
                            Dim points(0 To Nlist + 2) As PointF
                            ' Point 0 is at the bar bottom and point N + 1 at the bar top, both 5
                            ' px left of the bar, so the outline closes along the bar's side.
                            points(0).X = Laposition.X + dec + 5
                            points(0).Y = Laposition.Y + Laposition.Height
                            points(Nlist + 1).X = Laposition.X + dec + 5
                            points(Nlist + 1).Y = Laposition.Y
                            points(Nlist + 2).X = points(0).X
                            points(Nlist + 2).Y = points(0).Y

                            ' The path is filled only when histotype is False; with coloured bars
                            ' it stays empty.
                            Dim path As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()

                            For boucle = 0 To Nbinalldata - 1

                                ' Bin colour comes from the bin index over 0..N − 1 on the same
                                ' scale as the bar.
                                couleur = Map_colorbar(0, Nbinalldata - 1, boucle, lamap.scale_couleurs, lamap.scale_intervals, lamap.progression_type)

                                ' Bar length is proportional to the bin count: hauteur_histo 50, a
                                ' bin of 30 and a maximum of 60 give 25 px.
                                barrehisto.Width = Math.Abs(hauteur_histo * Alldata(boucle) / maxialldata)
                                ' Each bar is one step of the bar height thick.
                                barrehisto.Height = pas_histo
                                If histotype Then
                                    ' Coloured bars start from an X that is corrected below; in
                                    ' outline mode the tip is placed one bar length plus 10 px
                                    ' left of the bar.
                                    barrehisto.X = Laposition.X - barrehisto.Height + dec
                                Else
                                    barrehisto.X = Laposition.X - barrehisto.Width + dec
                                End If

                                ' With an odd bin count, bins shift by half a step.
                                If Nbinalldata Mod 2 > 0 Then
                                    barrehisto.Y = Laposition.Y + Laposition.Height - boucle * pas_histo - pas_histo / 2
                                Else
                                    ' With an even count, bin 0 sits at the bar bottom and bin N −
                                    ' 1 at the top, stepping up pas_histo per bin.
                                    barrehisto.Y = Laposition.Y + Laposition.Height - boucle * pas_histo
                                End If
                                ' The tip of each bar becomes outline point boucle + 1, so points
                                ' 1..N follow the bins from bottom to top.
                                points(boucle + 1) = New Point(barrehisto.X, barrehisto.Y)
                                If histotype Then
                                    ' With dec = -10 the bar moves left by its own length and
                                    ' right by 30 px, so its right end lands at Laposition.X −
                                    ' pas_histo + 20.
                                    barrehisto.X = barrehisto.X - barrehisto.Width - 3 * dec
                                    barrehisto.Y = barrehisto.Y
                                    ' Each bin becomes a bar filled with its mapped colour and
                                    ' outlined in DimGray.
                                    remplir_rect(gimage, couleur, barrehisto)
                                    ' The outline pen is created and disposed for each bar.
                                    Using contour As New Pen(Color.DimGray, 1)
                                        gimage.DrawRectangles(contour, {barrehisto})
                                    End Using
                                End If
                            Next
                            If Not histotype Then
                                ' AddLines joins the points in order, ending back at point 0, and
                                ' the polygon is filled with the bar's gradient.
                                path.AddLines(points)
                                gimage.FillPath(lagbrush, path)
                            End If
                        Else
                            Dim pas_histo As Single = Laposition.Width / (Nbinalldata - 1)
                            Dim dec As Integer = -10
                            Dim barrehistolargeur As RectangleF
                            Dim Nlist As Integer = Nbinalldata
                            Dim points(0 To Nlist + 2) As PointF
                            ' Horizontal anchors: point 0 at the bar's left edge and point N + 1
                            ' at its right edge, both 5 px above the bar.
                            points(0).X = Laposition.X
                            points(0).Y = Laposition.Y + dec + 5
                            points(Nlist + 1).X = Laposition.X + Laposition.Width
                            points(Nlist + 1).Y = Laposition.Y + dec + 5
                            points(Nlist + 2).X = points(0).X
                            points(Nlist + 2).Y = points(0).Y

                            Dim path As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()

                            ' Bins step right from the bar's left edge, one pas_histo each, so
                            ' with an even count bin N − 1 reaches the right end.
                            For boucle = 0 To Nbinalldata - 1
                                couleur = Map_colorbar(0, Nbinalldata - 1, boucle, lamap.scale_couleurs, lamap.scale_intervals, lamap.progression_type)
                                barrehistolargeur.Width = pas_histo
                                ' Bar height follows the same proportional rule as the vertical
                                ' bar length.
                                barrehistolargeur.Height = Math.Abs(hauteur_histo * Alldata(boucle) / maxialldata)
                                If Nbinalldata Mod 2 > 0 Then
                                    barrehistolargeur.X = Laposition.X + boucle * pas_histo + pas_histo / 2
                                Else
                                    barrehistolargeur.X = Laposition.X + boucle * pas_histo
                                End If

                                ' dec = -10 keeps the bars 10 px off the bar's top edge.
                                barrehistolargeur.Y = Laposition.Y - barrehistolargeur.Height + dec
                                ' Each outline point is the bar's top-left corner, taken before
                                ' the coloured-bar shift.
                                points(boucle + 1) = New Point(barrehistolargeur.X, barrehistolargeur.Y)
                                If histotype Then
                                    ' Coloured bars shift left by one step and down by 5 px, since
                                    ' dec / 2 is −5.
                                    barrehistolargeur.X = barrehistolargeur.X - barrehistolargeur.Width
                                    barrehistolargeur.Y = barrehistolargeur.Y - dec / 2
                                    remplir_rect(gimage, couleur, barrehistolargeur)
                                    Using contour As New Pen(Color.DimGray, 1)
                                        gimage.DrawRectangles(contour, {barrehistolargeur})
                                    End Using
                                End If
                            Next
                            If Not histotype Then
                                path.AddLines(points)
                                gimage.FillPath(lagbrush, path)
                            End If

                        End If
                    Catch ex As Exception

                    End Try
                End If

                ' lagbrush is Nothing for sector scales, hence the check.
                If lagbrush IsNot Nothing Then lagbrush.Dispose()

                ' End labels: min goes at the bottom or left end, and max plus the unit at the top
                ' or right end. In scientific mode both use the format found above.
                If tickverif Then
                    ' Scientific end labels use the formatstringtick found for this range, or
                    ' SciE_to_10power with the same digit count.
                    Dim textlegende1 As String
                    Dim textlegende2 As String
                    If RB_sci_E.Checked Then
                        ' Example: leMin 0.0002 with the format "0.0e0" prints "2.0e-4".
                        textlegende1 = lamap.leMin.ToString(formatstringtick)
                        textlegende2 = lamap.leMax.ToString(formatstringtick)
                    Else
                        textlegende1 = SciE_to_10power(lamap.leMin, nbaprésvirgule)
                        textlegende2 = SciE_to_10power(lamap.leMax, nbaprésvirgule)
                    End If

                    Dim lataillelegende1 As SizeF = gimage.MeasureString(textlegende1, tick)
                    Dim lataillelegende2 As SizeF = gimage.MeasureString(textlegende2, tick)
                    ' droite_haut receives the position of the min label and droite_bas that of
                    ' the max label.
                    Dim droite_haut As PointF
                    Dim droite_bas As PointF

                    If vertical Then
                        ' Y is the bar bottom minus half the text height, so the min label is
                        ' centred on the bottom end tick.
                        droite_haut = New Point(lacolorbar.X + lacolorbar.Width + length_tick + shift_text, lacolorbar.Y + (lacolorbar.Height * max_min_factor) - lataillelegende1.Height / 2)
                        ' The max label is centred on the top edge of the bar.
                        droite_bas = New Point(lacolorbar.X + lacolorbar.Width + length_tick + shift_text, lacolorbar.Y - lataillelegende2.Height / 2)
                    Else
                        ' Horizontal: the min label is centred under the left end and the max
                        ' label under the right end.
                        droite_haut = New Point(lacolorbar.X - lataillelegende1.Width / 2, lacolorbar.Y + length_tick + shift_text + lacolorbar.Height)
                        droite_bas = New Point(lacolorbar.X + (lacolorbar.Width * max_min_factor) - lataillelegende2.Width / 2, lacolorbar.Y + length_tick + shift_text + lacolorbar.Height)

                    End If
                    gimage.DrawString(textlegende1, tick, tickbrush, droite_haut)
                    ' Only the max label carries the unit.
                    gimage.DrawString(textlegende2.ToString & " " & lamap.unite, tick, tickbrush, droite_bas)
                Else
                    ' Decimal places depend on |leMax| alone: above 100 gives 0, above 10 gives 1,
                    ' above 1 gives 2, otherwise 3. The min label uses the same count. Example
                    ' leMax 45.678 shows as "45.7".
                    If Math.Abs(lamap.leMax) > 100 Then
                        ' Math.Round returns a number that the assignment turns into text; leMin
                        ' 12.6 becomes "13".
                        Dim textlegende1 As String = Math.Round(lamap.leMin, 0)
                        Dim textlegende2 As String = Math.Round(lamap.leMax, 0)
                        Dim lataillelegende1 As SizeF = gimage.MeasureString(Math.Round(lamap.leMin, 0).ToString, tick)
                        Dim lataillelegende2 As SizeF = gimage.MeasureString(Math.Round(lamap.leMax, 0).ToString, tick)
                        Dim lapos As PointF
                        Dim lapos2 As PointF

                        If vertical Then
                            lapos = New Point(lacolorbar.X + lacolorbar.Width + length_tick + shift_text, lacolorbar.Y + (lacolorbar.Height * max_min_factor) - lataillelegende1.Height / 2)
                            lapos2 = New Point(lacolorbar.X + lacolorbar.Width + length_tick + shift_text, lacolorbar.Y - lataillelegende2.Height / 2)
                        Else

                            lapos = New Point(lacolorbar.X - lataillelegende1.Width / 2, lacolorbar.Y + length_tick + shift_text + lacolorbar.Height)
                            lapos2 = New Point(lacolorbar.X + (lacolorbar.Width * max_min_factor) - lataillelegende2.Width / 2, lacolorbar.Y + length_tick + shift_text + lacolorbar.Height)

                        End If

                        gimage.DrawString(textlegende1, tick, tickbrush, lapos)
                        gimage.DrawString(textlegende2.ToString & " " & lamap.unite, tick, tickbrush, lapos2)
                    ElseIf Math.Abs(lamap.leMax) > 10 Then
                        ' Example: leMax 45.678 and leMin 3.21 give "45.7" and "3.2".
                        Dim textlegende1 As String = Math.Round(lamap.leMin, 1)
                        Dim textlegende2 As String = Math.Round(lamap.leMax, 1)
                        Dim lataillelegende1 As SizeF = gimage.MeasureString(Math.Round(lamap.leMin, 1).ToString, tick)
                        Dim lataillelegende2 As SizeF = gimage.MeasureString(Math.Round(lamap.leMax, 1).ToString, tick)

                        Dim lapos As PointF
                        Dim lapos2 As PointF

                        If vertical Then
                            lapos = New Point(lacolorbar.X + lacolorbar.Width + length_tick + shift_text, lacolorbar.Y + (lacolorbar.Height * max_min_factor) - lataillelegende1.Height / 2)
                            lapos2 = New Point(lacolorbar.X + lacolorbar.Width + length_tick + shift_text, lacolorbar.Y - lataillelegende2.Height / 2)
                        Else

                            lapos = New Point(lacolorbar.X - lataillelegende1.Width / 2, lacolorbar.Y + length_tick + shift_text + lacolorbar.Height)
                            lapos2 = New Point(lacolorbar.X + (lacolorbar.Width * max_min_factor) - lataillelegende2.Width / 2, lacolorbar.Y + length_tick + shift_text + lacolorbar.Height)

                        End If
                        gimage.DrawString(textlegende1, tick, tickbrush, lapos)
                        gimage.DrawString(textlegende2.ToString & " " & lamap.unite, tick, tickbrush, lapos2)

                    ElseIf Math.Abs(lamap.leMax) > 1 Then
                        ' Example: leMax 2.345678 gives "2.35".
                        Dim textlegende1 As String = Math.Round(lamap.leMin, 2)
                        Dim textlegende2 As String = Math.Round(lamap.leMax, 2)
                        Dim lataillelegende1 As SizeF = gimage.MeasureString(Math.Round(lamap.leMin, 2).ToString, tick)
                        Dim lataillelegende2 As SizeF = gimage.MeasureString(Math.Round(lamap.leMax, 2).ToString, tick)

                        Dim lapos As PointF
                        Dim lapos2 As PointF

                        If vertical Then
                            lapos = New Point(lacolorbar.X + lacolorbar.Width + length_tick + shift_text, lacolorbar.Y + (lacolorbar.Height * max_min_factor) - lataillelegende1.Height / 2)
                            lapos2 = New Point(lacolorbar.X + lacolorbar.Width + length_tick + shift_text, lacolorbar.Y - lataillelegende2.Height / 2)
                        Else

                            lapos = New Point(lacolorbar.X - lataillelegende1.Width / 2, lacolorbar.Y + length_tick + shift_text + lacolorbar.Height)
                            lapos2 = New Point(lacolorbar.X + (lacolorbar.Width * max_min_factor) - lataillelegende2.Width / 2, lacolorbar.Y + length_tick + shift_text + lacolorbar.Height)

                        End If
                        gimage.DrawString(textlegende1, tick, tickbrush, lapos)
                        gimage.DrawString(textlegende2.ToString & " " & lamap.unite, tick, tickbrush, lapos2)


                    Else
                        ' Example: leMax 0.12345 gives "0.123".
                        Dim textlegende1 As String = Math.Round(lamap.leMin, 3)
                        Dim textlegende2 As String = Math.Round(lamap.leMax, 3)
                        Dim lataillelegende1 As SizeF = gimage.MeasureString(Math.Round(lamap.leMin, 3).ToString, tick)
                        Dim lataillelegende2 As SizeF = gimage.MeasureString(Math.Round(lamap.leMax, 3).ToString, tick)


                        Dim lapos As PointF
                        Dim lapos2 As PointF

                        If vertical Then
                            lapos = New Point(lacolorbar.X + lacolorbar.Width + length_tick + shift_text, lacolorbar.Y + (lacolorbar.Height * max_min_factor) - lataillelegende1.Height / 2)
                            lapos2 = New Point(lacolorbar.X + lacolorbar.Width + length_tick + shift_text, lacolorbar.Y - lataillelegende2.Height / 2)
                        Else

                            lapos = New Point(lacolorbar.X - lataillelegende1.Width / 2, lacolorbar.Y + length_tick + shift_text + lacolorbar.Height)
                            lapos2 = New Point(lacolorbar.X + (lacolorbar.Width * max_min_factor) - lataillelegende2.Width / 2, lacolorbar.Y + length_tick + shift_text + lacolorbar.Height)
                        End If
                        gimage.DrawString(textlegende1, tick, tickbrush, lapos)
                        gimage.DrawString(textlegende2.ToString & " " & lamap.unite, tick, tickbrush, lapos2)
                    End If
                End If
        End Select

        Finally
            ' Runs on every exit from the Try, including the early Return statements, releasing
            ' the pen, brush and font made at the top.
            tickpen.Dispose()
            tickbrush.Dispose()
            tick.Dispose()
        End Try
        Return
    End Sub

    ''' <summary>
    ''' Fills rect with couleur through a brush that is made and disposed within the call; integer
    ''' Rectangle arguments convert to RectangleF on the way in.
    ''' </summary>
    Private Sub remplir_rect(ByVal g As Graphics, ByVal couleur As Color, ByVal rect As RectangleF)
        Using pinceau As New SolidBrush(couleur)
            g.FillRectangle(pinceau, rect)
        End Using
    End Sub


#End Region

End Class
