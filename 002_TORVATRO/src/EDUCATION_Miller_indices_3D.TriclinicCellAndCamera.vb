' Builds the WPF 3D model of a unit cell and places the camera and light that orbit it. titi
' scales the phase's lattice lengths into scene units and passes them to init_tric, which builds
' the eight corners of a general parallelepiped from a, b, c, α, β, γ and moves its centre to the
' origin. init_tric stores the corners in PP and adds edge tubes, face triangles and a fresh
' rotation transform to the cube group, using CreateTriangleModel for every triangle. The camera
' routines keep the camera on a sphere around the origin, looking inward, with the light shining
' along the same line of sight.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Media.Media3D
Imports System.Windows.Media

Partial Public Module EDUCATION_Miller_indices_3D



    ''' <summary>
    ''' Reads the face colour and transparency from the form, scales the cell, then hands everything
    ''' to init_tric, which adds to the shared cube group.
    ''' </summary>
    Sub titi(laphase As Structure_Phase)
        Dim lattice_max, latt_a1, latt_b1, latt_c1 As Single
        ' Opacity is the inverse of the transparency value, scaled to 0–255: transparency 0 gives
        ' 255 (opaque) and 0.4 gives (1 − 0.4) × 255 = 153.
        Dim alpha As Byte = Convert.ToInt32((1 - EDUCATION_Miller_indices.NUD_faces_transparency.Value) * 255)
        lacouleur = Media.Color.FromArgb(alpha, EDUCATION_Miller_indices.btn_color_face_or1.BackColor.R, EDUCATION_Miller_indices.btn_color_face_or1.BackColor.G, EDUCATION_Miller_indices.btn_color_face_or1.BackColor.B)
        ' Every recognised crystal system runs the same scaling. The shape differences between
        ' systems come only from the angles that init_tric reads from laphase.
        Select Case laphase.SystemCrist
            Case "Triclinic" '" Triclinic"
                lattice_max = Math.Max(laphase.latt_a, laphase.Latt_b)
                lattice_max = Math.Max(lattice_max, laphase.latt_c)
                ' The longest of a, b and c maps to X_tole / 1.5 and the others shrink in
                ' proportion. With a = 5 and c = 10, c becomes X_tole / 1.5 and a becomes X_tole /
                ' 3.
                latt_a1 = X_tole / lattice_max * laphase.latt_a / 1.5
                latt_b1 = X_tole / lattice_max * laphase.Latt_b / 1.5
                latt_c1 = X_tole / lattice_max * laphase.latt_c / 1.5
                init_tric(latt_a1, latt_b1, latt_c1, lacouleur, laphase)
            Case "Cubic" 'Cubic
                lattice_max = Math.Max(laphase.latt_a, laphase.Latt_b)
                lattice_max = Math.Max(lattice_max, laphase.latt_c)
                latt_a1 = X_tole / lattice_max * laphase.latt_a / 1.5
                latt_b1 = X_tole / lattice_max * laphase.Latt_b / 1.5
                latt_c1 = X_tole / lattice_max * laphase.latt_c / 1.5
                init_tric(latt_a1, latt_b1, latt_c1, lacouleur, laphase)
            Case "Tetragonal" 'Tetragonal
                lattice_max = Math.Max(laphase.latt_a, laphase.Latt_b)
                lattice_max = Math.Max(lattice_max, laphase.latt_c)
                latt_a1 = X_tole / lattice_max * laphase.latt_a / 1.5
                latt_b1 = X_tole / lattice_max * laphase.Latt_b / 1.5
                latt_c1 = X_tole / lattice_max * laphase.latt_c / 1.5
                init_tric(latt_a1, latt_b1, latt_c1, lacouleur, laphase)
            Case "Orthorhombic" 'Orthorhombic
                lattice_max = Math.Max(laphase.latt_a, laphase.Latt_b)
                lattice_max = Math.Max(lattice_max, laphase.latt_c)
                latt_a1 = X_tole / lattice_max * laphase.latt_a / 1.5
                latt_b1 = X_tole / lattice_max * laphase.Latt_b / 1.5
                latt_c1 = X_tole / lattice_max * laphase.latt_c / 1.5
                init_tric(latt_a1, latt_b1, latt_c1, lacouleur, laphase)
            Case "Hexagonal" 'Hexagonal
                lattice_max = Math.Max(laphase.latt_a, laphase.Latt_b)
                lattice_max = Math.Max(lattice_max, laphase.latt_c)
                latt_a1 = X_tole / lattice_max * laphase.latt_a / 1.5
                latt_b1 = X_tole / lattice_max * laphase.Latt_b / 1.5
                latt_c1 = X_tole / lattice_max * laphase.latt_c / 1.5
                init_tric(latt_a1, latt_b1, latt_c1, lacouleur, laphase)
            Case "Monoclinic" '" monoclinic"
                lattice_max = Math.Max(laphase.latt_a, laphase.Latt_b)
                lattice_max = Math.Max(lattice_max, laphase.latt_c)
                latt_a1 = X_tole / lattice_max * laphase.latt_a / 1.5
                latt_b1 = X_tole / lattice_max * laphase.Latt_b / 1.5
                latt_c1 = X_tole / lattice_max * laphase.latt_c / 1.5
                init_tric(latt_a1, latt_b1, latt_c1, lacouleur, laphase)
            Case "Trigonal" '"trigonal"
                lattice_max = Math.Max(laphase.latt_a, laphase.Latt_b)
                lattice_max = Math.Max(lattice_max, laphase.latt_c)
                latt_a1 = X_tole / lattice_max * laphase.latt_a / 1.5
                latt_b1 = X_tole / lattice_max * laphase.Latt_b / 1.5
                latt_c1 = X_tole / lattice_max * laphase.latt_c / 1.5
                init_tric(latt_a1, latt_b1, latt_c1, lacouleur, laphase)
            ' An unrecognised system only raises a message: init_tric is not called and nothing is
            ' added to the scene.
            Case Else
                MsgBox("Unknown crystal symmetry: " & laphase.SystemCrist)
        End Select

    End Sub
    ''' <summary>
    ''' Builds the cell in Cartesian space with a along X and b in the XY plane. It adds optional
    ''' edge tubes and faces to cube, then resets cube's transform. A0, B0 and C0 are edge lengths
    ''' already in scene units.
    ''' </summary>
    Sub init_tric(A0 As Single, B0 As Single, C0 As Single, couleur As Color, laphase As Structure_Phase)
        Dim A, B, C, D, E, F, G, H, Barycentre As Point3D
        ' Lattice angles are stored in degrees and converted to radians here for Math.Cos and
        ' Math.Sin.
        Dim Acosα As Single = Math.Cos(laphase.latt_al * Math.PI / 180)
        Dim Acosβ As Single = Math.Cos(laphase.latt_be * Math.PI / 180)
        Dim Acosγ As Single = Math.Cos(laphase.latt_ga * Math.PI / 180)
        Dim Asinα As Single = Math.Sin(laphase.latt_al * Math.PI / 180)
        Dim Asinβ As Single = Math.Sin(laphase.latt_be * Math.PI / 180)
        Dim Asinγ As Single = Math.Sin(laphase.latt_ga * Math.PI / 180)
        ' The first cell vector lies on the X axis.
        Dim v1X As Single = A0
        Dim v1Y As Single = 0
        Dim v1Z As Single = 0
        ' The second cell vector lies in the XY plane at angle γ from the first. For γ = 120° it
        ' is (−B0/2, 0.866·B0, 0).
        Dim v2X As Single = B0 * Acosγ
        Dim v2Y As Single = B0 * Asinγ
        Dim v2Z As Single = 0
        ' The third vector makes angle β with the first vector and angle α with the second. Its Y
        ' part comes from the α condition once the X part is fixed by β.
        Dim v3X As Single = C0 * Acosβ
        Dim v3Y As Single = C0 * (Acosα - Acosβ * Acosγ) / Asinγ
        ' The radicand equals 1 − cos²α − cos²β − cos²γ + 2cosα·cosβ·cosγ. If the three angles
        ' cannot close a cell it is negative and Math.Sqrt returns NaN, so the corners become NaN.
        Dim v3Z As Single = C0 * Math.Sqrt(Asinγ * Asinγ - Acosα * Acosα - Acosβ * Acosβ + 2 * Acosα * Acosβ * Acosγ) / Asinγ

        ' Corner layout: A is the origin, B = a, E = b and D = c. The other four corners are the
        ' sums C = a+c, F = a+b, H = b+c and G = a+b+c.
        A = New Point3D(0, 0, 0)
        B = New Point3D(v1X, v1Y, v1Z) 'Cside
        E = New Point3D(v2X, v2Y, v2Z) 'Bside
        D = New Point3D(v3X, v3Y, v3Z)
        C = B + D 'complan Bside
        F = B + E 'complan Cside
        G = B + D + E 'C
        H = E + D 'complan Bside
        ' Half of a+b+c is the cell centre. For a cube of side s this is (s/2, s/2, s/2), so A
        ' moves to (−s/2, −s/2, −s/2).
        Barycentre = B + E + D
        Barycentre.X = Barycentre.X / 2
        Barycentre.Y = Barycentre.Y / 2
        Barycentre.Z = Barycentre.Z / 2

        ' The cell is centred on the origin because the camera routines always aim at the origin,
        ' so the cell stays in view while orbiting.
        A = A - Barycentre
        B = B - Barycentre
        C = C - Barycentre
        D = D - Barycentre
        E = E - Barycentre
        F = F - Barycentre
        G = G - Barycentre
        H = H - Barycentre

        ' The centred corners are copied into the module-level PP array in the order A to H, as
        ' indices 0–7.
        PP(0).X = A.X
        PP(0).Y = A.Y
        PP(0).Z = A.Z
        PP(1).X = B.X
        PP(1).Y = B.Y
        PP(1).Z = B.Z
        PP(2).X = C.X
        PP(2).Y = C.Y
        PP(2).Z = C.Z
        PP(3).X = D.X
        PP(3).Y = D.Y
        PP(3).Z = D.Z
        PP(4).X = E.X
        PP(4).Y = E.Y
        PP(4).Z = E.Z
        PP(5).X = F.X
        PP(5).Y = F.Y
        PP(5).Z = F.Z
        PP(6).X = G.X
        PP(6).Y = G.Y
        PP(6).Z = G.Z
        PP(7).X = H.X
        PP(7).Y = H.Y
        PP(7).Z = H.Z

        ' sphere cube
        If EDUCATION_Miller_indices.CB_showarrete.Checked Then
            Dim newmodel3dgroups = New Model3DGroup()
            Dim colorsphere As Color = Media.Color.FromArgb(255, 42, 76, 110)
            Dim Steps, latitude, inclination, inc1 As Integer
            Dim lat1, lat2, inc2, radius, radiusX, lenght, larg, edge As Double

            ' Each tube is approximated by 15° slices around its circumference.
            latitude = 15
            Dim Rx As Single
            Dim Ry As Single
            Dim pint_tmp As Point3D
            Dim pint_tmp_b As Point3D
            Dim pt As Point3D
            Dim offset As Point3D
            Dim v_sphere As Point3D
            Dim dv As Double
            dv = 0
            ' The tube radius comes from the Edges Size control. radius and radiusX hold the same
            ' value, so both ends of each tube have equal width.
            radius = EDUCATION_Miller_indices.NUD_Edges_Size.Value

            radiusX = EDUCATION_Miller_indices.NUD_Edges_Size.Value

            edge = 0
            Dim sphere_patch0, sphere_patch1, sphere_patch2, sphere_patch3 As Point3D
            Dim _p1, _p2, _p3, _p4 As Point3D
            Dim A1, B1, C1, D1 As Point3D
            Dim L, Dt, Dab, sx1, sz1, sx2, sz2, Ds As Double
            ' The loop runs inc1 = 0, 15, …, 360, so it makes 25 passes. Each pass adds one slice
            ' quad to each of the 12 edges, as two triangles, for 600 triangles in all. The pass
            ' at 360 repeats the slice at 0.
            For inc1 = 0 To 360 Step latitude
                Rx = inc1 * rad
                Ry = (inc1 + latitude) * rad
                couleur = Media.Color.FromArgb(255, Media.Colors.GreenYellow.R, Media.Colors.GreenYellow.G, Media.Colors.GreenYellow.B)
                L = Math.Abs(A.X - B.X)
                Dt = Math.Sqrt((A.X - B.X) ^ 2 + (A.Y - B.Y) ^ 2 + (A.Z - B.Z) ^ 2)
                ' The ring offsets lie in the YZ plane, which is perpendicular to a (the X axis).
                ' They serve the four edges parallel to a: A–B, E–F, D–C and H–G. Points at angles
                ' Rx and Ry at both ends form one quad of the tube wall.
                sphere_patch0 = New Point3D(0, radius * Math.Cos(Rx), radius * Math.Sin(Rx))
                sphere_patch1 = New Point3D(0, radius * Math.Cos(Ry), radius * Math.Sin(Ry))
                sphere_patch2 = New Point3D(0, radiusX * Math.Cos(Rx), radiusX * Math.Sin(Rx))
                sphere_patch3 = New Point3D(0, radiusX * Math.Cos(Ry), radiusX * Math.Sin(Ry))
                'arreteABCD
                _p1 = A + sphere_patch2
                ' Edge A–B, from the origin corner along a, is drawn in GreenYellow to mark that
                ' axis. The other three edges parallel to it are GhostWhite.
                _p2 = A + sphere_patch3
                _p3 = B + sphere_patch1
                _p4 = B + sphere_patch0
                ' The quad is split along its p1–p3 diagonal into two triangles.
                cube.Children.Add(CreateTriangleModel(_p1, _p2, _p3, couleur))
                cube.Children.Add(CreateTriangleModel(_p3, _p4, _p1, couleur))
                couleur = Media.Color.FromArgb(255, Media.Colors.GhostWhite.R, Media.Colors.GhostWhite.G, Media.Colors.GhostWhite.B)
                'arreteF
                _p1 = E + sphere_patch2
                _p2 = E + sphere_patch3
                _p3 = F + sphere_patch1
                _p4 = F + sphere_patch0
                cube.Children.Add(CreateTriangleModel(_p1, _p2, _p3, couleur))
                cube.Children.Add(CreateTriangleModel(_p3, _p4, _p1, couleur))
                _p1 = D + sphere_patch2
                _p2 = D + sphere_patch3
                _p3 = C + sphere_patch1
                _p4 = C + sphere_patch0
                cube.Children.Add(CreateTriangleModel(_p1, _p2, _p3, couleur))
                cube.Children.Add(CreateTriangleModel(_p3, _p4, _p1, couleur))
                _p1 = H + sphere_patch2
                _p2 = H + sphere_patch3
                _p3 = G + sphere_patch1
                _p4 = G + sphere_patch0
                cube.Children.Add(CreateTriangleModel(_p1, _p2, _p3, couleur))
                cube.Children.Add(CreateTriangleModel(_p3, _p4, _p1, couleur))

                '===================================================================================================
                couleur = Media.Color.FromArgb(255, Media.Colors.Red.R, Media.Colors.Red.G, Media.Colors.Red.B)
                Dab = Math.Abs(B.Z - C.Z)
                Dt = Math.Sqrt((A.X - B.X) ^ 2 + (A.Y - B.Y) ^ 2 + (A.Z - B.Z) ^ 2)
                ' These ring offsets lie in the XY plane and serve the four edges parallel to c:
                ' A–D, E–H, F–G and B–C. The ring is perpendicular to the edge only when c lies
                ' along Z. Edge A–D is drawn red.
                sphere_patch0 = New Point3D(radius * Math.Cos(Rx), radius * Math.Sin(Rx), 0)
                sphere_patch1 = New Point3D(radius * Math.Cos(Ry), radius * Math.Sin(Ry), 0)
                sphere_patch2 = New Point3D(radiusX * Math.Cos(Rx), radiusX * Math.Sin(Rx), 0)
                sphere_patch3 = New Point3D(radiusX * Math.Cos(Ry), radiusX * Math.Sin(Ry), 0)
                _p1 = A + sphere_patch2
                _p2 = A + sphere_patch3
                _p3 = D + sphere_patch1
                _p4 = D + sphere_patch0
                cube.Children.Add(CreateTriangleModel(_p1, _p2, _p3, couleur))
                cube.Children.Add(CreateTriangleModel(_p3, _p4, _p1, couleur))
                couleur = Media.Color.FromArgb(255, Media.Colors.GhostWhite.R, Media.Colors.GhostWhite.G, Media.Colors.GhostWhite.B)
                _p1 = E + sphere_patch2
                _p2 = E + sphere_patch3
                _p3 = H + sphere_patch1
                _p4 = H + sphere_patch0
                cube.Children.Add(CreateTriangleModel(_p1, _p2, _p3, couleur))
                cube.Children.Add(CreateTriangleModel(_p3, _p4, _p1, couleur))
                _p1 = F + sphere_patch2
                _p2 = F + sphere_patch3
                _p3 = G + sphere_patch1
                _p4 = G + sphere_patch0
                cube.Children.Add(CreateTriangleModel(_p1, _p2, _p3, couleur))
                cube.Children.Add(CreateTriangleModel(_p3, _p4, _p1, couleur))
                _p1 = B + sphere_patch2
                _p2 = B + sphere_patch3
                _p3 = C + sphere_patch1
                _p4 = C + sphere_patch0
                cube.Children.Add(CreateTriangleModel(_p1, _p2, _p3, couleur))
                cube.Children.Add(CreateTriangleModel(_p3, _p4, _p1, couleur))
                '=========================================================================================================
                couleur = Media.Color.FromArgb(255, Media.Colors.DodgerBlue.R, Media.Colors.DodgerBlue.G, Media.Colors.DodgerBlue.B)
                Ds = Math.Abs(D.Y - E.Y)
                Dt = Math.Sqrt((D.X - A.X) ^ 2 + (D.Y - A.Y) ^ 2 + (D.Z - A.Z) ^ 2)
                ' These ring offsets lie in the XZ plane and serve the four edges parallel to b:
                ' A–E, B–F, C–G and D–H. The ring is perpendicular to the edge only when γ = 90°.
                ' Edge A–E is drawn DodgerBlue.
                sphere_patch0 = New Point3D(radius * Math.Cos(Rx), 0, radius * Math.Sin(Rx))
                sphere_patch1 = New Point3D(radius * Math.Cos(Ry), 0, radius * Math.Sin(Ry))
                sphere_patch2 = New Point3D(radiusX * Math.Cos(Rx), 0, radiusX * Math.Sin(Rx))
                sphere_patch3 = New Point3D(radiusX * Math.Cos(Ry), 0, radiusX * Math.Sin(Ry))
                _p1 = A + sphere_patch2
                _p2 = A + sphere_patch3
                _p3 = E + sphere_patch1
                _p4 = E + sphere_patch0
                cube.Children.Add(CreateTriangleModel(_p1, _p2, _p3, couleur))
                cube.Children.Add(CreateTriangleModel(_p3, _p4, _p1, couleur))
                couleur = Media.Color.FromArgb(255, Media.Colors.GhostWhite.R, Media.Colors.GhostWhite.G, Media.Colors.GhostWhite.B)
                _p1 = B + sphere_patch2
                _p2 = B + sphere_patch3
                _p3 = F + sphere_patch1
                _p4 = F + sphere_patch0
                cube.Children.Add(CreateTriangleModel(_p1, _p2, _p3, couleur))
                cube.Children.Add(CreateTriangleModel(_p3, _p4, _p1, couleur))
                _p1 = C + sphere_patch2
                _p2 = C + sphere_patch3
                _p3 = G + sphere_patch1
                _p4 = G + sphere_patch0
                cube.Children.Add(CreateTriangleModel(_p1, _p2, _p3, couleur))
                cube.Children.Add(CreateTriangleModel(_p3, _p4, _p1, couleur))
                _p1 = D + sphere_patch2
                _p2 = D + sphere_patch3
                _p3 = H + sphere_patch1
                _p4 = H + sphere_patch0
                cube.Children.Add(CreateTriangleModel(_p1, _p2, _p3, couleur))
                cube.Children.Add(CreateTriangleModel(_p3, _p4, _p1, couleur))
                '=============================================================================================

            Next inc1

        End If
        '=============fin sphere  ==================
        'arrete ABD
        If EDUCATION_Miller_indices.CB_showface.Checked = True Then 'affichage de la face
            ' All six faces use lacouleur, the semi-transparent colour set in titi, so the three
            ' local colours are identical.
            Dim couleur_face3 = lacouleur
            Dim couleur_face2 = lacouleur
            Dim couleur_face1 = lacouleur
            'ABD Triangle
            cube.Children.Add(CreateTriangleModel(D, C, G, couleur_face1))
            ' Each face is two triangles sharing a diagonal. This pair covers the far face at +c:
            ' D, C, G, H.
            cube.Children.Add(CreateTriangleModel(D, G, H, couleur_face1))
            'BCF
            cube.Children.Add(CreateTriangleModel(C, B, F, couleur_face2))
            ' This pair covers the face at +a: B, C, G, F.
            cube.Children.Add(CreateTriangleModel(C, F, G, couleur_face2))
            'BAE
            cube.Children.Add(CreateTriangleModel(B, A, E, couleur_face1))
            ' This pair covers the face containing a and b at the origin: A, B, F, E.
            cube.Children.Add(CreateTriangleModel(B, E, F, couleur_face1))
            'ADH
            cube.Children.Add(CreateTriangleModel(A, D, H, couleur_face2))
            ' This pair covers the face containing b and c at the origin: A, E, H, D.
            cube.Children.Add(CreateTriangleModel(A, H, E, couleur_face2))
            'HGF
            cube.Children.Add(CreateTriangleModel(H, G, F, couleur_face3))
            ' This pair covers the far face at +b: E, F, G, H.
            cube.Children.Add(CreateTriangleModel(H, F, E, couleur_face3))
            'CDA
            cube.Children.Add(CreateTriangleModel(C, D, A, couleur_face3))
            ' This pair covers the face containing a and c at the origin: A, B, C, D.
            cube.Children.Add(CreateTriangleModel(C, A, B, couleur_face3))
        End If


        ' Replaces any earlier transform on cube with a zero-angle rotation about Z. The rotation
        ' objects are kept in module fields so their Angle can be changed later.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        cube.Transform = myRotateTransform3D
    End Sub
    ''' <summary>
    ''' Wraps a single triangle in its own Model3DGroup so callers can add it directly to
    ''' cube.Children.
    ''' </summary>
    Function CreateTriangleModel(ByVal p0 As Point3D, ByVal p1 As Point3D, ByVal p2 As Point3D, couleur As Color) As Model3DGroup
        Dim mesh = New MeshGeometry3D()
        mesh.Positions.Add(p0)
        mesh.Positions.Add(p1)
        mesh.Positions.Add(p2)
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(1)
        mesh.TriangleIndices.Add(2)
        ' All three vertices get the same normal, so the triangle is shaded flat.
        Dim normal As Vector3D = CalculateNormal(p0, p1, p2)
        mesh.Normals.Add(normal)
        mesh.Normals.Add(normal)
        mesh.Normals.Add(normal)
        ' The material is also stored in the module-level material field, which each call
        ' overwrites.
        material = New DiffuseMaterial(New SolidColorBrush(couleur))
        Dim materials = New MaterialGroup()
        materials.Children.Add(material)

        Dim model = New GeometryModel3D(mesh, material)
        ' Setting the same material on the back face keeps a triangle visible from either side.
        ' This matters because the edge and face triangles are not wound consistently toward the
        ' viewer.
        model.BackMaterial = material

        Dim group = New Model3DGroup()
        group.Children.Add(model)
        Return group
    End Function

    ''' <summary>
    ''' Creates the camera and light once. change_Position is called only after both exist, so its
    ''' null guards let it set both position and light direction.
    ''' </summary>
    Private Sub init_camera_light()
        myPCamera = New PerspectiveCamera


        ' Z is "up", matching init_tric, which builds the a and b vectors in the XY plane.
        myPCamera.UpDirection = New Vector3D(0, 0, 1)
        myDirectionalLight = New DirectionalLight
        myDirectionalLight.Color = Media.Colors.White
        change_Position()
        myPCamera.FieldOfView = 80
        myViewport3D.Camera = myPCamera
        ' The same light instance goes into both the tole and cube groups.
        tole.Children.Add(myDirectionalLight)
        cube.Children.Add(myDirectionalLight)
    End Sub

    ''' <summary>
    ''' ZOOM is a percentage, and APLHA (elevation) and THETA (azimuth) are degrees converted
    ''' through rad. The camera is placed on a sphere around the origin.
    ''' </summary>
    Public Sub change_Position_from_mouse(ZOOM As Single, APLHA As Single, THETA As Single)
        Dim Position1 As New Point3D
        ' Distance from the origin is 10 + (80 − ZOOM) × 0.2. ZOOM = 80 gives 10, ZOOM = 30 gives
        ' 20 and ZOOM = 0 gives 26, so a higher zoom value brings the camera closer.
        Position1.X = (10 + (80 - ZOOM) * 20 / 100) * Math.Cos(APLHA * rad) * Math.Cos(THETA * rad)
        Position1.Y = (10 + (80 - ZOOM) * 20 / 100) * Math.Cos(APLHA * rad) * Math.Sin(THETA * rad)
        Position1.Z = (10 + (80 - ZOOM) * 20 / 100) * Math.Sin(APLHA * rad)
        If Not IsNothing(myPCamera) Then
            myPCamera.Position = Position1
            ' Looking along −Position always points the camera at the origin, where init_tric
            ' centred the cell.
            myPCamera.LookDirection = New Point3D(-Position1.X, -Position1.Y, -Position1.Z)
        End If
        If Not IsNothing(myDirectionalLight) Then
            ' The light shines along the line of sight, so the faces turned toward the viewer are
            ' the lit ones.
            myDirectionalLight.Direction = New Point3D(-Position1.X, -Position1.Y, -Position1.Z)
        End If
        ' The labels are filled from the trackbars, not from the arguments.
        EDUCATION_Miller_indices.lbl_HROT.Text = Math.Round(EDUCATION_Miller_indices.TrB_Theta.Value, 0).ToString & "°"
        EDUCATION_Miller_indices.lbl_VROT.Text = Math.Round(EDUCATION_Miller_indices.TrB_Alpha.Value, 0).ToString & "°"
        EDUCATION_Miller_indices.lbl_ZOOM.Text = Math.Round(EDUCATION_Miller_indices.TrB_Zoom.Value, 0).ToString & "%"

    End Sub
    ''' <summary>
    ''' Same placement as change_Position_from_mouse, but it reads zoom, elevation and azimuth
    ''' straight from the three trackbars.
    ''' </summary>
    Sub change_Position()
        Dim Position2 As New Point3D

        ' With TrB_Zoom = 80, TrB_Alpha = 0 and TrB_Theta = 0, the camera sits at (10, 0, 0)
        ' looking toward −X.
        Position2.X = (10 + (80 - EDUCATION_Miller_indices.TrB_Zoom.Value) * 20 / 100) * Math.Cos(EDUCATION_Miller_indices.TrB_Alpha.Value * rad) * Math.Cos(EDUCATION_Miller_indices.TrB_Theta.Value * rad)
        Position2.Y = (10 + (80 - EDUCATION_Miller_indices.TrB_Zoom.Value) * 20 / 100) * Math.Cos(EDUCATION_Miller_indices.TrB_Alpha.Value * rad) * Math.Sin(EDUCATION_Miller_indices.TrB_Theta.Value * rad)
        Position2.Z = (10 + (80 - EDUCATION_Miller_indices.TrB_Zoom.Value) * 20 / 100) * Math.Sin(EDUCATION_Miller_indices.TrB_Alpha.Value * rad)

        If Not IsNothing(myPCamera) Then
            myPCamera.Position = Position2
            myPCamera.LookDirection = New Point3D(-Position2.X, -Position2.Y, -Position2.Z)
        End If
        If Not IsNothing(myDirectionalLight) Then
            myDirectionalLight.Direction = New Point3D(-Position2.X, -Position2.Y, -Position2.Z)
        End If
        EDUCATION_Miller_indices.lbl_HROT.Text = Math.Round(EDUCATION_Miller_indices.TrB_Theta.Value, 0).ToString & "°"
        EDUCATION_Miller_indices.lbl_VROT.Text = Math.Round(EDUCATION_Miller_indices.TrB_Alpha.Value, 0).ToString & "°"
        EDUCATION_Miller_indices.lbl_ZOOM.Text = Math.Round(EDUCATION_Miller_indices.TrB_Zoom.Value, 0).ToString & "%"

    End Sub
End Module
