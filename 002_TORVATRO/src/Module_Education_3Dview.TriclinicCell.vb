' Builds a 3D model of a triclinic unit cell from three edge lengths, the current phase's lattice
' angles and a colour, and adds its triangles to the module-level cube group. The method works out
' the three cell vectors, builds the eight corners from them, and moves the corners so the cell's
' centre sits at the origin. It copies the corners into PP, then adds solid faces and tube-shaped
' edges according to the CB_showface and CB_showarrete check boxes. Finally it gives cube a fresh
' rotation about Z whose angle object is kept in module fields.
Option Strict Off
Option Explicit On

Imports System.Windows.Media.Media3D
Imports WpfControlLibrary3D

Imports System.Windows.Media.Animation
Imports System.Windows.Media
Partial Module Module_Education_3Dview
    ''' <summary>
    ''' Only appends to cube and never clears it, so anything already in the group stays unless the
    ''' caller removes it first.
    ''' </summary>
    Public Sub init_tric(ByVal A0 As Single, ByVal B0 As Single, ByVal C0 As Single, couleur As System.Windows.Media.Color)


        Dim a As Point3D, b As Point3D, c As Point3D, d As Point3D, e As Point3D, f As Point3D, g As Point3D, h As Point3D, i As Point3D

        ' Swaps the second and third lengths; the angle locals below do the matching beta/gamma
        ' swap, so each length stays paired with its angle.
        Dim tempor As Single = B0
        B0 = C0
        C0 = tempor

        ' The angle swap is kept in local copies, so la_phase_courante keeps its own beta and gamma.
        Dim swap_be As Single = la_phase_courante.latt_ga
        Dim swap_ga As Single = la_phase_courante.latt_be

        ' Lattice angles are in degrees and are converted to radians here; the cosines and sines
        ' are cast to Single to match the vector components.
        Dim cosAL As Single = CType(Math.Cos(la_phase_courante.latt_al * Math.PI / 180), Single)
        Dim cosBE As Single = CType(Math.Cos(swap_be * Math.PI / 180), Single)
        Dim cosGA As Single = CType(Math.Cos(swap_ga * Math.PI / 180), Single)
        Dim sinAL As Single = CType(Math.Sin(la_phase_courante.latt_al * Math.PI / 180), Single)
        Dim sinBE As Single = CType(Math.Sin(swap_be * Math.PI / 180), Single)
        Dim sinGA As Single = CType(Math.Sin(swap_ga * Math.PI / 180), Single)
        'a1 = a(1,0,0)
        'a2 = b(cos(gamma),sin(gamma),0)
        'a3 = c(cos(beta),(cos(alpha)-cos(beta)cos(gamma))/sin(gamma),sqrt(sin²(gamma)-cos²(alpha)-cos²(beta)+2cos(alpha)cos(beta)cos(gamma))/sin(gamma))
        Dim Va1, Va2, Va3, Vb1, Vb2, Vb3, Vc1, Vc2, Vc3 As Single
        ' The first cell vector lies along X.
        Va1 = A0
        Va2 = 0
        Va3 = 0

        ' The second vector lies in the XY plane at angle swap_ga from X; when latt_be is 0 or
        ' 180, sinGA is 0 and the divisions below give infinite or NaN components.
        Vb1 = B0 * cosGA
        Vb2 = B0 * sinGA
        Vb3 = 0

        Vc1 = C0 * cosBE
        ' The Y part of the third vector keeps its angles to the first two vectors equal to
        ' swap_be and alpha.
        Vc2 = CType(C0 * (cosAL - cosBE * cosGA) / sinGA, Single)
        ' The Z part comes from the cell-volume term; when the three angles cannot form a cell,
        ' the value under Sqrt is negative and Vc3 becomes NaN.
        Vc3 = CType(C0 * Math.Sqrt(CType(sinGA * sinGA - cosAL * cosAL - cosBE * cosBE + 2 * cosAL * cosBE * cosGA, Double)) / sinGA, Single)

        ' Corner a is the origin, b, e and d are the tips of the first, second and third vectors,
        ' and c, f, g and h below are their sums.
        a = New Point3D(0, 0, 0)
        b = New Point3D(Va1, Va2, Va3)
        e = New Point3D(Vb1, Vb2, Vb3)
        d = New Point3D(Vc1, Vc2, Vc3)

        ' c = vec1+vec3, f = vec1+vec2, g = all three, h = vec2+vec3, which completes the
        ' parallelepiped.
        c = b + d
        f = b + e
        g = b + d + e
        h = e + d

        ' i is half the body diagonal, which is the centre of the cell.
        i = b + e + d
        i.X = i.X / 2
        i.Y = i.Y / 2
        i.Z = i.Z / 2

        ' Moves the centre to the origin so the Z rotation turns the cell about its own middle.
        ' Example: lengths 2,3,4 with all angles 90 become vectors (2,0,0), (0,4,0), (0,0,3) after
        ' the swap, so i = (1,2,1.5) and a becomes (-1,-2,-1.5).
        a = a - i
        b = b - i
        c = c - i
        d = d - i
        e = e - i
        f = f - i
        g = g - i
        h = h - i

        ' PP must hold at least eight elements; slots 0 to 7 receive corners a to h in order,
        ' already centred.
        PP(0).X = a.X
        PP(0).Y = a.Y
        PP(0).Z = a.Z
        PP(1).X = b.X
        PP(1).Y = b.Y
        PP(1).Z = b.Z
        PP(2).X = c.X
        PP(2).Y = c.Y
        PP(2).Z = c.Z
        PP(3).X = d.X
        PP(3).Y = d.Y
        PP(3).Z = d.Z
        PP(4).X = e.X
        PP(4).Y = e.Y
        PP(4).Z = e.Z
        PP(5).X = f.X
        PP(5).Y = f.Y
        PP(5).Z = f.Z
        PP(6).X = g.X
        PP(6).Y = g.Y
        PP(6).Z = g.Z
        PP(7).X = h.X
        PP(7).Y = h.Y
        PP(7).Z = h.Z

        ' Every face gets the same colour, couleur, because Color1, Color2 and Color3 are all set
        ' from it.
        If Module_Education.CB_showface.Checked = True Then


            Dim Color1 As System.Windows.Media.Color = couleur
            Dim Color2 As System.Windows.Media.Color = couleur
            Dim Color3 As System.Windows.Media.Color = couleur


            ' Two triangles per face give the six faces: +vec3 side, +vec1 side, vec1-vec2 plane,
            ' vec2-vec3 plane, +vec2 side, and vec1-vec3 plane.
            cube.Children.Add(CreateTriangleModel(d, c, g, Color3))
            cube.Children.Add(CreateTriangleModel(d, g, h, Color3))
            cube.Children.Add(CreateTriangleModel(c, b, f, Color2))
            cube.Children.Add(CreateTriangleModel(c, f, g, Color2))
            cube.Children.Add(CreateTriangleModel(b, a, e, Color3))
            cube.Children.Add(CreateTriangleModel(b, e, f, Color3))
            cube.Children.Add(CreateTriangleModel(a, d, h, Color2))
            cube.Children.Add(CreateTriangleModel(a, h, e, Color2))
            cube.Children.Add(CreateTriangleModel(h, g, f, Color1))
            cube.Children.Add(CreateTriangleModel(h, f, e, Color1))
            cube.Children.Add(CreateTriangleModel(c, d, a, Color1))
            cube.Children.Add(CreateTriangleModel(c, a, b, Color1))

        End If

        ' Each of the twelve edges is drawn as a tube of quads, one ring segment per loop pass,
        ' coloured by the cell vector the edge follows.
        If Module_Education.CB_showarrete.Checked = True Then

            Dim cubeedges As New Model3DGroup

            Dim col As System.Windows.Media.Color
            col = Nothing
            col = Color.FromArgb(255, 42, 76, 110)

            Dim angle1 As Single
            Dim angle2 As Single
            ' Each pass covers a 15-degree slice of the tube's circle.
            Dim div As Integer = 15
            Dim arr_dans, arr_sur, EP_arr_dans, EP_arr_sur As Point3D

            ' Both ends of every tube share the NUD_Edges_Size radius, so the tubes have straight
            ' sides.
            Dim Dist_Left As Double = CDbl(Module_Education.NUD_Edges_Size.Value)
            Dim Dist_Right As Double = CDbl(Module_Education.NUD_Edges_Size.Value)

            ' angleDeg runs 0, 15, ..., 360, which is 25 passes; the last pass spans 360 to 375
            ' and draws over the first slice again.
            For angleDeg As Integer = 0 To 360 Step div

                angle1 = angleDeg * rad
                angle2 = (angleDeg + div) * rad

                col = Color.FromArgb(255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)

                Dim longueur As Double = Math.Abs(a.X - b.X)
                Dim longesge As Double = Math.Sqrt(((Math.Pow((a.X - b.X), 2)) + (Math.Pow((a.Y - b.Y), 2)) + (Math.Pow((a.Z - b.Z), 2))))
                ' The circle lies in the YZ plane, square to X, so it wraps the four edges
                ' parallel to the first vector: a-b, e-f, d-c and h-g.
                arr_dans = New Point3D(0, Dist_Left * Math.Cos(angle1), Dist_Left * Math.Sin(angle1))
                arr_sur = New Point3D(0, Dist_Left * Math.Cos(angle2), Dist_Left * Math.Sin(angle2))
                EP_arr_dans = New Point3D(0, Dist_Right * Math.Cos(angle1), Dist_Right * Math.Sin(angle1))
                EP_arr_sur = New Point3D(0, Dist_Right * Math.Cos(angle2), Dist_Right * Math.Sin(angle2))
                Dim p1, p2, p3, p4 As Point3D

                ' p1 and p2 sit at one end of the edge and p3 and p4 at the other; the two
                ' triangles below fill this quad of the tube wall.
                p1 = a + EP_arr_dans
                p2 = a + EP_arr_sur
                p3 = b + arr_sur
                p4 = b + arr_dans

                cube.Children.Add(CreateTriangleModel(p1, p2, p3, col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, col))

                p1 = e + EP_arr_dans
                p2 = e + EP_arr_sur
                p3 = f + arr_sur
                p4 = f + arr_dans

                cube.Children.Add(CreateTriangleModel(p1, p2, p3, col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, col))


                p1 = d + EP_arr_dans
                p2 = d + EP_arr_sur
                p3 = c + arr_sur
                p4 = c + arr_dans

                cube.Children.Add(CreateTriangleModel(p1, p2, p3, col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, col))


                p1 = h + EP_arr_dans
                p2 = h + EP_arr_sur
                p3 = g + arr_sur
                p4 = g + arr_dans

                cube.Children.Add(CreateTriangleModel(p1, p2, p3, col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, col))

                ' The red tubes follow the third vector: edges a-d, e-h, f-g and b-c.
                col = Color.FromArgb(255, Colors.Red.R, Colors.Red.G, Colors.Red.B)

                longueur = Math.Abs(b.Z - c.Z)
                longesge = Math.Sqrt(((Math.Pow((a.X - b.X), 2)) + (Math.Pow((a.Y - b.Y), 2)) + (Math.Pow((a.Z - b.Z), 2))))
                ' This circle lies in the XY plane, so the tube's cross-section is tilted whenever
                ' the third vector is not along Z.
                arr_dans = New Point3D(Dist_Left * Math.Cos(angle1), Dist_Left * Math.Sin(angle1), 0)
                arr_sur = New Point3D(Dist_Left * Math.Cos(angle2), Dist_Left * Math.Sin(angle2), 0)
                EP_arr_dans = New Point3D(Dist_Right * Math.Cos(angle1), Dist_Right * Math.Sin(angle1), 0)
                EP_arr_sur = New Point3D(Dist_Right * Math.Cos(angle2), Dist_Right * Math.Sin(angle2), 0)


                p1 = a + EP_arr_dans
                p2 = a + EP_arr_sur
                p3 = d + arr_sur
                p4 = d + arr_dans

                cube.Children.Add(CreateTriangleModel(p1, p2, p3, col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, col))

                p1 = e + EP_arr_dans
                p2 = e + EP_arr_sur
                p3 = h + arr_sur
                p4 = h + arr_dans

                cube.Children.Add(CreateTriangleModel(p1, p2, p3, col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, col))


                p1 = f + EP_arr_dans
                p2 = f + EP_arr_sur
                p3 = g + arr_sur
                p4 = g + arr_dans

                cube.Children.Add(CreateTriangleModel(p1, p2, p3, col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, col))


                p1 = b + EP_arr_dans
                p2 = b + EP_arr_sur
                p3 = c + arr_sur
                p4 = c + arr_dans

                cube.Children.Add(CreateTriangleModel(p1, p2, p3, col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, col))

                ' The blue tubes follow the second vector: edges a-e, b-f, c-g and d-h, with a
                ' circle in the XZ plane.
                col = Color.FromArgb(255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)

                longueur = Math.Abs(d.Y - e.Y)
                longesge = Math.Sqrt(((Math.Pow((d.X - a.X), 2)) + (Math.Pow((d.Y - a.Y), 2)) + (Math.Pow((d.Z - a.Z), 2))))
                arr_dans = New Point3D(Dist_Left * Math.Cos(angle1), 0, Dist_Left * Math.Sin(angle1))
                arr_sur = New Point3D(Dist_Left * Math.Cos(angle2), 0, +Dist_Left * Math.Sin(angle2))
                EP_arr_dans = New Point3D(Dist_Right * Math.Cos(angle1), 0, +Dist_Right * Math.Sin(angle1))
                EP_arr_sur = New Point3D(Dist_Right * Math.Cos(angle2), 0, +Dist_Right * Math.Sin(angle2))

                p1 = a + EP_arr_dans
                p2 = a + EP_arr_sur
                p3 = e + arr_sur
                p4 = e + arr_dans

                cube.Children.Add(CreateTriangleModel(p1, p2, p3, col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, col))

                p1 = b + EP_arr_dans
                p2 = b + EP_arr_sur
                p3 = f + arr_sur
                p4 = f + arr_dans

                cube.Children.Add(CreateTriangleModel(p1, p2, p3, col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, col))

                p1 = c + EP_arr_dans
                p2 = c + EP_arr_sur
                p3 = g + arr_sur
                p4 = g + arr_dans

                cube.Children.Add(CreateTriangleModel(p1, p2, p3, col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, col))

                p1 = d + EP_arr_dans
                p2 = d + EP_arr_sur
                p3 = h + arr_sur
                p4 = h + arr_dans

                cube.Children.Add(CreateTriangleModel(p1, p2, p3, col))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, col))


            Next

        End If


        ' The rotation objects are stored in module fields, so later code can change
        ' myAxisAngleRotation3d.Angle to turn the whole cell about Z.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        ' This replaces any earlier transform on cube, so previously added children also start
        ' again at angle 0.
        cube.Transform = myRotateTransform3D



    End Sub

End Module
