' Builds and orients the 3D scene of a crystal unit cell in WPF. init_tric_2 turns three cell
' lengths and the current phase's lattice angles into a centred parallelepiped. It stores the
' eight corners in PP and adds faces and tube-shaped edges to cube_2, each triangle a separate
' model from CreateTriangleModel. init_camera_light creates the camera and directional light, and
' change_Position places both on a sphere around the origin from the zoom and angle sliders.
' change_Orientation uses Euler_to_angle_axis to turn Euler angles into the axis and angle of an
' AxisAngleRotation3D for the main cell and, optionally, a second cell, overwriting the shared
' fi1, fi0 and fi2 as it goes.
Imports Point3D = System.Windows.Media.Media3D.Point3D
Imports Accord.Video
Imports Accord.Video.FFMPEG
Imports System.Windows.Forms.DataVisualization.Charting
Imports NationalInstruments.DAQmx
Imports System.Math
Imports System.Windows.Media.Imaging
Imports System.Windows.Media.Media3D
Imports System.Drawing
Imports PureHDF
Imports System.Windows

Partial Module Module_Education_3Dview

    ''' <summary>
    ''' Builds the second cell's geometry from lengths A0, B0, C0 and la_phase_courante's angles,
    ''' read in degrees. couleur colours the faces, while each edge direction has a fixed colour.
    ''' Triangles are only added to cube_2 here, never removed.
    ''' </summary>
    Sub init_tric_2(A0 As Single, B0 As Single, C0 As Single, couleur As Media.Color)

        Dim Bet As Single
        Dim Cet As Single

        ' B0/C0 and the phase's beta and gamma are swapped together, so each length keeps its
        ' angle to the a edge. q then lies in the xy-plane and r rises out of it. The angle swap
        ' is kept in local copies, so la_phase_courante keeps its own beta and gamma.
        Bet = B0
        Cet = C0
        B0 = Cet
        C0 = Bet
        Dim swap_be As Single = la_phase_courante.latt_ga
        Dim swap_ga As Single = la_phase_courante.latt_be


        Dim c11, c22, c33, c12, c13, c23 As Single
        ' c11 is cos α, c22 is the cosine of latt_ga, c33 is the cosine of latt_be and c23 is the
        ' sine of latt_be; c12 and c13 are not read below.
        c11 = Cos(la_phase_courante.latt_al * Math.PI / 180.0)
        c22 = Cos(swap_be * Math.PI / 180.0)
        c33 = Cos(swap_ga * Math.PI / 180.0)
        c12 = Sin(la_phase_courante.latt_al * Math.PI / 180.0)
        c13 = Sin(swap_be * Math.PI / 180.0)
        c23 = Sin(swap_ga * Math.PI / 180.0)


        'http://croco.cines.fr/panoply-doc/docs/groups/group1.1.html

        Dim a = A0
        Dim b1 = 0.0
        Dim b2 = 0.0
        Dim b = B0 * c33
        Dim c1 = B0 * c23
        Dim c2 = 0
        Dim c = C0 * c22
        ' r's y part is chosen so that r·q = B0·C0·c11: with q = B0·(c33, c23, 0), r·q =
        ' B0·C0·(c22·c33 + c11 − c22·c33). The angle between q and r is therefore α.
        Dim d = C0 * (c11 - c22 * c33) / c23
        ' The z part makes |r| exactly C0. If the three angles cannot close a cell, the radicand
        ' is negative and Math.Sqrt gives NaN. A c23 of 0 makes both divisions non-finite.
        Dim d1 As Single = C0 * Math.Sqrt(c23 * c23 - c11 * c11 - c22 * c22 + 2 * c11 * c22 * c33) / c23
        Dim o As New Point3D(0.0, 0.0, 0.0)
        ' Example: with all angles at 90° and lengths 1, 2, 3, this gives p = (1, 0, 0), q = (0,
        ' 3, 0) and r = (0, 0, 2), because B0 and C0 were swapped above.
        Dim p As New Point3D(a, b1, b2)
        Dim q As New Point3D(b, c1, c2)
        Dim r As New Point3D(c, d, d1)
        Dim s As New Point3D
        Dim p1 As New Point3D
        Dim p2 As New Point3D
        Dim p3 As New Point3D
        Dim wo_center As New Point3D

        ' The remaining four corners are sums of the edge vectors, and p2 = p + q + r is the
        ' corner opposite o.
        s = p + r

        p1 = p + q
        p2 = p + r + q
        p3 = q + r

        ' Half of the far corner is the cell's centre. Subtracting it from all eight corners puts
        ' that centre at the origin, which is where change_Position aims the camera and light and
        ' what the rotations turn about. Example above: the centre is (0.5, 1.5, 1), so o becomes
        ' (−0.5, −1.5, −1).
        wo_center = p + q + r
        wo_center.X = wo_center.X / 2.0
        wo_center.Y = wo_center.Y / 2.0
        wo_center.Z = wo_center.Z / 2.0


        o = o - wo_center
        p = p - wo_center
        s = s - wo_center
        r = r - wo_center
        q = q - wo_center
        p1 = p1 - wo_center
        p2 = p2 - wo_center
        p3 = p3 - wo_center

        ' PP is module-level, so any reader of it gets the centred corners in the order o, p, s,
        ' r, q, p1, p2, p3.
        PP(0).X = o.X
        PP(0).Y = o.Y
        PP(0).Z = o.Z

        PP(1).X = p.X
        PP(1).Y = p.Y
        PP(1).Z = p.Z

        PP(2).X = s.X
        PP(2).Y = s.Y
        PP(2).Z = s.Z

        PP(3).X = r.X
        PP(3).Y = r.Y
        PP(3).Z = r.Z

        PP(4).X = q.X
        PP(4).Y = q.Y
        PP(4).Z = q.Z

        PP(5).X = p1.X
        PP(5).Y = p1.Y
        PP(5).Z = p1.Z

        PP(6).X = p2.X
        PP(6).Y = p2.Y
        PP(6).Z = p2.Z

        PP(7).X = p3.X
        PP(7).Y = p3.Y
        PP(7).Z = p3.Z

        ' Two triangles per parallelogram face, twelve in all. All three colour slots take the
        ' couleur argument.
        If Module_Education.CB_showface.Checked = True Then
            Dim couleur_f1, couleur_f2, couleur_f3 As System.Windows.Media.Color

            couleur_f1 = couleur
            couleur_f2 = couleur
            couleur_f3 = couleur
            ' Each pair of triangles covers one parallelogram: r + {p, q}, p + {q, r}, the p–q
            ' face at o, the r–q face at o, q + {p, r}, and the p–r face at o. CreateTriangleModel
            ' sets a back material, so winding order hides no face.
            cube_2.Children.Add(CreateTriangleModel(r, s, p2, couleur_f3))
            cube_2.Children.Add(CreateTriangleModel(r, p2, p3, couleur_f3))
            cube_2.Children.Add(CreateTriangleModel(s, p, p1, couleur_f2))
            cube_2.Children.Add(CreateTriangleModel(s, p1, p2, couleur_f2))
            cube_2.Children.Add(CreateTriangleModel(p, o, q, couleur_f3))
            cube_2.Children.Add(CreateTriangleModel(p, q, p1, couleur_f3))
            cube_2.Children.Add(CreateTriangleModel(o, r, p3, couleur_f2))
            cube_2.Children.Add(CreateTriangleModel(o, p3, q, couleur_f2))
            cube_2.Children.Add(CreateTriangleModel(p3, p2, p1, couleur_f1))
            cube_2.Children.Add(CreateTriangleModel(p3, p1, q, couleur_f1))
            cube_2.Children.Add(CreateTriangleModel(s, r, o, couleur_f1))
            cube_2.Children.Add(CreateTriangleModel(s, o, p, couleur_f1))

        End If

        ' Each edge is drawn as a tube of 15° strips. i runs 0, 15, …, 360, which is 25 passes, so
        ' the last strip repeats the first. Each pass adds 24 triangles (three directions, four
        ' parallel edges, two triangles per strip), 600 in all.
        If Module_Education.CB_showarrete.Checked = True Then
            Dim couleurarrete As New System.Windows.Media.Color
            couleurarrete = Nothing
            couleurarrete = Media.Color.FromArgb(255, 42, 76, 110)


            Dim angle1 As Single
            Dim angle2 As Single
            Dim dangle As Integer = 15
            Dim longeurcone As Double = Module_Education.NUD_Edges_Size.Value
            ' Both values come from NUD_Edges_Size, so pnt1 equals pnt3 and pnt2 equals pnt4, and
            ' the tube has the same radius at both ends.
            Dim rayoncone As Double = Module_Education.NUD_Edges_Size.Value
            Dim pnt1, pnt2, pnt3, pnt4, pnt_temp1, pnt_temp2, pnt_temp3, pnt_temp4 As Point3D

            For i = 0 To 360 Step dangle
                angle1 = i * rad
                angle2 = (i + dangle) * rad


                ' First set, yellow-green: the four edges parallel to p (o–p, q–p1, r–s, p3–p2).
                ' Their ring offsets lie in the yz-plane, which is at right angles to p because p
                ' lies along x.
                couleurarrete = Media.Color.FromArgb(255, Media.Colors.GreenYellow.R, Media.Colors.GreenYellow.G, Media.Colors.GreenYellow.B)

                Dim longueurarete As Double
                longueurarete = Math.Abs(o.X - p.X)

                Dim longueurarete_2 As Double
                longueurarete_2 = Math.Sqrt(((o.X - p.X) ^ 2) + ((o.Y - p.Y) ^ 2) + ((o.Z - p.Z) ^ 2))


                pnt1 = New Point3D(0, longeurcone * Cos(angle1), longeurcone * Sin(angle1))
                pnt2 = New Point3D(0, longeurcone * Cos(angle2), longeurcone * Sin(angle2))
                pnt3 = New Point3D(0, rayoncone * Cos(angle1), rayoncone * Sin(angle1))
                pnt4 = New Point3D(0, rayoncone * Cos(angle2), rayoncone * Sin(angle2))


                ' One strip: the start corner's ring points at angle1 and angle2, with the end
                ' corner's at angle2 and angle1, form a quad split into triangles (1, 2, 3) and
                ' (3, 4, 1).
                pnt_temp1 = o + pnt3
                pnt_temp2 = o + pnt4
                pnt_temp3 = p + pnt2
                pnt_temp4 = p + pnt1
                cube_2.Children.Add(CreateTriangleModel(pnt_temp1, pnt_temp2, pnt_temp3, couleurarrete))
                cube_2.Children.Add(CreateTriangleModel(pnt_temp3, pnt_temp4, pnt_temp1, couleurarrete))

                pnt_temp1 = q + pnt3
                pnt_temp2 = q + pnt4
                pnt_temp3 = p1 + pnt2
                pnt_temp4 = p1 + pnt1
                cube_2.Children.Add(CreateTriangleModel(pnt_temp1, pnt_temp2, pnt_temp3, couleurarrete))
                cube_2.Children.Add(CreateTriangleModel(pnt_temp3, pnt_temp4, pnt_temp1, couleurarrete))

                pnt_temp1 = r + pnt3
                pnt_temp2 = r + pnt4
                pnt_temp3 = s + pnt2
                pnt_temp4 = s + pnt1
                cube_2.Children.Add(CreateTriangleModel(pnt_temp1, pnt_temp2, pnt_temp3, couleurarrete))
                cube_2.Children.Add(CreateTriangleModel(pnt_temp3, pnt_temp4, pnt_temp1, couleurarrete))

                pnt_temp1 = p3 + pnt3
                pnt_temp2 = p3 + pnt4
                pnt_temp3 = p2 + pnt2
                pnt_temp4 = p2 + pnt1
                cube_2.Children.Add(CreateTriangleModel(pnt_temp1, pnt_temp2, pnt_temp3, couleurarrete))
                cube_2.Children.Add(CreateTriangleModel(pnt_temp3, pnt_temp4, pnt_temp1, couleurarrete))

                ' Second set, red: the four edges parallel to r (o–r, q–p3, p1–p2, p–s). Their
                ' ring offsets stay in the xy-plane for any direction of r.
                couleurarrete = Media.Color.FromArgb(255, Media.Colors.Red.R, Media.Colors.Red.G, Media.Colors.Red.B)


                longueurarete = Math.Abs(p.Z - s.Z)

                longueurarete_2 = Math.Sqrt(((o.X - p.X) ^ 2) + ((o.Y - p.Y) ^ 2) + ((o.Z - p.Z) ^ 2))


                pnt1 = New Point3D(longeurcone * Cos(angle1), longeurcone * Sin(angle1), 0)
                pnt2 = New Point3D(longeurcone * Cos(angle2), longeurcone * Sin(angle2), 0)
                pnt3 = New Point3D(rayoncone * Cos(angle1), rayoncone * Sin(angle1), 0)
                pnt4 = New Point3D(rayoncone * Cos(angle2), rayoncone * Sin(angle2), 0)


                pnt_temp1 = o + pnt3
                pnt_temp2 = o + pnt4
                pnt_temp3 = r + pnt2
                pnt_temp4 = r + pnt1
                cube_2.Children.Add(CreateTriangleModel(pnt_temp1, pnt_temp2, pnt_temp3, couleurarrete))
                cube_2.Children.Add(CreateTriangleModel(pnt_temp3, pnt_temp4, pnt_temp1, couleurarrete))

                pnt_temp1 = q + pnt3
                pnt_temp2 = q + pnt4
                pnt_temp3 = p3 + pnt2
                pnt_temp4 = p3 + pnt1
                cube_2.Children.Add(CreateTriangleModel(pnt_temp1, pnt_temp2, pnt_temp3, couleurarrete))
                cube_2.Children.Add(CreateTriangleModel(pnt_temp3, pnt_temp4, pnt_temp1, couleurarrete))

                pnt_temp1 = p1 + pnt3
                pnt_temp2 = p1 + pnt4
                pnt_temp3 = p2 + pnt2
                pnt_temp4 = p2 + pnt1
                cube_2.Children.Add(CreateTriangleModel(pnt_temp1, pnt_temp2, pnt_temp3, couleurarrete))
                cube_2.Children.Add(CreateTriangleModel(pnt_temp3, pnt_temp4, pnt_temp1, couleurarrete))

                pnt_temp1 = p + pnt3
                pnt_temp2 = p + pnt4
                pnt_temp3 = s + pnt2
                pnt_temp4 = s + pnt1
                cube_2.Children.Add(CreateTriangleModel(pnt_temp1, pnt_temp2, pnt_temp3, couleurarrete))
                cube_2.Children.Add(CreateTriangleModel(pnt_temp3, pnt_temp4, pnt_temp1, couleurarrete))

                ' Third set, blue: the four edges parallel to q (o–q, p–p1, s–p2, r–p3), with ring
                ' offsets in the xz-plane.
                couleurarrete = Media.Color.FromArgb(255, Media.Colors.DodgerBlue.R, Media.Colors.DodgerBlue.G, Media.Colors.DodgerBlue.B)


                longueurarete = Math.Abs(r.Y - q.Y)

                longueurarete_2 = Math.Sqrt(((r.X - o.X) ^ 2) + ((r.Y - o.Y) ^ 2) + ((r.Z - o.Z) ^ 2))

                pnt1 = New Point3D(longeurcone * Cos(angle1), 0, longeurcone * Sin(angle1))
                pnt2 = New Point3D(longeurcone * Cos(angle2), 0, longeurcone * Sin(angle2))
                pnt3 = New Point3D(rayoncone * Cos(angle1), 0, rayoncone * Sin(angle1))
                pnt4 = New Point3D(rayoncone * Cos(angle2), 0, rayoncone * Sin(angle2))



                pnt_temp1 = o + pnt3
                pnt_temp2 = o + pnt4
                pnt_temp3 = q + pnt2
                pnt_temp4 = q + pnt1
                cube_2.Children.Add(CreateTriangleModel(pnt_temp1, pnt_temp2, pnt_temp3, couleurarrete))
                cube_2.Children.Add(CreateTriangleModel(pnt_temp3, pnt_temp4, pnt_temp1, couleurarrete))

                pnt_temp1 = p + pnt3
                pnt_temp2 = p + pnt4
                pnt_temp3 = p1 + pnt2
                pnt_temp4 = p1 + pnt1
                cube_2.Children.Add(CreateTriangleModel(pnt_temp1, pnt_temp2, pnt_temp3, couleurarrete))
                cube_2.Children.Add(CreateTriangleModel(pnt_temp3, pnt_temp4, pnt_temp1, couleurarrete))

                pnt_temp1 = s + pnt3
                pnt_temp2 = s + pnt4
                pnt_temp3 = p2 + pnt2
                pnt_temp4 = p2 + pnt1
                cube_2.Children.Add(CreateTriangleModel(pnt_temp1, pnt_temp2, pnt_temp3, couleurarrete))
                cube_2.Children.Add(CreateTriangleModel(pnt_temp3, pnt_temp4, pnt_temp1, couleurarrete))

                pnt_temp1 = r + pnt3
                pnt_temp2 = r + pnt4
                pnt_temp3 = p3 + pnt2
                pnt_temp4 = p3 + pnt1
                cube_2.Children.Add(CreateTriangleModel(pnt_temp1, pnt_temp2, pnt_temp3, couleurarrete))
                cube_2.Children.Add(CreateTriangleModel(pnt_temp3, pnt_temp4, pnt_temp1, couleurarrete))
            Next

        End If

        ' New rotation objects at 0° about z leave cube_2 unrotated until change_Orientation
        ' writes an axis and angle. That method uses these objects without a Nothing check, so
        ' they must exist before a second orientation is applied.
        myRotateTransform3D_2 = New RotateTransform3D
        myAxisAngleRotation3d_2 = New AxisAngleRotation3D

        myAxisAngleRotation3d_2.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d_2.Angle = 0

        myRotateTransform3D_2.Rotation = myAxisAngleRotation3d_2
        cube_2.Transform = myRotateTransform3D_2

    End Sub

    ''' <summary>
    ''' Wraps one triangle in its own mesh, GeometryModel3D and Model3DGroup. The normal from
    ''' CalculateNormal is given to all three vertices, so the triangle shades flat. The same
    ''' DiffuseMaterial is used as front and back material, so the triangle shows from both sides
    ''' whatever its winding. That material is also left in the module-level material field, which
    ''' is overwritten on every call.
    ''' </summary>
    Function CreateTriangleModel(p0 As Point3D, p1 As Point3D, p2 As Point3D, couleur As Media.Color) As Model3DGroup

        Dim triangleMesh = New MeshGeometry3D()
        triangleMesh.Positions.Add(p0)
        triangleMesh.Positions.Add(p1)
        triangleMesh.Positions.Add(p2)

        triangleMesh.TriangleIndices.Add(0)
        triangleMesh.TriangleIndices.Add(1)
        triangleMesh.TriangleIndices.Add(2)

        Dim myNormal As Vector3D = CalculateNormal(p0, p1, p2)
        triangleMesh.Normals.Add(myNormal)
        triangleMesh.Normals.Add(myNormal)
        triangleMesh.Normals.Add(myNormal)


        material = New DiffuseMaterial(New Media.SolidColorBrush(couleur))

        Dim myMaterialGroup As New MaterialGroup()
        myMaterialGroup.Children.Add(material)

        Dim triangleModel = New GeometryModel3D(triangleMesh, material)
        triangleModel.BackMaterial = material

        Dim ReturnModel3DGroup = New Model3DGroup()
        ReturnModel3DGroup.Children.Add(triangleModel)
        Return ReturnModel3DGroup
    End Function

    ''' <summary>
    ''' Creates a new camera and a white directional light before calling change_Position, which
    ''' skips whichever object is still Nothing. The single light object is added to tole, cube and,
    ''' when the second orientation is ticked, cube_2, so a later change to its direction reaches
    ''' all of them.
    ''' </summary>
    Private Sub init_camera_light()

        myPCamera = New PerspectiveCamera
        myDirectionalLight = New DirectionalLight

        myDirectionalLight.Color = Media.Colors.White

        change_Position()


        myPCamera.FieldOfView = 80

        myViewport3D.Camera = myPCamera
        tole.Children.Add(myDirectionalLight)
        cube.Children.Add(myDirectionalLight)
        If Module_Education.CB_add_second_orientation.Checked Then
            cube_2.Children.Add(myDirectionalLight)
        End If

    End Sub

    ''' <summary>
    ''' Places the camera on a sphere of radius 10 + (110 − zoom)·0.2, with elevation TrB_Alpha
    ''' towards y and azimuth TrB_Theta in the xz-plane. Example: zoom 100 gives radius 12 and zoom
    ''' 10 gives 30, so a higher zoom value brings the camera closer.
    ''' </summary>
    Public Sub change_Position()
        Dim x, y, z As Double
        Dim location = New Point3D
        x = (10 + (110 - Module_Education.TrB_Zoom.Value) * 20 / 100) * System.Math.Cos(Module_Education.TrB_Alpha.Value * rad) * System.Math.Cos(Module_Education.TrB_Theta.Value * rad)
        y = (10 + (110 - Module_Education.TrB_Zoom.Value) * 20 / 100) * System.Math.Sin(Module_Education.TrB_Alpha.Value * rad)
        z = (10 + (110 - Module_Education.TrB_Zoom.Value) * 20 / 100) * System.Math.Cos(Module_Education.TrB_Alpha.Value * rad) * System.Math.Sin(Module_Education.TrB_Theta.Value * rad)
        location.X = x
        location.Y = y
        location.Z = z

        ' Looking along −location aims the camera at the origin, where init_tric_2 centres the
        ' cell, and the light shines the same way from the camera's side. If either object is
        ' still Nothing, only the labels below change.
        If Not IsNothing(myPCamera) Then
            myPCamera.Position = location
            myPCamera.LookDirection = New Point3D(-location.X, -location.Y, -location.Z)
        End If
        If Not IsNothing(myDirectionalLight) Then
            myDirectionalLight.Direction = New Point3D(-location.X, -location.Y, -location.Z)
        End If

        ' The labels show the slider values rounded to whole degrees and percent.
        Module_Education.lbl_HROT.Text = Math.Round(Module_Education.TrB_Theta.Value, 0).ToString & "°"
        Module_Education.lbl_VROT.Text = Math.Round(Module_Education.TrB_Alpha.Value, 0).ToString & "°"
        Module_Education.lbl_ZOOM.Text = Math.Round(Module_Education.TrB_Zoom.Value, 0).ToString & "%"

    End Sub

    ''' <summary>
    ''' Applies Euler angles in radians as the rotation of cube and, when CB_add_second_orientation
    ''' is ticked, a second set as the rotation of cube_2. Nothing happens until
    ''' myAxisAngleRotation3d exists. The module fields fi1, fi0 and fi2 are overwritten along the
    ''' way and end up holding the angles of the last cell rotated.
    ''' </summary>
    Public Sub change_Orientation(Phi1 As Single, Phi0 As Single, Phi2 As Single, laphase As Structure_Phase, Phi1_2 As Single, Phi0_2 As Single, Phi2_2 As Single)
        If Not IsNothing(myAxisAngleRotation3d) Then
            Dim angle As Single()

            fi1 = Phi1
            fi0 = Phi0
            fi2 = Phi2

            ' For hexagonal phases with x not along a, φ2 gains π/6 (30°). Otherwise the angles
            ' pass through unchanged, so the x-in-a branch only repeats the assignments above.
            If laphase.SystemCrist = "Hexagonal" Then
                If EBSD_Interface.RB_x_in_a.Checked = True Then
                    fi1 = Phi1
                    fi0 = Phi0
                    fi2 = Phi2
                Else
                    fi1 = Phi1
                    fi0 = Phi0
                    fi2 = Phi2 + Math.PI / 6.0
                End If
            End If

            angle = New Single(3) {}
            ' Euler_to_angle_axis returns the axis in slots 0–2 and the angle in slot 3 in
            ' degrees, the unit AxisAngleRotation3D.Angle takes.
            angle = Euler_to_angle_axis(fi1, fi0, fi2)

            Dim unv As New System.Windows.Media.Media3D.Vector3D
            unv.X = angle(0)
            unv.Y = angle(1)
            unv.Z = angle(2)

            myAxisAngleRotation3d.Axis = unv
            myAxisAngleRotation3d.Angle = angle(3)

            myRotateTransform3D.Rotation = myAxisAngleRotation3d

            cube.Transform = myRotateTransform3D

            If Module_Education.CB_add_second_orientation.Checked Then

                If Module_Education.CB_from_disor.Checked Then
                    ' The centre orientation is read from NUD_phi1, NUD_phi0 and NUD_phi2 in
                    ' degrees and converted to radians. rot, also in degrees from NUD_rot_om, is
                    ' the turn applied about the axis (u, v, w).
                    Dim phic1 As Single = Module_Education.NUD_phi1.Value * Math.PI / 180.0
                    Dim phic As Single = Module_Education.NUD_phi0.Value * Math.PI / 180.0
                    Dim phic2 As Single = Module_Education.NUD_phi2.Value * Math.PI / 180.0
                    Dim rot As Single
                    rot = Module_Education.NUD_rot_om.Value
                    fi1 = phic1
                    fi0 = phic
                    fi2 = phic2
                    ' With a rotation of about zero, the second cell keeps these starting angles.
                    If Math.Abs(rot) > 0.000001 Then
                        'de depart on a l'orientation centrale et l'angle variant.
                        'Donc on cree une seule orientation par pole  
                        Dim matc(,) As Single
                        matc = Public_Functions.EULERtrans(phic1, phic, phic2)
                        Dim matc_inv(2, 2) As Single
                        Dim matt(2, 2) As Single
                        Dim matbcoj_calc(2) As Single
                        Dim matrotw(2, 2) As Single
                        Dim nbtot As Single
                        nbtot = la_phase_courante.LesMatSyms(0).Rows.Count
                        rot = rot * Math.PI / 180.0
                        Dim Rot_nb_pts As Single
                        ' Rot_nb_pts is 1, so the loop below runs once, with rot_pts = 0.
                        Rot_nb_pts = 1.0
                        Dim u, v, w As Single
                        u = Module_Education.NUD_rot_u.Value
                        v = Module_Education.NUD_rot_v.Value
                        w = Module_Education.NUD_rot_w.Value

                        Dim vecteur As vecteur
                        For rot_pts = 0 To Rot_nb_pts - 1
                            matbcoj_calc(0) = u
                            matbcoj_calc(1) = v
                            matbcoj_calc(2) = w
                            ' jh is 2 when RB_x_in_a is ticked and 1 otherwise. It is passed to
                            ' calculnormal together with the phase to turn the indices u, v, w
                            ' into a vector.
                            Dim jh As Integer = 1
                            If Module_Education.RB_x_in_a.Checked = True Then
                                jh = 2
                            End If
                            vecteur = Public_Functions.calculnormal(u, v, w, la_phase_courante, jh)
                            matbcoj_calc(0) = vecteur.X
                            matbcoj_calc(1) = vecteur.Y
                            matbcoj_calc(2) = vecteur.Z

                            Dim renorm As Single
                            ' The vector is scaled to unit length before it serves as the rotation
                            ' axis.
                            renorm = Sqrt(matbcoj_calc(0) * matbcoj_calc(0) + matbcoj_calc(1) * matbcoj_calc(1) + matbcoj_calc(2) * matbcoj_calc(2))
                            matbcoj_calc(0) = matbcoj_calc(0) / renorm
                            matbcoj_calc(1) = matbcoj_calc(1) / renorm
                            matbcoj_calc(2) = matbcoj_calc(2) / renorm
                            ' The unit vector goes through MULTVECtable with the first symmetry
                            ' table and index rot_pts, then through MULTMATVEC with the centre
                            ' matrix matc. ROTW then turns the result and rot, now in radians,
                            ' into the 3×3 matrix matrotw.
                            matbcoj_calc = Public_Functions.MULTVECtable(matbcoj_calc, la_phase_courante.LesMatSyms(0), CInt(rot_pts))
                            matbcoj_calc = Public_Functions.MULTMATVEC(matc, matbcoj_calc, 2)
                            matrotw = Public_Functions.ROTW(matbcoj_calc(0), matbcoj_calc(1), matbcoj_calc(2), rot)
                            Dim i, j, k As Integer
                            ' The nested loops compute matt = matrotw · matcᵀ, where entry (i, j)
                            ' sums matrotw(i, k)·matc(j, k) over k. MatToEul then turns matt back
                            ' into the second cell's Euler angles.
                            i = 0
                            While (i < 3)
                                j = 0
                                While (j < 3)
                                    matt(i, j) = 0.0
                                    k = 0
                                    While (k < 3)
                                        matt(i, j) = matt(i, j) + matrotw(i, k) * matc(j, k)
                                        k = k + 1
                                    End While
                                    j = j + 1
                                End While
                                i = i + 1
                            End While
                            Dim la_Matrice_trans_temp As TripletEuler
                            la_Matrice_trans_temp = Public_Functions.MatToEul(matt)
                            fi1 = la_Matrice_trans_temp.fi1
                            fi0 = la_Matrice_trans_temp.fi
                            fi2 = la_Matrice_trans_temp.fi2
                        Next
                    End If
                Else
                    ' Without CB_from_disor, the second cell takes the caller's Phi1_2, Phi0_2 and
                    ' Phi2_2 as given.
                    fi1 = Phi1_2
                    fi0 = Phi0_2
                    fi2 = Phi2_2
                End If
                ' This runs after either branch above, so for hexagonal phases the second cell's
                ' phi2 gains 30° unless x is along a.
                If laphase.SystemCrist = "Hexagonal" Then
                    If EBSD_Interface.RB_x_in_a.Checked = False Then
                        fi2 = fi2 + Math.PI / 6.0
                    End If
                End If

                angle = Euler_to_angle_axis(fi1, fi0, fi2)

                Dim unv_2 As New System.Windows.Media.Media3D.Vector3D
                unv_2.X = angle(0)
                unv_2.Y = angle(1)
                unv_2.Z = angle(2)

                myAxisAngleRotation3d_2.Axis = unv_2
                myAxisAngleRotation3d_2.Angle = angle(3)

                myRotateTransform3D_2.Rotation = myAxisAngleRotation3d_2
                cube_2.Transform = myRotateTransform3D_2
            End If
        End If

    End Sub
    ''' <summary>
    ''' Converts Euler angles in radians into a four-slot array holding an axis (x, y, z) and its
    ''' angle in degrees, the form change_Orientation feeds to AxisAngleRotation3D. It first builds
    ''' the rotation matrix mat, then reads the angle from the trace and the axis from the
    ''' off-diagonal entries.
    ''' </summary>
    Private Function Euler_to_angle_axis(Phi1 As Single, Phi As Single, Phi2 As Single) As Array
        Dim ang1, ang2, ang3, c1, s1, c2, s2, c3, s3 As Single
        Dim mat(2, 2) As Single
        Dim ang_axe(3) As Single

        ang1 = Phi1
        ang2 = Phi
        ang3 = Phi2

        c1 = Cos(ang1) : s1 = Sin(ang1)
        c2 = Cos(ang2) : s2 = Sin(ang2)
        c3 = Cos(ang3) : s3 = Sin(ang3)

        ' Each entry combines the three angles' cosines and sines, and the middle angle alone
        ' fills (1, 1) with cos Φ. With all three angles at 0, mat is the identity, the trace is 3
        ' and the angle is 0.
        mat(0, 0) = c1 * c2 * c3 - s1 * s3
        mat(1, 0) = -c1 * s2
        mat(2, 0) = c1 * c2 * s3 + c3 * s1
        mat(0, 1) = s2 * c3
        mat(1, 1) = c2
        mat(2, 1) = s2 * s3
        mat(0, 2) = -s1 * c2 * c3 - c1 * s3
        mat(1, 2) = s1 * s2
        mat(2, 2) = -s1 * c2 * s3 + c1 * c3

        ' Rotation angle from the trace: acos((trace − 1) / 2). The ratio is held within ±1, since
        ' rounding can push it just past.
        ang_axe(3) = Math.Acos(Math.Max(-1.0, Math.Min(1.0, (mat(0, 0) + mat(1, 1) + mat(2, 2) - 1) / 2)))
        Dim sinang As Single
        sinang = Math.Sin(ang_axe(3))
        ' The axis is not normalised; up to 90° its length is 2·sin(angle), so at 0° it is the zero
        ' vector. Example: (0, 0, π/2) gives trace 1, angle 90° and axis (0, 2, 0).
        ang_axe(0) = (mat(1, 2) - mat(2, 1))
        ang_axe(1) = (mat(2, 0) - mat(0, 2))
        ang_axe(2) = (mat(0, 1) - mat(1, 0))
        ' Past 90° the axis is taken from the symmetric part instead.
        SymmetricAxis_from_RotMat(mat, ang_axe(3), ang_axe)
        ' The angle is converted to degrees only at the end, after SymmetricAxis_from_RotMat has
        ' used it in radians.
        ang_axe(3) = ang_axe(3) * 180 / Math.PI

        Return ang_axe
    End Function



End Module
