' Builds the WPF 3D geometry for a flat gray plate and for a set of thin rods that form grid
' lines. Both are made by adding triangles from Dview.CreateTriangleModel to the model groups tole
' and grid. init_tole sizes the plate from nb_phi1 / nb_Phi1_max, stores its extents in X_tole,
' Y_tole and Z_tole, and attaches a rotation about Z. init_grid places its rods from those same
' extents, so it reflects the plate's size only after init_tole has run. Neither method clears its
' group first, so each further call appends another copy of the geometry.
Partial Class laboite
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds a box centred on the origin from eight corners and twelve triangles. Because Y_tole
    ''' is 0, the box collapses into a flat square in the XZ plane.
    ''' </summary>
    Sub init_tole()
        Dim myMeshPoint1 As System.Windows.Media.Media3D.Point3D
        Dim myMeshPoint2 As System.Windows.Media.Media3D.Point3D
        Dim myMeshPoint3 As System.Windows.Media.Media3D.Point3D
        Dim myMeshPoint4 As System.Windows.Media.Media3D.Point3D
        Dim myMeshPoint5 As System.Windows.Media.Media3D.Point3D
        Dim myMeshPoint6 As System.Windows.Media.Media3D.Point3D
        Dim myMeshPoint7 As System.Windows.Media.Media3D.Point3D
        Dim myMeshPoint8 As System.Windows.Media.Media3D.Point3D
        Dim firstSurfaceColor As System.Windows.Media.Color = New System.Windows.Media.Color()
        ' Opaque mid gray, shared by every face.
        firstSurfaceColor = System.Windows.Media.Color.FromArgb(255, 155, 155, 155)

        ' The side grows linearly with the ratio: nb_phi1 = 5 and nb_Phi1_max = 10 give X_tole =
        ' Z_tole = 7.5, with corners at ±3.75. nb_Phi1_max must be nonzero.
        X_tole = 15 * nb_phi1 / nb_Phi1_max
        ' With zero height, corners 1-4 and 5-8 coincide pairwise. The front, right, back and left
        ' triangles therefore have no area, and only the top and -y pairs cover the square.
        Y_tole = 0
        Z_tole = 15 * nb_phi1 / nb_Phi1_max

        Dim demi_lx As Single = X_tole / 2
        Dim demi_ly As Single = Y_tole / 2
        Dim demi_lz As Single = Z_tole / 2

        ' Corners 1-4 form the bottom ring at y = -Y_tole/2, and 5-8 form the top ring directly
        ' above them, in the same order around the square.
        myMeshPoint1 = New System.Windows.Media.Media3D.Point3D(-X_tole / 2, -Y_tole / 2, -Z_tole / 2)
        myMeshPoint2 = New System.Windows.Media.Media3D.Point3D(X_tole / 2, -Y_tole / 2, -Z_tole / 2)
        myMeshPoint3 = New System.Windows.Media.Media3D.Point3D(X_tole / 2, -Y_tole / 2, Z_tole / 2)
        myMeshPoint4 = New System.Windows.Media.Media3D.Point3D(-X_tole / 2, -Y_tole / 2, Z_tole / 2)
        myMeshPoint5 = New System.Windows.Media.Media3D.Point3D(-X_tole / 2, Y_tole / 2, -Z_tole / 2)
        myMeshPoint6 = New System.Windows.Media.Media3D.Point3D(X_tole / 2, Y_tole / 2, -Z_tole / 2)
        myMeshPoint7 = New System.Windows.Media.Media3D.Point3D(X_tole / 2, Y_tole / 2, Z_tole / 2)
        myMeshPoint8 = New System.Windows.Media.Media3D.Point3D(-X_tole / 2, Y_tole / 2, Z_tole / 2)


        'Surface en premier plan (devant)
        Me.tole.Children.Add(Dview.CreateTriangleModel(myMeshPoint4, myMeshPoint3, myMeshPoint7, firstSurfaceColor))
        ' Each face is split along a diagonal into two triangles that share their first vertex.
        Me.tole.Children.Add(Dview.CreateTriangleModel(myMeshPoint4, myMeshPoint7, myMeshPoint8, firstSurfaceColor))

        'Surface à droite (droite)
        Me.tole.Children.Add(Dview.CreateTriangleModel(myMeshPoint3, myMeshPoint2, myMeshPoint6, firstSurfaceColor))
        Me.tole.Children.Add(Dview.CreateTriangleModel(myMeshPoint3, myMeshPoint6, myMeshPoint7, firstSurfaceColor))

        'Surface arrière (derrière)
        Me.tole.Children.Add(Dview.CreateTriangleModel(myMeshPoint2, myMeshPoint1, myMeshPoint5, firstSurfaceColor))
        Me.tole.Children.Add(Dview.CreateTriangleModel(myMeshPoint2, myMeshPoint5, myMeshPoint6, firstSurfaceColor))

        'Surface en elevation (gauche)
        Me.tole.Children.Add(Dview.CreateTriangleModel(myMeshPoint1, myMeshPoint4, myMeshPoint8, firstSurfaceColor))
        Me.tole.Children.Add(Dview.CreateTriangleModel(myMeshPoint1, myMeshPoint8, myMeshPoint5, firstSurfaceColor))

        'Surface au dessus (dessus)
        Me.tole.Children.Add(Dview.CreateTriangleModel(myMeshPoint8, myMeshPoint7, myMeshPoint6, firstSurfaceColor))
        Me.tole.Children.Add(Dview.CreateTriangleModel(myMeshPoint8, myMeshPoint6, myMeshPoint5, firstSurfaceColor))

        'Surface suivant -y
        Me.tole.Children.Add(Dview.CreateTriangleModel(myMeshPoint3, myMeshPoint4, myMeshPoint1, firstSurfaceColor))
        ' This face lists the same square as the top face but in reverse vertex order. With Y_tole
        ' = 0, one triangle pair therefore faces +y and the other faces -y at the same place.
        Me.tole.Children.Add(Dview.CreateTriangleModel(myMeshPoint3, myMeshPoint1, myMeshPoint2, firstSurfaceColor))



        ' The rotation objects are kept in fields. Changing myAxisAngleRotation3d.Angle (in
        ' degrees) turns the whole plate about Z without rebuilding its mesh; the starting angle
        ' of 0 leaves it as built.
        Me.myRotateTransform3D = New System.Windows.Media.Media3D.RotateTransform3D
        Me.myAxisAngleRotation3d = New System.Windows.Media.Media3D.AxisAngleRotation3D
        Me.myAxisAngleRotation3d.Axis = New System.Windows.Media.Media3D.Vector3D(0, 0, 1)
        Me.myAxisAngleRotation3d.Angle = 0
        Me.myRotateTransform3D.Rotation = Me.myAxisAngleRotation3d
        ' Assigning Transform replaces any transform tole had before.
        Me.tole.Transform = Me.myRotateTransform3D


    End Sub


    ''' <summary>
    ''' Draws grid lines as thin cylinders on three planes: z = 0 (first two blocks), y = 0 (next
    ''' two) and x = -X_tole/2 (last two). Each block lays one family of parallel rods, spaced by
    ''' dividing a plate extent into inc equal parts.
    ''' </summary>
    Sub init_grid()
        ' Loop step: lemaxphiN / pas decides how many lines each family gets.
        Dim pas As Integer = 30

        Dim myMeshPoint1 As System.Windows.Media.Media3D.Point3D
        Dim myMeshPoint2 As System.Windows.Media.Media3D.Point3D
        Dim myMeshPoint3 As System.Windows.Media.Media3D.Point3D
        Dim myMeshPoint4 As System.Windows.Media.Media3D.Point3D

        Dim my_grid_color As System.Windows.Media.Color = New System.Windows.Media.Color()
        my_grid_color = System.Windows.Media.Color.FromArgb(255, System.Windows.Media.Colors.GhostWhite.R, System.Windows.Media.Colors.GhostWhite.G, System.Windows.Media.Colors.GhostWhite.B)

        ' End radii of each rod. Equal values give straight cylinders; different values would give
        ' tapered cones.
        Dim r1 As Single = 0.05
        Dim r2 As Single = 0.05
        Dim x1 As Single = -X_tole / 2
        Dim y1 As Single
        Dim z1 As Single = 0
        Dim x2 As Single = X_tole
        Dim y2 As Single
        Dim z2 As Single
        Dim inc As Integer
        Dim theta1 As Single
        Dim theta2 As Single

        ' inc is Integer, so the quotient is rounded: lemaxphi2 = 90 gives inc = 3 and i = 30, 60,
        ' 90. The loop runs only when lemaxphi2 >= pas, which makes inc at least 1, so the
        ' divisions below never divide by zero.
        inc = lemaxphi2 / pas

        For i = pas To lemaxphi2 Step pas
            ' With inc = 3 this gives y1 = Y_tole/3, 2·Y_tole/3 and Y_tole. The first line sits
            ' one step above 0, and the last sits at the full extent.
            y1 = Y_tole / inc * i / pas
            ' j takes 25 values, 0 through 360, each giving a 15-degree wedge of the rod's
            ' surface. The last wedge, from 360 to 375, spans the same angles as the first.
            For j = 0 To 360 Step 15

                theta1 = j * rad
                theta2 = (j + 15) * rad

                ' Points 1-2 lie on the circle at x1 and points 3-4 on the circle at x1 + x2. Here
                ' x2 = X_tole, so the rod runs along x from -X_tole/2 to +X_tole/2, with its
                ' cross-section in the YZ plane.
                myMeshPoint1 = New System.Windows.Media.Media3D.Point3D(x1, y1 + r1 * Math.Cos(theta1), z1 + r1 * Math.Sin(theta1))
                myMeshPoint2 = New System.Windows.Media.Media3D.Point3D(x1, y1 + r1 * Math.Cos(theta2), z1 + r1 * Math.Sin(theta2))
                myMeshPoint3 = New System.Windows.Media.Media3D.Point3D(x1 + x2, y1 + r2 * Math.Cos(theta2), z1 + r2 * Math.Sin(theta2))
                myMeshPoint4 = New System.Windows.Media.Media3D.Point3D(x1 + x2, y1 + r2 * Math.Cos(theta1), z1 + r2 * Math.Sin(theta1))

                ' The quad 1-2-3-4 between two angles is added as two triangles.
                Me.grid.Children.Add(Dview.CreateTriangleModel(myMeshPoint1, myMeshPoint2, myMeshPoint3, my_grid_color))
                Me.grid.Children.Add(Dview.CreateTriangleModel(myMeshPoint3, myMeshPoint4, myMeshPoint1, my_grid_color))
            Next

        Next

        inc = lemaxphi1 / pas
        ' From here on, x2 holds the rod length along whichever axis the block extends, not an x
        ' offset.
        x2 = Y_tole
        y1 = 0
        z1 = 0
        For i = pas To lemaxphi1 Step pas
            ' Offsets start at the plate's -X edge: lemaxphi1 = 60 gives inc = 2, so x1 = 0 and
            ' then x1 = X_tole/2.
            x1 = X_tole / inc * i / pas - X_tole / 2
            For j = 0 To 360 Step 15

                theta1 = j * rad
                theta2 = (j + 15) * rad

                ' The circle lies in the XZ plane, and the rod runs along +y from 0 to Y_tole.
                myMeshPoint1 = New System.Windows.Media.Media3D.Point3D(x1 + r1 * Math.Cos(theta1), y1, z1 + r1 * Math.Sin(theta1))
                myMeshPoint2 = New System.Windows.Media.Media3D.Point3D(x1 + r1 * Math.Cos(theta2), y1, z1 + r1 * Math.Sin(theta2))
                myMeshPoint3 = New System.Windows.Media.Media3D.Point3D(x1 + r2 * Math.Cos(theta2), y1 + x2, z1 + r2 * Math.Sin(theta2))
                myMeshPoint4 = New System.Windows.Media.Media3D.Point3D(x1 + r2 * Math.Cos(theta1), y1 + x2, z1 + r2 * Math.Sin(theta1))

                Me.grid.Children.Add(Dview.CreateTriangleModel(myMeshPoint1, myMeshPoint2, myMeshPoint3, my_grid_color))
                Me.grid.Children.Add(Dview.CreateTriangleModel(myMeshPoint3, myMeshPoint4, myMeshPoint1, my_grid_color))
            Next
        Next
        x1 = -X_tole / 2
        y1 = 0
        ' These are the same x-direction rods as in the first block, but placed at y = 0 and
        ' stepped along z.
        inc = lemaxphi0 / pas
        x2 = X_tole
        For i = pas To lemaxphi0 Step pas
            z1 = Z_tole / inc * i / pas
            For j = 0 To 360 Step 15

                theta1 = j * rad
                theta2 = (j + 15) * rad

                myMeshPoint1 = New System.Windows.Media.Media3D.Point3D(x1, y1 + r1 * Math.Cos(theta1), z1 + r1 * Math.Sin(theta1))
                myMeshPoint2 = New System.Windows.Media.Media3D.Point3D(x1, y1 + r1 * Math.Cos(theta2), z1 + r1 * Math.Sin(theta2))
                myMeshPoint3 = New System.Windows.Media.Media3D.Point3D(x1 + x2, y1 + r2 * Math.Cos(theta2), z1 + r2 * Math.Sin(theta2))
                myMeshPoint4 = New System.Windows.Media.Media3D.Point3D(x1 + x2, y1 + r2 * Math.Cos(theta1), z1 + r2 * Math.Sin(theta1))

                Me.grid.Children.Add(Dview.CreateTriangleModel(myMeshPoint1, myMeshPoint2, myMeshPoint3, my_grid_color))
                Me.grid.Children.Add(Dview.CreateTriangleModel(myMeshPoint3, myMeshPoint4, myMeshPoint1, my_grid_color))
            Next
        Next

        inc = lemaxphi1 / pas
        x2 = Z_tole
        y1 = 0
        z1 = 0
        For i = pas To lemaxphi1 Step pas
            x1 = X_tole / inc * i / pas - X_tole / 2
            For j = 0 To 360 Step 15

                theta1 = j * rad
                theta2 = (j + 15) * rad

                ' The circle lies in the XY plane, and the rod runs along +z from 0 to Z_tole.
                myMeshPoint1 = New System.Windows.Media.Media3D.Point3D(x1 + r1 * Math.Cos(theta1), y1 + r1 * Math.Sin(theta1), z1)
                myMeshPoint2 = New System.Windows.Media.Media3D.Point3D(x1 + r1 * Math.Cos(theta2), y1 + r1 * Math.Sin(theta2), z1)
                myMeshPoint3 = New System.Windows.Media.Media3D.Point3D(x1 + r2 * Math.Cos(theta2), y1 + r2 * Math.Sin(theta2), z1 + x2)
                myMeshPoint4 = New System.Windows.Media.Media3D.Point3D(x1 + r2 * Math.Cos(theta1), y1 + r2 * Math.Sin(theta1), z1 + x2)

                Me.grid.Children.Add(Dview.CreateTriangleModel(myMeshPoint1, myMeshPoint2, myMeshPoint3, my_grid_color))
                Me.grid.Children.Add(Dview.CreateTriangleModel(myMeshPoint3, myMeshPoint4, myMeshPoint1, my_grid_color))
            Next
        Next

        inc = lemaxphi0 / pas
        x2 = Y_tole
        y1 = 0
        ' Rods on the x = -X_tole/2 plane, running along y, one for each z level.
        x1 = -X_tole / 2

        For i = pas To lemaxphi0 Step pas
            z1 = Z_tole / inc * i / pas
            For j = 0 To 360 Step 15

                theta1 = j * rad
                theta2 = (j + 15) * rad

                myMeshPoint1 = New System.Windows.Media.Media3D.Point3D(x1 + r1 * Math.Cos(theta1), y1, z1 + r1 * Math.Sin(theta1))
                myMeshPoint2 = New System.Windows.Media.Media3D.Point3D(x1 + r1 * Math.Cos(theta2), y1, z1 + r1 * Math.Sin(theta2))
                myMeshPoint3 = New System.Windows.Media.Media3D.Point3D(x1 + r2 * Math.Cos(theta2), y1 + x2, z1 + r2 * Math.Sin(theta2))
                myMeshPoint4 = New System.Windows.Media.Media3D.Point3D(x1 + r2 * Math.Cos(theta1), y1 + x2, z1 + r2 * Math.Sin(theta1))

                Me.grid.Children.Add(Dview.CreateTriangleModel(myMeshPoint1, myMeshPoint2, myMeshPoint3, my_grid_color))
                Me.grid.Children.Add(Dview.CreateTriangleModel(myMeshPoint3, myMeshPoint4, myMeshPoint1, my_grid_color))
            Next
        Next


        inc = lemaxphi2 / pas
        x2 = Z_tole
        ' Last family: rods on the x = -X_tole/2 plane, running along z, one for each y level.
        x1 = -X_tole / 2
        z1 = 0
        For i = pas To lemaxphi2 Step pas
            y1 = Y_tole / inc * i / pas
            For j = 0 To 360 Step 15

                theta1 = j * rad
                theta2 = (j + 15) * rad

                myMeshPoint1 = New System.Windows.Media.Media3D.Point3D(x1 + r1 * Math.Cos(theta1), y1 + r1 * Math.Sin(theta1), z1)
                myMeshPoint2 = New System.Windows.Media.Media3D.Point3D(x1 + r1 * Math.Cos(theta2), y1 + r1 * Math.Sin(theta2), z1)
                myMeshPoint3 = New System.Windows.Media.Media3D.Point3D(x1 + r2 * Math.Cos(theta2), y1 + r2 * Math.Sin(theta2), z1 + x2)
                myMeshPoint4 = New System.Windows.Media.Media3D.Point3D(x1 + r2 * Math.Cos(theta1), y1 + r2 * Math.Sin(theta1), z1 + x2)

                Me.grid.Children.Add(Dview.CreateTriangleModel(myMeshPoint1, myMeshPoint2, myMeshPoint3, my_grid_color))
                Me.grid.Children.Add(Dview.CreateTriangleModel(myMeshPoint3, myMeshPoint4, myMeshPoint1, my_grid_color))
            Next

        Next


    End Sub


End Class
