' Builds a WPF 3D cube of side A0, centred on the origin, into the cube_2 model group. Two form
' checkboxes decide whether it draws solid faces, edge tubes coloured by axis, or neither, in
' which case init_cub_old does the work with the caller's colour. The faces and the tubes both
' read the same eight corner points, so the tubes lie exactly on the face boundaries. This code
' only adds children to cube_2 and never removes them, so calling it again without clearing stacks
' a second copy. It ends by replacing the rotation transform fields with new objects whose axis is
' Z.
Imports System.Windows.Media.Media3D
Imports HDF.PInvoke
Imports HDF5DotNet
Imports System.Windows.Media


Partial Public Class Dview
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Corners P0–P3 form the square at y = −A0/2 and P4–P7 the square at y = +A0/2, with each
    ''' P(n+4) directly above P(n). For A0 = 10, P0 = (−5, −5, −5) and P6 = (5, 5, 5). The couleur
    ''' parameter reaches only init_cub_old; the face and edge branches take their colours from
    ''' elsewhere.
    ''' </summary>
    Public Sub init_cub_2(ByVal A0 As Single, ByVal couleur As System.Windows.Media.Color)
        Dim P0 As Point3D
        Dim P1 As Point3D
        Dim P2 As Point3D
        Dim P3 As Point3D
        Dim P4 As Point3D
        Dim P5 As Point3D
        Dim P6 As Point3D
        Dim P7 As Point3D
        Dim ofseth As Integer

        ' ofseth shifts every corner along Y. At 0 the cube stays centred, and any other value
        ' moves the faces and the tubes together because both use these corners.
        ofseth = 0

        P0 = New Point3D(-A0 / 2, -A0 / 2 + ofseth, -A0 / 2)
        P1 = New Point3D(A0 / 2, -A0 / 2 + ofseth, -A0 / 2)
        P2 = New Point3D(A0 / 2, -A0 / 2 + ofseth, A0 / 2)
        P3 = New Point3D(-A0 / 2, -A0 / 2 + ofseth, A0 / 2)

        P4 = New Point3D(-A0 / 2, A0 / 2 + ofseth, -A0 / 2)
        P5 = New Point3D(A0 / 2, A0 / 2 + ofseth, -A0 / 2)
        P6 = New Point3D(A0 / 2, A0 / 2 + ofseth, A0 / 2)
        P7 = New Point3D(-A0 / 2, A0 / 2 + ofseth, A0 / 2)

        ' This is the fallback path. When it runs, both checks below are false, so nothing else is
        ' added to cube_2.
        If (Me.CB_showface.Checked = False And Me.CB_showarrete.Checked = False) Then
            Me.init_cub_old(A0, couleur)
        End If

        ' Each face is split along a diagonal into two triangles, wound counterclockwise as seen
        ' from outside, so their normals point outward. Swapping two vertices in any call flips
        ' that triangle's facing. Faces use the lacouleur field, not the couleur parameter.
        If (Me.CB_showface.Checked = True) Then

            ' Face at z = +A0/2.
            cube_2.Children.Add(CreateTriangleModel(P3, P2, P6, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(P3, P6, P7, lacouleur))

            ' Face at x = +A0/2.
            cube_2.Children.Add(CreateTriangleModel(P2, P1, P5, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(P2, P5, P6, lacouleur))

            ' Face at z = −A0/2.
            cube_2.Children.Add(CreateTriangleModel(P1, P0, P4, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(P1, P4, P5, lacouleur))

            ' Face at x = −A0/2.
            cube_2.Children.Add(CreateTriangleModel(P0, P3, P7, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(P0, P7, P4, lacouleur))

            ' Face at y = +A0/2.
            cube_2.Children.Add(CreateTriangleModel(P7, P6, P5, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(P7, P5, P4, lacouleur))

            ' Face at y = −A0/2.
            cube_2.Children.Add(CreateTriangleModel(P2, P3, P0, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(P2, P0, P1, lacouleur))

        End If

        ' Each of the 12 edges is drawn as a tube made of thin strips around the edge line. The
        ' edges are grouped by axis: four along X in GreenYellow, four along Z in Red and four
        ' along Y in DodgerBlue. Each tube starts at the corner with the lower coordinate on its
        ' axis and runs +l along that axis, so together the start corners cover every edge once.
        If (Me.CB_showarrete.Checked = True) Then
            Dim DV8_Cube_2 As New Model3DGroup
            Dim speccouleur As New System.Windows.Media.Color
            ' convert to radians
            ' Multiply by Pi/180
            Dim u, v As Single
            Dim vStep As Integer

            ' The step is in degrees, and 15 gives 24 strips per full turn. Because the loop runs
            ' vl = 0, 15, …, 360, it makes 25 passes, each adding 2 triangles to each of the 12
            ' tubes, 600 in all. The pass at 360 spans 360°–375°, which falls in the same place as
            ' the 0°–15° strip.
            vStep = 15

            speccouleur = System.Windows.Media.Color.FromArgb(255, 42, 76, 110)

            Dim x0 As Single
            Dim y0 As Single
            Dim z0 As Single
            Dim r1 As Single
            Dim r2 As Single
            Dim l As Single

            x0 = P7.X
            y0 = P7.Y
            z0 = P7.Z

            ' r2 is the radius at the start corner and r1 at the far end. Equal values make a
            ' straight cylinder and different ones a cone. The radius is absolute, not scaled with
            ' A0, so with A0 = 10 each tube is 0.4 across, 4% of the edge length.
            r1 = 0.2
            r2 = 0.2
            ' l keeps A0 unrounded, so each tube ends exactly at the next corner.
            l = A0

            ' Being of a circle in 3D
            For vl = 0 To 360 Step vStep
                ' convert to radians
                u = vl * rad
                ' v is the angle of the next step, so u and v bound one strip of the tube.
                v = (vl + vStep) * rad

                ' The point on the unit circle
                speccouleur = System.Windows.Media.Color.FromArgb(255, System.Windows.Media.Colors.GreenYellow.R, System.Windows.Media.Colors.GreenYellow.G, System.Windows.Media.Colors.GreenYellow.B)

                ' For X edges the cross-section circle lies in the YZ plane around the start
                ' corner, and C and D repeat it l further along X. For example, with u = 0 and r2
                ' = 0.2, A sits at the corner plus (0, 0.2, 0).
                x0 = P0.X
                y0 = P0.Y
                z0 = P0.Z

                ' A and B lie on the start circle at angles u and v, and C and D on the end circle
                ' at v and u. Triangles A-B-C and C-D-A together cover that quad of the strip.
                Dim A, B, C, D As Point3D

                A = New Point3D(x0, y0 + r2 * System.Math.Cos(u), z0 + r2 * System.Math.Sin(u))
                B = New Point3D(x0, y0 + r2 * System.Math.Cos(v), z0 + r2 * System.Math.Sin(v))
                C = New Point3D(x0 + l, y0 + r1 * System.Math.Cos(v), z0 + r1 * System.Math.Sin(v))
                D = New Point3D(x0 + l, y0 + r1 * System.Math.Cos(u), z0 + r1 * System.Math.Sin(u))

                cube_2.Children.Add(CreateTriangleModel(A, B, C, speccouleur))
                cube_2.Children.Add(CreateTriangleModel(C, D, A, speccouleur))

                ' Edge along X from the corner at y = +A0/2, z = −A0/2.
                x0 = P4.X
                y0 = P4.Y
                z0 = P4.Z

                A = New Point3D(x0, y0 + r2 * System.Math.Cos(u), z0 + r2 * System.Math.Sin(u))
                B = New Point3D(x0, y0 + r2 * System.Math.Cos(v), z0 + r2 * System.Math.Sin(v))
                C = New Point3D(x0 + l, y0 + r1 * System.Math.Cos(v), z0 + r1 * System.Math.Sin(v))
                D = New Point3D(x0 + l, y0 + r1 * System.Math.Cos(u), z0 + r1 * System.Math.Sin(u))

                cube_2.Children.Add(CreateTriangleModel(A, B, C, speccouleur))
                cube_2.Children.Add(CreateTriangleModel(C, D, A, speccouleur))

                ' Edge along X from the corner at y = −A0/2, z = +A0/2.
                x0 = P3.X
                y0 = P3.Y
                z0 = P3.Z

                A = New Point3D(x0, y0 + r2 * System.Math.Cos(u), z0 + r2 * System.Math.Sin(u))
                B = New Point3D(x0, y0 + r2 * System.Math.Cos(v), z0 + r2 * System.Math.Sin(v))
                C = New Point3D(x0 + l, y0 + r1 * System.Math.Cos(v), z0 + r1 * System.Math.Sin(v))
                D = New Point3D(x0 + l, y0 + r1 * System.Math.Cos(u), z0 + r1 * System.Math.Sin(u))

                cube_2.Children.Add(CreateTriangleModel(A, B, C, speccouleur))
                cube_2.Children.Add(CreateTriangleModel(C, D, A, speccouleur))

                ' Edge along X from the corner at y = +A0/2, z = +A0/2.
                x0 = P7.X
                y0 = P7.Y
                z0 = P7.Z

                A = New Point3D(x0, y0 + r2 * System.Math.Cos(u), z0 + r2 * System.Math.Sin(u))
                B = New Point3D(x0, y0 + r2 * System.Math.Cos(v), z0 + r2 * System.Math.Sin(v))
                C = New Point3D(x0 + l, y0 + r1 * System.Math.Cos(v), z0 + r1 * System.Math.Sin(v))
                D = New Point3D(x0 + l, y0 + r1 * System.Math.Cos(u), z0 + r1 * System.Math.Sin(u))

                cube_2.Children.Add(CreateTriangleModel(A, B, C, speccouleur))
                cube_2.Children.Add(CreateTriangleModel(C, D, A, speccouleur))

                ' For Z edges the colour switches to Red, the circle moves to the XY plane (cosine
                ' on X, sine on Y) and the far end is at z0 + l. The start corners P0, P4, P5 and
                ' P1 are the four with z = −A0/2.
                speccouleur = System.Windows.Media.Color.FromArgb(255, System.Windows.Media.Colors.Red.R, System.Windows.Media.Colors.Red.G, System.Windows.Media.Colors.Red.B)
                x0 = P0.X
                y0 = P0.Y
                z0 = P0.Z

                A = New Point3D(x0 + r2 * System.Math.Cos(u), y0 + r2 * System.Math.Sin(u), z0)
                B = New Point3D(x0 + r2 * System.Math.Cos(v), y0 + r2 * System.Math.Sin(v), z0)
                C = New Point3D(x0 + r1 * System.Math.Cos(v), y0 + r1 * System.Math.Sin(v), z0 + l)
                D = New Point3D(x0 + r1 * System.Math.Cos(u), y0 + r1 * System.Math.Sin(u), z0 + l)

                cube_2.Children.Add(CreateTriangleModel(A, B, C, speccouleur))
                cube_2.Children.Add(CreateTriangleModel(C, D, A, speccouleur))

                x0 = P4.X
                y0 = P4.Y
                z0 = P4.Z

                A = New Point3D(x0 + r2 * System.Math.Cos(u), y0 + r2 * System.Math.Sin(u), z0)
                B = New Point3D(x0 + r2 * System.Math.Cos(v), y0 + r2 * System.Math.Sin(v), z0)
                C = New Point3D(x0 + r1 * System.Math.Cos(v), y0 + r1 * System.Math.Sin(v), z0 + l)
                D = New Point3D(x0 + r1 * System.Math.Cos(u), y0 + r1 * System.Math.Sin(u), z0 + l)

                cube_2.Children.Add(CreateTriangleModel(A, B, C, speccouleur))
                cube_2.Children.Add(CreateTriangleModel(C, D, A, speccouleur))

                x0 = P5.X
                y0 = P5.Y
                z0 = P5.Z

                A = New Point3D(x0 + r2 * System.Math.Cos(u), y0 + r2 * System.Math.Sin(u), z0)
                B = New Point3D(x0 + r2 * System.Math.Cos(v), y0 + r2 * System.Math.Sin(v), z0)
                C = New Point3D(x0 + r1 * System.Math.Cos(v), y0 + r1 * System.Math.Sin(v), z0 + l)
                D = New Point3D(x0 + r1 * System.Math.Cos(u), y0 + r1 * System.Math.Sin(u), z0 + l)

                cube_2.Children.Add(CreateTriangleModel(A, B, C, speccouleur))
                cube_2.Children.Add(CreateTriangleModel(C, D, A, speccouleur))

                x0 = P1.X
                y0 = P1.Y
                z0 = P1.Z

                A = New Point3D(x0 + r2 * System.Math.Cos(u), y0 + r2 * System.Math.Sin(u), z0)
                B = New Point3D(x0 + r2 * System.Math.Cos(v), y0 + r2 * System.Math.Sin(v), z0)
                C = New Point3D(x0 + r1 * System.Math.Cos(v), y0 + r1 * System.Math.Sin(v), z0 + l)
                D = New Point3D(x0 + r1 * System.Math.Cos(u), y0 + r1 * System.Math.Sin(u), z0 + l)

                cube_2.Children.Add(CreateTriangleModel(A, B, C, speccouleur))
                cube_2.Children.Add(CreateTriangleModel(C, D, A, speccouleur))

                ' For Y edges the colour is DodgerBlue, the circle lies in the XZ plane and the
                ' far end is at y0 + l. The tubes start from the four bottom corners P0–P3 and
                ' reach up to P4–P7.
                speccouleur = System.Windows.Media.Color.FromArgb(255, System.Windows.Media.Colors.DodgerBlue.R, System.Windows.Media.Colors.DodgerBlue.G, System.Windows.Media.Colors.DodgerBlue.B)
                x0 = P0.X
                y0 = P0.Y
                z0 = P0.Z

                A = New Point3D(x0 + r2 * System.Math.Cos(u), y0, z0 + r2 * System.Math.Sin(u))
                B = New Point3D(x0 + r2 * System.Math.Cos(v), y0, z0 + r2 * System.Math.Sin(v))
                C = New Point3D(x0 + r1 * System.Math.Cos(v), y0 + l, z0 + r1 * System.Math.Sin(v))
                D = New Point3D(x0 + r1 * System.Math.Cos(u), y0 + l, z0 + r1 * System.Math.Sin(u))

                cube_2.Children.Add(CreateTriangleModel(A, B, C, speccouleur))
                cube_2.Children.Add(CreateTriangleModel(C, D, A, speccouleur))

                x0 = P1.X
                y0 = P1.Y
                z0 = P1.Z

                A = New Point3D(x0 + r2 * System.Math.Cos(u), y0, z0 + r2 * System.Math.Sin(u))
                B = New Point3D(x0 + r2 * System.Math.Cos(v), y0, z0 + r2 * System.Math.Sin(v))
                C = New Point3D(x0 + r1 * System.Math.Cos(v), y0 + l, z0 + r1 * System.Math.Sin(v))
                D = New Point3D(x0 + r1 * System.Math.Cos(u), y0 + l, z0 + r1 * System.Math.Sin(u))

                cube_2.Children.Add(CreateTriangleModel(A, B, C, speccouleur))
                cube_2.Children.Add(CreateTriangleModel(C, D, A, speccouleur))

                x0 = P2.X
                y0 = P2.Y
                z0 = P2.Z

                A = New Point3D(x0 + r2 * System.Math.Cos(u), y0, z0 + r2 * System.Math.Sin(u))
                B = New Point3D(x0 + r2 * System.Math.Cos(v), y0, z0 + r2 * System.Math.Sin(v))
                C = New Point3D(x0 + r1 * System.Math.Cos(v), y0 + l, z0 + r1 * System.Math.Sin(v))
                D = New Point3D(x0 + r1 * System.Math.Cos(u), y0 + l, z0 + r1 * System.Math.Sin(u))

                cube_2.Children.Add(CreateTriangleModel(A, B, C, speccouleur))
                cube_2.Children.Add(CreateTriangleModel(C, D, A, speccouleur))

                x0 = P3.X
                y0 = P3.Y
                z0 = P3.Z

                A = New Point3D(x0 + r2 * System.Math.Cos(u), y0, z0 + r2 * System.Math.Sin(u))
                B = New Point3D(x0 + r2 * System.Math.Cos(v), y0, z0 + r2 * System.Math.Sin(v))
                C = New Point3D(x0 + r1 * System.Math.Cos(v), y0 + l, z0 + r1 * System.Math.Sin(v))
                D = New Point3D(x0 + r1 * System.Math.Cos(u), y0 + l, z0 + r1 * System.Math.Sin(u))

                cube_2.Children.Add(CreateTriangleModel(A, B, C, speccouleur))
                cube_2.Children.Add(CreateTriangleModel(C, D, A, speccouleur))
            Next
        End If

        ' New objects replace whatever these fields held before. The rotation axis is Z, and the
        ' angle keeps its default of 0. Neither object is attached to cube_2 here, so any code
        ' that reads these fields afterwards gets these new instances.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)

    End Sub

End Class
