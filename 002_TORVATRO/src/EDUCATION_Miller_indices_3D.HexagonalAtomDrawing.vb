' Builds the 3D sphere models for every atom of a hexagonal phase and adds them to the shared
' atomes model group. trace_atomes_Hexa first derives two in-plane cell vectors and the c vector
' from the module's corner points PP. It then walks each element's fractional sites in
' Atom_Coord_X/Y/Z and places each site three times, once for each cyclic choice of in-plane axes,
' with extra copies for sites on the zero faces. Sphere size comes from the form's size control
' and the periodic-table radius, the mesh resolution from the quality combo box, and the colour
' from the phase plus the form's transparency. PP and the coordinate arrays must be filled before
' the call; the models end up both in GeometryModel3D_atom and under atomes, which is given a
' fresh zero-angle rotation at the end.
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Media.Imaging
Imports System.Windows.Media.Media3D

Partial Public Module EDUCATION_Miller_indices_3D

    ''' <summary>
    ''' Reads laphase only for lattice lengths, element count, colours, site counts and
    ''' multiplicities; the coordinates come from the module arrays Atom_Coord_X/Y/Z, indexed by
    ''' element and flattened site number.
    ''' </summary>
    Public Sub trace_atomes_Hexa(ByVal laphase As TORVATRO.Structure_Phase)
        ' m, p and a are used as cell axis vectors, not as points: a fractional site (x, y, z)
        ' maps to x·m + y·p + z·a in the formulas below.
        Dim m, p, a As Windows.Media.Media3D.Point3D
        Dim sh As Single, sv As Single

        Dim minlatt As Single
        minlatt = Math.Min(Math.Min(laphase.latt_a, laphase.Latt_b), laphase.latt_c)
        Dim dist As Single = X_tole / minlatt * laphase.latt_a / 1.5
        dist /= 10
        ' From here dist is the raw size control value. It stays the radius only until an element
        ' with a positive radius scales it. An element with no radius is drawn with this value.
        dist = EDUCATION_Miller_indices.NUD_Taille_Atome.Value

        ' Low values are set before the Select so that a quality item matching none of the three
        ' strings, or no selection at all, still gives a usable 10/15 resolution. Both numbers go
        ' unchanged as the last two arguments of every genere_sphere_MeshGeometry3D call; High is
        ' 30/60 against 10/15 for Low.
        sh = 10
        sv = 15
        Select Case EDUCATION_Miller_indices.CmB_Draw_Quality.SelectedItem
            Case "Low"
                sh = 10
                sv = 15
            Case "Medium"
                sh = 15
                sv = 20
            Case "High"
                sh = 30
                sv = 60
        End Select

        ' m is half the vector from corner PP(1) to PP(4) and serves as the first in-plane axis.
        m.X = (PP(4).X - PP(1).X) / 2
        m.Y = (PP(4).Y - PP(1).Y) / 2
        m.Z = (PP(4).Z - PP(1).Z) / 2

        ' p is half the vector from PP(5) to PP(2) and serves as the second in-plane axis;
        ' together with m it also gives the third direction −m−p used by the rotated copies.
        p.X = (PP(2).X - PP(5).X) / 2
        p.Y = (PP(2).Y - PP(5).Y) / 2
        p.Z = (PP(2).Z - PP(5).Z) / 2

        ' a is the full vector from PP(0) to PP(6) and serves as the vertical axis, so a
        ' fractional z of 1 lands one whole a above z = 0.
        a.X = PP(6).X - PP(0).X
        a.Y = PP(6).Y - PP(0).Y
        a.Z = PP(6).Z - PP(0).Z

        ' All three buffers of the shared sample plane mesh are cleared together, so no triangle
        ' index is left pointing at a position from an earlier fill.
        PlanmeshGeometry3D_sample.TextureCoordinates.Clear()
        PlanmeshGeometry3D_sample.TriangleIndices.Clear()
        PlanmeshGeometry3D_sample.Positions.Clear()

        'définition du nombre d'atomes à tracer
        ReDim GeometryModel3D_atom(5000)
        ' i is the last used slot of GeometryModel3D_atom and starts at −1 so the first sphere
        ' goes to slot 0. The ReDim above gives 5001 slots and discards models held from an
        ' earlier call. Each site takes between 3 and 42 slots: a site off every zero face takes
        ' 3, while a site at (0,0,0) takes 3 + 6 + 6 + 3 + 6 + 6 + 6 + 6 = 42.
        Dim i As Integer = -1
        ' One pass per element. With NbAtome = 0 no sphere is made, but the rotation at the end is
        ' still reset.
        For kk = 0 To laphase.NbAtome - 1
            ' Alpha is (1 − transparency) × 255; for example, a transparency of 0.3 gives about
            ' 178, and 0 gives fully opaque 255. The transparency value has to stay within 0 to 1,
            ' since FromArgb rejects an alpha outside 0 to 255. Only R, G and B are taken from the
            ' phase colour, so the alpha rewritten further down does not feed back into this
            ' value.
            Dim cc As System.Drawing.Color = System.Drawing.Color.FromArgb((1 - EDUCATION_Miller_indices.NUD_Atom_Transparency.Value) * 255, laphase.atome_couleur(kk).R, laphase.atome_couleur(kk).G, laphase.atome_couleur(kk).B)

            ' Atoms_Selected(kk) − 1 indexes les_atomes, so Atoms_Selected holds numbers that
            ' start at 1 for the first table entry.
            If Tableau_periodique.les_atomes(Atoms_Selected(kk) - 1).Atomic_Radius > 0 Then
                ' The radius is scaled so that an element with radius 120 is drawn at size / 1.5.
                ' For example, a size of 1 gives 120 / 120 / 1.5 ≈ 0.667, and a radius of 180
                ' gives 1.0. The value is recomputed for each element, so one element's radius
                ' never carries over to the next.
                dist = EDUCATION_Miller_indices.NUD_Taille_Atome.Value * Tableau_periodique.les_atomes(Atoms_Selected(kk) - 1).Atomic_Radius / 120 / 1.5
            Else
                dist = EDUCATION_Miller_indices.NUD_Taille_Atome.Value
            End If

            'Creation d'une image contenant la couleur de l'atome
            Dim image_atom As New Bitmap(1, 1, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            ' The colour is baked into a 1×1 ARGB bitmap, which then serves as a single-colour
            ' texture for every sphere of this element. The brush and the Graphics object are
            ' disposed as soon as the pixel is filled.
            Dim gatom As Graphics = Graphics.FromImage(image_atom)
            gatom.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality
            Dim pinceau As New SolidBrush(cc)
            gatom.FillRectangle(pinceau, 0, 0, 1, 1)
            pinceau.Dispose()
            gatom.Dispose()

            Dim source_atom As ImageSource
            ' GetHbitmap makes a GDI bitmap handle, and CreateBitmapSourceFromHBitmap copies it
            ' into a WPF BitmapSource; Int32Rect.Empty takes the whole bitmap. The handle may only
            ' be released by DeleteObject after that copy has been made, which is why the order
            ' here matters.
            Dim hBmp = image_atom.GetHbitmap
            source_atom = System.Windows.Interop.Imaging.CreateBitmapSourceFromHBitmap(hBmp, IntPtr.Zero, Int32Rect.Empty,
                                                           BitmapSizeOptions.FromEmptyOptions())
            DeleteObject(hBmp)
            image_atom.Dispose()
            ' ImgBsh0 is a module-level field, overwritten for each element, so after the loop it
            ' holds the brush of the last element.
            ImgBsh0 = New ImageBrush(source_atom)

            ' Nearest-neighbour scaling keeps the single pixel from being blended with its
            ' transparent surroundings. Stretch.Fill spreads that pixel over the whole brush, so
            ' every texture coordinate on the sphere samples the same colour.
            Media.RenderOptions.SetBitmapScalingMode(ImgBsh0, BitmapScalingMode.NearestNeighbor)
            ImgBsh0.Stretch = Stretch.Fill
            ImgBsh0.TileMode = TileMode.None
            ' One material per element, shared by all of its spheres. It is applied to both
            ' Material and BackMaterial, so the inside faces are coloured too.
            Dim mat_atom As New System.Windows.Media.Media3D.DiffuseMaterial(ImgBsh0)

            ' k1 is the flattened site index within this element and restarts at −1 for each one.
            ' For 2 positions with multiplicity 6, k1 runs 0 to 11, so the coordinate arrays must
            ' hold Count × wyckoff_multi entries per element.
            Dim k1 As Integer = -1

            For k = 0 To laphase.atom_position(kk).Count - 1
                For kii = 0 To laphase.wyckoff_multi(kk) - 1
                    k1 += 1
                    Dim atom_coord(8) As Single
                    ' aatome refers to the same colour array as laphase, so the assignment below
                    ' changes the phase's own colour entry.
                    Dim aatome = laphase
                    'charger le plan dans lequel il faut projeter l'atome
                    'déterminer les coordonnées atomiques de 3 plans équivalents
                    If Atom_Coord_X(kk, k1) < 0 Then Atom_Coord_X(kk, k1) += 1
                    If Atom_Coord_Y(kk, k1) < 0 Then Atom_Coord_Y(kk, k1) += 1
                    If Atom_Coord_Z(kk, k1) < 0 Then Atom_Coord_Z(kk, k1) += 1
                    ' This stores the transparency-adjusted alpha in the phase colour for this
                    ' element. It is repeated for every site but always produces the same value,
                    ' because it keeps R, G and B and replaces only the alpha.
                    aatome.atome_couleur(kk) = System.Drawing.Color.FromArgb((1 - EDUCATION_Miller_indices.NUD_Atom_Transparency.Value) * 255, aatome.atome_couleur(kk).R, aatome.atome_couleur(kk).G, aatome.atome_couleur(kk).B)

                    '0 PLAN PRINCIPAL
                    atom_coord(0) = Atom_Coord_X(kk, k1) * m.X + Atom_Coord_Y(kk, k1) * p.X + Atom_Coord_Z(kk, k1) * a.X
                    ' Principal copy: x·m + y·p + z·a. The base height PP(0).Z is added to the Z
                    ' component only, so X and Y stay relative to the scene origin. For example,
                    ' the site (1/3, 2/3, 1/4) lands at m/3 + 2p/3 + a/4 plus that height.
                    atom_coord(1) = Atom_Coord_X(kk, k1) * m.Y + Atom_Coord_Y(kk, k1) * p.Y + Atom_Coord_Z(kk, k1) * a.Y
                    atom_coord(2) = Atom_Coord_X(kk, k1) * m.Z + Atom_Coord_Y(kk, k1) * p.Z + Atom_Coord_Z(kk, k1) * a.Z + PP(0).Z

                    'creer un atome 
                    i += 1
                    ' Every sphere follows the same pattern. The next slot is filled with a new
                    ' model whose sphere mesh is centred on the computed point, with radius dist
                    ' and resolution sh/sv, and the model is added to atomes and given the
                    ' element's material. atomes is never cleared here, so a redraw that does not
                    ' empty it first keeps the old spheres beside the new ones.
                    GeometryModel3D_atom(i) = New GeometryModel3D
                    GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(0), atom_coord(1), atom_coord(2), dist, sh, sv)
                    atomes.Children.Add(GeometryModel3D_atom(i))
                    GeometryModel3D_atom(i).BackMaterial = mat_atom
                    GeometryModel3D_atom(i).Material = mat_atom


                    '1er PLAN 
                    atom_coord(3) = Atom_Coord_X(kk, k1) * p.X + Atom_Coord_Y(kk, k1) * (-m.X - p.X) + Atom_Coord_Z(kk, k1) * a.X
                    ' First rotated copy: m is replaced by p and p by −m−p, so (x, y, z) lands at
                    ' x·p + y·(−m−p) + z·a. The site (1/3, 2/3, z) therefore goes to −2m/3 − p/3 +
                    ' z·a.
                    atom_coord(4) = Atom_Coord_X(kk, k1) * p.Y + Atom_Coord_Y(kk, k1) * (-m.Y - p.Y) + Atom_Coord_Z(kk, k1) * a.Y
                    atom_coord(5) = Atom_Coord_X(kk, k1) * p.Z + Atom_Coord_Y(kk, k1) * (-m.Z - p.Z) + Atom_Coord_Z(kk, k1) * a.Z + PP(0).Z

                    'creer un atome 
                    i += 1
                    GeometryModel3D_atom(i) = New GeometryModel3D
                    GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(3), atom_coord(4), atom_coord(5), dist, sh, sv)
                    atomes.Children.Add(GeometryModel3D_atom(i))
                    GeometryModel3D_atom(i).BackMaterial = mat_atom
                    GeometryModel3D_atom(i).Material = mat_atom

                    '2nd PLAN
                    atom_coord(6) = Atom_Coord_X(kk, k1) * (-m.X - p.X) + Atom_Coord_Y(kk, k1) * m.X + Atom_Coord_Z(kk, k1) * a.X
                    ' Second rotated copy: m is replaced by −m−p and p by m. Applying the
                    ' substitution a third time returns to the principal copy, because m + p +
                    ' (−m−p) = 0, so the three copies cover all three cyclic choices of in-plane
                    ' axes.
                    atom_coord(7) = Atom_Coord_X(kk, k1) * (-m.Y - p.Y) + Atom_Coord_Y(kk, k1) * m.Y + Atom_Coord_Z(kk, k1) * a.Y
                    atom_coord(8) = Atom_Coord_X(kk, k1) * (-m.Z - p.Z) + Atom_Coord_Y(kk, k1) * m.Z + Atom_Coord_Z(kk, k1) * a.Z + PP(0).Z

                    'creer un atome 
                    i += 1
                    GeometryModel3D_atom(i) = New GeometryModel3D
                    GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(6), atom_coord(7), atom_coord(8), dist, sh, sv)
                    atomes.Children.Add(GeometryModel3D_atom(i))
                    GeometryModel3D_atom(i).BackMaterial = mat_atom
                    GeometryModel3D_atom(i).Material = mat_atom

                    ' A coordinate below 0.001 counts as lying on the x = 0 face. Each of the
                    ' three copies is repeated once shifted by +m and once by −m, which adds six
                    ' spheres. All three copies get the same ±m shift.
                    If Atom_Coord_X(kk, k1) < 0.001 Then
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(0) + m.X, atom_coord(1) + m.Y, atom_coord(2) + m.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '1er PLAN
                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(3) + m.X, atom_coord(4) + m.Y, atom_coord(5) + m.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '2e PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(6) + m.X, atom_coord(7) + m.Y, atom_coord(8) + m.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom

                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(0) - m.X, atom_coord(1) - m.Y, atom_coord(2) - m.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '1er PLAN
                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(3) - m.X, atom_coord(4) - m.Y, atom_coord(5) - m.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '2e PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(6) - m.X, atom_coord(7) - m.Y, atom_coord(8) - m.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                    End If
                    ' For sites on the y = 0 face, each of the three copies is repeated at +p and
                    ' at −p, which adds six spheres.
                    If Atom_Coord_Y(kk, k1) < 0.001 Then
                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(0) + p.X, atom_coord(1) + p.Y, atom_coord(2) + p.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '1er PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(3) + p.X, atom_coord(4) + p.Y, atom_coord(5) + p.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '2e PLAN
                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(6) + p.X, atom_coord(7) + p.Y, atom_coord(8) + p.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom

                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(0) - p.X, atom_coord(1) - p.Y, atom_coord(2) - p.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '1er PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(3) - p.X, atom_coord(4) - p.Y, atom_coord(5) - p.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '2e PLAN
                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(6) - p.X, atom_coord(7) - p.Y, atom_coord(8) - p.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                    End If
                    ' For sites on the z = 0 face, each copy is repeated one a higher, on the top
                    ' face, which adds three spheres. There is no −a copy.
                    If Atom_Coord_Z(kk, k1) < 0.001 Then

                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(0) + a.X, atom_coord(1) + a.Y, atom_coord(2) + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '1er PLAN
                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(3) + a.X, atom_coord(4) + a.Y, atom_coord(5) + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '2e PLAN
                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(6) + a.X, atom_coord(7) + a.Y, atom_coord(8) + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                    End If
                    ' A site with both x and y at zero lies on the vertical edge of the cell, so
                    ' its principal copy is just z·a. Each copy is repeated at +(m+p) and at
                    ' −(m+p), which adds six spheres on top of the twelve already added by the
                    ' separate x and y tests.
                    If Atom_Coord_X(kk, k1) < 0.001 And Atom_Coord_Y(kk, k1) < 0.001 Then
                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(0) + m.X + p.X, atom_coord(1) + m.Y + p.Y, atom_coord(2) + m.Z + p.Z, dist, sh, sv)

                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '1er PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(3) + m.X + p.X, atom_coord(4) + m.Y + p.Y, atom_coord(5) + m.Z + p.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '2nd PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(6) + m.X + p.X, atom_coord(7) + m.Y + p.Y, atom_coord(8) + m.Z + p.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(0) - m.X - p.X, atom_coord(1) - m.Y - p.Y, atom_coord(2) - m.Z - p.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '1er PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(3) - m.X - p.X, atom_coord(4) - m.Y - p.Y, atom_coord(5) - m.Z - p.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '2nd PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(6) - m.X - p.X, atom_coord(7) - m.Y - p.Y, atom_coord(8) - m.Z - p.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                    End If
                    ' For sites with y and z both at zero, each copy is repeated at +p+a and at
                    ' −p+a. Together with the +a copies from the z test, this fills the top edge
                    ' along p.
                    If Atom_Coord_Y(kk, k1) < 0.001 And Atom_Coord_Z(kk, k1) < 0.001 Then
                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(0) + p.X + a.X, atom_coord(1) + p.Y + a.Y, atom_coord(2) + p.Z + a.Z, dist, sh, sv)

                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '1er PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(3) + p.X + a.X, atom_coord(4) + p.Y + a.Y, atom_coord(5) + p.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '2nd PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(6) + p.X + a.X, atom_coord(7) + p.Y + a.Y, atom_coord(8) + p.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(0) - p.X + a.X, atom_coord(1) - p.Y + a.Y, atom_coord(2) - p.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '1er PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(3) - p.X + a.X, atom_coord(4) - p.Y + a.Y, atom_coord(5) - p.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '2nd PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(6) - p.X + a.X, atom_coord(7) - p.Y + a.Y, atom_coord(8) - p.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom

                    End If
                    ' For sites with x and z both at zero, each copy is repeated at +m+a and at
                    ' −m+a, the top-edge counterpart of the ±m copies made by the x test.
                    If Atom_Coord_X(kk, k1) < 0.001 And Atom_Coord_Z(kk, k1) < 0.001 Then
                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(0) + m.X + a.X, atom_coord(1) + m.Y + a.Y, atom_coord(2) + m.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '1er PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(3) + m.X + a.X, atom_coord(4) + m.Y + a.Y, atom_coord(5) + m.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '2nd PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(6) + m.X + a.X, atom_coord(7) + m.Y + a.Y, atom_coord(8) + m.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(0) - m.X + a.X, atom_coord(1) - m.Y + a.Y, atom_coord(2) - m.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '1er PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(3) - m.X + a.X, atom_coord(4) - m.Y + a.Y, atom_coord(5) - m.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '2nd PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(6) - m.X + a.X, atom_coord(7) - m.Y + a.Y, atom_coord(8) - m.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                    End If

                    '8 corners dans un cube unitaire
                    If Atom_Coord_X(kk, k1) < 0.001 And Atom_Coord_Y(kk, k1) < 0.001 And Atom_Coord_Z(kk, k1) < 0.001 Then
                        'creer un atome 
                        i += 1
                        ' For the corner site at (0,0,0), the copies at +(m+p)+a and −(m+p)+a
                        ' complete the top corners. This block is what brings such a site to the
                        ' full 42 spheres.
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(0) + m.X + p.X + a.X, atom_coord(1) + m.Y + p.Y + a.Y, atom_coord(2) + m.Z + p.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '1er PLAN
                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(3) + m.X + p.X + a.X, atom_coord(4) + m.Y + p.Y + a.Y, atom_coord(5) + m.Z + p.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '2nd PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(6) + m.X + p.X + a.X, atom_coord(7) + m.Y + p.Y + a.Y, atom_coord(8) + m.Z + p.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(0) - m.X - p.X + a.X, atom_coord(1) - m.Y - p.Y + a.Y, atom_coord(2) - m.Z - p.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '1er PLAN
                        'creer un atome 
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(3) - m.X - p.X + a.X, atom_coord(4) - m.Y - p.Y + a.Y, atom_coord(5) - m.Z - p.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                        '2nd PLAN
                        'creer un atome
                        i += 1
                        GeometryModel3D_atom(i) = New GeometryModel3D
                        GeometryModel3D_atom(i).Geometry = genere_sphere_MeshGeometry3D(atom_coord(6) - m.X - p.X + a.X, atom_coord(7) - m.Y - p.Y + a.Y, atom_coord(8) - m.Z - p.Z + a.Z, dist, sh, sv)
                        atomes.Children.Add(GeometryModel3D_atom(i))
                        GeometryModel3D_atom(i).BackMaterial = mat_atom
                        GeometryModel3D_atom(i).Material = mat_atom
                    End If
                    aatome = Nothing
                Next
            Next
        Next

        ' A new rotation of angle 0 about the z axis replaces any earlier transform on atomes, so
        ' freshly built atoms start unrotated. It is kept in module-level fields, so a later
        ' change to the angle on myAxisAngleRotation3d turns every sphere at once without
        ' rebuilding them.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        atomes.Transform = myRotateTransform3D
    End Sub


End Module
