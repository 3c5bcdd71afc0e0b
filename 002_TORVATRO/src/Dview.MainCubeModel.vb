' Builds the 3D geometry of a cube of side A0 centred on the origin and adds it to the form's cube
' model group. Two checkboxes pick the style: solid faces, thin coloured tubes along the twelve
' edges, both, or, when neither is ticked, a hand-off to init_cub_old. Every triangle is made by
' CreateTriangleModel and appended to cube.Children. Finally a Z-axis rotation is attached as
' cube.Transform so the whole group can be turned as one.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Partial Public Class Dview
    Inherits System.Windows.Forms.Form



    Sub init_cub(ByVal A0 As Single, ByVal couleur As Color)
        Dim ind As Integer = 0
        ' The half-size is used for every corner, so the cube runs from -A0/2 to +A0/2 on each
        ' axis. For A0 = 4, p000 is (-2,-2,-2) and p111 is (2,2,2). ind is 0, so the Y offset it
        ' adds has no effect.
        Dim cubesize As Single = A0

        'Define all of the points required to make up a cube
        Dim p000 As Point3D = New Point3D(-cubesize / 2, -cubesize / 2 + ind, -cubesize / 2)
        Dim p100 As Point3D = New Point3D(cubesize / 2, -cubesize / 2 + ind, -cubesize / 2)
        Dim p101 As Point3D = New Point3D(cubesize / 2, -cubesize / 2 + ind, cubesize / 2)
        Dim p001 As Point3D = New Point3D(-cubesize / 2, -cubesize / 2 + ind, cubesize / 2)
        Dim p010 As Point3D = New Point3D(-cubesize / 2, cubesize / 2 + ind, -cubesize / 2)
        Dim p110 As Point3D = New Point3D(cubesize / 2, cubesize / 2 + ind, -cubesize / 2)
        Dim p111 As Point3D = New Point3D(cubesize / 2, cubesize / 2 + ind, cubesize / 2)
        Dim p011 As Point3D = New Point3D(-cubesize / 2, cubesize / 2 + ind, cubesize / 2)


        ' The corners are computed first but only the face and edge branches use them. When both
        ' boxes are unchecked, drawing is left to init_cub_old, which is the only code that
        ' receives the couleur parameter.
        If Not CB_showface.Checked And Not CB_showarrete.Checked Then init_cub_old(A0, couleur)


        ' Each face is split into two triangles that share a diagonal, giving 12 triangles. Each
        ' face's triangles are wound counterclockwise as seen from outside the cube, so their
        ' front sides face outward. The face colour comes from the lacouleur field, not from the
        ' couleur argument.
        If CB_showface.Checked Then

            'Make each of the triangles that make up the cube
            cube.Children.Add(CreateTriangleModel(p001, p101, p111, lacouleur))
            cube.Children.Add(CreateTriangleModel(p001, p111, p011, lacouleur))
            cube.Children.Add(CreateTriangleModel(p101, p100, p110, lacouleur))
            cube.Children.Add(CreateTriangleModel(p101, p110, p111, lacouleur))
            cube.Children.Add(CreateTriangleModel(p100, p000, p010, lacouleur))
            cube.Children.Add(CreateTriangleModel(p100, p010, p110, lacouleur))
            cube.Children.Add(CreateTriangleModel(p000, p001, p011, lacouleur))
            cube.Children.Add(CreateTriangleModel(p000, p011, p010, lacouleur))
            cube.Children.Add(CreateTriangleModel(p011, p111, p110, lacouleur))
            cube.Children.Add(CreateTriangleModel(p011, p110, p010, lacouleur))
            cube.Children.Add(CreateTriangleModel(p101, p001, p000, lacouleur))
            cube.Children.Add(CreateTriangleModel(p101, p000, p100, lacouleur))
        End If


        ' Edges are drawn as open tubes of radius 0.2 whose axis lies on the edge line, so half of
        ' each tube sits outside the cube. The radius does not scale with A0, so the tubes look
        ' thinner on large cubes.
        If CB_showarrete.Checked Then
            Dim lestriangles = New Model3DGroup
            Dim couleur2 As Color = Nothing


            couleur2 = Color.FromArgb(255, 42, 76, 110)


            ' r0 and r1 are the start and end angles of one angular slice. r1c is the radius at
            ' the tube's start and r is the radius at its end; they are equal here, which gives
            ' straight cylinders rather than cones.
            Dim r0, r1 As Single
            Dim taille As Integer = 15
            Dim p0x, p0y, p0z As Single

            p0x = p011.X
            p0y = p011.Y
            p0z = p011.Z

            Dim r As Single = 0.2
            Dim r1c As Single = 0.2

            ' l keeps the full cube size, so the tubes end exactly on the far corners even for a
            ' non-integer A0.
            Dim l As Single = A0


            ' theta takes the values 0, 15, …, 360, which is 25 passes. Each pass adds one quad
            ' (two triangles) to each of the 12 tubes, so 24 triangles per pass and 600 triangles
            ' in all. The pass that starts at 360 repeats the slice drawn at 0.
            For theta = 0 To 360 Step taille
                r0 = theta * rad
                r1 = (theta + taille) * rad


                ' Colour marks the axis of the edges: GreenYellow for edges along X, Red for edges
                ' along Z and DodgerBlue for edges along Y.
                couleur2 = Color.FromArgb(255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)

                p0x = p000.X
                p0y = p000.Y
                p0z = p000.Z
                ' For an X edge, the cross-section circle lies in the Y-Z plane around the start
                ' corner, and the far end is the same circle shifted by l in X. With A0 = 4 and
                ' theta = 0, pb000 is (-2, -1.8, -2) and pb001 is (2, -1.8, -2).
                Dim pb000 As Point3D = New Point3D(p0x, p0y + r1c * Math.Cos(r0), p0z + r1c * Math.Sin(r0))
                Dim pb100 As Point3D = New Point3D(p0x, p0y + r1c * Math.Cos(r1), p0z + r1c * Math.Sin(r1))
                Dim pb101 As Point3D = New Point3D(p0x + l, p0y + r * Math.Cos(r1), p0z + r * Math.Sin(r1))
                Dim pb001 As Point3D = New Point3D(p0x + l, p0y + r * Math.Cos(r0), p0z + r * Math.Sin(r0))

                ' Two triangles over the four ring points close one slice of the tube wall between
                ' the angles r0 and r1.
                cube.Children.Add(CreateTriangleModel(pb000, pb100, pb101, couleur2))
                cube.Children.Add(CreateTriangleModel(pb101, pb001, pb000, couleur2))

                ' The four X edges start at p000, p010, p001 and p011, which are all the corners
                ' whose X is -A0/2.
                p0x = p010.X
                p0y = p010.Y
                p0z = p010.Z
                Dim pb010 As Point3D = New Point3D(p0x, p0y + r1c * Math.Cos(r0), p0z + r1c * Math.Sin(r0))
                Dim pb110 As Point3D = New Point3D(p0x, p0y + r1c * Math.Cos(r1), p0z + r1c * Math.Sin(r1))
                Dim pb111 As Point3D = New Point3D(p0x + l, p0y + r * Math.Cos(r1), p0z + r * Math.Sin(r1))
                Dim pb011 As Point3D = New Point3D(p0x + l, p0y + r * Math.Cos(r0), p0z + r * Math.Sin(r0))

                cube.Children.Add(CreateTriangleModel(pb010, pb110, pb111, couleur2))
                cube.Children.Add(CreateTriangleModel(pb111, pb011, pb010, couleur2))

                p0x = p001.X
                p0y = p001.Y
                p0z = p001.Z
                Dim pb001a As Point3D = New Point3D(p0x, p0y + r1c * Math.Cos(r0), p0z + r1c * Math.Sin(r0))
                Dim pb101a As Point3D = New Point3D(p0x, p0y + r1c * Math.Cos(r1), p0z + r1c * Math.Sin(r1))
                Dim pb111a As Point3D = New Point3D(p0x + l, p0y + r * Math.Cos(r1), p0z + r * Math.Sin(r1))
                Dim pb011a As Point3D = New Point3D(p0x + l, p0y + r * Math.Cos(r0), p0z + r * Math.Sin(r0))

                cube.Children.Add(CreateTriangleModel(pb001a, pb101a, pb111a, couleur2))
                cube.Children.Add(CreateTriangleModel(pb111a, pb011a, pb001a, couleur2))

                p0x = p011.X
                p0y = p011.Y
                p0z = p011.Z
                Dim pa000b As Point3D = New Point3D(p0x, p0y + r1c * Math.Cos(r0), p0z + r1c * Math.Sin(r0))
                Dim pa100b As Point3D = New Point3D(p0x, p0y + r1c * Math.Cos(r1), p0z + r1c * Math.Sin(r1))
                Dim pa101b As Point3D = New Point3D(p0x + l, p0y + r * Math.Cos(r1), p0z + r * Math.Sin(r1))
                Dim pa001b As Point3D = New Point3D(p0x + l, p0y + r * Math.Cos(r0), p0z + r * Math.Sin(r0))

                cube.Children.Add(CreateTriangleModel(pa000b, pa100b, pa101b, couleur2))
                cube.Children.Add(CreateTriangleModel(pa101b, pa001b, pa000b, couleur2))

                ' Each Z edge runs from a corner with Z = -A0/2 to the corner with Z = +A0/2. Its
                ' circle lies in the X-Y plane, and l is added to Z at the far end.
                couleur2 = Color.FromArgb(255, Colors.Red.R, Colors.Red.G, Colors.Red.B)
                p0x = p000.X
                p0y = p000.Y
                p0z = p000.Z
                Dim pc000 As Point3D = New Point3D(p0x + r1c * Math.Cos(r0), p0y + r1c * Math.Sin(r0), p0z)
                Dim pc100 As Point3D = New Point3D(p0x + r1c * Math.Cos(r1), p0y + r1c * Math.Sin(r1), p0z)
                Dim pc101 As Point3D = New Point3D(p0x + r * Math.Cos(r1), p0y + r * Math.Sin(r1), p0z + l)
                Dim pc001 As Point3D = New Point3D(p0x + r * Math.Cos(r0), p0y + r * Math.Sin(r0), p0z + l)

                cube.Children.Add(CreateTriangleModel(pc000, pc100, pc101, couleur2))
                cube.Children.Add(CreateTriangleModel(pc101, pc001, pc000, couleur2))

                p0x = p010.X
                p0y = p010.Y
                p0z = p010.Z
                Dim pc010 As Point3D = New Point3D(p0x + r1c * Math.Cos(r0), p0y + r1c * Math.Sin(r0), p0z)
                Dim pc110 As Point3D = New Point3D(p0x + r1c * Math.Cos(r1), p0y + r1c * Math.Sin(r1), p0z)
                Dim pc111 As Point3D = New Point3D(p0x + r * Math.Cos(r1), p0y + r * Math.Sin(r1), p0z + l)
                Dim pc011 As Point3D = New Point3D(p0x + r * Math.Cos(r0), p0y + r * Math.Sin(r0), p0z + l)

                cube.Children.Add(CreateTriangleModel(pc010, pc110, pc111, couleur2))
                cube.Children.Add(CreateTriangleModel(pc111, pc011, pc010, couleur2))

                ' The Z tubes start at p000, p010, p110 and p100, which covers all four corners on
                ' the back face.
                p0x = p110.X
                p0y = p110.Y
                p0z = p110.Z
                Dim pc001a As Point3D = New Point3D(p0x + r1c * Math.Cos(r0), p0y + r1c * Math.Sin(r0), p0z)
                Dim pc101a As Point3D = New Point3D(p0x + r1c * Math.Cos(r1), p0y + r1c * Math.Sin(r1), p0z)
                Dim pc111a As Point3D = New Point3D(p0x + r * Math.Cos(r1), p0y + r * Math.Sin(r1), p0z + l)
                Dim pc011a As Point3D = New Point3D(p0x + r * Math.Cos(r0), p0y + r * Math.Sin(r0), p0z + l)

                cube.Children.Add(CreateTriangleModel(pc001a, pc101a, pc111a, couleur2))
                cube.Children.Add(CreateTriangleModel(pc111a, pc011a, pc001a, couleur2))

                p0x = p100.X
                p0y = p100.Y
                p0z = p100.Z
                Dim pc000b As Point3D = New Point3D(p0x + r1c * Math.Cos(r0), p0y + r1c * Math.Sin(r0), p0z)
                Dim pc100b As Point3D = New Point3D(p0x + r1c * Math.Cos(r1), p0y + r1c * Math.Sin(r1), p0z)
                Dim pc101b As Point3D = New Point3D(p0x + r * Math.Cos(r1), p0y + r * Math.Sin(r1), p0z + l)
                Dim pc001b As Point3D = New Point3D(p0x + r * Math.Cos(r0), p0y + r * Math.Sin(r0), p0z + l)

                cube.Children.Add(CreateTriangleModel(pc000b, pc100b, pc101b, couleur2))
                cube.Children.Add(CreateTriangleModel(pc101b, pc001b, pc000b, couleur2))

                ' Each Y edge runs from a bottom corner with Y = -A0/2 up by l in Y. Its circle
                ' lies in the X-Z plane.
                couleur2 = Color.FromArgb(255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
                p0x = p000.X
                p0y = p000.Y
                p0z = p000.Z
                Dim pa011a As Point3D = New Point3D(p0x + r1c * Math.Cos(r0), p0y, p0z + r1c * Math.Sin(r0))
                Dim pa111a As Point3D = New Point3D(p0x + r1c * Math.Cos(r1), p0y, p0z + r1c * Math.Sin(r1))
                Dim pa110a As Point3D = New Point3D(p0x + r * Math.Cos(r1), p0y + l, p0z + r * Math.Sin(r1))
                Dim pa010a As Point3D = New Point3D(p0x + r * Math.Cos(r0), p0y + l, p0z + r * Math.Sin(r0))

                ' In the Y tubes the quad's diagonal runs between different ring points than in
                ' the X and Z tubes, so the vertex order differs. The two triangles still cover
                ' the same four-point slice.
                cube.Children.Add(CreateTriangleModel(pa011a, pa110a, pa111a, couleur2))
                cube.Children.Add(CreateTriangleModel(pa110a, pa011a, pa010a, couleur2))

                ' The Y tubes start at p000, p100, p101 and p001, which are the four bottom
                ' corners.
                p0x = p100.X
                p0y = p100.Y
                p0z = p100.Z
                Dim pa001c As Point3D = New Point3D(p0x + r1c * Math.Cos(r0), p0y, p0z + r1c * Math.Sin(r0))
                Dim pa101c As Point3D = New Point3D(p0x + r1c * Math.Cos(r1), p0y, p0z + r1c * Math.Sin(r1))
                Dim pa100c As Point3D = New Point3D(p0x + r * Math.Cos(r1), p0y + l, p0z + r * Math.Sin(r1))
                Dim pa000c As Point3D = New Point3D(p0x + r * Math.Cos(r0), p0y + l, p0z + r * Math.Sin(r0))

                cube.Children.Add(CreateTriangleModel(pa001c, pa100c, pa101c, couleur2))
                cube.Children.Add(CreateTriangleModel(pa100c, pa001c, pa000c, couleur2))

                p0x = p101.X
                p0y = p101.Y
                p0z = p101.Z
                Dim pa011d As Point3D = New Point3D(p0x + r1c * Math.Cos(r0), p0y, p0z + r1c * Math.Sin(r0))
                Dim pa111d As Point3D = New Point3D(p0x + r1c * Math.Cos(r1), p0y, p0z + r1c * Math.Sin(r1))
                Dim pa110d As Point3D = New Point3D(p0x + r * Math.Cos(r1), p0y + l, p0z + r * Math.Sin(r1))
                Dim pa010d As Point3D = New Point3D(p0x + r * Math.Cos(r0), p0y + l, p0z + r * Math.Sin(r0))

                cube.Children.Add(CreateTriangleModel(pa011d, pa110d, pa111d, couleur2))
                cube.Children.Add(CreateTriangleModel(pa110d, pa011d, pa010d, couleur2))

                p0x = p001.X
                p0y = p001.Y
                p0z = p001.Z
                Dim pa010e As Point3D = New Point3D(p0x + r1c * Math.Cos(r0), p0y, p0z + r1c * Math.Sin(r0))
                Dim pa110e As Point3D = New Point3D(p0x + r1c * Math.Cos(r1), p0y, p0z + r1c * Math.Sin(r1))
                Dim pa111e As Point3D = New Point3D(p0x + r * Math.Cos(r1), p0y + l, p0z + r * Math.Sin(r1))
                Dim pa011e As Point3D = New Point3D(p0x + r * Math.Cos(r0), p0y + l, p0z + r * Math.Sin(r0))

                ' This last Y tube lists its vertices in a different order from the other three Y
                ' tubes. Check how CreateTriangleModel uses that order before aligning it with the
                ' others.
                cube.Children.Add(CreateTriangleModel(pa010e, pa111e, pa110e, couleur2))
                cube.Children.Add(CreateTriangleModel(pa111e, pa010e, pa011e, couleur2))
            Next


        End If


        ' A new rotation is created on each call, with axis Z and angle 0, so the cube starts
        ' unrotated. The rotation is kept in myAxisAngleRotation3d, so setting its Angle later
        ' turns every triangle above about Z without rebuilding them.
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0

        ' Create and apply a transform.
        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        ' Apply the transform to the cube.
        cube.Transform = myRotateTransform3D


    End Sub


End Class
