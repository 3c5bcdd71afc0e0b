Imports System.Drawing.Drawing2D


Imports PureHDF
Imports System.Windows


Partial Public Class triangle_standart
    Inherits System.Windows.Forms.Form


    'dessin du triangle sans le modifier
    Private Function Triangle_m_2sm(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint

        ' Places a direction on the upper half-disk (phi 0..π) with an RGB colour built from three
        ' shares. lerect, lasize and lacouleur are set on every path here.
        Triangle_m_2sm.leflag = True ' flag de triangle valide

        Dim lexx As Single ' d'abord b
        Dim leyy As Single 'puis le d
        Dim lezz As Single ' puis le c
        Dim le_reste As Single ' reste apres b
        Dim R As Single ' variable r
        Dim thita As Single ' angle thita
        Dim phi As Single ' angle phi


        'petite modif de la valeur de phi pour avoir une bijection avec x1(phi)
        Dim leH As Single
        leH = Math.Sqrt(XX1 * XX1 + XX2 * XX2) ' on calcule la longueur de la projection 
        ' A direction along the axis, or the zero vector, has no azimuth. It goes to the centre
        ' with R = 0 and phi = 0, so leH is never used as a divisor.
        If leH = 0 Then ' cas extreme e
            thita = Math.PI / 2
            R = 0
            phi = 0
        Else
            thita = (System.Math.Atan(XX3 / leH))
            ' Stereographic radius of the direction. thita = π/2 (along +Z) gives R = 0, thita = 0
            ' (in the XY plane) gives R = 1, and a negative XX3 gives R above 1. Example (1, 0,
            ' 1): leH = 1, thita = π/4, R = tan(π/8) ≈ 0.414.
            R = System.Math.Tan((Math.PI / 4) - (thita / 2))
            ' Acos returns 0 to π and ignores the sign of XX2. A direction with negative XX2
            ' therefore lands on the same point as its mirror, and leY3 is never negative.
            phi = System.Math.Acos(XX1 / leH)
        End If


        'on definit les valeurs des vertex du triangle IPF
        ' les vertex vont etre a 60 degrés [111] [10-1] [-110]
        Dim ring As Single
        ring = 1
        ' lexx is 1 at the centre and 0 at the rim R = ring. le_reste equals R/ring and is split
        ' between lezz and leyy by phi, so the three shares sum to 1 before scaling.
        lexx = 1 - R / ring
        le_reste = 1 - lexx
        ' Here phi/π runs from 0 to 1 over the whole half-disk. Example R = 0.5, phi = π/2: lexx
        ' 0.5, lezz 0.25, leyy 0.25.
        lezz = phi / Math.PI * le_reste
        leyy = 1 - lezz - lexx

        Dim le_max As Single = 0
        le_max = System.Math.Max(lexx, lezz) ' on prend la plus grande des deux valeurs
        le_max = System.Math.Max(le_max, leyy)

        ' Dividing by the largest share puts one channel at 255, so every point is drawn at full
        ' brightness. The example above becomes 1, 0.5, 0.5, about (255, 128, 128). (1, 0, 1)
        ' becomes 1, 0.707, 0, about (255, 180, 0).
        If le_max > 0 Then ' on verifie que la valeur n'est pas 0
            lexx = lexx / le_max
            leyy = leyy / le_max
            lezz = lezz / le_max
        Else 'sinon tout vaut zero
            lexx = 0
            leyy = 0
            lezz = 0
        End If

        'on vérifie que la couleur est bien positive, sinon mise a zero
        If (lexx < 0) Then
            ' A negative XX3 makes R above 1 and lexx negative. Clamping to 0 keeps every channel
            ' inside the 0..255 that FromArgb accepts.
            lexx = 0
        End If
        If (lezz < 0) Then
            lezz = 0
        End If
        If (leyy < 0) Then
            leyy = 0
        End If

        'on place dans le repere
        Dim leX3 As Single
        Dim leY3 As Single

        leX3 = R * System.Math.Cos(phi)
        leY3 = R * System.Math.Sin(phi)

        'on va dessiner maintenant
        Dim largeur_dessin As Single
        largeur_dessin = 10 ' en pixel

        'calcul de la position du point
        Triangle_m_2sm.lasize = largeur * 0.47 ' 47% de la largeur de l'image
        ' At 47% the half-disk needs two radii (94% of the width) plus the margin. The origin is
        ' shifted right by lasize so that phi up to π still fits. With largeur 400 (lasize 188):
        ' phi = π, R = 1 gives X = 10. phi = 0, R = 1 gives X = 388. (1, 0, 1) gives X ≈ 276.
        Triangle_m_2sm.lerect.X = leX3 * Triangle_m_2sm.lasize + largeur_dessin + Triangle_m_2sm.lasize
        ' Screen Y grows downward, so leY3 is subtracted from the bottom edge. The 10-pixel
        ' largeur_dessin margin keeps rim points inside the image.
        Triangle_m_2sm.lerect.Y = hauteur - leY3 * Triangle_m_2sm.lasize - largeur_dessin

        'et la couleur
        Triangle_m_2sm.lacouleur = Color.FromArgb(255, lexx * 255, leyy * 255, lezz * 255)

        If (lexx < 0 Or lezz < 0 Or leyy < 0) Then
            Triangle_m_2sm.leflag = False
        End If



    End Function

    'dessin du triangle pour etre en accord avec l'article
    Private Function triangle_222_2mm_mmm(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint


        ' Same mapping as Triangle_m_2sm, but folded into the first octant, with the colour split
        ' over a quarter turn of phi and drawn at 85% width.
        triangle_222_2mm_mmm.leflag = True ' flag de triangle valide

        Dim lexx As Single ' d'abord b
        Dim leyy As Single 'puis le d
        Dim lezz As Single ' puis le c
        Dim le_reste As Single ' reste apres b
        Dim R As Single ' variable r
        Dim thita As Single ' angle thita
        Dim phi As Single ' angle phi

        ' Taking absolute values folds every direction into the first octant. phi then stays
        ' within 0..π/2 and R within 0..1, so lexx, leyy and lezz never go negative.
        If XX1 < 0 Then
            XX1 = -XX1
        End If

        If XX2 < 0 Then
            XX2 = -XX2
        End If

        If XX3 < 0 Then
            XX3 = -XX3
        End If

        'petite modif de la valeur de phi pour avoir une bijection avec x1(phi)
        Dim leH As Single
        leH = Math.Sqrt(XX1 * XX1 + XX2 * XX2) ' on calcule la longueur de la projection 
        If leH = 0 Then ' cas extreme e
            thita = System.Math.PI / 2
            R = 0
            phi = 0
        Else
            thita = (System.Math.Atan(XX3 / leH))
            R = System.Math.Tan((System.Math.PI / 4) - (thita / 2))
            phi = System.Math.Acos(XX1 / leH)
        End If


        'on definit les valeurs des vertex du triangle IPF
        ' les vertex vont etre a 60 degrés [111] [10-1] [-110]
        Dim ring As Single
        ring = 1
        lexx = 1 - R / ring
        le_reste = 1 - lexx
        ' Factor 2 makes lezz reach le_reste at phi = π/2, the edge of the quarter disk. Example R
        ' = 0.5, phi = π/4: lexx 0.5, lezz 0.25, leyy 0.25.
        lezz = phi / Math.PI * 2 * le_reste
        leyy = 1 - lezz - lexx

        Dim le_max As Single = 0
        le_max = System.Math.Max(lexx, lezz) ' on prend la plus grande des deux valeurs
        le_max = System.Math.Max(le_max, leyy)

        If le_max > 0 Then ' on verifie que la valeur n'est pas 0
            lexx = lexx / le_max
            leyy = leyy / le_max
            lezz = lezz / le_max
        Else 'sinon tout vaut zero
            lexx = 0
            leyy = 0
            lezz = 0
        End If

        'on vérifie que la couleur est bien positive, sinon mise a zero
        If (lexx < 0) Then
            lexx = 0
        End If
        If (lezz < 0) Then
            lezz = 0
        End If
        If (leyy < 0) Then
            leyy = 0
        End If

        'on place dans le repere
        Dim leX3 As Single
        Dim leY3 As Single

        leX3 = R * System.Math.Cos(phi)
        leY3 = R * System.Math.Sin(phi)

        'on va dessiner maintenant
        Dim largeur_dessin As Single
        largeur_dessin = 10 ' en pixel

        'calcul de la position du point
        triangle_222_2mm_mmm.lasize = largeur * 0.85 ' 85% de la largeur de l'image
        ' There is no lasize offset here because the quarter disk starts at the left margin.
        triangle_222_2mm_mmm.lerect.X = leX3 * triangle_222_2mm_mmm.lasize + largeur_dessin
        triangle_222_2mm_mmm.lerect.Y = hauteur - leY3 * triangle_222_2mm_mmm.lasize - largeur_dessin

        'et la couleur
        triangle_222_2mm_mmm.lacouleur = Color.FromArgb(255, lexx * 255, leyy * 255, lezz * 255)

        If (lexx < 0 Or lezz < 0 Or leyy < 0) Then
            triangle_222_2mm_mmm.leflag = False
        End If



    End Function


    'dessin du triangle hexagonal compact
    Private Function Triangle_32_3m(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint


        ' Sector of phi 0..π/3. A direction beyond it returns at once with leflag False, and
        ' lerect, lasize and lacouleur are not set.
        Triangle_32_3m.leflag = True ' flag de triangle valide

        Dim lexx As Single ' d'abord b
        Dim leyy As Single 'puis le d
        Dim lezz As Single ' puis le c
        Dim le_reste As Single ' reste apres b
        Dim R As Single ' variable r
        Dim thita As Single ' angle thita
        Dim phi As Single ' angle phi


        'petite modif de la valeur de phi pour avoir une bijection avec x1(phi)
        Dim leH As Single
        leH = Math.Sqrt(XX1 * XX1 + XX2 * XX2) ' on calcule la longueur de la projection 
        If leH = 0 Then ' cas extreme e
            thita = Math.PI / 2
            R = 0
            phi = 0
        Else
            thita = (System.Math.Atan(XX3 / leH))
            R = System.Math.Tan((Math.PI / 4) - (thita / 2))
            phi = System.Math.Acos(XX1 / leH)
        End If


        'on definit les valeurs des vertex du triangle IPF
        ' les vertex vont etre a 60 degrés [111] [10-1] [-110]
        Dim ring As Single
        ring = 1
        lexx = 1 - R / ring
        le_reste = 1 - lexx
        ' Factor 3 makes lezz reach le_reste at phi = π/3. Example R = 0.6, phi = π/6: lexx 0.4,
        ' lezz 0.3, leyy 0.3.
        lezz = phi / Math.PI * 3 * le_reste
        ' leyy is le_reste − lezz, so phi past π/3 would make it negative. The check below rejects
        ' such points before the shares are used.
        leyy = 1 - lezz - lexx

        'cas incompatible
        If phi > (Math.PI / 3) Then
            Triangle_32_3m.leflag = False
            Exit Function
        End If


        Dim le_max As Single = 0
        le_max = System.Math.Max(lexx, lezz) ' on prend la plus grande des deux valeurs
        le_max = System.Math.Max(le_max, leyy)

        If le_max > 0 Then ' on verifie que la valeur n'est pas 0
            lexx = lexx / le_max
            leyy = leyy / le_max
            lezz = lezz / le_max
        Else 'sinon tout vaut zero
            lexx = 0
            leyy = 0
            lezz = 0
        End If

        'on vérifie que la couleur est bien positive, sinon mise a zero
        If (lexx < 0) Then
            lexx = 0
        End If
        If (lezz < 0) Then
            lezz = 0
        End If
        If (leyy < 0) Then
            leyy = 0
        End If

        'on place dans le repere
        Dim leX3 As Single
        Dim leY3 As Single

        leX3 = R * System.Math.Cos(phi)
        leY3 = R * System.Math.Sin(phi)

        'on va dessiner maintenant
        Dim largeur_dessin As Single
        largeur_dessin = 10 ' en pixel

        'calcul de la position du point
        Triangle_32_3m.lasize = largeur * 0.87 ' 87% de la largeur de l'image
        Triangle_32_3m.lerect.X = leX3 * Triangle_32_3m.lasize + largeur_dessin
        Triangle_32_3m.lerect.Y = hauteur - leY3 * Triangle_32_3m.lasize - largeur_dessin

        'et la couleur
        Triangle_32_3m.lacouleur = Color.FromArgb(255, lexx * 255, leyy * 255, lezz * 255)

        'petit test flag
        If (lexx < 0 Or lezz < 0 Or leyy < 0) Then
            Triangle_32_3m.leflag = False
        End If


    End Function


    'calcul le triangle pour trier les BFC
    Private Function Triangle_3bis(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint


        ' Sector of phi 0..2π/3, drawn on the half-disk frame (47% width, origin shifted by
        ' lasize). Rejected points return with leflag False and nothing else set.
        Triangle_3bis.leflag = True ' flag de triangle valide

        Dim lexx As Single ' d'abord b
        Dim leyy As Single 'puis le d
        Dim lezz As Single ' puis le c
        Dim le_reste As Single ' reste apres b
        Dim R As Single ' variable r
        Dim thita As Single ' angle thita
        Dim phi As Single ' angle phi


        'petite modif de la valeur de phi pour avoir une bijection avec x1(phi)
        Dim leH As Single
        leH = Math.Sqrt(XX1 * XX1 + XX2 * XX2) ' on calcule la longueur de la projection 
        If leH = 0 Then ' cas extreme e
            thita = Math.PI / 2
            R = 0
            phi = 0
        Else
            thita = (System.Math.Atan(XX3 / leH))
            R = System.Math.Tan((Math.PI / 4) - (thita / 2))
            phi = System.Math.Acos(XX1 / leH)
        End If


        'on definit les valeurs des vertex du triangle IPF
        ' les vertex vont etre a 60 degrés [111] [10-1] [-110]
        Dim ring As Single
        ring = 1
        lexx = 1 - R / ring
        le_reste = 1 - lexx
        ' Dividing by 2π/3 makes lezz reach le_reste at the sector edge. phi = π/3 gives lezz =
        ' le_reste / 2.
        lezz = phi / (2 * Math.PI / 3) * le_reste
        ' Past 2π/3 leyy would go negative, so the check below returns with leflag False.
        leyy = 1 - lezz - lexx

        ' cas incompatible
        If phi > (2 * Math.PI / 3) Then
            Triangle_3bis.leflag = False
            Exit Function
        End If


        Dim le_max As Single = 0
        le_max = System.Math.Max(lexx, lezz) ' on prend la plus grande des deux valeurs
        le_max = System.Math.Max(le_max, leyy)

        If le_max > 0 Then ' on verifie que la valeur n'est pas 0
            lexx = lexx / le_max
            leyy = leyy / le_max
            lezz = lezz / le_max
        Else 'sinon tout vaut zero
            lexx = 0
            leyy = 0
            lezz = 0
        End If

        'on vérifie que la couleur est bien positive, sinon mise a zero
        If (lexx < 0) Then
            lexx = 0
        End If
        If (lezz < 0) Then
            lezz = 0
        End If
        If (leyy < 0) Then
            leyy = 0
        End If

        'on place dans le repere
        Dim leX3 As Single
        Dim leY3 As Single

        leX3 = R * System.Math.Cos(phi)
        leY3 = R * System.Math.Sin(phi)

        'on va dessiner maintenant
        Dim largeur_dessin As Single
        largeur_dessin = 10 ' en pixel

        'calcul de la position du point
        Triangle_3bis.lasize = largeur * 0.47 ' 47% de la largeur de l'image
        Triangle_3bis.lerect.X = leX3 * Triangle_3bis.lasize + largeur_dessin + Triangle_3bis.lasize
        Triangle_3bis.lerect.Y = hauteur - leY3 * Triangle_3bis.lasize - largeur_dessin

        'et la couleur
        Triangle_3bis.lacouleur = Color.FromArgb(255, lexx * 255, leyy * 255, lezz * 255)

        'petit test flag
        If (lexx < 0 Or lezz < 0 Or leyy < 0) Then
            Triangle_3bis.leflag = False
        End If

    End Function

    'calcul le triangle pour trier les BFC hexagonal compact
    Private Function Triangle_moins3m(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint

        ' Narrowest sector, phi 0..π/6, drawn on the quarter frame with the origin at the left
        ' margin.
        Triangle_moins3m.leflag = True ' flag de triangle valide

        Dim lexx As Single ' d'abord b
        Dim leyy As Single 'puis le d
        Dim lezz As Single ' puis le c
        Dim le_reste As Single ' reste apres b
        Dim R As Single ' variable r
        Dim thita As Single ' angle thita
        Dim phi As Single ' angle phi


        'petite modif de la valeur de phi pour avoir une bijection avec x1(phi)
        Dim leH As Single
        leH = Math.Sqrt(XX1 * XX1 + XX2 * XX2) ' on calcule la longueur de la projection 
        If leH = 0 Then ' cas extreme e
            thita = Math.PI / 2
            R = 0
            phi = 0
        Else
            thita = (System.Math.Atan(XX3 / leH))
            R = System.Math.Tan((Math.PI / 4) - (thita / 2))
            phi = System.Math.Acos(XX1 / leH)
        End If


        'on definit les valeurs des vertex du triangle IPF
        ' les vertex vont etre a 60 degrés [111] [10-1] [-110]
        Dim ring As Single
        ring = 1
        lexx = 1 - R / ring
        le_reste = 1 - lexx
        ' Factor 6 makes lezz reach le_reste at phi = π/6. phi = π/12 gives lezz = le_reste / 2.
        lezz = phi / Math.PI * 6 * le_reste
        ' Past π/6 leyy would go negative, so the check below returns with leflag False.
        leyy = 1 - lezz - lexx

        'cas incompatible
        If phi > Math.PI / 6 Then
            Triangle_moins3m.leflag = False
            Exit Function
        End If


        Dim le_max As Single = 0
        le_max = System.Math.Max(lexx, lezz) ' on prend la plus grande des deux valeurs
        le_max = System.Math.Max(le_max, leyy)

        If le_max > 0 Then ' on verifie que la valeur n'est pas 0
            lexx = lexx / le_max
            leyy = leyy / le_max
            lezz = lezz / le_max
        Else 'sinon tout vaut zero
            lexx = 0
            leyy = 0
            lezz = 0
        End If

        'on vérifie que la couleur est bien positive, sinon mise a zero
        If (lexx < 0) Then
            lexx = 0
        End If
        If (lezz < 0) Then
            lezz = 0
        End If
        If (leyy < 0) Then
            leyy = 0
        End If

        'on place dans le repere
        Dim leX3 As Single
        Dim leY3 As Single

        leX3 = R * System.Math.Cos(phi)
        leY3 = R * System.Math.Sin(phi)

        'on va dessiner maintenant
        Dim largeur_dessin As Single
        largeur_dessin = 10 ' en pixel

        'calcul de la position du point
        Triangle_moins3m.lasize = largeur * 0.87 ' 87% de la largeur de l'image
        Triangle_moins3m.lerect.X = leX3 * Triangle_moins3m.lasize + largeur_dessin
        Triangle_moins3m.lerect.Y = hauteur - leY3 * Triangle_moins3m.lasize - largeur_dessin

        'et la couleur
        Triangle_moins3m.lacouleur = Color.FromArgb(255, lexx * 255, leyy * 255, lezz * 255)

        'petit test flag
        If (lexx < 0 Or lezz < 0 Or leyy < 0) Then
            Triangle_moins3m.leflag = False
        End If


    End Function


    'calcul le triangle pour faire le C3
    Private Function triangle_3(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint

        ' Colour comes from colorbar_triangle_IPF2 by phi over 0..2π/3, then fades with R toward
        ' black or white depending on CB_BLACK_COLOR. Position uses the half-disk frame.
        triangle_3.leflag = True ' flag de triangle valide

        Dim lexx As Single ' d'abord b
        Dim leyy As Single 'puis le d
        Dim lezz As Single ' puis le c
        Dim R As Single ' variable r
        Dim thita As Single ' angle thita
        Dim phi As Single ' angle phi


        'petite modif de la valeur de phi pour avoir une bijection avec x1(phi)
        Dim leH As Single
        leH = Math.Sqrt(XX1 * XX1 + XX2 * XX2) ' on calcule la longueur de la projection 
        If leH = 0 Then ' cas extreme e
            thita = Math.PI / 2
            R = 0
            phi = 0
        Else
            thita = (System.Math.Atan(XX3 / leH))
            R = System.Math.Tan((Math.PI / 4) - (thita / 2))
            phi = System.Math.Acos(XX1 / leH)
        End If


        'Boucles de sorties(juste pour gagnter du temps)

        If phi > 2 * Math.PI / 3 Then
            triangle_3.leflag = False
            Exit Function
        End If

        'on va aller chercher la couleur avec la colorbar associé
        Dim coloR_bar As Single
        Dim coloV_bar As Single
        Dim coloB_bar As Single

        ' The bar range 0..2π/3 matches the rejection limit above, so phi always falls inside it.
        coloR_bar = colorbar_triangle_IPF2(0, 2 * Math.PI / 3, phi).R
        coloV_bar = colorbar_triangle_IPF2(0, 2 * Math.PI / 3, phi).G
        coloB_bar = colorbar_triangle_IPF2(0, 2 * Math.PI / 3, phi).B

        'on va saturer maintenant
        If (CB_BLACK_COLOR.Checked = True) Then ' on dégrade sur le noir
            ' Black mode puts black at the centre (R = 0) and the bar colour at the rim (R = 1).
            ' No sign fold is done in this function, so R above 1 can push a channel past 255.
            ' That is clamped below.
            coloR_bar = coloR_bar * R
            coloV_bar = coloV_bar * R
            coloB_bar = coloB_bar * R

        Else 'on dégrade sur le blanc
            'on refait le calcul avec le blanc
            Dim colo1_R As Integer ' on choppe la couleur
            colo1_R = coloR_bar
            Dim colo2_R As Integer = 255

            Dim colo1_G As Integer ' on choppe la couleur
            colo1_G = coloV_bar
            Dim colo2_G As Integer = 255

            Dim colo1_B As Integer ' on choppe la couleur
            colo1_B = coloB_bar
            Dim colo2_B As Integer = 255

            ' White mode mixes linearly from white at R = 0 to the bar colour at R = 1. Example
            ' bar channel 0, R = 0.25: 255 − 255 × 0.25 = 191.25, and Int gives 191. With R above
            ' 1 the result can drop below 0, and it is clamped to 0 before FromArgb.
            coloR_bar = Int(colo2_R + (colo1_R - colo2_R) * R)
            coloV_bar = Int(colo2_G + (colo1_G - colo2_G) * R)
            coloB_bar = Int(colo2_B + (colo1_B - colo2_B) * R)

        End If
        'On regarde si la couleur est valide
        If (coloR_bar < 0) Then
            coloR_bar = 0
        End If
        If (coloB_bar < 0) Then
            coloB_bar = 0
        End If
        If (coloV_bar < 0) Then
            coloV_bar = 0
        End If

        If coloR_bar > 255 Then
            coloR_bar = 255
        End If

        If coloB_bar > 255 Then
            coloB_bar = 255
        End If

        If coloV_bar > 255 Then
            coloV_bar = 255
        End If

        'on place dans le repere
        Dim leX3 As Single
        Dim leY3 As Single

        leX3 = R * System.Math.Cos(phi)
        leY3 = R * System.Math.Sin(phi)

        'on va dessiner maintenant
        Dim largeur_dessin As Single
        largeur_dessin = 10 ' en pixel

        'calcul de la position du point
        triangle_3.lasize = largeur * 0.47 ' 47% de la largeur de l'image
        triangle_3.lerect.X = leX3 * triangle_3.lasize + largeur_dessin + triangle_3.lasize
        triangle_3.lerect.Y = hauteur - leY3 * triangle_3.lasize - largeur_dessin

        'et la couleur
        triangle_3.lacouleur = Color.FromArgb(255, coloR_bar, coloV_bar, coloB_bar)

        'petit test flag
        If (coloR_bar < 0 Or coloB_bar < 0 Or coloV_bar < 0) Then
            triangle_3.leflag = False
        End If

    End Function

    'Triangle 4/-4 2/m m/m 2 2 2
    Private Function triangle_4_moins4_4sm(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint

        ' Same mapping and layout as triangle_222_2mm_mmm: folded into the first octant, quarter
        ' disk, 85% width.
        triangle_4_moins4_4sm.leflag = True ' flag de triangle valide

        If XX1 < 0 Then
            XX1 = -XX1
        End If

        If XX2 < 0 Then
            XX2 = -XX2
        End If

        If XX3 < 0 Then
            XX3 = -XX3
        End If


        Dim lexx As Single ' d'abord b
        Dim leyy As Single 'puis le d
        Dim lezz As Single ' puis le c
        Dim le_reste As Single ' reste apres b
        Dim R As Single ' variable r
        Dim thita As Single ' angle thita
        Dim phi As Single ' angle phi


        'petite modif de la valeur de phi pour avoir une bijection avec x1(phi)
        Dim leH As Single
        leH = Math.Sqrt(XX1 * XX1 + XX2 * XX2) ' on calcule la longueur de la projection 
        If leH = 0 Then ' cas extreme e
            thita = System.Math.PI / 2
            R = 0
            phi = 0
        Else
            thita = (System.Math.Atan(XX3 / leH))
            R = System.Math.Tan((System.Math.PI / 4) - (thita / 2))
            phi = System.Math.Acos(XX1 / leH)
        End If


        'on definit les valeurs des vertex du triangle IPF
        ' les vertex vont etre a 60 degrés [111] [10-1] [-110]
        Dim ring As Single
        ring = 1
        lexx = 1 - R / ring
        le_reste = 1 - lexx
        lezz = phi / Math.PI * 2 * le_reste
        leyy = 1 - lezz - lexx

        Dim le_max As Single = 0
        le_max = System.Math.Max(lexx, lezz) ' on prend la plus grande des deux valeurs
        le_max = System.Math.Max(le_max, leyy)

        If le_max > 0 Then ' on verifie que la valeur n'est pas 0
            lexx = lexx / le_max
            leyy = leyy / le_max
            lezz = lezz / le_max
        Else 'sinon tout vaut zero
            lexx = 0
            leyy = 0
            lezz = 0
        End If

        'on vérifie que la couleur est bien positive, sinon mise a zero
        If (lexx < 0) Then
            lexx = 0
        End If
        If (lezz < 0) Then
            lezz = 0
        End If
        If (leyy < 0) Then
            leyy = 0
        End If

        'on place dans le repere
        Dim leX3 As Single
        Dim leY3 As Single

        leX3 = R * System.Math.Cos(phi)
        leY3 = R * System.Math.Sin(phi)

        'on va dessiner maintenant
        Dim largeur_dessin As Single
        largeur_dessin = 10 ' en pixel

        'calcul de la position du point
        triangle_4_moins4_4sm.lasize = largeur * 0.85 ' 85% de la largeur de l'image
        triangle_4_moins4_4sm.lerect.X = leX3 * triangle_4_moins4_4sm.lasize + largeur_dessin
        triangle_4_moins4_4sm.lerect.Y = hauteur - leY3 * triangle_4_moins4_4sm.lasize - largeur_dessin

        'et la couleur
        triangle_4_moins4_4sm.lacouleur = Color.FromArgb(255, lexx * 255, leyy * 255, lezz * 255)

        'petit test flag
        If (lexx < 0 Or lezz < 0 Or leyy < 0) Then
            triangle_4_moins4_4sm.leflag = False
        End If


    End Function


    'calcul le traingle 422
    Private Function triangle_422(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint


        ' Folds into the first octant, then keeps only phi up to π/4.
        triangle_422.leflag = True ' flag de triangle valide

        If XX1 < 0 Then
            XX1 = -XX1
        End If

        If XX2 < 0 Then
            XX2 = -XX2
        End If

        If XX3 < 0 Then
            XX3 = -XX3
        End If


        Dim lexx As Single ' d'abord b
        Dim leyy As Single 'puis le d
        Dim lezz As Single ' puis le c
        Dim le_reste As Single ' reste apres b
        Dim R As Single ' variable r
        Dim thita As Single ' angle thita
        Dim phi As Single ' angle phi


        'petite modif de la valeur de phi pour avoir une bijection avec x1(phi)
        Dim leH As Single
        leH = Math.Sqrt(XX1 * XX1 + XX2 * XX2) ' on calcule la longueur de la projection 
        If leH = 0 Then ' cas extreme e
            thita = Math.PI / 2
            R = 0
            phi = 0
        Else
            thita = (System.Math.Atan(XX3 / leH))
            R = System.Math.Tan((Math.PI / 4) - (thita / 2))
            phi = System.Math.Acos(XX1 / leH)
        End If

        'cas incompatible
        If phi > Math.PI / 4 Then
            triangle_422.leflag = False
            Exit Function
        End If


        'on definit les valeurs des vertex du triangle IPF
        ' les vertex vont etre a 60 degrés [111] [10-1] [-110]
        Dim ring As Single
        ring = 1
        lexx = 1 - R / ring
        le_reste = 1 - lexx
        ' Factor 4 makes lezz reach le_reste at phi = π/4. After the fold phi is at most π/2, and
        ' the check above has already removed the half past π/4.
        lezz = phi / Math.PI * 4 * le_reste
        leyy = 1 - lezz - lexx

        Dim le_max As Single = 0
        le_max = System.Math.Max(lexx, lezz) ' on prend la plus grande des deux valeurs
        le_max = System.Math.Max(le_max, leyy)

        If le_max > 0 Then ' on verifie que la valeur n'est pas 0
            lexx = lexx / le_max
            leyy = leyy / le_max
            lezz = lezz / le_max
        Else 'sinon tout vaut zero
            lexx = 0
            leyy = 0
            lezz = 0
        End If

        'on vérifie que la couleur est bien positive, sinon mise a zero
        If (lexx < 0) Then
            lexx = 0
        End If
        If (lezz < 0) Then
            lezz = 0
        End If
        If (leyy < 0) Then
            leyy = 0
        End If

        'on place dans le repere
        Dim leX3 As Single
        Dim leY3 As Single

        leX3 = R * System.Math.Cos(phi)
        leY3 = R * System.Math.Sin(phi)

        'on va dessiner maintenant
        Dim largeur_dessin As Single
        largeur_dessin = 10 ' en pixel

        'calcul de la position du point
        triangle_422.lasize = largeur * 0.85 ' 85% de la largeur de l'image
        triangle_422.lerect.X = leX3 * triangle_422.lasize + largeur_dessin
        triangle_422.lerect.Y = hauteur - leY3 * triangle_422.lasize - largeur_dessin

        'et la couleur
        triangle_422.lacouleur = Color.FromArgb(255, lexx * 255, leyy * 255, lezz * 255)

        'petit test flag
        If (lexx < 0 Or lezz < 0 Or leyy < 0) Then
            triangle_422.leflag = False
        End If


    End Function

    'calcul le triangle 4
    Private Function triangle_4(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint

        ' Colour-bar version over phi 0..π/2, drawn on the quarter frame at 87% width.
        triangle_4.leflag = True ' flag de triangle valide

        Dim lexx As Single ' d'abord b
        Dim leyy As Single 'puis le d
        Dim lezz As Single ' puis le c
        Dim R As Single ' variable r
        Dim thita As Single ' angle thita
        Dim phi As Single ' angle phi


        'petite modif de la valeur de phi pour avoir une bijection avec x1(phi)
        Dim leH As Single
        leH = Math.Sqrt(XX1 * XX1 + XX2 * XX2) ' on calcule la longueur de la projection 
        If leH = 0 Then ' cas extreme e
            thita = Math.PI / 2
            R = 0
            phi = 0
        Else
            thita = (System.Math.Atan(XX3 / leH))
            R = System.Math.Tan((Math.PI / 4) - (thita / 2))
            phi = System.Math.Acos(XX1 / leH)
        End If

        'on regarde l'incompatibilité
        If phi > Math.PI / 2 Then
            triangle_4.leflag = False
            Exit Function
        End If

        'on va aller chercher la couleur avec la colorbar associé
        Dim coloR_bar As Single
        Dim coloV_bar As Single
        Dim coloB_bar As Single

        ' The bar range 0..π/2 matches the rejection limit above.
        coloR_bar = colorbar_triangle_IPF2(0, Math.PI / 2, phi).R
        coloV_bar = colorbar_triangle_IPF2(0, Math.PI / 2, phi).G
        coloB_bar = colorbar_triangle_IPF2(0, Math.PI / 2, phi).B

        'on va saturer maintenant
        If (CB_BLACK_COLOR.Checked = True) Then ' on dégrade sur le noir
            coloR_bar = coloR_bar * R
            coloV_bar = coloV_bar * R
            coloB_bar = coloB_bar * R

        Else 'on dégrade sur le blanc
            'on refait le calcul avec le blanc
            Dim colo1_R As Integer ' on choppe la couleur
            colo1_R = coloR_bar
            Dim colo2_R As Integer = 255

            Dim colo1_G As Integer ' on choppe la couleur
            colo1_G = coloV_bar
            Dim colo2_G As Integer = 255

            Dim colo1_B As Integer ' on choppe la couleur
            colo1_B = coloB_bar
            Dim colo2_B As Integer = 255

            coloR_bar = Int(colo2_R + (colo1_R - colo2_R) * R)
            coloV_bar = Int(colo2_G + (colo1_G - colo2_G) * R)
            coloB_bar = Int(colo2_B + (colo1_B - colo2_B) * R)

        End If
        'On regarde si la couleur est valide
        If (coloR_bar < 0) Then
            coloR_bar = 0
        End If
        If (coloB_bar < 0) Then
            coloB_bar = 0
        End If
        If (coloV_bar < 0) Then
            coloV_bar = 0
        End If

        If coloR_bar > 255 Then
            coloR_bar = 255
        End If

        If coloB_bar > 255 Then
            coloB_bar = 255
        End If

        If coloV_bar > 255 Then
            coloV_bar = 255
        End If

        'on place dans le repere
        Dim leX3 As Single
        Dim leY3 As Single

        leX3 = R * System.Math.Cos(phi)
        leY3 = R * System.Math.Sin(phi)

        'on va dessiner maintenant
        Dim largeur_dessin As Single
        largeur_dessin = 10 ' en pixel

        'calcul de la position du point
        triangle_4.lasize = largeur * 0.87 ' 87% de la largeur de l'image
        triangle_4.lerect.X = leX3 * triangle_4.lasize + largeur_dessin
        triangle_4.lerect.Y = hauteur - leY3 * triangle_4.lasize - largeur_dessin

        'et la couleur
        triangle_4.lacouleur = Color.FromArgb(255, coloR_bar, coloV_bar, coloB_bar)

        'petit test flag
        If (coloR_bar < 0 Or coloB_bar < 0 Or coloV_bar < 0) Then
            triangle_4.leflag = False
        End If

    End Function

    ' donne le triangle pour point C3
    Private Function triangle_C3(XX1 As Single, XX2 As Single, XX3 As Single, largeur As Integer, hauteur As Integer) As lepoint
        ' Same computation and layout as triangle_3: phi 0..2π/3, half-disk frame, colour bar
        ' faded by R.
        triangle_C3.leflag = True ' flag de triangle valide

        Dim lexx As Single ' d'abord b
        Dim leyy As Single 'puis le d
        Dim lezz As Single ' puis le c
        Dim R As Single ' variable r
        Dim thita As Single ' angle thita
        Dim phi As Single ' angle phi


        'petite modif de la valeur de phi pour avoir une bijection avec x1(phi)
        Dim leH As Single
        leH = Math.Sqrt(XX1 * XX1 + XX2 * XX2) ' on calcule la longueur de la projection 
        If leH = 0 Then ' cas extreme e
            thita = Math.PI / 2
            R = 0
            phi = 0
        Else
            thita = (System.Math.Atan(XX3 / leH))
            R = System.Math.Tan((Math.PI / 4) - (thita / 2))
            phi = System.Math.Acos(XX1 / leH)
        End If

        'on regarde l'incompatibilité
        If phi > 2 * Math.PI / 3 Then
            triangle_C3.leflag = False
            Exit Function
        End If

        'on va aller chercher la couleur avec la colorbar associé
        Dim coloR_bar As Single
        Dim coloV_bar As Single
        Dim coloB_bar As Single

        coloR_bar = colorbar_triangle_IPF2(0, 2 * Math.PI / 3, phi).R
        coloV_bar = colorbar_triangle_IPF2(0, 2 * Math.PI / 3, phi).G
        coloB_bar = colorbar_triangle_IPF2(0, 2 * Math.PI / 3, phi).B

        'on va saturer maintenant
        If (CB_BLACK_COLOR.Checked = True) Then ' on dégrade sur le noir
            coloR_bar = coloR_bar * R
            coloV_bar = coloV_bar * R
            coloB_bar = coloB_bar * R

        Else 'on dégrade sur le blanc
            'on refait le calcul avec le blanc
            Dim colo1_R As Integer ' on choppe la couleur
            colo1_R = coloR_bar
            Dim colo2_R As Integer = 255

            Dim colo1_G As Integer ' on choppe la couleur
            colo1_G = coloV_bar
            Dim colo2_G As Integer = 255

            Dim colo1_B As Integer ' on choppe la couleur
            colo1_B = coloB_bar
            Dim colo2_B As Integer = 255

            coloR_bar = Int(colo2_R + (colo1_R - colo2_R) * R)
            coloV_bar = Int(colo2_G + (colo1_G - colo2_G) * R)
            coloB_bar = Int(colo2_B + (colo1_B - colo2_B) * R)

        End If
        'On regarde si la couleur est valide
        If (coloR_bar < 0) Then
            coloR_bar = 0
        End If
        If (coloB_bar < 0) Then
            coloB_bar = 0
        End If
        If (coloV_bar < 0) Then
            coloV_bar = 0
        End If

        If coloR_bar > 255 Then
            coloR_bar = 255
        End If

        If coloB_bar > 255 Then
            coloB_bar = 255
        End If

        If coloV_bar > 255 Then
            coloV_bar = 255
        End If

        'on place dans le repere
        Dim leX3 As Single
        Dim leY3 As Single

        leX3 = R * System.Math.Cos(phi)
        leY3 = R * System.Math.Sin(phi)

        'on va dessiner maintenant
        Dim largeur_dessin As Single
        largeur_dessin = 10 ' en pixel

        'calcul de la position du point
        triangle_C3.lasize = largeur * 0.47 ' 47% de la largeur de l'image
        triangle_C3.lerect.X = leX3 * triangle_C3.lasize + largeur_dessin + triangle_C3.lasize
        triangle_C3.lerect.Y = hauteur - leY3 * triangle_C3.lasize - largeur_dessin

        'et la couleur
        triangle_C3.lacouleur = Color.FromArgb(255, coloR_bar, coloV_bar, coloB_bar)

        'petit test flag
        If (coloR_bar < 0 Or coloB_bar < 0 Or coloV_bar < 0) Then
            triangle_C3.leflag = False
        End If

    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

    End Sub

    Private Sub ColorSlider1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TabPage2_Click(sender As Object, e As EventArgs) Handles TabPage2.Click

    End Sub

    Private Sub Btn_TAB_Res_DrawMaps_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        tourne_omega_K()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim path As String = mypath + "\" + "Fatal_Bazooka_Fous_ta_cagoule.mp3"


        Dim psi As New ProcessStartInfo(path)
        ' UseShellExecute lets the shell open the file with its associated program instead of
        ' running it as an executable.
        psi.UseShellExecute = True

        Process.Start(psi)
    End Sub

    Private Sub btn_circuit_Click(sender As Object, e As EventArgs) Handles btn_circuit.Click
        ' Test data: eight points of a 3 × 3 grid, with (2, 2) left out.
        Dim the_list As New List(Of Drawing.Point)

        the_list.Add(New Drawing.Point(0, 0))
        the_list.Add(New Drawing.Point(1, 0))
        the_list.Add(New Drawing.Point(2, 0))

        the_list.Add(New Drawing.Point(0, 1))
        the_list.Add(New Drawing.Point(1, 1))
        the_list.Add(New Drawing.Point(2, 1))


        the_list.Add(New Drawing.Point(1, 2))
        the_list.Add(New Drawing.Point(0, 2))


        circuit_ferme(the_list)

    End Sub
    Private Function circuit_ferme(pointlist As List(Of Drawing.Point)) As Boolean

        ' Neighbours are tried in the order right, up, left, down. A match is appended to
        ' listsecond and removed from pointlist, so the list passed in is changed.
        circuit_ferme = False
        Dim lenbr As Integer = pointlist.Count()
        Dim listsecond = New List(Of Drawing.Point)
        ' Reading pointlist(0) throws on an empty list.
        Dim curpoin As Drawing.Point = pointlist(0)
        Dim segpoin As Drawing.Point = pointlist(0)

        For i = 0 To (pointlist.Count - 1) ' on somme sur tous les points
            For j = 1 To (pointlist.Count - 1)
                If j > pointlist.Count - 1 Then Exit For

                If (segpoin.Y = pointlist(j).Y And segpoin.X + 1 = pointlist(j).X) Then ' voisin à droite
                    segpoin = pointlist(j)
                    listsecond.Add(segpoin)
                    pointlist.RemoveAt(j)
                    GoTo ENDLOOP
                End If


                If (segpoin.Y + 1 = pointlist(j).Y And segpoin.X = pointlist(j).X) Then ' voisin en haut
                    segpoin = pointlist(j)
                    listsecond.Add(segpoin)
                    pointlist.RemoveAt(j)
                    GoTo ENDLOOP
                End If

                If (segpoin.Y = pointlist(j).Y And segpoin.X - 1 = pointlist(j).X) Then ' voisin à gauche
                    segpoin = pointlist(j)
                    listsecond.Add(segpoin)
                    pointlist.RemoveAt(j)
                    GoTo ENDLOOP
                End If

                If (segpoin.Y - 1 = pointlist(j).Y And segpoin.X = pointlist(j).X) Then ' voisin en bas
                    segpoin = pointlist(j)
                    listsecond.Add(segpoin)
                    pointlist.RemoveAt(j)
                    GoTo ENDLOOP
                End If

ENDLOOP:
                ' True is returned once segpoin, after at least two steps, is a neighbour of curpoin, the first point of the list.
                If (listsecond.Count > 1 And Math.Abs(curpoin.X - segpoin.X) + Math.Abs(curpoin.Y - segpoin.Y) = 1) Then
                    Return True
                End If

            Next

        Next
    End Function

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Colorbars.Show()
    End Sub


    'partie PSF
    Private Sub btn_REP_1_Click(sender As Object, e As EventArgs) Handles btn_REP_1.Click
        ' The reset must come before the highlight, or it would overwrite it.
        frame_in_bleu()
        btn_REP_1.BackgroundImage = My.Resources._1_V
        lbl_1_1.ForeColor = Color.GreenYellow
        lbl_1_2.ForeColor = Color.GreenYellow
    End Sub

    Private Sub btn_REP_2_Click(sender As Object, e As EventArgs) Handles btn_REP_2.Click
        frame_in_bleu()
        btn_REP_2.BackgroundImage = My.Resources._2_V
        lbl_2_1.ForeColor = Color.GreenYellow
        lbl_2_2.ForeColor = Color.GreenYellow
    End Sub

    Private Sub btn_REP_3_Click(sender As Object, e As EventArgs) Handles btn_REP_3.Click
        frame_in_bleu()
        btn_REP_3.BackgroundImage = My.Resources._3_V
        lbl_3_1.ForeColor = Color.GreenYellow
        lbl_3_2.ForeColor = Color.GreenYellow

    End Sub

    Private Sub btn_REP_4_Click(sender As Object, e As EventArgs) Handles btn_REP_4.Click
        frame_in_bleu()
        btn_REP_4.BackgroundImage = My.Resources._4_V
        lbl_4_1.ForeColor = Color.GreenYellow
        lbl_4_2.ForeColor = Color.GreenYellow

    End Sub


    Private Sub frame_in_bleu()
        ' Resets all four buttons and label pairs to blue. Each btn_REP handler calls this first
        ' and then highlights its own, so only one stays green.
        btn_REP_1.BackgroundImage = My.Resources._1_B
        btn_REP_2.BackgroundImage = My.Resources._2_B
        btn_REP_3.BackgroundImage = My.Resources._3_B
        btn_REP_4.BackgroundImage = My.Resources._4_B

        lbl_1_1.ForeColor = Color.DodgerBlue
        lbl_1_2.ForeColor = Color.DodgerBlue
        lbl_2_1.ForeColor = Color.DodgerBlue
        lbl_2_2.ForeColor = Color.DodgerBlue
        lbl_3_1.ForeColor = Color.DodgerBlue
        lbl_3_2.ForeColor = Color.DodgerBlue
        lbl_4_1.ForeColor = Color.DodgerBlue
        lbl_4_2.ForeColor = Color.DodgerBlue
    End Sub


    Private Sub RB_normal_Z_CheckedChanged(sender As Object, e As EventArgs) Handles RB_normal_Z.CheckedChanged
        RB_normal_X.ForeColor = Color.DodgerBlue
        RB_normal_Y.ForeColor = Color.DodgerBlue
        RB_normal_Z.ForeColor = Color.GreenYellow

        ' The labels name the two in-plane axes for the chosen normal, in cyclic order X→Y→Z. Each
        ' pair with its normal is right-handed: Z gives X, Y; X gives Y, Z; Y gives Z, X.
        lbl_1_1.Text = "X"
        lbl_1_2.Text = "Y"

        lbl_2_1.Text = "X"
        lbl_2_2.Text = "Y"

        lbl_3_1.Text = "X"
        lbl_3_2.Text = "Y"

        lbl_4_1.Text = "X"
        lbl_4_2.Text = "Y"

    End Sub

    Private Sub RB_normal_X_CheckedChanged(sender As Object, e As EventArgs) Handles RB_normal_X.CheckedChanged
        RB_normal_X.ForeColor = Color.GreenYellow
        RB_normal_Y.ForeColor = Color.DodgerBlue
        RB_normal_Z.ForeColor = Color.DodgerBlue

        lbl_1_1.Text = "Y"
        lbl_1_2.Text = "Z"

        lbl_2_1.Text = "Y"
        lbl_2_2.Text = "Z"

        lbl_3_1.Text = "Y"
        lbl_3_2.Text = "Z"

        lbl_4_1.Text = "Y"
        lbl_4_2.Text = "Z"


    End Sub

    Private Sub RB_normal_Y_CheckedChanged(sender As Object, e As EventArgs) Handles RB_normal_Y.CheckedChanged
        RB_normal_X.ForeColor = Color.DodgerBlue
        RB_normal_Y.ForeColor = Color.GreenYellow
        RB_normal_Z.ForeColor = Color.DodgerBlue

        lbl_1_1.Text = "Z"
        lbl_1_2.Text = "X"

        lbl_2_1.Text = "Z"
        lbl_2_2.Text = "X"

        lbl_3_1.Text = "Z"
        lbl_3_2.Text = "X"

        lbl_4_1.Text = "Z"
        lbl_4_2.Text = "X"

    End Sub
End Class
