' Builds a 3D box model of an orthorhombic cell inside the shared cube group, sized from three
' edge lengths and centred on the origin. Eight corner points are computed first. Depending on two
' checkboxes, the method then adds solid faces made of twelve triangles, and round tube edges made
' of thin triangle strips, all through CreateTriangleModel. A fresh rotation about the Z axis is
' attached to cube at the end, starting at 0 degrees. Nothing is removed from cube here, so each
' call adds to whatever cube already holds.
Imports System.Windows.Media.Animation
Imports Accord.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports Accord.Math
Imports System.Math

Partial Public Class Phases_Definition
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' a0, b0 and c0 are the box extents along Z, X and Y in that order, not along X, Y and Z. For
    ''' example, a0=4, b0=6 and c0=2 give a box spanning x -3..3, y -1..1 and z -2..2. couleur is
    ''' used only for the faces. The edges use their own fixed colours.
    ''' </summary>
    Sub init_ortho(a0 As Single, b0 As Single, c0 As Single, couleur As Color)
        ' A to D are the four corners with y = -c0/2, listed around that face. With a0=4, b0=6 and
        ' c0=2, A is (-3,-1,-2) and C is (3,-1,2).
        Dim A As System.Windows.Media.Media3D.Point3D = New Point3D(-b0 / 2, -c0 / 2, -a0 / 2)
        Dim B As System.Windows.Media.Media3D.Point3D = New Point3D(+b0 / 2, -c0 / 2, -a0 / 2)
        Dim C As System.Windows.Media.Media3D.Point3D = New Point3D(+b0 / 2, -c0 / 2, +a0 / 2)
        Dim D As System.Windows.Media.Media3D.Point3D = New Point3D(-b0 / 2, -c0 / 2, +a0 / 2)

        ' E to H sit directly above A to D at y = +c0/2, so each pair A/E, B/F, C/G and D/H
        ' differs only in Y. The face and edge code below depends on this pairing.
        Dim E As System.Windows.Media.Media3D.Point3D = New Point3D(-b0 / 2, +c0 / 2, -a0 / 2)
        Dim F As System.Windows.Media.Media3D.Point3D = New Point3D(+b0 / 2, +c0 / 2, -a0 / 2)
        Dim G As System.Windows.Media.Media3D.Point3D = New Point3D(+b0 / 2, +c0 / 2, +a0 / 2)
        Dim H As System.Windows.Media.Media3D.Point3D = New Point3D(-b0 / 2, +c0 / 2, +a0 / 2)

        Dim Model As Model3DGroup

        ' Each face of the box is split along one diagonal into two triangles. The vertex order
        ' inside each call sets the winding that CreateTriangleModel receives.
        If CB_showface.Checked = True Then
            ' This face is z = +a0/2 (corners D, C, G, H).
            cube.Children.Add(CreateTriangleModel(D, C, G, couleur))
            cube.Children.Add(CreateTriangleModel(D, G, H, couleur))
            ' This face is x = +b0/2 (corners C, B, F, G).
            cube.Children.Add(CreateTriangleModel(C, B, F, couleur))
            cube.Children.Add(CreateTriangleModel(C, F, G, couleur))
            ' This face is z = -a0/2 (corners B, A, E, F).
            cube.Children.Add(CreateTriangleModel(B, A, E, couleur))
            cube.Children.Add(CreateTriangleModel(B, E, F, couleur))
            ' This face is x = -b0/2 (corners A, D, H, E).
            cube.Children.Add(CreateTriangleModel(A, D, H, couleur))
            cube.Children.Add(CreateTriangleModel(A, H, E, couleur))
            ' This face is y = +c0/2 (corners H, G, F, E).
            cube.Children.Add(CreateTriangleModel(H, G, F, couleur))
            cube.Children.Add(CreateTriangleModel(H, F, E, couleur))
            ' This face is y = -c0/2 (corners C, D, A, B).
            cube.Children.Add(CreateTriangleModel(C, D, A, couleur))
            cube.Children.Add(CreateTriangleModel(C, A, B, couleur))
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '                  Dessin des contours                      ' 
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If CB_showarrete.Checked Then

            Model = New Model3DGroup()

            Dim theta1 As Single
            Dim theta2 As Single
            ' The angular step between neighbouring tube facets, multiplied by rad to form the
            ' angles passed to Cos and Sin.
            Dim segments As Integer = 15

            Dim xc As Single = CSng(H.X)
            Dim yc As Single = CSng(H.Y)
            Dim zc As Single = CSng(H.Z)

            ' These are the tube radii at the start and end of an edge. They are equal here, so
            ' the tubes are straight cylinders. Different values would taper the tubes.
            Dim b_rayon As Single = 0.2
            Dim c_rayon As Single = 0.2
            Dim l As Single = a0

            Dim c1 As System.Windows.Media.Color
            Dim p0 As System.Windows.Media.Media3D.Point3D
            Dim p1 As System.Windows.Media.Media3D.Point3D
            Dim p2 As System.Windows.Media.Media3D.Point3D
            Dim p3 As System.Windows.Media.Media3D.Point3D

            c1 = New Color
            c1 = System.Windows.Media.Color.FromArgb(255, 42, 76, 110)
            ' Each pass builds one facet of all twelve edge tubes. That is 24 triangles per pass,
            ' covering the arc from theta1 to theta2. i runs from 0 to 360 inclusive.
            For i = 0 To 360 Step segments

                ' theta1 and theta2 bound the current facet. The next pass starts where this one
                ' ended, so the facets join around the circle.
                theta1 = i * rad
                theta2 = (i + segments) * rad

                c1 = System.Windows.Media.Color.FromArgb(255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
                ' The four X-direction edges have length b0. They start at A, E, D and H, which
                ' all lie at x = -b0/2, so xc + l reaches x = +b0/2.
                l = Abs(A.X - B.X)
                xc = A.X
                yc = A.Y
                zc = A.Z
                ' The circle lies in the YZ plane around the start corner. p2 and p3 are the
                ' matching points at the far end, so p0, p1, p2 and p3 form one quad, split into
                ' two triangles below.
                p0 = New Point3D(xc, yc + c_rayon * Cos(theta1), zc + c_rayon * Sin(theta1))
                p1 = New Point3D(xc, yc + c_rayon * Cos(theta2), zc + c_rayon * Sin(theta2))
                p2 = New Point3D(xc + l, yc + b_rayon * Cos(theta2), zc + b_rayon * Sin(theta2))
                p3 = New Point3D(xc + l, yc + b_rayon * Cos(theta1), zc + b_rayon * Sin(theta1))
                cube.Children.Add(CreateTriangleModel(p0, p1, p2, c1))
                cube.Children.Add(CreateTriangleModel(p2, p3, p0, c1))

                xc = E.X
                yc = E.Y
                zc = E.Z
                p0 = New Point3D(xc, yc + c_rayon * Cos(theta1), zc + c_rayon * Sin(theta1))
                p1 = New Point3D(xc, yc + c_rayon * Cos(theta2), zc + c_rayon * Sin(theta2))
                p2 = New Point3D(xc + l, yc + b_rayon * Cos(theta2), zc + b_rayon * Sin(theta2))
                p3 = New Point3D(xc + l, yc + b_rayon * Cos(theta1), zc + b_rayon * Sin(theta1))
                cube.Children.Add(CreateTriangleModel(p0, p1, p2, c1))
                cube.Children.Add(CreateTriangleModel(p2, p3, p0, c1))

                xc = D.X
                yc = D.Y
                zc = D.Z
                p0 = New Point3D(xc, yc + c_rayon * Cos(theta1), zc + c_rayon * Sin(theta1))
                p1 = New Point3D(xc, yc + c_rayon * Cos(theta2), zc + c_rayon * Sin(theta2))
                p2 = New Point3D(xc + l, yc + b_rayon * Cos(theta2), zc + b_rayon * Sin(theta2))
                p3 = New Point3D(xc + l, yc + b_rayon * Cos(theta1), zc + b_rayon * Sin(theta1))
                cube.Children.Add(CreateTriangleModel(p0, p1, p2, c1))
                cube.Children.Add(CreateTriangleModel(p2, p3, p0, c1))

                xc = H.X
                yc = H.Y
                zc = H.Z
                p0 = New Point3D(xc, yc + c_rayon * Cos(theta1), zc + c_rayon * Sin(theta1))
                p1 = New Point3D(xc, yc + c_rayon * Cos(theta2), zc + c_rayon * Sin(theta2))
                p2 = New Point3D(xc + l, yc + b_rayon * Cos(theta2), zc + b_rayon * Sin(theta2))
                p3 = New Point3D(xc + l, yc + b_rayon * Cos(theta1), zc + b_rayon * Sin(theta1))
                cube.Children.Add(CreateTriangleModel(p0, p1, p2, c1))
                cube.Children.Add(CreateTriangleModel(p2, p3, p0, c1))

                c1 = System.Windows.Media.Color.FromArgb(255, Colors.Red.R, Colors.Red.G, Colors.Red.B)
                ' The four Z-direction edges have length a0. They start at A, E, F and B, which
                ' all lie at z = -a0/2, so the tube ends at z = +a0/2.
                l = Abs(B.Z - C.Z)
                xc = A.X
                yc = A.Y
                zc = A.Z

                ' For edges along Z, the circle is drawn in the XY plane around the start corner,
                ' and the far end is offset by l in Z.
                p0 = New Point3D(xc + c_rayon * Cos(theta1), yc + c_rayon * Sin(theta1), zc)
                p1 = New Point3D(xc + c_rayon * Cos(theta2), yc + c_rayon * Sin(theta2), zc)
                p2 = New Point3D(xc + b_rayon * Cos(theta2), yc + b_rayon * Sin(theta2), zc + l)
                p3 = New Point3D(xc + b_rayon * Cos(theta1), yc + b_rayon * Sin(theta1), zc + l)
                cube.Children.Add(CreateTriangleModel(p0, p1, p2, c1))
                cube.Children.Add(CreateTriangleModel(p2, p3, p0, c1))

                xc = E.X
                yc = E.Y
                zc = E.Z
                p0 = New Point3D(xc + c_rayon * Cos(theta1), yc + c_rayon * Sin(theta1), zc)
                p1 = New Point3D(xc + c_rayon * Cos(theta2), yc + c_rayon * Sin(theta2), zc)
                p2 = New Point3D(xc + b_rayon * Cos(theta2), yc + b_rayon * Sin(theta2), zc + l)
                p3 = New Point3D(xc + b_rayon * Cos(theta1), yc + b_rayon * Sin(theta1), zc + l)
                cube.Children.Add(CreateTriangleModel(p0, p1, p2, c1))
                cube.Children.Add(CreateTriangleModel(p2, p3, p0, c1))

                xc = F.X
                yc = F.Y
                zc = F.Z
                p0 = New Point3D(xc + c_rayon * Cos(theta1), yc + c_rayon * Sin(theta1), zc)
                p1 = New Point3D(xc + c_rayon * Cos(theta2), yc + c_rayon * Sin(theta2), zc)
                p2 = New Point3D(xc + b_rayon * Cos(theta2), yc + b_rayon * Sin(theta2), zc + l)
                p3 = New Point3D(xc + b_rayon * Cos(theta1), yc + b_rayon * Sin(theta1), zc + l)
                cube.Children.Add(CreateTriangleModel(p0, p1, p2, c1))
                cube.Children.Add(CreateTriangleModel(p2, p3, p0, c1))

                xc = B.X
                yc = B.Y
                zc = B.Z
                p0 = New Point3D(xc + c_rayon * Cos(theta1), yc + c_rayon * Sin(theta1), zc)
                p1 = New Point3D(xc + c_rayon * Cos(theta2), yc + c_rayon * Sin(theta2), zc)
                p2 = New Point3D(xc + b_rayon * Cos(theta2), yc + b_rayon * Sin(theta2), zc + l)
                p3 = New Point3D(xc + b_rayon * Cos(theta1), yc + b_rayon * Sin(theta1), zc + l)
                cube.Children.Add(CreateTriangleModel(p0, p1, p2, c1))
                cube.Children.Add(CreateTriangleModel(p2, p3, p0, c1))

                c1 = System.Windows.Media.Color.FromArgb(255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
                ' The four Y-direction edges have length c0. They start at A, B, C and D, which
                ' all lie at y = -c0/2, so the tube reaches y = +c0/2.
                l = Abs(D.Y - E.Y)

                xc = A.X
                yc = A.Y
                zc = A.Z
                ' For edges along Y, the circle is drawn in the XZ plane around the start corner,
                ' and the far end is offset by l in Y.
                p0 = New Point3D(xc + c_rayon * Cos(theta1), yc, zc + c_rayon * Sin(theta1))
                p1 = New Point3D(xc + c_rayon * Cos(theta2), yc, zc + c_rayon * Sin(theta2))
                p2 = New Point3D(xc + b_rayon * Cos(theta2), yc + l, zc + b_rayon * Sin(theta2))
                p3 = New Point3D(xc + b_rayon * Cos(theta1), yc + l, zc + b_rayon * Sin(theta1))
                cube.Children.Add(CreateTriangleModel(p0, p1, p2, c1))
                cube.Children.Add(CreateTriangleModel(p2, p3, p0, c1))

                xc = B.X
                yc = B.Y
                zc = B.Z
                p0 = New Point3D(xc + c_rayon * Cos(theta1), yc, zc + c_rayon * Sin(theta1))
                p1 = New Point3D(xc + c_rayon * Cos(theta2), yc, zc + c_rayon * Sin(theta2))
                p2 = New Point3D(xc + b_rayon * Cos(theta2), yc + l, zc + b_rayon * Sin(theta2))
                p3 = New Point3D(xc + b_rayon * Cos(theta1), yc + l, zc + b_rayon * Sin(theta1))
                cube.Children.Add(CreateTriangleModel(p0, p1, p2, c1))
                cube.Children.Add(CreateTriangleModel(p2, p3, p0, c1))

                xc = C.X
                yc = C.Y
                zc = C.Z
                p0 = New Point3D(xc + c_rayon * Cos(theta1), yc, zc + c_rayon * Sin(theta1))
                p1 = New Point3D(xc + c_rayon * Cos(theta2), yc, zc + c_rayon * Sin(theta2))
                p2 = New Point3D(xc + b_rayon * Cos(theta2), yc + l, zc + b_rayon * Sin(theta2))
                p3 = New Point3D(xc + b_rayon * Cos(theta1), yc + l, zc + b_rayon * Sin(theta1))
                cube.Children.Add(CreateTriangleModel(p0, p1, p2, c1))
                cube.Children.Add(CreateTriangleModel(p2, p3, p0, c1))


                xc = D.X
                yc = D.Y
                zc = D.Z
                p0 = New Point3D(xc + c_rayon * Cos(theta1), yc, zc + c_rayon * Sin(theta1))
                p1 = New Point3D(xc + c_rayon * Cos(theta2), yc, zc + c_rayon * Sin(theta2))
                p2 = New Point3D(xc + b_rayon * Cos(theta2), yc + l, zc + b_rayon * Sin(theta2))
                p3 = New Point3D(xc + b_rayon * Cos(theta1), yc + l, zc + b_rayon * Sin(theta1))
                cube.Children.Add(CreateTriangleModel(p0, p1, p2, c1))
                cube.Children.Add(CreateTriangleModel(p2, p3, p0, c1))

            Next

        End If

        ' Both rotation objects are stored in fields, not locals. Setting
        ' myAxisAngleRotation3d.Angle afterwards therefore turns the whole cube, faces and edges
        ' together, about the Z axis through the origin.
        myRotateTransform3D = New System.Windows.Media.Media3D.RotateTransform3D
        myAxisAngleRotation3d = New System.Windows.Media.Media3D.AxisAngleRotation3D
        ' Specify the rotation amount.
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        ' An angle of 0 leaves the model unrotated, and it replaces any earlier transform on cube.
        myAxisAngleRotation3d.Angle = 0
        ' Set the axis and angle rotation of the transform.
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        ' Apply the transform to the cube.
        cube.Transform = myRotateTransform3D

    End Sub


End Class
