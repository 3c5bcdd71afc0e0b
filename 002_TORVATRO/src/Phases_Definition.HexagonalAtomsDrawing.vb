' Builds the WPF 3D atoms of a hexagonal cell. trace_atomes_Hexa derives three cell vectors from
' the corner points in PP and turns every Wyckoff position of the current phase from fractional
' into Cartesian coordinates. It adds each position's two images under the threefold map a→b→−a−b,
' then translated copies of atoms on the zero faces, edges or corner, and finally puts a
' zero-angle rotation on the atomes group. PP, Atom_Coord_X/Y/Z and Atoms_Selected must be filled
' before the call, and the coordinate arrays and atom colours are rewritten in place. init_light
' separately puts one white directional light into cube.
Imports System.Windows.Media.Media3D

Partial Public Class Phases_Definition
    Inherits System.Windows.Forms.Form

#Region "Variable de Classe"

    'GESTION DES ROTATIONS

    'Elements pour la 3D.

    'variable de liaison

    'variable d'affichage
    'variables consteurs images
#End Region

#Region "Trace 3D"

    ''' <summary>
    ''' Appends spheres to atomes.Children and never clears it, so a caller that redraws must empty
    ''' the group first or the spheres pile up. Sizes come from NUD_Taille_Atome, detail from
    ''' CmB_Draw_Quality and opacity from NUD_Atom_Transparency.
    ''' </summary>
    Sub trace_atomes_Hexa()
        Dim vecteur_a_maille_lisse As Point3D
        Dim vecteur_b_maille_lisse As Point3D
        Dim vecteur_c_maille_lisse As Point3D
        Dim Ratio_Atome As Single
        Dim min_para As Single

        Dim Atom_Stack As Single
        Dim Atom_Slice As Single

        min_para = Math.Min(ph_sym_a, ph_sym_b)
        min_para = Math.Min(min_para, ph_sym_c)
        Ratio_Atome = X_tole / min_para * ph_sym_a / 1.5
        Ratio_Atome = Ratio_Atome / 10
        ' The starting size is the bare spinner value; inside the atom loop it is set again for
        ' each atom from its element radius.
        Ratio_Atome = NUD_Taille_Atome.Value
        ' These defaults apply when the combo box holds none of the three listed strings, for
        ' example when nothing is selected; the Select Case then matches no branch and these
        ' counts stay.
        Atom_Stack = 10
        Atom_Slice = 15

        ' SelectedItem is compared as a string. The finer settings hand larger stack and slice
        ' counts to sphere for every atom drawn, so High passes 30 by 60 against 10 by 15 for Low.
        Select Case CmB_Draw_Quality.SelectedItem
            Case "Low"
                Atom_Stack = 10
                Atom_Slice = 15
            Case "Medium"
                Atom_Stack = 15
                Atom_Slice = 20
            Case "High"
                Atom_Stack = 30
                Atom_Slice = 60
        End Select

        ' Half the span from PP(1) to PP(4) gives the a vector; with PP(1) at (-2,0,0) and PP(4)
        ' at (2,0,0), a is (2,0,0).
        vecteur_a_maille_lisse.X = (PP(4).X - PP(1).X) / 2
        vecteur_a_maille_lisse.Y = (PP(4).Y - PP(1).Y) / 2
        vecteur_a_maille_lisse.Z = (PP(4).Z - PP(1).Z) / 2
        ' The b vector is half the span from PP(5) to PP(2). Swapping these two indices would flip
        ' b and mirror every atom along it.
        vecteur_b_maille_lisse.X = (PP(2).X - PP(5).X) / 2
        vecteur_b_maille_lisse.Y = (PP(2).Y - PP(5).Y) / 2
        vecteur_b_maille_lisse.Z = (PP(2).Z - PP(5).Z) / 2
        ' The c vector is the full difference PP(6) minus PP(0), not halved like a and b.
        vecteur_c_maille_lisse.X = PP(6).X - PP(0).X
        vecteur_c_maille_lisse.Y = PP(6).Y - PP(0).Y
        vecteur_c_maille_lisse.Z = PP(6).Z - PP(0).Z

        ' One pass per atom of the phase. Atoms_Selected(j) and wyckoff_multi(j) must both exist
        ' for each j below NbAtome, or the indexing throws.
        For j As Integer = 0 To la_phase_courante.NbAtome - 1
            ' Scales the spinner value by the element radius over 120, so spinner 1 with radius 60
            ' gives 0.5. Atoms_Selected holds 1-based indices, hence the -1. An element with no
            ' positive radius gets the bare spinner value.
            If Tableau_periodique.les_atomes(Atoms_Selected(j) - 1).Atomic_Radius > 0 Then Ratio_Atome = NUD_Taille_Atome.Value * Tableau_periodique.les_atomes(Atoms_Selected(j) - 1).Atomic_Radius / 120 Else Ratio_Atome = NUD_Taille_Atome.Value

            ' Walks every equivalent position generated for atom j; the coordinates of position
            ' i_sym sit at (j, i_sym) in the three Atom_Coord arrays.
            For i_sym As Integer = 0 To la_phase_courante.wyckoff_multi(j) - 1

                ' Nine slots hold the three images as x,y,z triplets (0-2, 3-5, 6-8), so the edge
                ' blocks below can shift each of them by whole cell vectors.
                Dim atom_pos(8) As Single
                With la_phase_courante
                    ' Wraps a negative fractional coordinate into the cell with one addition and
                    ' writes it back to the shared array, so -0.25 becomes 0.75. A value at or
                    ' below -1 stays negative after the single step. Because the array is changed
                    ' in place, a later redraw sees the wrapped value.
                    If Atom_Coord_X(j, i_sym) < 0 Then Atom_Coord_X(j, i_sym) += 1
                    If Atom_Coord_Y(j, i_sym) < 0 Then Atom_Coord_Y(j, i_sym) += 1
                    If Atom_Coord_Z(j, i_sym) < 0 Then Atom_Coord_Z(j, i_sym) += 1

                    ' Rebuilds the colour with alpha taken from the transparency spinner, keeping
                    ' R, G and B. Transparency 0.3 gives 255 × 0.7 = 178.5, which Convert.ToInt32
                    ' rounds to the even 178. The result is stored on the phase, so it persists
                    ' after drawing and is recomputed for every i_sym. A transparency above 1
                    ' would give a negative alpha, which Color.FromArgb rejects with an exception.
                    .atome_couleur(j) =
                        Color.FromArgb(
                                Convert.ToInt32(255 * (1 - NUD_Atom_Transparency.Value)),
                                .atome_couleur(j).R,
                                .atome_couleur(j).G,
                                .atome_couleur(j).B
                                )
                    'affichage atome initial
                    atom_pos(0) = Atom_Coord_X(j, i_sym) * vecteur_a_maille_lisse.X + Atom_Coord_Y(j, i_sym) * vecteur_b_maille_lisse.X + Atom_Coord_Z(j, i_sym) * vecteur_c_maille_lisse.X
                    ' The Cartesian position is x·a + y·b + z·c. Only the Y component adds
                    ' PP(0).Y, while X and Z are taken straight from the vector sum. Example:
                    ' fractional (0.5, 0, 0) with a = (2,0,0) lands at X = 1.
                    atom_pos(1) = Atom_Coord_X(j, i_sym) * vecteur_a_maille_lisse.Y + Atom_Coord_Y(j, i_sym) * vecteur_b_maille_lisse.Y + Atom_Coord_Z(j, i_sym) * vecteur_c_maille_lisse.Y + PP(0).Y
                    atom_pos(2) = Atom_Coord_X(j, i_sym) * vecteur_a_maille_lisse.Z + Atom_Coord_Y(j, i_sym) * vecteur_b_maille_lisse.Z + Atom_Coord_Z(j, i_sym) * vecteur_c_maille_lisse.Z
                    ' Each sphere gets its own centre, the per-element radius, the quality counts
                    ' and the ARGB parts of atom j's colour, and is added as a child of atomes.
                    atomes.Children.Add(sphere(atom_pos(0), atom_pos(1), atom_pos(2),
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                    'affichage de l'atome new 1
                    atom_pos(3) = Atom_Coord_X(j, i_sym) * vecteur_b_maille_lisse.X + Atom_Coord_Y(j, i_sym) * (-vecteur_a_maille_lisse.X - vecteur_b_maille_lisse.X) + Atom_Coord_Z(j, i_sym) * vecteur_c_maille_lisse.X
                    ' The second image substitutes a with b and b with -a-b, so fractional (x, y,
                    ' z) goes to x·b + y·(-a-b) + z·c. The c term is untouched, so z keeps its
                    ' height.
                    atom_pos(4) = Atom_Coord_X(j, i_sym) * vecteur_b_maille_lisse.Y + Atom_Coord_Y(j, i_sym) * (-vecteur_a_maille_lisse.Y - vecteur_b_maille_lisse.Y) + Atom_Coord_Z(j, i_sym) * vecteur_c_maille_lisse.Y + PP(0).Y
                    atom_pos(5) = Atom_Coord_X(j, i_sym) * vecteur_b_maille_lisse.Z + Atom_Coord_Y(j, i_sym) * (-vecteur_a_maille_lisse.Z - vecteur_b_maille_lisse.Z) + Atom_Coord_Z(j, i_sym) * vecteur_c_maille_lisse.Z
                    atomes.Children.Add(sphere(atom_pos(3), atom_pos(4), atom_pos(5),
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                    'affichage de l'atome new 2
                    atom_pos(6) = Atom_Coord_X(j, i_sym) * (-vecteur_a_maille_lisse.X - vecteur_b_maille_lisse.X) + Atom_Coord_Y(j, i_sym) * vecteur_a_maille_lisse.X + Atom_Coord_Z(j, i_sym) * vecteur_c_maille_lisse.X
                    ' The third image applies the same substitution a second time (a to -a-b, b to
                    ' a). Applying it a third time returns a to itself, so the three images cover
                    ' one full threefold cycle about c.
                    atom_pos(7) = Atom_Coord_X(j, i_sym) * (-vecteur_a_maille_lisse.Y - vecteur_b_maille_lisse.Y) + Atom_Coord_Y(j, i_sym) * vecteur_a_maille_lisse.Y + Atom_Coord_Z(j, i_sym) * vecteur_c_maille_lisse.Y + PP(0).Y
                    atom_pos(8) = Atom_Coord_X(j, i_sym) * (-vecteur_a_maille_lisse.Z - vecteur_b_maille_lisse.Z) + Atom_Coord_Y(j, i_sym) * vecteur_a_maille_lisse.Z + Atom_Coord_Z(j, i_sym) * vecteur_c_maille_lisse.Z
                    atomes.Children.Add(sphere(atom_pos(6), atom_pos(7), atom_pos(8),
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                    'affichage de la face arriere de la maille
                    If Atom_Coord_X(j, i_sym) < 0.001 Then
                        ' An atom with x below 0.001 sits on the a = 0 face, so a copy shifted by
                        ' +a shows it on the far face. The test reads the already wrapped
                        ' coordinate, so only values near 0 trigger it; 0.9995 does not.
                        atomes.Children.Add(sphere(atom_pos(0) + vecteur_a_maille_lisse.X, atom_pos(1) + vecteur_a_maille_lisse.Y, atom_pos(2) + vecteur_a_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        ' The same +a shift is applied to the second and third images without a
                        ' test of their own rotated x, so all three copies follow the first
                        ' image's x value.
                        atomes.Children.Add(sphere(atom_pos(3) + vecteur_a_maille_lisse.X, atom_pos(4) + vecteur_a_maille_lisse.Y, atom_pos(5) + vecteur_a_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(6) + vecteur_a_maille_lisse.X, atom_pos(7) + vecteur_a_maille_lisse.Y, atom_pos(8) + vecteur_a_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        'opp
                        atomes.Children.Add(sphere(atom_pos(0) - vecteur_a_maille_lisse.X, atom_pos(1) - vecteur_a_maille_lisse.Y, atom_pos(2) - vecteur_a_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        ' The -a copies mirror the block above, so each atom with x near 0 gains
                        ' six extra spheres, three in each direction.
                        atomes.Children.Add(sphere(atom_pos(3) - vecteur_a_maille_lisse.X, atom_pos(4) - vecteur_a_maille_lisse.Y, atom_pos(5) - vecteur_a_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(6) - vecteur_a_maille_lisse.X, atom_pos(7) - vecteur_a_maille_lisse.Y, atom_pos(8) - vecteur_a_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                    End If
                    ' The same pattern runs along b for atoms with y near 0: three copies at +b
                    ' and three at -b.
                    If Atom_Coord_Y(j, i_sym) < 0.001 Then
                        atomes.Children.Add(sphere(atom_pos(0) + vecteur_b_maille_lisse.X, atom_pos(1) + vecteur_b_maille_lisse.Y, atom_pos(2) + vecteur_b_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(3) + vecteur_b_maille_lisse.X, atom_pos(4) + vecteur_b_maille_lisse.Y, atom_pos(5) + vecteur_b_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(6) + vecteur_b_maille_lisse.X, atom_pos(7) + vecteur_b_maille_lisse.Y, atom_pos(8) + vecteur_b_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        'OPP
                        atomes.Children.Add(sphere(atom_pos(0) - vecteur_b_maille_lisse.X, atom_pos(1) - vecteur_b_maille_lisse.Y, atom_pos(2) - vecteur_b_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(3) - vecteur_b_maille_lisse.X, atom_pos(4) - vecteur_b_maille_lisse.Y, atom_pos(5) - vecteur_b_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(6) - vecteur_b_maille_lisse.X, atom_pos(7) - vecteur_b_maille_lisse.Y, atom_pos(8) - vecteur_b_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                    End If
                    ' Along c only the +c copies are drawn, so an atom with z near 0 gains three
                    ' spheres, not six; nothing is placed at -c.
                    If Atom_Coord_Z(j, i_sym) < 0.001 Then
                        atomes.Children.Add(sphere(atom_pos(0) + vecteur_c_maille_lisse.X, atom_pos(1) + vecteur_c_maille_lisse.Y, atom_pos(2) + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(3) + vecteur_c_maille_lisse.X, atom_pos(4) + vecteur_c_maille_lisse.Y, atom_pos(5) + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(6) + vecteur_c_maille_lisse.X, atom_pos(7) + vecteur_c_maille_lisse.Y, atom_pos(8) + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))
                    End If

                    'ici il existe 3 arretes de symétrie
                    '----------------------------------

                    If Atom_Coord_X(j, i_sym) < 0.001 And Atom_Coord_Y(j, i_sym) < 0.001 Then
                        ' When both x and y are near 0 the atom lies on the edge along c. Copies
                        ' shifted by +(a+b) and -(a+b) fill the diagonal positions that the
                        ' single-axis blocks, which add only ±a or ±b, do not reach.
                        atomes.Children.Add(sphere(atom_pos(0) + vecteur_a_maille_lisse.X + vecteur_b_maille_lisse.X, atom_pos(1) + vecteur_a_maille_lisse.Y + vecteur_b_maille_lisse.Y, atom_pos(2) + vecteur_a_maille_lisse.Z + vecteur_b_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(3) + vecteur_a_maille_lisse.X + vecteur_b_maille_lisse.X, atom_pos(4) + vecteur_a_maille_lisse.Y + vecteur_b_maille_lisse.Y, atom_pos(5) + vecteur_a_maille_lisse.Z + vecteur_b_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(6) + vecteur_a_maille_lisse.X + vecteur_b_maille_lisse.X, atom_pos(7) + vecteur_a_maille_lisse.Y + vecteur_b_maille_lisse.Y, atom_pos(8) + vecteur_a_maille_lisse.Z + vecteur_b_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        'OPP
                        atomes.Children.Add(sphere(atom_pos(0) - vecteur_a_maille_lisse.X - vecteur_b_maille_lisse.X, atom_pos(1) - vecteur_a_maille_lisse.Y - vecteur_b_maille_lisse.Y, atom_pos(2) - vecteur_a_maille_lisse.Z - vecteur_b_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(3) - vecteur_a_maille_lisse.X - vecteur_b_maille_lisse.X, atom_pos(4) - vecteur_a_maille_lisse.Y - vecteur_b_maille_lisse.Y, atom_pos(5) - vecteur_a_maille_lisse.Z - vecteur_b_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(6) - vecteur_a_maille_lisse.X - vecteur_b_maille_lisse.X, atom_pos(7) - vecteur_a_maille_lisse.Y - vecteur_b_maille_lisse.Y, atom_pos(8) - vecteur_a_maille_lisse.Z - vecteur_b_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                    End If
                    '----------------------------------
                    If Atom_Coord_Y(j, i_sym) < 0.001 And Atom_Coord_Z(j, i_sym) < 0.001 Then
                        ' With y and z near 0 the copies go to +b+c and, in the second triple,
                        ' -b+c. Both keep +c, matching the c block, which adds no -c copy.
                        atomes.Children.Add(sphere(atom_pos(0) + vecteur_b_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(1) + vecteur_b_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(2) + vecteur_b_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(3) + vecteur_b_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(4) + vecteur_b_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(5) + vecteur_b_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(6) + vecteur_b_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(7) + vecteur_b_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(8) + vecteur_b_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        'OPP
                        atomes.Children.Add(sphere(atom_pos(0) - vecteur_b_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(1) - vecteur_b_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(2) - vecteur_b_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(3) - vecteur_b_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(4) - vecteur_b_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(5) - vecteur_b_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(6) - vecteur_b_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(7) - vecteur_b_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(8) - vecteur_b_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                    End If
                    '----------------------------------
                    If Atom_Coord_X(j, i_sym) < 0.001 And Atom_Coord_Z(j, i_sym) < 0.001 Then
                        ' The same scheme applies for x and z near 0, with copies at +a+c and
                        ' -a+c.
                        atomes.Children.Add(sphere(atom_pos(0) + vecteur_a_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(1) + vecteur_a_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(2) + vecteur_a_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(3) + vecteur_a_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(4) + vecteur_a_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(5) + vecteur_a_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(6) + vecteur_a_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(7) + vecteur_a_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(8) + vecteur_a_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        'OPP
                        atomes.Children.Add(sphere(atom_pos(0) - vecteur_a_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(1) - vecteur_a_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(2) - vecteur_a_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(3) - vecteur_a_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(4) - vecteur_a_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(5) - vecteur_a_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(6) - vecteur_a_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(7) - vecteur_a_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(8) - vecteur_a_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                    End If

                    'ici il existe 8 points de symétrie
                    '----------------------------------
                    If Atom_Coord_X(j, i_sym) < 0.001 And Atom_Coord_Y(j, i_sym) < 0.001 And Atom_Coord_Z(j, i_sym) < 0.001 Then
                        ' An atom at the origin passes every test above, and here it gains copies
                        ' at +(a+b+c) and -(a+b)+c. Tallying every block for fractional (0,0,0)
                        ' gives 3 + 6 + 6 + 3 + 6 + 6 + 6 + 6 = 42 spheres. The three images in
                        ' each block coincide, since the threefold map leaves the origin fixed.
                        atomes.Children.Add(sphere(atom_pos(0) + vecteur_a_maille_lisse.X + vecteur_b_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(1) + vecteur_a_maille_lisse.Y + vecteur_b_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(2) + vecteur_a_maille_lisse.Z + vecteur_b_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(3) + vecteur_a_maille_lisse.X + vecteur_b_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(4) + vecteur_a_maille_lisse.Y + vecteur_b_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(5) + vecteur_a_maille_lisse.Z + vecteur_b_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(6) + vecteur_a_maille_lisse.X + vecteur_b_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(7) + vecteur_a_maille_lisse.Y + vecteur_b_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(8) + vecteur_a_maille_lisse.Z + vecteur_b_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        'OPP
                        atomes.Children.Add(sphere(atom_pos(0) - vecteur_a_maille_lisse.X - vecteur_b_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(1) - vecteur_a_maille_lisse.Y - vecteur_b_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(2) - vecteur_a_maille_lisse.Z - vecteur_b_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(3) - vecteur_a_maille_lisse.X - vecteur_b_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(4) - vecteur_a_maille_lisse.Y - vecteur_b_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(5) - vecteur_a_maille_lisse.Z - vecteur_b_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                        atomes.Children.Add(sphere(atom_pos(6) - vecteur_a_maille_lisse.X - vecteur_b_maille_lisse.X + vecteur_c_maille_lisse.X, atom_pos(7) - vecteur_a_maille_lisse.Y - vecteur_b_maille_lisse.Y + vecteur_c_maille_lisse.Y, atom_pos(8) - vecteur_a_maille_lisse.Z - vecteur_b_maille_lisse.Z + vecteur_c_maille_lisse.Z,
                                               Ratio_Atome, Atom_Stack, Atom_Slice, .atome_couleur(j).A, .atome_couleur(j).R, .atome_couleur(j).G, .atome_couleur(j).B))

                    End If
                End With
            Next
        Next
        'transformation aléatoire de la maille sur 3D pour la mise en route de la scene
        myRotateTransform3D = New RotateTransform3D()
        ' A fresh rotation and axis object replace any held from an earlier call, and
        ' atomes.Transform is overwritten, so the group restarts unrotated.
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        ' Axis (0,0,1) is the world Z axis. Keeping the AxisAngleRotation3D in a field lets the
        ' group be turned by setting Angle alone, without rebuilding the transform.
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        ' Angle is in degrees, and zero leaves every sphere where it was placed.
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        ' Assigning the transform to the group applies it to all the spheres added above at once.
        atomes.Transform = myRotateTransform3D
    End Sub

    ''' <summary>
    ''' Each call adds one more light to cube.Children and repoints myDirectionalLight at the newest
    ''' one, so calling it twice leaves two lights in the scene.
    ''' </summary>
    Private Sub init_light()
        'initialisation de la lumiere
        myDirectionalLight = New DirectionalLight()
        myDirectionalLight.Color = Windows.Media.Colors.White
        ' Only the direction of this vector counts for a directional light, so -10 on each axis
        ' behaves like -1, shining diagonally toward the negative X, Y and Z sides.
        myDirectionalLight.Direction = New Vector3D(-10, -10, -10)
        cube.Children.Add(myDirectionalLight)
    End Sub
#End Region

End Class
