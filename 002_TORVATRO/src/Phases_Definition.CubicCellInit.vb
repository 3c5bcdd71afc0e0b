' Builds a cube of side A0, centred on the origin, as triangles appended to the shared cube group.
' Eight corner points are computed first. Two form checkboxes then decide what is added:
' CB_showface adds the six solid faces, and CB_showarrete adds a thin cylinder along each of the
' twelve edges. Last, the whole group gets a fresh rotation about the z axis at angle 0, kept in
' two fields. Nothing is removed from cube here, so each call adds to whatever children it already
' holds.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Partial Public Class Phases_Definition
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Face triangles take their colour from the lacouleur field, and edge cylinders use fixed
    ''' colours chosen per axis. A0 sets both the corner spread and the cylinder length.
    ''' </summary>
    Sub init_cub(A0 As Single, couleur As System.Windows.Media.Color)
        ' A, B, C, D lie on the bottom plane y = -A0/2 and E, F, G, H on the top plane y = +A0/2.
        ' Each top corner sits directly above the bottom corner four letters earlier: E over A, F
        ' over B, G over C, H over D.
        Dim pointA, pointB, pointC, pointD, pointE, pointF, pointG, pointH As System.Windows.Media.Media3D.Point3D


        ' i is added to every Y coordinate, so it would shift the cube vertically. Here it stays
        ' 0, which keeps the cube centred on the origin.
        Dim i As Integer = 0

        ' With A0 = 2, A is (-1,-1,-1), B (1,-1,-1), C (1,-1,1) and D (-1,-1,1), going round the
        ' bottom square.
        pointA = New Point3D(-A0 / 2, (-A0 / 2 + i), (-A0 / 2))
        pointB = New Point3D((A0 / 2), -A0 / 2 + i, -A0 / 2)
        pointC = New Point3D((A0 / 2), -A0 / 2 + i, (A0 / 2))
        pointD = New Point3D(-A0 / 2, -A0 / 2 + i, (A0 / 2))
        ' With A0 = 2, E is (-1,1,-1) and the other top corners follow the bottom ones with Y =
        ' +1.
        pointE = New Point3D(-A0 / 2, (A0 / 2 + i), (-A0 / 2))
        pointF = New Point3D((A0 / 2), A0 / 2 + i, -A0 / 2)
        pointG = New Point3D((A0 / 2), A0 / 2 + i, (A0 / 2))
        pointH = New Point3D(-A0 / 2, A0 / 2 + i, (A0 / 2))

        ' Each square face is split along one diagonal into two triangles that share it, giving
        ' twelve triangles in all.
        If CB_showface.Checked = True Then
            ' Face at z = +A0/2, using corners D, C, G, H.
            cube.Children.Add(CreateTriangleModel(pointD, pointC, pointG, lacouleur))
            cube.Children.Add(CreateTriangleModel(pointD, pointG, pointH, lacouleur))

            ' Face at x = +A0/2, using corners C, B, F, G.
            cube.Children.Add(CreateTriangleModel(pointC, pointB, pointF, lacouleur))
            cube.Children.Add(CreateTriangleModel(pointC, pointF, pointG, lacouleur))

            ' Face at z = -A0/2, using corners B, A, E, F.
            cube.Children.Add(CreateTriangleModel(pointB, pointA, pointE, lacouleur))
            cube.Children.Add(CreateTriangleModel(pointB, pointE, pointF, lacouleur))

            ' Face at x = -A0/2, using corners A, D, H, E.
            cube.Children.Add(CreateTriangleModel(pointA, pointD, pointH, lacouleur))
            cube.Children.Add(CreateTriangleModel(pointA, pointH, pointE, lacouleur))

            ' Top face at y = +A0/2, using corners H, G, F, E.
            cube.Children.Add(CreateTriangleModel(pointH, pointG, pointF, lacouleur))
            cube.Children.Add(CreateTriangleModel(pointH, pointF, pointE, lacouleur))

            ' Bottom face at y = -A0/2, using corners C, D, A, B.
            cube.Children.Add(CreateTriangleModel(pointC, pointD, pointA, lacouleur))
            cube.Children.Add(CreateTriangleModel(pointC, pointA, pointB, lacouleur))

        End If

        ' Each edge is drawn as a tube starting at one corner and running in the positive
        ' direction of one axis. The x edges are green-yellow, the z edges red and the y edges
        ' blue.
        If CB_showarrete.Checked Then
            Dim cylindre As Model3DGroup
            cylindre = New Model3DGroup
            Dim couleur_local As System.Windows.Media.Color = Nothing
            couleur_local = System.Windows.Media.Color.FromArgb(255, 42, 76, 110)

            Dim r0, r1 As Single
            ' Angular step of the tube walls, in the same units as teta.
            Dim nbdiv As Integer = 15
            Dim x0 As Single = pointH.X
            Dim y0 As Single = pointH.Y
            Dim z0 As Single = pointH.Z

            ' The start ring uses rayon1 and the end ring uses rayon0. Since both are 0.2, the
            ' tubes are straight cylinders; different values would give cones.
            Dim rayon0 As Single = 0.2
            Dim rayon1 As Single = 0.2
            ' Tube length is A0 rounded to an Integer by CInt, which rounds halves to even. A0 =
            ' 2.5 gives 2 and A0 = 3.5 gives 4, so tubes reach the far corner exactly only when A0
            ' is whole.
            Dim hauteur1 As Integer = CInt(A0)
            Dim ptS0, ptS1, ptS2, ptS3 As Point3D
            ' teta runs 0, 15, …, 360, which is 25 passes. Each pass adds one wall strip between
            ' angles teta and teta + 15 to all twelve tubes, at two triangles per strip, so 600
            ' edge triangles in total. The last pass, 360 to 375, lies over the first strip.
            For teta As Integer = 0 To 360 Step nbdiv
                ' r0 and r1 are the two bounding angles of this strip, each being an angle
                ' multiplied by rad.
                r0 = teta * rad
                r1 = (teta + nbdiv) * rad
                '  ( y - y0)² + (z - z0)² = r²

                couleur_local = System.Windows.Media.Color.FromArgb(255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
                ' Tubes along +x start at A, E, D and H, so they end at B, F, C and G
                ' respectively.
                x0 = pointA.X
                y0 = pointA.Y
                z0 = pointA.Z
                ' ptS0 and ptS1 lie on the start ring and ptS2 and ptS3 on the end ring, shifted
                ' by hauteur1 along the axis. For an x tube the ring is circular in the y-z plane
                ' around the start corner.
                ptS0 = New Point3D(x0, y0 + rayon1 * Math.Cos(r0), z0 + rayon1 * Math.Sin(r0))
                ptS1 = New Point3D(x0, y0 + rayon1 * Math.Cos(r1), z0 + rayon1 * Math.Sin(r1))
                ' ptS2 takes angle r1 and ptS3 takes angle r0, so ptS0, ptS1, ptS2, ptS3 go round
                ' the quad in order.
                ptS2 = New Point3D(x0 + hauteur1, y0 + rayon0 * Math.Cos(r1), z0 + rayon0 * Math.Sin(r1))
                ptS3 = New Point3D(x0 + hauteur1, y0 + rayon0 * Math.Cos(r0), z0 + rayon0 * Math.Sin(r0))
                ' The two triangles ptS0-ptS1-ptS2 and ptS2-ptS3-ptS0 cover that quad along its
                ' ptS0-ptS2 diagonal.
                cube.Children.Add(CreateTriangleModel(ptS0, ptS1, ptS2, couleur_local))
                cube.Children.Add(CreateTriangleModel(ptS2, ptS3, ptS0, couleur_local))
                '( y - y0)² + (z - z0)² = r²
                x0 = pointE.X
                y0 = pointE.Y
                z0 = pointE.Z
                ptS0 = New Point3D(x0, y0 + rayon1 * Math.Cos(r0), z0 + rayon1 * Math.Sin(r0))
                ptS1 = New Point3D(x0, y0 + rayon1 * Math.Cos(r1), z0 + rayon1 * Math.Sin(r1))
                ptS2 = New Point3D(x0 + hauteur1, y0 + rayon0 * Math.Cos(r1), z0 + rayon0 * Math.Sin(r1))
                ptS3 = New Point3D(x0 + hauteur1, y0 + rayon0 * Math.Cos(r0), z0 + rayon0 * Math.Sin(r0))
                cube.Children.Add(CreateTriangleModel(ptS0, ptS1, ptS2, couleur_local))
                cube.Children.Add(CreateTriangleModel(ptS2, ptS3, ptS0, couleur_local))
                x0 = pointD.X
                y0 = pointD.Y
                z0 = pointD.Z
                ptS0 = New Point3D(x0, y0 + rayon1 * Math.Cos(r0), z0 + rayon1 * Math.Sin(r0))
                ptS1 = New Point3D(x0, y0 + rayon1 * Math.Cos(r1), z0 + rayon1 * Math.Sin(r1))
                ptS2 = New Point3D(x0 + hauteur1, y0 + rayon0 * Math.Cos(r1), z0 + rayon0 * Math.Sin(r1))
                ptS3 = New Point3D(x0 + hauteur1, y0 + rayon0 * Math.Cos(r0), z0 + rayon0 * Math.Sin(r0))
                cube.Children.Add(CreateTriangleModel(ptS0, ptS1, ptS2, couleur_local))
                cube.Children.Add(CreateTriangleModel(ptS2, ptS3, ptS0, couleur_local))
                x0 = pointH.X
                y0 = pointH.Y
                z0 = pointH.Z
                ptS0 = New Point3D(x0, y0 + rayon1 * Math.Cos(r0), z0 + rayon1 * Math.Sin(r0))
                ptS1 = New Point3D(x0, y0 + rayon1 * Math.Cos(r1), z0 + rayon1 * Math.Sin(r1))
                ptS2 = New Point3D(x0 + hauteur1, y0 + rayon0 * Math.Cos(r1), z0 + rayon0 * Math.Sin(r1))
                ptS3 = New Point3D(x0 + hauteur1, y0 + rayon0 * Math.Cos(r0), z0 + rayon0 * Math.Sin(r0))
                cube.Children.Add(CreateTriangleModel(ptS0, ptS1, ptS2, couleur_local))
                cube.Children.Add(CreateTriangleModel(ptS2, ptS3, ptS0, couleur_local))


                ' Tubes along +z start at A, E, F and B and reach D, H, G and C.
                couleur_local = System.Windows.Media.Color.FromArgb(255, Colors.Red.R, Colors.Red.G, Colors.Red.B)
                x0 = pointA.X
                y0 = pointA.Y
                z0 = pointA.Z
                ' For z tubes the ring lies in the x-y plane, and the end ring is offset in Z.
                ptS0 = New Point3D(x0 + rayon1 * Math.Cos(r0), y0 + rayon1 * Math.Sin(r0), z0)
                ptS1 = New Point3D(x0 + rayon1 * Math.Cos(r1), y0 + rayon1 * Math.Sin(r1), z0)
                ptS2 = New Point3D(x0 + rayon0 * Math.Cos(r1), y0 + rayon0 * Math.Sin(r1), z0 + hauteur1)
                ptS3 = New Point3D(x0 + rayon0 * Math.Cos(r0), y0 + rayon0 * Math.Sin(r0), z0 + hauteur1)
                cube.Children.Add(CreateTriangleModel(ptS0, ptS1, ptS2, couleur_local))
                cube.Children.Add(CreateTriangleModel(ptS2, ptS3, ptS0, couleur_local))

                x0 = pointE.X
                y0 = pointE.Y
                z0 = pointE.Z
                ptS0 = New Point3D(x0 + rayon1 * Math.Cos(r0), y0 + rayon1 * Math.Sin(r0), z0)
                ptS1 = New Point3D(x0 + rayon1 * Math.Cos(r1), y0 + rayon1 * Math.Sin(r1), z0)
                ptS2 = New Point3D(x0 + rayon0 * Math.Cos(r1), y0 + rayon0 * Math.Sin(r1), z0 + hauteur1)
                ptS3 = New Point3D(x0 + rayon0 * Math.Cos(r0), y0 + rayon0 * Math.Sin(r0), z0 + hauteur1)
                cube.Children.Add(CreateTriangleModel(ptS0, ptS1, ptS2, couleur_local))
                cube.Children.Add(CreateTriangleModel(ptS2, ptS3, ptS0, couleur_local))

                x0 = pointF.X
                y0 = pointF.Y
                z0 = pointF.Z
                ptS0 = New Point3D(x0 + rayon1 * Math.Cos(r0), y0 + rayon1 * Math.Sin(r0), z0)
                ptS1 = New Point3D(x0 + rayon1 * Math.Cos(r1), y0 + rayon1 * Math.Sin(r1), z0)
                ptS2 = New Point3D(x0 + rayon0 * Math.Cos(r1), y0 + rayon0 * Math.Sin(r1), z0 + hauteur1)
                ptS3 = New Point3D(x0 + rayon0 * Math.Cos(r0), y0 + rayon0 * Math.Sin(r0), z0 + hauteur1)
                cube.Children.Add(CreateTriangleModel(ptS0, ptS1, ptS2, couleur_local))
                cube.Children.Add(CreateTriangleModel(ptS2, ptS3, ptS0, couleur_local))

                x0 = pointB.X
                y0 = pointB.Y
                z0 = pointB.Z
                ptS0 = New Point3D(x0 + rayon1 * Math.Cos(r0), y0 + rayon1 * Math.Sin(r0), z0)
                ptS1 = New Point3D(x0 + rayon1 * Math.Cos(r1), y0 + rayon1 * Math.Sin(r1), z0)
                ptS2 = New Point3D(x0 + rayon0 * Math.Cos(r1), y0 + rayon0 * Math.Sin(r1), z0 + hauteur1)
                ptS3 = New Point3D(x0 + rayon0 * Math.Cos(r0), y0 + rayon0 * Math.Sin(r0), z0 + hauteur1)
                cube.Children.Add(CreateTriangleModel(ptS0, ptS1, ptS2, couleur_local))
                cube.Children.Add(CreateTriangleModel(ptS2, ptS3, ptS0, couleur_local))

                ' Tubes along +y start at the bottom corners A, B, C and D and reach E, F, G and
                ' H.
                couleur_local = System.Windows.Media.Color.FromArgb(255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)

                x0 = pointA.X
                y0 = pointA.Y
                z0 = pointA.Z
                ' For y tubes the ring lies in the x-z plane, and the end ring is offset in Y.
                ptS0 = New Point3D(x0 + rayon1 * Math.Cos(r0), y0, z0 + rayon1 * Math.Sin(r0))
                ptS1 = New Point3D(x0 + rayon1 * Math.Cos(r1), y0, z0 + rayon1 * Math.Sin(r1))
                ptS2 = New Point3D(x0 + rayon0 * Math.Cos(r1), y0 + hauteur1, z0 + rayon0 * Math.Sin(r1))
                ptS3 = New Point3D(x0 + rayon0 * Math.Cos(r0), y0 + hauteur1, z0 + rayon0 * Math.Sin(r0))
                cube.Children.Add(CreateTriangleModel(ptS0, ptS1, ptS2, couleur_local))
                cube.Children.Add(CreateTriangleModel(ptS2, ptS3, ptS0, couleur_local))

                x0 = pointB.X
                y0 = pointB.Y
                z0 = pointB.Z
                ptS0 = New Point3D(x0 + rayon1 * Math.Cos(r0), y0, z0 + rayon1 * Math.Sin(r0))
                ptS1 = New Point3D(x0 + rayon1 * Math.Cos(r1), y0, z0 + rayon1 * Math.Sin(r1))
                ptS2 = New Point3D(x0 + rayon0 * Math.Cos(r1), y0 + hauteur1, z0 + rayon0 * Math.Sin(r1))
                ptS3 = New Point3D(x0 + rayon0 * Math.Cos(r0), y0 + hauteur1, z0 + rayon0 * Math.Sin(r0))
                cube.Children.Add(CreateTriangleModel(ptS0, ptS1, ptS2, couleur_local))
                cube.Children.Add(CreateTriangleModel(ptS2, ptS3, ptS0, couleur_local))

                x0 = pointC.X
                y0 = pointC.Y
                z0 = pointC.Z
                ptS0 = New Point3D(x0 + rayon1 * Math.Cos(r0), y0, z0 + rayon1 * Math.Sin(r0))
                ptS1 = New Point3D(x0 + rayon1 * Math.Cos(r1), y0, z0 + rayon1 * Math.Sin(r1))
                ptS2 = New Point3D(x0 + rayon0 * Math.Cos(r1), y0 + hauteur1, z0 + rayon0 * Math.Sin(r1))
                ptS3 = New Point3D(x0 + rayon0 * Math.Cos(r0), y0 + hauteur1, z0 + rayon0 * Math.Sin(r0))
                cube.Children.Add(CreateTriangleModel(ptS0, ptS1, ptS2, couleur_local))
                cube.Children.Add(CreateTriangleModel(ptS2, ptS3, ptS0, couleur_local))

                x0 = pointD.X
                y0 = pointD.Y
                z0 = pointD.Z
                ptS0 = New Point3D(x0 + rayon1 * Math.Cos(r0), y0, z0 + rayon1 * Math.Sin(r0))
                ptS1 = New Point3D(x0 + rayon1 * Math.Cos(r1), y0, z0 + rayon1 * Math.Sin(r1))
                ptS2 = New Point3D(x0 + rayon0 * Math.Cos(r1), y0 + hauteur1, z0 + rayon0 * Math.Sin(r1))
                ptS3 = New Point3D(x0 + rayon0 * Math.Cos(r0), y0 + hauteur1, z0 + rayon0 * Math.Sin(r0))
                cube.Children.Add(CreateTriangleModel(ptS0, ptS1, ptS2, couleur_local))
                cube.Children.Add(CreateTriangleModel(ptS2, ptS3, ptS0, couleur_local))

            Next
        End If

        ' A new transform replaces any rotation set on cube earlier, so each call resets the
        ' cube's orientation.
        myRotateTransform3D = New RotateTransform3D

        myAxisAngleRotation3d = New AxisAngleRotation3D

        ' The axis is z and the angle is 0, so the transform starts as no rotation. Changing Angle
        ' on myAxisAngleRotation3d afterwards turns the whole cube group about the origin.
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        ' The transform is applied to the group as a whole, so faces and edge tubes turn together.
        cube.Transform = myRotateTransform3D


    End Sub


End Class
