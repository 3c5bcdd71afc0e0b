' Builds WPF 3D triangle geometry for crystal cell shapes and appends it to the shared
' Model3DGroup cube: a regular hexagonal prism, a cube centred on the origin and a rectangular
' box. Each method places its corner points around the origin, splits every flat face into
' triangles through CreateTriangleModel, and ends by giving cube a fresh RotateTransform3D about
' the Z axis at angle 0, kept in myRotateTransform3D and myAxisAngleRotation3d. init_hexa also
' reads the CB_showface and CB_showarrete check boxes to choose between solid faces, tube-shaped
' edges, or handing the work to init_hexa_old when neither is ticked. No method here clears cube,
' so geometry from earlier calls stays unless the caller removes it.
Imports System.Math
Imports System.Windows.Media.Media3D
Imports System.Windows.Media

Partial Public Class Dview
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Affiche un polyèdre D2h (hexaèdre oblique symmétrique par rapport à l'axe Y)
    ''' </summary>
    ''' <param name="A0">Longueur des faces oblique</param>
    ''' <param name="C0">Longueur de la base selon Y</param>
    ''' <param name="couleur">Couleur d'affichage</param>
    ''' <remarks></remarks>
    Public Sub init_hexa(ByVal A0 As Single, ByVal C0 As Single, ByVal couleur As Color)
        'Génère les points du polyèdre
        Dim lacouleur As Color = couleur
        ' Builds a regular hexagonal prism whose axis is Y and whose height is C0, centred on the
        ' origin. alpha is the Z offset that puts each hexagon corner A0 from the Y axis, since
        ' (A0/2)² + alpha² = A0²/4 + 3·A0²/4 = A0². With A0 = 2, alpha ≈ 1.732, so b = (1, -C0/2,
        ' -1.732) and c = (2, -C0/2, 0) are both 2 from the axis and 2 apart, giving a hexagon of
        ' side A0.
        Dim alpha As Single = Math.Sqrt(3) * A0 / 2
        ' a through f go around the bottom hexagon at y = -C0/2 in order, each adjacent to the
        ' next and f adjacent to a; the face and edge code below relies on this order.
        Dim a As New Point3D(-A0 / 2, -C0 / 2, -alpha)
        Dim b As New Point3D(A0 / 2, -C0 / 2, -alpha)
        Dim c As New Point3D(A0, -C0 / 2, 0)
        Dim d As New Point3D(A0 / 2, -C0 / 2, alpha)
        Dim e As New Point3D(-A0 / 2, -C0 / 2, alpha)
        Dim f As New Point3D(-A0, -C0 / 2, 0)
        ' g through l repeat a through f at y = +C0/2, so g sits directly above a, h above b, and
        ' so on up to l above f.
        Dim g As New Point3D(-A0 / 2, C0 / 2, -alpha)
        Dim h As New Point3D(A0 / 2, C0 / 2, -alpha)
        Dim i As New Point3D(A0, C0 / 2, 0)
        Dim j As New Point3D(A0 / 2, C0 / 2, alpha)
        Dim k As New Point3D(-A0 / 2, C0 / 2, alpha)
        Dim l As New Point3D(-A0, C0 / 2, 0)

        ' With both check boxes cleared, drawing is handed to init_hexa_old with the same
        ' arguments; the two blocks below are then skipped, but the rotation setup at the end
        ' still replaces cube.Transform.
        If CB_showface.Checked = False And CB_showarrete.Checked = False Then
            init_hexa_old(A0, C0, couleur)
        End If

        ' Solid faces use 20 triangles: twelve for the six side rectangles and four for each
        ' hexagonal end.
        If CB_showface.Checked Then
            'Crée les faces du Cube
            cube.Children.Add(CreateTriangleModel(e, d, j, lacouleur))
            ' Each side rectangle is split along one diagonal into two triangles; for e-d-j-k the
            ' diagonal is e-j. The pairs step around the hexagon: e-d, d-c, c-b, b-a, a-f, f-e.
            cube.Children.Add(CreateTriangleModel(e, j, k, lacouleur))
            cube.Children.Add(CreateTriangleModel(d, c, i, lacouleur))
            cube.Children.Add(CreateTriangleModel(d, i, j, lacouleur))
            cube.Children.Add(CreateTriangleModel(c, b, h, lacouleur))
            cube.Children.Add(CreateTriangleModel(c, h, i, lacouleur))
            cube.Children.Add(CreateTriangleModel(b, a, g, lacouleur))
            cube.Children.Add(CreateTriangleModel(b, g, h, lacouleur))
            cube.Children.Add(CreateTriangleModel(a, f, l, lacouleur))
            cube.Children.Add(CreateTriangleModel(a, l, g, lacouleur))
            cube.Children.Add(CreateTriangleModel(f, e, k, lacouleur))
            cube.Children.Add(CreateTriangleModel(f, k, l, lacouleur))

            ' The bottom hexagon is filled by a fan of three triangles from a (a-f-e, a-e-d,
            ' a-d-b) plus b-d-c for the remaining corner.
            cube.Children.Add(CreateTriangleModel(a, f, e, lacouleur))
            cube.Children.Add(CreateTriangleModel(a, e, d, lacouleur))
            cube.Children.Add(CreateTriangleModel(a, d, b, lacouleur))
            cube.Children.Add(CreateTriangleModel(b, d, c, lacouleur))

            ' The top hexagon uses the same split on the matching upper points: a fan from g over
            ' l, k, j, h, then h-j-i.
            cube.Children.Add(CreateTriangleModel(g, l, k, lacouleur))
            cube.Children.Add(CreateTriangleModel(g, k, j, lacouleur))
            cube.Children.Add(CreateTriangleModel(g, j, h, lacouleur))
            cube.Children.Add(CreateTriangleModel(h, j, i, lacouleur))
        End If
        ' Each of the 18 prism edges is drawn as a thin tube built slice by slice, two triangles
        ' per slice.
        If CB_showarrete.Checked Then
            Dim radius As Single
            Dim col As Int32
            Dim PrevRAD As Single
            Dim model As New Model3DGroup()
            Dim colorcube As New Color
            ' taille_mesh is the angular step of the loop; a smaller step gives rounder tubes and
            ' more triangles. With 15, col takes 25 values (0, 15, ..., 360), so the tubes add 18
            ' × 2 × 25 = 900 triangles.
            Dim taille_mesh = 15
            Dim x As Single = h.X, y As Single = h.Y, z As Single = h.Z
            ' la_rad is the ring radius at the far end of a tube and epaisseur the radius at its
            ' start; both are 0.2, so the tubes are straight cylinders rather than cones.
            Dim la_rad As Single = 0.2
            Dim epaisseur As Single = 0.2
            ' longueur_cylindre is Single, so assigning A0 or C0 keeps the exact length.
            Dim longueur_cylindre As Single = A0
            ' m1 and m2 lie on the start ring at angles PrevRAD and radius, m3 and m4 on the end
            ' ring at radius and PrevRAD, so triangles m1-m2-m3 and m3-m4-m1 together cover one
            ' quadrilateral slice of a tube wall.
            Dim m1, m2, m3, m4 As Point3D

            colorcube = Color.FromArgb(255, 42, 76, 110)

            'seg a
            For col = 0 To 360 Step taille_mesh
                'Genere une couleur
                PrevRAD = col * rad
                ' Each pass covers the span from col to col + taille_mesh, both scaled by rad
                ' before going to Cos and Sin. The last pass starts at col = 360 and adds a span
                ' beyond the one ending at 360.
                radius = (col + taille_mesh) * rad

                ' Colour and length are reset at the top of every pass because later in the body
                ' they are switched to GreenYellow and A0; moving these two lines out of the loop
                ' would draw every pass after the first with the wrong length and colour.
                colorcube = Color.FromArgb(255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
                longueur_cylindre = C0 'longueur

                ' Side edges: the ring lies in the XZ plane around a bottom corner and is extended
                ' by C0 along +Y, ending at the top corner above it. With C0 = 3 the tube from a
                ' runs from y = -1.5 to y = 1.5, the Y of g.
                x = a.X : y = a.Y : z = a.Z

                'les 4 points
                m1 = New Point3D(x + epaisseur * Math.Cos(PrevRAD), y, z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x + epaisseur * Math.Cos(radius), y, z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + la_rad * Math.Cos(radius), y + longueur_cylindre, z + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + la_rad * Math.Cos(PrevRAD), y + longueur_cylindre, z + la_rad * Math.Sin(PrevRAD))

                'Creates two triangles
                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))

                'seg b
                'm1..m4 Edge
                x = b.X : y = b.Y : z = b.Z
                ' Same construction from b, giving the side edge b-h; the blocks that follow give
                ' c-i, d-j, e-k and f-l.
                m1 = New Point3D(x + epaisseur * Math.Cos(PrevRAD), y, z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x + epaisseur * Math.Cos(radius), y, z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + la_rad * Math.Cos(radius), y + longueur_cylindre, z + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + la_rad * Math.Cos(PrevRAD), y + longueur_cylindre, z + la_rad * Math.Sin(PrevRAD))

                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))

                'seg c
                'm1..m4 Edge
                x = c.X : y = c.Y : z = c.Z
                m1 = New Point3D(x + epaisseur * Math.Cos(PrevRAD), y, z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x + epaisseur * Math.Cos(radius), y, z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + la_rad * Math.Cos(radius), y + longueur_cylindre, z + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + la_rad * Math.Cos(PrevRAD), y + longueur_cylindre, z + la_rad * Math.Sin(PrevRAD))

                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))

                'seg d
                'm1..m4 Edge
                x = d.X : y = d.Y : z = d.Z
                m1 = New Point3D(x + epaisseur * Math.Cos(PrevRAD), y, z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x + epaisseur * Math.Cos(radius), y, z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + la_rad * Math.Cos(radius), y + longueur_cylindre, z + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + la_rad * Math.Cos(PrevRAD), y + longueur_cylindre, z + la_rad * Math.Sin(PrevRAD))

                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))

                'seg e
                'm1..m4 Edge
                x = e.X : y = e.Y : z = e.Z
                m1 = New Point3D(x + epaisseur * Math.Cos(PrevRAD), y, z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x + epaisseur * Math.Cos(radius), y, z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + la_rad * Math.Cos(radius), y + longueur_cylindre, z + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + la_rad * Math.Cos(PrevRAD), y + longueur_cylindre, z + la_rad * Math.Sin(PrevRAD))

                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))


                'seg f
                'm1..m4 Edge
                x = f.X : y = f.Y : z = f.Z
                m1 = New Point3D(x + epaisseur * Math.Cos(PrevRAD), y, z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x + epaisseur * Math.Cos(radius), y, z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + la_rad * Math.Cos(radius), y + longueur_cylindre, z + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + la_rad * Math.Cos(PrevRAD), y + longueur_cylindre, z + la_rad * Math.Sin(PrevRAD))


                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))

                'arete base
                longueur_cylindre = A0
                ' From here the rings lie in the YZ plane and are extended along X. Moving +A0 in
                ' X joins the corners that differ only in X: a to b, e to d, g to h and k to j.
                colorcube = Color.FromArgb(255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)

                'seg a
                'm1..m4 Edge
                x = a.X : y = a.Y : z = a.Z
                ' Starting at a = (-A0/2, -C0/2, -alpha), the end ring is centred at (A0/2, -C0/2,
                ' -alpha), which is b.
                m1 = New Point3D(x, y + epaisseur * Math.Cos(PrevRAD), z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x, y + epaisseur * Math.Cos(radius), z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + longueur_cylindre, y + la_rad * Math.Cos(radius), z + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + longueur_cylindre, y + la_rad * Math.Cos(PrevRAD), z + la_rad * Math.Sin(PrevRAD))
                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))

                'seg e
                'm1..m4 Edge
                x = e.X : y = e.Y : z = e.Z
                m1 = New Point3D(x, y + epaisseur * Math.Cos(PrevRAD), z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x, y + epaisseur * Math.Cos(radius), z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + longueur_cylindre, y + la_rad * Math.Cos(radius), z + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + longueur_cylindre, y + la_rad * Math.Cos(PrevRAD), z + la_rad * Math.Sin(PrevRAD))
                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))

                'seg g
                'm1..m4 Edge
                x = g.X : y = g.Y : z = g.Z
                m1 = New Point3D(x, y + epaisseur * Math.Cos(PrevRAD), z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x, y + epaisseur * Math.Cos(radius), z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + longueur_cylindre, y + la_rad * Math.Cos(radius), z + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + longueur_cylindre, y + la_rad * Math.Cos(PrevRAD), z + la_rad * Math.Sin(PrevRAD))
                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))

                'seg k
                'm1..m4 Edge
                x = k.X : y = k.Y : z = k.Z
                m1 = New Point3D(x, y + epaisseur * Math.Cos(PrevRAD), z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x, y + epaisseur * Math.Cos(radius), z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + longueur_cylindre, y + la_rad * Math.Cos(radius), z + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + longueur_cylindre, y + la_rad * Math.Cos(PrevRAD), z + la_rad * Math.Sin(PrevRAD))
                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))

                'arete verticale
                longueur_cylindre = A0
                'seg b.d
                'm1..m4 Edge
                x = b.X : y = b.Y : z = b.Z
                ' Slanted edges: the end ring is shifted A0/2 in X and +alpha in Z, one step
                ' around the hexagon, so from b the tube reaches c. The ring stays in the YZ plane
                ' at both ends, so the tube's cross-section is that ring carried along the
                ' diagonal.
                m1 = New Point3D(x, y + epaisseur * Math.Cos(PrevRAD), z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x, y + epaisseur * Math.Cos(radius), z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + longueur_cylindre / 2, y + la_rad * Math.Cos(radius), z + alpha + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + longueur_cylindre / 2, y + la_rad * Math.Cos(PrevRAD), z + alpha + la_rad * Math.Sin(PrevRAD))
                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))

                'seg c.e
                'm1..m4 Edge
                x = h.X : y = h.Y : z = h.Z
                ' From h the same shift reaches i, so this tube is the top edge h-i.
                m1 = New Point3D(x, y + epaisseur * Math.Cos(PrevRAD), z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x, y + epaisseur * Math.Cos(radius), z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + longueur_cylindre / 2, y + la_rad * Math.Cos(radius), z + alpha + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + longueur_cylindre / 2, y + la_rad * Math.Cos(PrevRAD), z + alpha + la_rad * Math.Sin(PrevRAD))
                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))

                'seg l.g
                'm1..m4 Edge
                x = l.X : y = l.Y : z = l.Z
                ' From l = (-A0, C0/2, 0) the shift reaches (-A0/2, C0/2, alpha), which is k.
                m1 = New Point3D(x, y + epaisseur * Math.Cos(PrevRAD), z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x, y + epaisseur * Math.Cos(radius), z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + longueur_cylindre / 2, y + la_rad * Math.Cos(radius), z + alpha + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + longueur_cylindre / 2, y + la_rad * Math.Cos(PrevRAD), z + alpha + la_rad * Math.Sin(PrevRAD))
                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))

                'seg f.k
                'm1..m4 Edge
                x = f.X : y = f.Y : z = f.Z
                ' From f the shift reaches e, giving the bottom edge f-e.
                m1 = New Point3D(x, y + epaisseur * Math.Cos(PrevRAD), z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x, y + epaisseur * Math.Cos(radius), z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + longueur_cylindre / 2, y + la_rad * Math.Cos(radius), z + alpha + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + longueur_cylindre / 2, y + la_rad * Math.Cos(PrevRAD), z + alpha + la_rad * Math.Sin(PrevRAD))
                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))

                'parallele integral

                longueur_cylindre = A0
                'seg l.g
                'm1..m4 Edge
                x = l.X : y = l.Y : z = l.Z
                ' The remaining slanted edges step the other way in Z: A0/2 in X and -alpha in Z.
                ' From l this reaches g.
                m1 = New Point3D(x, y + epaisseur * Math.Cos(PrevRAD), z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x, y + epaisseur * Math.Cos(radius), z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + longueur_cylindre / 2, y + la_rad * Math.Cos(radius), z - alpha + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + longueur_cylindre / 2, y + la_rad * Math.Cos(PrevRAD), z - alpha + la_rad * Math.Sin(PrevRAD))
                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))

                'seg f.k
                'm1..m4 Edge
                x = f.X : y = f.Y : z = f.Z
                ' From f the shift reaches a, giving the bottom edge f-a.
                m1 = New Point3D(x, y + epaisseur * Math.Cos(PrevRAD), z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x, y + epaisseur * Math.Cos(radius), z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + longueur_cylindre / 2, y + la_rad * Math.Cos(radius), z - alpha + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + longueur_cylindre / 2, y + la_rad * Math.Cos(PrevRAD), z - alpha + la_rad * Math.Sin(PrevRAD))
                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))

                'seg j.i
                'm1..m4 Edge
                x = j.X : y = j.Y : z = j.Z
                ' From j = (A0/2, C0/2, alpha) the shift reaches i = (A0, C0/2, 0).
                m1 = New Point3D(x, y + epaisseur * Math.Cos(PrevRAD), z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x, y + epaisseur * Math.Cos(radius), z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + longueur_cylindre / 2, y + la_rad * Math.Cos(radius), z - alpha + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + longueur_cylindre / 2, y + la_rad * Math.Cos(PrevRAD), z - alpha + la_rad * Math.Sin(PrevRAD))
                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))
                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))

                'seg d.c
                'm1..m4 Edge
                x = d.X : y = d.Y : z = d.Z
                ' From d the shift reaches c; with this, all six bottom edges, six top edges and
                ' six side edges have a tube.
                m1 = New Point3D(x, y + epaisseur * Math.Cos(PrevRAD), z + epaisseur * Math.Sin(PrevRAD))
                m2 = New Point3D(x, y + epaisseur * Math.Cos(radius), z + epaisseur * Math.Sin(radius))
                m3 = New Point3D(x + longueur_cylindre / 2, y + la_rad * Math.Cos(radius), z - alpha + la_rad * Math.Sin(radius))
                m4 = New Point3D(x + longueur_cylindre / 2, y + la_rad * Math.Cos(PrevRAD), z - alpha + la_rad * Math.Sin(PrevRAD))
                cube.Children.Add(CreateTriangleModel(m1, m2, m3, colorcube))

                cube.Children.Add(CreateTriangleModel(m3, m4, m1, colorcube))
            Next
        End If

        'Setups the rotation of the cube
        myRotateTransform3D = New RotateTransform3D
        ' A new rotation about Z at Angle 0 leaves the prism as built; the AxisAngleRotation3D is
        ' kept in myAxisAngleRotation3d so its Angle can be changed later to turn cube without
        ' rebuilding the triangles. Assigning cube.Transform replaces any transform it had before.
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        cube.Transform = myRotateTransform3D
    End Sub

    ''' <summary>
    ''' Affiche un polyèdre 4mmm (cube)
    ''' </summary>
    ''' <param name="A0">longueur des faces</param>
    ''' <param name="couleur">Couleur d'affichage</param>
    ''' <remarks></remarks>
    Public Sub init_cub_old(ByVal A0 As Single, ByVal couleur As Color)
        ' Builds a cube of side A0 centred on the origin as 12 triangles. b is a Y offset added to
        ' every corner; at 0 the cube stays centred. lacouleur is not declared in this method, so
        ' the colour comes from the class-level lacouleur, not from init_hexa's local of the same
        ' name.
        Dim b As Int16
        b = 0
        'Generates the points of the cube
        Dim p0 As New Point3D(-A0 / 2, -A0 / 2 + b, -A0 / 2)
        ' p0 to p3 form the bottom square at y = -A0/2 and p4 to p7 the top square, each pn+4
        ' directly above pn. With A0 = 2 every coordinate is ±1.
        Dim p1 As New Point3D(A0 / 2, -A0 / 2 + b, -A0 / 2)
        Dim p2 As New Point3D(A0 / 2, -A0 / 2 + b, A0 / 2)
        Dim p3 As New Point3D(-A0 / 2, -A0 / 2 + b, A0 / 2)

        Dim p4 As New Point3D(-A0 / 2, A0 / 2 + b, -A0 / 2)
        Dim p5 As New Point3D(A0 / 2, A0 / 2 + b, -A0 / 2)
        Dim p6 As New Point3D(A0 / 2, A0 / 2 + b, A0 / 2)
        Dim p7 As New Point3D(-A0 / 2, A0 / 2 + b, A0 / 2)

        'Creates the faces of the cube
        cube.Children.Add(CreateTriangleModel(p3, p2, p6, lacouleur))
        ' The triangle pairs cover, in order, the faces z = +A0/2, x = +A0/2, z = -A0/2, x =
        ' -A0/2, top y and bottom y, each pair splitting its square along one diagonal.
        cube.Children.Add(CreateTriangleModel(p3, p6, p7, lacouleur))

        cube.Children.Add(CreateTriangleModel(p2, p1, p5, lacouleur))
        cube.Children.Add(CreateTriangleModel(p2, p5, p6, lacouleur))

        cube.Children.Add(CreateTriangleModel(p1, p0, p4, lacouleur))
        cube.Children.Add(CreateTriangleModel(p1, p4, p5, lacouleur))

        cube.Children.Add(CreateTriangleModel(p0, p3, p7, lacouleur))
        cube.Children.Add(CreateTriangleModel(p0, p7, p4, lacouleur))

        cube.Children.Add(CreateTriangleModel(p7, p6, p5, lacouleur))
        cube.Children.Add(CreateTriangleModel(p7, p5, p4, lacouleur))

        cube.Children.Add(CreateTriangleModel(p2, p3, p0, lacouleur))
        cube.Children.Add(CreateTriangleModel(p2, p0, p1, lacouleur))


        'Setups the rotation of the cube
        myRotateTransform3D = New RotateTransform3D
        ' Same rotation setup as init_hexa: Z axis, Angle 0, stored in the shared members and
        ' assigned to cube.Transform.
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        cube.Transform = myRotateTransform3D

    End Sub

    ''' <summary>
    ''' Affiche un polyèdre qui peux être orthorhombique (mmm, mm2 ou 222), monoclinique (2/m, 2 ou m), triclinique (-1, 1)
    ''' </summary>
    ''' <param name="a0">longueur des axes x</param>
    ''' <param name="b0">Longueur des axes y</param>
    ''' <param name="c0">Longueur des axes</param>
    ''' <param name="couleur">Couleur d'affichage</param>
    ''' <remarks></remarks>
    Public Sub init_ortho_old(ByVal a0 As Single, ByVal b0 As Single, ByVal c0 As Single, ByVal couleur As Color)


        'Generates the points of the cube
        Dim p0 As New Point3D(-a0 / 2, -b0 / 2, -c0 / 2)
        ' Builds a box a0 long in X, b0 in Y and c0 in Z, centred on the origin, with the same
        ' corner numbering and the same 12 triangles as init_cub_old; with a0 = b0 = c0 the result
        ' matches that cube. For a0 = 4, b0 = 2, c0 = 1, p6 = (2, 1, 0.5). The colour again comes
        ' from the class-level lacouleur.
        Dim p1 As New Point3D(a0 / 2, -b0 / 2, -c0 / 2)
        Dim p2 As New Point3D(a0 / 2, -b0 / 2, c0 / 2)
        Dim p3 As New Point3D(-a0 / 2, -b0 / 2, c0 / 2)

        ' p4 to p7 repeat p0 to p3 at y = +b0/2.
        Dim p4 As New Point3D(-a0 / 2, b0 / 2, -c0 / 2)
        Dim p5 As New Point3D(a0 / 2, b0 / 2, -c0 / 2)
        Dim p6 As New Point3D(a0 / 2, b0 / 2, c0 / 2)
        Dim p7 As New Point3D(-a0 / 2, b0 / 2, c0 / 2)

        'Creates the faces of the cube
        cube.Children.Add(CreateTriangleModel(p3, p2, p6, lacouleur))
        ' The triangle pairs cover the faces z = +c0/2, x = +a0/2, z = -c0/2, x = -a0/2, y = +b0/2
        ' and y = -b0/2 in that order.
        cube.Children.Add(CreateTriangleModel(p3, p6, p7, lacouleur))

        cube.Children.Add(CreateTriangleModel(p2, p1, p5, lacouleur))
        cube.Children.Add(CreateTriangleModel(p2, p5, p6, lacouleur))

        cube.Children.Add(CreateTriangleModel(p1, p0, p4, lacouleur))
        cube.Children.Add(CreateTriangleModel(p1, p4, p5, lacouleur))

        cube.Children.Add(CreateTriangleModel(p0, p3, p7, lacouleur))
        cube.Children.Add(CreateTriangleModel(p0, p7, p4, lacouleur))

        cube.Children.Add(CreateTriangleModel(p7, p6, p5, lacouleur))
        cube.Children.Add(CreateTriangleModel(p7, p5, p4, lacouleur))

        cube.Children.Add(CreateTriangleModel(p2, p3, p0, lacouleur))
        cube.Children.Add(CreateTriangleModel(p2, p0, p1, lacouleur))


        'Setups the rotation of the cube
        myRotateTransform3D = New RotateTransform3D
        ' Resets cube.Transform to an identity rotation about Z, kept in myAxisAngleRotation3d so
        ' its Angle can be changed later.
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        cube.Transform = myRotateTransform3D

    End Sub


End Class
