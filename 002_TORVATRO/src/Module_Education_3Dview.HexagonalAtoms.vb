' Draws the atoms of the current phase as spheres in a hexagonal cell and adds every sphere to
' atomes. The cell edge vectors are built from the PP points. Each fractional Wyckoff position is
' turned into three in-plane images by cycling those vectors, and positions lying on a cell face
' get extra copies shifted by whole cell vectors. Sphere size comes from the size setting scaled
' by atomic radius, alpha from the transparency setting, and the two detail arguments from the
' draw-quality choice. Afterwards atomes is given a fresh identity rotation about Z.
Imports System.Math
Imports System.Net.Sockets
Imports System.Windows.Media.Media3D
Imports Accord.Math
Imports Accord.Math.Geometry
Imports System.Speech.Synthesis
Imports System.Windows.Media
Imports Accord


Partial Module Module_Education_3Dview
    ''' <summary>
    ''' Besides adding spheres, the inner loops rewrite negative Atom_Coord values and the colours
    ''' in la_phase_courante.atome_couleur, so those arrays are changed when the method returns.
    ''' Nothing here removes earlier children of atomes, so repeated calls keep adding spheres
    ''' unless it is cleared in between.
    ''' </summary>
    Public Sub trace_atomes_Hexa()
        Dim Ba, Bb, Bc As Media3D.Point3D
        Dim x, taille_min As Single
        Dim ld, hd As Single


        taille_min = Min(la_phase_courante.latt_a, la_phase_courante.Latt_b)
        taille_min = Min(taille_min, la_phase_courante.latt_c)
        x = X_tole / taille_min * la_phase_courante.latt_a / 1.5

        x = x / 10
        x = Module_Education.NUD_Taille_Atome.Value
        ' ld and hd are passed unchanged to every sphere call. These defaults stay in force when
        ' the selected item is none of the three listed strings, including when nothing is
        ' selected.
        ld = 10
        hd = 15
        ' Each step up in quality passes a larger pair to sphere: 10/15 for Low, 15/20 for Medium
        ' and 30/60 for High.
        Select Case Module_Education.CmB_Draw_Quality.SelectedItem
            Case "Low"
                ld = 10
                hd = 15
            Case "Medium"
                ld = 15
                hd = 20
            Case "High"
                ld = 30
                hd = 60
        End Select

        ' Ba and Bb are half the vectors from PP(1) to PP(4) and from PP(5) to PP(2). PP must hold
        ' points 0 to 6, set before the call.
        Ba.X = (PP(4).X - PP(1).X) / 2
        Ba.Y = (PP(4).Y - PP(1).Y) / 2
        Ba.Z = (PP(4).Z - PP(1).Z) / 2


        Bb.X = (PP(2).X - PP(5).X) / 2
        Bb.Y = (PP(2).Y - PP(5).Y) / 2
        Bb.Z = (PP(2).Z - PP(5).Z) / 2

        ' Bc is the full vector from PP(0) to PP(6). Every fractional coordinate below is
        ' multiplied against Ba, Bb and Bc.
        Bc.X = PP(6).X - PP(0).X
        Bc.Y = PP(6).Y - PP(0).Y
        Bc.Z = PP(6).Z - PP(0).Z

        ' NbAtome must not exceed the lengths of Atoms_Selected, wyckoff_multi, atome_couleur or
        ' the first dimension of the coordinate arrays, or the indexing throws.
        For i As Integer = 0 To la_phase_courante.NbAtome - 1
            ' Atoms_Selected holds 1-based indexes into les_atomes. An atom with no positive
            ' radius gets the size setting.
            If Tableau_periodique.les_atomes(Atoms_Selected(i) - 1).Atomic_Radius > 0 Then
                ' Example: a size setting of 1.5 and an atomic radius of 240 give x = 1.5 * 240 /
                ' 120 = 3, while a radius of 120 leaves the setting unchanged.
                x = Module_Education.NUD_Taille_Atome.Value * Tableau_periodique.les_atomes(Atoms_Selected(i) - 1).Atomic_Radius / 120
            Else
                x = Module_Education.NUD_Taille_Atome.Value
            End If

            ' wyckoff_multi(i) is the number of equivalent positions drawn for atom i. A value of
            ' zero skips the atom entirely.
            For wyckoff_index As Integer = 0 To la_phase_courante.wyckoff_multi(i) - 1
                ' a holds three Cartesian positions as X,Y,Z triples in slots 0-2, 3-5 and 6-8,
                ' and every boundary copy below is built from them.
                Dim a(8) As Single
                With la_phase_courante
                    ' A negative fractional coordinate is moved up by one cell and written back
                    ' into the shared array, so later passes see the wrapped value. Only one unit
                    ' is added, so a value below -1 stays negative. The face tests further down
                    ' depend on this wrapping happening first.
                    If Atom_Coord_X(i, wyckoff_index) < 0 Then Atom_Coord_X(i, wyckoff_index) += 1
                    If Atom_Coord_Y(i, wyckoff_index) < 0 Then Atom_Coord_Y(i, wyckoff_index) += 1
                    If Atom_Coord_Z(i, wyckoff_index) < 0 Then Atom_Coord_Z(i, wyckoff_index) += 1

                    ' Alpha is rebuilt from the transparency setting for every position while R, G
                    ' and B are kept. A setting of 0.25 gives (1 - 0.25) * 255 = 191.25, stored as
                    ' 191. A setting outside 0 to 1 gives an alpha outside 0 to 255, which
                    ' FromArgb rejects with an exception.
                    .atome_couleur(i) = System.Drawing.Color.FromArgb((1 - Module_Education.NUD_Atom_Transparency.Value) * 255, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B)

                    ' First image: x*Ba + y*Bb + z*Bc. PP(0).Y is added to the Y component only,
                    ' so the origin is shifted along Y but not along X or Z.
                    a(0) = Atom_Coord_X(i, wyckoff_index) * Ba.X + Atom_Coord_Y(i, wyckoff_index) * Bb.X + Atom_Coord_Z(i, wyckoff_index) * Bc.X
                    a(1) = Atom_Coord_X(i, wyckoff_index) * Ba.Y + Atom_Coord_Y(i, wyckoff_index) * Bb.Y + Atom_Coord_Z(i, wyckoff_index) * Bc.Y + PP(0).Y
                    a(2) = Atom_Coord_X(i, wyckoff_index) * Ba.Z + Atom_Coord_Y(i, wyckoff_index) * Bb.Z + Atom_Coord_Z(i, wyckoff_index) * Bc.Z
                    atomes.Children.Add(sphere(a(0), a(1), a(2), x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))

                    ' The second image cycles the in-plane vectors, putting x along Bb and y along
                    ' -Ba-Bb, with Bc unchanged.
                    a(3) = Atom_Coord_X(i, wyckoff_index) * Bb.X + Atom_Coord_Y(i, wyckoff_index) * (-Ba.X - Bb.X) + Atom_Coord_Z(i, wyckoff_index) * Bc.X
                    a(4) = Atom_Coord_X(i, wyckoff_index) * Bb.Y + Atom_Coord_Y(i, wyckoff_index) * (-Ba.Y - Bb.Y) + Atom_Coord_Z(i, wyckoff_index) * Bc.Y + PP(0).Y
                    a(5) = Atom_Coord_X(i, wyckoff_index) * Bb.Z + Atom_Coord_Y(i, wyckoff_index) * (-Ba.Z - Bb.Z) + Atom_Coord_Z(i, wyckoff_index) * Bc.Z
                    atomes.Children.Add(sphere(a(3), a(4), a(5), x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))

                    ' The third image cycles once more, putting x along -Ba-Bb and y along Ba. For
                    ' an atom at (0, 0, 0), all three images land on (0, PP(0).Y, 0) and are drawn
                    ' on top of each other.
                    a(6) = Atom_Coord_X(i, wyckoff_index) * (-Ba.X - Bb.X) + Atom_Coord_Y(i, wyckoff_index) * Ba.X + Atom_Coord_Z(i, wyckoff_index) * Bc.X
                    a(7) = Atom_Coord_X(i, wyckoff_index) * (-Ba.Y - Bb.Y) + Atom_Coord_Y(i, wyckoff_index) * Ba.Y + Atom_Coord_Z(i, wyckoff_index) * Bc.Y + PP(0).Y
                    a(8) = Atom_Coord_X(i, wyckoff_index) * (-Ba.Z - Bb.Z) + Atom_Coord_Y(i, wyckoff_index) * Ba.Z + Atom_Coord_Z(i, wyckoff_index) * Bc.Z
                    atomes.Children.Add(sphere(a(6), a(7), a(8), x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))


                    ' A fractional x below 0.001 counts as lying on the x = 0 face. Each of the
                    ' three images is then also drawn one Ba step forward and one step back,
                    ' adding six spheres. The same Ba shift is applied to all three images.
                    If Atom_Coord_X(i, wyckoff_index) < 0.001 Then
                        atomes.Children.Add(sphere(a(0) + Ba.X, a(1) + Ba.Y, a(2) + Ba.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(3) + Ba.X, a(4) + Ba.Y, a(5) + Ba.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(6) + Ba.X, a(7) + Ba.Y, a(8) + Ba.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(0) - Ba.X, a(1) - Ba.Y, a(2) - Ba.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(3) - Ba.X, a(4) - Ba.Y, a(5) - Ba.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(6) - Ba.X, a(7) - Ba.Y, a(8) - Ba.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If

                    ' The same six copies are made for the y = 0 face, shifted by plus and minus
                    ' Bb.
                    If Atom_Coord_Y(i, wyckoff_index) < 0.001 Then
                        atomes.Children.Add(sphere(a(0) + Bb.X, a(1) + Bb.Y, a(2) + Bb.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(3) + Bb.X, a(4) + Bb.Y, a(5) + Bb.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(6) + Bb.X, a(7) + Bb.Y, a(8) + Bb.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(0) - Bb.X, a(1) - Bb.Y, a(2) - Bb.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(3) - Bb.X, a(4) - Bb.Y, a(5) - Bb.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(6) - Bb.X, a(7) - Bb.Y, a(8) - Bb.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If

                    ' On the z = 0 face only the +Bc shift is drawn, which adds three spheres
                    ' rather than six.
                    If Atom_Coord_Z(i, wyckoff_index) < 0.001 Then
                        atomes.Children.Add(sphere(a(0) + Bc.X, a(1) + Bc.Y, a(2) + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(3) + Bc.X, a(4) + Bc.Y, a(5) + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(6) + Bc.X, a(7) + Bc.Y, a(8) + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If

                    ' An atom on both the x and y faces lies on an edge. It gets six more copies,
                    ' shifted by plus and minus (Ba + Bb), on top of the copies from the
                    ' single-face tests.
                    If Atom_Coord_X(i, wyckoff_index) < 0.001 And Atom_Coord_Y(i, wyckoff_index) < 0.001 Then
                        atomes.Children.Add(sphere(a(0) + Ba.X + Bb.X, a(1) + Ba.Y + Bb.Y, a(2) + Ba.Z + Bb.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(3) + Ba.X + Bb.X, a(4) + Ba.Y + Bb.Y, a(5) + Ba.Z + Bb.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(6) + Ba.X + Bb.X, a(7) + Ba.Y + Bb.Y, a(8) + Ba.Z + Bb.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(0) - Ba.X - Bb.X, a(1) - Ba.Y - Bb.Y, a(2) - Ba.Z - Bb.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(3) - Ba.X - Bb.X, a(4) - Ba.Y - Bb.Y, a(5) - Ba.Z - Bb.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(6) - Ba.X - Bb.X, a(7) - Ba.Y - Bb.Y, a(8) - Ba.Z - Bb.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If


                    ' On the y and z faces, the copies are Bc plus or minus Bb, so all of them lie
                    ' one Bc step away.
                    If Atom_Coord_Y(i, wyckoff_index) < 0.001 And Atom_Coord_Z(i, wyckoff_index) < 0.001 Then
                        atomes.Children.Add(sphere(a(0) + Bb.X + Bc.X, a(1) + Bb.Y + Bc.Y, a(2) + Bb.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(3) + Bb.X + Bc.X, a(4) + Bb.Y + Bc.Y, a(5) + Bb.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(6) + Bb.X + Bc.X, a(7) + Bb.Y + Bc.Y, a(8) + Bb.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(0) - Bb.X + Bc.X, a(1) - Bb.Y + Bc.Y, a(2) - Bb.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(3) - Bb.X + Bc.X, a(4) - Bb.Y + Bc.Y, a(5) - Bb.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(6) - Bb.X + Bc.X, a(7) - Bb.Y + Bc.Y, a(8) - Bb.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If

                    ' The x and z faces follow the same pattern, with Bc plus or minus Ba.
                    If Atom_Coord_X(i, wyckoff_index) < 0.001 And Atom_Coord_Z(i, wyckoff_index) < 0.001 Then
                        atomes.Children.Add(sphere(a(0) + Ba.X + Bc.X, a(1) + Ba.Y + Bc.Y, a(2) + Ba.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(3) + Ba.X + Bc.X, a(4) + Ba.Y + Bc.Y, a(5) + Ba.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(6) + Ba.X + Bc.X, a(7) + Ba.Y + Bc.Y, a(8) + Ba.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(0) - Ba.X + Bc.X, a(1) - Ba.Y + Bc.Y, a(2) - Ba.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(3) - Ba.X + Bc.X, a(4) - Ba.Y + Bc.Y, a(5) - Ba.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(6) - Ba.X + Bc.X, a(7) - Ba.Y + Bc.Y, a(8) - Ba.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If

                    ' On all three faces, six more copies sit at Bc plus or minus (Ba + Bb).
                    ' Worked count: a position at (0, 0, 0) gets 3 base images plus 6 + 6 + 3 + 6
                    ' + 6 + 6 + 6, for 42 spheres in total.
                    If Atom_Coord_X(i, wyckoff_index) < 0.001 And Atom_Coord_Y(i, wyckoff_index) < 0.001 And Atom_Coord_Z(i, wyckoff_index) < 0.001 Then
                        atomes.Children.Add(sphere(a(0) + Ba.X + Bb.X + Bc.X, a(1) + Ba.Y + Bb.Y + Bc.Y, a(2) + Ba.Z + Bb.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(3) + Ba.X + Bb.X + Bc.X, a(4) + Ba.Y + Bb.Y + Bc.Y, a(5) + Ba.Z + Bb.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(6) + Ba.X + Bb.X + Bc.X, a(7) + Ba.Y + Bb.Y + Bc.Y, a(8) + Ba.Z + Bb.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(0) - Ba.X - Bb.X + Bc.X, a(1) - Ba.Y - Bb.Y + Bc.Y, a(2) - Ba.Z - Bb.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(3) - Ba.X - Bb.X + Bc.X, a(4) - Ba.Y - Bb.Y + Bc.Y, a(5) - Ba.Z - Bb.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                        atomes.Children.Add(sphere(a(6) - Ba.X - Bb.X + Bc.X, a(7) - Ba.Y - Bb.Y + Bc.Y, a(8) - Ba.Z - Bb.Z + Bc.Z, x, ld, hd, .atome_couleur(i).A, .atome_couleur(i).R, .atome_couleur(i).G, .atome_couleur(i).B))
                    End If


                End With
            Next
        Next

        ' New rotation objects are created on every call and kept in variables outside this
        ' method, so code holding them can later change the axis or angle and the atoms follow.
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New System.Windows.Media.Media3D.AxisAngleRotation3D()

        ' Axis Z with an angle of 0 is the identity rotation, so the atoms appear exactly where
        ' they were placed above.
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        ' This assignment replaces any transform atomes had before, so a rotation set on an
        ' earlier call is reset here.
        atomes.Transform = myRotateTransform3D

    End Sub
End Module
