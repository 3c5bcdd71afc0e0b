' Builds a WPF 3D model of a triclinic unit cell from three edge lengths and the form's three
' angle fields. The eight corners are computed in Cartesian space, shifted so the cell's body
' centre sits at the origin, and copied into PP. Depending on two check boxes, it appends
' semi-transparent faces and tube-shaped edges to the cube group. Finally it gives cube a fresh
' rotation about Z with angle zero.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Partial Public Class Phases_Definition
    Inherits Form

    ''' <summary>
    ''' A0, B0 and C0 are the lengths of the a, b and c edges. The angles come from ph_sym_alpha,
    ''' ph_sym_beta and ph_sym_gamma, which are read as degrees. Geometry is added to cube's
    ''' existing children and nothing is removed here.
    ''' </summary>
    Public Sub init_tric(ByVal A0 As Single, ByVal B0 As Single, ByVal C0 As Single, ByVal couleur As System.Windows.Media.Color)
        Dim axes(0 To 2) As Single
        Dim angles(0 To 2) As Single

        Dim P1, P2, P3, P4, P5, P6, P7, P8, F_centre As Media3D.Point3D
        ' Despite the _deg suffix, these three hold cosines and the s_ values below hold sines. In
        ' Single precision a 90° angle gives a cosine that is nearly zero rather than exactly
        ' zero.
        Dim Alpha_deg As Single = System.Math.Cos(ph_sym_alpha * Math.PI / 180)
        Dim Beta_deg As Single = System.Math.Cos(ph_sym_beta * Math.PI / 180)
        Dim Gamma_deg As Single = System.Math.Cos(ph_sym_gamma * Math.PI / 180)
        Dim s_al As Single = System.Math.Sin(ph_sym_alpha * Math.PI / 180)
        Dim s_be As Single = System.Math.Sin(ph_sym_beta * Math.PI / 180)
        Dim s_ga As Single = System.Math.Sin(ph_sym_gamma * Math.PI / 180)
        Dim x1, x2, x3, x4 As Single
        Dim y1, y2, y3, y4 As Single
        Dim z1, z2, z3, z4 As Single

        ' The a vector lies along +X and b lies in the XY plane at gamma from a. c is then placed
        ' so that it makes alpha with b and beta with a.
        x1 = A0
        y1 = 0
        z1 = 0

        x2 = B0 * Gamma_deg
        y2 = B0 * s_ga
        z2 = 0

        x3 = 0
        y3 = 0
        z3 = 0

        x4 = C0 * Beta_deg
        ' If gamma is 0 or 180, s_ga is zero and this division yields an infinite or NaN Single.
        y4 = C0 * (Alpha_deg - Beta_deg * Gamma_deg) / s_ga
        ' The square-root argument goes negative for angle sets that cannot close a cell, for
        ' example alpha + beta < gamma. Math.Sqrt then returns NaN and the cell collapses. Worked
        ' case: a = b = c = 1 with all angles at 90 gives c = (0, 0, 1).
        z4 = C0 * System.Math.Sqrt(s_ga * s_ga - Alpha_deg * Alpha_deg - Beta_deg * Beta_deg + 2 * Alpha_deg * Beta_deg * Gamma_deg) / s_ga

        'point de raffarence du systeme de coordonnes

        P1 = New Media3D.Point3D(0, 0, 0)
        ' P1 is the origin and P2, P3 and P4 are the tips of a, b and c.
        P2 = New Media3D.Point3D(x1, y1, z1)
        P3 = New Media3D.Point3D(x2, y2, z2)
        P4 = New Media3D.Point3D(x4, y4, z4)

        ' The remaining corners are vector sums: P5 = a+c, P6 = a+b, P7 = a+b+c and P8 = b+c.
        P5 = P2 + P4
        P6 = P2 + P3
        P7 = P2 + P4 + P3
        P8 = P3 + P4
        ' Half of a+b+c is the cell's body centre. For the unit cube it is (0.5, 0.5, 0.5).
        F_centre = P2 + P3 + P4

        F_centre.X = F_centre.X / 2
        F_centre.Y = F_centre.Y / 2
        F_centre.Z = F_centre.Z / 2

        ' Subtracting the centre puts the cell's middle at the origin, so a rotation about the
        ' origin turns it in place. For the unit cube, P1 becomes (-0.5, -0.5, -0.5).
        P1 = P1 - F_centre
        P2 = P2 - F_centre
        P3 = P3 - F_centre
        P4 = P4 - F_centre
        P5 = P5 - F_centre
        P6 = P6 - F_centre
        P7 = P7 - F_centre
        P8 = P8 - F_centre

        ' PP(0) to PP(7) receive the centred corners in the same P1 to P8 order.
        PP(0).X = P1.X
        PP(0).Y = P1.Y
        PP(0).Z = P1.Z

        PP(1).X = P2.X
        PP(1).Y = P2.Y
        PP(1).Z = P2.Z

        PP(2).X = P3.X
        PP(2).Y = P3.Y
        PP(2).Z = P3.Z

        PP(3).X = P4.X
        PP(3).Y = P4.Y
        PP(3).Z = P4.Z

        PP(4).X = P5.X
        PP(4).Y = P5.Y
        PP(4).Z = P5.Z

        PP(5).X = P6.X
        PP(5).Y = P6.Y
        PP(5).Z = P6.Z

        PP(6).X = P7.X
        PP(6).Y = P7.Y
        PP(6).Z = P7.Z

        PP(7).X = P8.X
        PP(7).Y = P8.Y
        PP(7).Z = P8.Z

        ' Each parallelogram face is drawn as two triangles sharing a diagonal.
        If CB_showface.Checked = True Then

            ' Alpha is 255 * 0.25, which converts to the byte 64, so the faces are about a quarter
            ' opaque.
            Dim c1 As Color = Color.FromArgb(255 * 0.25, 255, 0, 0)
            Dim c2 As Color = Color.FromArgb(255 * 0.25, 0, 255, 0)
            Dim c3 As Color = Color.FromArgb(255 * 0.25, System.Drawing.Color.DodgerBlue.R, System.Drawing.Color.DodgerBlue.G, System.Drawing.Color.DodgerBlue.B)

            ' Opposite, parallel faces share a colour. c3 marks the faces spanned by a and b, c2
            ' those spanned by b and c, and c1 those spanned by a and c.
            cube.Children.Add(CreateTriangleModel(P4, P5, P7, c3))
            cube.Children.Add(CreateTriangleModel(P4, P7, P8, c3))
            cube.Children.Add(CreateTriangleModel(P5, P2, P6, c2))
            cube.Children.Add(CreateTriangleModel(P5, P6, P7, c2))

            cube.Children.Add(CreateTriangleModel(P2, P1, P3, c3))
            cube.Children.Add(CreateTriangleModel(P2, P3, P6, c3))

            cube.Children.Add(CreateTriangleModel(P1, P4, P8, c2))
            cube.Children.Add(CreateTriangleModel(P1, P8, P3, c2))

            cube.Children.Add(CreateTriangleModel(P8, P7, P6, c1))
            cube.Children.Add(CreateTriangleModel(P8, P6, P3, c1))

            cube.Children.Add(CreateTriangleModel(P5, P4, P1, c1))
            cube.Children.Add(CreateTriangleModel(P5, P1, P2, c1))

        End If


        ' Each edge is drawn as a tube of quads, built one 15° slice at a time. The three groups
        ' inside the loop handle the four edges parallel to a, to c and to b.
        If CB_showarrete.Checked = True Then

            Dim PP_cyl As New Media3D.Model3DGroup
            Dim c As System.Windows.Media.Color
            c = New Windows.Media.Color
            c = Color.FromArgb(255, 42, 76, 110)

            'finaly tric aretes 15=_______________________________________________
            Dim step_deg As Integer = 15
            Dim deg1, deg2 As Single
            Dim p1_p5, y1_y2 As Single
            Dim Pa_p5, Pa_P1 As Media3D.Point3D
            Dim Pb_p5, Pb_P1 As Media3D.Point3D
            ' The two values come from the same control, so both ends of every tube get the same
            ' ring size. The value is an offset from the edge line, not a full width.
            Dim diam As Double = Convert.ToDouble(NUD_Edges_Size.Value)
            Dim Diam_arretes As Double = Convert.ToDouble(NUD_Edges_Size.Value)
            For I As Integer = 0 To 360 Step step_deg
                deg1 = I * rad
                deg2 = (I + step_deg) * rad
                c = Color.FromArgb(255, Colors.Red.R, Colors.Red.G, Colors.Red.B)
                p1_p5 = Math.Abs(P1.X - P2.X)
                y1_y2 = System.Math.Sqrt((P1.X - P2.X) ^ 2 + (P1.Y - P2.Y) ^ 2 + (P1.Z - P2.Z) ^ 2)

                ' This ring lies in the YZ plane, which is perpendicular to a because a runs along
                ' X.
                Pa_p5 = New Media3D.Point3D(0, diam * System.Math.Cos(deg1), diam * System.Math.Sin(deg1))
                Pa_P1 = New Media3D.Point3D(0, diam * System.Math.Cos(deg2), diam * System.Math.Sin(deg2))

                Pb_p5 = New Media3D.Point3D(0, Diam_arretes * System.Math.Cos(deg1), Diam_arretes * System.Math.Sin(deg1))
                Pb_P1 = New Media3D.Point3D(0, Diam_arretes * System.Math.Cos(deg2), Diam_arretes * System.Math.Sin(deg2))

                ' A5 and B5 are the slice's two ring points at the start corner, and C5 and D5 the
                ' matching points at the end corner. The two triangles A5-B5-C5 and C5-D5-A5 form
                ' one quad of the tube wall.
                Dim A5, B5, C5, D5 As Media3D.Point3D
                A5 = P1 + Pb_p5
                B5 = P1 + Pb_P1
                C5 = P2 + Pa_P1
                D5 = P2 + Pa_p5

                ' The red group covers P1-P2, P3-P6, P4-P5 and P8-P7, the four edges parallel to
                ' a.
                cube.Children.Add(CreateTriangleModel(A5, B5, C5, c))
                cube.Children.Add(CreateTriangleModel(C5, D5, A5, c))

                A5 = P3 + Pb_p5
                B5 = P3 + Pb_P1
                C5 = P6 + Pa_P1
                D5 = P6 + Pa_p5

                cube.Children.Add(CreateTriangleModel(A5, B5, C5, c))
                cube.Children.Add(CreateTriangleModel(C5, D5, A5, c))

                A5 = P4 + Pb_p5
                B5 = P4 + Pb_P1
                C5 = P5 + Pa_P1
                D5 = P5 + Pa_p5

                cube.Children.Add(CreateTriangleModel(A5, B5, C5, c))
                cube.Children.Add(CreateTriangleModel(C5, D5, A5, c))

                A5 = P8 + Pb_p5
                B5 = P8 + Pb_P1
                C5 = P7 + Pa_P1
                D5 = P7 + Pa_p5

                cube.Children.Add(CreateTriangleModel(A5, B5, C5, c))
                cube.Children.Add(CreateTriangleModel(C5, D5, A5, c))
                '==========================================================================

                '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

                c = Color.FromArgb(255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)

                p1_p5 = Math.Abs(P2.Z - P5.Z)
                y1_y2 = System.Math.Sqrt((P1.X - P2.X) ^ 2 + (P1.Y - P2.Y) ^ 2 + (P1.Z - P2.Z) ^ 2)

                ' This ring lies in the world XY plane, while the edges it follows run along c.
                ' Unless alpha and beta are 90, c is not along Z, so these tubes are sheared
                ' prisms rather than right cylinders.
                Pa_p5 = New Media3D.Point3D(diam * System.Math.Cos(deg1), diam * System.Math.Sin(deg1), 0)
                Pa_P1 = New Media3D.Point3D(diam * System.Math.Cos(deg2), diam * System.Math.Sin(deg2), 0)

                Pb_p5 = New Media3D.Point3D(Diam_arretes * System.Math.Cos(deg1), Diam_arretes * System.Math.Sin(deg1), 0)
                Pb_P1 = New Media3D.Point3D(Diam_arretes * System.Math.Cos(deg2), Diam_arretes * System.Math.Sin(deg2), 0)


                ' The yellow-green group covers P1-P4, P3-P8, P6-P7 and P2-P5, the four edges
                ' parallel to c.
                A5 = P1 + Pb_p5
                B5 = P1 + Pb_P1
                C5 = P4 + Pa_P1
                D5 = P4 + Pa_p5

                cube.Children.Add(CreateTriangleModel(A5, B5, C5, c))
                cube.Children.Add(CreateTriangleModel(C5, D5, A5, c))


                A5 = P3 + Pb_p5
                B5 = P3 + Pb_P1
                C5 = P8 + Pa_P1
                D5 = P8 + Pa_p5

                cube.Children.Add(CreateTriangleModel(A5, B5, C5, c))
                cube.Children.Add(CreateTriangleModel(C5, D5, A5, c))

                A5 = P6 + Pb_p5
                B5 = P6 + Pb_P1
                C5 = P7 + Pa_P1
                D5 = P7 + Pa_p5

                cube.Children.Add(CreateTriangleModel(A5, B5, C5, c))
                cube.Children.Add(CreateTriangleModel(C5, D5, A5, c))

                A5 = P2 + Pb_p5
                B5 = P2 + Pb_P1
                C5 = P5 + Pa_P1
                D5 = P5 + Pa_p5

                cube.Children.Add(CreateTriangleModel(A5, B5, C5, c))
                cube.Children.Add(CreateTriangleModel(C5, D5, A5, c))

                '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                c = Color.FromArgb(255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)

                p1_p5 = Math.Abs(P4.Y - P3.Y)
                y1_y2 = System.Math.Sqrt((P4.X - P1.X) ^ 2 + (P4.Y - P1.Y) ^ 2 + (P4.Z - P1.Z) ^ 2)

                ' This ring lies in the XZ plane and is used for the edges parallel to b. Those
                ' edges are perpendicular to it only when gamma is 90.
                Pa_p5 = New Media3D.Point3D(diam * System.Math.Cos(deg1), 0, diam * System.Math.Sin(deg1))
                Pa_P1 = New Media3D.Point3D(diam * System.Math.Cos(deg2), 0, diam * System.Math.Sin(deg2))

                Pb_p5 = New Media3D.Point3D(Diam_arretes * System.Math.Cos(deg1), 0, Diam_arretes * System.Math.Sin(deg1))
                Pb_P1 = New Media3D.Point3D(Diam_arretes * System.Math.Cos(deg2), 0, Diam_arretes * System.Math.Sin(deg2))

                A5 = P1 + Pb_p5
                B5 = P1 + Pb_P1
                C5 = P3 + Pa_P1
                D5 = P3 + Pa_p5

                cube.Children.Add(CreateTriangleModel(A5, B5, C5, c))
                cube.Children.Add(CreateTriangleModel(C5, D5, A5, c))

                A5 = P2 + Pb_p5
                B5 = P2 + Pb_P1
                C5 = P6 + Pa_P1
                D5 = P6 + Pa_p5

                cube.Children.Add(CreateTriangleModel(A5, B5, C5, c))
                cube.Children.Add(CreateTriangleModel(C5, D5, A5, c))

                A5 = P5 + Pb_p5
                B5 = P5 + Pb_P1
                C5 = P7 + Pa_P1
                D5 = P7 + Pa_p5

                cube.Children.Add(CreateTriangleModel(A5, B5, C5, c))
                cube.Children.Add(CreateTriangleModel(C5, D5, A5, c))

                A5 = P4 + Pb_p5
                B5 = P4 + Pb_P1
                C5 = P8 + Pa_P1
                D5 = P8 + Pa_p5

                cube.Children.Add(CreateTriangleModel(A5, B5, C5, c))
                cube.Children.Add(CreateTriangleModel(C5, D5, A5, c))

            Next

        End If
        ' A new transform replaces whatever cube.Transform held before.
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D()

        ' The axis is Z and the angle starts at zero, so the cell first appears unrotated. Because
        ' the rotation object is kept in a field, changing its Angle later turns the whole cube
        ' group about Z through its centre.
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        cube.Transform = myRotateTransform3D

    End Sub

End Class
