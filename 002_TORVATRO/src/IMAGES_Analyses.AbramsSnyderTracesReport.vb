' Measures grain size on the current image by counting boundary crossings along test lines. The
' lines are either three concentric circles or a set of parallel lines at 0, 45, 90 or 135
' degrees, and both lines and crossings are drawn over PictureBox1. Both tracing routines first
' convert image_actuelle into the shared Array_Image and refresh NbPiX_X and NbPix_Y. They then
' store per-line lengths, counts, crossings per length and a logarithmic index into the current
' entry of lo_OPTI.Les_Images, and finish with a mean and Calcul_fait. A report routine builds a
' Word document page by page, exports it to PDF with retry prompts and offers to open it.
Imports TORVATRO.ModulepublicDeclarations
Imports TORVATRO.mesures_carto
Imports TORVATRO.ModuleUtils

Partial Public Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts crossings on three concentric circles around the NUD centre, with radii in the ratio
    ''' 3:2:1, and fills Intercepts_Abrams with one entry per circle plus their mean. init_image
    ''' only decides whether the base image is redrawn first; the routine never assigns it. Drawing
    ''' goes through CreateGraphics on PictureBox1 and is scaled down by divideBy, so it is not kept
    ''' when the control repaints.
    ''' </summary>
    Private Sub Trace_Intercepts_Abrams(ByRef init_image As Boolean)
        Dim rayon, xc, yc As Single
        Dim xp, yp, xp_, yp_ As Integer
        'this sub is not interacting with the main image
        'it draws on a local graphic set on a picturebox sitting on the form
        'the form is used as a new window with full size image
        Dim g As Graphics
        Dim stylo As Pen
        Dim stylo_intersept As Pen
        Dim nb_inter As Integer
        Dim taille_intersept As Integer
        Dim nb_points As Integer
        Dim index_pixel_1, index_pixel_2 As Long

        ' Without an image there is nothing to convert or scan, so nothing is drawn and the stored
        ' results stay as they were.
        If image_actuelle Is Nothing Then Exit Sub
        If init_image = True Then
            'check you do not have to redraw this image => only the first time you enter the routine
            'the carto is redrawn from scratch and reloaded in lo_OPTI object->later...
            redraw(image_actuelle)

            ' Lets pending window messages, including the paint of the redrawn image, run before
            ' the overlay is drawn, because drawing made through CreateGraphics is lost on any
            ' later repaint.
            Application.DoEvents()
        End If

        'these is a waste of time later...
        'but could be usefull for the smart ones <-
        'to be streched
        rayon = CSng(NUD_Intercepts_Diameter.Value) / 2 * 2 / 3
        ' The radius just computed is two thirds of half the diameter setting, so a diameter of
        ' 900 pixels gives circle radii of 300, 200 and 100. Centre and radius stay in image
        ' pixels; only the drawing calls divide them by divideBy.
        xc = NUD_Intercepts_X_center.Value
        yc = NUD_Intercepts_Y_center.Value

        'define a graphic and a pen to draw the circle
        g = PictureBox1.CreateGraphics
        ' Test lines use a 3-pixel blue pen and crossings a separate orange-red pen; both pens and
        ' the Graphics are disposed after the third circle.
        stylo = New Pen(Color.DodgerBlue, 3)
        'draw the circle
        g.DrawEllipse(stylo, CSng((xc - rayon) / divideBy), CSng((yc - rayon) / divideBy), CSng(2 * rayon / divideBy), CSng(2 * rayon / divideBy))

        'define a pen to draw the intesept
        stylo_intersept = New Pen(Color.OrangeRed, 3)

        'the try to determine the expected accuracyin taking half of the pixel size
        'this is not so easy actually with comparison of length
        'so take the easy way

        'get the pixels into an array
        Dim imageToArray = New Accord.Imaging.Converters.ImageToArray(0.0, 255.0)
        ' The indexing below reads Array_Image as one value per pixel, row by row as x + y *
        ' width, scaled to 0–255, so matrix pixels read 0 and any other value counts as material.
        imageToArray.Convert(image_actuelle, Array_Image)

        ' These shared fields drive every bound check below, so they are refreshed from the image
        ' that was just converted.
        NbPiX_X = image_actuelle.Width
        NbPix_Y = image_actuelle.Height

        'now count the intercepts
        nb_inter = 0
        'calculate the step between points to get nb_points
        '2*pi/720=0,5 deg => arc = 4,36 pixels
        'for a 4 µm on the actual camera at X1000 meaning 0,2 pixel on the screen
        'for absolute precision we need 0,2 pixel so 2 times the nb of points
        'but it's a 11 times waste of time for the same result at the end
        'so for speed we will allow 1/2 pixel deviation for each point
        'to detect the intercepts, we take values:
        ' - 255 for white (material)
        ' - 0 for black (matrix)
        'we scann through the abrams circle by "nb_points" position

        'circle 1:4.5cm=1/3 or half of the screen width for an objective x 5 with 12 of digital zoom

        '***********************************************************************
        '****************CIRCLE 1 : 4.5cm => 2 ,91 mm************************
        '***********************************************************************
        taille_intersept = 4

        Dim i As Integer
        ' The three circle loops are written out one after another, so this constant only sizes
        ' the result arrays and the final average.
        Const nb_cercles As Integer = 3

        ' ReDim without Preserve discards this image's previous results and zero-fills all three
        ' slots before any circle is scanned.
        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams
            .Nb_lignes = nb_cercles
            ReDim .Indice_G(0 To .Nb_lignes - 1)
            ReDim .Lg_Lignes(0 To .Nb_lignes - 1)
            ReDim .A_l(0 To .Nb_lignes - 1)
            ReDim .Nb_intersect(0 To .Nb_lignes - 1)
        End With

        ' 720 points put one sample every 0.5 degree; on a 300-pixel radius that is about 2.6
        ' pixels of arc between samples.
        nb_points = 720

        ' Each pass compares point i with point i + 1 for i from 0 to 718, so 719 consecutive
        ' pairs are tested and the pair from point 719 back to point 0 is not.
        For i = 0 To nb_points - 1 - 1

            ' Assigning the Double result to an Integer rounds it to the nearest pixel (half to
            ' even), so neighbouring samples can land on the same pixel on small circles.
            xp = rayon * Math.Cos(2 * Math.PI / nb_points * i) + xc
            yp = rayon * Math.Sin(2 * Math.PI / nb_points * i) + yc

            xp_ = rayon * Math.Cos(2 * Math.PI / nb_points * (i + 1)) + xc
            yp_ = rayon * Math.Sin(2 * Math.PI / nb_points * (i + 1)) + yc

            ' Both points of the pair must lie strictly inside the image, which also excludes
            ' column 0 and row 0; pairs that leave the frame are skipped and not counted.
            If xp > 0 AndAlso xp < NbPiX_X AndAlso yp > 0 AndAlso yp < NbPix_Y AndAlso xp_ > 0 AndAlso xp_ < NbPiX_X AndAlso yp_ > 0 AndAlso yp_ < NbPix_Y Then
                index_pixel_1 = xp + yp * NbPiX_X
                index_pixel_2 = xp_ + yp_ * NbPiX_X

                ' A crossing counts only on a material-to-matrix step (value ≥ 1, then 0) in the
                ' direction of travel round the circle, so each exit from material adds one and
                ' the reverse step adds nothing.
                If Array_Image(index_pixel_1) >= 1 And Array_Image(index_pixel_2) = 0 Then
                    ' The 4-pixel marker is centred on the first point of the pair, in screen
                    ' coordinates.
                    g.DrawEllipse(stylo_intersept, CSng(xp / divideBy - taille_intersept / 2), CSng(yp / divideBy - taille_intersept / 2), taille_intersept, taille_intersept)
                    nb_inter = nb_inter + 1
                End If
            End If

        Next
        ' xp and yp still hold the last sampled point, so the count is printed on the circle just
        ' before its starting angle.
        g.DrawString(nb_inter.ToString, FS_Intersepts, Brushes.DodgerBlue, New Point(xp / divideBy, yp / divideBy))

        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams
            ' The test length is the full circumference converted with the objective's
            ' Taille_Pixel_X, even when part of the circle lay outside the image and was not
            ' sampled.
            .Lg_Lignes(0) = 2 * Math.PI * rayon * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
            .Nb_intersect(0) = nb_inter
            ' Crossings per unit length scaled by 1000: 60 crossings on a length of 1500 gives 40.
            .A_l(0) = .Nb_intersect(0) / .Lg_Lignes(0) * 1000
            ' A density of 40 gives 6.6439 × log10(40) − 3.2877 ≈ 7.36.
            .Indice_G(0) = Index_G_Intercepts(.A_l(0))
        End With

        '***********************************************************************
        '****************CIRCLE 2 : 3.0cm => 1,94 mm************************
        '***********************************************************************
        rayon = rayon * 2 / 3
        ' The second circle keeps the centre and takes two thirds of the first radius, e.g. 300
        ' becomes 200 pixels.
        g.DrawEllipse(stylo, CSng((xc - rayon) / divideBy), CSng((yc - rayon) / divideBy), CSng(2 * rayon / divideBy), CSng(2 * rayon / divideBy))


        nb_points = 720

        ' The counter is reset so each circle's count stays separate; nb_points stays 720, so
        ' smaller circles are sampled more densely along their arc.
        nb_inter = 0
        For i = 0 To nb_points - 1 - 1

            xp = rayon * Math.Cos(2 * Math.PI / nb_points * i) + xc
            yp = rayon * Math.Sin(2 * Math.PI / nb_points * i) + yc

            xp_ = rayon * Math.Cos(2 * Math.PI / nb_points * (i + 1)) + xc
            yp_ = rayon * Math.Sin(2 * Math.PI / nb_points * (i + 1)) + yc

            If xp > 0 AndAlso xp < NbPiX_X AndAlso yp > 0 AndAlso yp < NbPix_Y AndAlso xp_ > 0 AndAlso xp_ < NbPiX_X AndAlso yp_ > 0 AndAlso yp_ < NbPix_Y Then
                index_pixel_1 = xp + yp * NbPiX_X
                index_pixel_2 = xp_ + yp_ * NbPiX_X
                If Array_Image(index_pixel_1) >= 1 And Array_Image(index_pixel_2) = 0 Then
                    g.DrawEllipse(stylo_intersept, CSng(xp / divideBy - taille_intersept / 2), CSng(yp / divideBy - taille_intersept / 2), taille_intersept, taille_intersept)
                    nb_inter = nb_inter + 1
                End If
            End If

        Next
        g.DrawString(nb_inter.ToString, FS_Intersepts, Brushes.DodgerBlue, New Point(xp / divideBy, yp / divideBy))
        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams
            ' Slot 1 holds the middle circle, with its length taken from the reduced radius.
            .Lg_Lignes(1) = 2 * Math.PI * rayon * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
            .Nb_intersect(1) = nb_inter
            .A_l(1) = .Nb_intersect(1) / .Lg_Lignes(1) * 1000
            .Indice_G(1) = Index_G_Intercepts(.A_l(1))
        End With
        '***********************************************************************
        '****************CIRCLE 3 : 1.5cm => 0,970 mm************************
        '***********************************************************************
        rayon = rayon / 2
        ' The inner circle takes half the second radius, one third of the first: 200 becomes 100
        ' pixels.
        g.DrawEllipse(stylo, CSng((xc - rayon) / divideBy), CSng((yc - rayon) / divideBy), CSng(2 * rayon / divideBy), CSng(2 * rayon / divideBy))


        nb_points = 720

        nb_inter = 0
        For i = 0 To nb_points - 1 - 1

            xp = rayon * Math.Cos(2 * Math.PI / nb_points * i) + xc
            yp = rayon * Math.Sin(2 * Math.PI / nb_points * i) + yc

            xp_ = rayon * Math.Cos(2 * Math.PI / nb_points * (i + 1)) + xc
            yp_ = rayon * Math.Sin(2 * Math.PI / nb_points * (i + 1)) + yc

            If xp > 0 AndAlso xp < NbPiX_X AndAlso yp > 0 AndAlso yp < NbPix_Y AndAlso xp_ > 0 AndAlso xp_ < NbPiX_X AndAlso yp_ > 0 AndAlso yp_ < NbPix_Y Then
                index_pixel_1 = xp + yp * NbPiX_X
                index_pixel_2 = xp_ + yp_ * NbPiX_X
                If Array_Image(index_pixel_1) >= 1 And Array_Image(index_pixel_2) = 0 Then
                    g.DrawEllipse(stylo_intersept, CSng(xp / divideBy - taille_intersept / 2), CSng(yp / divideBy - taille_intersept / 2), taille_intersept, taille_intersept)
                    nb_inter = nb_inter + 1
                End If
            End If

        Next
        g.DrawString(nb_inter.ToString, FS_Intersepts, Brushes.DodgerBlue, New Point(xp / divideBy, yp / divideBy))
        ' Pens and the Graphics are released after the last drawing and before the final results
        ' are written.
        stylo.Dispose()
        stylo_intersept.Dispose()
        g.Dispose()
        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams
            .Lg_Lignes(2) = 2 * Math.PI * rayon * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
            .Nb_intersect(2) = nb_inter
            .A_l(2) = .Nb_intersect(2) / .Lg_Lignes(2) * 1000
            .Indice_G(2) = Index_G_Intercepts(.A_l(2))
            ' The mean averages the three densities. The mean index is then computed from that
            ' averaged density rather than by averaging the three indices, and the two differ
            ' because the index is logarithmic.
            .A_l_moyen = 0
            For ii As Integer = 0 To .Nb_lignes - 1
                .A_l_moyen += .A_l(ii)
            Next
            .A_l_moyen = .A_l_moyen / .Nb_lignes
            .indice_G_moyen = Index_G_Intercepts(.A_l_moyen)
            ' Calcul_fait marks this result set as filled in.
            .Calcul_fait = True
        End With

    End Sub

    ''' <summary>
    ''' Draws nb_lignes parallel test lines inside a square of side DIAMETRE around the NUD centre,
    ''' in the direction given by Angle, and stores per-line results in the matching
    ''' Intercepts_Snyder record. Only 0, 45, 90 and 135 are handled; any other value converts the
    ''' image but draws and stores nothing.
    ''' </summary>
    Private Sub Trace_Intercepts_Snyder_Graff(ByRef Angle As Integer)

        Dim DIAMETRE As Single
        Dim rayon, xc, yc As Single
        Dim nb_p As Integer
        Dim imin, imax, jmin, jmax As Single
        Dim nb_intersepts_horizontaux As Integer
        Dim gauche, haut, droite, bas As Single
        Dim i, j As Integer
        Dim k As Single
        Dim ii As Integer
        Dim nb_lignes As Integer
        Dim g As Graphics
        Dim stylo_carte As Pen
        Dim stylo_intersept As Pen
        Dim taille_intersept As Integer
        Dim indice As Long
        If image_actuelle Is Nothing Then Exit Sub


        ' Unlike the circles, the full diameter setting is used here, so the half side of the
        ' square equals rayon.
        DIAMETRE = NUD_Intercepts_Diameter.Value
        rayon = DIAMETRE / 2
        xc = NUD_Intercepts_X_center.Value
        yc = NUD_Intercepts_Y_center.Value
        nb_lignes = NUD_Intercepts_Snyder_Nb_ligne.Value

        ' Line spacing in pixels, rounded to Integer: a diameter of 1000 with 3 lines gives 333.
        ' Each case recomputes the same value.
        nb_p = DIAMETRE / nb_lignes

        g = PictureBox1.CreateGraphics

        stylo_carte = New Pen(Color.DodgerBlue, 3)
        stylo_intersept = New Pen(Color.OrangeRed, 3)

        ' Each call reconverts the image, so Array_Image and the pixel sizes match image_actuelle
        ' at scan time.
        Dim imageToArray = New Accord.Imaging.Converters.ImageToArray(0.0, 255.0)
        imageToArray.Convert(image_actuelle, Array_Image)

        NbPiX_X = image_actuelle.Width
        NbPix_Y = image_actuelle.Height

        taille_intersept = 4
        Select Case Angle
            Case 0
                With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_0
                    ' ReDim zero-fills one slot per line and erases this angle's previous results.
                    .Nb_lignes = nb_lignes
                    ReDim .Indice_G(0 To .Nb_lignes - 1)
                    ReDim .Lg_Lignes(0 To .Nb_lignes - 1)
                    ReDim .A_l(0 To .Nb_lignes - 1)
                    ReDim .Nb_intersect(0 To .Nb_lignes - 1)

                    nb_p = DIAMETRE / nb_lignes
                    For ii = 0 To nb_lignes - 1
                        nb_intersepts_horizontaux = 0
                        'les bords horizontaux
                        'la ligne de scan passe par le centre du rectangle dont le pixel en haut à gauche a pour coord (imin, jmin)
                        imin = xc - rayon
                        ' The term (1 − nb_lignes Mod 2) / 2 is 0.5 for an even count and 0 for an
                        ' odd one. With diameter 600 and 4 lines (spacing 150) the rows lie 75,
                        ' 225, 375 and 525 pixels below the top of the square. With 3 lines
                        ' (spacing 200) they lie at 0, 200 and 400, the first on the top edge.
                        jmin = yc - rayon + (ii + (1 - nb_lignes Mod 2) / 2) * nb_p
                        imax = xc + rayon
                        jmax = jmin
                        g.DrawLine(stylo_carte, CSng(imin / divideBy), CSng(jmin / divideBy), CSng(imax / divideBy), CSng(jmax / divideBy))
                        'scan

                        For k = 0 To DIAMETRE - 1 - 1
                            ' k runs from 0 to DIAMETRE − 2, and i and j are rounded to whole
                            ' pixels when they are assigned.
                            i = imin + k
                            j = jmin
                            'un intercept doit avoir un matériau à gauche qu'on vérifie à partir du pixel précédent et un noir à droite repéré par le pixel suivant
                            If i > 0 AndAlso i < NbPiX_X - 1 AndAlso j > 0 AndAlso j < NbPix_Y Then
                                ' The check above uses i < NbPiX_X − 1, which keeps the right-hand
                                ' neighbour at indice + 1 on the same row.
                                indice = i + j * NbPiX_X
                                ' Same rule as the circles: material here and matrix in the next
                                ' pixel to the right counts one crossing, so only left-to-right
                                ' exits from material are counted.
                                If Array_Image(indice) >= 1 And Array_Image(indice + 1) = 0 Then
                                    g.DrawEllipse(stylo_intersept, CSng(i / divideBy - taille_intersept / 2), CSng(j / divideBy - taille_intersept / 2), taille_intersept, taille_intersept)
                                    nb_intersepts_horizontaux += 1
                                End If
                            End If
                        Next
                        ' i and j keep their last scanned values, so the count is printed at the
                        ' right end of the line.
                        g.DrawString(nb_intersepts_horizontaux.ToString, FS_Intersepts, Brushes.DodgerBlue, New Point(i / divideBy, j / divideBy))
                        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_0
                            ' Horizontal lines all get the nominal length DIAMETRE, whether or not
                            ' part of the line lay outside the image.
                            .Lg_Lignes(ii) = DIAMETRE * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
                            .Nb_intersect(ii) = nb_intersepts_horizontaux
                            .A_l(ii) = .Nb_intersect(ii) / .Lg_Lignes(ii) * 1000
                            .Indice_G(ii) = Index_G_Intercepts(.A_l(ii))
                        End With
                    Next
                    With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_0
                        .A_l_moyen = 0
                        For ij As Integer = 0 To .Nb_lignes - 1
                            .A_l_moyen += .A_l(ij)
                        Next
                        ' The mean divides by every line, so lines with no crossings pull it down.
                        .A_l_moyen = .A_l_moyen / .Nb_lignes
                        .indice_G_moyen = Index_G_Intercepts(.A_l_moyen)
                        .Calcul_fait = True
                    End With
                End With
            Case 45
                With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_45
                    .Nb_lignes = nb_lignes
                    ReDim .Indice_G(0 To .Nb_lignes - 1)
                    ReDim .Lg_Lignes(0 To .Nb_lignes - 1)
                    ReDim .A_l(0 To .Nb_lignes - 1)
                    ReDim .Nb_intersect(0 To .Nb_lignes - 1)
                    'long des lignes qui composent la grille
                    nb_p = DIAMETRE / nb_lignes
                    For ii = 0 To nb_lignes - 1
                        nb_intersepts_horizontaux = 0
                        ' Here i first holds the line's offset along the side of the square, with
                        ' the same even/odd centring as the horizontal case. The scan loop below
                        ' then reuses i as the column, and the label uses its final value.
                        i = (ii + (1 - nb_lignes Mod 2) / 2) * nb_p
                        ' Offsets below rayon start on the left edge, higher as the offset grows,
                        ' and run down-right to the bottom edge; larger offsets start on the top
                        ' edge and run to the right edge. With rayon 300, offset 200 gives
                        ' (xc−300, yc−100) to (xc+100, yc+300), and offset 400 gives (xc−100,
                        ' yc−300) to (xc+300, yc+100).
                        If i < rayon Then
                            imin = xc - rayon
                            jmin = yc - rayon - 2 * i + 2 * rayon
                            imax = xc - rayon + 2 * i
                            jmax = yc - rayon + 2 * rayon
                        Else
                            imin = xc - rayon + 2 * i - 2 * rayon
                            jmin = yc - rayon
                            imax = xc - rayon + 2 * rayon
                            jmax = yc - rayon + 4 * rayon - 2 * i
                        End If
                        g.DrawLine(stylo_carte, CSng(imin / divideBy), CSng(jmin / divideBy), CSng(imax / divideBy), CSng(jmax / divideBy))
                        'scan
                        For i = imin To imax - 1
                            ' j advances one row per column, so each step moves one pixel
                            ' diagonally down-right.
                            j = jmin + (i - imin)

                            'un intercept doit avoir un matériau à gauche qu'on vérifie à partir du pixel précédent
                            'et un noir à droite repéré par le pixel suivant
                            'le pixel de droite est à la diagonale du pixel de gauche
                            If i > 0 AndAlso i < NbPiX_X - 1 AndAlso j > 0 AndAlso j < NbPix_Y - 1 Then
                                ' The bounds above (i < NbPiX_X − 1, j < NbPix_Y − 1) keep the
                                ' diagonal neighbour at indice + 1 + NbPiX_X inside the array.
                                indice = i + j * NbPiX_X
                                'diagonale donc rajouter 1 pixel => NbPix_X+1
                                If Array_Image(indice) >= 1 And Array_Image(indice + 1 + NbPiX_X) = 0 Then
                                    g.DrawEllipse(stylo_intersept, CSng(i / divideBy - taille_intersept / 2), CSng(j / divideBy - taille_intersept / 2), taille_intersept, taille_intersept)
                                    nb_intersepts_horizontaux += 1
                                End If
                            End If
                        Next
                        ' The label goes at the lower-right end, where the scan stopped.
                        g.DrawString(nb_intersepts_horizontaux.ToString, FS_Intersepts, Brushes.DodgerBlue, New Point(i / divideBy, j / divideBy))
                        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_45
                            ' The stored length is the Euclidean length of the drawn line: 400
                            ' columns by 400 rows gives about 565.7 pixels before conversion with
                            ' Taille_Pixel_X.
                            .Lg_Lignes(ii) = Math.Sqrt((imax - imin) ^ 2 + (jmax - jmin) ^ 2) * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
                            .Nb_intersect(ii) = nb_intersepts_horizontaux
                            '478 mm sur cette ligne et 12cm2=120mm2 (zoom 24 et Objectif x1 sur capteur camera 2000 ccd)
                            '120/0,478^2 comme dans le cas Abrams
                            If .Nb_intersect(ii) > 1 Then
                                ' Only lines with at least two crossings get a density and an
                                ' index; lines with 0 or 1 keep the zero set by ReDim, and that
                                ' zero still enters the mean. With an odd count the first offset
                                ' is 0, which gives a zero-length line that is never scanned.
                                .A_l(ii) = .Nb_intersect(ii) / .Lg_Lignes(ii) * 1000
                                .Indice_G(ii) = Index_G_Intercepts(.A_l(ii))
                            End If
                        End With
                    Next
                    With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_45
                        .A_l_moyen = 0
                        For ij As Integer = 0 To .Nb_lignes - 1
                            .A_l_moyen += .A_l(ij)
                        Next
                        .A_l_moyen = .A_l_moyen / .Nb_lignes
                        .indice_G_moyen = Index_G_Intercepts(.A_l_moyen)
                        .Calcul_fait = True

                    End With

                End With
            Case 90
                With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_90
                    .Nb_lignes = nb_lignes
                    ReDim .Indice_G(0 To .Nb_lignes - 1)
                    ReDim .Lg_Lignes(0 To .Nb_lignes - 1)
                    ReDim .A_l(0 To .Nb_lignes - 1)
                    ReDim .Nb_intersect(0 To .Nb_lignes - 1)
                    'long des lignes qui composent la grille
                    nb_p = DIAMETRE / nb_lignes
                    For ii = 0 To nb_lignes - 1
                        nb_intersepts_horizontaux = 0
                        ' Columns use the same centring as the rows of the 0-degree case, measured
                        ' from the left edge of the square.
                        gauche = xc - rayon + (ii + (1 - nb_lignes Mod 2) / 2) * nb_p
                        haut = yc - rayon
                        droite = gauche
                        bas = yc + rayon
                        'bords haut et bas
                        g.DrawLine(stylo_carte, CSng(gauche / divideBy), CSng(haut / divideBy), CSng(droite / divideBy), CSng(bas / divideBy))
                        'scan
                        For k = 0 To DIAMETRE - 1 - 1
                            ' Each step moves one row down the fixed column gauche.
                            i = gauche
                            j = haut + k
                            'un intercept doit avoir un matériau à gauche qu'on vérifie à partir du pixel précédent et un noir à droite repéré par le pixel suivant
                            If i > 0 AndAlso i < NbPiX_X AndAlso j > 0 AndAlso j < NbPix_Y - 1 Then
                                ' The check above uses j < NbPix_Y − 1, which keeps the pixel
                                ' below, at indice + NbPiX_X, inside the array; here a crossing is
                                ' material followed by matrix going downward.
                                indice = i + j * NbPiX_X
                                If Array_Image(indice) >= 1 And Array_Image(indice + NbPiX_X) = 0 Then
                                    g.DrawEllipse(stylo_intersept, CSng(i / divideBy - taille_intersept / 2), CSng(j / divideBy - taille_intersept / 2), taille_intersept, taille_intersept)
                                    nb_intersepts_horizontaux += 1
                                End If
                            End If
                        Next
                        g.DrawString(nb_intersepts_horizontaux.ToString, FS_Intersepts, Brushes.DodgerBlue, New Point(i / divideBy, j / divideBy))
                        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_90
                            ' Vertical lines, like horizontal ones, take the nominal length
                            ' DIAMETRE.
                            .Lg_Lignes(ii) = DIAMETRE * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
                            .Nb_intersect(ii) = nb_intersepts_horizontaux
                            .A_l(ii) = .Nb_intersect(ii) / .Lg_Lignes(ii) * 1000
                            .Indice_G(ii) = Index_G_Intercepts(.A_l(ii))
                        End With
                    Next
                    With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_90
                        .A_l_moyen = 0
                        For ij As Integer = 0 To .Nb_lignes - 1
                            .A_l_moyen += .A_l(ij)
                        Next
                        .A_l_moyen = .A_l_moyen / .Nb_lignes
                        .indice_G_moyen = Index_G_Intercepts(.A_l_moyen)
                        .Calcul_fait = True
                    End With

                End With

            Case 135
                With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_135
                    .Nb_lignes = nb_lignes
                    ReDim .Indice_G(0 To .Nb_lignes - 1)
                    ReDim .Lg_Lignes(0 To .Nb_lignes - 1)
                    ReDim .A_l(0 To .Nb_lignes - 1)
                    ReDim .Nb_intersect(0 To .Nb_lignes - 1)
                    'long des lignes qui composent la grille
                    nb_p = DIAMETRE / nb_lignes
                    For ii = 0 To nb_lignes - 1
                        nb_intersepts_horizontaux = 0
                        ' Offsets are the same as in the 45-degree case, but the lines are
                        ' mirrored vertically so that they rise to the right.
                        i = (ii + (1 - nb_lignes Mod 2) / 2) * nb_p
                        If i < rayon Then
                            imin = xc - rayon
                            ' Offsets below rayon start on the left edge, lower as the offset
                            ' grows, and end on the top edge: with rayon 300, offset 200 gives
                            ' (xc−300, yc+100) to (xc+100, yc−300).
                            jmin = yc - rayon + 2 * i
                            imax = xc - rayon + 2 * i
                            jmax = yc - rayon
                        Else
                            ' Larger offsets start on the bottom edge and end on the right edge:
                            ' offset 400 gives (xc−100, yc+300) to (xc+300, yc−100).
                            imin = xc - rayon + 2 * i - 2 * rayon
                            jmin = yc - rayon + 2 * rayon
                            imax = xc - rayon + 2 * rayon
                            jmax = yc - rayon + 2 * i - 2 * rayon
                        End If
                        g.DrawLine(stylo_carte, CSng(imin / divideBy), CSng(jmin / divideBy), CSng(imax / divideBy), CSng(jmax / divideBy))
                        'scan
                        For i = imin To imax - 1
                            'un intercept doit avoir un matériau à gauche qu'on vérifie à partir du pixel précédent et un noir à droite repéré par le pixel suivant
                            'le pixel de droite est à la diagonale du pixel de gauche (a 135°)
                            'et distant donc de 1 pixel + 1 ligne (un peu suppérieure) => 1 pixel = NbPix_X
                            j = jmin - (i - imin)

                            ' j decreases along the scan, and j > 0 keeps the row above available
                            ' for the neighbour at indice + 1 − NbPiX_X, one column right and one
                            ' row up.
                            If i > 0 AndAlso i < NbPiX_X - 1 AndAlso j > 0 AndAlso j < NbPix_Y Then
                                indice = i + j * NbPiX_X
                                'diagonale au dessous donc retirer 1 pixel
                                If Array_Image(indice) >= 1 And Array_Image(indice + 1 - NbPiX_X) = 0 Then
                                    g.DrawEllipse(stylo_intersept, CSng(i / divideBy - taille_intersept / 2), CSng(j / divideBy - taille_intersept / 2), taille_intersept, taille_intersept)
                                    nb_intersepts_horizontaux += 1
                                End If
                            End If
                        Next
                        g.DrawString(nb_intersepts_horizontaux.ToString, FS_Intersepts, Brushes.DodgerBlue, New Point(i / divideBy, j / divideBy))
                        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_135
                            ' Euclidean length of the drawn line; the guard below treats counts of
                            ' 0 and 1 as in the 45-degree case.
                            .Lg_Lignes(ii) = Math.Sqrt((imax - imin) ^ 2 + (jmax - jmin) ^ 2) * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
                            .Nb_intersect(ii) = nb_intersepts_horizontaux
                            If .Nb_intersect(ii) > 1 Then
                                .A_l(ii) = .Nb_intersect(ii) / .Lg_Lignes(ii) * 1000
                                .Indice_G(ii) = Index_G_Intercepts(.A_l(ii))
                            End If
                        End With
                    Next
                    With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_135
                        .A_l_moyen = 0
                        For ij As Integer = 0 To .Nb_lignes - 1
                            .A_l_moyen += .A_l(ij)
                        Next
                        .A_l_moyen = .A_l_moyen / .Nb_lignes
                        .indice_G_moyen = Index_G_Intercepts(.A_l_moyen)
                        .Calcul_fait = True
                    End With
                End With

        End Select
        ' Pens and the Graphics are released for every Angle, including values that match no case.
        stylo_carte.Dispose()
        stylo_intersept.Dispose()
        g.Dispose()
    End Sub

    ''' <summary>
    ''' Maps a crossing density to a logarithmic index. Each doubling of Longueur adds about 2.0
    ''' (6.6439 × log10 2), and a density of 100 gives about 10.0. Longueur must be positive for a
    ''' finite result.
    ''' </summary>
    Private Function Index_G_Intercepts(ByRef Longueur As Single) As Single
        Index_G_Intercepts = 6.6439 * Math.Log10(Longueur) - 3.2877
    End Function

    ''' <summary>
    ''' Uses the same coefficients as Index_G_Intercepts, so both give the same index for the same
    ''' value.
    ''' </summary>
    Private Function Index_G_Planimetrie(ByRef Longueur As Single) As Single
        Index_G_Planimetrie = 6.6439 * Math.Log10(Longueur) - 3.2877
    End Function

    ''' <summary>
    ''' Returns the mean, variance and standard deviation of tab(0) through tab(arraysize), where
    ''' arraysize is the last index rather than the count. For {2, 4, 6} with arraysize 2, the mean
    ''' is 12 / 3 = 4, the variance (4 + 0 + 4) / 2 = 4 and the deviation 2.
    ''' </summary>
    Private Function calcecartype(ByVal tab() As Single, ByVal arraysize As Integer) As statis
        Dim i As Integer
        Dim moyenne, var, ecart As Single
        moyenne = 0
        var = 0
        ecart = 0
        For i = 0 To arraysize
            moyenne += tab(i)
        Next
        ' The mean divides by the element count; with one element (arraysize 0) the sum already is
        ' the mean.
        If arraysize > 0 Then moyenne /= (arraysize + 1)

        For i = 0 To arraysize
            var = var + (tab(i) - moyenne) ^ 2
        Next
        ' The variance divides by the count minus one; with one element it stays 0.
        If arraysize > 0 Then var = var / arraysize
        ecart = Math.Sqrt(var)
        Dim res_statis As statis
        res_statis.Moyenne = moyenne
        res_statis.Variance = var
        res_statis.Ecartype = ecart
        calcecartype = res_statis
    End Function
    ''' <summary>
    ''' Builds the report as a new Word document, appends the pages for the current image in a fixed
    ''' order and exports the result to PDF in DirName_TORVATRO. word_doc, ratio_word, ladate and
    ''' fichier_pdf_report are form fields that are set here before the page routines run.
    ''' </summary>
    Private Sub PDF_do_un_report()
        word_doc = New Microsoft.Office.Interop.Word.Document
        word_doc.PageSetup.Orientation = Microsoft.Office.Interop.Word.WdOrientation.wdOrientPortrait
        ' Word page margins are given in points.
        word_doc.PageSetup.TopMargin = 10
        word_doc.PageSetup.BottomMargin = 10
        word_doc.PageSetup.LeftMargin = 25
        word_doc.PageSetup.RightMargin = 25
        ratio_word = 4.0 / 3.0

        ' ladate is a day.month.year string, set before any page is built.
        ladate = Date.Now.ToString("dd.MM.yyyy")
        'copies le logo Veldetro sous le dossier report afin d'être reconnu par word
        My.Resources.logohenon_bleu_noir.Save(mypath & "\logo")
        ' Pages are appended in this order: cover, map, intercepts, planimetry; the map and
        ' planimetry pages receive the current image entry.
        PDF_page_de_garde()
        ajoute_une_page_carto(lo_OPTI.Les_Images(lo_OPTI.Current_Image))
        ajoute_une_page_intercepts()
        ajoute_une_page_planimetrie(lo_OPTI.Les_Images(lo_OPTI.Current_Image))

        ' essais counts the retries the user accepted; reussi becomes True only after
        ' ExportAsFixedFormat returns.
        Dim essais As Integer = 0
        Dim reussi As Boolean = False
        ' The loop runs once unless a failed export is retried through Continue Do; every other
        ' path leaves by Exit Do.
        Do
            Try
                ' The PDF is named after FileSansExt in DirName_TORVATRO, and Substring(0, Length)
                ' keeps the whole name.
                fichier_pdf_report = DirName_TORVATRO & "\" & FileSansExt.Substring(0, FileSansExt.Length) & ".pdf"
                word_doc.ExportAsFixedFormat(fichier_pdf_report, Microsoft.Office.Interop.Word.WdExportFormat.wdExportFormatPDF)
                reussi = True
                ' Closing without saving drops the in-memory document, so only the exported PDF
                ' remains.
                word_doc.Close(SaveChanges:=False)
            Catch ex As Exception
                ' Up to five retries are offered; on the sixth failure the document is closed
                ' without asking.
                If essais < 5 Then
                    Dim message As String = "A error occured during PDF writing" & vbCrLf & "The PDF document is perhaps open" & vbCrLf & "Please close it and try again."
                    Dim quesion As Boolean = True
                    Dim vibration As Boolean = True
                    ' MessageBox here is the program's own dialog class, built from a message, two
                    ' flags and a title, since the Windows Forms MessageBox cannot be
                    ' instantiated.
                    Dim resultdial As New MessageBox(message, quesion, vibration, "echec")
                    Dim dresult = resultdial.ShowDialog()
                    ' Yes counts a retry and exports again under the same name; No or any other
                    ' result falls through to closing the document.
                    If dresult = Windows.Forms.DialogResult.Yes Then
                        essais += 1
                        Continue Do
                    ElseIf dresult = Windows.Forms.DialogResult.No Then
                    Else
                    End If
                End If
                word_doc.Close(SaveChanges:=False)
            End Try
            Exit Do
        Loop
        ' After a failed export, the success dialog is not shown.
        If Not reussi Then Exit Sub
        Dim message_succes As String = "The calculation Is successfully over" & vbCrLf & "Do you want To open the report ?"
        Dim vibration_end As Boolean = True
        Dim quesion_end As Boolean = True
        ' Both flags are True, so their order in this call does not change the dialog.
        Dim resultdial_end As New MessageBox(message_succes, vibration_end, quesion_end, "succes")
        Dim dresult_end = resultdial_end.ShowDialog()
        If dresult_end = Windows.Forms.DialogResult.Yes Then
            ' Starting a process on the file path opens the PDF in the application associated with
            ' .pdf files.
            System.Diagnostics.Process.Start(fichier_pdf_report)
        ElseIf dresult_end = Windows.Forms.DialogResult.No Then
        Else
        End If
    End Sub

    ''' <summary>
    ''' Both report buttons build the same full report, including the intercept and planimetry
    ''' pages.
    ''' </summary>
    Private Sub Btn_Intercept_Add_Report_Click(sender As Object, e As EventArgs) Handles Btn_Intercept_Add_Report.Click
        PDF_do_un_report()
    End Sub

    Private Sub Btn_Planimetry_Add_Report_Click(sender As Object, e As EventArgs) Handles Btn_Planimetry_Add_Report.Click
        PDF_do_un_report()
    End Sub

    Private Sub Btn_Planimetry_Export_Grain_List_Click(sender As Object, e As EventArgs) Handles Btn_Planimetry_Export_Grain_List.Click
        Export_Grain_List()
    End Sub


End Class
