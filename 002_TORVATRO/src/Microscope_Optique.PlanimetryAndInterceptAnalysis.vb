' Measures grain size on the current image from the grain label map built earlier, and draws
' intercept test lines on it. The planimetry click handler counts each labelled grain's pixels
' over the whole image or inside a circle. It counts grains that touch the edge as half, drops
' grains below a minimum size and spreads the area of unlabelled or dropped pixels over the kept
' grains. It then stores counts, centroids and size statistics in the current image's Planimetrie
' and Planimetrie_Surf records and shows them. The centroids and edge flags it leaves in Germes
' and Flag_Bord are what the marker button draws later. The intercept handlers use the form's
' trace routines to run every intercept method once, then draw only the selected ones again.
Imports System.Runtime.InteropServices
Imports Accord.Video
Imports Accord.Video.FFMPEG
Imports Accord.Video.DirectShow
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Math
Imports System.Drawing.Imaging
Imports System.Windows.Forms

Partial Public Class Microscope_Optique
    Inherits Form

#Region "PLANIMETRIE"

#Region "Count SEM images with snyder graff to determine M and L"


    Private Sub Btn_Analyse_Image_Planimetrie_Click(sender As Object, e As EventArgs) Handles Btn_Analyse_Image_Planimetrie.Click

        Dim Nb_Pixel_grain_supprime As Long = 0 'number of pixels that were removed from the sample in the eroding process
        Dim Nb_Grains_Retenus As Long
        Dim Conta_Pixels As Int64
        Dim Taille_grain() As Single
        Dim Centre_grain_x() As Single
        Dim Centre_grain_y() As Single
        Dim J_labels_grains() As Int32
        Dim i_point As Int32
        Dim j_point As Int32
        Dim K_grain As Int64
        ' Single rather than an integer because grains on the edge add one half each.
        Dim N_grain_candiate_for_planimetry As Single = 0
        Dim Diametre_Cercle As Single
        ' Holds the analysed area in µm², not a grain size: the whole image, or the circle, times
        ' the pixel area.
        Dim Surface_Mini_Graine As Single = 1
        Dim Planimetry_Demi_Diametre_Carre As Single
        Dim X_Centre_Roi As Single
        Dim Y_Centre_Roi As Single

        If image_actuelle Is Nothing Then
            Dim messag As String = "There is no current image loaded."
            Dim Ro As New MessageBox(messag, False, False, "echec")
            Dim choix As DialogResult = Ro.ShowDialog()
            If choix = MsgBoxResult.Yes Then

            ElseIf choix = MsgBoxResult.No Then
            End If
            Exit Sub
        End If

        If array_labels_grains Is Nothing Or Nb_Grains_Total < 1 Then
            Dim messag As String = "The grains have to be detected prior to do planimetry."
            Dim Ro As New MessageBox(messag, False, False, "echec")
            Dim choix As DialogResult = Ro.ShowDialog()
            If choix = MsgBoxResult.Yes Then

            ElseIf choix = MsgBoxResult.No Then
            End If
            Exit Sub
        End If

        If lo_OPTI Is Nothing OrElse (lo_OPTI.Les_Images Is Nothing) Then
            Dim messag As String = "The image list is empty, please fill it prior to perform planimetry analysis."
            Dim Ro As New MessageBox(messag, False, False, "echec")
            Dim choix As DialogResult = Ro.ShowDialog()
            If choix = MsgBoxResult.Yes Then

            ElseIf choix = MsgBoxResult.No Then
            End If
            Exit Sub
        End If

        NbPiX_X = image_actuelle.Width
        NbPix_Y = image_actuelle.Height

        ' Both flags are cleared first, so any early exit below leaves the image marked as not
        ' computed.
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Calcul_fait = False
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Calcul_fait = False
        '--------------------------------------------------------------
        ' Planimetry in whole image
        '-------------------------------------------------------------
        If RdB_Planimetry_image.Checked Then

            ReDim Taille_grain(Nb_Grains_Total - 1) ' vector containing at the end the length of each grain number.
            ReDim Flag_Bord(Nb_Grains_Total - 1)
            ReDim Centre_grain_x(Nb_Grains_Total - 1)
            ReDim Centre_grain_y(Nb_Grains_Total - 1)

            ' Only Taille_Pixel_X is squared, so pixels are taken as square. Example: 1000 x 800
            ' pixels at 0.5 µm gives 0.25 * 800000 = 200000 µm².
            Surface_Mini_Graine = Math.Pow(lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X, 2) * NbPiX_X * NbPix_Y

            ' A Flag_Bord of 1 marks an inner grain and 0.5 marks a grain touching the edge. The
            ' value is later used both as a divisor and as a half count.
            For Kg = 0 To Nb_Grains_Total - 1
                Flag_Bord(Kg) = 1
            Next
            '-----------------------------------------------
            ' exploring pixels
            '-----------------------------------------------
            Nb_Pixel_grain_supprime = 0
            ' The label map is one flat row-major array with nn = i + j * width. Label 0 is a
            ' pixel outside any grain, and label k sits at index k - 1. Example: width 1000 and nn
            ' 2503 give i = 503 and j = 2.
            For nn = 0 To NbPiX_X * NbPix_Y - 1
                K_grain = array_labels_grains(nn)
                If K_grain > 0 Then
                    i_point = nn Mod NbPiX_X
                    j_point = nn \ NbPiX_X
                    Taille_grain(K_grain - 1) += 1
                    Centre_grain_x(K_grain - 1) += i_point
                    Centre_grain_y(K_grain - 1) += j_point
                    ' The edge test covers the first and last column, the first row (nn < width)
                    ' and the last row. The last row's first pixel is already caught by i = 0.
                    If (i_point = 0 Or
                            i_point = NbPiX_X - 1 Or
                            nn < NbPiX_X Or
                            nn > NbPiX_X * (NbPix_Y - 1)) Then
                        Flag_Bord(K_grain - 1) = 0.5
                    End If
                Else
                    ' These pixels of no grain are the joints whose area Facteur_Joints later
                    ' hands back to the grains.
                    Nb_Pixel_grain_supprime += 1
                End If
            Next
            '---------------------------------------------
            ' reducing grains
            '---------------------------------------------
            ReDim Taille_grain_reduit(Nb_Grains_Total - 1)
            ' Conta_Pixels is the write index of an in-place compaction. It starts at -1 and never
            ' passes Kg, so rows are only moved down over rows already read. It ends as the last
            ' kept index, or -1 if no grain is kept.
            Conta_Pixels = -1
            For Kg = 0 To Nb_Grains_Total - 1
                ' The test is strictly greater than the minimum pixel count. A rejected grain's
                ' pixels join the joint pixels instead of being lost.
                If Taille_grain(Kg) > CSng(NUD_Taille_Grain_Mini.Value) Then
                    Conta_Pixels += 1
                    ' Dividing by Flag_Bord doubles an edge grain. Example: 300 pixels with flag
                    ' 0.5 give 600.
                    Taille_grain_reduit(Conta_Pixels) = Taille_grain(Kg) / Flag_Bord(Kg)
                    ' The sums of coordinates become mean coordinates, so the centroid is in image
                    ' pixels.
                    Centre_grain_x(Conta_Pixels) = Centre_grain_x(Kg) / Taille_grain(Kg)
                    Centre_grain_y(Conta_Pixels) = Centre_grain_y(Kg) / Taille_grain(Kg)
                    Flag_Bord(Conta_Pixels) = Flag_Bord(Kg)
                    Taille_grain(Conta_Pixels) = Taille_grain(Kg)
                Else
                    Nb_Pixel_grain_supprime += Taille_grain(Kg)
                End If
            Next
            ' This is the last index, not a count: the kept arrays hold Nb_Grains_Retenus + 1
            ' elements.
            Nb_Grains_Retenus = Conta_Pixels

            ' With -1 the arrays become empty, the loops below run zero times, and the check after
            ' both branches stops the analysis.
            ReDim Preserve Taille_grain_reduit(Nb_Grains_Retenus)
            ReDim Preserve Taille_grain(Nb_Grains_Retenus)
            ReDim Preserve Centre_grain_x(Nb_Grains_Retenus)
            ReDim Preserve Centre_grain_y(Nb_Grains_Retenus)
            ReDim Preserve Flag_Bord(Nb_Grains_Retenus)

            ' Germes is also read by ToolStrip_btnshowmax_Click, together with Flag_Bord.
            ReDim Germes(Nb_Grains_Retenus)

            '----------------------------------------------------------------------------------
            ' partie a charger dans dans l'image en cours de traitement
            '----------------------------------------------------------------------------------

            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Nb_grain = Nb_Grains_Retenus
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Centre_Grain(Nb_Grains_Retenus)
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Surface_Grain(Nb_Grains_Retenus)
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Flag_Bord(Nb_Grains_Retenus)
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Ellipticite_ratio(Nb_Grains_Retenus)
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Ellipticite_angle(Nb_Grains_Retenus)

            ' Stores a copy of the kept grains' raw pixel counts, without the edge doubling.
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Surface_Grain = DirectCast(Taille_grain.Clone(), Single())
            N_grain_candiate_for_planimetry = 0
            For Kg = 0 To Nb_Grains_Retenus
                ' The centroid is rounded and turned back into a flat pixel index. Example:
                ' (503.4, 2.6) with width 1000 gives 503 + 3 * 1000 = 3503.
                Germes(Kg) = CInt(Centre_grain_x(Kg)) + CInt(Centre_grain_y(Kg)) * NbPiX_X
                lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Centre_Grain(Kg) = Germes(Kg)
                lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Flag_Bord(Kg) = Flag_Bord(Kg)
                ' Planimetric count. Example: 40 inner grains and 10 edge grains give 45.
                If Flag_Bord(Kg) > 0.5 Then
                    N_grain_candiate_for_planimetry += 1
                Else
                    N_grain_candiate_for_planimetry += 1 / 2.0
                End If
            Next
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Nb_grain = N_grain_candiate_for_planimetry
            PictureBox1.Refresh()
        End If

        '----------------------------------------------------------------
        ' Planimetry with circle
        '----------------------------------------------------------------
        If RdB_Planimetry_Circle.Checked Then

            ' The diameter and centre are in image pixels, since they are compared with pixel
            ' coordinates.
            Diametre_Cercle = CSng(NUD_Planimetry_Circle.Value)
            ' Comparing squared distances with the squared radius avoids a square root per pixel.
            Planimetry_Demi_Diametre_Carre = Diametre_Cercle * Diametre_Cercle / 4
            X_Centre_Roi = CSng(NUD_Planimetry_X_center.Value)
            Y_Centre_Roi = CSng(NUD_Planimetry_Y_center.Value)

            ReDim Taille_grain(Nb_Grains_Total - 1) ' vector containing at the end the length of each grain number.
            ReDim Flag_Bord(Nb_Grains_Total - 1)
            ReDim Centre_grain_x(Nb_Grains_Total - 1)
            ReDim Centre_grain_y(Nb_Grains_Total - 1)
            ' J_labels_grains marks each grain with at least one pixel inside the circle.
            ReDim J_labels_grains(Nb_Grains_Total - 1)
            ' Circle area in µm². Example: 400 px at 0.5 µm gives π/4 * 200² ≈ 31416 µm².
            Surface_Mini_Graine = Math.PI / 4.0 * Math.Pow(Diametre_Cercle *
                                                   lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X, 2)
            For Kg = 0 To Nb_Grains_Total - 1
                Flag_Bord(Kg) = 1
                J_labels_grains(Kg) = 0
            Next
            '-----------------------------------------------
            ' exploring pixels
            '-----------------------------------------------
            Nb_Pixel_grain_supprime = 0
            ' Only pixels inside the circle are counted, so a grain's size is just its part inside
            ' the circle.
            For nn = 0 To NbPiX_X * NbPix_Y - 1
                K_grain = array_labels_grains(nn)
                i_point = nn Mod NbPiX_X
                j_point = nn \ NbPiX_X
                If (i_point - X_Centre_Roi) ^ 2 + (j_point - Y_Centre_Roi) ^ 2 <= Planimetry_Demi_Diametre_Carre Then
                    If K_grain > 0 Then
                        J_labels_grains(K_grain - 1) = 1
                        Taille_grain(K_grain - 1) += 1
                        Centre_grain_x(K_grain - 1) += i_point
                        Centre_grain_y(K_grain - 1) += j_point

                    Else
                        Nb_Pixel_grain_supprime += 1
                    End If
                End If
            Next
            ' A second pass is needed because J_labels_grains must be complete first. A marked
            ' grain with any pixel outside the circle crosses its edge and gets 0.5. Contact with
            ' the image edge is not tested in this branch.
            For nn = 0 To NbPiX_X * NbPix_Y - 1
                K_grain = array_labels_grains(nn)
                i_point = nn Mod NbPiX_X
                j_point = nn \ NbPiX_X
                If K_grain > 0 AndAlso (i_point - X_Centre_Roi) ^ 2 + (j_point - Y_Centre_Roi) ^ 2 > Planimetry_Demi_Diametre_Carre AndAlso J_labels_grains(K_grain - 1) = 1 Then
                    Flag_Bord(K_grain - 1) = 0.5
                End If
            Next

            '---------------------------------------------
            ' reducing grains
            '---------------------------------------------
            ReDim Taille_grain_reduit(Nb_Grains_Total - 1)
            Conta_Pixels = -1
            For Kg = 0 To Nb_Grains_Total - 1
                ' Grains entirely outside the circle are skipped. Their pixels never enter the
                ' joint count.
                If J_labels_grains(Kg) = 1 Then
                    If Taille_grain(Kg) > CSng(NUD_Taille_Grain_Mini.Value) Then
                        Conta_Pixels += 1
                        Taille_grain_reduit(Conta_Pixels) = Taille_grain(Kg) / Flag_Bord(Kg)
                        Centre_grain_x(Conta_Pixels) = Centre_grain_x(Kg) / Taille_grain(Kg)
                        Centre_grain_y(Conta_Pixels) = Centre_grain_y(Kg) / Taille_grain(Kg)
                        Flag_Bord(Conta_Pixels) = Flag_Bord(Kg)
                        Taille_grain(Conta_Pixels) = Taille_grain(Kg)
                    Else
                        ' Adds only the rejected grain's pixels that lie inside the circle.
                        Nb_Pixel_grain_supprime += Taille_grain(Kg)
                    End If
                End If
            Next

            ' As in the whole-image branch, this is -1 when the circle keeps no grain.
            Nb_Grains_Retenus = Conta_Pixels

            ReDim Preserve Taille_grain(Nb_Grains_Retenus)
            ReDim Preserve Taille_grain_reduit(Nb_Grains_Retenus)
            ReDim Preserve Centre_grain_x(Nb_Grains_Retenus)
            ReDim Preserve Centre_grain_y(Nb_Grains_Retenus)
            ReDim Preserve Flag_Bord(Nb_Grains_Retenus)

            ReDim Germes(Nb_Grains_Retenus)

            '----------------------------------------------------------------------------------
            ' partie a charger dans dans l'image en cours de traitement
            '----------------------------------------------------------------------------------

            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Centre_Grain(Nb_Grains_Retenus)
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Flag_Bord(Nb_Grains_Retenus)
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Ellipticite_ratio(Nb_Grains_Retenus)
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Ellipticite_angle(Nb_Grains_Retenus)
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Surface_Grain(Nb_Grains_Retenus)
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Surface_Grain = DirectCast(Taille_grain.Clone(), Single())
            N_grain_candiate_for_planimetry = 0
            For Kg = 0 To Nb_Grains_Retenus
                Germes(Kg) = CInt(Centre_grain_x(Kg)) + CInt(Centre_grain_y(Kg)) * NbPiX_X
                lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Centre_Grain(Kg) = Germes(Kg)
                lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Flag_Bord(Kg) = Flag_Bord(Kg)
                If Flag_Bord(Kg) > 0.5 Then
                    N_grain_candiate_for_planimetry += 1
                Else
                    N_grain_candiate_for_planimetry += 1 / 2.0
                End If
            Next
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Nb_grain = N_grain_candiate_for_planimetry

            ' The circle used is kept with the results so it can be redrawn for this image.
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Diametre = Diametre_Cercle
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.X_centre = X_Centre_Roi
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Y_centre = Y_Centre_Roi

            PictureBox1.Refresh()
            ' The circle is drawn after Refresh so the refresh does not erase it. Drawing through
            ' CreateGraphics lasts only until the next repaint.
            Dim pb_graphics As Graphics = PictureBox1.CreateGraphics()
            Dim Feuille_transparente_Circle As New Pen(Color.DodgerBlue, 3)
            ' Image-pixel coordinates are divided by divideBy to land on the picture box scale.
            pb_graphics.DrawEllipse(Feuille_transparente_Circle, CInt((X_Centre_Roi - Diametre_Cercle / 2) / divideBy), CInt((Y_Centre_Roi - Diametre_Cercle / 2) / divideBy), CInt(Diametre_Cercle / divideBy), CInt(Diametre_Cercle / divideBy))
            Feuille_transparente_Circle.Dispose()
            pb_graphics.Dispose()
        End If

        ' Covers both branches. Calcul_fait stays False.
        If Nb_Grains_Retenus < 0 Then
            Dim messag As String = "No grain is retained for planimetry in the selected area."
            Dim Ro As New MessageBox(messag, False, False, "echec")
            Ro.ShowDialog()
            Exit Sub
        End If

        ' Area over area minus joints. Example: 200000 µm² with 40000 joint pixels of 0.25 µm²
        ' gives 200000 / 190000 ≈ 1.053, so each grain grows by about 5.3% to fill the joints.
        Facteur_Joints = Surface_Mini_Graine / (Surface_Mini_Graine - (Nb_Pixel_grain_supprime * Math.Pow(lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X, 2)))
        '---------------------------------------------
        ' reducing grains area by merging Facteur_Joints
        '---------------------------------------------
        For Kg = 0 To Taille_grain_reduit.Length - 1
            ' Turns weighted pixel counts into µm² and adds each grain's share of the joint area.
            Taille_grain_reduit(Kg) *= Facteur_Joints * Math.Pow(lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X, 2)
        Next

        ReDim Taille_grain_diametre(Nb_Grains_Retenus)
        For Kg = 0 To Nb_Grains_Retenus
            ' Diameter of the circle of equal area. Example: 78.54 µm² gives 2 * √25 = 10 µm.
            Taille_grain_diametre(Kg) = 2.0 * Math.Sqrt(Taille_grain_reduit(Kg) / Math.PI)
        Next

        '--------------------------------------
        ' generating grain distrib histogramm
        '--------------------------------------
        lo_OPTI.Create_Histo_grains(Chart_Histo, Taille_grain_diametre)
        Chart_Histo.Visible = True


        ' The whole array and its last index are passed. The mean and spread are shown in the
        ' status bar and reused for the per-grain results below.
        Dim statistiques_taille_grain As statis = calcecartype(Taille_grain_reduit, Taille_grain_reduit.Length - 1) 'calcul de la gaussienne de la distribution des tailles de grains
        ToolStripStatusPhase.Text = " grains infos: " _
            & Taille_grain_reduit.Length.ToString & "  " _
            & statistiques_taille_grain.Moyenne.ToString & "  " _
            & statistiques_taille_grain.Ecartype.ToString

        If RdB_Planimetry_Circle.Checked Then
            Lbl_Planimetrie_Selected_Area.Text = "Circle"
        Else
            Lbl_Planimetrie_Selected_Area.Text = "Whole image"
        End If
        '-------------------------------
        ' affichage des reulats
        '-------------------------------
        Lbl_Planimetrie_Selected_Surface.Text = Surface_Mini_Graine.ToString & " " & _mu & "m^2"
        Lbl_Planimetrie_Nb_Grains.Text = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Nb_grain.ToString
        ' Count-based mean: analysed area over the half-weighted count. Example: 31416 µm² / 45 ≈
        ' 698.1 µm².
        Dim moyenne_surface As Single = Surface_Mini_Graine / lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Nb_grain
        Lbl_Planimetrie_Grain_Size.Text = moyenne_surface.ToString("###.00") & " " & _mu & "m^2"
        Lbl_Planimetrie_Grain_Equi.Text = (2 * Math.Sqrt(moyenne_surface / Math.PI)).ToString("###.00") & " " & _mu & "m"
        Lbl_Planimetrie_Grain_Average.Text = (Math.Sqrt(moyenne_surface)).ToString("###.00") & " " & _mu & "m"
        ' 3.321928 * log10 is log2, and 1000000 over an area in µm² gives grains per mm². Example:
        ' 698.1 µm² gives about 1432 per mm², log2 ≈ 10.48, and an index of about 7.53.
        Lbl_Planimetrie_indice_G.Text = (3.321928 * Math.Log10((1000000 / moyenne_surface)) - 2.954).ToString("###.00")


        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Surf_Moyenne_Grain = moyenne_surface
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Indice_G = 3.321928 * Math.Log10((1000000 / moyenne_surface)) - 2.954

        ' Set only after every planimetry value is stored.
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Calcul_fait = True


        ' From here the results come from the individually scaled grain areas, not from the
        ' count-based mean.
        Lbl_Surface_Nb_Grains.Text = (Taille_grain_reduit.Length).ToString

        Lbl_Surface_Mean_Gr_Surf.Text = (statistiques_taille_grain.Moyenne).ToString("###.00") & " " & _mu & "m¨2"
        Lbl_Surface_Max_Gr.Text = (Matrix.Max(Taille_grain_reduit)).ToString("###.00") & " " & _mu & "m¨2"
        Lbl_Surface_Min_Gr.Text = (Matrix.Min(Taille_grain_reduit)).ToString("###.00") & " " & _mu & "m¨2"
        Lbl_Surface_ecart_type.Text = (statistiques_taille_grain.Ecartype).ToString("###.00") & " " & _mu & "m¨2"
        Lbl_Surface_Equi_Surf.Text = (2 * Math.Sqrt(statistiques_taille_grain.Moyenne / Math.PI)).ToString("###.00") & " " & _mu & "m"
        ' Uses the raw pixel counts, with neither the joint factor nor edge doubling, so it can
        ' differ from the equivalent diameter above.
        Lbl_Surface_Eqca.Text = (2 * Math.Sqrt((Matrix.Sum(Taille_grain) / Taille_grain.Length) * (Math.Pow(lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X, 2)) / Math.PI)).ToString("###.00") & " " & _mu & "m"
        ' Mean of the per-grain diameters, which is not the diameter of the mean area.
        Lbl_Surface_Average_Gr.Text = (Matrix.Sum(Taille_grain_diametre) / Taille_grain_diametre.Length).ToString("###.00") & " " & _mu & "m"
        Lbl_Surface_Indice_G.Text = (3.321928 * Math.Log10(1000000 / statistiques_taille_grain.Moyenne) - 2.954).ToString("###.00")

        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Nb_grain = Taille_grain_reduit.Length


        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Surf_Moyenne_Grain = statistiques_taille_grain.Moyenne
        ' Diametre receives the mean area value, the same value as Surf_Moyenne_Grain.
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Diametre = statistiques_taille_grain.Moyenne
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Indice_G = 3.321928 * Math.Log10(1000000 / statistiques_taille_grain.Moyenne) - 2.954


        ' Set last, so Planimetrie_Surf is marked computed only once every value above is stored.
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Calcul_fait = True
    End Sub

    ''' <summary>
    ''' Marks each stored centroid with a 3 x 3 circle: blue for inner grains, orange-red for edge
    ''' grains. It relies on Germes and Flag_Bord from the last planimetry run, index for index.
    ''' </summary>
    Private Sub ToolStrip_btnshowmax_Click(sender As Object, e As EventArgs) Handles ToolStrip_btnshowmax.Click

        ' Or evaluates both tests. The method does nothing until a planimetry run has filled both
        ' arrays.
        If Not (Germes Is Nothing Or Flag_Bord Is Nothing) Then
            Dim pb_graphics As Graphics = PictureBox1.CreateGraphics()
            Dim Feuille_transparente_Circle_1 As New Pen(Color.DodgerBlue, 3)
            Dim Feuille_transparente_Circle_0 As New Pen(Color.OrangeRed, 3)
            Dim gi As Integer
            Dim gj As Integer
            Dim Rawim_W As Integer = 3
            Dim Rawim_H As Integer = 3
            Dim Width_im As Integer = image_actuelle.Width
            Dim Height_im As Integer = image_actuelle.Height

            For IIc = 0 To Germes.Length - 1
                gi = Int(Germes(IIc) Mod Width_im)
                ' Integer division of the flat index gives the row and Mod gives the column. This
                ' matches the current image only if its width is unchanged since Germes was built.
                gj = Int(Germes(IIc) / Width_im)
                If Flag_Bord(IIc) > 0.5 Then
                    pb_graphics.DrawEllipse(Feuille_transparente_Circle_1, CInt(gi / divideBy), CInt(gj / divideBy), CInt(Rawim_W), CInt(Rawim_H))
                Else

                    pb_graphics.DrawEllipse(Feuille_transparente_Circle_0, CInt(gi / divideBy), CInt(gj / divideBy), CInt(Rawim_W), CInt(Rawim_H))
                End If
            Next
            Feuille_transparente_Circle_1.Dispose()
            Feuille_transparente_Circle_0.Dispose()
            pb_graphics.Dispose()
        End If

    End Sub
