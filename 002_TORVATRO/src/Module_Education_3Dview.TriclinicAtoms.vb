' Builds WPF 3D sphere models for every atom of the current phase inside a cell whose corner
' points are PP(0), PP(1), PP(3) and PP(4). trace_atomes_Tric fills the atomes group and
' trace_atomes_Tric2 fills atomes2; the two do the same steps and differ only in the target group
' and the rotation fields they set. Each routine first finds atoms with occupancy below 1 that
' share a site, so that each one is drawn as an angular slice of one sphere. It then turns every
' fractional symmetry position into Cartesian coordinates, adds the sliced sphere, and adds
' full-sphere copies on the far faces, edges and corner for positions near 0. Both read
' Atom_Coord_X/Y/Z, PP, Atoms_Selected and la_phase_courante, so these must be filled before
' either is called.
Imports System.Windows.Media.Media3D

Partial Module Module_Education_3Dview

    '*****************************************************************************************************
    'Module 3D
    '*****************************************************************************************************

    Public Sub trace_atomes_Tric()
        ' vect_a, vect_b and vect_c are Point3D values used as vectors; they get the cell edge
        ' vectors later, from differences of the PP corner points.
        Dim vect_a As New System.Windows.Media.Media3D.Point3D
        Dim vect_b As New System.Windows.Media.Media3D.Point3D
        Dim vect_c As New System.Windows.Media.Media3D.Point3D

        Dim pos_atome(2) As Single 'position de l'atome réduit
        Dim AngleI(la_phase_courante.NbAtome - 1) As Single 'angle initial des atomes à afficher
        Dim AngleF(la_phase_courante.NbAtome - 1) As Single 'angle final des atomes à afficher
        Dim nb_atom_multi As Integer
        Dim atoms_multis()

        ' Row i lists the later vacancy atoms found on the same site as atom i, filled from column
        ' 0 upward; atome_nombre(i) holds the last used column.
        Dim contatomes(la_phase_courante.NbAtome - 1, la_phase_courante.NbAtome - 1) As Integer
        Dim i, j As Integer

        Dim Atome_Rayon_min As Single = Math.Min(la_phase_courante.latt_a, la_phase_courante.Latt_b)
        Atome_Rayon_min = Math.Min(Atome_Rayon_min, la_phase_courante.latt_c)
        Dim Atome_Rayon_base As Single = X_tole / Atome_Rayon_min * la_phase_courante.latt_a / 1.5
        Atome_Rayon_base /= 10.0F '/10.0 car 3D en mm

        Atome_Rayon_base = Module_Education.NUD_Taille_Atome.Value

        ' Mesh divisions passed to sphere and Partial_sphere; any combo item other than the three
        ' names keeps 10 and 15.
        Dim res_atom_long As Single = 10 'default value
        Dim res_atom_ver As Single = 15 'default value

        Select Case Module_Education.CmB_Draw_Quality.SelectedItem
            Case Is = "Low"
                res_atom_long = 10 : res_atom_ver = 15
            Case Is = "Medium"
                res_atom_long = 15 : res_atom_ver = 20
            Case Is = "High"
                res_atom_long = 30 : res_atom_ver = 60

        End Select


        '********************************************************************
        'STEP 13 : Atomes de la maille élémentaire
        'stick atoms

        'search for atoms with occupancy factor < 1
        Dim nb_atom_lacunes As Integer = 0
        ' The count sizes atomes_lacunes; when it is 0, the Else branch gives every atom a full 0
        ' to 360 degree sphere.
        For i = 0 To la_phase_courante.NbAtome - 1
            If la_phase_courante.Occupancy(i) < 1 Then
                nb_atom_lacunes += 1
            End If
        Next

        Dim atomes_lacunes() As Integer
        Dim N_atom_multi_loop As Integer


        If nb_atom_lacunes > 0 Then
            ReDim atomes_lacunes(0 To nb_atom_lacunes - 1)
            Dim u As Integer = -1

            ' Indexes are stored in ascending order, so the pair loop below compares each vacancy
            ' atom only with those listed after it.
            For i = 0 To la_phase_courante.NbAtome - 1
                If la_phase_courante.Occupancy(i) < 1 Then
                    u += 1
                    atomes_lacunes(u) = i
                End If
            Next

            ' A value of -1 means no partner; atoms with occupancy of 1 or more keep the array
            ' default 0 here and are set to -1 in the angle loop.
            Dim atome_nombre(la_phase_courante.NbAtome - 1) As Integer
            ' Only the first position (k = 0) is compared, by exact equality of the stored values.
            ' Example: vacancy atoms 2, 5 and 7 on one site give atom 2 the partners 5 and 7
            ' (atome_nombre 1), atom 5 the partner 7 (0), and atom 7 none (-1).
            For a = 0 To nb_atom_lacunes - 1
                i = atomes_lacunes(a)
                atome_nombre(i) = -1
                For b = a + 1 To nb_atom_lacunes - 1
                    j = atomes_lacunes(b)

                    If Atom_Coord_X(i, 0) = Atom_Coord_X(j, 0) And Atom_Coord_Y(i, 0) = Atom_Coord_Y(j, 0) And Atom_Coord_Z(i, 0) = Atom_Coord_Z(j, 0) Then 'even site
                        N_atom_multi_loop += 1
                        atome_nombre(i) += 1
                        contatomes(i, atome_nombre(i)) = j
                    End If
                Next b
            Next a


            ' Each slice starts after the summed occupancies of its partners and spans occupancy
            ' times 360. With occupancies 0.5, 0.3 and 0.2 for atoms 2, 5 and 7: atom 7 gets 0 to
            ' 72, atom 5 gets 72 to 180, atom 2 gets 180 to 360, so the slices meet without
            ' overlap.
            For i = 0 To la_phase_courante.NbAtome - 1
                AngleI(i) = 0.0
                AngleF(i) = AngleI(i) + la_phase_courante.Occupancy(i) * 360.0F
                ' Without this reset the default 0 would run the partner loop once and shift the
                ' slice of a fully occupied atom by the occupancy of atom contatomes(i, 0).
                If la_phase_courante.Occupancy(i) >= 1 Then atome_nombre(i) = -1
                For k = 0 To atome_nombre(i)
                    AngleI(i) += la_phase_courante.Occupancy(contatomes(i, k)) * 360.0F
                    AngleF(i) = AngleI(i) + la_phase_courante.Occupancy(i) * 360.0F
                Next k
            Next i
        Else
            For i = 0 To la_phase_courante.NbAtome - 1
                AngleI(i) = 0.0
                AngleF(i) = 360.0
            Next i
        End If


        '*****************************
        'recherche dans la maille multiple des atomes non superposées pour vérifier médiane commune

        vect_a.X = PP(1).X - PP(0).X
        vect_a.Y = PP(1).Y - PP(0).Y
        vect_a.Z = PP(1).Z - PP(0).Z

        vect_b.X = PP(3).X - PP(0).X
        vect_b.Y = PP(3).Y - PP(0).Y
        vect_b.Z = PP(3).Z - PP(0).Z

        vect_c.X = PP(4).X - PP(0).X
        vect_c.Y = PP(4).Y - PP(0).Y
        vect_c.Z = PP(4).Z - PP(0).Z

        ' Per atom, the radius is chosen from its element, then one set of spheres is added for
        ' each symmetry position.
        For a = 0 To la_phase_courante.NbAtome - 1

            ' Atoms_Selected holds 1-based element numbers, hence the - 1. The radius is the size
            ' value times the atomic radius over 120, so size 1 with radius 60 gives 0.5. When the
            ' radius is 0 or less, the size value is used.
            If Tableau_periodique.les_atomes(Atoms_Selected(a) - 1).Atomic_Radius > 0 Then
                Atome_Rayon_base = ((Module_Education.NUD_Taille_Atome.Value * Tableau_periodique.les_atomes(Atoms_Selected(a) - 1).Atomic_Radius) / 120)
            Else
                Atome_Rayon_base = Module_Education.NUD_Taille_Atome.Value
            End If



            ' A negative fractional coordinate is shifted by one cell, e.g. -0.25 becomes 0.75,
            ' and written back into the shared arrays; a value below -1 stays negative after the
            ' single shift.
            For k = 0 To la_phase_courante.wyckoff_multi(a) - 1
                If (Atom_Coord_X(a, k) < 0) Then Atom_Coord_X(a, k) += 1.0F
                If (Atom_Coord_Y(a, k) < 0) Then Atom_Coord_Y(a, k) += 1.0F
                If (Atom_Coord_Z(a, k) < 0) Then Atom_Coord_Z(a, k) += 1.0F

                ' Cartesian position = x·vect_a + y·vect_b + z·vect_c + PP(0); for example
                ' fractional (0.5, 0, 0) lands halfway along the edge from PP(0) to PP(1).
                pos_atome(0) = Atom_Coord_X(a, k) * vect_a.X + Atom_Coord_Y(a, k) * vect_b.X + Atom_Coord_Z(a, k) * vect_c.X + PP(0).X
                pos_atome(1) = Atom_Coord_X(a, k) * vect_a.Y + Atom_Coord_Y(a, k) * vect_b.Y + Atom_Coord_Z(a, k) * vect_c.Y + PP(0).Y
                pos_atome(2) = Atom_Coord_X(a, k) * vect_a.Z + Atom_Coord_Y(a, k) * vect_b.Z + Atom_Coord_Z(a, k) * vect_c.Z + PP(0).Z

                With la_phase_courante
                    ' Alpha is rebuilt from the transparency control while RGB is kept: a value of
                    ' 0.25 gives CInt(0.75 × 255) = 191. The result is stored back into
                    ' atome_couleur.
                    .atome_couleur(a) = Drawing.Color.FromArgb(CInt((1 - Module_Education.NUD_Atom_Transparency.Value) * 255), CInt(CInt(.atome_couleur(a).R)), CInt(CInt(.atome_couleur(a).G)), CInt(CInt(.atome_couleur(a).B)))
                    ' The main sphere covers only the AngleI to AngleF slice for this atom, so
                    ' atoms sharing a site fill one sphere between them.
                    atomes.Children.Add(Partial_sphere(pos_atome(0), pos_atome(1), pos_atome(2), Atome_Rayon_base, res_atom_long, res_atom_ver, AngleI(a), AngleF(a), .atome_couleur(a).A, .atome_couleur(a).R, .atome_couleur(a).G, .atome_couleur(a).B))


                    'cas d'une atome de la maille multiple lacunaire
                    'atomes supplémentaires à dessiner
                    If (Atom_Coord_X(a, k) < 0.001) Then atomes.Children.Add(sphere(pos_atome(0) + vect_a.X, pos_atome(1) + vect_a.Y, pos_atome(2) + vect_a.Z, Atome_Rayon_base, res_atom_long, res_atom_ver, .atome_couleur(a).A, .atome_couleur(a).R, .atome_couleur(a).G, .atome_couleur(a).B))
                    ' Coordinates below 0.001 count as lying on the face at 0, and each gets a
                    ' copy shifted by one edge vector onto the opposite face; these copies are
                    ' full spheres, whatever the slice angles.
                    If (Atom_Coord_Y(a, k) < 0.001) Then atomes.Children.Add(sphere(pos_atome(0) + vect_b.X, pos_atome(1) + vect_b.Y, pos_atome(2) + vect_b.Z, Atome_Rayon_base, res_atom_long, res_atom_ver, .atome_couleur(a).A, .atome_couleur(a).R, .atome_couleur(a).G, .atome_couleur(a).B))
                    If (Atom_Coord_Z(a, k) < 0.001) Then atomes.Children.Add(sphere(pos_atome(0) + vect_c.X, pos_atome(1) + vect_c.Y, pos_atome(2) + vect_c.Z, Atome_Rayon_base, res_atom_long, res_atom_ver, .atome_couleur(a).A, .atome_couleur(a).R, .atome_couleur(a).G, .atome_couleur(a).B))

                    ' Two coordinates near 0 put the atom on a cell edge, so copies go to the
                    ' three other parallel edges by the two single shifts above and this sum of
                    ' two vectors.
                    If (Atom_Coord_X(a, k) < 0.001 And Atom_Coord_Y(a, k) < 0.001) Then atomes.Children.Add(sphere(pos_atome(0) + vect_a.X + vect_b.X, pos_atome(1) + vect_a.Y + vect_b.Y, pos_atome(2) + vect_a.Z + vect_b.Z, Atome_Rayon_base, res_atom_long, res_atom_ver, .atome_couleur(a).A, .atome_couleur(a).R, .atome_couleur(a).G, .atome_couleur(a).B))
                    If (Atom_Coord_Y(a, k) < 0.001 And Atom_Coord_Z(a, k) < 0.001) Then atomes.Children.Add(sphere(pos_atome(0) + vect_b.X + vect_c.X, pos_atome(1) + vect_b.Y + vect_c.Y, pos_atome(2) + vect_b.Z + vect_c.Z, Atome_Rayon_base, res_atom_long, res_atom_ver, .atome_couleur(a).A, .atome_couleur(a).R, .atome_couleur(a).G, .atome_couleur(a).B))
                    If (Atom_Coord_X(a, k) < 0.001 And Atom_Coord_Z(a, k) < 0.001) Then atomes.Children.Add(sphere(pos_atome(0) + vect_a.X + vect_c.X, pos_atome(1) + vect_a.Y + vect_c.Y, pos_atome(2) + vect_a.Z + vect_c.Z, Atome_Rayon_base, res_atom_long, res_atom_ver, .atome_couleur(a).A, .atome_couleur(a).R, .atome_couleur(a).G, .atome_couleur(a).B))

                    ' An atom at the origin gets seven copies (three faces, three edges, this far
                    ' corner), eight spheres in all with the main one.
                    If (Atom_Coord_X(a, k) < 0.001 And Atom_Coord_Y(a, k) < 0.001 And Atom_Coord_Z(a, k) < 0.001) Then atomes.Children.Add(sphere(pos_atome(0) + vect_a.X + vect_b.X + vect_c.X, pos_atome(1) + vect_a.Y + vect_b.Y + vect_c.Y, pos_atome(2) + vect_a.Z + vect_b.Z + vect_c.Z, Atome_Rayon_base, res_atom_long, res_atom_ver, .atome_couleur(a).A, .atome_couleur(a).R, .atome_couleur(a).G, .atome_couleur(a).B))
                End With


            Next k


        Next a

        ' END stick atoms 
        '*************************************

        myRotateTransform3D = New RotateTransform3D() 'éclairage
        ' A rotation about z by angle 0 leaves positions unchanged; keeping the
        ' AxisAngleRotation3D in a module field means setting its Angle rotates the whole atomes
        ' group about z.
        myAxisAngleRotation3d = New AxisAngleRotation3D() 'éclairage
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1) 'éclairage
        myAxisAngleRotation3d.Angle = 0 'éclairage
        myRotateTransform3D.Rotation = myAxisAngleRotation3d 'éclairage
        ' Assigning Transform replaces any earlier transform on atomes, while the Children.Add
        ' calls above only append to what the group already holds.
        atomes.Transform = myRotateTransform3D

    End Sub

    ''' <summary>
    ''' Same steps as trace_atomes_Tric, but the spheres go into atomes2 and the rotation into
    ''' myRotateTransform3D_2 and myAxisAngleRotation3d_2. When run after trace_atomes_Tric,
    ''' coordinates that were between -1 and 0 are already shifted in the shared arrays and
    ''' atome_couleur already has the new alpha.
    ''' </summary>
    Public Sub trace_atomes_Tric2()
        Dim vect_a As New System.Windows.Media.Media3D.Point3D
        Dim vect_b As New System.Windows.Media.Media3D.Point3D
        Dim vect_c As New System.Windows.Media.Media3D.Point3D

        Dim pos_atome(2) As Single 'position de l'atome réduit
        Dim AngleI(la_phase_courante.NbAtome - 1) As Single 'angle initial des atomes à afficher
        Dim AngleF(la_phase_courante.NbAtome - 1) As Single 'angle final des atomes à afficher
        Dim nb_atom_multi As Integer
        Dim atoms_multis()

        Dim contatomes(la_phase_courante.NbAtome - 1, la_phase_courante.NbAtome - 1) As Integer
        Dim i, j As Integer

        Dim Atome_Rayon_min As Single = Math.Min(la_phase_courante.latt_a, la_phase_courante.Latt_b)
        Atome_Rayon_min = Math.Min(Atome_Rayon_min, la_phase_courante.latt_c)
        Dim Atome_Rayon_base As Single = X_tole / Atome_Rayon_min * la_phase_courante.latt_a / 1.5
        Atome_Rayon_base /= 10.0F '/10.0 car 3D en mm

        Atome_Rayon_base = Module_Education.NUD_Taille_Atome.Value

        Dim res_atom_long As Single = 10 'default value
        Dim res_atom_ver As Single = 15 'default value

        Select Case Module_Education.CmB_Draw_Quality.SelectedItem
            Case Is = "Low"
                res_atom_long = 10 : res_atom_ver = 15
            Case Is = "Medium"
                res_atom_long = 15 : res_atom_ver = 20
            Case Is = "High"
                res_atom_long = 30 : res_atom_ver = 60
        End Select


        '********************************************************************
        'STEP 13 : Atomes de la maille élémentaire
        'stick atoms

        'search for atoms with occupancy factor < 1
        Dim nb_atom_lacunes As Integer = 0
        For i = 0 To la_phase_courante.NbAtome - 1
            If la_phase_courante.Occupancy(i) < 1 Then
                nb_atom_lacunes += 1
            End If
        Next

        Dim atomes_lacunes() As Integer
        Dim N_atom_multi_loop As Integer


        ' With no vacancy atoms, every atom is given a full 0 to 360 degree sphere in the Else
        ' branch.
        If nb_atom_lacunes > 0 Then
            ReDim atomes_lacunes(0 To nb_atom_lacunes - 1)
            Dim u As Integer = -1

            For i = 0 To la_phase_courante.NbAtome - 1
                If la_phase_courante.Occupancy(i) < 1 Then
                    u += 1
                    atomes_lacunes(u) = i
                End If
            Next

            Dim atome_nombre(la_phase_courante.NbAtome - 1) As Integer
            For a = 0 To nb_atom_lacunes - 1
                i = atomes_lacunes(a)
                atome_nombre(i) = -1
                For b = a + 1 To nb_atom_lacunes - 1
                    j = atomes_lacunes(b)

                    ' Vacancy atoms are partners only when their first positions match exactly; a
                    ' small rounding difference leaves each drawn as its own slice starting at 0.
                    If Atom_Coord_X(i, 0) = Atom_Coord_X(j, 0) And Atom_Coord_Y(i, 0) = Atom_Coord_Y(j, 0) And Atom_Coord_Z(i, 0) = Atom_Coord_Z(j, 0) Then 'even site
                        N_atom_multi_loop += 1
                        atome_nombre(i) += 1
                        contatomes(i, atome_nombre(i)) = j
                    End If
                Next b
            Next a


            ' Slices are laid out as in the first routine: each starts after the summed
            ' occupancies of its partners, so occupancies 0.5, 0.3 and 0.2 on one site give
            ' 180–360, 72–180 and 0–72.
            For i = 0 To la_phase_courante.NbAtome - 1
                AngleI(i) = 0.0
                AngleF(i) = AngleI(i) + la_phase_courante.Occupancy(i) * 360.0F
                ' The reset keeps fully occupied atoms, whose atome_nombre entry is still the
                ' default 0, out of the partner loop.
                If la_phase_courante.Occupancy(i) >= 1 Then atome_nombre(i) = -1
                For k = 0 To atome_nombre(i)
                    AngleI(i) += la_phase_courante.Occupancy(contatomes(i, k)) * 360.0F
                    AngleF(i) = AngleI(i) + la_phase_courante.Occupancy(i) * 360.0F
                Next k
            Next i
        Else
            For i = 0 To la_phase_courante.NbAtome - 1
                AngleI(i) = 0.0
                AngleF(i) = 360.0
            Next i
        End If


        '*****************************
        'recherche dans la maille multiple des atomes non superposées pour vérifier médiane commune

        vect_a.X = PP(1).X - PP(0).X
        vect_a.Y = PP(1).Y - PP(0).Y
        vect_a.Z = PP(1).Z - PP(0).Z

        vect_b.X = PP(3).X - PP(0).X
        vect_b.Y = PP(3).Y - PP(0).Y
        vect_b.Z = PP(3).Z - PP(0).Z

        vect_c.X = PP(4).X - PP(0).X
        vect_c.Y = PP(4).Y - PP(0).Y
        vect_c.Z = PP(4).Z - PP(0).Z

        For a = 0 To la_phase_courante.NbAtome - 1

            ' Atoms_Selected holds 1-based element numbers. When the radius is 0 or less, the
            ' size value is used.
            If Tableau_periodique.les_atomes(Atoms_Selected(a) - 1).Atomic_Radius > 0 Then
                ' Size value times atomic radius over 120, as in the first routine.
                Atome_Rayon_base = ((Module_Education.NUD_Taille_Atome.Value * Tableau_periodique.les_atomes(Atoms_Selected(a) - 1).Atomic_Radius) / 120)
            Else
                Atome_Rayon_base = Module_Education.NUD_Taille_Atome.Value
            End If



            ' Negative coordinates are moved into the cell by adding 1 once and written back to
            ' the shared coordinate arrays.
            For k = 0 To la_phase_courante.wyckoff_multi(a) - 1
                If (Atom_Coord_X(a, k) < 0) Then Atom_Coord_X(a, k) += 1.0F
                If (Atom_Coord_Y(a, k) < 0) Then Atom_Coord_Y(a, k) += 1.0F
                If (Atom_Coord_Z(a, k) < 0) Then Atom_Coord_Z(a, k) += 1.0F

                ' Fractional position mapped through the edge vectors and offset by corner PP(0).
                pos_atome(0) = Atom_Coord_X(a, k) * vect_a.X + Atom_Coord_Y(a, k) * vect_b.X + Atom_Coord_Z(a, k) * vect_c.X + PP(0).X
                pos_atome(1) = Atom_Coord_X(a, k) * vect_a.Y + Atom_Coord_Y(a, k) * vect_b.Y + Atom_Coord_Z(a, k) * vect_c.Y + PP(0).Y
                pos_atome(2) = Atom_Coord_X(a, k) * vect_a.Z + Atom_Coord_Y(a, k) * vect_b.Z + Atom_Coord_Z(a, k) * vect_c.Z + PP(0).Z

                With la_phase_courante
                    ' Alpha comes from the transparency control, as (1 − value) × 255; RGB is
                    ' kept.
                    .atome_couleur(a) = Drawing.Color.FromArgb(CInt((1 - Module_Education.NUD_Atom_Transparency.Value) * 255), CInt(CInt(.atome_couleur(a).R)), CInt(CInt(.atome_couleur(a).G)), CInt(CInt(.atome_couleur(a).B)))
                    atomes2.Children.Add(Partial_sphere(pos_atome(0), pos_atome(1), pos_atome(2), Atome_Rayon_base, res_atom_long, res_atom_ver, AngleI(a), AngleF(a), .atome_couleur(a).A, .atome_couleur(a).R, .atome_couleur(a).G, .atome_couleur(a).B))


                    'cas d'une atome de la maille multiple lacunaire
                    'atomes supplémentaires à dessiner
                    If (Atom_Coord_X(a, k) < 0.001) Then atomes2.Children.Add(sphere(pos_atome(0) + vect_a.X, pos_atome(1) + vect_a.Y, pos_atome(2) + vect_a.Z, Atome_Rayon_base, res_atom_long, res_atom_ver, .atome_couleur(a).A, .atome_couleur(a).R, .atome_couleur(a).G, .atome_couleur(a).B))
                    ' Near-zero coordinates get full-sphere copies on the opposite faces, edges
                    ' and corner, as in the first routine.
                    If (Atom_Coord_Y(a, k) < 0.001) Then atomes2.Children.Add(sphere(pos_atome(0) + vect_b.X, pos_atome(1) + vect_b.Y, pos_atome(2) + vect_b.Z, Atome_Rayon_base, res_atom_long, res_atom_ver, .atome_couleur(a).A, .atome_couleur(a).R, .atome_couleur(a).G, .atome_couleur(a).B))
                    If (Atom_Coord_Z(a, k) < 0.001) Then atomes2.Children.Add(sphere(pos_atome(0) + vect_c.X, pos_atome(1) + vect_c.Y, pos_atome(2) + vect_c.Z, Atome_Rayon_base, res_atom_long, res_atom_ver, .atome_couleur(a).A, .atome_couleur(a).R, .atome_couleur(a).G, .atome_couleur(a).B))

                    If (Atom_Coord_X(a, k) < 0.001 And Atom_Coord_Y(a, k) < 0.001) Then atomes2.Children.Add(sphere(pos_atome(0) + vect_a.X + vect_b.X, pos_atome(1) + vect_a.Y + vect_b.Y, pos_atome(2) + vect_a.Z + vect_b.Z, Atome_Rayon_base, res_atom_long, res_atom_ver, .atome_couleur(a).A, .atome_couleur(a).R, .atome_couleur(a).G, .atome_couleur(a).B))
                    If (Atom_Coord_Y(a, k) < 0.001 And Atom_Coord_Z(a, k) < 0.001) Then atomes2.Children.Add(sphere(pos_atome(0) + vect_b.X + vect_c.X, pos_atome(1) + vect_b.Y + vect_c.Y, pos_atome(2) + vect_b.Z + vect_c.Z, Atome_Rayon_base, res_atom_long, res_atom_ver, .atome_couleur(a).A, .atome_couleur(a).R, .atome_couleur(a).G, .atome_couleur(a).B))
                    If (Atom_Coord_X(a, k) < 0.001 And Atom_Coord_Z(a, k) < 0.001) Then atomes2.Children.Add(sphere(pos_atome(0) + vect_a.X + vect_c.X, pos_atome(1) + vect_a.Y + vect_c.Y, pos_atome(2) + vect_a.Z + vect_c.Z, Atome_Rayon_base, res_atom_long, res_atom_ver, .atome_couleur(a).A, .atome_couleur(a).R, .atome_couleur(a).G, .atome_couleur(a).B))

                    If (Atom_Coord_X(a, k) < 0.001 And Atom_Coord_Y(a, k) < 0.001 And Atom_Coord_Z(a, k) < 0.001) Then atomes2.Children.Add(sphere(pos_atome(0) + vect_a.X + vect_b.X + vect_c.X, pos_atome(1) + vect_a.Y + vect_b.Y + vect_c.Y, pos_atome(2) + vect_a.Z + vect_b.Z + vect_c.Z, Atome_Rayon_base, res_atom_long, res_atom_ver, .atome_couleur(a).A, .atome_couleur(a).R, .atome_couleur(a).G, .atome_couleur(a).B))
                End With


            Next k


        Next a

        ' END stick atoms 
        '*************************************

        myRotateTransform3D_2 = New RotateTransform3D() 'éclairage
        ' Zero-angle rotation about z, held in the _2 fields so rotating atomes2 does not affect
        ' atomes.
        myAxisAngleRotation3d_2 = New AxisAngleRotation3D() 'éclairage
        myAxisAngleRotation3d_2.Axis = New Vector3D(0, 0, 1) 'éclairage
        myAxisAngleRotation3d_2.Angle = 0 'éclairage
        myRotateTransform3D_2.Rotation = myAxisAngleRotation3d_2 'éclairage
        ' Replaces any transform already on atomes2; its children are appended, not cleared.
        atomes2.Transform = myRotateTransform3D_2

    End Sub

End Module
