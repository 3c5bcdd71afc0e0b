' Builds the 3D geometry of an orthorhombic cell centred on the origin and appends it to the
' form's cube group. init_ortho turns the three lengths into eight corners. Depending on two check
' boxes, it then adds solid faces, coloured round edges, or both, all as triangles from
' CreateTriangleModel. Finally it puts a fresh rotation about Z on cube and keeps it in form
' fields, so the angle can be changed afterwards.
Imports System.Windows.Controls.Primitives
Imports System.Windows.Media.Animation
Imports Accord.Video
Imports Accord.Imaging.Filters
Imports Accord.Imaging

Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Media.Media3D
Imports Point3D = System.Windows.Media.Media3D.Point3D
Imports System.Windows.Media
Imports System.Windows



Partial Public Class Lattice3D
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' a0, b0 and c0 are mapped to the Z, X and Y extents respectively, not X, Y and Z. couleur
    ''' colours only the faces; the edges use fixed colours. Triangles are appended to cube's
    ''' existing children, and nothing here removes earlier ones.
    ''' </summary>
    Sub init_ortho(ByVal a0 As Single, ByVal b0 As Single, ByVal c0 As Single, ByVal couleur As Color)

        ' Corners a to d lie on the bottom plane y = -c0/2 and e to h on the top plane, with e
        ' above a, f above b, and so on. For a0=4, b0=6, c0=2: a=(-3,-1,-2), b=(3,-1,-2),
        ' g=(3,1,2).
        Dim a As Point3D = New Point3D(-b0 / 2, -c0 / 2, -a0 / 2)
        Dim b As Point3D = New Point3D(b0 / 2, -c0 / 2, -a0 / 2)
        Dim c As Point3D = New Point3D(b0 / 2, -c0 / 2, a0 / 2)
        Dim d As Point3D = New Point3D(-b0 / 2, -c0 / 2, a0 / 2)
        Dim e As Point3D = New Point3D(-b0 / 2, c0 / 2, -a0 / 2)
        Dim f As Point3D = New Point3D(b0 / 2, c0 / 2, -a0 / 2)
        Dim g As Point3D = New Point3D(b0 / 2, c0 / 2, a0 / 2)
        Dim h As Point3D = New Point3D(-b0 / 2, c0 / 2, a0 / 2)


        ' Each face is split along a diagonal into two triangles.
        If CB_showface.Checked = True Then
            ' The corner order of every pair is counter-clockwise seen from outside the box. For
            ' the face d,c,g, the cross product of dc=(b0,0,0) and dg=(b0,c0,0) is (0,0,b0*c0),
            ' which points out along +Z.
            cube.Children.Add(CreateTriangleModel(d, c, g, couleur))
            cube.Children.Add(CreateTriangleModel(d, g, h, couleur))

            cube.Children.Add(CreateTriangleModel(c, b, f, couleur))
            cube.Children.Add(CreateTriangleModel(c, f, g, couleur))

            cube.Children.Add(CreateTriangleModel(b, a, e, couleur))
            cube.Children.Add(CreateTriangleModel(b, e, f, couleur))

            cube.Children.Add(CreateTriangleModel(a, d, h, couleur))
            cube.Children.Add(CreateTriangleModel(a, h, e, couleur))

            cube.Children.Add(CreateTriangleModel(h, g, f, couleur))
            cube.Children.Add(CreateTriangleModel(h, f, e, couleur))

            ' For the bottom face c,d,a, the cross product gives (0,-a0*b0,0), so this normal also
            ' points outward.
            cube.Children.Add(CreateTriangleModel(c, d, a, couleur))
            cube.Children.Add(CreateTriangleModel(c, a, b, couleur))
        End If
        ' Each of the 12 edges is drawn as a 24-sided tube. Every pass of the loop below adds one
        ' side slice to all 12 edges.
        If CB_showarrete.Checked = True Then
            Dim groupe As New Model3DGroup
            Dim couleurface As Color
            couleurface = New Color
            couleurface = Color.FromArgb(255, 42, 76, 110)

            Dim a1, b1 As Single
            Dim n As Integer
            Dim largeur As Single
            ' n is the angular step. With 0 To 360 Step 15 the loop runs 25 times (k = 0, 15, ...,
            ' 360), which adds 25 × 12 × 2 = 600 edge triangles.
            n = 15
            Dim xa, ya, za, r, r2 As Single
            Dim pa, pb, pc, pd, p2 As Point3D

            xa = h.X
            ya = h.Y
            za = h.Z
            ' r2 is the tube radius at each edge's start corner and r at its end. Both are 0.2, so
            ' every tube has straight sides. These are fixed scene units, so they do not scale
            ' with a0, b0 or c0.
            r = 0.2
            r2 = 0.2
            largeur = a0
            '1er pave
            For k = 0 To 360 Step n
                ' a1 and b1 are the two bounding angles of the current slice, scaled by rad.
                a1 = k * rad
                b1 = (k + n) * rad

                ' Green-yellow marks the four edges parallel to X. They start at the x = -b0/2
                ' corners a, e, d and h, and each has length b0.
                couleurface = Color.FromArgb(255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)

                largeur = Math.Abs(a.X - b.X)
                xa = a.X
                ya = a.Y
                za = a.Z
                ' pa and pb lie on the start circle, in the plane perpendicular to the edge. pc
                ' and pd are the same angles on the end circle, shifted by largeur along the edge.
                pa = New Point3D(xa, ya + r2 * Math.Cos(a1), za + r2 * Math.Sin(a1))
                pb = New Point3D(xa, ya + r2 * Math.Cos(b1), za + r2 * Math.Sin(b1))
                pc = New Point3D(xa + largeur, ya + r * Math.Cos(b1), za + r * Math.Sin(b1))
                pd = New Point3D(xa + largeur, ya + r * Math.Cos(a1), za + r * Math.Sin(a1))
                ' pa,pb,pc and pc,pd,pa form one quadrilateral strip of the tube wall between
                ' angles a1 and b1.
                cube.Children.Add(CreateTriangleModel(pa, pb, pc, couleurface))
                cube.Children.Add(CreateTriangleModel(pc, pd, pa, couleurface))

                xa = e.X
                ya = e.Y
                za = e.Z
                pa = New Point3D(xa, ya + r2 * Math.Cos(a1), za + r2 * Math.Sin(a1))
                pb = New Point3D(xa, ya + r2 * Math.Cos(b1), za + r2 * Math.Sin(b1))
                pc = New Point3D(xa + largeur, ya + r * Math.Cos(b1), za + r * Math.Sin(b1))
                pd = New Point3D(xa + largeur, ya + r * Math.Cos(a1), za + r * Math.Sin(a1))
                cube.Children.Add(CreateTriangleModel(pa, pb, pc, couleurface))
                cube.Children.Add(CreateTriangleModel(pc, pd, pa, couleurface))

                xa = d.X
                ya = d.Y
                za = d.Z
                pa = New Point3D(xa, ya + r2 * Math.Cos(a1), za + r2 * Math.Sin(a1))
                pb = New Point3D(xa, ya + r2 * Math.Cos(b1), za + r2 * Math.Sin(b1))
                pc = New Point3D(xa + largeur, ya + r * Math.Cos(b1), za + r * Math.Sin(b1))
                pd = New Point3D(xa + largeur, ya + r * Math.Cos(a1), za + r * Math.Sin(a1))
                cube.Children.Add(CreateTriangleModel(pa, pb, pc, couleurface))
                cube.Children.Add(CreateTriangleModel(pc, pd, pa, couleurface))

                xa = h.X
                ya = h.Y
                za = h.Z
                pa = New Point3D(xa, ya + r2 * Math.Cos(a1), za + r2 * Math.Sin(a1))
                pb = New Point3D(xa, ya + r2 * Math.Cos(b1), za + r2 * Math.Sin(b1))
                pc = New Point3D(xa + largeur, ya + r * Math.Cos(b1), za + r * Math.Sin(b1))
                pd = New Point3D(xa + largeur, ya + r * Math.Cos(a1), za + r * Math.Sin(a1))
                cube.Children.Add(CreateTriangleModel(pa, pb, pc, couleurface))
                cube.Children.Add(CreateTriangleModel(pc, pd, pa, couleurface))

                ' Red marks the four edges parallel to Z. They start at the z = -a0/2 corners a,
                ' e, f and b, and each has length a0, so the circles lie in the XY plane.
                couleurface = Color.FromArgb(255, Colors.Red.R, Colors.Red.G, Colors.Red.B)



                largeur = Math.Abs(b.Z - c.Z)
                xa = a.X
                ya = a.Y
                za = a.Z
                pa = New Point3D(xa + r2 * Math.Cos(a1), ya + r2 * Math.Sin(a1), za)
                pb = New Point3D(xa + r2 * Math.Cos(b1), ya + r2 * Math.Sin(b1), za)
                pc = New Point3D(xa + r * Math.Cos(b1), ya + r * Math.Sin(b1), za + largeur)
                pd = New Point3D(xa + r * Math.Cos(a1), ya + r * Math.Sin(a1), za + largeur)
                cube.Children.Add(CreateTriangleModel(pa, pb, pc, couleurface))
                cube.Children.Add(CreateTriangleModel(pc, pd, pa, couleurface))

                xa = e.X
                ya = e.Y
                za = e.Z
                pa = New Point3D(xa + r2 * Math.Cos(a1), ya + r2 * Math.Sin(a1), za)
                pb = New Point3D(xa + r2 * Math.Cos(b1), ya + r2 * Math.Sin(b1), za)
                pc = New Point3D(xa + r * Math.Cos(b1), ya + r * Math.Sin(b1), za + largeur)
                pd = New Point3D(xa + r * Math.Cos(a1), ya + r * Math.Sin(a1), za + largeur)
                cube.Children.Add(CreateTriangleModel(pa, pb, pc, couleurface))
                cube.Children.Add(CreateTriangleModel(pc, pd, pa, couleurface))

                xa = f.X
                ya = f.Y
                za = f.Z
                pa = New Point3D(xa + r2 * Math.Cos(a1), ya + r2 * Math.Sin(a1), za)
                pb = New Point3D(xa + r2 * Math.Cos(b1), ya + r2 * Math.Sin(b1), za)
                pc = New Point3D(xa + r * Math.Cos(b1), ya + r * Math.Sin(b1), za + largeur)
                pd = New Point3D(xa + r * Math.Cos(a1), ya + r * Math.Sin(a1), za + largeur)
                cube.Children.Add(CreateTriangleModel(pa, pb, pc, couleurface))
                cube.Children.Add(CreateTriangleModel(pc, pd, pa, couleurface))

                xa = b.X
                ya = b.Y
                za = b.Z
                pa = New Point3D(xa + r2 * Math.Cos(a1), ya + r2 * Math.Sin(a1), za)
                pb = New Point3D(xa + r2 * Math.Cos(b1), ya + r2 * Math.Sin(b1), za)
                pc = New Point3D(xa + r * Math.Cos(b1), ya + r * Math.Sin(b1), za + largeur)
                pd = New Point3D(xa + r * Math.Cos(a1), ya + r * Math.Sin(a1), za + largeur)
                cube.Children.Add(CreateTriangleModel(pa, pb, pc, couleurface))
                cube.Children.Add(CreateTriangleModel(pc, pd, pa, couleurface))

                ' Dodger blue marks the four vertical edges parallel to Y. They start at the
                ' bottom corners a, b, c and d and rise by c0, so the circles lie in the XZ plane.
                couleurface = Color.FromArgb(255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)

                ' d and e differ only in Y here, so this gives c0. In the example above, that is
                ' 2.
                largeur = Math.Abs(d.Y - e.Y)
                xa = a.X
                ya = a.Y
                za = a.Z
                pa = New Point3D(xa + r2 * Math.Cos(a1), ya, za + r2 * Math.Sin(a1))
                pb = New Point3D(xa + r2 * Math.Cos(b1), ya, za + r2 * Math.Sin(b1))
                pc = New Point3D(xa + r * Math.Cos(b1), ya + largeur, za + r * Math.Sin(b1))
                pd = New Point3D(xa + r * Math.Cos(a1), ya + largeur, za + r * Math.Sin(a1))
                cube.Children.Add(CreateTriangleModel(pa, pb, pc, couleurface))
                cube.Children.Add(CreateTriangleModel(pc, pd, pa, couleurface))

                xa = b.X
                ya = b.Y
                za = b.Z
                pa = New Point3D(xa + r2 * Math.Cos(a1), ya, za + r2 * Math.Sin(a1))
                pb = New Point3D(xa + r2 * Math.Cos(b1), ya, za + r2 * Math.Sin(b1))
                pc = New Point3D(xa + r * Math.Cos(b1), ya + largeur, za + r * Math.Sin(b1))
                pd = New Point3D(xa + r * Math.Cos(a1), ya + largeur, za + r * Math.Sin(a1))
                cube.Children.Add(CreateTriangleModel(pa, pb, pc, couleurface))
                cube.Children.Add(CreateTriangleModel(pc, pd, pa, couleurface))

                xa = c.X
                ya = c.Y
                za = c.Z
                pa = New Point3D(xa + r2 * Math.Cos(a1), ya, za + r2 * Math.Sin(a1))
                pb = New Point3D(xa + r2 * Math.Cos(b1), ya, za + r2 * Math.Sin(b1))
                pc = New Point3D(xa + r * Math.Cos(b1), ya + largeur, za + r * Math.Sin(b1))
                pd = New Point3D(xa + r * Math.Cos(a1), ya + largeur, za + r * Math.Sin(a1))
                cube.Children.Add(CreateTriangleModel(pa, pb, pc, couleurface))
                cube.Children.Add(CreateTriangleModel(pc, pd, pa, couleurface))

                xa = d.X
                ya = d.Y
                za = d.Z
                pa = New Point3D(xa + r2 * Math.Cos(a1), ya, za + r2 * Math.Sin(a1))
                pb = New Point3D(xa + r2 * Math.Cos(b1), ya, za + r2 * Math.Sin(b1))
                pc = New Point3D(xa + r * Math.Cos(b1), ya + largeur, za + r * Math.Sin(b1))
                pd = New Point3D(xa + r * Math.Cos(a1), ya + largeur, za + r * Math.Sin(a1))
                cube.Children.Add(CreateTriangleModel(pa, pb, pc, couleurface))
                cube.Children.Add(CreateTriangleModel(pc, pd, pa, couleurface))

            Next
        End If


        ' The transform objects are rebuilt on every call and replace any earlier transform on
        ' cube. Because myAxisAngleRotation3d is kept in a field, setting its Angle later turns
        ' the whole cell about the Z axis through the origin. Angle 0 leaves the cell unrotated at
        ' first.
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        cube.Transform = myRotateTransform3D

    End Sub

End Class
