#Region "Imports"

Imports Accord.Imaging.Converters

#End Region


Partial Public Class Microscope_Optique
    Inherits System.Windows.Forms.Form

#Region "Editeur de Texte WORD WORLD"

#End Region


#Region "INTERCEPTS"


    ''' <summary>
    ''' Counts intercepts on three concentric circles and stores them in the current image's
    ''' Intercepts_Abrams. All NUD values are in image pixels and are divided by divideBy only for
    ''' drawing on PictureBox1.
    ''' </summary>
    Private Sub Trace_Intercepts_Abrams(ByRef init_image As Boolean)
        Dim k_intercept, Diam_q, Y, X As Single
        Dim G As Graphics
        Dim monpen, monpen_pts_vertes As Pen
        Dim i_cercle As Integer
        Dim Nb_inter_x, Nb_inter_y As Integer
        Dim X1, Y1 As Integer

        If image_actuelle IsNot Nothing Then

            If init_image = True Then Call redraw(image_actuelle)

            ' Lets the redraw finish painting before the overlay is drawn on top of it. Drawing
            ' through CreateGraphics is not kept, so the next repaint of PictureBox1 erases it.
            Application.DoEvents()
            ' On récupère le diamètre du cercle d'interception
            Diam_q = Convert.ToSingle(NUD_Intercepts_Diameter.Value) / 2 * 2 / 3
            X = Convert.ToSingle(NUD_Intercepts_X_center.Value)
            Y = Convert.ToSingle(NUD_Intercepts_Y_center.Value)


            G = PictureBox1.CreateGraphics()

            'on trace le cercle des contours
            monpen = New Pen(Color.DodgerBlue, 3)
            G.DrawEllipse(monpen, CSng((X - Diam_q) / divideBy), CSng((Y - Diam_q) / divideBy), CSng(Diam_q * 2 / divideBy), CSng(Diam_q * 2 / divideBy))


            ' Trace le cercle des points d'intersection de couleur rouge
            monpen_pts_vertes = New Pen(Color.OrangeRed, 3)


            'on charge le tableau de l'image pour avoir accès aux valeurs des pixels : blanc ou noir
            Dim myConverter As New ImageToArray(min:=0, max:=255)
            ' Refilled from image_actuelle on every trace. NbPiX_X must be this image's width for
            ' the indices below to address the right pixel.
            Call myConverter.Convert(image_actuelle, Array_Image)

            NbPiX_X = image_actuelle.Width
            NbPix_Y = image_actuelle.Height

            Dim taille_point As Integer = 4
            Dim long_pixel As Int64
            Dim long_pixel_deux As Int64

            ' Nb_lignes is fixed at 3 and the arrays are reallocated on every call, so earlier
            ' circle results are discarded.
            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams

                ' !!!!!! ON TRACE LE GROS CERCLE
                .Nb_lignes = 3

                .Indice_G = New Single(.Nb_lignes - 1) {}
                .Lg_Lignes = New Single(.Nb_lignes - 1) {}
                .A_l = New Single(.Nb_lignes - 1) {}
                .Nb_intersect = New Single(.Nb_lignes - 1) {}
                'RAZ des variables
                Dim Nb_echant = 720  ' On divise  le périmètre du cercle en 720 points d'échantillonage.
                Dim nb_intersect_cr_ext = 0 ' Nombre d'intersects  sur le cercle
                ' 720 samples means a step of 0.5°, which is an arc of 2·π·r/720. With r = 200 a
                ' step moves about 1.75 px and can jump over pixels. With r = 66.7 it moves about
                ' 0.58 px, so neighbouring samples often round to the same pixel and can never
                ' count a transition.
                For i_cercle = 0 To Nb_echant - 1
                    Dim X2, Y2 As Integer

                    ' Les points du pourtour du cercle

                    ' Le premier point
                    X1 = Diam_q * Math.Cos(2 * Math.PI / Nb_echant * i_cercle) + X
                    Y1 = Diam_q * Math.Sin(2 * Math.PI / Nb_echant * i_cercle) + Y

                    ' Le deuxième point
                    X2 = Diam_q * Math.Cos(2 * Math.PI / Nb_echant * (i_cercle + 1)) + X
                    Y2 = Diam_q * Math.Sin(2 * Math.PI / Nb_echant * (i_cercle + 1)) + Y

                    ' On vérifie que l'on ne dépasse pas la limite de l'image.
                    If X1 > 0 And X1 < NbPiX_X And Y1 > 0 And Y1 < NbPix_Y Then
                        ' Both samples must lie strictly inside the image; row 0 and column 0 are
                        ' excluded too. Skipped samples still fall within the full circumference
                        ' used as the length below.
                        If X2 > 0 And X2 < NbPiX_X And Y2 > 0 And Y2 < NbPix_Y Then

                            ' Flat index in row order (X + Y·width). A hit needs a non-zero sample
                            ' followed by a zero sample in the direction of sampling. The opposite
                            ' transition, zero to non-zero, is never counted.
                            long_pixel = X1 + (Y1) * NbPiX_X
                            long_pixel_deux = X2 + (Y2) * NbPiX_X

                            ' A m_alya) Intersect on ajoute de l'aire noirs.
                            ' On trace le point rouge sur le cercle vert
                            If Array_Image(long_pixel) >= 1 And (Array_Image(long_pixel_deux)) = 0 Then
                                G.DrawEllipse(monpen_pts_vertes, CSng((X1) / divideBy - taille_point / 2), CSng((Y1) / divideBy - taille_point / 2), taille_point, taille_point)
                                nb_intersect_cr_ext = nb_intersect_cr_ext + 1
                            End If


                        End If

                    End If


                Next
                ' The count label is drawn at the last sample, just before 360°, even if that
                ' point lay outside the image.
                G.DrawString(nb_intersect_cr_ext.ToString, FS_Intersepts, Brushes.DodgerBlue, New Point(X1 / divideBy, Y1 / divideBy))

                '------------------------
                'REMPLISSAGE DU TABLEAU
                '------------------------

                ' On mesure le pourtour du cercle
                'les lg_lignes sont en pixels
                .Lg_Lignes(0) = 2 * Math.PI * Diam_q * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
                ' puis on remplit le Nb_intersect
                .Nb_intersect(0) = nb_intersect_cr_ext


                '...le A_l
                .A_l(0) = .Nb_intersect(0) / .Lg_Lignes(0) * 1000  'converti en millimètre

                '...le Indice_G
                ' Calcul de l'indice de grosseur en fonction du longueur d'interception
                .Indice_G(0) = Index_G_Intercepts(.A_l(0))


            End With


            '-------CERCLE 2 =2/3 D
            ' On trace le cercle 2 pour compter les intersects
            Diam_q = Diam_q * 2 / 3
            ' This radius is 2/3 of the previous Diam_q, and circle 3 halves it again. The three
            ' blocks therefore must run in this order to give ratios of 1, 2/3 and 1/3.
            G.DrawEllipse(monpen, CSng((X - Diam_q) / divideBy), CSng((Y - Diam_q) / divideBy), CSng(Diam_q * 2 / divideBy), CSng(Diam_q * 2 / divideBy))

            Dim Nb_echant2 = 720  ' On divise  le périmètre du cercle en 720 points d'échantillonage.
            Dim nb_intersect_cr_ext2 = 0 ' Nombre d'intersects  sur le cercle
            For i_cercle = 0 To Nb_echant2 - 1
                Dim X2, Y2 As Integer

                ' Les points du pourtour du cercle

                ' Le premier point
                X1 = Diam_q * Math.Cos(2 * Math.PI / Nb_echant2 * i_cercle) + X
                Y1 = Diam_q * Math.Sin(2 * Math.PI / Nb_echant2 * i_cercle) + Y

                ' Le deuxième point
                X2 = Diam_q * Math.Cos(2 * Math.PI / Nb_echant2 * (i_cercle + 1)) + X
                Y2 = Diam_q * Math.Sin(2 * Math.PI / Nb_echant2 * (i_cercle + 1)) + Y

                ' On vérifie que l'on ne dépasse pas la limite de l'image.
                If X1 > 0 And X1 < NbPiX_X And Y1 > 0 And Y1 < NbPix_Y Then
                    If X2 > 0 And X2 < NbPiX_X And Y2 > 0 And Y2 < NbPix_Y Then

                        long_pixel = X1 + (Y1) * NbPiX_X
                        long_pixel_deux = X2 + (Y2) * NbPiX_X

                        ' A m_alya) Intersect on ajoute de l'aire noirs.
                        ' On trace le point rouge sur le pourtour du cercle
                        If Array_Image(long_pixel) >= 1 And (Array_Image(long_pixel_deux)) = 0 Then
                            G.DrawEllipse(monpen_pts_vertes, CSng((X1) / divideBy - taille_point / 2), CSng((Y1) / divideBy - taille_point / 2), taille_point, taille_point)
                            nb_intersect_cr_ext2 = nb_intersect_cr_ext2 + 1
                        End If


                    End If

                End If


            Next
            G.DrawString(nb_intersect_cr_ext2.ToString, FS_Intersepts, Brushes.DodgerBlue, New Point(X1 / divideBy, Y1 / divideBy))

            '------------------------
            'REMPLISSAGE DU TABLEAU
            '------------------------
            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams
                ' On mesure le pourtour du cercle
                'les lg_lignes sont en pixels
                .Lg_Lignes(1) = 2 * Math.PI * Diam_q * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
                ' puis on remplit le Nb_intersect
                .Nb_intersect(1) = nb_intersect_cr_ext2


                '...le A_l
                .A_l(1) = .Nb_intersect(1) / .Lg_Lignes(1) * 1000  'converti en millimètre
                '...le Indice_G
                ' Calcul de l'indice de grosseur en fonction du longueur d'interception
                .Indice_G(1) = Index_G_Intercepts(.A_l(1))

            End With

            '-----------CERCLE 3 = 1/3 D
            ' On trace le cercle 3 pour compter les intersects

            Diam_q = Diam_q / 2
            G.DrawEllipse(monpen, CSng((X - Diam_q) / divideBy), CSng((Y - Diam_q) / divideBy), CSng(Diam_q * 2 / divideBy), CSng(Diam_q * 2 / divideBy))

            Dim Nb_echant3 = 720 ' On divise  le périmètre du cercle en 720 points d'échantillonage.
            Dim nb_intersect_cr_ext3 = 0 ' Nombre d'intersects  sur le cercle
            For i_cercle = 0 To Nb_echant3 - 1
                Dim X2, Y2 As Integer

                ' Les points du pourtour du cercle

                ' Le premier point
                X1 = Diam_q * Math.Cos(2 * Math.PI / Nb_echant3 * i_cercle) + X
                Y1 = Diam_q * Math.Sin(2 * Math.PI / Nb_echant3 * i_cercle) + Y

                ' Le deuxième point
                X2 = Diam_q * Math.Cos(2 * Math.PI / Nb_echant3 * (i_cercle + 1)) + X
                Y2 = Diam_q * Math.Sin(2 * Math.PI / Nb_echant3 * (i_cercle + 1)) + Y


                ' On vérifie que l'on ne dépasse pas la limite de l'image.
                If X1 > 0 And X1 < NbPiX_X And Y1 > 0 And Y1 < NbPix_Y Then
                    If X2 > 0 And X2 < NbPiX_X And Y2 > 0 And Y2 < NbPix_Y Then

                        long_pixel = X1 + (Y1) * NbPiX_X
                        long_pixel_deux = X2 + (Y2) * NbPiX_X

                        ' A m_alya) Intersect on ajoute de l'aire noirs.
                        ' On trace le point rouge sur le pourtour du cercle
                        If Array_Image(long_pixel) >= 1 And (Array_Image(long_pixel_deux)) = 0 Then
                            G.DrawEllipse(monpen_pts_vertes, CSng((X1) / divideBy - taille_point / 2), CSng((Y1) / divideBy - taille_point / 2), taille_point, taille_point)
                            nb_intersect_cr_ext3 = nb_intersect_cr_ext3 + 1
                        End If

                    End If

                End If


            Next
            G.DrawString(nb_intersect_cr_ext3.ToString, FS_Intersepts, Brushes.DodgerBlue, New Point(X1 / divideBy, Y1 / divideBy))



            '------------
            'REMPLISSAGE DU TABLEAU
            monpen.Dispose()
            monpen_pts_vertes.Dispose()
            G.Dispose()

            ' The length is the full circumference times Taille_Pixel_X, however many samples were
            ' skipped. Example: radius 200, Taille_Pixel_X 1, 20 hits gives a length of 1256.6,
            ' A_l = 20/1256.6·1000 ≈ 15.9 and Indice_G ≈ 4.70. Zero hits gives Log10(0), so
            ' Indice_G becomes negative infinity.
            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams
                ' On mesure le pourtour du cercle
                'les lg_lignes sont en pixels
                .Lg_Lignes(2) = 2 * Math.PI * Diam_q * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
                ' puis on remplit le Nb_intersect
                .Nb_intersect(2) = nb_intersect_cr_ext3


                '...le A_l
                .A_l(2) = .Nb_intersect(2) / .Lg_Lignes(2) * 1000  'converti en millimètre
                '...le Indice_G
                ' Calcul de l'indice de grosseur en fonction du longueur d'interception
                .Indice_G(2) = Index_G_Intercepts(.A_l(2))


                '-------------CALCUL DE A_L moyen
                .A_l_moyen = 0
                For i_cercle = 0 To .Nb_lignes - 1
                    .A_l_moyen += .A_l(i_cercle)
                Next
                .A_l_moyen /= .Nb_lignes

                ' The mean index comes from the mean A_l, not from averaging Indice_G. Because of
                ' the logarithm these differ: A_l values of 10 and 100 give a mean of 55 and G ≈
                ' 8.27, while the mean of their indices is ≈ 6.68.
                .indice_G_moyen = Index_G_Intercepts(.A_l_moyen)

                'Le calcul mais est il fait
                .Calcul_fait = True

            End With


        End If
    End Sub

    ''' <summary>
    ''' Draws one grid of parallel lines inside a square of side NUD_Intercepts_Diameter centred on
    ''' the chosen point, and stores that angle's results. Only 0, 45, 90 and 135 are handled; any
    ''' other Angle draws nothing and leaves every result untouched.
    ''' </summary>
    Private Sub Trace_Intercepts_Snyder_Graff(ByRef Angle As Integer)

        Dim longueur_cercle_bleu, Diam_q, Demi_diam_q, k_intercept, Y, X, X_cercle_gauche, Y_cercle_haut, X_cercle_droite, Y_cercle_bas As Single
        Dim Max_I_A_L, Min_I_A_L, Ecart_moyenne As Single

        Dim G As Graphics
        Dim monpen, monpen_pts_vertes As Pen


        Dim i_cercle As Integer

        Dim Position_Ligne, Nb_inter_x, Nb_inter_y As Integer
        Dim ecart_cr As Integer
        Dim X_int, Y_int As Integer

        Dim Moyenne, Variance, Ecartype As Single

        If image_actuelle IsNot Nothing Then

            Diam_q = Convert.ToSingle(NUD_Intercepts_Diameter.Value)

            Demi_diam_q = Diam_q / 2
            X = Convert.ToSingle(NUD_Intercepts_X_center.Value)
            Y = Convert.ToSingle(NUD_Intercepts_Y_center.Value)

            ' la valeur ecart_cr donne l'écart entre deux lignes en pixels
            Dim Nb_ligne As Integer = CInt(NUD_Intercepts_Snyder_Nb_ligne.Value)
            ' Nb_ligne must be at least 1, because a zero here makes the conversion of an infinite
            ' result to Integer throw. The gap is rounded to whole pixels: 600/5 = 120 and 600/7 =
            ' 85.7, which becomes 86.
            ecart_cr = Diam_q / Nb_ligne


            G = PictureBox1.CreateGraphics()

            'on trace les traits verticaux des contours
            monpen = New Pen(Color.DodgerBlue, 3)
            ' Trace le cercle des points d'intersection de couleur rouge
            monpen_pts_vertes = New Pen(Color.OrangeRed, 3)


            'on charge le tableau de l'image pour avoir accès aux valeurs des pixels : blanc ou noir
            Dim myConverter As New ImageToArray(min:=0, max:=255)
            Call myConverter.Convert(image_actuelle, Array_Image)

            NbPiX_X = image_actuelle.Width
            NbPix_Y = image_actuelle.Height
            Dim taille_point As Integer = 4

            Dim intensite As Int64
            Dim intensite_deux As Int64

            ' Each case reallocates its arrays to Nb_ligne, discarding earlier results for that
            ' angle only.
            Select Case Angle

                Case 0
                    With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_0
                        .Nb_lignes = Nb_ligne


                        .Indice_G = New Single(.Nb_lignes - 1) {}
                        .Lg_Lignes = New Single(.Nb_lignes - 1) {}
                        .A_l = New Single(.Nb_lignes - 1) {}
                        .Nb_intersect = New Single(.Nb_lignes - 1) {}
                        ecart_cr = Diam_q / Nb_ligne

                        For Num_ligne = 0 To Nb_ligne - 1

                            Nb_inter_x = 0
                            X_cercle_gauche = X - Demi_diam_q
                            ' "/" is floating division, so the offset is 0 when Nb_ligne is odd
                            ' and half a gap when it is even. With D 600 and 4 lines (gap 150) the
                            ' lines sit at −225, −75, 75 and 225 from the centre. With 5 lines
                            ' (gap 120) they sit at −300, −180, −60, 60 and 180.
                            Y_cercle_haut = Y - Demi_diam_q + (Num_ligne + (1 - Nb_ligne Mod 2) / 2) * ecart_cr
                            X_cercle_droite = X + Demi_diam_q
                            Y_cercle_bas = Y_cercle_haut

                            G.DrawLine(monpen, CInt(X_cercle_gauche / divideBy), CInt(Y_cercle_haut / divideBy), CInt(X_cercle_droite / divideBy), CInt(Y_cercle_bas / divideBy))

                            ' One sample per pixel along the line, comparing each pixel with its
                            ' right-hand neighbour (index + 1). A hit is non-zero followed by
                            ' zero.
                            For cr_x = 0 To Diam_q - 1

                                X_int = X_cercle_gauche + cr_x
                                Y_int = Y_cercle_haut

                                ' On regarde si on dépasse sur les côtés de l'image.
                                If X_int > 0 And X_int < NbPiX_X - 1 Then
                                    If Y_int > 0 And Y_int < NbPix_Y Then
                                        intensite = X_int + (Y_int) * NbPiX_X
                                        intensite_deux = intensite + 1
                                        ' On trace le point rouge sur le cercle vert
                                        If Array_Image(intensite) >= 1 And (Array_Image(intensite_deux)) = 0 Then
                                            'ON TRACE LE CERCLE A L'INTERCEPT
                                            G.DrawEllipse(monpen_pts_vertes, CSng(CInt(X_int) / divideBy - taille_point / 2), CSng(CInt(Y_int) / divideBy - taille_point / 2), taille_point, taille_point)
                                            Nb_inter_x = Nb_inter_x + 1
                                        End If
                                    End If
                                End If

                            Next
                            G.DrawString(Nb_inter_x.ToString, FS_Intersepts, Brushes.DodgerBlue, New Point(X_int / divideBy, Y_int / divideBy))

                            '------------
                            'REMPLISSAGE DU TABLEAU
                            '------------
                            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_0
                                ' The length is always the full D times Taille_Pixel_X, even where
                                ' part of the line lies outside the image.
                                .Lg_Lignes(Num_ligne) = Diam_q * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
                                .Nb_intersect(Num_ligne) = Nb_inter_x
                                .A_l(Num_ligne) = .Nb_intersect(Num_ligne) / .Lg_Lignes(Num_ligne) * 1000
                                .Indice_G(Num_ligne) = Index_G_Intercepts(.A_l(Num_ligne))
                            End With

                        Next

                        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_0
                            '-------------CALCUL DE A_L moyen
                            .A_l_moyen = 0
                            For Num_ligne = 0 To .Nb_lignes - 1
                                .A_l_moyen += .A_l(Num_ligne)
                            Next
                            .A_l_moyen /= .Nb_lignes

                            .indice_G_moyen = Index_G_Intercepts(.A_l_moyen)

                            'Le calcul mais est il fait
                            .Calcul_fait = True

                        End With
                    End With

                Case 45
                    With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_45
                        .Nb_lignes = Nb_ligne
                        .Indice_G = New Single(.Nb_lignes - 1) {}
                        .Lg_Lignes = New Single(.Nb_lignes - 1) {}
                        .A_l = New Single(.Nb_lignes - 1) {}
                        .Nb_intersect = New Single(.Nb_lignes - 1) {}
                        ecart_cr = Diam_q / Nb_ligne

                        For Num_ligne = 0 To Nb_ligne - 1

                            Nb_inter_x = 0
                            ' Position_Ligne is an Integer, so the offset is rounded. It runs from
                            ' about 0 to D across the grid.
                            Position_Ligne = (Num_ligne + (1 - Nb_ligne Mod 2) / 2) * ecart_cr

                            ' Every 45° line satisfies (y − Y) − (x − X) = D − 2·Position_Ligne.
                            ' It goes from the left or top edge of the square down-right to the
                            ' bottom or right edge. Lines are therefore 2·gap apart along x, or
                            ' gap·√2 apart perpendicular, and together they span both corners.
                            ' Example: D 600, P 75 runs from (X−300, Y+150) to (X−150, Y+300), a
                            ' length of 212.
                            If Position_Ligne < Demi_diam_q Then
                                X_cercle_gauche = X - Demi_diam_q
                                Y_cercle_haut = Y - Demi_diam_q - 2 * Position_Ligne + 2 * Demi_diam_q
                                X_cercle_droite = X - Demi_diam_q + 2 * Position_Ligne
                                Y_cercle_bas = Y - Demi_diam_q + 2 * Demi_diam_q
                            Else
                                X_cercle_gauche = X - Demi_diam_q + 2 * Position_Ligne - 2 * Demi_diam_q
                                Y_cercle_haut = Y - Demi_diam_q
                                X_cercle_droite = X - Demi_diam_q + 2 * Demi_diam_q
                                Y_cercle_bas = Y - Demi_diam_q + 4 * Demi_diam_q - 2 * Position_Ligne
                            End If

                            G.DrawLine(monpen, CInt(X_cercle_gauche / divideBy), CInt(Y_cercle_haut / divideBy), CInt(X_cercle_droite / divideBy), CInt(Y_cercle_bas / divideBy))
                            'ecriture du nombre d'intecepts sur l'image
                            For cr_x = X_cercle_gauche To X_cercle_droite - 1

                                X_int = cr_x
                                ' Each step moves one pixel right and one pixel down, matching the
                                ' slope of +1 in screen coordinates.
                                Y_int = Y_cercle_haut + (X_int - X_cercle_gauche)

                                ' On regarde si on dépasse sur les côtés de l'image.
                                If X_int > 0 And X_int < NbPiX_X - 1 Then
                                    If Y_int > 0 And Y_int < NbPix_Y - 1 Then
                                        intensite = X_int + (Y_int) * NbPiX_X
                                        ' The neighbour is the pixel diagonally down-right (+1
                                        ' column, +1 row), which is the next sample on this line.
                                        intensite_deux = intensite + 1 + (NbPiX_X)
                                        ' On trace le point rouge sur le cercle vert
                                        If Array_Image(intensite) >= 1 And (Array_Image(intensite_deux)) = 0 Then
                                            G.DrawEllipse(monpen_pts_vertes, CSng(CInt(X_int) / divideBy - taille_point / 2), CSng(CInt(Y_int) / divideBy - taille_point / 2), taille_point, taille_point)
                                            Nb_inter_x = Nb_inter_x + 1
                                        End If
                                    End If
                                End If

                            Next
                            G.DrawString(Nb_inter_x.ToString, FS_Intersepts, Brushes.DodgerBlue, New Point(X_int / divideBy, Y_int / divideBy))

                            '------------
                            'REMPLISSAGE DU TABLEAU
                            '------------
                            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_45
                                ' The Euclidean length of the clipped diagonal, which is shorter
                                ' near the corners of the square (2·P·√2 when P is below D/2).
                                .Lg_Lignes(Num_ligne) = Math.Sqrt(((X_cercle_droite - X_cercle_gauche) ^ 2) + ((Y_cercle_bas - Y_cercle_haut) ^ 2)) * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
                                .Nb_intersect(Num_ligne) = Nb_inter_x
                                ' Lines with zero or one intercept keep A_l and Indice_G at 0 from
                                ' the fresh arrays. They still count in the divisor of the mean
                                ' below: A_l values {0, 20, 20, 20} average to 15.
                                If .Nb_intersect(Num_ligne) > 1 Then
                                    .A_l(Num_ligne) = .Nb_intersect(Num_ligne) / .Lg_Lignes(Num_ligne) * 1000
                                    .Indice_G(Num_ligne) = Index_G_Intercepts(.A_l(Num_ligne))
                                End If
                            End With

                        Next

                        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_45
                            '-------------CALCUL DE A_L moyen
                            .A_l_moyen = 0
                            For Num_ligne = 0 To .Nb_lignes - 1
                                .A_l_moyen += .A_l(Num_ligne)
                            Next
                            ' The divisor is every line, including lines left at 0 above.
                            .A_l_moyen /= .Nb_lignes

                            .indice_G_moyen = Index_G_Intercepts(.A_l_moyen)

                            'Le calcul mais est il fait
                            .Calcul_fait = True

                        End With
                    End With

                Case 90
                    With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_90
                        .Nb_lignes = Nb_ligne
                        .Indice_G = New Single(.Nb_lignes - 1) {}
                        .Lg_Lignes = New Single(.Nb_lignes - 1) {}
                        .A_l = New Single(.Nb_lignes - 1) {}
                        .Nb_intersect = New Single(.Nb_lignes - 1) {}
                        ecart_cr = Diam_q / Nb_ligne

                        For Num_ligne = 0 To Nb_ligne - 1

                            Nb_inter_x = 0
                            X_cercle_gauche = X - Demi_diam_q + (Num_ligne + (1 - Nb_ligne Mod 2) / 2) * ecart_cr
                            Y_cercle_haut = Y - Demi_diam_q
                            X_cercle_droite = X_cercle_gauche
                            Y_cercle_bas = Y + Demi_diam_q

                            G.DrawLine(monpen, CInt(X_cercle_gauche / divideBy), CInt(Y_cercle_haut / divideBy), CInt(X_cercle_droite / divideBy), CInt(Y_cercle_bas / divideBy))
                            'ecriture du nombre d'intecepts sur l'image
                            For cr_y = 0 To Diam_q - 1

                                ' A vertical line: one sample per pixel downward, compared with
                                ' the pixel directly below (index + width).
                                X_int = X_cercle_gauche
                                Y_int = Y_cercle_haut + cr_y

                                ' On regarde si on dépasse sur les côtés de l'image.
                                If X_int > 0 And X_int < NbPiX_X Then
                                    If Y_int > 0 And Y_int < NbPix_Y - 1 Then
                                        intensite = X_int + (Y_int) * NbPiX_X
                                        intensite_deux = intensite + (NbPiX_X)
                                        ' On trace le point rouge sur le cercle vert
                                        If Array_Image(intensite) >= 1 And (Array_Image(intensite_deux)) = 0 Then
                                            G.DrawEllipse(monpen_pts_vertes, CSng(CInt(X_int) / divideBy - taille_point / 2), CSng(CInt(Y_int) / divideBy - taille_point / 2), taille_point, taille_point)
                                            Nb_inter_x = Nb_inter_x + 1
                                        End If
                                    End If
                                End If

                            Next
                            G.DrawString(Nb_inter_x.ToString, FS_Intersepts, Brushes.DodgerBlue, New Point(X_int / divideBy, Y_int / divideBy))

                            '------------
                            'REMPLISSAGE DU TABLEAU
                            '------------
                            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_90
                                .Lg_Lignes(Num_ligne) = Diam_q * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
                                .Nb_intersect(Num_ligne) = Nb_inter_x
                                .A_l(Num_ligne) = .Nb_intersect(Num_ligne) / .Lg_Lignes(Num_ligne) * 1000
                                .Indice_G(Num_ligne) = Index_G_Intercepts(.A_l(Num_ligne))
                            End With

                        Next

                        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_90
                            '-------------CALCUL DE A_L moyen
                            .A_l_moyen = 0
                            For Num_ligne = 0 To .Nb_lignes - 1
                                .A_l_moyen += .A_l(Num_ligne)
                            Next
                            .A_l_moyen /= .Nb_lignes

                            .indice_G_moyen = Index_G_Intercepts(.A_l_moyen)

                            'Le calcul mais est il fait
                            .Calcul_fait = True

                        End With
                    End With

                Case 135
                    With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_135
                        .Nb_lignes = Nb_ligne
                        .Indice_G = New Single(.Nb_lignes - 1) {}
                        .Lg_Lignes = New Single(.Nb_lignes - 1) {}
                        .A_l = New Single(.Nb_lignes - 1) {}
                        .Nb_intersect = New Single(.Nb_lignes - 1) {}
                        ecart_cr = Diam_q / Nb_ligne
                        For Num_ligne = 0 To Nb_ligne - 1

                            Nb_inter_x = 0
                            Position_Ligne = (Num_ligne + (1 - Nb_ligne Mod 2) / 2) * ecart_cr
                            ' Every 135° line satisfies (y − Y) + (x − X) = 2·Position_Ligne − D.
                            ' It goes up-right from the left or bottom edge to the top or right
                            ' edge.
                            If Position_Ligne < Demi_diam_q Then
                                X_cercle_gauche = X - Demi_diam_q
                                Y_cercle_haut = Y - Demi_diam_q + 2 * Position_Ligne
                                X_cercle_droite = X - Demi_diam_q + 2 * Position_Ligne
                                Y_cercle_bas = Y - Demi_diam_q
                            Else
                                X_cercle_gauche = X - Demi_diam_q + 2 * Position_Ligne - 2 * Demi_diam_q
                                Y_cercle_haut = Y - Demi_diam_q + 2 * Demi_diam_q
                                X_cercle_droite = X - Demi_diam_q + 2 * Demi_diam_q
                                Y_cercle_bas = Y - Demi_diam_q + 2 * Position_Ligne - 2 * Demi_diam_q
                            End If
                            G.DrawLine(monpen, CInt(X_cercle_gauche / divideBy), CInt(Y_cercle_haut / divideBy), CInt(X_cercle_droite / divideBy), CInt(Y_cercle_bas / divideBy))
                            'ecriture du nombre d'intecepts sur l'image
                            For cr_x = X_cercle_gauche To X_cercle_droite - 1

                                X_int = cr_x
                                ' Each step moves one pixel right and one pixel up, a slope of −1
                                ' in screen coordinates.
                                Y_int = Y_cercle_haut - (X_int - X_cercle_gauche)

                                ' On regarde si on dépasse sur les côtés de l'image.
                                If X_int > 0 And X_int < NbPiX_X - 1 Then
                                    If Y_int > 0 And Y_int < NbPix_Y Then
                                        intensite = X_int + (Y_int) * NbPiX_X
                                        ' The neighbour is the pixel diagonally up-right (+1
                                        ' column, −1 row).
                                        intensite_deux = intensite + 1 - (NbPiX_X)
                                        ' On trace le point rouge sur le cercle vert
                                        If Array_Image(intensite) >= 1 And (Array_Image(intensite_deux)) = 0 Then
                                            G.DrawEllipse(monpen_pts_vertes, CSng(CInt(X_int) / divideBy - taille_point / 2), CSng(CInt(Y_int) / divideBy - taille_point / 2), taille_point, taille_point)
                                            Nb_inter_x = Nb_inter_x + 1
                                        End If
                                    End If
                                End If

                            Next
                            G.DrawString(Nb_inter_x.ToString, FS_Intersepts, Brushes.DodgerBlue, New Point(X_int / divideBy, Y_int / divideBy))

                            '------------
                            'REMPLISSAGE DU TABLEAU
                            '------------
                            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_135
                                .Lg_Lignes(Num_ligne) = Math.Sqrt(((X_cercle_droite - X_cercle_gauche) ^ 2) + ((Y_cercle_bas - Y_cercle_haut) ^ 2)) * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
                                .Nb_intersect(Num_ligne) = Nb_inter_x
                                If .Nb_intersect(Num_ligne) > 1 Then
                                    .A_l(Num_ligne) = .Nb_intersect(Num_ligne) / .Lg_Lignes(Num_ligne) * 1000
                                    .Indice_G(Num_ligne) = Index_G_Intercepts(.A_l(Num_ligne))
                                End If
                            End With

                        Next

                        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_135
                            '-------------CALCUL DE A_L moyen
                            .A_l_moyen = 0
                            For Num_ligne = 0 To .Nb_lignes - 1
                                .A_l_moyen += .A_l(Num_ligne)
                            Next
                            .A_l_moyen /= .Nb_lignes

                            .indice_G_moyen = Index_G_Intercepts(.A_l_moyen)

                            'Le calcul mais est il fait
                            .Calcul_fait = True

                        End With
                    End With


            End Select
            monpen.Dispose()
            monpen_pts_vertes.Dispose()
            G.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' G = 6.6439·log10(A_l) − 3.2877. Because 6.6439·log10(2) ≈ 2.000, doubling A_l raises G by 2.
    ''' A_l 100 gives 10.0 and A_l 10 gives 3.36. A zero gives negative infinity and a negative
    ''' value gives NaN.
    ''' </summary>
    Private Function Index_G_Intercepts(ByRef Longueur As Single) As Single
        Dim INDEX_G As Single
        ' Calcul de l'indice de grosseur en fonction du longueur d'interception

        INDEX_G = 6.6439 * Math.Log10(Longueur) - 3.2877

        Return INDEX_G

    End Function

    ''' <summary>
    ''' Same formula as Index_G_Intercepts, but kept separately: a change to one does not reach the
    ''' other.
    ''' </summary>
    Private Function Index_G_Planimetrie(ByRef Longueur As Single) As Single

        Dim INDEX_G As Single
        ' Calcul de l'indice de grosseur en fonction du longueur d'interception

        INDEX_G = 6.6439 * Math.Log10(Longueur) - 3.2877

        Return INDEX_G

    End Function

    Private Function calcecartype(ByVal tab As Single(), ByVal arraysize As Integer) As statis
        Dim stats As statis
        Dim moyenne As Single = 0
        Dim variance As Single = 0
        Dim ecart As Single = 0
        Dim i%
        ' Reads tab(0) through tab(arraysize) inclusive, so tab needs at least arraysize + 1
        ' elements, and divides by that count, arraysize + 1. With arraysize 0 the mean is tab(0)
        ' and both variance and Ecartype are 0.
        For i = 0 To arraysize
            moyenne = moyenne + tab(i)
        Next
        If arraysize > 0 Then moyenne = moyenne / (arraysize + 1)
        For i = 0 To arraysize
            variance = variance + ((tab(i) - moyenne) ^ 2)
        Next
        If arraysize > 0 Then variance = variance / (arraysize + 1)
        ecart = Math.Sqrt(variance)
        stats.Moyenne = moyenne
        stats.Variance = variance
        stats.Ecartype = ecart
        Return stats
    End Function


#Region "Generation du PDF"
    ''' <summary>
    ''' Builds the whole report in Word: cover page, map, intercepts and planimetry, in that order
    ''' of calls, which sets the page order. It then exports it as a PDF.
    ''' </summary>
    Private Sub PDF_do_un_report()
        ' Créez un nouveau document Word
        word_doc = New Microsoft.Office.Interop.Word.Document

        ' Définir l'orientation de la page en mode portrait
        word_doc.PageSetup.Orientation = Microsoft.Office.Interop.Word.WdOrientation.wdOrientPortrait
        ' Word PageSetup margins are in points: 10 pt ≈ 3.5 mm and 25 pt ≈ 8.8 mm.
        word_doc.PageSetup.TopMargin = 10
        word_doc.PageSetup.BottomMargin = 10
        word_doc.PageSetup.LeftMargin = 25
        word_doc.PageSetup.RightMargin = 25

        'Pour redimentionner les pictures dans le PDF
        ratio_word = 1.3333334

        ladate = Date.Now.ToString("dd.MM.yyyy")


        '========================================================
        'SAUVEGARDE DU LOGO
        '========================================================
        My.Resources.logohenon_bleu_noir.Save(mypath & "\logo")

        '---------------------------------
        'BBBBBBBBBBB PAGE DE GARDE
        '---------------------------------
        PDF_page_de_garde()


        '--------------------------------
        'CCCCCCCCCCC LA CARTOGRAPHIE
        ajoute_une_page_carto(lo_OPTI.Les_Images(lo_OPTI.Current_Image))


        '--------------------------------
        'DDDDDDDDDDDDDD
        'LES INTERCEPTS
        ajoute_une_page_intercepts()

        '-------------------------------
        'EEEEEEEEE
        'PLANIMETRIE
        ajoute_une_page_planimetrie(lo_OPTI.Les_Images(lo_OPTI.Current_Image))


        '---------------------------------
        'FFFFFFF END DES ARTICLES
        '---------------------------------


        Dim reponse As DialogResult
        ' Boucle jusqu'à ce que le rapport soit correctement sauvegardé ou que l'utilisateur décide d'arrêter
        Dim i As Int32 = 0
        Dim reussi As Boolean = False

        While True
1234:
            ' 17 is Word's export-format value for PDF. The document is closed without saving once
            ' exported.
            Try
                ' Spécification du nom du fichier PDF dans un string
                fichier_pdf_report = DirName_TORVATRO & "\" & FileSansExt.Substring(0, FileSansExt.Length) & ".pdf"

                'Sauvegarde et fermeture du document
                word_doc.ExportAsFixedFormat(fichier_pdf_report, 17)
                reussi = True
                word_doc.Close(False)

            Catch ex As Exception
                ' At most five prompts, each Yes retrying the export, so there are up to six
                ' attempts. No, or any other answer, closes the document without retrying.
                If i < 5 Then
                    reponse = New MessageBox("A error occured during PDF writing" & vbCrLf &
                                          "The PDF document is perhaps open" & vbCrLf & "Please close it and try again.", True, True, "echec").ShowDialog

                    Select Case reponse
                        Case (System.Windows.Forms.DialogResult.Yes)
                            i = i + 1
                            Continue While
                        Case (System.Windows.Forms.DialogResult.No)
                            ' On ferme le document sans réessayer
                    End Select
                End If

                word_doc.Close(False)
            End Try

            Exit While
        End While
        If Not reussi Then Exit Sub

        ' Le rapport a été sauvegardé avec succès, demander à l'utilisateur s'il souhaite lire le rapport
        reponse = New MessageBox("The calculation Is successfully over" & vbCrLf &
                                      "Do you want To open the report ?", True, True, "succes").ShowDialog

        If reponse = System.Windows.Forms.DialogResult.Yes Then
            ' Lecture du rapport
            Process.Start(fichier_pdf_report)
        End If

        ' Si l'utilisateur a choisi d'arrêter, ne rien faire d'autre
        If reponse = System.Windows.Forms.DialogResult.No Then

        End If

    End Sub

#End Region 'GENERATION DU PDF
#Region "Les BOUTONS"

    ''' <summary>
    ''' Both report buttons produce the same full report, with the intercept and planimetry pages
    ''' included.
    ''' </summary>
    Private Sub Btn_Intercept_Add_Report_Click(sender As Object, e As EventArgs) Handles Btn_Intercept_Add_Report.Click
        PDF_do_un_report()

    End Sub

    Private Sub Btn_Planimetry_Add_Report_Click(sender As Object, e As EventArgs) Handles Btn_Planimetry_Add_Report.Click
        PDF_do_un_report()

    End Sub
#End Region 'des boutons report

    Private Sub Btn_Planimetry_Export_Grain_List_Click(sender As Object, e As EventArgs) Handles Btn_Planimetry_Export_Grain_List.Click
        Export_Grain_List()

    End Sub

#End Region


End Class
