' Draws the atoms of the current crystal phase as 3D spheres inside a unit cell. Trace_Atomes
' picks a drawing routine from the crystal system. trace_atomes_Tric reads fractional coordinates
' from the Atom_Coord_X/Y/Z arrays, converts them to Cartesian points using the cell corners in
' PP, and adds spheres to the atomes group. Atoms that share a site with partial occupancy are
' drawn as sphere sectors whose angles are stacked so they do not overlap, and atoms lying on a
' face, edge or corner at 0 are repeated on the opposite side of the cell. Produit_Matrice_Vecteur
' is a separate matrix-times-vector helper.
Imports System.Windows.Threading
Imports NationalInstruments.DAQmx
Imports System.Windows.Media.Media3D
Imports NationalInstruments

Partial Public Class Lattice3D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Multiplies an N×M matrix by an M-vector by summing each row times the vector, and returns
    ''' the first three results as a point. N must be at least 3; any further rows are computed and
    ''' then dropped. For example, the 3×3 identity times (1,2,3) gives the point (1,2,3).
    ''' </summary>
    Private Function Produit_Matrice_Vecteur(ByVal Mat As Single(,), ByVal Vect As Single()) As Point3D  'm 3*N  N dimension du vecteur
        Dim i, N, M As Integer
        Dim S As Single
        Dim Res() As Single
        Dim R As Point3D

        N = Mat.GetLength(0)
        M = Mat.GetLength(1)

        If Not Vect.GetLength(0) = M Then
            MsgBox("Matrix * vector product not possible")
        End If

        ReDim Res(N - 1)

        For i = 0 To N - 1
            S = 0
            For j = 0 To M - 1
                S += Mat(i, j) * Vect(j)
            Next
            Res(i) = S
        Next
        R.X = Res(0)
        R.Y = Res(1)
        R.Z = Res(2)

        Return R
    End Function

    ''' <summary>
    ''' Hexagonal phases use trace_atomes_Hexa only when the multiple-cell box is checked. Every
    ''' other listed system uses the triclinic routine, and a system name that is not listed draws
    ''' nothing.
    ''' </summary>
    Sub Trace_Atomes()

        Select Case la_phase_courante.SystemCrist
            Case "Hexagonal"
                If CB_Maille_Multiple.Checked = True Then
                    trace_atomes_Hexa()
                Else
                    trace_atomes_Tric()
                End If
            Case "Triclinic", "Monoclinic", "Orthorhombic", "Tetragonal", "Cubic", "Trigonal"
                trace_atomes_Tric()
        End Select
    End Sub

    ''' <summary>
    ''' Builds one sphere, or sphere sector, per Wyckoff position of each atom, plus its periodic
    ''' images on the far faces. It then attaches a z-axis rotation to the whole group.
    ''' </summary>
    Sub trace_atomes_Tric()
        Dim Pos_Atom(2) As Single
        Dim X, Y, Z As Point3D
        Dim Pos_Atomes_Maille(2) As Single
        Dim rayon As Single
        Dim Begin_Angle(la_phase_courante.NbAtome - 1), End_Angle(la_phase_courante.NbAtome - 1) As Single
        Dim numero_atome As Integer
        Dim Map_atoms_Multiple(la_phase_courante.NbAtome - 1, la_phase_courante.NbAtome - 1) As Integer
        Dim quantite As Integer
        Dim atm, atm2, index_atm As Integer
        Dim occupancy_total As Integer
        Dim taille_atome, qualite As Single
        Dim Atomes_Occupation_Partielle() As Integer
        Dim LS As Single
        LS = Math.Min(la_phase_courante.latt_a, la_phase_courante.Latt_b)
        LS = Math.Min(LS, la_phase_courante.latt_c)
        rayon = X_tole / LS * la_phase_courante.latt_a / 1.5

        rayon = rayon / 10

        rayon = NUD_Taille_Atome.Value

        qualite = 10
        taille_atome = 15


        ' With no selection or an unlisted item, the Low values set just above stay in force. Both
        ' values are passed unchanged to every sphere call below.
        Select Case CmB_Draw_Quality.SelectedItem
            Case "Low"
                qualite = 10
                taille_atome = 15


            Case "Medium"
                qualite = 15
                taille_atome = 20


            Case "High"
                qualite = 30
                taille_atome = 60

        End Select


        'Quantité d'atomes dont l'occupancy est différente de 1
        quantite = 0
        For a = 0 To la_phase_courante.NbAtome - 1
            If la_phase_courante.Occupancy(a) < 1 Then
                quantite += 1
            End If
        Next


        ' Sectors are needed only when at least one atom has occupancy below 1; otherwise every
        ' atom is drawn as a full sphere in the else branch.
        If quantite > 0 Then

            ReDim Atomes_Occupation_Partielle(quantite - 1)
            index_atm = -1
            For atm = 0 To la_phase_courante.NbAtome - 1
                If la_phase_courante.Occupancy(atm) < 1 Then
                    index_atm += 1
                    Atomes_Occupation_Partielle(index_atm) = atm
                End If
            Next

            Dim Last_index(la_phase_courante.NbAtome - 1) As Integer
            For i = 0 To quantite - 1
                atm = Atomes_Occupation_Partielle(i)
                Last_index(atm) = -1
                ' For each partially occupied atom, any later partially occupied atom at the same
                ' first Wyckoff position (index 0) is stored in that atom's row of
                ' Map_atoms_Multiple. Last_index holds the last filled column, or -1 when there is
                ' none.
                For j = i + 1 To quantite - 1
                    atm2 = Atomes_Occupation_Partielle(j)
                    If Atom_Coord_X(atm, 0) = Atom_Coord_X(atm2, 0) And Atom_Coord_Y(atm, 0) = Atom_Coord_Y(atm2, 0) And Atom_Coord_Z(atm, 0) = Atom_Coord_Z(atm2, 0) Then
                        occupancy_total += 1
                        Last_index(atm) += 1
                        Map_atoms_Multiple(atm, Last_index(atm)) = atm2
                    End If
                Next
            Next



            For atm = 0 To la_phase_courante.NbAtome - 1

                Begin_Angle(atm) = 0
                ' Each atom's sector starts after the sectors of the site-sharers recorded for it.
                ' Example: A (0.5) is listed before B (0.3) at the same site, so A records B. B
                ' spans 0–108°, A spans 108–288°, and the remaining 72° is left empty.
                End_Angle(atm) = Begin_Angle(atm) + la_phase_courante.Occupancy(atm) * 360

                ' Fully occupied atoms were skipped above, so their Last_index is still the array
                ' default 0. Resetting it to -1 stops the next loop from adding the occupancy of
                ' atom 0, which is what Map_atoms_Multiple(atm, 0) defaults to.
                If la_phase_courante.Occupancy(atm) >= 1 Then Last_index(atm) = -1
                For k = 0 To Last_index(atm)
                    Begin_Angle(atm) += la_phase_courante.Occupancy(Map_atoms_Multiple(atm, k)) * 360
                    End_Angle(atm) = Begin_Angle(atm) + la_phase_courante.Occupancy(atm) * 360
                Next
            Next
        Else

            For atm = 0 To la_phase_courante.NbAtome - 1
                Begin_Angle(atm) = 0
                End_Angle(atm) = 360
            Next
        End If

        ' The vectors from corner PP(0) to PP(1), PP(3) and PP(4) serve as the three cell edges
        ' for converting fractional coordinates.
        X.X = PP(1).X - PP(0).X
        X.Y = PP(1).Y - PP(0).Y
        X.Z = PP(1).Z - PP(0).Z

        Y.X = PP(3).X - PP(0).X
        Y.Y = PP(3).Y - PP(0).Y
        Y.Z = PP(3).Z - PP(0).Z

        Z.X = PP(4).X - PP(0).X
        Z.Y = PP(4).Y - PP(0).Y
        Z.Z = PP(4).Z - PP(0).Z


        ' This loop only adds children to atomes; it does not clear the group first.
        For numero_atome = 0 To la_phase_courante.NbAtome - 1

            ' Atoms_Selected is one-based into les_atomes. The radius scales with atomic radius
            ' over 120; for example, size 1 and radius 60 give 0.5. An atom with no positive
            ' radius gets the size value.
            If Tableau_periodique.les_atomes(Atoms_Selected(numero_atome) - 1).Atomic_Radius > 0 Then
                Rayon = NUD_Taille_Atome.Value * Tableau_periodique.les_atomes(Atoms_Selected(numero_atome) - 1).Atomic_Radius / 120
            Else
                Rayon = NUD_Taille_Atome.Value
            End If


            ' Negative fractional coordinates are shifted by one cell into the 0–1 range, for
            ' example -0.3 becomes 0.7. The shift is written back into the shared coordinate
            ' arrays, so later readers see the wrapped values.
            For k = 0 To la_phase_courante.wyckoff_multi(numero_atome) - 1
                If Atom_Coord_X(numero_atome, k) < 0 Then
                    Atom_Coord_X(numero_atome, k) += 1
                End If
                If Atom_Coord_Y(numero_atome, k) < 0 Then
                    Atom_Coord_Y(numero_atome, k) += 1
                End If
                If Atom_Coord_Z(numero_atome, k) < 0 Then
                    Atom_Coord_Z(numero_atome, k) += 1
                End If
                ' Cartesian position = x·X + y·Y + z·Z + PP(0). For example, fractional (0.5, 0,
                ' 0) lands at the midpoint of edge X.
                Pos_Atomes_Maille(0) = Atom_Coord_X(numero_atome, k) * X.X + Atom_Coord_Y(numero_atome, k) * Y.X + Atom_Coord_Z(numero_atome, k) * Z.X + PP(0).X
                Pos_Atomes_Maille(1) = Atom_Coord_X(numero_atome, k) * X.Y + Atom_Coord_Y(numero_atome, k) * Y.Y + Atom_Coord_Z(numero_atome, k) * Z.Y + PP(0).Y
                Pos_Atomes_Maille(2) = Atom_Coord_X(numero_atome, k) * X.Z + Atom_Coord_Y(numero_atome, k) * Y.Z + Atom_Coord_Z(numero_atome, k) * Z.Z + PP(0).Z


                With la_phase_courante

                    ' The alpha channel is (1 − transparency) × 255, so transparency 0.25 gives
                    ' about 191. The new alpha is stored back into the phase's colour, and
                    ' Color.FromArgb throws if the result falls outside 0–255.
                    .atome_couleur(numero_atome) = Color.FromArgb((1 - NUD_Atom_Transparency.Value) * 255, .atome_couleur(numero_atome).R, .atome_couleur(numero_atome).G, .atome_couleur(numero_atome).B)

                    ' The main copy is drawn as the sector between the angles computed above.
                    atomes.Children.Add(Public_Functions_3D.Partial_sphere(Pos_Atomes_Maille(0), Pos_Atomes_Maille(1), Pos_Atomes_Maille(2), _
                                                               rayon, qualite, taille_atome, Begin_Angle(numero_atome), End_Angle(numero_atome), .atome_couleur(numero_atome).A, .atome_couleur(numero_atome).R, .atome_couleur(numero_atome).G, .atome_couleur(numero_atome).B))
                    ' A coordinate below 0.001 puts the atom on the face at 0, so a full-sphere
                    ' copy is added on the opposite face by adding that edge vector. The pair
                    ' tests below add copies on the cell edges.
                    If Atom_Coord_X(numero_atome, k) < 0.001 Then
                        atomes.Children.Add(Public_Functions_3D.sphere(Pos_Atomes_Maille(0) + X.X, Pos_Atomes_Maille(1) + X.Y, Pos_Atomes_Maille(2) + X.Z, _
                                                                      rayon, qualite, taille_atome, .atome_couleur(numero_atome).A, .atome_couleur(numero_atome).R, .atome_couleur(numero_atome).G, .atome_couleur(numero_atome).B))

                    End If

                    If Atom_Coord_Y(numero_atome, k) < 0.001 Then
                        atomes.Children.Add(Public_Functions_3D.sphere(Pos_Atomes_Maille(0) + Y.X, Pos_Atomes_Maille(1) + Y.Y, Pos_Atomes_Maille(2) + Y.Z, _
                                                                      rayon, qualite, taille_atome, .atome_couleur(numero_atome).A, .atome_couleur(numero_atome).R, .atome_couleur(numero_atome).G, .atome_couleur(numero_atome).B))

                    End If

                    If Atom_Coord_Z(numero_atome, k) < 0.001 Then
                        atomes.Children.Add(Public_Functions_3D.sphere(Pos_Atomes_Maille(0) + Z.X, Pos_Atomes_Maille(1) + Z.Y, Pos_Atomes_Maille(2) + Z.Z, _
                                                                      rayon, qualite, taille_atome, .atome_couleur(numero_atome).A, .atome_couleur(numero_atome).R, .atome_couleur(numero_atome).G, .atome_couleur(numero_atome).B))

                    End If

                    If Atom_Coord_X(numero_atome, k) < 0.001 And Atom_Coord_Y(numero_atome, k) < 0.001 Then
                        atomes.Children.Add(Public_Functions_3D.sphere(Pos_Atomes_Maille(0) + X.X + Y.X, Pos_Atomes_Maille(1) + X.Y + Y.Y, Pos_Atomes_Maille(2) + X.Z + Y.Z, _
                                                                      rayon, qualite, taille_atome, .atome_couleur(numero_atome).A, .atome_couleur(numero_atome).R, .atome_couleur(numero_atome).G, .atome_couleur(numero_atome).B))

                    End If

                    If Atom_Coord_Y(numero_atome, k) < 0.001 And Atom_Coord_Z(numero_atome, k) < 0.001 Then
                        atomes.Children.Add(Public_Functions_3D.sphere(Pos_Atomes_Maille(0) + Y.X + Z.X, Pos_Atomes_Maille(1) + Y.Y + Z.Y, Pos_Atomes_Maille(2) + Y.Z + Z.Z, _
                                                                      rayon, qualite, taille_atome, .atome_couleur(numero_atome).A, .atome_couleur(numero_atome).R, .atome_couleur(numero_atome).G, .atome_couleur(numero_atome).B))

                    End If

                    If Atom_Coord_X(numero_atome, k) < 0.001 And Atom_Coord_Z(numero_atome, k) < 0.001 Then
                        atomes.Children.Add(Public_Functions_3D.sphere(Pos_Atomes_Maille(0) + X.X + Z.X, Pos_Atomes_Maille(1) + X.Y + Z.Y, Pos_Atomes_Maille(2) + X.Z + Z.Z, _
                                                                      rayon, qualite, taille_atome, .atome_couleur(numero_atome).A, .atome_couleur(numero_atome).R, .atome_couleur(numero_atome).G, .atome_couleur(numero_atome).B))

                    End If
                    ' When all three coordinates are near 0, the atom also appears at the far
                    ' corner. An atom at (0,0,0) therefore produces 8 spheres in total, one at
                    ' every cell corner.
                    If Atom_Coord_X(numero_atome, k) < 0.001 And Atom_Coord_Y(numero_atome, k) < 0.001 And Atom_Coord_Z(numero_atome, k) < 0.001 Then
                        atomes.Children.Add(Public_Functions_3D.sphere(Pos_Atomes_Maille(0) + X.X + Y.X + Z.X, Pos_Atomes_Maille(1) + X.Y + Y.Y + Z.Y, Pos_Atomes_Maille(2) + X.Z + Y.Z + Z.Z, _
                                                                      rayon, qualite, taille_atome, .atome_couleur(numero_atome).A, .atome_couleur(numero_atome).R, .atome_couleur(numero_atome).G, .atome_couleur(numero_atome).B))

                    End If

                End With
            Next
        Next


        ' The rotation starts at 0° about z and is kept in fields. Changing
        ' myAxisAngleRotation3d.Angle afterwards turns the whole atom group without rebuilding it.
        myRotateTransform3D = New RotateTransform3D()

        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        atomes.Transform = myRotateTransform3D

    End Sub


End Class
