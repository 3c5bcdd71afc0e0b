' Draws the atoms of a crystal phase as coloured spheres inside a unit cell in a WPF 3D scene, and
' repeats atoms that sit on cell faces, edges or corners. trace_atomes_Tric takes the three cell
' edge vectors from corner points in PP. It turns each site's fractional coordinates into scene
' positions and adds one sphere model per position to the atomes group. Size, colour,
' transparency, quality and which elements to show all come from controls on
' EDUCATION_Miller_indices. The coordinate arrays and Atoms_Selected are read per site, so they
' must be filled before the call.
Imports System.Windows.Media.Media3D
Imports System.Drawing.Drawing2D


Public Module EDUCATION_Miller_indices_3D
    ''' <summary>
    ''' The rotation is set on the whole atomes group at the end of drawing and kept at module
    ''' level, so changing its angle later turns all spheres at once.
    ''' </summary>
    Dim myRotateTransform3D As RotateTransform3D
    Dim myAxisAngleRotation3d As AxisAngleRotation3D
    ''' <summary>
    ''' Holds every sphere model built by the last drawing, in creation order from slot 0.
    ''' </summary>
    Dim GeometryModel3D_atom() As GeometryModel3D
    Dim ImgBsh0 As System.Windows.Media.ImageBrush
    Dim X_tole As Single
    ''' <summary>
    ''' Fractional coordinates: the first index is the site, the second a running counter over its
    ''' positions times multiplicity. Negative values are wrapped in place when drawn.
    ''' </summary>
    Dim Atom_Coord_X(,) As Single
    Dim Atom_Coord_Y(,) As Single
    Dim Atom_Coord_Z(,) As Single
    ''' <summary>
    ''' Per-site 1-based index into Tableau_periodique.les_atomes, used to look up the atomic
    ''' radius.
    ''' </summary>
    Dim Atoms_Selected() As Integer

    Public Sub trace_atomes_Tric(ByVal laphase As Structure_Phase)
        Dim Vecteur_a As Point3D
        Dim Vecteur_b As Point3D
        Dim Vecteur_c As Point3D
        Dim V As Single()
        Dim defaut_v As Integer

        Dim tayo As Single
        Dim lati As Single
        Dim latita As Single

        defaut_v = 0


        V = New Single(2) {}

        Dim Vplan(laphase.NbAtome - 1) As Single
        Dim posi(laphase.NbAtome - 1) As Single
        Dim Rot_Matrice(laphase.NbAtome - 1, laphase.NbAtome - 1) As Integer

        ' tayo ends up as the shortest of the three lattice lengths.
        tayo = CSng(Math.Min(laphase.latt_a, laphase.Latt_b))
        tayo = CSng(Math.Min(tayo, laphase.latt_c))

        'atome: scale
        Dim taille_atome As Single = CSng((X_tole / tayo * laphase.latt_a / 1.5))
        taille_atome = taille_atome / 10
        taille_atome = CSng(EDUCATION_Miller_indices.NUD_Taille_Atome.Value)

        lati = 10
        latita = 15

        ' The quality choice sets the two values passed to genere_sphere_MeshGeometry3D for every
        ' sphere. Any other selection, including none, keeps the Low values set just above.
        Select Case (EDUCATION_Miller_indices.CmB_Draw_Quality.SelectedItem)
            Case "Low"
                lati = 10
                latita = 15
            Case "Medium"
                lati = 15
                latita = 20
            Case "High"
                lati = 30
                latita = 60
        End Select


        ' Splits on any listed separator and drops empty entries, so "Na; Cl" yields Na and Cl.
        ' Position ve here matches button ve in btn_atom_CS.
        Dim elements() As String = laphase.element_list.Split(New Char() {";"c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)


        ' Base image porte id => 1 , Vecteur a , vecteur b, vecteur c, point de depart de la base.
        Vecteur_a.X = PP(1).X - PP(0).X
        Vecteur_a.Y = PP(1).Y - PP(0).Y
        Vecteur_a.Z = PP(1).Z - PP(0).Z
        ' The c edge runs to PP(3) and the b edge to PP(4), not in index order. Swapping them
        ' would place y coordinates along c and z along b.
        Vecteur_c.X = PP(3).X - PP(0).X
        Vecteur_c.Y = PP(3).Y - PP(0).Y
        Vecteur_c.Z = PP(3).Z - PP(0).Z
        Vecteur_b.X = PP(4).X - PP(0).X
        Vecteur_b.Y = PP(4).Y - PP(0).Y
        Vecteur_b.Z = PP(4).Z - PP(0).Z

        PlanmeshGeometry3D_sample.TextureCoordinates.Clear()
        PlanmeshGeometry3D_sample.TriangleIndices.Clear()
        PlanmeshGeometry3D_sample.Positions.Clear()


        ' Reallocates 5001 empty slots and drops the previous models. One site position can take
        ' up to eight slots: itself, three faces, three edges and one corner.
        ReDim GeometryModel3D_atom(5000)

        Dim valeur_compteur As Integer = -1

        ' With the occupancy option selected no sphere is drawn, but the rotation below is still
        ' set.
        If Not EDUCATION_Miller_indices.RB_Occupancy.Checked Then

            For Vh As Integer = 0 To laphase.NbAtome - 1

                For ve As Integer = 0 To elements.Length - 1
                    ' A site whose symbol matches an element whose button is False is skipped
                    ' entirely. The jump lands on the Next of the site loop.
                    If EDUCATION_Miller_indices.btn_atom_CS(ve) = False And laphase.symbol(Vh) = elements(ve) Then GoTo sauteatom

                Next

                Dim Modelgroup1 As New Model3DGroup

                ' The size scales with the tabulated radius against 120. A radius of 120 with a
                ' spinner value of 1 gives 1 / 1.5 ≈ 0.667. A radius of 0 or less gives the spinner
                ' value.
                If Tableau_periodique.les_atomes(Atoms_Selected(Vh) - 1).Atomic_Radius > 0 Then taille_atome = CSng(EDUCATION_Miller_indices.NUD_Taille_Atome.Value * Tableau_periodique.les_atomes(Atoms_Selected(Vh) - 1).Atomic_Radius / 120 / 1.5) Else taille_atome = CSng(EDUCATION_Miller_indices.NUD_Taille_Atome.Value)
                Vplan(Vh) = 0
                posi(Vh) = 360


                Dim Transparence_atome As System.Drawing.Color

                ' Alpha comes either from occupancy or from the transparency spinner. For example,
                ' an occupancy of 0.5 gives 0.5 * 255 = 127.5, which rounds to 128. A spinner
                ' value of 0.3 gives CInt(0.7 * 255) = CInt(178.5) = 178 under banker's rounding.
                If EDUCATION_Miller_indices.CB_trans_Occupancy.Checked Then
                    Transparence_atome = Color.FromArgb((laphase.Occupancy(Vh) * 255), laphase.atome_couleur(Vh).R, laphase.atome_couleur(Vh).G, laphase.atome_couleur(Vh).B)
                Else
                    Transparence_atome = Color.FromArgb(CInt((1 - EDUCATION_Miller_indices.NUD_Atom_Transparency.Value) * 255), laphase.atome_couleur(Vh).R, laphase.atome_couleur(Vh).G, laphase.atome_couleur(Vh).B)
                End If

                'creation atome gradient
                Dim CBH2 As New System.Drawing.Bitmap(1, 1, Imaging.PixelFormat.Format32bppArgb)
                ' A 1x1 bitmap filled with the ARGB colour becomes a flat texture.
                ' Nearest-neighbour scaling with Stretch.Fill spreads that one pixel's colour and
                ' alpha evenly over the sphere.
                Dim graphic2 As System.Drawing.Graphics

                graphic2 = Graphics.FromImage(CBH2)
                graphic2.PixelOffsetMode = PixelOffsetMode.HighQuality
                Dim pinceau As New SolidBrush(Transparence_atome)
                graphic2.FillRectangle(pinceau, 0, 0, 1, 1)
                pinceau.Dispose()
                graphic2.Dispose()

                Dim ImageSo As System.Windows.Media.ImageSource
                Dim hBmp = CBH2.GetHbitmap()
                ImageSo = System.Windows.Interop.Imaging.CreateBitmapSourceFromHBitmap(hBmp, IntPtr.Zero, System.Windows.Int32Rect.Empty, System.Windows.Media.Imaging.BitmapSizeOptions.FromEmptyOptions())
                ' The WPF conversion does not free the GDI handle from GetHbitmap, so DeleteObject
                ' releases it to avoid leaking one handle per site.
                DeleteObject(hBmp)
                CBH2.Dispose()

                ImgBsh0 = New System.Windows.Media.ImageBrush(ImageSo)
                System.Windows.Media.RenderOptions.SetBitmapScalingMode(ImgBsh0, System.Windows.Media.BitmapScalingMode.NearestNeighbor)


                With ImgBsh0
                    .Stretch = System.Windows.Media.Stretch.Fill
                    .TileMode = System.Windows.Media.TileMode.None
                End With


                Dim MaterialTexture_plan As System.Windows.Media.Media3D.DiffuseMaterial
                ' One material is shared by every sphere of this site. It is set on both front and
                ' back faces, so the colour also shows from inside.
                MaterialTexture_plan = New System.Windows.Media.Media3D.DiffuseMaterial(ImgBsh0)

                ' Counts every generated position of this site, iterating positions then
                ' multiplicity, and indexes the second dimension of the coordinate arrays.
                Dim atome_valeur As Integer = -1 'compteur d'atomes


                For compt2 As Integer = 0 To laphase.atom_position(Vh).Count - 1
                    For compt As Integer = 0 To laphase.wyckoff_multi(Vh) - 1
                        atome_valeur += 1

                        ' Negative fractions are shifted by one cell and written back, so -0.25
                        ' becomes 0.75. Only one shift is applied, so a value below -1 stays
                        ' negative.
                        If Atom_Coord_X(Vh, atome_valeur) < 0 Then Atom_Coord_X(Vh, atome_valeur) += 1
                        If Atom_Coord_Y(Vh, atome_valeur) < 0 Then Atom_Coord_Y(Vh, atome_valeur) += 1
                        If Atom_Coord_Z(Vh, atome_valeur) < 0 Then Atom_Coord_Z(Vh, atome_valeur) += 1


                        ' Converts fractional to scene position as V = x*a + y*b + z*c + PP(0).
                        ' With a = (4,0,0), the origin at zero and the point (0.5,0,0), this gives
                        ' (2,0,0).
                        V(0) = (Atom_Coord_X(Vh, atome_valeur) * Vecteur_a.X) + (Atom_Coord_Y(Vh, atome_valeur) * Vecteur_b.X) + (Atom_Coord_Z(Vh, atome_valeur) * Vecteur_c.X) + PP(0).X
                        V(1) = (Atom_Coord_X(Vh, atome_valeur) * Vecteur_a.Y) + (Atom_Coord_Y(Vh, atome_valeur) * Vecteur_b.Y) + (Atom_Coord_Z(Vh, atome_valeur) * Vecteur_c.Y) + PP(0).Y
                        V(2) = (Atom_Coord_X(Vh, atome_valeur) * Vecteur_a.Z) + (Atom_Coord_Y(Vh, atome_valeur) * Vecteur_b.Z) + (Atom_Coord_Z(Vh, atome_valeur) * Vecteur_c.Z) + PP(0).Z


                        'creation de l'atome dans son espace
                        valeur_compteur += 1
                        GeometryModel3D_atom(valeur_compteur) = New GeometryModel3D

                        GeometryModel3D_atom(valeur_compteur).Geometry = genere_sphere_MeshGeometry3D(V(0), V(1), V(2), taille_atome, lati, latita)
                        atomes.Children.Add(GeometryModel3D_atom(valeur_compteur))
                        GeometryModel3D_atom(valeur_compteur).BackMaterial = MaterialTexture_plan
                        GeometryModel3D_atom(valeur_compteur).Material = MaterialTexture_plan


                        ' A coordinate under 0.001 counts as lying on a cell face, so the atom is
                        ' repeated one edge vector away on the opposite face. The (0.5,0,0)
                        ' example gets copies at V+b, at V+c and, through the BC case, at V+b+c,
                        ' four spheres in all. The point (0,0,0) gets all eight corners.
                        If Atom_Coord_X(Vh, atome_valeur) < 0.001 Then
                            'creation de l'atome dans son espace suivant A
                            valeur_compteur += 1
                            GeometryModel3D_atom(valeur_compteur) = New GeometryModel3D
                            GeometryModel3D_atom(valeur_compteur).Geometry = genere_sphere_MeshGeometry3D(V(0) + Vecteur_a.X, V(1) + Vecteur_a.Y, V(2) + Vecteur_a.Z, taille_atome, lati, latita)
                            atomes.Children.Add(GeometryModel3D_atom(valeur_compteur))
                            GeometryModel3D_atom(valeur_compteur).BackMaterial = MaterialTexture_plan
                            GeometryModel3D_atom(valeur_compteur).Material = MaterialTexture_plan

                        End If

                        If Atom_Coord_Y(Vh, atome_valeur) < 0.001 Then
                            'creation de l'atome dans son espace suivant B
                            valeur_compteur += 1
                            GeometryModel3D_atom(valeur_compteur) = New GeometryModel3D
                            GeometryModel3D_atom(valeur_compteur).Geometry = genere_sphere_MeshGeometry3D(V(0) + Vecteur_b.X, V(1) + Vecteur_b.Y, V(2) + Vecteur_b.Z, taille_atome, lati, latita)
                            atomes.Children.Add(GeometryModel3D_atom(valeur_compteur))
                            GeometryModel3D_atom(valeur_compteur).BackMaterial = MaterialTexture_plan
                            GeometryModel3D_atom(valeur_compteur).Material = MaterialTexture_plan

                        End If

                        If Atom_Coord_Z(Vh, atome_valeur) < 0.001 Then
                            'creation de l'atome dans son espace suivant C
                            valeur_compteur += 1
                            GeometryModel3D_atom(valeur_compteur) = New GeometryModel3D
                            GeometryModel3D_atom(valeur_compteur).Geometry = genere_sphere_MeshGeometry3D(V(0) + Vecteur_c.X, V(1) + Vecteur_c.Y, V(2) + Vecteur_c.Z, taille_atome, lati, latita)
                            atomes.Children.Add(GeometryModel3D_atom(valeur_compteur))
                            GeometryModel3D_atom(valeur_compteur).BackMaterial = MaterialTexture_plan
                            GeometryModel3D_atom(valeur_compteur).Material = MaterialTexture_plan

                        End If

                        ' The pair and triple cases below fill the edges and the far corner that
                        ' single shifts miss.
                        If Atom_Coord_X(Vh, atome_valeur) < 0.001 And Atom_Coord_Y(Vh, atome_valeur) < 0.001 Then
                            'creation de l'atome dans son espace suivant AB
                            valeur_compteur += 1
                            GeometryModel3D_atom(valeur_compteur) = New GeometryModel3D
                            GeometryModel3D_atom(valeur_compteur).Geometry = genere_sphere_MeshGeometry3D(V(0) + Vecteur_a.X + Vecteur_b.X, V(1) + Vecteur_a.Y + Vecteur_b.Y, V(2) + Vecteur_a.Z + Vecteur_b.Z, taille_atome, lati, latita)

                            atomes.Children.Add(GeometryModel3D_atom(valeur_compteur))
                            GeometryModel3D_atom(valeur_compteur).BackMaterial = MaterialTexture_plan
                            GeometryModel3D_atom(valeur_compteur).Material = MaterialTexture_plan
                        End If

                        If Atom_Coord_Y(Vh, atome_valeur) < 0.001 And Atom_Coord_Z(Vh, atome_valeur) < 0.001 Then
                            'creation de l'atome dans son espace suivant BC
                            valeur_compteur += 1
                            GeometryModel3D_atom(valeur_compteur) = New GeometryModel3D
                            GeometryModel3D_atom(valeur_compteur).Geometry = genere_sphere_MeshGeometry3D(V(0) + Vecteur_b.X + Vecteur_c.X, V(1) + Vecteur_b.Y + Vecteur_c.Y, V(2) + Vecteur_b.Z + Vecteur_c.Z, taille_atome, lati, latita)

                            atomes.Children.Add(GeometryModel3D_atom(valeur_compteur))
                            GeometryModel3D_atom(valeur_compteur).BackMaterial = MaterialTexture_plan
                            GeometryModel3D_atom(valeur_compteur).Material = MaterialTexture_plan
                        End If

                        If Atom_Coord_X(Vh, atome_valeur) < 0.001 And Atom_Coord_Z(Vh, atome_valeur) < 0.001 Then
                            'creation de l'atome dans son espace suivant AC
                            valeur_compteur += 1

                            GeometryModel3D_atom(valeur_compteur) = New GeometryModel3D
                            GeometryModel3D_atom(valeur_compteur).Geometry = genere_sphere_MeshGeometry3D(V(0) + Vecteur_a.X + Vecteur_c.X, V(1) + Vecteur_a.Y + Vecteur_c.Y, V(2) + Vecteur_a.Z + Vecteur_c.Z, taille_atome, lati, latita)
                            atomes.Children.Add(GeometryModel3D_atom(valeur_compteur))
                            GeometryModel3D_atom(valeur_compteur).BackMaterial = MaterialTexture_plan
                            GeometryModel3D_atom(valeur_compteur).Material = MaterialTexture_plan
                        End If

                        If Atom_Coord_X(Vh, atome_valeur) < 0.001 And Atom_Coord_Y(Vh, atome_valeur) < 0.001 And Atom_Coord_Z(Vh, atome_valeur) < 0.001 Then
                            'creation de l'atome dans son espace suivant ABC
                            valeur_compteur += 1
                            GeometryModel3D_atom(valeur_compteur) = New GeometryModel3D
                            GeometryModel3D_atom(valeur_compteur).Geometry = genere_sphere_MeshGeometry3D(V(0) + Vecteur_a.X + Vecteur_b.X + Vecteur_c.X, V(1) + Vecteur_a.Y + Vecteur_b.Y + Vecteur_c.Y, V(2) + Vecteur_a.Z + Vecteur_b.Z + Vecteur_c.Z, taille_atome, lati, latita)
                            atomes.Children.Add(GeometryModel3D_atom(valeur_compteur))
                            GeometryModel3D_atom(valeur_compteur).BackMaterial = MaterialTexture_plan
                            GeometryModel3D_atom(valeur_compteur).Material = MaterialTexture_plan
                        End If
                    Next
                Next
sauteatom:
            Next

        End If

        ' A zero-degree rotation about Z replaces any earlier transform on atomes and leaves the
        ' spheres where they were built. Changing myAxisAngleRotation3d.Angle later turns all of
        ' them about the scene Z axis through the origin.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D

        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0

        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        atomes.Transform = myRotateTransform3D


    End Sub
End Module
