' Builds the atom spheres for a cell whose corners are held in PP, and prepares the face colour
' and cell size for two separate face sets. trace_atomes_Hexa2 turns each stored fractional atom
' position into scene coordinates using basis vectors taken from PP. It also adds two copies under
' a cyclic swap of the in-plane axes, plus translated copies for atoms whose coordinates are near
' zero, and puts every sphere into the atomes2 group. titi and titi2 follow one pattern: they
' build lacouleur from the face-transparency spinner and a colour button, scale the lattice
' constants of la_phase_courante to the X_tole drawing size, and hand the result to a hexagonal or
' general cell builder. All three read shared module state (PP, the Atom_Coord arrays,
' la_phase_courante, form controls), so PP and the coordinate arrays must be filled before
' trace_atomes_Hexa2 runs.
Imports System.Windows.Controls

Imports System.Windows
Imports System.Windows.Media.Imaging
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Media.Effects

Partial Module Module_Education_3Dview

    ''' <summary>
    ''' Each call appends spheres to atomes2 and never clears it. It also writes wrapped coordinates
    ''' back into Atom_Coord_X/Y/Z and new colours into la_phase_courante.atome_couleur.
    ''' </summary>
    Sub trace_atomes_Hexa2()
        Dim A As Single, B As Single, C As Single, Ti2 As Single, Ti3 As Single
        Dim VectX As System.Windows.Media.Media3D.Point3D
        Dim VectY As System.Windows.Media.Media3D.Point3D
        Dim VectZ As System.Windows.Media.Media3D.Point3D
        Dim tmp As Single = Math.Min(la_phase_courante.latt_a, la_phase_courante.Latt_b)
        tmp = Math.Min(tmp, la_phase_courante.latt_c)

        Dim Rayon As Single = Convert.ToSingle(X_tole / tmp * la_phase_courante.latt_a / 1.5)
        Rayon /= 10
        ' The spinner value is only the starting size; the atom loop recomputes it for each atom.
        Rayon = Convert.ToSingle(module_education.NUD_Taille_Atome.Value)

        ' These defaults stay in force when the quality list holds none of the three names below,
        ' including when nothing is selected.
        Ti2 = 10
        Ti3 = 15
        ' Each quality step raises both counts handed to sphere for every atom: 10/15, then 15/20,
        ' then 30/60. Every copy drawn below uses the same pair.
        Select Case Module_Education.CmB_Draw_Quality.SelectedItem
            Case "Low"
                Ti2 = 10
                Ti3 = 15
            Case "Medium" 'ancienne version
                Ti2 = 15
                Ti3 = 20
            Case "High"
                Ti2 = 30
                Ti3 = 60
        End Select

        ' VectX and VectY are half of the PP(1)→PP(4) and PP(5)→PP(2) spans, while VectZ is the
        ' full PP(0)→PP(6) span. Together they act as the cell basis, so a fractional coordinate
        ' of 1 moves one whole vector.
        VectX.X = (PP(4).X - PP(1).X) / 2
        VectX.Y = (PP(4).Y - PP(1).Y) / 2
        VectX.Z = (PP(4).Z - PP(1).Z) / 2

        VectY.X = (PP(2).X - PP(5).X) / 2
        VectY.Y = (PP(2).Y - PP(5).Y) / 2
        VectY.Z = (PP(2).Z - PP(5).Z) / 2

        VectZ.X = PP(6).X - PP(0).X
        VectZ.Y = PP(6).Y - PP(0).Y
        VectZ.Z = PP(6).Z - PP(0).Z

        ' Atoms_Selected(i) must be a valid 1-based index for each i below NbAtome.
        ' wyckoff_multi(i) gives how many positions atom i has in the coordinate arrays.
        For i As Integer = 0 To la_phase_courante.NbAtome - 1
            ' Atoms_Selected holds 1-based indices into les_atomes. The sphere size is the spinner
            ' value scaled by atomic radius / 120: radius 120 gives exactly the spinner size,
            ' radius 60 half of it. A radius of zero or less gives the plain spinner size.
            If CDbl(Tableau_periodique.les_atomes(Atoms_Selected(i) - 1).Atomic_Radius) > 0 Then
                Rayon = Convert.ToDouble(module_education.NUD_Taille_Atome.Value) * CDbl(Tableau_periodique.les_atomes(Atoms_Selected(i) - 1).Atomic_Radius) / 120
            Else
                Rayon = Convert.ToSingle(module_education.NUD_Taille_Atome.Value)
            End If
            ' A multiplicity of zero draws nothing for that atom, although its radius was still
            ' computed.
            For j As Integer = 0 To la_phase_courante.wyckoff_multi(i) - 1
                ' Holds three scene points as x,y,z triples: 0-2 for the direct position, and 3-5
                ' and 6-8 for the two swapped-axis copies.
                Dim Atome_x(8) As Single
                With la_phase_courante
                    ' Adds 1 once and writes the result back into the shared arrays, so -0.25
                    ' becomes 0.75 here and for later readers, while a value below -1 stays
                    ' negative. After the wrap, the < 0.001 tests below pick out coordinates at or
                    ' just above zero.
                    If Atom_Coord_X(i, j) < 0 Then Atom_Coord_X(i, j) += 1
                    If Atom_Coord_Y(i, j) < 0 Then Atom_Coord_Y(i, j) += 1
                    If Atom_Coord_Z(i, j) < 0 Then Atom_Coord_Z(i, j) += 1
                    ' Replaces the alpha of the stored colour on every pass and keeps R, G and B.
                    ' A transparency of 0.25 gives CInt(0.75 * 255) = 191; a transparency above 1
                    ' gives a negative alpha and FromArgb throws.
                    .atome_couleur(i) = System.Drawing.Color.FromArgb(CInt((1 - module_education.NUD_Atom_Transparency.Value) * 255), .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B)

                    ' The direct position is x*VectX + y*VectY + z*VectZ, with PP(0).Y added to
                    ' the Y component only. For example, (0.5, 0, 0) lands at half of VectX,
                    ' shifted in Y by PP(0).Y.
                    Atome_x(0) = Atom_Coord_X(i, j) * VectX.X + Atom_Coord_Y(i, j) * VectY.X + Atom_Coord_Z(i, j) * VectZ.X
                    Atome_x(1) = Atom_Coord_X(i, j) * VectX.Y + Atom_Coord_Y(i, j) * VectY.Y + Atom_Coord_Z(i, j) * VectZ.Y + PP(0).Y
                    Atome_x(2) = Atom_Coord_X(i, j) * VectX.Z + Atom_Coord_Y(i, j) * VectY.Z + Atom_Coord_Z(i, j) * VectZ.Z

                    ' A, R, G and B are read back from the colour just updated, so every sphere
                    ' carries the current transparency.
                    atomes2.Children.Add(sphere(Atome_x(0), Atome_x(1), Atome_x(2), Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    ' The second copy uses VectY as its first axis and -VectX-VectY as its second.
                    ' That map sends VectX to VectY and VectY to -VectX-VectY. Applied twice it
                    ' yields the third copy's axes (-VectX-VectY, VectX), and applied three times
                    ' it returns to VectX and VectY, so the three positions form one closed cycle
                    ' with the VectZ part unchanged.
                    Atome_x(3) = Atom_Coord_X(i, j) * VectY.X + Atom_Coord_Y(i, j) * (-VectX.X - VectY.X) + Atom_Coord_Z(i, j) * VectZ.X
                    Atome_x(4) = Atom_Coord_X(i, j) * VectY.Y + Atom_Coord_Y(i, j) * (-VectX.Y - VectY.Y) + Atom_Coord_Z(i, j) * VectZ.Y + PP(0).Y
                    Atome_x(5) = Atom_Coord_X(i, j) * VectY.Z + Atom_Coord_Y(i, j) * (-VectX.Z - VectY.Z) + Atom_Coord_Z(i, j) * VectZ.Z
                    atomes2.Children.Add(sphere(Atome_x(3), Atome_x(4), Atome_x(5), Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    Atome_x(6) = Atom_Coord_X(i, j) * (-VectX.X - VectY.X) + Atom_Coord_Y(i, j) * VectX.X + Atom_Coord_Z(i, j) * VectZ.X
                    Atome_x(7) = Atom_Coord_X(i, j) * (-VectX.Y - VectY.Y) + Atom_Coord_Y(i, j) * VectX.Y + Atom_Coord_Z(i, j) * VectZ.Y + PP(0).Y
                    Atome_x(8) = Atom_Coord_X(i, j) * (-VectX.Z - VectY.Z) + Atom_Coord_Y(i, j) * VectX.Z + Atom_Coord_Z(i, j) * VectZ.Z
                    atomes2.Children.Add(sphere(Atome_x(6), Atome_x(7), Atome_x(8), Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))

                    ' An atom with x near zero is also drawn with each of its three positions
                    ' shifted by +VectX and by -VectX, six spheres in all. The 0.001 threshold
                    ' also catches tiny rounding values that are not exactly zero.
                    If Atom_Coord_X(i, j) < 0.001 Then
                        atomes2.Children.Add(sphere(Atome_x(0) + VectX.X, Atome_x(1) + VectX.Y, Atome_x(2) + VectX.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(3) + VectX.X, Atome_x(4) + VectX.Y, Atome_x(5) + VectX.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(6) + VectX.X, Atome_x(7) + VectX.Y, Atome_x(8) + VectX.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(0) - VectX.X, Atome_x(1) - VectX.Y, Atome_x(2) - VectX.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(3) - VectX.X, Atome_x(4) - VectX.Y, Atome_x(5) - VectX.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(6) - VectX.X, Atome_x(7) - VectX.Y, Atome_x(8) - VectX.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If

                    ' Same rule for y near zero, shifting each position by ±VectY.
                    If Atom_Coord_Y(i, j) < 0.001 Then
                        atomes2.Children.Add(sphere(Atome_x(0) + VectY.X, Atome_x(1) + VectY.Y, Atome_x(2) + VectY.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(3) + VectY.X, Atome_x(4) + VectY.Y, Atome_x(5) + VectY.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(6) + VectY.X, Atome_x(7) + VectY.Y, Atome_x(8) + VectY.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(0) - VectY.X, Atome_x(1) - VectY.Y, Atome_x(2) - VectY.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(3) - VectY.X, Atome_x(4) - VectY.Y, Atome_x(5) - VectY.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(6) - VectY.X, Atome_x(7) - VectY.Y, Atome_x(8) - VectY.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If

                    ' Along z only +VectZ is added, three spheres, so a z = 0 atom is repeated on
                    ' one side only.
                    If Atom_Coord_Z(i, j) < 0.001 Then
                        atomes2.Children.Add(sphere(Atome_x(0) + VectZ.X, Atome_x(1) + VectZ.Y, Atome_x(2) + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(3) + VectZ.X, Atome_x(4) + VectZ.Y, Atome_x(5) + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(6) + VectZ.X, Atome_x(7) + VectZ.Y, Atome_x(8) + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If

                    ' These diagonal copies come on top of the single-axis ones above. An atom at
                    ' (0, 0, 0.5) gives 3 direct + 6 (x) + 6 (y) + 6 (xy) = 21 spheres.
                    If Atom_Coord_X(i, j) < 0.001 And Atom_Coord_Y(i, j) < 0.001 Then
                        atomes2.Children.Add(sphere(Atome_x(0) + VectX.X + VectY.X, Atome_x(1) + VectX.Y + VectY.Y, Atome_x(2) + VectX.Z + VectY.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(3) + VectX.X + VectY.X, Atome_x(4) + VectX.Y + VectY.Y, Atome_x(5) + VectX.Z + VectY.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(6) + VectX.X + VectY.X, Atome_x(7) + VectX.Y + VectY.Y, Atome_x(8) + VectX.Z + VectY.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(0) - VectX.X - VectY.X, Atome_x(1) - VectX.Y - VectY.Y, Atome_x(2) - VectX.Z - VectY.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(3) - VectX.X - VectY.X, Atome_x(4) - VectX.Y - VectY.Y, Atome_x(5) - VectX.Z - VectY.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(6) - VectX.X - VectY.X, Atome_x(7) - VectX.Y - VectY.Y, Atome_x(8) - VectX.Z - VectY.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If

                    ' The VectY shift goes both ways but VectZ is only added, which gives six
                    ' spheres.
                    If Atom_Coord_Y(i, j) < 0.001 And Atom_Coord_Z(i, j) < 0.001 Then
                        atomes2.Children.Add(sphere(Atome_x(0) + VectY.X + VectZ.X, Atome_x(1) + VectY.Y + VectZ.Y, Atome_x(2) + VectY.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(3) + VectY.X + VectZ.X, Atome_x(4) + VectY.Y + VectZ.Y, Atome_x(5) + VectY.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(6) + VectY.X + VectZ.X, Atome_x(7) + VectY.Y + VectZ.Y, Atome_x(8) + VectY.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(0) - VectY.X + VectZ.X, Atome_x(1) - VectY.Y + VectZ.Y, Atome_x(2) - VectY.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(3) - VectY.X + VectZ.X, Atome_x(4) - VectY.Y + VectZ.Y, Atome_x(5) - VectY.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(6) - VectY.X + VectZ.X, Atome_x(7) - VectY.Y + VectZ.Y, Atome_x(8) - VectY.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If

                    ' Same pattern for x and z: ±VectX combined with +VectZ.
                    If Atom_Coord_X(i, j) < 0.001 And Atom_Coord_Z(i, j) < 0.001 Then
                        atomes2.Children.Add(sphere(Atome_x(0) + VectX.X + VectZ.X, Atome_x(1) + VectX.Y + VectZ.Y, Atome_x(2) + VectX.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(3) + VectX.X + VectZ.X, Atome_x(4) + VectX.Y + VectZ.Y, Atome_x(5) + VectX.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(6) + VectX.X + VectZ.X, Atome_x(7) + VectX.Y + VectZ.Y, Atome_x(8) + VectX.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(0) - VectX.X + VectZ.X, Atome_x(1) - VectX.Y + VectZ.Y, Atome_x(2) - VectX.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(3) - VectX.X + VectZ.X, Atome_x(4) - VectX.Y + VectZ.Y, Atome_x(5) - VectX.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(6) - VectX.X + VectZ.X, Atome_x(7) - VectX.Y + VectZ.Y, Atome_x(8) - VectX.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If

                    ' Counting every block, an atom at (0, 0, 0) yields 3 + 6 + 6 + 3 + 6 + 6 + 6
                    ' + 6 = 42 spheres. Nothing here checks whether two of them coincide.
                    If Atom_Coord_X(i, j) < 0.001 And Atom_Coord_Y(i, j) < 0.001 And Atom_Coord_Z(i, j) < 0.001 Then
                        atomes2.Children.Add(sphere(Atome_x(0) + VectX.X + VectY.X + VectZ.X, Atome_x(1) + VectX.Y + VectY.Y + VectZ.Y, Atome_x(2) + VectX.Z + VectY.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(3) + VectX.X + VectY.X + VectZ.X, Atome_x(4) + VectX.Y + VectY.Y + VectZ.Y, Atome_x(5) + VectX.Z + VectY.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(6) + VectX.X + VectY.X + VectZ.X, Atome_x(7) + VectX.Y + VectY.Y + VectZ.Y, Atome_x(8) + VectX.Z + VectY.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(0) - VectX.X - VectY.X + VectZ.X, Atome_x(1) - VectX.Y - VectY.Y + VectZ.Y, Atome_x(2) - VectX.Z - VectY.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(3) - VectX.X - VectY.X + VectZ.X, Atome_x(4) - VectX.Y - VectY.Y + VectZ.Y, Atome_x(5) - VectX.Z - VectY.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes2.Children.Add(sphere(Atome_x(6) - VectX.X - VectY.X + VectZ.X, Atome_x(7) - VectX.Y - VectY.Y + VectZ.Y, Atome_x(8) - VectX.Z - VectY.Z + VectZ.Z, Rayon, Ti2, Ti3, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If

                End With
            Next
        Next

        ' Rebuilds the transform with angle 0 about the Z axis, so atomes2 starts unrotated.
        ' Because the rotation objects are kept in module fields, changing
        ' myAxisAngleRotation3d_2.Angle later turns the whole group without rebuilding the
        ' spheres.
        myRotateTransform3D_2 = New System.Windows.Media.Media3D.RotateTransform3D
        myAxisAngleRotation3d_2 = New System.Windows.Media.Media3D.AxisAngleRotation3D
        myAxisAngleRotation3d_2.Axis = New System.Windows.Media.Media3D.Vector3D(0, 0, 1)
        myAxisAngleRotation3d_2.Angle = 0
        myRotateTransform3D_2.Rotation = myAxisAngleRotation3d_2
        atomes2.Transform = myRotateTransform3D_2
    End Sub




    ''' <summary>
    ''' Sets the colour for the first face set and picks a cell builder by crystal system; the
    ''' builder receives the scaled sizes and lacouleur.
    ''' </summary>
    Sub titi()
        ' The spinner is read as a value from 0 to 1: 0 gives alpha 255 and 0.4 gives 153. Values
        ' outside 0 to 1 make the Byte conversion overflow.
        Dim Trans As Byte = CType(CInt((1 - TORVATRO.Module_Education.NUD_faces_transparency.Value) * 255), Byte)
        Dim Max_Latt As Single, A As Single, B As Single, C As Single, Alpha As Single
        ' lacouleur is a module field, so each call of titi or titi2 overwrites the colour left by
        ' the other.
        lacouleur = System.Windows.Media.Color.FromArgb(Trans, Module_Education.btn_color_face_or1.BackColor.R, Module_Education.btn_color_face_or1.BackColor.G, Module_Education.btn_color_face_or1.BackColor.B)
        Select Case la_phase_courante.SystemCrist
            Case "Hexagonal"
                ' With the multiple-cell option, the hexagonal builder gets a fixed base X_tole /
                ' 4 and a height that keeps c/a. For example, c/a = 1.6 and X_tole = 400 give A =
                ' 100 and Alpha = 160. Latt_b is not read on this path.
                If Module_Education.CB_Maille_Multiple.Checked Then
                    A = X_tole / 4
                    Alpha = la_phase_courante.latt_c / la_phase_courante.latt_a * A
                    init_hexa(A, Alpha, lacouleur)
                Else
                    ' Without the option, the general builder gets edges scaled so the longest
                    ' becomes X_tole / 1.5. With a = b = 3, c = 6 and X_tole = 300, that gives A =
                    ' B = 100 and C = 200.
                    Max_Latt = Math.Max(la_phase_courante.latt_a, la_phase_courante.Latt_b)
                    Max_Latt = Math.Max(Max_Latt, la_phase_courante.latt_c)
                    A = X_tole / Max_Latt * la_phase_courante.latt_a / 1.5
                    B = X_tole / Max_Latt * la_phase_courante.Latt_b / 1.5
                    C = X_tole / Max_Latt * la_phase_courante.latt_c / 1.5
                    init_tric(A, B, C, lacouleur)

                End If

            Case "Triclinic", "Cubic", "Orthorhombic", "Tetragonal", "Monoclinic", "Trigonal"
                Max_Latt = Math.Max(la_phase_courante.latt_a, la_phase_courante.Latt_b)
                Max_Latt = Math.Max(Max_Latt, la_phase_courante.latt_c)
                ' The extra 1.25 factor makes these systems smaller than the single hexagonal
                ' cell: the longest edge becomes X_tole / 1.875, for example 160 when X_tole =
                ' 300. No cell angles are passed, only the three edge lengths.
                Max_Latt *= 1.25
                A = X_tole / Max_Latt * la_phase_courante.latt_a / 1.5
                B = X_tole / Max_Latt * la_phase_courante.Latt_b / 1.5
                C = X_tole / Max_Latt * la_phase_courante.latt_c / 1.5
                init_tric(A, B, C, lacouleur)

            ' Any other system name only shows a message; no builder is called, and lacouleur
            ' keeps the colour just set.
            Case Else
                MsgBox("Unknown crystal symmetry: " & la_phase_courante.SystemCrist)

        End Select
    End Sub

    ''' <summary>
    ''' Same dispatch as titi, but for the second face set: it reads btn_color_face_or2 and calls
    ''' init_hexa_2 or init_tric_2 with identical scaling. A change to either sizing rule has to be
    ''' made in both routines.
    ''' </summary>
    Sub titi2()
        ' Same 0 to 1 rule as in titi; both face sets share this one transparency spinner.
        Dim Trans As Byte = CType(CInt((1 - TORVATRO.Module_Education.NUD_faces_transparency.Value) * 255), Byte)
        Dim Max_Latt As Single, A As Single, B As Single, C As Single, Alpha As Single
        lacouleur = System.Windows.Media.Color.FromArgb(Trans, Module_Education.btn_color_face_or2.BackColor.R, Module_Education.btn_color_face_or2.BackColor.G, Module_Education.btn_color_face_or2.BackColor.B)
        Select Case la_phase_courante.SystemCrist
            Case "Hexagonal"
                If Module_Education.CB_Maille_Multiple.Checked Then
                    A = X_tole / 4
                    Alpha = la_phase_courante.latt_c / la_phase_courante.latt_a * A
                    init_hexa_2(A, Alpha, lacouleur)
                Else
                    Max_Latt = Math.Max(la_phase_courante.latt_a, la_phase_courante.Latt_b)
                    Max_Latt = Math.Max(Max_Latt, la_phase_courante.latt_c)
                    A = X_tole / Max_Latt * la_phase_courante.latt_a / 1.5
                    B = X_tole / Max_Latt * la_phase_courante.Latt_b / 1.5
                    C = X_tole / Max_Latt * la_phase_courante.latt_c / 1.5
                    init_tric_2(A, B, C, lacouleur)
                End If

            Case "Triclinic", "Cubic", "Orthorhombic", "Tetragonal", "Monoclinic", "Trigonal"
                Max_Latt = Math.Max(la_phase_courante.latt_a, la_phase_courante.Latt_b)
                Max_Latt = Math.Max(Max_Latt, la_phase_courante.latt_c)
                ' As in titi, only the non-hexagonal systems get the 1.25 reduction.
                Max_Latt *= 1.25
                A = X_tole / Max_Latt * la_phase_courante.latt_a / 1.5
                B = X_tole / Max_Latt * la_phase_courante.Latt_b / 1.5
                C = X_tole / Max_Latt * la_phase_courante.latt_c / 1.5
                init_tric_2(A, B, C, lacouleur)

            Case Else
                MsgBox("Unknown crystal symmetry: " & la_phase_courante.SystemCrist)

        End Select

    End Sub


End Module
