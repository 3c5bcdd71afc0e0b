' Builds the WPF 3D geometry of a cube of edge A0 centred on the origin and appends it to the cube
' model group, with two form checkboxes choosing what is drawn. Each face becomes two triangles in
' the caller's colour. Each of the twelve edges becomes a thin tube made of 24-sided prism slices,
' coloured by the axis it runs along. Finally a Z-axis rotation at 0 degrees is installed as
' cube.Transform, and its parts are kept in fields so the angle can be changed later without
' rebuilding the triangles.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Partial Public Class Lattice3D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only appends to cube.Children and never clears it, so calling it again adds a second copy of
    ''' the geometry on top of the first. A0 is the edge length and couleur is used only for the
    ''' faces; the edge tubes use fixed colours.
    ''' </summary>
    Public Sub init_cub(ByVal A0 As Single, ByVal couleur As System.Windows.Media.Color)

        ' Corner layout: A, B, C, D form the bottom square at y = -A0/2, and E, F, G, ph sit
        ' directly above them at y = +A0/2. For example, A0 = 4 puts A at (-2,-2,-2) and G at
        ' (2,2,2).
        Dim pA, pB, pC, pD, pE, pF, pG, ph As Point3D
        Dim d As Integer
        ' d would shift every corner along Y by the same amount; at 0 the cube stays centred on
        ' the origin.
        d = 0
        pA = New Point3D(-A0 / 2, -A0 / 2 + d, -A0 / 2)
        pB = New Point3D(A0 / 2, -A0 / 2 + d, -A0 / 2)
        pC = New Point3D(A0 / 2, -A0 / 2 + d, A0 / 2)
        pD = New Point3D(-A0 / 2, -A0 / 2 + d, A0 / 2)
        pE = New Point3D(-A0 / 2, A0 / 2 + d, -A0 / 2)
        pF = New Point3D(A0 / 2, A0 / 2 + d, -A0 / 2)
        pG = New Point3D(A0 / 2, A0 / 2 + d, A0 / 2)
        ph = New Point3D(-A0 / 2, A0 / 2 + d, A0 / 2)
        ' Faces are drawn only when the checkbox is ticked; otherwise cube gets no face triangles.
        If CB_showface.Checked = True Then
            ' Every vertex triple is ordered so that (second-first)×(third-first) points out of
            ' the cube. For D,C,G this is (A0,0,0)×(A0,A0,0) = (0,0,A0²), along +Z, which is this
            ' face's outward side.
            cube.Children.Add(CreateTriangleModel(pD, pC, pG, couleur))
            cube.Children.Add(CreateTriangleModel(pD, pG, ph, couleur))

            cube.Children.Add(CreateTriangleModel(pC, pB, pF, couleur))
            cube.Children.Add(CreateTriangleModel(pC, pF, pG, couleur))

            cube.Children.Add(CreateTriangleModel(pB, pA, pE, couleur))
            cube.Children.Add(CreateTriangleModel(pB, pE, pF, couleur))

            cube.Children.Add(CreateTriangleModel(pA, pD, ph, couleur))
            cube.Children.Add(CreateTriangleModel(pA, ph, pE, couleur))

            cube.Children.Add(CreateTriangleModel(ph, pG, pF, couleur))
            cube.Children.Add(CreateTriangleModel(ph, pF, pE, couleur))

            ' Bottom face (y = -A0/2): C,D,A gives (-A0,0,0)×(-A0,0,-A0) = (0,-A0²,0), pointing
            ' down and away from the centre.
            cube.Children.Add(CreateTriangleModel(pC, pD, pA, couleur))
            cube.Children.Add(CreateTriangleModel(pC, pA, pB, couleur))

        End If
        ' Edges are drawn only when this checkbox is ticked, independently of the faces.
        If CB_showarrete.Checked = True Then
            Dim s As Single
            Dim Ar_gr As New Model3DGroup
            Dim Ar_col As New System.Windows.Media.Color
            Ar_col = Nothing
            Ar_col = System.Windows.Media.Color.FromArgb(255, 42, 76, 110)
            Dim aAA, bA As Single
            Dim d_an As Integer = 15
            Dim x1, y1, z1 As Single
            x1 = ph.X
            y1 = ph.Y
            z1 = ph.Z
            Dim dd, db, da As Single
            ' da is the tube radius at each edge's start and db its radius at the far end; with
            ' both at 0.2 every tube is a straight cylinder whose thickness does not scale with
            ' A0.
            db = 0.2
            da = 0.2
            ' s is the edge length, so adding s along one axis to a starting corner reaches the
            ' neighbouring corner.
            s = A0
            Dim p1, p2, p3, p4 As Point3D
            ' The 0 to 360 loop with step 15 runs 25 times, and the pass at 360 repeats the 0 to
            ' 15 degree slice. Each pass adds one slice to all twelve tubes, two triangles per
            ' tube.
            For angle As Integer = 0 To 360 Step d_an
                ' aAA and bA bound the current 15-degree slice. They are scaled by rad before
                ' going to Math.Cos and Math.Sin, which take radians.
                aAA = angle * rad
                bA = (angle + d_an) * rad
                ' Edges parallel to X are green-yellow. They start at A, E, D and ph, which all
                ' have x = -A0/2, and end at B, F, C and G.
                Ar_col = System.Windows.Media.Color.FromArgb(255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)

                x1 = pA.X
                y1 = pA.Y
                z1 = pA.Z
                ' The circle lies in the YZ plane around the corner (cos goes to Y, sin to Z). p1,
                ' p2 are on the start ring, p3, p4 are on the ring s further along X, and the two
                ' triangles fill the quad between them.
                p1 = New Point3D(x1, y1 + da * Math.Cos(aAA), z1 + da * Math.Sin(aAA))
                p2 = New Point3D(x1, y1 + da * Math.Cos(bA), z1 + da * Math.Sin(bA))
                p3 = New Point3D(x1 + s, y1 + db * Math.Cos(bA), z1 + db * Math.Sin(bA))
                p4 = New Point3D(x1 + s, y1 + db * Math.Cos(aAA), z1 + db * Math.Sin(aAA))
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, Ar_col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, Ar_col))

                x1 = pE.X
                y1 = pE.Y
                z1 = pE.Z
                p1 = New Point3D(x1, y1 + da * Math.Cos(aAA), z1 + da * Math.Sin(aAA))
                p2 = New Point3D(x1, y1 + da * Math.Cos(bA), z1 + da * Math.Sin(bA))
                p3 = New Point3D(x1 + s, y1 + db * Math.Cos(bA), z1 + db * Math.Sin(bA))
                p4 = New Point3D(x1 + s, y1 + db * Math.Cos(aAA), z1 + db * Math.Sin(aAA))
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, Ar_col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, Ar_col))

                x1 = pD.X
                y1 = pD.Y
                z1 = pD.Z
                p1 = New Point3D(x1, y1 + da * Math.Cos(aAA), z1 + da * Math.Sin(aAA))
                p2 = New Point3D(x1, y1 + da * Math.Cos(bA), z1 + da * Math.Sin(bA))
                p3 = New Point3D(x1 + s, y1 + db * Math.Cos(bA), z1 + db * Math.Sin(bA))
                p4 = New Point3D(x1 + s, y1 + db * Math.Cos(aAA), z1 + db * Math.Sin(aAA))
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, Ar_col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, Ar_col))

                x1 = ph.X
                y1 = ph.Y
                z1 = ph.Z
                p1 = New Point3D(x1, y1 + da * Math.Cos(aAA), z1 + da * Math.Sin(aAA))
                p2 = New Point3D(x1, y1 + da * Math.Cos(bA), z1 + da * Math.Sin(bA))
                p3 = New Point3D(x1 + s, y1 + db * Math.Cos(bA), z1 + db * Math.Sin(bA))
                p4 = New Point3D(x1 + s, y1 + db * Math.Cos(aAA), z1 + db * Math.Sin(aAA))
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, Ar_col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, Ar_col))

                ' Edges parallel to Z are red, running from A, E, F and B toward D, ph, G and C.
                ' Their rings lie in the XY plane.
                Ar_col = System.Windows.Media.Color.FromArgb(255, Colors.Red.R, Colors.Red.G, Colors.Red.B)

                x1 = pA.X
                y1 = pA.Y
                z1 = pA.Z
                p1 = New Point3D(x1 + da * Math.Cos(aAA), y1 + da * Math.Sin(aAA), z1)
                p2 = New Point3D(x1 + da * Math.Cos(bA), y1 + da * Math.Sin(bA), z1)
                p3 = New Point3D(x1 + db * Math.Cos(bA), y1 + db * Math.Sin(bA), z1 + s)
                p4 = New Point3D(x1 + db * Math.Cos(aAA), y1 + db * Math.Sin(aAA), z1 + s)
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, Ar_col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, Ar_col))

                x1 = pE.X
                y1 = pE.Y
                z1 = pE.Z
                p1 = New Point3D(x1 + da * Math.Cos(aAA), y1 + da * Math.Sin(aAA), z1)
                p2 = New Point3D(x1 + da * Math.Cos(bA), y1 + da * Math.Sin(bA), z1)
                p3 = New Point3D(x1 + db * Math.Cos(bA), y1 + db * Math.Sin(bA), z1 + s)
                p4 = New Point3D(x1 + db * Math.Cos(aAA), y1 + db * Math.Sin(aAA), z1 + s)
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, Ar_col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, Ar_col))

                x1 = pF.X
                y1 = pF.Y
                z1 = pF.Z
                p1 = New Point3D(x1 + da * Math.Cos(aAA), y1 + da * Math.Sin(aAA), z1)
                p2 = New Point3D(x1 + da * Math.Cos(bA), y1 + da * Math.Sin(bA), z1)
                p3 = New Point3D(x1 + db * Math.Cos(bA), y1 + db * Math.Sin(bA), z1 + s)
                p4 = New Point3D(x1 + db * Math.Cos(aAA), y1 + db * Math.Sin(aAA), z1 + s)
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, Ar_col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, Ar_col))

                x1 = pB.X
                y1 = pB.Y
                z1 = pB.Z
                p1 = New Point3D(x1 + da * Math.Cos(aAA), y1 + da * Math.Sin(aAA), z1)
                p2 = New Point3D(x1 + da * Math.Cos(bA), y1 + da * Math.Sin(bA), z1)
                p3 = New Point3D(x1 + db * Math.Cos(bA), y1 + db * Math.Sin(bA), z1 + s)
                p4 = New Point3D(x1 + db * Math.Cos(aAA), y1 + db * Math.Sin(aAA), z1 + s)
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, Ar_col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, Ar_col))

                ' Edges parallel to Y are dodger blue, running from the bottom corners A, B, C, D
                ' up to E, F, G and ph. Their rings lie in the XZ plane.
                Ar_col = System.Windows.Media.Color.FromArgb(255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)

                x1 = pA.X
                y1 = pA.Y
                z1 = pA.Z
                ' Here cos goes to X and sin to Z, with the far ring at y1 + s.
                p1 = New Point3D(x1 + da * Math.Cos(aAA), y1, z1 + da * Math.Sin(aAA))
                p2 = New Point3D(x1 + da * Math.Cos(bA), y1, z1 + da * Math.Sin(bA))
                p3 = New Point3D(x1 + db * Math.Cos(bA), y1 + s, z1 + db * Math.Sin(bA))
                p4 = New Point3D(x1 + db * Math.Cos(aAA), y1 + s, z1 + db * Math.Sin(aAA))
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, Ar_col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, Ar_col))

                x1 = pB.X
                y1 = pB.Y
                z1 = pB.Z
                p1 = New Point3D(x1 + da * Math.Cos(aAA), y1, z1 + da * Math.Sin(aAA))
                p2 = New Point3D(x1 + da * Math.Cos(bA), y1, z1 + da * Math.Sin(bA))
                p3 = New Point3D(x1 + db * Math.Cos(bA), y1 + s, z1 + db * Math.Sin(bA))
                p4 = New Point3D(x1 + db * Math.Cos(aAA), y1 + s, z1 + db * Math.Sin(aAA))
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, Ar_col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, Ar_col))

                x1 = pC.X
                y1 = pC.Y
                z1 = pC.Z
                p1 = New Point3D(x1 + da * Math.Cos(aAA), y1, z1 + da * Math.Sin(aAA))
                p2 = New Point3D(x1 + da * Math.Cos(bA), y1, z1 + da * Math.Sin(bA))
                p3 = New Point3D(x1 + db * Math.Cos(bA), y1 + s, z1 + db * Math.Sin(bA))
                p4 = New Point3D(x1 + db * Math.Cos(aAA), y1 + s, z1 + db * Math.Sin(aAA))
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, Ar_col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, Ar_col))

                x1 = pD.X
                y1 = pD.Y
                z1 = pD.Z
                p1 = New Point3D(x1 + da * Math.Cos(aAA), y1, z1 + da * Math.Sin(aAA))
                p2 = New Point3D(x1 + da * Math.Cos(bA), y1, z1 + da * Math.Sin(bA))
                p3 = New Point3D(x1 + db * Math.Cos(bA), y1 + s, z1 + db * Math.Sin(bA))
                p4 = New Point3D(x1 + db * Math.Cos(aAA), y1 + s, z1 + db * Math.Sin(aAA))
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, Ar_col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, Ar_col))

            Next

        End If
        ' Replaces any earlier cube.Transform with a fresh rotation. Because the
        ' AxisAngleRotation3D is stored in a field, setting its Angle later turns the whole cube
        ' about the Z axis through the origin, which is the cube's centre.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)

        ' Starts at 0 degrees, so the cube first appears unrotated.
        myAxisAngleRotation3d.Angle = 0

        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        cube.Transform = myRotateTransform3D

    End Sub
End Class
