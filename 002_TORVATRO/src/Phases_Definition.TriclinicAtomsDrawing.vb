' Builds the 3D model of the atoms in a triclinic cell and adds it to the atomes group. It takes
' the sphere size and mesh density from the form's controls. Atoms with partial occupancy that
' share a site are split into pie slices of one sphere. Each fractional position is then mapped
' into the cell spanned by the PP corner points. Positions lying on a zero face, edge or corner
' get extra full spheres on the opposite side so the cell looks complete, and the group then gets
' a fresh rotation about Z at angle 0.
Imports System.Windows.Media.Media3D

Partial Public Class Phases_Definition
    Inherits System.Windows.Forms.Form

    Sub trace_atomes_Tric()
        Dim r3(2) As Single
        Dim P As Point3D, Q As Point3D, U As Point3D
        Dim rayon_atome As Single
        ' Row j of V lists the partial atoms that share atom j's site and come after it in the
        ' list; VB(j) holds the last used column of that row, or -1 when the row is empty.
        Dim V(la_phase_courante.NbAtome - 1, la_phase_courante.NbAtome - 1) As Integer
        Dim longitude_ini_tab(la_phase_courante.NbAtome - 1) As Single, longitude_fin_tab(la_phase_courante.NbAtome - 1) As Single
        Dim i As Integer, j As Integer, k As Integer, n As Integer
        Dim compte As Integer
        Dim VV() As Integer, VB() As Integer
        Dim tablo_equivalent As Integer

        Dim VR As Single
        VR = Math.Min(ph_sym_a, ph_sym_b)
        VR = Math.Min(VR, ph_sym_c)

        rayon_atome = X_tole / VR * ph_sym_a / 1.5
        rayon_atome = rayon_atome / 10
        rayon_atome = CType(NUD_Taille_Atome.Value, Single)
        Dim latitude As Single = 10.0F
        Dim longitude As Single = 15.0F

        ' These counts are the mesh divisions passed to sphere and Partial_sphere; any other
        ' selection keeps the Low values set above.
        Select Case CmB_Draw_Quality.SelectedItem
            Case "Low"
                latitude = 10.0F
                longitude = 15.0F
            Case "Medium"
                latitude = 15.0F
                longitude = 20.0F
            Case "High"
                latitude = 30.0F
                longitude = 60.0F
        End Select
        'Circular pie atoms
        compte = 0
        ' Only atoms with occupancy below 1 take part in slice sharing, so they are counted and
        ' then listed in VV.
        For i = 0 To la_phase_courante.NbAtome - 1
            If la_phase_courante.Occupancy(i) < 1 Then
                compte += 1
            End If
        Next
        If compte > 0 Then
            ReDim VV(compte - 1)
            j = -1
            For i = 0 To la_phase_courante.NbAtome - 1
                If la_phase_courante.Occupancy(i) < 1 Then
                    j += 1
                    VV(j) = i
                End If
            Next
            ReDim VB(la_phase_courante.NbAtome - 1)
            For i = 0 To compte - 1
                j = VV(i)
                VB(j) = -1
                For k = i + 1 To compte - 1
                    n = VV(k)
                    ' Sites are matched on the first Wyckoff position only, with exact equality,
                    ' so coordinates that differ by rounding are not merged.
                    If Atom_Coord_X(j, 0) = Atom_Coord_X(n, 0) And Atom_Coord_Y(j, 0) = Atom_Coord_Y(n, 0) And Atom_Coord_Z(j, 0) = Atom_Coord_Z(n, 0) Then
                        tablo_equivalent += 1
                        VB(j) += 1
                        V(j, VB(j)) = n
                    End If
                Next
            Next
            ' Example: A and B sit on one site with occupancy 0.5 each. A lists B, so A runs from
            ' 180 to 360, while B lists nobody and runs from 0 to 180, and the two halves fill the
            ' sphere. Atoms with occupancy of 1 or more get VB of -1, so the inner loop skips
            ' them.
            For i = 0 To la_phase_courante.NbAtome - 1
                longitude_ini_tab(i) = 0
                longitude_fin_tab(i) = longitude_ini_tab(i) + (la_phase_courante.Occupancy(i) * 360)
                If la_phase_courante.Occupancy(i) >= 1 Then VB(i) = -1
                For j = 0 To VB(i)
                    ' Each stored partner moves the start along by that partner's slice; the end
                    ' stays one slice of this atom's occupancy past the start.
                    longitude_ini_tab(i) += (la_phase_courante.Occupancy(V(i, j)) * 360)
                    longitude_fin_tab(i) = longitude_ini_tab(i) + (la_phase_courante.Occupancy(i) * 360)
                Next
            Next
        Else
            ' With no partial atom, every sphere is drawn whole.
            For i = 0 To la_phase_courante.NbAtome - 1
                longitude_ini_tab(i) = 0
                longitude_fin_tab(i) = 360
            Next
        End If
        ' P, Q and U are the cell edges leaving the origin corner PP(0); x scales P, y scales Q
        ' and z scales U in the fractional-to-Cartesian mapping below.
        P.X = PP(1).X - PP(0).X
        P.Y = PP(1).Y - PP(0).Y
        P.Z = PP(1).Z - PP(0).Z

        Q.X = PP(4).X - PP(0).X
        Q.Y = PP(4).Y - PP(0).Y
        Q.Z = PP(4).Z - PP(0).Z
        U.X = PP(3).X - PP(0).X
        U.Y = PP(3).Y - PP(0).Y
        U.Z = PP(3).Z - PP(0).Z

        For k = 0 To la_phase_courante.NbAtome - 1
            ' Atoms_Selected holds 1-based indexes into les_atomes. An element radius of 120 keeps
            ' the spin box size. A radius of 0 gives the spin box size.
            If Tableau_periodique.les_atomes(Atoms_Selected(k) - 1).Atomic_Radius > 0 Then
                rayon_atome = CDbl(NUD_Taille_Atome.Value) * Tableau_periodique.les_atomes(Atoms_Selected(k) - 1).Atomic_Radius / 120
            Else
                rayon_atome = CType(NUD_Taille_Atome.Value, Single)
            End If

            For l = 0 To la_phase_courante.wyckoff_multi(k) - 1
                ' A negative fraction is moved into the cell by one step, so -0.25 becomes 0.75.
                ' The result is written back into the coordinate arrays, so it stays after this
                ' call. Values below -1 remain negative.
                If Atom_Coord_X(k, l) < 0 Then
                    Atom_Coord_X(k, l) += 1
                End If
                If Atom_Coord_Y(k, l) < 0 Then
                    Atom_Coord_Y(k, l) += 1
                End If
                If Atom_Coord_Z(k, l) < 0 Then
                    Atom_Coord_Z(k, l) += 1
                End If

                r3(0) = Atom_Coord_X(k, l) * P.X + Atom_Coord_Y(k, l) * Q.X + Atom_Coord_Z(k, l) * U.X + PP(0).X
                r3(1) = Atom_Coord_X(k, l) * P.Y + Atom_Coord_Y(k, l) * Q.Y + Atom_Coord_Z(k, l) * U.Y + PP(0).Y
                r3(2) = Atom_Coord_X(k, l) * P.Z + Atom_Coord_Y(k, l) * Q.Z + Atom_Coord_Z(k, l) * U.Z + PP(0).Z
                With la_phase_courante
                    ' Alpha is (1 - transparency) × 255, so 0.2 gives 204; the recoloured value is
                    ' stored back in atome_couleur.
                    .atome_couleur(k) = Color.FromArgb((1 - NUD_Atom_Transparency.Value) * 255, .atome_couleur(k).R, .atome_couleur(k).G, .atome_couleur(k).B)
                    ' The atom at its own position is drawn as its pie slice, while the copies
                    ' added below are full spheres.
                    atomes.Children.Add(Partial_sphere(r3(0), r3(1), r3(2), rayon_atome, latitude, longitude, longitude_ini_tab(k), longitude_fin_tab(k), (.atome_couleur(k).A), .atome_couleur(k).R, .atome_couleur(k).G, .atome_couleur(k).B))
                    ' A coordinate near 0 lies on a cell face, so the atom is repeated one edge
                    ' further along that axis. The pair and triple tests add the edge and
                    ' far-corner copies, so an atom at (0,0,0) ends up on all eight corners.
                    If Atom_Coord_X(k, l) < 0.001 Then
                        atomes.Children.Add(sphere(r3(0) + P.X, r3(1) + P.Y, r3(2) + P.Z, rayon_atome, latitude, longitude, (.atome_couleur(k).A), .atome_couleur(k).R, .atome_couleur(k).G, .atome_couleur(k).B))
                    End If
                    If Atom_Coord_Y(k, l) < 0.001 Then
                        atomes.Children.Add(sphere(r3(0) + Q.X, r3(1) + Q.Y, r3(2) + Q.Z, rayon_atome, latitude, longitude, (.atome_couleur(k).A), .atome_couleur(k).R, .atome_couleur(k).G, .atome_couleur(k).B))
                    End If
                    If Atom_Coord_Z(k, l) < 0.001 Then
                        atomes.Children.Add(sphere(r3(0) + U.X, r3(1) + U.Y, r3(2) + U.Z, rayon_atome, latitude, longitude, (.atome_couleur(k).A), .atome_couleur(k).R, .atome_couleur(k).G, .atome_couleur(k).B))
                    End If
                    If Atom_Coord_X(k, l) < 0.001 And Atom_Coord_Y(k, l) < 0.001 Then
                        atomes.Children.Add(sphere(r3(0) + P.X + Q.X, r3(1) + P.Y + Q.Y, r3(2) + P.Z + Q.Z, rayon_atome, latitude, longitude, (.atome_couleur(k).A), .atome_couleur(k).R, .atome_couleur(k).G, .atome_couleur(k).B))
                    End If
                    If Atom_Coord_Y(k, l) < 0.001 And Atom_Coord_Z(k, l) < 0.001 Then
                        atomes.Children.Add(sphere(r3(0) + Q.X + U.X, r3(1) + Q.Y + U.Y, r3(2) + Q.Z + U.Z, rayon_atome, latitude, longitude, (.atome_couleur(k).A), .atome_couleur(k).R, .atome_couleur(k).G, .atome_couleur(k).B))
                    End If
                    If Atom_Coord_X(k, l) < 0.001 And Atom_Coord_Z(k, l) < 0.001 Then
                        atomes.Children.Add(sphere(r3(0) + P.X + U.X, r3(1) + P.Y + U.Y, r3(2) + P.Z + U.Z, rayon_atome, latitude, longitude, (.atome_couleur(k).A), .atome_couleur(k).R, .atome_couleur(k).G, .atome_couleur(k).B))
                    End If
                    If Atom_Coord_X(k, l) < 0.001 And Atom_Coord_Y(k, l) < 0.001 And Atom_Coord_Z(k, l) < 0.001 Then
                        atomes.Children.Add(sphere(r3(0) + P.X + Q.X + U.X, r3(1) + P.Y + Q.Y + U.Y, r3(2) + P.Z + Q.Z + U.Z, rayon_atome, latitude, longitude, (.atome_couleur(k).A), .atome_couleur(k).R, .atome_couleur(k).G, .atome_couleur(k).B))
                    End If
                End With
            Next

        Next
        ' A new rotation about Z at angle 0 replaces any earlier one, so the rebuilt model starts
        ' unrotated; the angle is held in myAxisAngleRotation3d so it can be changed afterwards.
        myRotateTransform3D = New RotateTransform3D()
        Me.myAxisAngleRotation3d = New AxisAngleRotation3D()
        Me.myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        Me.myAxisAngleRotation3d.Angle = 0
        Me.myRotateTransform3D.Rotation = Me.myAxisAngleRotation3d
        Me.atomes.Transform = Me.myRotateTransform3D
    End Sub
End Class
