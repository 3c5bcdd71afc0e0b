' Builds a WPF 3D model of a hexagonal prism centred on the origin and appends its triangles to
' the shared cube_2 group. The top and bottom hexagons lie in the XZ plane and the Y axis runs up
' through the centre. Depending on two check boxes, the model gets solid faces, edges drawn as
' thin cylinders, both, or neither. Horizontal edge cylinders are built once along a local X axis
' and placed on each edge with 4x4 homogeneous matrices through Produit_Matrice_Vecteur. The
' routine also stores the twelve vertices in the module array PP and attaches a fresh Z-axis
' rotation to cube_2.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Math

Partial Module Module_Education_3Dview

    ''' <summary>
    ''' A0 is both the side length and the circumradius of the hexagon, and C0 is the prism height.
    ''' couleur colours the faces only, because the edge cylinders use fixed colours. Triangles are
    ''' appended to cube_2 without clearing it, so the caller has to empty cube_2 before a rebuild
    ''' if the old geometry should go away.
    ''' </summary>
    Public Sub init_hexa_2(ByVal A0 As Single, ByVal C0 As Single, ByVal couleur As Color)
        ' B is the hexagon's apothem and c is half a side. For example, A0 = 2 gives B ≈ 1.732 and
        ' c = 1, so a1 = (-1, -C0/2, -1.732) lies sqrt(1 + 3) = 2 = A0 from the Y axis, like every
        ' other vertex.
        Dim B As Single = Sqrt(3.0F) * A0 / 2
        Dim c As Single = A0 / 2
        Dim d As Single = C0 / 2
        Dim a1 As Point3D
        Dim b1 As Point3D
        Dim c1 As Point3D
        Dim d1 As Point3D
        Dim e1 As Point3D
        Dim f1 As Point3D
        Dim a2 As Point3D
        Dim b2 As Point3D
        Dim c2 As Point3D
        Dim d2 As Point3D
        Dim e2 As Point3D
        Dim f2 As Point3D

        ' Letters a to f walk around the hexagon in order, starting at a and passing through c at
        ' +X and f at -X. Suffix 1 marks the bottom ring at y = -C0/2 and suffix 2 marks the top
        ' ring at y = +C0/2.
        a1 = New Point3D(-c, -C0 / 2, -B)
        b1 = New Point3D(c, -C0 / 2, -B)
        c1 = New Point3D(A0, -C0 / 2, 0)
        d1 = New Point3D(c, -C0 / 2, B)
        e1 = New Point3D(-c, -C0 / 2, B)
        f1 = New Point3D(-A0, -C0 / 2, 0)
        a2 = New Point3D(-c, C0 / 2, -B)
        b2 = New Point3D(c, C0 / 2, -B)
        c2 = New Point3D(A0, C0 / 2, 0)
        d2 = New Point3D(c, C0 / 2, B)
        e2 = New Point3D(-c, C0 / 2, B)
        f2 = New Point3D(-A0, C0 / 2, 0)

        ' PP receives the vertices in letter order, indices 0 to 5 for the bottom ring and 6 to 11
        ' for the top. PP therefore needs at least twelve elements.
        PP(0).X = a1.X '// a1
        PP(0).Y = a1.Y
        PP(0).Z = a1.Z
        PP(1).X = b1.X '// b1
        PP(1).Y = b1.Y
        PP(1).Z = b1.Z
        PP(2).X = c1.X '// c1
        PP(2).Y = c1.Y
        PP(2).Z = c1.Z
        PP(3).X = d1.X '// d1
        PP(3).Y = d1.Y
        PP(3).Z = d1.Z
        PP(4).X = e1.X '// e1
        PP(4).Y = e1.Y
        PP(4).Z = e1.Z
        PP(5).X = f1.X '// f1
        PP(5).Y = f1.Y
        PP(5).Z = f1.Z
        PP(6).X = a2.X '// a2
        PP(6).Y = a2.Y
        PP(6).Z = a2.Z
        PP(7).X = b2.X '// b2
        PP(7).Y = b2.Y
        PP(7).Z = b2.Z
        PP(8).X = c2.X '// c2
        PP(8).Y = c2.Y
        PP(8).Z = c2.Z
        PP(9).X = d2.X '// d2
        PP(9).Y = d2.Y
        PP(9).Z = d2.Z
        PP(10).X = e2.X '// e2
        PP(10).Y = e2.Y
        PP(10).Z = e2.Z
        PP(11).X = f2.X ' // f2
        PP(11).Y = f2.Y
        PP(11).Z = f2.Z

        ' The faces are 20 triangles: 12 for the six rectangular sides, then a fan of 4 for each
        ' hexagonal cap.
        If Module_Education.CB_showface.Checked = True Then

            ' Each side rectangle is split along a diagonal into two triangles that share two
            ' corners, here e1-d1-d2 and e1-d2-e2.
            cube_2.Children.Add(CreateTriangleModel(e1, d1, d2, couleur))
            cube_2.Children.Add(CreateTriangleModel(e1, d2, e2, couleur))
            cube_2.Children.Add(CreateTriangleModel(d1, c1, c2, couleur))
            cube_2.Children.Add(CreateTriangleModel(d1, c2, d2, couleur))
            cube_2.Children.Add(CreateTriangleModel(c1, b1, b2, couleur))
            cube_2.Children.Add(CreateTriangleModel(c1, b2, c2, couleur))
            cube_2.Children.Add(CreateTriangleModel(b1, a1, a2, couleur))
            cube_2.Children.Add(CreateTriangleModel(b1, a2, b2, couleur))
            cube_2.Children.Add(CreateTriangleModel(a1, f1, f2, couleur))
            cube_2.Children.Add(CreateTriangleModel(a1, f2, a2, couleur))
            cube_2.Children.Add(CreateTriangleModel(f1, e1, e2, couleur))
            cube_2.Children.Add(CreateTriangleModel(f1, e2, f2, couleur))
            ' The bottom cap is a fan from a1 plus one triangle b1-d1-c1. Together they cover all
            ' six bottom vertices without overlap.
            cube_2.Children.Add(CreateTriangleModel(a1, f1, e1, couleur))
            cube_2.Children.Add(CreateTriangleModel(a1, e1, d1, couleur))
            cube_2.Children.Add(CreateTriangleModel(a1, d1, b1, couleur))
            cube_2.Children.Add(CreateTriangleModel(b1, d1, c1, couleur))
            cube_2.Children.Add(CreateTriangleModel(a2, f2, e2, couleur)) '// Top edge
            cube_2.Children.Add(CreateTriangleModel(a2, e2, d2, couleur))
            cube_2.Children.Add(CreateTriangleModel(a2, d2, b2, couleur))
            cube_2.Children.Add(CreateTriangleModel(b2, d2, c2, couleur))
        End If

        ' Edges are drawn as open cylinders of radius NUD_Edges_Size. Each cylinder is
        ' approximated by 24 quad strips of 15 degrees, and each strip is two triangles.
        If Module_Education.CB_showarrete.Checked = True Then
            Dim cube111 As Model3DGroup
            cube111 = New Model3DGroup

            Dim couleur_int As Color
            couleur_int = New Color
            couleur_int = System.Windows.Media.Color.FromArgb(255, 42, 76, 110)
            Dim lestheta1 As Single
            Dim lestheta2 As Single
            Dim pasangulaire As Integer
            Dim angle As Integer

            Dim xc As Single
            Dim yc As Single
            Dim zc As Single
            Dim Rayon1 As Single
            Dim rayon2 As Single
            Dim P1, P2, P3, P4 As Point3D

            ' R is reused as a cylinder length. It is C0 for the vertical edges and A0 + Rayon1/2
            ' for the horizontal ones.
            Dim R As Single
            R = A0

            pasangulaire = 15

            xc = b2.X
            yc = b2.Y
            zc = b2.Z
            ' Both radii come from the same control. Because they are equal, each strip has
            ' parallel sides and the shape is a straight cylinder, not a cone.
            rayon2 = CType(Module_Education.NUD_Edges_Size.Value, Single)
            Rayon1 = CType(Module_Education.NUD_Edges_Size.Value, Single)

            ' ppp1 to ppp4 hold homogeneous points (x, y, z, 1). The trailing 1 makes the fourth
            ' matrix column add the translation.
            Dim ppp1(3) As Single
            Dim ppp2(3) As Single
            Dim ppp3(3) As Single
            Dim ppp4(3) As Single
            Dim TH0(3) As Single
            Dim th02(3) As Single
            Dim th04(3) As Single
            Dim th03(3) As Single

            ' The rotation blocks below use cos 60° = 0.5 and sin 60° = cos30, so each one turns
            ' the local X axis by ±60° about Y.
            Dim cos30 As Single = Sqrt(3.0F) / 2.0F
            ' MatT0 has no rotation and only moves the origin to a1. Local +X then runs from a1 to
            ' b1, because b1 - a1 = (A0, 0, 0).
            Dim MatT0 As Single(,) = {{1.0F, 0.0F, 0.0F, a1.X},
                   {0.0F, 1.0F, 0.0F, a1.Y},
                   {0.0F, 0.0F, 1.0F, a1.Z},
                   {0.0F, 0.0F, 0.0F, 1.0F}}
            ' MatT3 maps local (x, 0, 0) to b1 + (0.5x, 0, cos30·x). With x = A0 this gives b1 +
            ' (A0/2, 0, B) = c1, so the cylinder follows edge b1-c1.
            Dim MatT3 As Single(,) = {{0.5F, 0.0F, -cos30, b1.X},
                  {0.0F, 1.0F, 0.0F, b1.Y},
                  {cos30, 0.0F, 0.5F, b1.Z},
                  {0.0F, 0.0F, 0.0F, 1.0F}}
            ' MatT6 sends local +X from d1 toward c1, since c1 - d1 = (A0/2, 0, -B).
            Dim MatT6 As Single(,) = {{0.5F, 0.0F, cos30, d1.X},
                  {0.0F, 1.0F, 0.0F, d1.Y},
                  {-cos30, 0.0F, 0.5F, d1.Z},
                  {0.0F, 0.0F, 0.0F, 1.0F}}

            ' MatT1 runs along +X from e1 to d1.
            Dim MatT1 As Single(,) = {{1.0F, 0.0F, 0.0F, e1.X},
                  {0.0F, 1.0F, 0.0F, e1.Y},
                  {0.0F, 0.0F, 1.0F, e1.Z},
                  {0.0F, 0.0F, 0.0F, 1.0F}}
            ' MatT4 sends local +X from f1 toward a1, since a1 - f1 = (A0/2, 0, -B).
            Dim MatT4 As Single(,) = {{0.5F, 0.0F, cos30, f1.X},
                  {0.0F, 1.0F, 0.0F, f1.Y},
                  {-cos30, 0.0F, 0.5F, f1.Z},
                  {0.0F, 0.0F, 0.0F, 1.0F}}
            ' MatT7 shares its origin f1 with MatT4 but rotates the other way, so the cylinder
            ' runs from f1 toward e1.
            Dim MatT7 As Single(,) = {{0.5F, 0.0F, -cos30, f1.X},
                  {0.0F, 1.0F, 0.0F, f1.Y},
                  {cos30, 0.0F, 0.5F, f1.Z},
                  {0.0F, 0.0F, 0.0F, 1.0F}}

            ' MatT2, MatT5, MatT8, MatT9, MatT10 and MatT11 repeat the bottom-ring matrices with
            ' the top-ring vertices. Between them the twelve matrices cover all twelve hexagon
            ' edges.
            Dim MatT2 As Single(,) = {{1.0F, 0.0F, 0.0F, a2.X},
                   {0.0F, 1.0F, 0.0F, a2.Y},
                   {0.0F, 0.0F, 1.0F, a2.Z},
                   {0.0F, 0.0F, 0.0F, 1.0F}}
            Dim MatT5 As Single(,) = {{0.5F, 0.0F, -cos30, b2.X},
                  {0.0F, 1.0F, 0.0F, b2.Y},
                  {cos30, 0.0F, 0.5F, b2.Z},
                  {0.0F, 0.0F, 0.0F, 1.0F}}
            Dim MatT8 As Single(,) = {{0.5F, 0.0F, cos30, d2.X},
                  {0.0F, 1.0F, 0.0F, d2.Y},
                  {-cos30, 0.0F, 0.5F, d2.Z},
                  {0.0F, 0.0F, 0.0F, 1.0F}}

            Dim MatT9 As Single(,) = {{1.0F, 0.0F, 0.0F, e2.X},
                  {0.0F, 1.0F, 0.0F, e2.Y},
                  {0.0F, 0.0F, 1.0F, e2.Z},
                  {0.0F, 0.0F, 0.0F, 1.0F}}
            Dim MatT10 As Single(,) = {{0.5F, 0.0F, cos30, f2.X},
                  {0.0F, 1.0F, 0.0F, f2.Y},
                  {-cos30, 0.0F, 0.5F, f2.Z},
                  {0.0F, 0.0F, 0.0F, 1.0F}}
            Dim MatT11 As Single(,) = {{0.5F, 0.0F, -cos30, f2.X},
                  {0.0F, 1.0F, 0.0F, f2.Y},
                  {cos30, 0.0F, 0.5F, f2.Z},
                  {0.0F, 0.0F, 0.0F, 1.0F}}

            ' The loop runs 0, 15, …, 360 inclusive, which is 25 passes. The last pass covers 360°
            ' to 375°, so it overlaps the first strip.
            For angle = 0 To 360 Step pasangulaire

                ' The angles are in degrees and are scaled by the module's rad factor before being
                ' passed to Cos and Sin.
                lestheta1 = angle * rad
                lestheta2 = (angle + pasangulaire) * rad

                ' Vertical edges are DodgerBlue and horizontal edges are GreenYellow. couleur_int
                ' is set again on every pass before it is used.
                couleur_int = Color.FromArgb(255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)

                ' pour les cylindres horizontaux centraux
                R = C0
                ' Each vertical edge starts at a bottom vertex, its circle lying in the XZ plane
                ' around that vertex. It rises by R = C0, so it ends at the matching top vertex,
                ' for example a1 up to a2.
                xc = a1.X
                yc = a1.Y
                zc = a1.Z

                ' P1 and P2 lie on the lower circle at the two strip angles, and P3 and P4 lie
                ' directly above them. Together they form one rectangular strip of the cylinder
                ' wall.
                P1 = New Point3D(xc + Rayon1 * Cos(lestheta1), yc, zc + Rayon1 * Sin(lestheta1))
                P2 = New Point3D(xc + Rayon1 * Cos(lestheta2), yc, zc + Rayon1 * Sin(lestheta2))
                P3 = New Point3D(xc + rayon2 * Cos(lestheta2), yc + R, zc + rayon2 * Sin(lestheta2))
                P4 = New Point3D(xc + rayon2 * Cos(lestheta1), yc + R, zc + rayon2 * Sin(lestheta1))

                ' The strip is split along its P1-P3 diagonal into two triangles.
                cube_2.Children.Add(CreateTriangleModel(P1, P2, P3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(P3, P4, P1, couleur_int))


                xc = b1.X
                yc = b1.Y
                zc = b1.Z

                P1 = New Point3D(xc + Rayon1 * Cos(lestheta1), yc, zc + Rayon1 * Sin(lestheta1))
                P2 = New Point3D(xc + Rayon1 * Cos(lestheta2), yc, zc + Rayon1 * Sin(lestheta2))
                P3 = New Point3D(xc + rayon2 * Cos(lestheta2), yc + R, zc + rayon2 * Sin(lestheta2))
                P4 = New Point3D(xc + rayon2 * Cos(lestheta1), yc + R, zc + rayon2 * Sin(lestheta1))

                cube_2.Children.Add(CreateTriangleModel(P1, P2, P3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(P3, P4, P1, couleur_int))


                xc = c1.X
                yc = c1.Y
                zc = c1.Z

                P1 = New Point3D(xc + Rayon1 * Cos(lestheta1), yc, zc + Rayon1 * Sin(lestheta1))
                P2 = New Point3D(xc + Rayon1 * Cos(lestheta2), yc, zc + Rayon1 * Sin(lestheta2))
                P3 = New Point3D(xc + rayon2 * Cos(lestheta2), yc + R, zc + rayon2 * Sin(lestheta2))
                P4 = New Point3D(xc + rayon2 * Cos(lestheta1), yc + R, zc + rayon2 * Sin(lestheta1))

                cube_2.Children.Add(CreateTriangleModel(P1, P2, P3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(P3, P4, P1, couleur_int))

                xc = d1.X
                yc = d1.Y
                zc = d1.Z

                P1 = New Point3D(xc + Rayon1 * Cos(lestheta1), yc, zc + Rayon1 * Sin(lestheta1))
                P2 = New Point3D(xc + Rayon1 * Cos(lestheta2), yc, zc + Rayon1 * Sin(lestheta2))
                P3 = New Point3D(xc + rayon2 * Cos(lestheta2), yc + R, zc + rayon2 * Sin(lestheta2))
                P4 = New Point3D(xc + rayon2 * Cos(lestheta1), yc + R, zc + rayon2 * Sin(lestheta1))

                cube_2.Children.Add(CreateTriangleModel(P1, P2, P3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(P3, P4, P1, couleur_int))

                xc = e1.X
                yc = e1.Y
                zc = e1.Z

                P1 = New Point3D(xc + Rayon1 * Cos(lestheta1), yc, zc + Rayon1 * Sin(lestheta1))
                P2 = New Point3D(xc + Rayon1 * Cos(lestheta2), yc, zc + Rayon1 * Sin(lestheta2))
                P3 = New Point3D(xc + rayon2 * Cos(lestheta2), yc + R, zc + rayon2 * Sin(lestheta2))
                P4 = New Point3D(xc + rayon2 * Cos(lestheta1), yc + R, zc + rayon2 * Sin(lestheta1))

                cube_2.Children.Add(CreateTriangleModel(P1, P2, P3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(P3, P4, P1, couleur_int))

                ' f1 is the last of the six vertical edges, one per bottom vertex.
                xc = f1.X
                yc = f1.Y
                zc = f1.Z

                P1 = New Point3D(xc + Rayon1 * Cos(lestheta1), yc, zc + Rayon1 * Sin(lestheta1))
                P2 = New Point3D(xc + Rayon1 * Cos(lestheta2), yc, zc + Rayon1 * Sin(lestheta2))
                P3 = New Point3D(xc + rayon2 * Cos(lestheta2), yc + R, zc + rayon2 * Sin(lestheta2))
                P4 = New Point3D(xc + rayon2 * Cos(lestheta1), yc + R, zc + rayon2 * Sin(lestheta1))

                cube_2.Children.Add(CreateTriangleModel(P1, P2, P3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(P3, P4, P1, couleur_int))

                '//// cylindres horizontaux exterieurs
                R = A0 + Rayon1 / 2


                ' The horizontal cylinder is built in local coordinates along +X from 0 to R, with
                ' its circle in the local YZ plane. R = A0 + Rayon1/2 overshoots the far vertex by
                ' half a radius. For example, A0 = 1 and Rayon1 = 0.1 give R = 1.05.
                ppp1(0) = 0
                ppp1(1) = Rayon1 * Cos(lestheta1)
                ppp1(2) = Rayon1 * Sin(lestheta1)
                ppp1(3) = 1

                ppp2(0) = 0
                ppp2(1) = Rayon1 * Cos(lestheta2)
                ppp2(2) = Rayon1 * Sin(lestheta2)
                ppp2(3) = 1

                ppp3(0) = 0 + R
                ppp3(1) = rayon2 * Cos(lestheta2)
                ppp3(2) = rayon2 * Sin(lestheta2)
                ppp3(3) = 1
                ppp4(0) = 0 + R
                ppp4(1) = rayon2 * Cos(lestheta1)
                ppp4(2) = rayon2 * Sin(lestheta1)
                ppp4(3) = 1
                couleur_int = Color.FromArgb(255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)

                Dim TP1, TP2, TP3, TP4 As Point3D

                ' MatT2
                TP1 = Produit_Matrice_Vecteur(MatT2, ppp1)
                ' The same four local points are transformed for every edge, so only the matrix
                ' changes between blocks. MatT2 places this strip along the top edge a2-b2.
                TP2 = Produit_Matrice_Vecteur(MatT2, ppp2)
                TP3 = Produit_Matrice_Vecteur(MatT2, ppp3)
                TP4 = Produit_Matrice_Vecteur(MatT2, ppp4)

                ' The triangle order matches the vertical strips, with the P1-P3 diagonal becoming
                ' TP1-TP3.
                cube_2.Children.Add(CreateTriangleModel(TP1, TP2, TP3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(TP3, TP4, TP1, couleur_int))

                ' MatT0
                TP1 = Produit_Matrice_Vecteur(MatT0, ppp1)
                TP2 = Produit_Matrice_Vecteur(MatT0, ppp2)
                TP3 = Produit_Matrice_Vecteur(MatT0, ppp3)
                TP4 = Produit_Matrice_Vecteur(MatT0, ppp4)

                cube_2.Children.Add(CreateTriangleModel(TP1, TP2, TP3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(TP3, TP4, TP1, couleur_int))

                ' MatT9
                TP1 = Produit_Matrice_Vecteur(MatT9, ppp1)
                TP2 = Produit_Matrice_Vecteur(MatT9, ppp2)
                TP3 = Produit_Matrice_Vecteur(MatT9, ppp3)
                TP4 = Produit_Matrice_Vecteur(MatT9, ppp4)

                cube_2.Children.Add(CreateTriangleModel(TP1, TP2, TP3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(TP3, TP4, TP1, couleur_int))

                ' MatT1
                TP1 = Produit_Matrice_Vecteur(MatT1, ppp1)
                TP2 = Produit_Matrice_Vecteur(MatT1, ppp2)
                TP3 = Produit_Matrice_Vecteur(MatT1, ppp3)
                TP4 = Produit_Matrice_Vecteur(MatT1, ppp4)

                cube_2.Children.Add(CreateTriangleModel(TP1, TP2, TP3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(TP3, TP4, TP1, couleur_int))

                ' MatT3
                TP1 = Produit_Matrice_Vecteur(MatT3, ppp1)
                TP2 = Produit_Matrice_Vecteur(MatT3, ppp2)
                TP3 = Produit_Matrice_Vecteur(MatT3, ppp3)
                TP4 = Produit_Matrice_Vecteur(MatT3, ppp4)

                cube_2.Children.Add(CreateTriangleModel(TP1, TP2, TP3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(TP3, TP4, TP1, couleur_int))

                ' MatT5
                TP1 = Produit_Matrice_Vecteur(MatT5, ppp1)
                ' MatT5 places the strip on b2-c2.
                TP2 = Produit_Matrice_Vecteur(MatT5, ppp2)
                TP3 = Produit_Matrice_Vecteur(MatT5, ppp3)
                TP4 = Produit_Matrice_Vecteur(MatT5, ppp4)

                cube_2.Children.Add(CreateTriangleModel(TP1, TP2, TP3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(TP3, TP4, TP1, couleur_int))

                ' MatT8
                TP1 = Produit_Matrice_Vecteur(MatT8, ppp1)
                ' MatT8 places the strip on d2-c2.
                TP2 = Produit_Matrice_Vecteur(MatT8, ppp2)
                TP3 = Produit_Matrice_Vecteur(MatT8, ppp3)
                TP4 = Produit_Matrice_Vecteur(MatT8, ppp4)

                cube_2.Children.Add(CreateTriangleModel(TP1, TP2, TP3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(TP3, TP4, TP1, couleur_int))

                ' MatT6
                TP1 = Produit_Matrice_Vecteur(MatT6, ppp1)
                TP2 = Produit_Matrice_Vecteur(MatT6, ppp2)
                TP3 = Produit_Matrice_Vecteur(MatT6, ppp3)
                TP4 = Produit_Matrice_Vecteur(MatT6, ppp4)

                cube_2.Children.Add(CreateTriangleModel(TP1, TP2, TP3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(TP3, TP4, TP1, couleur_int))

                ' MatT10
                TP1 = Produit_Matrice_Vecteur(MatT10, ppp1)
                ' MatT10 places the strip on f2-a2.
                TP2 = Produit_Matrice_Vecteur(MatT10, ppp2)
                TP3 = Produit_Matrice_Vecteur(MatT10, ppp3)
                TP4 = Produit_Matrice_Vecteur(MatT10, ppp4)

                cube_2.Children.Add(CreateTriangleModel(TP1, TP2, TP3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(TP3, TP4, TP1, couleur_int))

                ' MatT11
                TP1 = Produit_Matrice_Vecteur(MatT11, ppp1)
                ' MatT11 places the strip on f2-e2.
                TP2 = Produit_Matrice_Vecteur(MatT11, ppp2)
                TP3 = Produit_Matrice_Vecteur(MatT11, ppp3)
                TP4 = Produit_Matrice_Vecteur(MatT11, ppp4)

                cube_2.Children.Add(CreateTriangleModel(TP1, TP2, TP3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(TP3, TP4, TP1, couleur_int))

                ' MatT4
                TP1 = Produit_Matrice_Vecteur(MatT4, ppp1)
                TP2 = Produit_Matrice_Vecteur(MatT4, ppp2)
                TP3 = Produit_Matrice_Vecteur(MatT4, ppp3)
                TP4 = Produit_Matrice_Vecteur(MatT4, ppp4)

                cube_2.Children.Add(CreateTriangleModel(TP1, TP2, TP3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(TP3, TP4, TP1, couleur_int))

                ' MatT7
                TP1 = Produit_Matrice_Vecteur(MatT7, ppp1)
                TP2 = Produit_Matrice_Vecteur(MatT7, ppp2)
                TP3 = Produit_Matrice_Vecteur(MatT7, ppp3)
                TP4 = Produit_Matrice_Vecteur(MatT7, ppp4)

                ' MatT7 is the last of the twelve horizontal edges, adding 24 triangles per pass
                ' to cube_2.
                cube_2.Children.Add(CreateTriangleModel(TP1, TP2, TP3, couleur_int))
                cube_2.Children.Add(CreateTriangleModel(TP3, TP4, TP1, couleur_int))

            Next

        End If

        ' New transform objects are created on every call and stored in module fields, which
        ' replaces any earlier ones.
        myRotateTransform3D_2 = New RotateTransform3D
        myAxisAngleRotation3d_2 = New AxisAngleRotation3D


        ' The rotation axis is Z and the angle starts at 0, so the cell first appears unrotated.
        ' Changing the Angle of the stored AxisAngleRotation3D later rotates cube_2 without
        ' rebuilding it.
        myAxisAngleRotation3d_2.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d_2.Angle = 0

        myRotateTransform3D_2.Rotation = myAxisAngleRotation3d_2

        ' This assignment overwrites any transform cube_2 already had.
        cube_2.Transform = myRotateTransform3D_2

    End Sub


    ''' <summary>
    ''' Multiplies a matrix by a column vector and returns the first three components as a Point3D.
    ''' With the 4x4 matrices above and w = 1, that applies the rotation and then the translation.
    ''' </summary>
    Public Function Produit_Matrice_Vecteur(ByVal Mat(,) As Single, ByVal Vect() As Single) As Point3D
        Dim i As Integer
        Dim j As Integer
        Dim p As Integer
        Dim p_q As Single
        Dim resultat() As Single
        Dim res As Point3D

        ' i is the row count and sets the result length. j is the column count, the number of
        ' terms in each dot product.
        i = Mat.GetLength(0)
        j = Mat.GetLength(1)

        ' When the vector length differs from the row count, a message box is shown and execution
        ' then continues into the loops.
        If Vect.GetLength(0) <> i Then
            MsgBox("Matrix * vector product not possible")
        End If

        ' resultat has one entry per matrix row, so four entries for the 4x4 placement matrices.
        ReDim resultat(0 To i - 1)

        For p = 0 To i - 1

            p_q = 0
            For k As Integer = 0 To j - 1
                ' Component p is the dot product of row p with Vect. For example, MatT0 applied to
                ' (0, 0.05, 0, 1) gives (a1.X, a1.Y + 0.05, a1.Z).
                p_q = p_q + Mat(p, k) * Vect(k)
            Next k
            resultat(p) = p_q

        Next p

        ' Only X, Y and Z are kept. The fourth homogeneous component is dropped without dividing
        ' by it, which leaves the result unchanged only while the last matrix row is (0, 0, 0, 1).
        res.X = resultat(0)
        res.Y = resultat(1)
        res.Z = resultat(2)
        Return res
    End Function


End Module
