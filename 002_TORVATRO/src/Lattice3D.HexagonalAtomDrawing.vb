' Builds the 3D picture of the current phase's unit cell in a hexagonal setting. trace_atomes_Hexa
' turns each fractional atom position into Cartesian spheres in the atomes group, using cell
' vectors read from the corner points in PP, so PP(0) to PP(6) must be filled before it runs. Each
' position gets three images related by a rotation about c, plus copies pushed across cell faces,
' edges and corners. titi picks cell dimensions from the lattice parameters and crystal system and
' passes them to init_hexa or init_tric. Both methods read shared form state: la_phase_courante,
' X_tole, the coordinate arrays and several controls.
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Partial Public Class Lattice3D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has side effects on shared state: negative fractional coordinates are wrapped in place in
    ''' Atom_Coord_X/Y/Z, and the alpha channel of each colour in la_phase_courante.atome_couleur is
    ''' overwritten. Spheres are only appended to atomes, so a second call without emptying the
    ''' group adds a second set.
    ''' </summary>
    Public Sub trace_atomes_Hexa()
        Dim vect_Latt_a As New Point3D
        Dim vect_Latt_b As New Point3D
        Dim vect_Latt_c As New Point3D
        Dim s1, s2 As Single
        Dim Atom_a = Math.Min(la_phase_courante.latt_a, la_phase_courante.Latt_b)
        Atom_a = Math.Min(Atom_a, la_phase_courante.latt_c)
        Dim Atom_dist As Single = X_tole / (Atom_a) * la_phase_courante.latt_a / 1.5
        Atom_dist = Atom_dist / 10
        Atom_dist = NUD_Taille_Atome.Value
        ' s1 and s2 are passed to every sphere call, and higher quality picks larger values. A
        ' selection matching none of the three strings, including no selection, keeps 10 and 15.
        s1 = 10
        s2 = 15
        Select Case CmB_Draw_Quality.SelectedItem
            Case "Low"
                s1 = 10 : s2 = 15
            Case "Medium"
                s1 = 15 : s2 = 20
            Case "High"
                s1 = 30 : s2 = 60
        End Select
        ' The a and b vectors are half the span between two pairs of the PP points, while c is the
        ' full span from PP(0) to PP(6). All later positions are built from these three vectors.
        vect_Latt_a.X = (PP(4).X - PP(1).X) / 2
        vect_Latt_a.Y = (PP(4).Y - PP(1).Y) / 2
        vect_Latt_a.Z = (PP(4).Z - PP(1).Z) / 2
        vect_Latt_b.X = (PP(2).X - PP(5).X) / 2
        vect_Latt_b.Y = (PP(2).Y - PP(5).Y) / 2
        vect_Latt_b.Z = (PP(2).Z - PP(5).Z) / 2
        vect_Latt_c.X = PP(6).X - PP(0).X
        vect_Latt_c.Y = PP(6).Y - PP(0).Y
        vect_Latt_c.Z = PP(6).Z - PP(0).Z
        ' Atoms_Selected holds 1-based periodic-table numbers, hence the -1 when indexing
        ' les_atomes.
        For i = 0 To la_phase_courante.NbAtome - 1
            ' Size scales with atomic radius relative to 120: radius 120 draws at the spin-box
            ' value, 180 at 1.5 times it. An element with no positive radius gets the spin-box
            ' value.
            If Tableau_periodique.les_atomes(Atoms_Selected(i) - 1).Atomic_Radius > 0 Then Atom_dist = NUD_Taille_Atome.Value * Tableau_periodique.les_atomes(Atoms_Selected(i) - 1).Atomic_Radius / 120 Else Atom_dist = NUD_Taille_Atome.Value
            ' Each Wyckoff position j of atom i is drawn. Its three images and the boundary copies
            ' below all share the same radius, quality and colour.
            For j = 0 To la_phase_courante.wyckoff_multi(i) - 1
                Dim X1(8) As Single
                With la_phase_courante
                    ' A coordinate in [-1, 0) is moved into [0, 1): -0.25 becomes 0.75. The result
                    ' is stored back into the shared arrays, so later readers see the wrapped
                    ' value.
                    If Atom_Coord_X(i, j) < 0 Then Atom_Coord_X(i, j) += 1
                    If Atom_Coord_Y(i, j) < 0 Then Atom_Coord_Y(i, j) += 1
                    If Atom_Coord_Z(i, j) < 0 Then Atom_Coord_Z(i, j) += 1

                    ' Alpha is (1 - transparency) * 255, so a transparency of 0.4 gives 153 and 0
                    ' gives fully opaque 255. R, G and B are kept.
                    .atome_couleur(i) = System.Drawing.Color.FromArgb(CInt((1 - NUD_Atom_Transparency.Value) * 255), CInt(.atome_couleur(i).R), CInt(.atome_couleur(i).G), CInt(.atome_couleur(i).B))
                    ' Fractional to Cartesian: x*a + y*b + z*c. Only the Y component is offset by
                    ' PP(0).Y; X and Z start from zero.
                    X1(0) = Atom_Coord_X(i, j) * vect_Latt_a.X + Atom_Coord_Y(i, j) * vect_Latt_b.X + Atom_Coord_Z(i, j) * vect_Latt_c.X
                    X1(1) = Atom_Coord_X(i, j) * vect_Latt_a.Y + Atom_Coord_Y(i, j) * vect_Latt_b.Y + Atom_Coord_Z(i, j) * vect_Latt_c.Y + PP(0).Y
                    X1(2) = Atom_Coord_X(i, j) * vect_Latt_a.Z + Atom_Coord_Y(i, j) * vect_Latt_b.Z + Atom_Coord_Z(i, j) * vect_Latt_c.Z
                    atomes.Children.Add(sphere(X1(0), X1(1), X1(2), Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    ' Second image: a is replaced by b and b by -a-b. This is the threefold
                    ' rotation about c when a and b have equal length at 120 degrees.
                    X1(3) = Atom_Coord_X(i, j) * vect_Latt_b.X + Atom_Coord_Y(i, j) * (-vect_Latt_a.X - vect_Latt_b.X) + Atom_Coord_Z(i, j) * vect_Latt_c.X
                    X1(4) = Atom_Coord_X(i, j) * vect_Latt_b.Y + Atom_Coord_Y(i, j) * (-vect_Latt_a.Y - vect_Latt_b.Y) + Atom_Coord_Z(i, j) * vect_Latt_c.Y + PP(0).Y
                    X1(5) = Atom_Coord_X(i, j) * vect_Latt_b.Z + Atom_Coord_Y(i, j) * (-vect_Latt_a.Z - vect_Latt_b.Z) + Atom_Coord_Z(i, j) * vect_Latt_c.Z
                    atomes.Children.Add(sphere(X1(3), X1(4), X1(5), Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    ' Third image: the same substitution applied twice, so a becomes -a-b and b
                    ' becomes a.
                    X1(6) = Atom_Coord_X(i, j) * (-vect_Latt_a.X - vect_Latt_b.X) + Atom_Coord_Y(i, j) * vect_Latt_a.X + Atom_Coord_Z(i, j) * vect_Latt_c.X
                    X1(7) = Atom_Coord_X(i, j) * (-vect_Latt_a.Y - vect_Latt_b.Y) + Atom_Coord_Y(i, j) * vect_Latt_a.Y + Atom_Coord_Z(i, j) * vect_Latt_c.Y + PP(0).Y
                    X1(8) = Atom_Coord_X(i, j) * (-vect_Latt_a.Z - vect_Latt_b.Z) + Atom_Coord_Y(i, j) * vect_Latt_a.Z + Atom_Coord_Z(i, j) * vect_Latt_c.Z
                    atomes.Children.Add(sphere(X1(6), X1(7), X1(8), Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))

                    ' Atoms on the x = 0 face, within 0.001, are also drawn one a-vector either
                    ' side. The shifts are added to the already rotated images rather than rotated
                    ' themselves.
                    If Atom_Coord_X(i, j) < 0.001 Then
                        atomes.Children.Add(sphere(X1(0) + vect_Latt_a.X, X1(1) + vect_Latt_a.Y, X1(2) + vect_Latt_a.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(3) + vect_Latt_a.X, X1(4) + vect_Latt_a.Y, X1(5) + vect_Latt_a.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(6) + vect_Latt_a.X, X1(7) + vect_Latt_a.Y, X1(8) + vect_Latt_a.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(0) - vect_Latt_a.X, X1(1) - vect_Latt_a.Y, X1(2) - vect_Latt_a.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(3) - vect_Latt_a.X, X1(4) - vect_Latt_a.Y, X1(5) - vect_Latt_a.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(6) - vect_Latt_a.X, X1(7) - vect_Latt_a.Y, X1(8) - vect_Latt_a.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If
                    ' Same treatment for the y = 0 face, shifting the three images by plus and
                    ' minus b.
                    If Atom_Coord_Y(i, j) < 0.001 Then
                        atomes.Children.Add(sphere(X1(0) + vect_Latt_b.X, X1(1) + vect_Latt_b.Y, X1(2) + vect_Latt_b.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(3) + vect_Latt_b.X, X1(4) + vect_Latt_b.Y, X1(5) + vect_Latt_b.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(6) + vect_Latt_b.X, X1(7) + vect_Latt_b.Y, X1(8) + vect_Latt_b.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(0) - vect_Latt_b.X, X1(1) - vect_Latt_b.Y, X1(2) - vect_Latt_b.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(3) - vect_Latt_b.X, X1(4) - vect_Latt_b.Y, X1(5) - vect_Latt_b.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(6) - vect_Latt_b.X, X1(7) - vect_Latt_b.Y, X1(8) - vect_Latt_b.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If
                    ' For z = 0 only the +c copy is added, which places the atom on the top face.
                    If Atom_Coord_Z(i, j) < 0.001 Then
                        atomes.Children.Add(sphere(X1(0) + vect_Latt_c.X, X1(1) + vect_Latt_c.Y, X1(2) + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(3) + vect_Latt_c.X, X1(4) + vect_Latt_c.Y, X1(5) + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(6) + vect_Latt_c.X, X1(7) + vect_Latt_c.Y, X1(8) + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If
                    ' Atoms on the x = 0 and y = 0 edge get copies shifted by +(a+b) and -(a+b).
                    ' The a-b combinations are not produced.
                    If Atom_Coord_X(i, j) < 0.001 And Atom_Coord_Y(i, j) < 0.001 Then
                        atomes.Children.Add(sphere(X1(0) + vect_Latt_a.X + vect_Latt_b.X, X1(1) + vect_Latt_a.Y + vect_Latt_b.Y, X1(2) + vect_Latt_a.Z + vect_Latt_b.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(3) + vect_Latt_a.X + vect_Latt_b.X, X1(4) + vect_Latt_a.Y + vect_Latt_b.Y, X1(5) + vect_Latt_a.Z + vect_Latt_b.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(6) + vect_Latt_a.X + vect_Latt_b.X, X1(7) + vect_Latt_a.Y + vect_Latt_b.Y, X1(8) + vect_Latt_a.Z + vect_Latt_b.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(0) - vect_Latt_a.X - vect_Latt_b.X, X1(1) - vect_Latt_a.Y - vect_Latt_b.Y, X1(2) - vect_Latt_a.Z - vect_Latt_b.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(3) - vect_Latt_a.X - vect_Latt_b.X, X1(4) - vect_Latt_a.Y - vect_Latt_b.Y, X1(5) - vect_Latt_a.Z - vect_Latt_b.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(6) - vect_Latt_a.X - vect_Latt_b.X, X1(7) - vect_Latt_a.Y - vect_Latt_b.Y, X1(8) - vect_Latt_a.Z - vect_Latt_b.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If
                    ' For y = 0 and z = 0, both copies are lifted by +c and shifted by +b or -b.
                    If Atom_Coord_Y(i, j) < 0.001 And Atom_Coord_Z(i, j) < 0.001 Then
                        atomes.Children.Add(sphere(X1(0) + vect_Latt_b.X + vect_Latt_c.X, X1(1) + vect_Latt_b.Y + vect_Latt_c.Y, X1(2) + vect_Latt_b.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(3) + vect_Latt_b.X + vect_Latt_c.X, X1(4) + vect_Latt_b.Y + vect_Latt_c.Y, X1(5) + vect_Latt_b.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(6) + vect_Latt_b.X + vect_Latt_c.X, X1(7) + vect_Latt_b.Y + vect_Latt_c.Y, X1(8) + vect_Latt_b.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(0) - vect_Latt_b.X + vect_Latt_c.X, X1(1) - vect_Latt_b.Y + vect_Latt_c.Y, X1(2) - vect_Latt_b.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(3) - vect_Latt_b.X + vect_Latt_c.X, X1(4) - vect_Latt_b.Y + vect_Latt_c.Y, X1(5) - vect_Latt_b.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(6) - vect_Latt_b.X + vect_Latt_c.X, X1(7) - vect_Latt_b.Y + vect_Latt_c.Y, X1(8) - vect_Latt_b.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If
                    ' For x = 0 and z = 0, both copies are lifted by +c and shifted by +a or -a.
                    If Atom_Coord_X(i, j) < 0.001 And Atom_Coord_Z(i, j) < 0.001 Then
                        atomes.Children.Add(sphere(X1(0) + vect_Latt_a.X + vect_Latt_c.X, X1(1) + vect_Latt_a.Y + vect_Latt_c.Y, X1(2) + vect_Latt_a.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(3) + vect_Latt_a.X + vect_Latt_c.X, X1(4) + vect_Latt_a.Y + vect_Latt_c.Y, X1(5) + vect_Latt_a.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(6) + vect_Latt_a.X + vect_Latt_c.X, X1(7) + vect_Latt_a.Y + vect_Latt_c.Y, X1(8) + vect_Latt_a.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(0) - vect_Latt_a.X + vect_Latt_c.X, X1(1) - vect_Latt_a.Y + vect_Latt_c.Y, X1(2) - vect_Latt_a.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(3) - vect_Latt_a.X + vect_Latt_c.X, X1(4) - vect_Latt_a.Y + vect_Latt_c.Y, X1(5) - vect_Latt_a.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(6) - vect_Latt_a.X + vect_Latt_c.X, X1(7) - vect_Latt_a.Y + vect_Latt_c.Y, X1(8) - vect_Latt_a.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If
                    ' Only an atom at the origin reaches this block. It then yields 3 + 6 + 6 + 3
                    ' + 6 + 6 + 6 + 6 = 42 spheres, and the three images of the origin coincide at
                    ' each shift.
                    If Atom_Coord_X(i, j) < 0.001 And Atom_Coord_Y(i, j) < 0.001 And Atom_Coord_Z(i, j) < 0.001 Then
                        atomes.Children.Add(sphere(X1(0) + vect_Latt_a.X + vect_Latt_b.X + vect_Latt_c.X, X1(1) + vect_Latt_a.Y + vect_Latt_b.Y + vect_Latt_c.Y, X1(2) + vect_Latt_a.Z + vect_Latt_b.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(3) + vect_Latt_a.X + vect_Latt_b.X + vect_Latt_c.X, X1(4) + vect_Latt_a.Y + vect_Latt_b.Y + vect_Latt_c.Y, X1(5) + vect_Latt_a.Z + vect_Latt_b.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(6) + vect_Latt_a.X + vect_Latt_b.X + vect_Latt_c.X, X1(7) + vect_Latt_a.Y + vect_Latt_b.Y + vect_Latt_c.Y, X1(8) + vect_Latt_a.Z + vect_Latt_b.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(0) - vect_Latt_a.X - vect_Latt_b.X + vect_Latt_c.X, X1(1) - vect_Latt_a.Y - vect_Latt_b.Y + vect_Latt_c.Y, X1(2) - vect_Latt_a.Z - vect_Latt_b.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(3) - vect_Latt_a.X - vect_Latt_b.X + vect_Latt_c.X, X1(4) - vect_Latt_a.Y - vect_Latt_b.Y + vect_Latt_c.Y, X1(5) - vect_Latt_a.Z - vect_Latt_b.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(X1(6) - vect_Latt_a.X - vect_Latt_b.X + vect_Latt_c.X, X1(7) - vect_Latt_a.Y - vect_Latt_b.Y + vect_Latt_c.Y, X1(8) - vect_Latt_a.Z - vect_Latt_b.Z + vect_Latt_c.Z, Atom_dist, s1, s2, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If
                End With
            Next
        Next
        ' A fresh rotation about Z at angle 0 leaves the atoms where they were placed and replaces
        ' any earlier transform on atomes. Keeping the rotation objects in form fields lets their
        ' Angle be changed afterwards.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1) : myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        atomes.Transform = myRotateTransform3D
    End Sub
    ''' <summary>
    ''' Chooses the drawing size of the cell edges from the lattice parameters, scaled so the cell
    ''' fits relative to X_tole, and calls the matching init routine with the colour in lacouleur.
    ''' The string match on SystemCrist decides which branch runs.
    ''' </summary>
    Public Sub titi()
        Dim a, b, c, d As Single
        Select Case la_phase_courante.SystemCrist
            Case "Hexagonal"
                ' With the multiple-cell box checked, a is fixed at a quarter of X_tole and c
                ' keeps its ratio to a. For example, X_tole 400, a 3 and c 5 give b = 100 and d of
                ' about 166.7.
                If CB_Maille_Multiple.Checked = True Then
                    b = X_tole / 4
                    d = la_phase_courante.latt_c / la_phase_courante.latt_a * b
                    init_hexa(b, d, lacouleur)
                Else
                    ' Otherwise the longest axis is scaled to X_tole / 1.5 and the others keep
                    ' their proportions. For example, X_tole 300, a = b = 4 and c = 6 give b = c =
                    ' 133.3 and d = 200. The result is drawn with init_tric instead of init_hexa.
                    a = Math.Max(la_phase_courante.latt_a, la_phase_courante.Latt_b)
                    a = Math.Max(a, la_phase_courante.latt_c)
                    b = X_tole / (a) * la_phase_courante.latt_a / 1.5
                    c = X_tole / (a) * la_phase_courante.Latt_b / 1.5
                    d = X_tole / (a) * la_phase_courante.latt_c / 1.5
                    init_tric(b, c, d, lacouleur)
                End If
            ' Same proportional scaling, but the longest axis is first enlarged by 1.25, so it
            ' maps to X_tole / 1.875. For example, X_tole 300, a = b = 5 and c = 10 give b = c =
            ' 80 and d = 160.
            Case "Triclinic", "Cubic", "Orthorhombic", "Tetragonal", "Monoclinic", "Trigonal"
                a = Math.Max(la_phase_courante.latt_a, la_phase_courante.Latt_b)
                a = Math.Max(a, la_phase_courante.latt_c)
                a = a * 1.25
                b = X_tole / (a) * la_phase_courante.latt_a / 1.5
                c = X_tole / (a) * la_phase_courante.Latt_b / 1.5
                d = X_tole / (a) * la_phase_courante.latt_c / 1.5
                init_tric(b, c, d, lacouleur)
            ' Any other SystemCrist value, including a differently spelt one, only shows a
            ' message, and no init routine is called.
            Case Else
                MsgBox("Unknown crystal symmetry: " & la_phase_courante.SystemCrist)
        End Select
    End Sub

End Class
