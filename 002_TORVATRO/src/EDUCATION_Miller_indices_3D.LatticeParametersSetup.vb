' Builds a thin grey slab as a 3D model with a rotation about Z, and works out the shift a phase's
' cell needs for 120 and 240 degree turns. That shift uses the same scaling against the slab
' width. The module also picks an atom-drawing routine for each crystal system and fills the
' module-level atom coordinate buffers with the symmetry images of each atom. X_tole is shared:
' init_tole sets it and get_trans_vector scales every cell length by it, so init_tole has to run
' first for the shift to be non-zero.
Option Strict Off
Option Explicit On

Imports TORVATRO.Phases_Definition
Imports System.Windows.Interop
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Partial Public Module EDUCATION_Miller_indices_3D


    '===============
    '   Variables
    '===============


    Function get_trans_vector(ByVal laphase As Structure_Phase, larot As Single) As Media3D.Vector3D
        'calcul du vecteut de translation de la phase lors de la rotation
        ' pour appliquer la meme regle de calcul
        Dim trans_vector As New Media3D.Vector3D
        Dim p1 As Media3D.Point3D
        Dim p2 As Media3D.Point3D
        Dim p3 As Media3D.Point3D
        Dim pf As Media3D.Point3D


        Dim latt_al_cos As Single
        Dim latt_be_cos As Single
        Dim latt_ga_cos As Single


        Dim latt_al_sin As Single
        Dim latt_be_sin As Single
        Dim latt_ga_sin As Single
        Dim max_3D As Single
        Dim ax As Single
        Dim by As Single
        Dim cz As Single
        Dim ux As Single
        Dim uy As Single
        Dim uz As Single

        Dim vx As Single
        Dim vy As Single
        Dim vz As Single

        Dim wx As Single
        Dim wy As Single
        Dim wz As Single


        ' Angles are stored in degrees, so they are converted to radians once and their sines and
        ' cosines kept for the cell vectors below.
        latt_al_cos = Math.Cos(laphase.latt_al * Math.PI / 180)
        latt_be_cos = Math.Cos(laphase.latt_be * Math.PI / 180)
        latt_ga_cos = Math.Cos(laphase.latt_ga * Math.PI / 180)
        latt_al_sin = Math.Sin(laphase.latt_al * Math.PI / 180)
        latt_be_sin = Math.Sin(laphase.latt_be * Math.PI / 180)
        latt_ga_sin = Math.Sin(laphase.latt_ga * Math.PI / 180)


        ' The longest of a, b and c is scaled to X_tole/1.5 and the others keep their ratio to it;
        ' with a = b = c = 3 and X_tole = 15, ax = by = cz = 15/3*3/1.5 = 10.
        max_3D = Math.Max(laphase.latt_a, laphase.Latt_b)
        max_3D = Math.Max(max_3D, laphase.latt_c)

        ax = X_tole / max_3D * laphase.latt_a / 1.5
        by = X_tole / max_3D * laphase.Latt_b / 1.5
        cz = X_tole / max_3D * laphase.latt_c / 1.5
        ' a lies along X and b in the XY plane at angle gamma from it; with by = 10 and gamma =
        ' 120, v = (-5, 8.66, 0).
        ux = ax
        uy = 0
        uz = 0
        vx = by * latt_ga_cos
        vy = by * latt_ga_sin
        vz = 0
        wx = cz * latt_be_cos
        wy = cz * (latt_al_cos - latt_be_cos * latt_ga_cos) / latt_ga_sin
        wz = cz * Math.Sqrt(latt_ga_sin * latt_ga_sin - latt_al_cos * latt_al_cos - latt_be_cos * latt_be_cos + 2 * latt_al_cos * latt_be_cos * latt_ga_cos) / latt_ga_sin

        p1 = New Media3D.Point3D(0, 0, 0)
        p2 = New Media3D.Point3D(ux, uy, uz)
        p3 = New Media3D.Point3D(vx, vy, vz)


        Dim ptA, ptB, ptC, ptD, ptE, ptF, ptG, ptH As Media3D.Point3D
        Dim ptI = p1 + p2
        Dim ptJ = p1 + p3
        Dim ptK = p1 + p2 + p3
        Dim ptm1 = p3 + p1
        ' pf is the far corner a+b of the base parallelogram, (10-5, 8.66, 0) = (5, 8.66, 0) in
        ' the example.
        pf = p1 + p2 + p3
        pf.X = pf.X
        pf.Y = pf.Y
        pf.Z = pf.Z


        ' Only exact values 120 and 240 give a shift, and any other angle, 0 included, returns the
        ' zero vector; in the example 120 gives (0, 8.66, 0) and 240 gives (5, 2.5, 0).
        If larot = 120 Then
            trans_vector.X = 0
            trans_vector.Y = pf.Y
            trans_vector.Z = 0

        End If
        If larot = 240 Then
            trans_vector.X = pf.X
            trans_vector.Y = pf.X / 2
            trans_vector.Z = 0

        End If

        Return trans_vector

    End Function

    ''' <summary>
    ''' Builds a 15 x 0.1 x 15 box centred on the origin from twelve triangles, two per face, then
    ''' sets a Z-axis rotation as its transform; each call appends another twelve triangles to tole
    ''' and replaces that transform.
    ''' </summary>
    Sub init_tole()

        Dim pt1 As Media3D.Point3D
        Dim pt2 As Media3D.Point3D
        Dim pt3 As Media3D.Point3D
        Dim pt4 As Media3D.Point3D
        Dim pt5 As Media3D.Point3D
        Dim pt6 As Media3D.Point3D
        Dim pt7 As Media3D.Point3D
        Dim pt8 As Media3D.Point3D
        Dim couleur As Color = New Color

        ' inc_4mem shifts every vertex along Y by the same amount; at 0 the slab spans Y from
        ' -0.05 to 0.05.
        Dim inc_4mem As Integer = 0

        couleur = Color.FromArgb(255, 155, 155, 155)

        ' These sizes also set the drawing scale used by get_trans_vector through X_tole.
        X_tole = 15
        Y_tole = 0.1
        Z_tole = 15

        pt1 = New Point3D(-X_tole / 2, -Y_tole / 2 + inc_4mem, -Z_tole / 2)
        pt2 = New Point3D(X_tole / 2, -Y_tole / 2 + inc_4mem, -Z_tole / 2)
        pt3 = New Point3D(X_tole / 2, -Y_tole / 2 + inc_4mem, Z_tole / 2)
        pt4 = New Point3D(-X_tole / 2, -Y_tole / 2 + inc_4mem, Z_tole / 2)
        pt5 = New Point3D(-X_tole / 2, Y_tole / 2 + inc_4mem, -Z_tole / 2)
        pt6 = New Point3D(X_tole / 2, Y_tole / 2 + inc_4mem, -Z_tole / 2)
        pt7 = New Point3D(X_tole / 2, Y_tole / 2 + inc_4mem, Z_tole / 2)
        pt8 = New Point3D(-X_tole / 2, Y_tole / 2 + inc_4mem, Z_tole / 2)

        tole.Children.Add(CreateTriangleModel(pt4, pt3, pt7, couleur))
        tole.Children.Add(CreateTriangleModel(pt4, pt7, pt8, couleur))

        tole.Children.Add(CreateTriangleModel(pt3, pt2, pt6, couleur))
        tole.Children.Add(CreateTriangleModel(pt3, pt6, pt7, couleur))

        tole.Children.Add(CreateTriangleModel(pt2, pt1, pt5, couleur))
        tole.Children.Add(CreateTriangleModel(pt2, pt5, pt6, couleur))

        tole.Children.Add(CreateTriangleModel(pt1, pt4, pt8, couleur))
        tole.Children.Add(CreateTriangleModel(pt1, pt8, pt5, couleur))

        tole.Children.Add(CreateTriangleModel(pt8, pt7, pt6, couleur))
        tole.Children.Add(CreateTriangleModel(pt8, pt6, pt5, couleur))


        tole.Children.Add(CreateTriangleModel(pt3, pt4, pt1, couleur))
        tole.Children.Add(CreateTriangleModel(pt3, pt1, pt2, couleur))
        ' The rotation object is kept in myAxisAngleRotation3d, so changing its Angle later turns
        ' tole about Z without rebuilding the mesh; it starts at 0 degrees.
        myRotateTransform3D = New RotateTransform3D()

        myAxisAngleRotation3d = New AxisAngleRotation3D

        myAxisAngleRotation3d.Axis = New Media3D.Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        tole.Transform = myRotateTransform3D
    End Sub
    Sub Trace_Atomes(ByVal laphase As Structure_Phase)
        'marque les places des atomes
        ' selon le resultat du calcul de la maille
        Select Case laphase.SystemCrist
            Case "Hexagonal"
                ' Hexagonal phases use the hexagonal routine only when the multiple-cell box is
                ' ticked, otherwise the triclinic one; a system name outside these cases draws
                ' nothing.
                If EDUCATION_Miller_indices.CB_Maille_Multiple.Checked = True Then
                    trace_atomes_Hexa(laphase)
                Else
                    trace_atomes_Tric(laphase)
                End If
            Case "Triclinic", "Cubic", "Orthorhombic", "Tetragonal", "Monoclinic", "Trigonal"
                trace_atomes_Tric(laphase)
        End Select


    End Sub

    ''' <summary>
    ''' Fills Atom_Coord_X/Y/Z and Atoms_Selected for each atom by finding its Wyckoff entry in the
    ''' space-group table and applying each equivalent-position operator to each stored position,
    ''' with every result reduced into the unit cell.
    ''' </summary>
    Private Sub Relit_Param(ByVal laphase As Structure_Phase)
        ' reprend les coordonnées  dans la structure laphase
        ' et les cale dans la maille puis applique tous
        ' les opérateurs de symétrie

        Dim ipos As System.Int32
        Dim ipos_sym As System.Int32
        Dim pos(3) As Single
        Dim coord_res As Media3D.Point3D
        Dim matrice(3, 3) As Single

        ' création des buffers qui décrivent les position atomes

        ReDim Atom_Coord_X(laphase.NbAtome - 1, 198)
        ' Each atom gets 199 image slots, indices 0 to 198, so the number of stored positions
        ' times the multiplicity must stay within that.
        ReDim Atom_Coord_Y(laphase.NbAtome - 1, 198)
        ReDim Atom_Coord_Z(laphase.NbAtome - 1, 198)

        ReDim Atoms_Selected(laphase.NbAtome - 1)


        For ipos = 0 To laphase.NbAtome - 1 ' parcours des atomes
            Atoms_Selected(ipos) = Phases_Definition.Z_from_Symbol(laphase.symbol(ipos)) ' le symbol de l'atome
            ' est converti en Z (numéro atomique)

            pos(0) = laphase.Coord_X(ipos) - Int(laphase.Coord_X(ipos))
            ' Int floors, so subtracting it maps any coordinate into [0,1): 1.25 becomes 0.25 and
            ' -0.25 becomes 0.75.
            pos(1) = laphase.Coord_Y(ipos) - Int(laphase.Coord_Y(ipos))
            pos(2) = laphase.Coord_Z(ipos) - Int(laphase.Coord_Z(ipos))
            pos(3) = 1

            'recherche de la position Wyckoff qui correspond à l'atome
            Dim ind_pos_wyck As Integer = -1

            ' The match compares multiplicity and letter joined as text, for example "4" + "a" =
            ' "4a", against each entry of the table for the 1-based Spatial_Grp.
            For i = 0 To Le_Wyck(laphase.Spatial_Grp - 1).Nb_Wyck - 1
                If laphase.wyckoff_multi(ipos).ToString + laphase.wyckoff_letter(ipos) = Le_Wyck(laphase.Spatial_Grp - 1).Multi(i).ToString + Le_Wyck(laphase.Spatial_Grp - 1).letter(i) Then
                    ind_pos_wyck = i
                    Exit For
                End If
            Next i

            ' The arrays have already been reallocated at this point. This atom keeps zero
            ' coordinates, and later atoms are still processed.
            If ind_pos_wyck < 0 Then
                MsgBox("Wyckoff notation not found!")
                Continue For
            End If


            ' The table's multiplicity decides how many equivalent-position lines are applied to
            ' each stored position below.
            laphase.wyckoff_multi(ipos) = Le_Wyck(laphase.Spatial_Grp - 1).Multi(ind_pos_wyck)

            Atom_Coord_X(ipos, 0) = pos(0)
            Atom_Coord_Y(ipos, 0) = pos(1)
            Atom_Coord_Z(ipos, 0) = pos(2)


            ' Starting at -1 makes the first image land in slot 0, replacing the reduced input
            ' position, and later images fill consecutive slots across all jj.
            ipos_sym = -1
            For jj = 0 To laphase.atom_position(ipos).Count - 1
                For kk = 0 To laphase.wyckoff_multi(ipos) - 1
                    ipos_sym += 1

                    pos(0) = laphase.atom_position(ipos)(jj).X - Int(laphase.atom_position(ipos)(jj).X)
                    pos(1) = laphase.atom_position(ipos)(jj).Y - Int(laphase.atom_position(ipos)(jj).Y)
                    pos(2) = laphase.atom_position(ipos)(jj).Z - Int(laphase.atom_position(ipos)(jj).Z)
                    pos(3) = 1
                    '  pos  décrit la position confondue avec la position
                    ' de l'atome symétrique de celle repertoriée dans liste_atom_position
                    ' en mettant le résultat dans [0,1[ 
                    'retrouver les parametres de la ligne correspondante dans le fichier get_sg
                    matrice = Decortique_sym(Le_Wyck(laphase.Spatial_Grp - 1).Equi(ind_pos_wyck).Txt(kk))


                    ' matrice is the result of Decortique_sym for the kk-th equivalent-position
                    ' text, and pos carries a fourth component of 1, the homogeneous form for a
                    ' 4x4 product.
                    coord_res = Phases_Definition.Produit_Matrice_Vecteur(matrice, pos)

                    ' Operators can push a coordinate outside the cell, so it is reduced again,
                    ' for example 1.5 to 0.5 or -0.5 to 0.5.
                    Atom_Coord_X(ipos, ipos_sym) = (coord_res.X - Int(coord_res.X))
                    Atom_Coord_Y(ipos, ipos_sym) = (coord_res.Y - Int(coord_res.Y))
                    Atom_Coord_Z(ipos, ipos_sym) = (coord_res.Z - Int(coord_res.Z))


                Next kk
            Next jj
        Next ipos

        ' laphase was passed ByVal, so assigning Nothing only clears the local parameter and
        ' leaves the caller's variable unchanged.
        laphase = Nothing
    End Sub


End Module
