' Builds WPF 3D geometry for a lattice viewer. init_tric turns three cell lengths and the current
' phase's angles into a parallelepiped centred on the origin. It stores the eight corners in PP
' and adds face triangles and edge tubes to the cube group, depending on two check boxes. titi_old
' picks another cell builder from lasymdview and scales its sizes from the form's X_tole field,
' which init_tole sets to 15 while building a thin translucent plate in the tole group. init_tric
' and init_tole each replace the shared myRotateTransform3D and myAxisAngleRotation3d fields, so
' those fields refer to whichever group was built last; init_light adds a white directional light
' inside cube.
Imports System.Windows.Media.Media3D

Partial Public Class Lattice3D
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' A0, B0 and C0 are cell lengths in drawing units, and the angles come from la_phase_courante
    ''' in degrees. Triangles are appended to cube and nothing here clears it, so what is already in
    ''' the group is left to the caller.
    ''' </summary>
    Public Sub init_tric(ByVal A0 As Single, ByVal B0 As Single, ByVal C0 As Single, couleur As Windows.Media.Color)

        Dim PA As Windows.Media.Media3D.Point3D
        Dim PB As Windows.Media.Media3D.Point3D
        Dim PC As Windows.Media.Media3D.Point3D
        Dim PD As Windows.Media.Media3D.Point3D
        Dim PE As Windows.Media.Media3D.Point3D
        Dim PF As Windows.Media.Media3D.Point3D
        Dim PG As Windows.Media.Media3D.Point3D
        Dim PH As Windows.Media.Media3D.Point3D
        Dim M As Windows.Media.Media3D.Point3D


        ' Swaps b with c and beta with gamma before building the vectors. The angle swap is
        ' kept in swap_be and swap_ga, so la_phase_courante keeps its own beta and gamma.
        Dim temp As Single
        temp = B0
        B0 = C0
        C0 = temp
        Dim swap_be As Single = la_phase_courante.latt_ga
        Dim swap_ga As Single = la_phase_courante.latt_be


        Dim cp As Single
        Dim cp1 As Single
        Dim cp2 As Single
        Dim sp As Single
        Dim sp1 As Single
        Dim sp2 As Single
        ' Cosines and sines of alpha and of the swapped beta and gamma, with degrees converted
        ' through PI/180; for example, 90 degrees gives cos 0 and sin 1.
        cp = Math.Cos(la_phase_courante.latt_al * Math.PI / 180)
        cp1 = Math.Cos(swap_be * Math.PI / 180)
        cp2 = Math.Cos(swap_ga * Math.PI / 180)
        sp = Math.Sin(la_phase_courante.latt_al * Math.PI / 180)
        sp1 = Math.Sin(swap_be * Math.PI / 180)
        sp2 = Math.Sin(swap_ga * Math.PI / 180)

        Dim alat_a As Single
        Dim blat_a As Single
        Dim clat_a As Single
        Dim alat_b As Single
        Dim blat_b As Single
        Dim clat_b As Single
        Dim alat_c As Single
        Dim blat_c As Single
        Dim clat_c As Single

        'rotate to x y plan
        alat_a = A0
        ' The first vector lies on x and the second lies in the xy plane at the swapped gamma from
        ' it, so both have zero z and all of the cell's height comes from the third vector.
        blat_a = 0
        clat_a = 0
        alat_b = B0 * cp2
        blat_b = B0 * sp2
        clat_b = 0
        alat_c = C0 * cp1

        ' The y part makes the dot product of the second and third vectors equal B0·C0·cos alpha,
        ' and the z part makes the third vector's length exactly C0. Since sp2² is 1 − cp2², the
        ' root is 1 − cos²α − cos²β − cos²γ + 2cosα·cosβ·cosγ. For 90, 90, 90 degrees this gives
        ' (0, 0, C0). Angles that cannot close a cell make the root negative and z NaN, and a
        ' swapped gamma of 0 or 180 divides by zero.
        blat_c = C0 * (cp - cp1 * cp2) / sp2
        clat_c = C0 * (Math.Sqrt(sp2 * sp2 - cp * cp - cp1 * cp1 + 2 * cp * cp1 * cp2)) / sp2

        ' PA is the origin, PB the first vector, PE the second and PD the third; the other four
        ' corners are sums of these, so PA and PG are the opposite ends of the body diagonal.
        PA = New Windows.Media.Media3D.Point3D(0, 0, 0)
        PB = New Windows.Media.Media3D.Point3D(alat_a, blat_a, clat_a)
        PE = New Windows.Media.Media3D.Point3D(alat_b, blat_b, clat_b)
        PD = New Windows.Media.Media3D.Point3D(alat_c, blat_c, clat_c)

        PC = PB + PD
        PF = PB + PE
        PG = PB + PD + PE
        PH = PE + PD

        ' M is half the body diagonal, the cell centre, and subtracting it from every corner
        ' centres the cell on the origin. A rotation about the origin then spins the cell in
        ' place; for a 2×2×2 cube, M is (1,1,1) and the corners run from −1 to 1.
        M = PB + PE + PD
        M.X = M.X / 2
        M.Y = M.Y / 2
        M.Z = M.Z / 2

        PA = PA - M
        PB = PB - M
        PC = PC - M
        PD = PD - M
        PE = PE - M
        PF = PF - M
        PG = PG - M
        PH = PH - M

        ' PP takes the centred corners in order A to H, so PP(0) through PP(7) match PA through
        ' PH.
        PP(0).X = PA.X
        PP(0).Y = PA.Y
        PP(0).Z = PA.Z
        PP(1).X = PB.X
        PP(1).Y = PB.Y
        PP(1).Z = PB.Z
        PP(2).X = PC.X
        PP(2).Y = PC.Y
        PP(2).Z = PC.Z
        PP(3).X = PD.X
        PP(3).Y = PD.Y
        PP(3).Z = PD.Z
        PP(4).X = PE.X
        PP(4).Y = PE.Y
        PP(4).Z = PE.Z
        PP(5).X = PF.X
        PP(5).Y = PF.Y
        PP(5).Z = PF.Z
        PP(6).X = PG.X
        PP(6).Y = PG.Y
        PP(6).Z = PG.Z
        PP(7).X = PH.X
        PP(7).Y = PH.Y
        PP(7).Z = PH.Z


        ' Each face is split along a diagonal into two triangles, twelve in all. Opposite faces
        ' share a colour variable: couleur7 for the two faces spanned by the first and second
        ' vectors, couleur9 for the first and third, couleur8 for the second and third. All three
        ' are lacouleur here.
        If CB_showface.Checked Then


            Dim couleur9 As Windows.Media.Color = lacouleur
            Dim couleur8 As Windows.Media.Color = lacouleur
            Dim couleur7 As Windows.Media.Color = lacouleur

            cube.Children.Add(CreateTriangleModel(PD, PC, PG, couleur7))
            cube.Children.Add(CreateTriangleModel(PD, PG, PH, couleur7))

            cube.Children.Add(CreateTriangleModel(PC, PB, PF, couleur8))
            cube.Children.Add(CreateTriangleModel(PC, PF, PG, couleur8))

            cube.Children.Add(CreateTriangleModel(PB, PA, PE, couleur7))
            cube.Children.Add(CreateTriangleModel(PB, PE, PF, couleur7))

            cube.Children.Add(CreateTriangleModel(PA, PD, PH, couleur8))
            cube.Children.Add(CreateTriangleModel(PA, PH, PE, couleur8))

            cube.Children.Add(CreateTriangleModel(PH, PG, PF, couleur9))
            cube.Children.Add(CreateTriangleModel(PH, PF, PE, couleur9))

            cube.Children.Add(CreateTriangleModel(PC, PD, PA, couleur9))
            cube.Children.Add(CreateTriangleModel(PC, PA, PB, couleur9))
        End If

        ' Each of the twelve edges is drawn as a tube made of 15-degree quads. Width and height
        ' both take the NUD_Edges_Size value, so Paa equals Pcc, Pbb equals Pdd, and the ring is a
        ' circle of that radius.
        If CB_showarrete.Checked Then
            Dim cube1 As New Model3DGroup
            Dim edge_color As Windows.Media.Color = Nothing

            edge_color = Windows.Media.Color.FromArgb(255, 42, 76, 110)

            Dim phi, phi2 As Single
            Dim step_angle As Integer
            step_angle = 15
            Dim Paa As Windows.Media.Media3D.Point3D
            Dim Pbb As Windows.Media.Media3D.Point3D
            Dim Pcc As Windows.Media.Media3D.Point3D
            Dim Pdd As Windows.Media.Media3D.Point3D
            Dim width As Double
            width = NUD_Edges_Size.Value

            Dim height As Double
            height = NUD_Edges_Size.Value
            Dim largeur As Double
            ' i runs 0, 15, …, 360, which is 25 passes, so the last pass repeats the 0–15 segment.
            ' Each pass gives the 12 edges two triangles each, 600 edge triangles in total.
            For i As Integer = 0 To 360 Step step_angle
                phi = i * rad
                phi2 = (i + step_angle) * rad


                ' Red tubes follow the four edges parallel to the first vector, which lies on x,
                ' so their rings in the yz plane are perpendicular to those edges.
                edge_color = Windows.Media.Color.FromArgb(255, Windows.Media.Colors.Red.R, Windows.Media.Colors.Red.G, Windows.Media.Colors.Red.B)
                largeur = Math.Abs(PA.X - PB.X)
                largeur = Math.Sqrt(Math.Pow((PA.X - PB.X), 2) + Math.Pow((PA.Y - PB.Y), 2) + Math.Pow((PA.Z - PB.Z), 2))

                Paa = New Windows.Media.Media3D.Point3D(0, width * Math.Cos(phi), width * Math.Sin(phi))
                Pbb = New Windows.Media.Media3D.Point3D(0, width * Math.Cos(phi2), width * Math.Sin(phi2))
                Pcc = New Windows.Media.Media3D.Point3D(0, height * Math.Cos(phi), height * Math.Sin(phi))
                Pdd = New Windows.Media.Media3D.Point3D(0, height * Math.Cos(phi2), height * Math.Sin(phi2))

                ' p1 and p2 are consecutive ring points at the start of the edge, and p3 and p4
                ' are the matching points at its end. Triangles p1-p2-p3 and p3-p4-p1 make one
                ' quad of the tube wall.
                Dim p1 As Windows.Media.Media3D.Point3D = PA + Pcc
                Dim p2 As Windows.Media.Media3D.Point3D = PA + Pdd
                Dim p3 As Windows.Media.Media3D.Point3D = PB + Pbb
                Dim p4 As Windows.Media.Media3D.Point3D = PB + Paa
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, edge_color))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, edge_color))

                p1 = PE + Pcc
                p2 = PE + Pdd
                p3 = PF + Pbb
                p4 = PF + Paa
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, edge_color))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, edge_color))

                p1 = PD + Pcc
                p2 = PD + Pdd
                p3 = PC + Pbb
                p4 = PC + Paa
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, edge_color))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, edge_color))

                p1 = PH + Pcc
                p2 = PH + Pdd
                p3 = PG + Pbb
                p4 = PG + Paa
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, edge_color))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, edge_color))

                ' GreenYellow tubes follow the four edges parallel to the third vector, with rings
                ' in the xy plane. The rings are perpendicular to the edge only when the third
                ' vector points along z; otherwise the tube is a slanted cylinder, and it flattens
                ' when the third vector's z part is zero.
                edge_color = Windows.Media.Color.FromArgb(255, Windows.Media.Colors.GreenYellow.R, Windows.Media.Colors.GreenYellow.G, Windows.Media.Colors.GreenYellow.B)
                largeur = Math.Abs(PB.Z - PC.Z)
                largeur = Math.Sqrt(Math.Pow((PA.X - PB.X), 2) + Math.Pow((PA.Y - PB.Y), 2) + Math.Pow((PA.Z - PB.Z), 2))

                Paa = New Windows.Media.Media3D.Point3D(width * Math.Cos(phi), width * Math.Sin(phi), 0)
                Pbb = New Windows.Media.Media3D.Point3D(width * Math.Cos(phi2), width * Math.Sin(phi2), 0)
                Pcc = New Windows.Media.Media3D.Point3D(height * Math.Cos(phi), height * Math.Sin(phi), 0)
                Pdd = New Windows.Media.Media3D.Point3D(height * Math.Cos(phi2), height * Math.Sin(phi2), 0)

                p1 = PA + Pcc
                p2 = PA + Pdd
                p3 = PD + Pbb
                p4 = PD + Paa
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, edge_color))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, edge_color))

                p1 = PE + Pcc
                p2 = PE + Pdd
                p3 = PH + Pbb
                p4 = PH + Paa
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, edge_color))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, edge_color))

                p1 = PF + Pcc
                p2 = PF + Pdd
                p3 = PG + Pbb
                p4 = PG + Paa
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, edge_color))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, edge_color))

                p1 = PB + Pcc
                p2 = PB + Pdd
                p3 = PC + Pbb
                p4 = PC + Paa
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, edge_color))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, edge_color))

                ' DodgerBlue tubes follow the four edges parallel to the second vector, with rings
                ' in the xz plane. Because the second vector leans within the xy plane, the tube
                ' is slanted unless the swapped gamma is 90 degrees.
                edge_color = Windows.Media.Color.FromArgb(255, Windows.Media.Colors.DodgerBlue.R, Windows.Media.Colors.DodgerBlue.G, Windows.Media.Colors.DodgerBlue.B)
                largeur = Math.Abs(PD.Y - PE.Y)
                largeur = Math.Sqrt(Math.Pow((PD.X - PA.X), 2) + Math.Pow((PD.Y - PA.Y), 2) + Math.Pow((PD.Z - PA.Z), 2))

                Paa = New Windows.Media.Media3D.Point3D(width * Math.Cos(phi), 0, width * Math.Sin(phi))
                Pbb = New Windows.Media.Media3D.Point3D(width * Math.Cos(phi2), 0, width * Math.Sin(phi2))
                Pcc = New Windows.Media.Media3D.Point3D(height * Math.Cos(phi), 0, height * Math.Sin(phi))
                Pdd = New Windows.Media.Media3D.Point3D(height * Math.Cos(phi2), 0, height * Math.Sin(phi2))

                p1 = PA + Pcc
                p2 = PA + Pdd
                p3 = PE + Pbb
                p4 = PE + Paa
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, edge_color))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, edge_color))

                p1 = PB + Pcc
                p2 = PB + Pdd
                p3 = PF + Pbb
                p4 = PF + Paa
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, edge_color))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, edge_color))

                p1 = PC + Pcc
                p2 = PC + Pdd
                p3 = PG + Pbb
                p4 = PG + Paa
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, edge_color))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, edge_color))

                p1 = PD + Pcc
                p2 = PD + Pdd
                p3 = PH + Pbb
                p4 = PH + Paa
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, edge_color))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, edge_color))
            Next

        End If

        ' A new z-axis rotation at angle 0 replaces cube's transform, and the objects stay in the
        ' shared fields. Changing myAxisAngleRotation3d.Angle then turns cube, and everything in
        ' it, about the z axis through the origin, until init_tole reassigns the fields.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Windows.Media.Media3D.Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        cube.Transform = myRotateTransform3D


    End Sub

    ''' <summary>
    ''' Picks a cell builder from lasymdview and scales its sizes from the form's X_tole field.
    ''' NONINDEX, the empty string and any value not listed draw nothing here.
    ''' </summary>
    Sub titi_old()

        ' These locals hide the form fields of the same names, so the field values are read
        ' through Me.
        Dim X_tole As Single
        Dim Y_tole As Single
        Dim Z_tole As Single

        X_tole = 5
        Y_tole = 4
        Z_tole = 4
        Dim A0 As Single
        Dim B0 As Single
        Dim C0 As Single

        A0 = 6
        B0 = Me.lat_a
        C0 = Me.lat_b

        Select Case Me.lasymdview

            ' Cubic edge is 5/9 of Me.X_tole; 15 gives about 8.33.
            Case "Cubic"
                X_tole = (5 * Me.X_tole / 9)
                init_cub(X_tole, Me.lacouleur)
                Exit Sub
            ' Hexagonal base edge is a quarter of Me.X_tole, and the height keeps the c/a ratio.
            ' With X_tole 15, a 3 and c 5, the edge is 3.75 and C0 is 6.25.
            Case "Hexagonal"
                X_tole = (Me.X_tole / 4)
                C0 = ((Me.lat_c / Me.lat_a) * X_tole)
                init_hexa(X_tole, C0, Me.lacouleur)

                Exit Sub

            Case "Orthorhombic", "Tetragonal"

                'find the higher latt parameter
                Dim mymax As Single
                Dim lat_a As Single
                Dim lat_b As Single
                Dim lat_c As Single

                lat_a = Me.lat_a
                lat_b = Me.lat_b
                lat_c = Me.lat_c

                ' The largest parameter is mapped to Me.X_tole/1.5 and the others keep their
                ' ratios. With a 3, b 4, c 5 and X_tole 15, mymax is 5 and A0, B0, C0 are 6, 8,
                ' 10. A zero maximum divides by zero.
                mymax = Math.Max(lat_a, lat_b)
                mymax = Math.Max(mymax, lat_c)
                A0 = ((Me.X_tole / mymax) * lat_a) / 1.5
                B0 = ((Me.X_tole / mymax) * lat_b) / 1.5
                C0 = ((Me.X_tole / mymax) * lat_c) / 1.5
                init_ortho(A0, B0, C0, Me.lacouleur)

            Case "NONINDEX"
                Exit Sub

            Case ""
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Builds a 15 × 0.1 × 15 box centred on the origin (yoffset 0), a thin plate in the xz plane.
    ''' It is made of twelve triangles in grey with alpha 128, about half transparent.
    ''' </summary>
    Sub init_tole()

        Dim PP2, PP1, PP0 As Windows.Media.Media3D.Point3D
        Dim PP4, PP5, PP6, PP3 As Windows.Media.Media3D.Point3D
        Dim tole_color As Windows.Media.Color = Nothing
        Dim yoffset As Integer = 0
        tole_color = Windows.Media.Color.FromArgb(128, 155, 155, 155)

        ' These write the form fields that titi_old reads through Me.X_tole, so the value set here
        ' decides its scaling whenever this has run before it.
        X_tole = 15
        Y_tole = 0.1
        Z_tole = 15

        ' PP0 to PP3 form the bottom face at y = −0.05 and PP4 to PP7 the top face at y = +0.05,
        ' with PP(n+4) directly above PP(n). These locals are separate from the PP array that
        ' init_tric fills.
        PP0 = New Windows.Media.Media3D.Point3D(-X_tole / 2, -Y_tole / 2 + yoffset, -Z_tole / 2)
        PP1 = New Windows.Media.Media3D.Point3D(X_tole / 2, -Y_tole / 2 + yoffset, -Z_tole / 2)
        PP2 = New Windows.Media.Media3D.Point3D(X_tole / 2, -Y_tole / 2 + yoffset, Z_tole / 2)
        PP3 = New Windows.Media.Media3D.Point3D(-X_tole / 2, -Y_tole / 2 + yoffset, Z_tole / 2)

        PP4 = New Windows.Media.Media3D.Point3D(-X_tole / 2, Y_tole / 2 + yoffset, -Z_tole / 2)
        PP5 = New Windows.Media.Media3D.Point3D(X_tole / 2, Y_tole / 2 + yoffset, -Z_tole / 2)
        PP6 = New Windows.Media.Media3D.Point3D(X_tole / 2, Y_tole / 2 + yoffset, Z_tole / 2)
        Dim PP7 As Windows.Media.Media3D.Point3D = New Windows.Media.Media3D.Point3D(-X_tole / 2, Y_tole / 2 + yoffset, Z_tole / 2)

        ' Two triangles per face, in the order +z, +x, −z, −x, top, bottom.
        tole.Children.Add(CreateTriangleModel(PP3, PP2, PP6, tole_color))
        tole.Children.Add(CreateTriangleModel(PP3, PP6, PP7, tole_color))

        tole.Children.Add(CreateTriangleModel(PP2, PP1, PP5, tole_color))
        tole.Children.Add(CreateTriangleModel(PP2, PP5, PP6, tole_color))

        tole.Children.Add(CreateTriangleModel(PP1, PP0, PP4, tole_color))
        tole.Children.Add(CreateTriangleModel(PP1, PP4, PP5, tole_color))

        tole.Children.Add(CreateTriangleModel(PP0, PP3, PP7, tole_color))
        tole.Children.Add(CreateTriangleModel(PP0, PP7, PP4, tole_color))

        tole.Children.Add(CreateTriangleModel(PP7, PP6, PP5, tole_color))
        tole.Children.Add(CreateTriangleModel(PP7, PP5, PP4, tole_color))

        tole.Children.Add(CreateTriangleModel(PP2, PP3, PP0, tole_color))
        tole.Children.Add(CreateTriangleModel(PP2, PP0, PP1, tole_color))

        ' Same reset as in init_tric, but the shared rotation fields now point at tole's
        ' transform, so angle changes made through them turn the plate, not the cube.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Windows.Media.Media3D.Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        tole.Transform = myRotateTransform3D
    End Sub

    ''' <summary>
    ''' The light is a child of cube, so cube's transform turns it along with the cell. Only the
    ''' direction of (-10,-10,-10) matters, which is along the negative diagonal, and each call adds
    ''' another light.
    ''' </summary>
    Private Sub init_light()
        myDirectionalLight = New DirectionalLight
        myDirectionalLight.Color = Windows.Media.Colors.White
        myDirectionalLight.Direction = New Windows.Media.Media3D.Vector3D(-10, -10, -10)
        cube.Children.Add(myDirectionalLight)
    End Sub

End Class
