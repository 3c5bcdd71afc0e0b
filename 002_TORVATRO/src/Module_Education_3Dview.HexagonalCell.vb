' Builds a hexagonal prism for the 3D education view and appends its triangles to the shared cube
' group. init_hexa computes twelve corners: a regular hexagon of side A0 in the XZ plane, extruded
' along Y to height C0 and centred on the origin. It copies those corners into the shared PP
' array, then adds geometry according to two check boxes on Module_Education: solid faces in the
' caller's colour, tubes along the eighteen edges, or both. The method only ever adds to
' cube.Children and never removes anything, so calling it twice without clearing cube stacks a
' second prism. It ends by replacing cube.Transform with a zero-angle rotation about Z.
Imports System.Windows.Media.Media3D

Partial Module Module_Education_3Dview

    ''' <summary>
    ''' A0 is the hexagon side (also its corner-to-centre distance) and C0 the prism height along Y.
    ''' couleur is used only for the faces; the edge tubes use fixed colours.
    ''' </summary>
    Public Sub init_hexa(ByVal A0 As Single, ByVal C0 As Single, ByVal couleur As System.Windows.Media.Color)

        ' racine3 is the hexagon's apothem, the distance from the centre to the middle of a side.
        ' With A0 = 2 it is about 1.732, and A2 = 1. The corners (±A0, 0) and (±A2, ±racine3) then
        ' make every side exactly A0 long.
        Dim racine3 As Single = Math.Sqrt(3) * A0 / 2.0
        Dim A2 As Single = A0 / 2.0
        Dim C2 As Single = C0 / 2.0

        ' 12 sommets de l'hexagone
        ' première coordonnées
        Dim A As System.Windows.Media.Media3D.Point3D
        Dim B As System.Windows.Media.Media3D.Point3D
        Dim C As System.Windows.Media.Media3D.Point3D
        Dim D As System.Windows.Media.Media3D.Point3D
        Dim Esommet As System.Windows.Media.Media3D.Point3D
        Dim F As System.Windows.Media.Media3D.Point3D

        'seconde coordonnées
        Dim G As System.Windows.Media.Media3D.Point3D
        Dim H As System.Windows.Media.Media3D.Point3D
        Dim I As System.Windows.Media.Media3D.Point3D
        Dim J As System.Windows.Media.Media3D.Point3D
        Dim K As System.Windows.Media.Media3D.Point3D
        Dim L As System.Windows.Media.Media3D.Point3D

        ' The bottom ring sits at Y = -C2 and runs around the hexagon in order A, B, C, D, E, F.
        ' With A0 = 2 and C0 = 3, A = (-1, -1.5, -1.732) and C = (2, -1.5, 0), and |AB| = |BC| =
        ' 2.
        A = New System.Windows.Media.Media3D.Point3D(-A2, -C2, -racine3)
        B = New System.Windows.Media.Media3D.Point3D(+A2, -C2, -racine3)
        C = New System.Windows.Media.Media3D.Point3D(+A0, -C2, 0)
        D = New System.Windows.Media.Media3D.Point3D(+A2, -C2, +racine3)
        Esommet = New System.Windows.Media.Media3D.Point3D(-A2, -C2, +racine3)
        F = New System.Windows.Media.Media3D.Point3D(-A0, -C2, 0)

        ' The top ring reuses the same X and Z values at Y = +C2, so G lies directly above A, H
        ' above B, and so on up to L above F.
        G = New System.Windows.Media.Media3D.Point3D(-A2, C2, -racine3)
        H = New System.Windows.Media.Media3D.Point3D(+A2, C2, -racine3)
        I = New System.Windows.Media.Media3D.Point3D(+A0, C2, 0)
        J = New System.Windows.Media.Media3D.Point3D(+A2, C2, +racine3)
        K = New System.Windows.Media.Media3D.Point3D(-A2, C2, +racine3)
        L = New System.Windows.Media.Media3D.Point3D(-A0, C2, 0)

        ' PP(0) to PP(5) receive the bottom ring and PP(6) to PP(11) the top ring, both in the
        ' same angular order. As a result PP(k + 6) is always the corner straight above PP(k).
        PP(0).X = A.X : PP(0).Y = A.Y : PP(0).Z = A.Z
        PP(1).X = B.X : PP(1).Y = B.Y : PP(1).Z = B.Z
        PP(2).X = C.X : PP(2).Y = C.Y : PP(2).Z = C.Z
        PP(3).X = D.X : PP(3).Y = D.Y : PP(3).Z = D.Z
        PP(4).X = Esommet.X : PP(4).Y = Esommet.Y : PP(4).Z = Esommet.Z
        PP(5).X = F.X : PP(5).Y = F.Y : PP(5).Z = F.Z
        PP(6).X = G.X : PP(6).Y = G.Y : PP(6).Z = G.Z
        PP(7).X = H.X : PP(7).Y = H.Y : PP(7).Z = H.Z
        PP(8).X = I.X : PP(8).Y = I.Y : PP(8).Z = I.Z
        PP(9).X = J.X : PP(9).Y = J.Y : PP(9).Z = J.Z
        PP(10).X = K.X : PP(10).Y = K.Y : PP(10).Z = K.Z
        PP(11).X = L.X : PP(11).Y = L.Y : PP(11).Z = L.Z

        ' faces triangulaires
        If Module_Education.CB_showface.Checked Then
            ' Every face triangle gets the same couleur; there is no per-face shading here.
            Dim lacouleur As System.Windows.Media.Color = couleur
            'face1
            cube.Children.Add(CreateTriangleModel(Esommet, D, J, lacouleur))
            cube.Children.Add(CreateTriangleModel(Esommet, J, K, lacouleur))

            'face2
            cube.Children.Add(CreateTriangleModel(D, C, I, lacouleur))
            cube.Children.Add(CreateTriangleModel(D, I, J, lacouleur))

            'face3
            cube.Children.Add(CreateTriangleModel(C, B, H, lacouleur))
            cube.Children.Add(CreateTriangleModel(C, H, I, lacouleur))

            'face4
            cube.Children.Add(CreateTriangleModel(B, A, G, lacouleur))
            cube.Children.Add(CreateTriangleModel(B, G, H, lacouleur))

            'face5
            cube.Children.Add(CreateTriangleModel(A, F, L, lacouleur))
            cube.Children.Add(CreateTriangleModel(A, L, G, lacouleur))

            'face6
            cube.Children.Add(CreateTriangleModel(F, Esommet, K, lacouleur))
            cube.Children.Add(CreateTriangleModel(F, K, L, lacouleur))

            'Bas
            cube.Children.Add(CreateTriangleModel(A, F, Esommet, lacouleur))
            cube.Children.Add(CreateTriangleModel(A, Esommet, D, lacouleur))
            cube.Children.Add(CreateTriangleModel(A, D, B, lacouleur))
            cube.Children.Add(CreateTriangleModel(B, D, C, lacouleur))

            'Haut
            cube.Children.Add(CreateTriangleModel(G, L, K, lacouleur))
            cube.Children.Add(CreateTriangleModel(G, K, J, lacouleur))
            cube.Children.Add(CreateTriangleModel(G, J, H, lacouleur))
            cube.Children.Add(CreateTriangleModel(H, J, I, lacouleur))
        End If


        ' edges
        If Module_Education.CB_showarrete.Checked Then
            Dim myHexaArete As New Model3DGroup
            Dim couleurArete As System.Windows.Media.Color
            couleurArete = New System.Windows.Media.Color
            couleurArete = System.Windows.Media.Color.FromArgb(255, 42, 76, 110)
            Dim pas As Integer

            Dim AngleDep As Single
            Dim AngleTes As Single

            Dim Xc As Single, Yc As Single, Zc As Single
            Dim ra As Single
            Dim rb As Single

            Dim HauteurTotale As Single

            Dim T01 As Point3D, T02 As Point3D, T12 As Point3D, T13 As Point3D

            ' pas is the angular step in degrees. Each edge tube is therefore a polygonal cylinder
            ' made of 15-degree strips, 24 strips per full turn.
            pas = 15

            ' coordonnées du sommet de départ de la génératrice
            Xc = H.X
            Yc = H.Y
            Zc = H.Z

            ' ra is the tube radius at the far end and rb at the start. Both read the same
            ' control, so every tube has a constant radius rather than tapering.
            ra = Module_Education.NUD_Edges_Size.Value
            rb = Module_Education.NUD_Edges_Size.Value

            HauteurTotale = A0

            'tiges
            Dim TVisualTop As Point3D, AVisualTop As Point3D
            Dim TVisualBottom As Point3D, AVisualBottom As Point3D

            Dim Tvecteur(0 To 3) As Single
            Dim Avecteur(0 To 3) As Single

            Dim Tvecteurtop(0 To 3) As Single
            Dim Avecteurtop(0 To 3) As Single

            ' 0.5 and sq3_sur_2 are the cosine and sine of 60 degrees, the turn between
            ' neighbouring hexagon sides.
            Dim sq3_sur_2 As Single = Math.Sqrt(3) / 2
            Dim matrot01(,) As Single
            Dim matrot02(,) As Single
            Dim matrot03(,) As Single
            Dim matrot04(,) As Single
            Dim matrot05(,) As Single
            Dim matrot06(,) As Single
            Dim matrot07(,) As Single
            Dim matrot08(,) As Single
            Dim matrot09(,) As Single
            Dim matrot10(,) As Single
            Dim matrot11(,) As Single
            Dim matrot12(,) As Single

            ' Each matrot is a 4×4 homogeneous matrix. Its upper-left 3×3 block rotates about Y
            ' and its last column moves the local origin onto a hexagon corner. The local X axis
            ' is the direction a horizontal tube grows in. matrot01 has no rotation, so a point at
            ' local X = A0 lands on A + (A0, 0, 0), which is B.
            matrot01 = {{1.0, 0.0, 0.0, A.X}, {0.0, 1.0, 0.0, A.Y}, {0.0, 0.0, 1.0, A.Z}, {0.0, 0.0, 0.0, 1}}
            ' This 60-degree turn sends local X to (0.5, 0, √3/2). Starting at B with A0 = 2: (1,
            ' -1.5, -1.732) + 2 × (0.5, 0, 0.866) = (2, -1.5, 0), which is C. So this tube follows
            ' edge BC.
            matrot02 = {{0.5, 0.0, -sq3_sur_2, B.X}, {0.0, 1.0, 0.0, B.Y}, {sq3_sur_2, 0.0, 0.5, B.Z}, {0.0, 0.0, 0.0, 1}}
            ' The opposite turn sends local X to (0.5, 0, -√3/2), so the tube starts at D and
            ' reaches C, following edge DC.
            matrot03 = {{0.5, 0.0, sq3_sur_2, D.X}, {0.0, 1.0, 0.0, D.Y}, {-sq3_sur_2, 0.0, 0.5, D.Z}, {0.0, 0.0, 0.0, 1}}

            ' matrot04 covers edge ED, matrot05 covers FA (direction (0.5, 0, -√3/2) from F), and
            ' matrot06 covers FE. Together with matrot01 to matrot03 these close the bottom ring.
            matrot04 = {{1.0, 0.0, 0.0, Esommet.X}, {0.0, 1.0, 0.0, Esommet.Y}, {0.0, 0.0, 1.0, Esommet.Z}, {0.0, 0.0, 0.0, 1}}
            matrot05 = {{0.5, 0.0, sq3_sur_2, F.X}, {0.0, 1.0, 0.0, F.Y}, {-sq3_sur_2, 0.0, 0.5, F.Z}, {0.0, 0.0, 0.0, 1}}
            matrot06 = {{0.5, 0.0, -sq3_sur_2, F.X}, {0.0, 1.0, 0.0, F.Y}, {sq3_sur_2, 0.0, 0.5, F.Z}, {0.0, 0.0, 0.0, 1}}

            ' The top ring repeats the same six edge directions one ring up: G→H, H→I, J→I, K→J,
            ' L→G and L→K.
            matrot07 = {{1.0, 0.0, 0.0, G.X}, {0.0, 1.0, 0.0, G.Y}, {0.0, 0.0, 1.0, G.Z}, {0.0, 0.0, 0.0, 1}}
            matrot08 = {{0.5, 0.0, -sq3_sur_2, H.X}, {0.0, 1.0, 0.0, H.Y}, {sq3_sur_2, 0.0, 0.5, H.Z}, {0.0, 0.0, 0.0, 1}}
            matrot09 = {{0.5, 0.0, sq3_sur_2, J.X}, {0.0, 1.0, 0.0, J.Y}, {-sq3_sur_2, 0.0, 0.5, J.Z}, {0.0, 0.0, 0.0, 1}}

            matrot10 = {{1.0, 0.0, 0.0, K.X}, {0.0, 1.0, 0.0, K.Y}, {0.0, 0.0, 1.0, K.Z}, {0.0, 0.0, 0.0, 1}}
            matrot11 = {{0.5, 0.0, sq3_sur_2, L.X}, {0.0, 1.0, 0.0, L.Y}, {-sq3_sur_2, 0.0, 0.5, L.Z}, {0.0, 0.0, 0.0, 1}}
            matrot12 = {{0.5, 0.0, -sq3_sur_2, L.X}, {0.0, 1.0, 0.0, L.Y}, {sq3_sur_2, 0.0, 0.5, L.Z}, {0.0, 0.0, 0.0, 1}}


            ' Each pass builds one strip between AngleDep and AngleTes on every tube at once. That
            ' is two triangles for each of the six vertical and twelve horizontal edges, 36
            ' triangles per pass.
            For angledepart = 0 To 360 Step pas

                ' Both angles are multiplied by rad before they go to Math.Cos and Math.Sin.
                AngleDep = angledepart * rad
                AngleTes = (angledepart + pas) * rad

                ' The colour must be set again at the top of every pass. Otherwise the vertical
                ' strips of the next pass would inherit the GreenYellow assigned further down.
                couleurArete = System.Windows.Media.Color.FromArgb(255, System.Windows.Media.Colors.DodgerBlue.R, System.Windows.Media.Colors.DodgerBlue.G, System.Windows.Media.Colors.DodgerBlue.B)


                'arete

                '****************************************************************************************************************************************************************************
                ' Génératrice (1)
                HauteurTotale = C0

                ' coordonnées du sommet de départ de la génératrice
                Xc = A.X
                Yc = A.Y
                Zc = A.Z


                ' Two points lie on a circle of radius rb around the base corner, and the other
                ' two lie at the same angles but HauteurTotale (C0) higher, on the top corner.
                ' With rb = 0.1, AngleDep = 0° and AngleTes = 15°, T01 = (Xc + 0.1, Yc, Zc) and
                ' T02 ≈ (Xc + 0.0966, Yc, Zc + 0.0259).
                T01 = New Point3D(Xc + rb * Math.Cos(AngleDep), Yc, Zc + rb * Math.Sin(AngleDep))
                T02 = New Point3D(Xc + rb * Math.Cos(AngleTes), Yc, Zc + rb * Math.Sin(AngleTes))
                T12 = New Point3D(Xc + ra * Math.Cos(AngleTes), Yc + HauteurTotale, Zc + ra * Math.Sin(AngleTes))
                T13 = New Point3D(Xc + ra * Math.Cos(AngleDep), Yc + HauteurTotale, Zc + ra * Math.Sin(AngleDep))

                ' The quad T01, T02, T12, T13 is split along the diagonal T01–T12 into two
                ' triangles.
                cube.Children.Add(CreateTriangleModel(T01, T02, T12, couleurArete))
                cube.Children.Add(CreateTriangleModel(T12, T13, T01, couleurArete))

                ' Génératrice (2)

                ' coordonnées du sommet de départ de la génératrice
                Xc = B.X
                ' The remaining vertical edges, B through F, repeat the same strip. Only the
                ' centre changes, and HauteurTotale stays at C0, so each tube reaches the top
                ' corner above its base corner.
                Yc = B.Y
                Zc = B.Z

                T01 = New Point3D(Xc + rb * Math.Cos(AngleDep), Yc, Zc + rb * Math.Sin(AngleDep))
                T02 = New Point3D(Xc + rb * Math.Cos(AngleTes), Yc, Zc + rb * Math.Sin(AngleTes))
                T12 = New Point3D(Xc + ra * Math.Cos(AngleTes), Yc + HauteurTotale, Zc + ra * Math.Sin(AngleTes))
                T13 = New Point3D(Xc + ra * Math.Cos(AngleDep), Yc + HauteurTotale, Zc + ra * Math.Sin(AngleDep))

                cube.Children.Add(CreateTriangleModel(T01, T02, T12, couleurArete))
                cube.Children.Add(CreateTriangleModel(T12, T13, T01, couleurArete))

                ' Génératrice (3)

                ' coordonnées du sommet de départ de la génératrice
                Xc = C.X
                Yc = C.Y
                Zc = C.Z

                T01 = New Point3D(Xc + rb * Math.Cos(AngleDep), Yc, Zc + rb * Math.Sin(AngleDep))
                T02 = New Point3D(Xc + rb * Math.Cos(AngleTes), Yc, Zc + rb * Math.Sin(AngleTes))
                T12 = New Point3D(Xc + ra * Math.Cos(AngleTes), Yc + HauteurTotale, Zc + ra * Math.Sin(AngleTes))
                T13 = New Point3D(Xc + ra * Math.Cos(AngleDep), Yc + HauteurTotale, Zc + ra * Math.Sin(AngleDep))

                cube.Children.Add(CreateTriangleModel(T01, T02, T12, couleurArete))
                cube.Children.Add(CreateTriangleModel(T12, T13, T01, couleurArete))

                ' Génératrice (4)

                ' coordonnées du sommet de départ de la génératrice
                Xc = D.X
                Yc = D.Y
                Zc = D.Z

                T01 = New Point3D(Xc + rb * Math.Cos(AngleDep), Yc, Zc + rb * Math.Sin(AngleDep))
                T02 = New Point3D(Xc + rb * Math.Cos(AngleTes), Yc, Zc + rb * Math.Sin(AngleTes))
                T12 = New Point3D(Xc + ra * Math.Cos(AngleTes), Yc + HauteurTotale, Zc + ra * Math.Sin(AngleTes))
                T13 = New Point3D(Xc + ra * Math.Cos(AngleDep), Yc + HauteurTotale, Zc + ra * Math.Sin(AngleDep))

                cube.Children.Add(CreateTriangleModel(T01, T02, T12, couleurArete))
                cube.Children.Add(CreateTriangleModel(T12, T13, T01, couleurArete))

                ' Génératrice (5)

                ' coordonnées du sommet de départ de la génératrice
                Xc = Esommet.X
                Yc = Esommet.Y
                Zc = Esommet.Z

                T01 = New Point3D(Xc + rb * Math.Cos(AngleDep), Yc, Zc + rb * Math.Sin(AngleDep))
                T02 = New Point3D(Xc + rb * Math.Cos(AngleTes), Yc, Zc + rb * Math.Sin(AngleTes))
                T12 = New Point3D(Xc + ra * Math.Cos(AngleTes), Yc + HauteurTotale, Zc + ra * Math.Sin(AngleTes))
                T13 = New Point3D(Xc + ra * Math.Cos(AngleDep), Yc + HauteurTotale, Zc + ra * Math.Sin(AngleDep))

                cube.Children.Add(CreateTriangleModel(T01, T02, T12, couleurArete))
                cube.Children.Add(CreateTriangleModel(T12, T13, T01, couleurArete))

                ' Génératrice (6)

                ' coordonnées du sommet de départ de la génératrice
                Xc = F.X
                Yc = F.Y
                Zc = F.Z

                T01 = New Point3D(Xc + rb * Math.Cos(AngleDep), Yc, Zc + rb * Math.Sin(AngleDep))
                T02 = New Point3D(Xc + rb * Math.Cos(AngleTes), Yc, Zc + rb * Math.Sin(AngleTes))
                T12 = New Point3D(Xc + ra * Math.Cos(AngleTes), Yc + HauteurTotale, Zc + ra * Math.Sin(AngleTes))
                T13 = New Point3D(Xc + ra * Math.Cos(AngleDep), Yc + HauteurTotale, Zc + ra * Math.Sin(AngleDep))

                cube.Children.Add(CreateTriangleModel(T01, T02, T12, couleurArete))
                cube.Children.Add(CreateTriangleModel(T12, T13, T01, couleurArete))

                '****************************************************************************************************************************************************************************

                HauteurTotale = A0 + rb / 2

                ' The local circle lies in the local YZ plane at local X = 0. The fourth component
                ' is 1, so the matrix's translation column is applied.
                Tvecteur(0) = 0.0 : Tvecteur(1) = rb * Math.Cos(AngleDep) : Tvecteur(2) = rb * Math.Sin(AngleDep) : Tvecteur(3) = 1

                Avecteur(0) = 0.0 : Avecteur(1) = rb * Math.Cos(AngleTes) : Avecteur(2) = rb * Math.Sin(AngleTes) : Avecteur(3) = 1

                ' The far circle sits at local X = A0 + rb/2, slightly past the opposite corner.
                ' With A0 = 2 and rb = 0.1 that is 2.05. The far points take their angles
                ' crosswise (Tvecteurtop uses AngleTes, Avecteurtop uses AngleDep), so Tvecteur,
                ' Avecteur, Tvecteurtop, Avecteurtop walk around the strip's quad in order.
                Tvecteurtop(0) = 0.0 + HauteurTotale : Tvecteurtop(1) = ra * Math.Cos(AngleTes) : Tvecteurtop(2) = ra * Math.Sin(AngleTes) : Tvecteurtop(3) = 1

                Avecteurtop(0) = 0.0 + HauteurTotale : Avecteurtop(1) = ra * Math.Cos(AngleDep) : Avecteurtop(2) = ra * Math.Sin(AngleDep) : Avecteurtop(3) = 1


                ' The horizontal tubes are drawn in GreenYellow, which sets them apart from the
                ' DodgerBlue vertical ones.
                couleurArete = System.Windows.Media.Color.FromArgb(255, System.Windows.Media.Colors.GreenYellow.R, System.Windows.Media.Colors.GreenYellow.G, System.Windows.Media.Colors.GreenYellow.B)


                ' The TVisualTop and AVisualTop points land at the tube's start corner, and the
                ' TVisualBottom and AVisualBottom points at its far end. With matrot07, this strip
                ' belongs to edge G→H.
                TVisualTop = Produit_Matrice_Vecteur(matrot07, Tvecteur)
                AVisualTop = Produit_Matrice_Vecteur(matrot07, Avecteur)

                TVisualBottom = Produit_Matrice_Vecteur(matrot07, Tvecteurtop)
                AVisualBottom = Produit_Matrice_Vecteur(matrot07, Avecteurtop)

                ' The two triangles share the diagonal TVisualTop–TVisualBottom and together cover
                ' the quad.
                cube.Children.Add(CreateTriangleModel(TVisualTop, AVisualTop, TVisualBottom, couleurArete))
                cube.Children.Add(CreateTriangleModel(TVisualBottom, AVisualBottom, TVisualTop, couleurArete))


                ' Strip of the tube on edge A→B.
                TVisualTop = Produit_Matrice_Vecteur(matrot01, Tvecteur)
                AVisualTop = Produit_Matrice_Vecteur(matrot01, Avecteur)

                TVisualBottom = Produit_Matrice_Vecteur(matrot01, Tvecteurtop)
                AVisualBottom = Produit_Matrice_Vecteur(matrot01, Avecteurtop)

                cube.Children.Add(CreateTriangleModel(TVisualTop, AVisualTop, TVisualBottom, couleurArete))
                cube.Children.Add(CreateTriangleModel(TVisualBottom, AVisualBottom, TVisualTop, couleurArete))


                ' Strip of the tube on edge K→J.
                TVisualTop = Produit_Matrice_Vecteur(matrot10, Tvecteur)
                AVisualTop = Produit_Matrice_Vecteur(matrot10, Avecteur)

                TVisualBottom = Produit_Matrice_Vecteur(matrot10, Tvecteurtop)
                AVisualBottom = Produit_Matrice_Vecteur(matrot10, Avecteurtop)

                cube.Children.Add(CreateTriangleModel(TVisualTop, AVisualTop, TVisualBottom, couleurArete))
                cube.Children.Add(CreateTriangleModel(TVisualBottom, AVisualBottom, TVisualTop, couleurArete))


                ' Strip of the tube on edge E→D.
                TVisualTop = Produit_Matrice_Vecteur(matrot04, Tvecteur)
                AVisualTop = Produit_Matrice_Vecteur(matrot04, Avecteur)

                TVisualBottom = Produit_Matrice_Vecteur(matrot04, Tvecteurtop)
                AVisualBottom = Produit_Matrice_Vecteur(matrot04, Avecteurtop)

                cube.Children.Add(CreateTriangleModel(TVisualTop, AVisualTop, TVisualBottom, couleurArete))
                cube.Children.Add(CreateTriangleModel(TVisualBottom, AVisualBottom, TVisualTop, couleurArete))


                ' Strip of the tube on edge B→C.
                TVisualTop = Produit_Matrice_Vecteur(matrot02, Tvecteur)
                AVisualTop = Produit_Matrice_Vecteur(matrot02, Avecteur)

                TVisualBottom = Produit_Matrice_Vecteur(matrot02, Tvecteurtop)
                AVisualBottom = Produit_Matrice_Vecteur(matrot02, Avecteurtop)

                cube.Children.Add(CreateTriangleModel(TVisualTop, AVisualTop, TVisualBottom, couleurArete))
                cube.Children.Add(CreateTriangleModel(TVisualBottom, AVisualBottom, TVisualTop, couleurArete))


                ' Strip of the tube on edge H→I.
                TVisualTop = Produit_Matrice_Vecteur(matrot08, Tvecteur)
                AVisualTop = Produit_Matrice_Vecteur(matrot08, Avecteur)

                TVisualBottom = Produit_Matrice_Vecteur(matrot08, Tvecteurtop)
                AVisualBottom = Produit_Matrice_Vecteur(matrot08, Avecteurtop)

                cube.Children.Add(CreateTriangleModel(TVisualTop, AVisualTop, TVisualBottom, couleurArete))
                cube.Children.Add(CreateTriangleModel(TVisualBottom, AVisualBottom, TVisualTop, couleurArete))


                ' Strip of the tube on edge J→I.
                TVisualTop = Produit_Matrice_Vecteur(matrot09, Tvecteur)
                AVisualTop = Produit_Matrice_Vecteur(matrot09, Avecteur)

                TVisualBottom = Produit_Matrice_Vecteur(matrot09, Tvecteurtop)
                AVisualBottom = Produit_Matrice_Vecteur(matrot09, Avecteurtop)

                cube.Children.Add(CreateTriangleModel(TVisualTop, AVisualTop, TVisualBottom, couleurArete))
                cube.Children.Add(CreateTriangleModel(TVisualBottom, AVisualBottom, TVisualTop, couleurArete))


                ' Strip of the tube on edge D→C.
                TVisualTop = Produit_Matrice_Vecteur(matrot03, Tvecteur)
                AVisualTop = Produit_Matrice_Vecteur(matrot03, Avecteur)

                TVisualBottom = Produit_Matrice_Vecteur(matrot03, Tvecteurtop)
                AVisualBottom = Produit_Matrice_Vecteur(matrot03, Avecteurtop)

                cube.Children.Add(CreateTriangleModel(TVisualTop, AVisualTop, TVisualBottom, couleurArete))
                cube.Children.Add(CreateTriangleModel(TVisualBottom, AVisualBottom, TVisualTop, couleurArete))


                ' Strip of the tube on edge L→G.
                TVisualTop = Produit_Matrice_Vecteur(matrot11, Tvecteur)
                AVisualTop = Produit_Matrice_Vecteur(matrot11, Avecteur)

                TVisualBottom = Produit_Matrice_Vecteur(matrot11, Tvecteurtop)
                AVisualBottom = Produit_Matrice_Vecteur(matrot11, Avecteurtop)

                cube.Children.Add(CreateTriangleModel(TVisualTop, AVisualTop, TVisualBottom, couleurArete))
                cube.Children.Add(CreateTriangleModel(TVisualBottom, AVisualBottom, TVisualTop, couleurArete))


                ' Strip of the tube on edge L→K.
                TVisualTop = Produit_Matrice_Vecteur(matrot12, Tvecteur)
                AVisualTop = Produit_Matrice_Vecteur(matrot12, Avecteur)

                TVisualBottom = Produit_Matrice_Vecteur(matrot12, Tvecteurtop)
                AVisualBottom = Produit_Matrice_Vecteur(matrot12, Avecteurtop)

                cube.Children.Add(CreateTriangleModel(TVisualTop, AVisualTop, TVisualBottom, couleurArete))
                cube.Children.Add(CreateTriangleModel(TVisualBottom, AVisualBottom, TVisualTop, couleurArete))


                ' Strip of the tube on edge F→A.
                TVisualTop = Produit_Matrice_Vecteur(matrot05, Tvecteur)
                AVisualTop = Produit_Matrice_Vecteur(matrot05, Avecteur)

                TVisualBottom = Produit_Matrice_Vecteur(matrot05, Tvecteurtop)
                AVisualBottom = Produit_Matrice_Vecteur(matrot05, Avecteurtop)

                cube.Children.Add(CreateTriangleModel(TVisualTop, AVisualTop, TVisualBottom, couleurArete))
                cube.Children.Add(CreateTriangleModel(TVisualBottom, AVisualBottom, TVisualTop, couleurArete))


                ' Strip of the tube on edge F→E, the last of the twelve horizontal edges.
                TVisualTop = Produit_Matrice_Vecteur(matrot06, Tvecteur)
                AVisualTop = Produit_Matrice_Vecteur(matrot06, Avecteur)

                TVisualBottom = Produit_Matrice_Vecteur(matrot06, Tvecteurtop)
                AVisualBottom = Produit_Matrice_Vecteur(matrot06, Avecteurtop)

                cube.Children.Add(CreateTriangleModel(TVisualTop, AVisualTop, TVisualBottom, couleurArete))
                cube.Children.Add(CreateTriangleModel(TVisualBottom, AVisualBottom, TVisualTop, couleurArete))

            Next

        End If

        ' This runs whether or not any geometry was added. It replaces whatever transform cube had
        ' before, so any earlier rotation is dropped.
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        ' A zero angle about Z leaves the prism unrotated. Because myAxisAngleRotation3d stays
        ' reachable, setting its Angle later turns the whole cube group about the Z axis.
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        cube.Transform = myRotateTransform3D

    End Sub

End Module
