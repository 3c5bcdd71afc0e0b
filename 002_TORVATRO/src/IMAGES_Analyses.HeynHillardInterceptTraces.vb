' Runs the grain-size intercept panel of the image analysis form, for the Heyn, Hillard, Abrams,
' combined Heyn and Abrams, and Snyder-Graff options. Radio-button and checkbox handlers call the
' trace methods. Each trace method draws test lines over PictureBox1, turns image_actuelle into
' the flat pixel array Array_Image, and counts where a non-zero pixel is followed by a zero pixel
' along each line. The per-line count, length, intercepts per mm and G index go into the current
' image's record in lo_OPTI. Rempli_DataGrid later copies every record whose Calcul_fait is set
' into the grid. Screen drawing divides image coordinates by divideBy. The Heyn_Abrams record can
' only be built after both the Heyn and the Abrams records hold their arrays.
Imports Accord.Math
Imports Accord.Imaging.Converters

Partial Public Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

#Region "GLI"

    ''' <summary>
    ''' Acts only while the Snyder-Graff option is selected. It restores the original image, then
    ''' re-traces every ticked direction, not just the toggled one, so the overlay always matches
    ''' the full set of ticks. The 135 and 45 handlers have the same body, so any change must be
    ''' made in all of them.
    ''' </summary>
    Private Sub ChKB_Intercepts_Snyder_Hori_CheckedChanged(sender As Object, e As EventArgs) Handles ChKB_Intercepts_Snyder_Hori.CheckedChanged
        If RdB_Intercepts_Snyder_Graff.Checked Then
            Me.redraw(image_actuelle)
            ' DoEvents processes pending window messages, such as the repaint, before the overlay
            ' is drawn through CreateGraphics. Marks drawn that way are not kept across later
            ' repaints.
            Application.DoEvents()
            Dim Deg As Integer
            If ChKB_Intercepts_Snyder_Hori.Checked Then
                Deg = 0
                Trace_Intercepts_Snyder_Graff(Deg)
            End If
            If ChKB_Intercepts_Snyder_45.Checked Then
                Deg = 45
                Trace_Intercepts_Snyder_Graff(Deg)
            End If
            If ChKB_Intercepts_Snyder_Verti.Checked Then
                Deg = 90
                Trace_Intercepts_Snyder_Graff(Deg)
            End If
            If ChKB_Intercepts_Snyder_135.Checked Then
                Deg = 135
                Trace_Intercepts_Snyder_Graff(Deg)
            End If
        End If
    End Sub
    Private Sub ChKB_Intercepts_Snyder_135_CheckedChanged(sender As Object, e As EventArgs) Handles ChKB_Intercepts_Snyder_135.CheckedChanged
        If RdB_Intercepts_Snyder_Graff.Checked Then
            redraw(image_actuelle)
            Application.DoEvents()
            Dim Deg As Integer
            If ChKB_Intercepts_Snyder_Hori.Checked Then
                Deg = 0
                Trace_Intercepts_Snyder_Graff(Deg)
            End If
            If ChKB_Intercepts_Snyder_45.Checked Then
                Deg = 45
                Trace_Intercepts_Snyder_Graff(Deg)
            End If
            If ChKB_Intercepts_Snyder_Verti.Checked Then
                Deg = 90
                Trace_Intercepts_Snyder_Graff(Deg)
            End If
            If ChKB_Intercepts_Snyder_135.Checked Then
                Deg = 135
                Trace_Intercepts_Snyder_Graff(Deg)
            End If
        End If
    End Sub
    Private Sub ChKB_Intercepts_Snyder_45_CheckedChanged(sender As Object, e As EventArgs) Handles ChKB_Intercepts_Snyder_45.CheckedChanged
        If RdB_Intercepts_Snyder_Graff.Checked Then
            redraw(image_actuelle)
            Application.DoEvents()
            Dim Deg As Integer
            If ChKB_Intercepts_Snyder_Hori.Checked Then
                Deg = 0
                Trace_Intercepts_Snyder_Graff(Deg)
            End If
            If ChKB_Intercepts_Snyder_45.Checked Then
                Deg = 45
                Trace_Intercepts_Snyder_Graff(Deg)
            End If
            If ChKB_Intercepts_Snyder_Verti.Checked Then
                Deg = 90
                Trace_Intercepts_Snyder_Graff(Deg)
            End If
            If ChKB_Intercepts_Snyder_135.Checked Then
                Deg = 135
                Trace_Intercepts_Snyder_Graff(Deg)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Passing True makes the Heyn trace restore the original image before drawing.
    ''' </summary>
    Private Sub RdB_Intercepts_Heyn_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Intercepts_Heyn.CheckedChanged
        If RdB_Intercepts_Heyn.Checked Then
            Dim bol As Boolean = True
            Trace_Intercepts_Heyn(bol)
        End If
    End Sub
    Private Sub RdB_Intercepts_Hillard_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Intercepts_Hillard.CheckedChanged
        If RdB_Intercepts_Hillard.Checked Then
            Trace_Intercepts_Hillard()
        End If
    End Sub
    Private Sub RdB_Intercepts_Abrams_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Intercepts_Abrams.CheckedChanged
        If RdB_Intercepts_Abrams.Checked Then
            Dim bol As Boolean = True
            Trace_Intercepts_Abrams(bol)
        End If
    End Sub
    ''' <summary>
    ''' The combined option draws both patterns on one image.
    ''' </summary>
    Private Sub RdB_Intercepts_Heyn_Abrams_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Intercepts_Heyn_Abrams.CheckedChanged
        If RdB_Intercepts_Heyn_Abrams.Checked Then
            Dim bol As Boolean = True
            Trace_Intercepts_Abrams(bol)
            ' False keeps the Abrams overlay that was just drawn, so the Heyn lines are added on
            ' top instead of erasing it.
            bol = False
            Trace_Intercepts_Heyn(bol)
        End If
    End Sub

    ''' <summary>
    ''' The Snyder direction checkboxes and the line-count box can be used only while this option is
    ''' selected.
    ''' </summary>
    Private Sub RdB_Intercepts_Snyder_Graff_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Intercepts_Snyder_Graff.CheckedChanged
        If RdB_Intercepts_Snyder_Graff.Checked Then
            ChKB_Intercepts_Snyder_Verti.Enabled = True
            ChKB_Intercepts_Snyder_Hori.Enabled = True
            ChKB_Intercepts_Snyder_45.Enabled = True
            ChKB_Intercepts_Snyder_135.Enabled = True
            NUD_Intercepts_Snyder_Nb_ligne.Enabled = True
        Else
            ChKB_Intercepts_Snyder_Verti.Enabled = False
            ChKB_Intercepts_Snyder_Hori.Enabled = False
            ChKB_Intercepts_Snyder_45.Enabled = False
            ChKB_Intercepts_Snyder_135.Enabled = False
            NUD_Intercepts_Snyder_Nb_ligne.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Fills one grid column per intercept record of the current image. The column order is Heyn,
    ''' Hillard, Abrams, Heyn+Abrams, then Snyder 0, 45, 90 and 135. Records whose Calcul_fait is
    ''' not set leave their column untouched.
    ''' </summary>
    Private Sub Rempli_DataGrid()
        ' Any exception ends the fill, leaving the cells written so far as they are.
        Try
            ' The five rows are total intercepts, total line length, Nl, grain diameter and G,
            ' matching the labels set just below.
            DataGridView_PoleFig.RowCount = 5
            Lbl_intersecpts_Length.Text = "Line length (" & _mu & "m):"
            Lbl_Intercepts_Nl.Text = "Nl (1/mm):"
            Lbl_Intercepts_Grain_Diam.Text = "Grain diam. (" & _mu & "m):"
            Lbl_Intercepts_Indice_G.Text = "G:"
            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn
                If .Calcul_fait Then
                    ' Rows 0 and 1 sum the counts and lengths over all lines of the record.
                    DataGridView_PoleFig.Rows(0).Cells(0).Value = .Nb_intersect.Sum
                    DataGridView_PoleFig.Rows(1).Cells(0).Value = Math.Round(.Lg_Lignes.Sum, 2)
                    DataGridView_PoleFig.Rows(2).Cells(0).Value = Math.Round(.A_l_moyen, 2)
                    ' Row 3 is 1000 divided by the mean intercepts per mm, giving a mean intercept
                    ' length in µm. For example, 100 per mm gives 10 µm.
                    DataGridView_PoleFig.Rows(3).Cells(0).Value = Math.Round(1000 / .A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(4).Cells(0).Value = Math.Round(.indice_G_moyen, 2)
                End If
            End With

            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Hillard
                If .Calcul_fait Then
                    ' The Hillard record has a single circle, so element 0 is read instead of a
                    ' sum.
                    DataGridView_PoleFig.Rows(0).Cells(1).Value = .Nb_intersect(0)
                    DataGridView_PoleFig.Rows(1).Cells(1).Value = Math.Round(.Lg_Lignes(0), 2)
                    DataGridView_PoleFig.Rows(2).Cells(1).Value = Math.Round(.A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(3).Cells(1).Value = Math.Round(1000 / .A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(4).Cells(1).Value = Math.Round(.indice_G_moyen, 2)
                End If
            End With

            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams
                If .Calcul_fait Then
                    DataGridView_PoleFig.Rows(0).Cells(2).Value = .Nb_intersect.Sum
                    DataGridView_PoleFig.Rows(1).Cells(2).Value = Math.Round(.Lg_Lignes.Sum, 2)
                    DataGridView_PoleFig.Rows(2).Cells(2).Value = Math.Round(.A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(3).Cells(2).Value = Math.Round(1000 / .A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(4).Cells(2).Value = Math.Round(.indice_G_moyen, 2)
                End If
            End With

            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn_Abrams
                If .Calcul_fait Then
                    DataGridView_PoleFig.Rows(0).Cells(3).Value = .Nb_intersect.Sum
                    DataGridView_PoleFig.Rows(1).Cells(3).Value = Math.Round(.Lg_Lignes.Sum, 2)
                    DataGridView_PoleFig.Rows(2).Cells(3).Value = Math.Round(.A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(3).Cells(3).Value = Math.Round(1000 / .A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(4).Cells(3).Value = Math.Round(.indice_G_moyen, 2)
                End If
            End With

            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_0
                If .Calcul_fait Then
                    DataGridView_PoleFig.Rows(0).Cells(4).Value = .Nb_intersect.Sum
                    DataGridView_PoleFig.Rows(1).Cells(4).Value = Math.Round(.Lg_Lignes.Sum, 2)
                    DataGridView_PoleFig.Rows(2).Cells(4).Value = Math.Round(.A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(3).Cells(4).Value = Math.Round(1000 / .A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(4).Cells(4).Value = Math.Round(.indice_G_moyen, 2)
                End If
            End With

            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_45
                If .Calcul_fait Then
                    DataGridView_PoleFig.Rows(0).Cells(5).Value = .Nb_intersect.Sum
                    DataGridView_PoleFig.Rows(1).Cells(5).Value = Math.Round(.Lg_Lignes.Sum, 2)
                    DataGridView_PoleFig.Rows(2).Cells(5).Value = Math.Round(.A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(3).Cells(5).Value = Math.Round(1000 / .A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(4).Cells(5).Value = Math.Round(.indice_G_moyen, 2)
                End If
            End With

            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_90
                If .Calcul_fait Then
                    DataGridView_PoleFig.Rows(0).Cells(6).Value = .Nb_intersect.Sum
                    DataGridView_PoleFig.Rows(1).Cells(6).Value = Math.Round(.Lg_Lignes.Sum, 2)
                    DataGridView_PoleFig.Rows(2).Cells(6).Value = Math.Round(.A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(3).Cells(6).Value = Math.Round(1000 / .A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(4).Cells(6).Value = Math.Round(.indice_G_moyen, 2)
                End If
            End With

            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_135
                If .Calcul_fait Then
                    DataGridView_PoleFig.Rows(0).Cells(7).Value = .Nb_intersect.Sum
                    DataGridView_PoleFig.Rows(1).Cells(7).Value = Math.Round(.Lg_Lignes.Sum, 2)
                    DataGridView_PoleFig.Rows(2).Cells(7).Value = Math.Round(.A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(3).Cells(7).Value = Math.Round(1000 / .A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(4).Cells(7).Value = Math.Round(.indice_G_moyen, 2)
                End If
            End With
            DataGridView_PoleFig.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView_PoleFig.ColumnHeadersDefaultCellStyle.Font = New Drawing.Font("Arial", 10, FontStyle.Bold)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Draws the four Heyn test lines, counts the intercepts along each, and stores the per-line
    ''' and mean results in the current image's Intercepts_Heyn record. init_image False keeps
    ''' whatever is already drawn. Nothing happens when no image is loaded.
    ''' </summary>
    Private Sub Trace_Intercepts_Heyn(ByRef init_image As Boolean)
        If image_actuelle IsNot Nothing Then
            If init_image = True Then
                'Pour re-raffficher l'image originale
                Me.redraw(image_actuelle)
                Application.DoEvents()
            End If
            'Définition du centre et du rayon du cercle
            Dim r As Single = NUD_Intercepts_Diameter.Value / 2
            Dim x_center As Single = NUD_Intercepts_X_center.Value
            Dim y_center As Single = NUD_Intercepts_Y_center.Value

            Dim g2 As Graphics
            g2 = PictureBox1.CreateGraphics()

            Dim p As New Pen(Drawing.Color.DodgerBlue, 3)
            ' The vertical line sits on the left edge x_center - r and spans ±0.85r. The
            ' horizontal line sits on the bottom edge y_center + r, also ±0.85r. The two diagonals
            ' run corner to corner across ±0.87r.
            g2.DrawLine(p, CInt((x_center - r) / divideBy), CInt((y_center - r * 0.85) / divideBy), CInt((x_center - r) / divideBy), CInt((y_center + r * 0.85) / divideBy))
            g2.DrawLine(p, CInt((x_center - r * 0.85) / divideBy), CInt((y_center + r) / divideBy), CInt((x_center + r * 0.85) / divideBy), CInt((y_center + r) / divideBy))
            g2.DrawLine(p, CInt((x_center - r * 0.87) / divideBy), CInt((y_center - r * 0.87) / divideBy), CInt((x_center + r * 0.87) / divideBy), CInt((y_center + r * 0.87) / divideBy))
            g2.DrawLine(p, CInt((x_center - r * 0.87) / divideBy), CInt((y_center + r * 0.87) / divideBy), CInt((x_center + r * 0.87) / divideBy), CInt((y_center - r * 0.87) / divideBy))

            '***Comptage des Intercepts****
            Dim pp As New Pen(Drawing.Color.OrangeRed, 3)
            '''''''''''''Determination des Positions X,Y des lignes'''''''''''''
            Dim ecart, Y_debut, X_debut, nblignes As Integer
            Dim conv As New ImageToArray(0, 255)
            ' Array_Image is row-major, so pixel (x, y) is at index x + y·width. The width and
            ' height fields stored next are used for every index and bounds test below.
            conv.Convert(image_actuelle, Array_Image)
            NbPiX_X = image_actuelle.Width
            NbPix_Y = image_actuelle.Height

            ' ecart is the on-screen diameter, in pixels, of the marker circle drawn at each
            ' counted intercept.
            ecart = 4
            '-------------------Ligne Verticale---------------------------
            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn
                ' Four lines; ReDim replaces the arrays, so results from an earlier run are
                ' discarded.
                .Nb_lignes = 4
                ReDim .Indice_G(.Nb_lignes - 1)
                ReDim .Lg_Lignes(.Nb_lignes - 1)
                ReDim .A_l(.Nb_lignes - 1)
                ReDim .Nb_intersect(.Nb_lignes - 1)
            End With
            ' nblignes is the number of pixel steps along the line. For example, r = 200 gives
            ' CInt(340) = 340.
            nblignes = CInt(2 * r * 0.85)
            Dim G As Long
            Dim compt As Integer = 0
            'Boucle sur la ligne
            For compteur_y As Integer = 0 To nblignes - 1 - 1
                X_debut = x_center - r
                Y_debut = CInt(y_center - r * 0.85) + compteur_y
                ' Keeping Y_debut below NbPix_Y - 1 makes sure the row below exists for the G +
                ' NbPiX_X lookup.
                If X_debut > 0 AndAlso X_debut < NbPiX_X AndAlso Y_debut > 0 AndAlso Y_debut < NbPix_Y - 1 Then
                    G = X_debut + Y_debut * NbPiX_X
                    ' An intercept is a non-zero pixel whose next pixel along the line is zero.
                    ' Only boundaries crossed from foreground to background are counted.
                    If Array_Image(G) >= 1 And Array_Image(G + NbPiX_X) = 0.0 Then
                        g2.DrawEllipse(pp, CInt(X_debut / divideBy - CDbl(ecart) / 2), CInt(Y_debut / divideBy - CDbl(ecart) / 2), ecart, ecart)
                        compt += 1
                    End If
                End If
            Next
            ' The count is written at the last sampled point, which is the end of the line. If the
            ' loop never ran, the position left by earlier code is used.
            g2.DrawString(compt.ToString, FS_Intersepts, New System.Drawing.SolidBrush(Drawing.Color.DodgerBlue), New System.Drawing.Point(CInt(X_debut / divideBy), CInt(Y_debut / divideBy)))
            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn
                ' Length is steps × Taille_Pixel_X, and A_l is count / length × 1000. For example,
                ' 340 steps × 0.5 = 170, and 17 intercepts gives 17 / 170 × 1000 = 100.
                .Lg_Lignes(0) = nblignes * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
                .Nb_intersect(0) = compt
                .A_l(0) = .Nb_intersect(0) / .Lg_Lignes(0) * 1000
                .Indice_G(0) = Me.Index_G_Intercepts(.A_l(0))
            End With

            '-------------------Ligne Horizontale---------------------------
            nblignes = CInt(2 * r * 0.85)
            compt = 0
            For compteur_x As Integer = 0 To nblignes - 1 - 1
                X_debut = CInt(x_center - r * 0.85) + compteur_x
                Y_debut = y_center + r
                ' X_debut stays below NbPiX_X - 1, so G + 1 is still in the same row.
                If X_debut > 0 AndAlso X_debut < NbPiX_X - 1 AndAlso Y_debut > 0 AndAlso Y_debut < NbPix_Y Then
                    G = X_debut + Y_debut * NbPiX_X
                    ' Along the horizontal line, the next pixel is the one to the right.
                    If Array_Image(G) >= 1 And Array_Image(G + 1) = 0.0 Then
                        g2.DrawEllipse(pp, CInt(X_debut / divideBy - CDbl(ecart) / 2), CInt(Y_debut / divideBy - CDbl(ecart) / 2), ecart, ecart)
                        compt += 1
                    End If
                End If
            Next
            g2.DrawString(compt.ToString, FS_Intersepts, New System.Drawing.SolidBrush(Drawing.Color.DodgerBlue), New System.Drawing.Point(CInt(X_debut / divideBy), CInt(Y_debut / divideBy)))
            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn
                .Lg_Lignes(1) = nblignes * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
                .Nb_intersect(1) = compt
                .A_l(1) = .Nb_intersect(1) / .Lg_Lignes(1) * 1000
                .Indice_G(1) = Me.Index_G_Intercepts(.A_l(1))
            End With
            '-------------------Ligne diagonale 45°---------------------------
            nblignes = CInt(2 * r * 0.87)
            compt = 0
            For d = 0 To nblignes - 1 - 1
                ' Each diagonal step moves one pixel in x and one in y.
                X_debut = CInt(x_center - r * 0.87) + d
                Y_debut = CInt(y_center - r * 0.87) + d
                If X_debut > 0 AndAlso X_debut < NbPiX_X - 1 AndAlso Y_debut > 0 AndAlso Y_debut < NbPix_Y - 1 Then
                    G = X_debut + Y_debut * NbPiX_X
                    ' The next pixel is one down and one right, at G + 1 + width.
                    If Array_Image(G) >= 1 And Array_Image(G + 1 + NbPiX_X) = 0.0 Then
                        g2.DrawEllipse(pp, CInt(X_debut / divideBy - CDbl(ecart) / 2), CInt(Y_debut / divideBy - CDbl(ecart) / 2), ecart, ecart)
                        compt += 1
                    End If
                End If
            Next
            g2.DrawString(compt.ToString, FS_Intersepts, New System.Drawing.SolidBrush(Drawing.Color.DodgerBlue), New System.Drawing.Point(CInt(X_debut / divideBy), CInt(Y_debut / divideBy)))
            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn
                ' Each diagonal step covers √2 pixel widths. For example, r = 200 gives CInt(348)
                ' = 348 steps, and 348 × √2 × 0.5 ≈ 246.1.
                .Lg_Lignes(2) = Math.Sqrt(2) * nblignes * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
                .Nb_intersect(2) = compt
                .A_l(2) = .Nb_intersect(2) / .Lg_Lignes(2) * 1000
                .Indice_G(2) = Me.Index_G_Intercepts(.A_l(2))
            End With
            '-------------------Ligne diagonale 135°---------------------------
            nblignes = CInt(2 * r * 0.87)
            compt = 0
            For d = 0 To nblignes - 1 - 1
                X_debut = CInt(x_center - r * 0.87) + d
                ' On the 135° line y falls as x rises, so the next pixel is one up and one right,
                ' at G + 1 - width. Y_debut > 0 keeps the row above in range.
                Y_debut = CInt(y_center + r * 0.87) - d
                If X_debut > 0 AndAlso X_debut < NbPiX_X AndAlso Y_debut > 0 AndAlso Y_debut < NbPix_Y Then
                    G = X_debut + Y_debut * NbPiX_X
                    If Array_Image(G) >= 1 And Array_Image(G + 1 - NbPiX_X) = 0.0 Then
                        g2.DrawEllipse(pp, CInt(X_debut / divideBy - CDbl(ecart) / 2), CInt(Y_debut / divideBy - CDbl(ecart) / 2), ecart, ecart)
                        compt += 1
                    End If
                End If
            Next
            g2.DrawString(compt.ToString, FS_Intersepts, New System.Drawing.SolidBrush(Drawing.Color.DodgerBlue), New System.Drawing.Point(CInt(X_debut / divideBy), CInt(Y_debut / divideBy)))

            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn
                .Lg_Lignes(3) = Math.Sqrt(2) * nblignes * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
                .Nb_intersect(3) = compt
                .A_l(3) = .Nb_intersect(3) / .Lg_Lignes(3) * 1000
                .Indice_G(3) = Me.Index_G_Intercepts(.A_l(3))
                ' Calcul_fait is what Rempli_DataGrid checks before showing this column.
                .Calcul_fait = True
            End With

            'Calcul de la moyenne
            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn
                ' The mean is an unweighted average of the four A_l values, and G is computed from
                ' that mean rather than averaged. For example, 100, 120, 90 and 110 give 105.
                .A_l_moyen = 0
                For s = 0 To .Nb_lignes - 1
                    .A_l_moyen += .A_l(s)
                Next
                .A_l_moyen /= .Nb_lignes
                .indice_G_moyen = Me.Index_G_Intercepts(.A_l_moyen)
            End With
            ' Releases the Graphics taken from PictureBox1.
            g2.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Builds the Heyn+Abrams record by copying four Heyn lines and three Abrams lines into seven
    ''' slots, with no drawing. The Heyn arrays need at least four entries and the Abrams arrays at
    ''' least three, so both traces must have run for the current image first.
    ''' </summary>
    Private Sub Trace_Intercepts_Heyn_Abrams()


        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn_Abrams
            .Nb_lignes = 7
            ReDim .Indice_G(.Nb_lignes - 1)
            ReDim .Lg_Lignes(.Nb_lignes - 1)
            ReDim .A_l(.Nb_lignes - 1)
            ReDim .Nb_intersect(.Nb_lignes - 1)

            ' Slots 0 to 3 take the Heyn lines in their original order.
            For t = 0 To 3
                .Lg_Lignes(t) = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn.Lg_Lignes(t)
                .Nb_intersect(t) = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn.Nb_intersect(t)
                .A_l(t) = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn.A_l(t)
                .Indice_G(t) = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn.Indice_G(t)
            Next

            For t = 4 To .Nb_lignes - 1
                .Lg_Lignes(t) = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams.Lg_Lignes(t - 4)
                .Nb_intersect(t) = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams.Nb_intersect(t - 4)
                .A_l(t) = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams.A_l(t - 4)
                .Indice_G(t) = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams.Indice_G(t - 4)
            Next

            'Calcul de la moyenne
            .A_l_moyen = 0
            ' Averages A_l over all seven lines with equal weight, then derives G from the mean,
            ' as in the Heyn trace.
            For s = 0 To .Nb_lignes - 1
                .A_l_moyen += .A_l(s)
            Next
            .A_l_moyen /= .Nb_lignes
            .indice_G_moyen = Me.Index_G_Intercepts(.A_l_moyen)
            .Calcul_fait = True
        End With

    End Sub

    ''' <summary>
    ''' Draws one circle and counts intercepts around it by testing 0.5° chords. It stores a
    ''' single-line result in the Intercepts_Hillard record and always restores the original image
    ''' first.
    ''' </summary>
    Private Sub Trace_Intercepts_Hillard()
        If image_actuelle IsNot Nothing Then
            Me.redraw(image_actuelle)
            Application.DoEvents()

            ' r is a third of the diameter box value. For example, 600 gives 600 / 2 × 2 / 3 =
            ' 200.
            Dim r As Single = NUD_Intercepts_Diameter.Value / 2 * 2 / 3
            Dim x_center As Single = NUD_Intercepts_X_center.Value
            Dim y_center As Single = NUD_Intercepts_Y_center.Value

            '*******Traçage du cercle*******
            Dim g1 As Graphics
            g1 = PictureBox1.CreateGraphics()

            Dim p As New Pen(Drawing.Color.DodgerBlue, 3)
            ' The circle is drawn in screen coordinates, so both the corner and the size are
            ' divided by divideBy.
            g1.DrawEllipse(p, CInt((x_center - r) / divideBy), CInt((y_center - r) / divideBy), CInt(r * 2 / divideBy), CInt(r * 2 / divideBy))

            '***Comptage des Intercepts****
            Dim pp As New Pen(Drawing.Color.OrangeRed, 3)
            ''*****************Determination des Positions de X,Y de départ des lignes*****************
            Dim conv As New ImageToArray(0, 255)
            conv.Convert(image_actuelle, Array_Image)
            NbPiX_X = image_actuelle.Width
            NbPix_Y = image_actuelle.Height

            Dim Y_debut As Integer
            Dim X_debut As Integer
            Dim X_fin As Integer
            Dim Y_fin As Integer
            Dim ecart As Integer = 4
            Dim G, G2 As Long
            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Hillard
                .Nb_lignes = 1
                ReDim .Indice_G(.Nb_lignes - 1)
                ReDim .Lg_Lignes(.Nb_lignes - 1)
                ReDim .A_l(.Nb_lignes - 1)
                ReDim .Nb_intersect(.Nb_lignes - 1)
                Dim compt As Integer = 0
                ' 720 chords split the circle into 0.5° steps.
                Dim N_cars As Integer = 720
                'Boucle sur les cars
                For compteur_y As Integer = 0 To N_cars - 1 - 1
                    ' Chord ends come from polar coordinates and are rounded to whole pixels when
                    ' assigned to Integer. At r = 200 a chord is about 1.75 px long, so both ends
                    ' can round to the same pixel, and then the test below cannot pass.
                    X_debut = r * Math.Cos((2 * Math.PI / N_cars) * compteur_y) + x_center
                    Y_debut = r * Math.Sin((2 * Math.PI / N_cars) * compteur_y) + y_center
                    X_fin = r * Math.Cos((2 * Math.PI / N_cars) * (compteur_y + 1)) + x_center
                    Y_fin = r * Math.Sin((2 * Math.PI / N_cars) * (compteur_y + 1)) + y_center
                    ' Both chord ends must lie strictly inside the image before their indices are
                    ' used.
                    If X_debut > 0 AndAlso X_debut < NbPiX_X AndAlso Y_debut > 0 AndAlso Y_debut < NbPix_Y _
                        AndAlso X_fin > 0 AndAlso X_fin < NbPiX_X AndAlso Y_fin > 0 AndAlso Y_fin < NbPix_Y Then
                        G = X_debut + Y_debut * NbPiX_X : G2 = X_fin + Y_fin * NbPiX_X
                        ' As with the straight lines, the chord counts only when its start pixel
                        ' is non-zero and its end pixel is zero.
                        If Array_Image(G) >= 1 And Array_Image(G2) = 0.0 Then
                            g1.DrawEllipse(pp, CInt(X_debut / divideBy - CDbl(ecart) / 2), CInt(Y_debut / divideBy - CDbl(ecart) / 2), ecart, ecart)
                            compt += 1
                        End If
                    End If
                Next
                g1.DrawString(compt.ToString, FS_Intersepts, New System.Drawing.SolidBrush(Drawing.Color.DodgerBlue), New System.Drawing.Point(CInt(X_debut / divideBy), CInt(Y_debut / divideBy)))
                With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Hillard
                    ' Length is the circumference times the pixel size. For example, 2π × 200 ×
                    ' 0.5 ≈ 628.3.
                    .Lg_Lignes(0) = 2 * Math.PI * r * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
                    .Nb_intersect(0) = compt
                    .A_l(0) = .Nb_intersect(0) / .Lg_Lignes(0) * 1000
                    .Indice_G(0) = Me.Index_G_Intercepts(.A_l(0))
                    ' With one circle, the mean values are just that line's values.
                    .A_l_moyen = .A_l(0)
                    .indice_G_moyen = .Indice_G(0)
                    .Calcul_fait = True
                End With
            End With
            g1.Dispose()

        End If
    End Sub

#End Region

End Class