#End Region

#End Region
    ''' <summary>
    ''' Stores the circle parameters, then either toggles manual intercept mode or traces intercept
    ''' lines.
    ''' </summary>
    Private Sub Btn_Analyse_Image_Intercepts_Click(sender As Object, e As EventArgs) Handles Btn_Analyse_Image_Intercepts.Click


        Try

            If image_actuelle Is Nothing Then
                Dim messag As String = "There is no current image loaded."
                Dim Ro As New MessageBox(messag, False, False, "echec")
                Dim choix As DialogResult = Ro.ShowDialog()
                If choix = MsgBoxResult.Yes Then

                ElseIf choix = MsgBoxResult.No Then
                End If
                Exit Sub
            End If
            ' The parameters are saved before the manual-mode check, so they are recorded in both
            ' modes.
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts.Diametre = NUD_Intercepts_Diameter.Value
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts.X_centre = NUD_Intercepts_X_center.Value
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts.Y_centre = NUD_Intercepts_Y_center.Value
            ' In manual mode the button's colour is the on/off state: orange-red with
            ' Intercep_Manuel True, blue with it False. No tracing is done.
            If ChKB_Intercepts_Manuel.Checked Then
                If Btn_Analyse_Image_Intercepts.BackColor = Color.DodgerBlue Then
                    Btn_Analyse_Image_Intercepts.BackColor = Color.OrangeRed
                    Intercep_Manuel = True
                Else
                    Btn_Analyse_Image_Intercepts.BackColor = Color.DodgerBlue
                    Intercep_Manuel = False
                End If

                Exit Sub
            End If

            ' Every method is run once with the picture box hidden. The image is then redrawn so
            ' only the selected methods show.
            PictureBox1.Visible = False
            Trace_Intercepts_Heyn(True)
            Trace_Intercepts_Hillard()
            Trace_Intercepts_Abrams(True)
            Trace_Intercepts_Heyn_Abrams()
            Trace_Intercepts_Snyder_Graff(0)
            Trace_Intercepts_Snyder_Graff(45)
            Trace_Intercepts_Snyder_Graff(90)
            Trace_Intercepts_Snyder_Graff(135)
            PictureBox1.Visible = True
            redraw(image_actuelle)


            If RdB_Intercepts_Heyn.Checked Then
                Trace_Intercepts_Heyn(True)
            End If
            If RdB_Intercepts_Hillard.Checked Then
                Trace_Intercepts_Hillard()
            End If
            If RdB_Intercepts_Abrams.Checked Then
                Trace_Intercepts_Abrams(True)
            End If
            ' For Heyn-Abrams the display calls Abrams then Heyn(False), not
            ' Trace_Intercepts_Heyn_Abrams.
            If RdB_Intercepts_Heyn_Abrams.Checked Then
                Trace_Intercepts_Abrams(True)
                Trace_Intercepts_Heyn(False)
            End If
            ' trace des intercepts de snyder graff
            If RdB_Intercepts_Snyder_Graff.Checked Then
                ' The Snyder-Graff direction controls are usable only while that method is
                ' selected.
                ChKB_Intercepts_Snyder_Verti.Enabled = True
                ChKB_Intercepts_Snyder_Hori.Enabled = True
                ChKB_Intercepts_Snyder_45.Enabled = True
                ChKB_Intercepts_Snyder_135.Enabled = True
                NUD_Intercepts_Snyder_Nb_ligne.Enabled = True
                If RdB_Intercepts_Snyder_Graff.Checked Then
                    ' Redrawing clears earlier lines. DoEvents lets that repaint finish before the
                    ' chosen directions are drawn on top.
                    redraw(image_actuelle)
                    Application.DoEvents()
                    If ChKB_Intercepts_Snyder_Hori.Checked Then
                        Trace_Intercepts_Snyder_Graff(0)
                    End If
                    If ChKB_Intercepts_Snyder_45.Checked Then
                        Trace_Intercepts_Snyder_Graff(45)
                    End If
                    If ChKB_Intercepts_Snyder_Verti.Checked Then
                        Trace_Intercepts_Snyder_Graff(90)
                    End If
                    If ChKB_Intercepts_Snyder_135.Checked Then
                        Trace_Intercepts_Snyder_Graff(135)
                    End If

                End If
            Else
                ChKB_Intercepts_Snyder_Verti.Enabled = False
                ChKB_Intercepts_Snyder_Hori.Enabled = False
                ChKB_Intercepts_Snyder_45.Enabled = False
                ChKB_Intercepts_Snyder_135.Enabled = False
                NUD_Intercepts_Snyder_Nb_ligne.Enabled = False
            End If


        Catch ex As Exception
            ' Shows the picture box again, since an exception during the hidden tracing would
            ' otherwise leave it hidden.
            PictureBox1.Visible = True
            Dim rr_mail = New MessageBox(ex.Message, False, False, "echec")
            rr_mail.ShowDialog()
        End Try

    End Sub


#Region " trace des intercepts de snyder graff"

    ''' <summary>
    ''' Redraws the image and traces every checked direction (0, 45, 90, 135 degrees), so one line
    ''' set is never drawn over another.
    ''' </summary>
    Private Sub ChKB_Intercepts_Snyder_Verti_CheckedChanged(sender As Object, e As EventArgs) Handles ChKB_Intercepts_Snyder_Verti.CheckedChanged
        If RdB_Intercepts_Snyder_Graff.Checked Then
            redraw(image_actuelle)
            Application.DoEvents()
            If ChKB_Intercepts_Snyder_Hori.Checked Then
                Trace_Intercepts_Snyder_Graff(0)
            End If
            If ChKB_Intercepts_Snyder_45.Checked Then
                Trace_Intercepts_Snyder_Graff(45)
            End If
            If ChKB_Intercepts_Snyder_Verti.Checked Then
                Trace_Intercepts_Snyder_Graff(90)
            End If
            If ChKB_Intercepts_Snyder_135.Checked Then
                Trace_Intercepts_Snyder_Graff(135)
            End If
        End If

    End Sub

#End Region
End Class
