' Builds a WPF 3D scene of a thin square slab, coloured axes and atom groups, and expands each
' atom of the current phase into its symmetry-equivalent fractional positions. sequenceplot
' rebuilds every group and visual from scratch, then attaches them to a new Viewport3D according
' to the Module_Education check boxes. It calls init_tole before the axes because axis positions
' and lengths come from the slab sizes. Trace_Atomes picks an atom-drawing routine by crystal
' system. Relit_Param fills the module-level coordinate arrays from la_phase_courante and the
' Wyckoff table.
Imports System.Math
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Partial Module Module_Education_3Dview
    ''' <summary>
    ''' Scene state shared by every routine here; sequenceplot replaces these groups and visuals on
    ''' each call, so no content survives from one plot to the next.
    ''' </summary>
    Private myViewport3D As New Viewport3D
    Private triangleMesh As New MeshGeometry3D
    Private myRotateTransform3D As RotateTransform3D
    Private myAxisAngleRotation3d As AxisAngleRotation3D
    Private myRotateTransform3D_2 As RotateTransform3D
    Private myAxisAngleRotation3d_2 As AxisAngleRotation3D
    Private myGeometryModel As GeometryModel3D
    Private cube As New Model3DGroup
    Private cube_2 As New Model3DGroup
    Private tole As New Model3DGroup
    Private axeX As New Model3DGroup
    Private axeY As New Model3DGroup
    Private axeZ As New Model3DGroup
    Private paxeX As New Model3DGroup
    Private paxeY As New Model3DGroup
    Private paxeZ As New Model3DGroup
    Private atomes As New Model3DGroup
    Private atomes2 As New Model3DGroup
    Private myDirectionalLight As DirectionalLight
    Private myPCamera As PerspectiveCamera
    Private myModelVisual3D As New ModelVisual3D
    Private myModelVisual3D_2 As New ModelVisual3D
    Private myModelVisual3D_tole As New ModelVisual3D
    Private myModelVisual3D_axeX As New ModelVisual3D
    Private myModelVisual3D_axeY As New ModelVisual3D
    Private myModelVisual3D_axeZ As New ModelVisual3D
    Private myModelVisual3D_paxeX As New ModelVisual3D
    Private myModelVisual3D_paxeY As New ModelVisual3D
    Private myModelVisual3D_paxeZ As New ModelVisual3D
    Private myModelVisual3D_atomes As New ModelVisual3D
    Private myModelVisual3D_atomes2 As New ModelVisual3D
    Private myModelVisual3D_arrete1 As New ModelVisual3D
    Private myModelVisual3D_arrete2 As New ModelVisual3D

    ''' <summary>
    ''' Module-level array of 12 points; Relit_Param declares a local PP of its own that hides it
    ''' inside that method.
    ''' </summary>
    Private PP(11) As Point3D
    Private dir_cryst() As Model3DGroup
    Private pdir_cryst() As Model3DGroup
    Private plan_cryst() As Model3DGroup
    Private ModelVisual3D_dir_cryst() As ModelVisual3D
    Private ModelVisual3D_pdir_cryst() As ModelVisual3D
    Private ModelVisual3D_plan_cryst() As ModelVisual3D
    Private material As DiffuseMaterial
    Private lacouleur As Color
    ''' <summary>
    ''' Slab dimensions, written by init_tole (15, 0.1, 15) and read by sequenceplot to place and
    ''' size the axes.
    ''' </summary>
    Private X_tole, Y_tole, Z_tole As Single
    Private nb_plan_cryst, nb_dir_cryst As Integer
    ''' <summary>
    ''' Indexed (atom, equivalent position); Relit_Param sizes the second dimension to 0..198, so at
    ''' most 199 positions per atom, with position 0 holding the atom's own reduced coordinates.
    ''' </summary>
    Private Atom_Coord_X(,) As Single
    Private Atom_Coord_Y(,) As Single
    Private Atom_Coord_Z(,) As Single
    Private Atoms_Selected() As Integer
    Private fi1, fi0, fi2 As Single

    ''' <summary>
    ''' Resetting the groups before init_tole matters because init_tole appends triangles to tole;
    ''' without the reset, each replot would stack another slab onto the old one.
    ''' </summary>
    Public Sub sequenceplot()
        cube = New Model3DGroup
        cube_2 = New Model3DGroup
        tole = New Model3DGroup
        axeX = New Model3DGroup
        axeY = New Model3DGroup
        axeZ = New Model3DGroup
        paxeX = New Model3DGroup
        paxeY = New Model3DGroup
        paxeZ = New Model3DGroup
        atomes = New Model3DGroup
        atomes2 = New Model3DGroup
        myModelVisual3D = New ModelVisual3D
        myModelVisual3D_2 = New ModelVisual3D
        myModelVisual3D_tole = New ModelVisual3D
        myModelVisual3D_axeX = New ModelVisual3D
        myModelVisual3D_axeY = New ModelVisual3D
        myModelVisual3D_axeZ = New ModelVisual3D
        myModelVisual3D_paxeX = New ModelVisual3D
        myModelVisual3D_paxeY = New ModelVisual3D
        myModelVisual3D_paxeZ = New ModelVisual3D
        myModelVisual3D_atomes = New ModelVisual3D
        myModelVisual3D_atomes2 = New ModelVisual3D
        myModelVisual3D_arrete1 = New ModelVisual3D

        myViewport3D = New Viewport3D
        init_tole()

        ' All three axes start at the slab corner (-7.5, -0.05, -7.5). X and Z are X_tole*1.1 =
        ' 16.5 long and Y is X_tole*0.25 = 3.75 long, so all lengths scale with X_tole rather than
        ' with each axis's own slab size.
        axeX = cylindre("X", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        axeY = cylindre("Y", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        axeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)

        ' Each paxe piece starts at the far end of its axis (for X, -7.5 + 16.5 = 9) and is
        ' X_tole*0.1 = 1.5 long, with 0.25 and 0.0 passed in place of the 0.1, 0.1 used for the
        ' axes.
        paxeX = cylindre("X", -X_tole / 2 + X_tole * 1.1, -Y_tole / 2, -Z_tole / 2, X_tole * 0.1, 0.25, 0.0, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        paxeY = cylindre("Y", -X_tole / 2, -Y_tole / 2 + X_tole * 0.25, -Z_tole / 2, X_tole * 0.1, 0.25, 0.0, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        paxeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2 + X_tole * 1.1, X_tole * 0.1, 0.25, 0.00, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)

        titi()
        If Module_Education.CB_add_second_orientation.Checked Then
            titi2()
        End If

        init_camera_light()

        ' Children are added in a fixed order: atoms, second atoms, cube, second cube, slab, then
        ' axes. Optional parts are only added when their check box is ticked, but every group
        ' above is built regardless.
        myModelVisual3D_atomes.Content = atomes
        myViewport3D.Children.Add(myModelVisual3D_atomes)
        If Module_Education.CB_add_second_orientation.Checked Then
            myModelVisual3D_atomes2.Content = atomes2
            myViewport3D.Children.Add(myModelVisual3D_atomes2)
        End If
        myModelVisual3D.Content = cube
        myViewport3D.Children.Add(myModelVisual3D)
        If Module_Education.CB_add_second_orientation.Checked Then
            myModelVisual3D_2.Content = cube_2
            myViewport3D.Children.Add(myModelVisual3D_2)
        End If
        If Module_Education.CB_show_sample.Checked Then
            myModelVisual3D_tole.Content = tole
            myViewport3D.Children.Add(myModelVisual3D_tole)
        End If

        If Module_Education.CB_show_axes.Checked Then
            myModelVisual3D_axeX.Content = axeX
            myViewport3D.Children.Add(myModelVisual3D_axeX)
            myModelVisual3D_axeY.Content = axeY
            myViewport3D.Children.Add(myModelVisual3D_axeY)
            myModelVisual3D_axeZ.Content = axeZ
            myViewport3D.Children.Add(myModelVisual3D_axeZ)

            myModelVisual3D_paxeX.Content = paxeX
            myViewport3D.Children.Add(myModelVisual3D_paxeX)
            myModelVisual3D_paxeY.Content = paxeY
            myViewport3D.Children.Add(myModelVisual3D_paxeY)
            myModelVisual3D_paxeZ.Content = paxeZ
            myViewport3D.Children.Add(myModelVisual3D_paxeZ)
        End If

        ' Only the finished viewport is handed to the control, replacing whatever scene it showed
        ' before.
        Module_Education.UserControl11.Content = myViewport3D
    End Sub
    Public Sub init_tole()
        Dim X1, Y1 As Point3D
        Dim X2, Y2 As Point3D
        Dim X3, Y3 As Point3D
        Dim X4, Y4 As Point3D
        Dim lacouleur As Color
        Dim j As Integer
        lacouleur = New Color
        j = 0

        ' A uniform grey, fully opaque; j is fixed at 0, so the slab is centred on the origin in
        ' Y.
        lacouleur = Color.FromArgb(255, 155, 155, 155)
        X_tole = 15
        Y_tole = 0.1
        Z_tole = 15

        ' X1..X4 are the bottom face corners at y = -0.05 and Y1..Y4 the matching top corners at y
        ' = +0.05, listed in the same order round the square so each Xn sits under Yn.
        X1 = New Point3D(-X_tole / 2, -Y_tole / 2 + j, -Z_tole / 2)
        X2 = New Point3D(+X_tole / 2, -Y_tole / 2 + j, -Z_tole / 2)
        X3 = New Point3D(+X_tole / 2, -Y_tole / 2 + j, +Z_tole / 2)
        X4 = New Point3D(-X_tole / 2, -Y_tole / 2 + j, +Z_tole / 2)

        Y1 = New Point3D(-X_tole / 2, +Y_tole / 2 + j, -Z_tole / 2)
        Y2 = New Point3D(+X_tole / 2, +Y_tole / 2 + j, -Z_tole / 2)
        Y3 = New Point3D(+X_tole / 2, +Y_tole / 2 + j, +Z_tole / 2)
        Y4 = New Point3D(-X_tole / 2, +Y_tole / 2 + j, +Z_tole / 2)

        ' Twelve triangles, two per face: four sides, then the top (Y points) and the bottom (X
        ' points).
        tole.Children.Add(CreateTriangleModel(X4, X3, Y3, lacouleur))
        tole.Children.Add(CreateTriangleModel(X4, Y3, Y4, lacouleur))

        tole.Children.Add(CreateTriangleModel(X3, X2, Y2, lacouleur))
        tole.Children.Add(CreateTriangleModel(X3, Y2, Y3, lacouleur))

        tole.Children.Add(CreateTriangleModel(X2, X1, Y1, lacouleur))
        tole.Children.Add(CreateTriangleModel(X2, Y1, Y2, lacouleur))

        tole.Children.Add(CreateTriangleModel(X1, X4, Y4, lacouleur))
        tole.Children.Add(CreateTriangleModel(X1, Y4, Y1, lacouleur))

        tole.Children.Add(CreateTriangleModel(Y4, Y3, Y2, lacouleur))
        tole.Children.Add(CreateTriangleModel(Y4, Y2, Y1, lacouleur))

        tole.Children.Add(CreateTriangleModel(X3, X4, X1, lacouleur))
        tole.Children.Add(CreateTriangleModel(X3, X1, X2, lacouleur))

        ' With the axis along Z and the angle at 0, the slab is unrotated. Keeping the rotation
        ' objects in module fields leaves the angle reachable from elsewhere in the module without
        ' rebuilding the mesh.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        tole.Transform = myRotateTransform3D
    End Sub
    Public Sub Trace_Atomes()

        ' Hexagonal phases use the Hexa routines only when CB_Maille_Multiple is ticked and fall
        ' back to the Tric routines otherwise. A SystemCrist string matching no case draws
        ' nothing.
        Select Case la_phase_courante.SystemCrist
            Case "Hexagonal"
                If Module_Education.CB_Maille_Multiple.Checked Then
                    trace_atomes_Hexa()
                    If Module_Education.CB_add_second_orientation.Checked Then
                        trace_atomes_Hexa2()
                    End If
                Else
                    trace_atomes_Tric()
                    If Module_Education.CB_add_second_orientation.Checked Then
                        trace_atomes_Tric2()
                    End If
                End If
            Case "Triclinic", "Cubic", "Tetragonal", "Orthorhombic", "Monoclinic", "Trigonal"
                trace_atomes_Tric()
                If Module_Education.CB_add_second_orientation.Checked Then
                    trace_atomes_Tric2()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Expands every atom of la_phase_courante into all positions of its Wyckoff site. It needs
    ''' .Spatial_Grp to be a 1-based index into Le_Wyck.
    ''' </summary>
    Private Sub Relit_Param()
        Dim Param1d(3) As Single
        Dim PP As Point3D
        Dim i, j As Integer
        Dim num_he_WY As Integer
        Dim le_Sym(3, 3) As Single

        With la_phase_courante
            ' The ReDim clears previous results, so every slot not written below stays 0.
            ReDim Atom_Coord_X(.NbAtome - 1, 198)
            ReDim Atom_Coord_Y(.NbAtome - 1, 198)
            ReDim Atom_Coord_Z(.NbAtome - 1, 198)
            ReDim Atoms_Selected(.NbAtome - 1)
            For i = 0 To .NbAtome - 1

                ' Stores the value Phases_Definition.Z_from_Symbol gives for the atom's symbol,
                ' one entry per atom.
                Atoms_Selected(i) = Phases_Definition.Z_from_Symbol(.symbol(i))

                ' Int floors, so each coordinate is reduced into [0, 1): 1.25 gives 0.25 and -0.25
                ' gives -0.25 - (-1) = 0.75.
                Param1d(0) = .Coord_X(i) - Int(.Coord_X(i))
                Param1d(1) = .Coord_Y(i) - Int(.Coord_Y(i))
                Param1d(2) = .Coord_Z(i) - Int(.Coord_Z(i))
                ' The fourth component of 1 makes this a homogeneous vector, so the translation
                ' column of the 4x4 symmetry matrix is applied.
                Param1d(3) = 1

                num_he_WY = -1
                For j = 0 To [Le_Wyck](.Spatial_Grp - 1).Nb_Wyck - 1
                    ' Matches on multiplicity and letter joined as text, e.g. 4 and "a" compare as
                    ' "4a". The first match in table order wins.
                    If .wyckoff_multi(i).ToString & .wyckoff_letter(i) = [Le_Wyck](.Spatial_Grp - 1).Multi(j).ToString & [Le_Wyck](.Spatial_Grp - 1).letter(j) Then
                        num_he_WY = j
                        Exit For
                    End If
                Next

                ' On a miss this atom is skipped and keeps the zeros left by the ReDim, while later
                ' atoms are still processed.
                If num_he_WY < 0 Then
                    MsgBox("Wyckoff notation not found!")
                    Continue For
                End If

                ' The atom's multiplicity is overwritten with the table's value for the matched
                ' site, so later code sees the table entry.
                .wyckoff_multi(i) = [Le_Wyck](.Spatial_Grp - 1).Multi(num_he_WY)

                Atom_Coord_X(i, 0) = Param1d(0)
                Atom_Coord_Y(i, 0) = Param1d(1)
                Atom_Coord_Z(i, 0) = Param1d(2)

                ' The site's multiplicity must not exceed 199, the size of the second array
                ' dimension.
                For j = 1 To [Le_Wyck](.Spatial_Grp - 1).Multi(num_he_WY) - 1 '-1 because the first equivalent position is always equal to x,y,z and it is treated right after.
                    ' Equivalent position j is parsed into a 4x4 matrix and applied to the reduced
                    ' coordinates. For example, x = 0.3 under -x gives -0.3, which the floor step
                    ' below turns into 0.7.
                    le_Sym = Decortique_sym([Le_Wyck](.Spatial_Grp - 1).Equi(num_he_WY).Txt(j))
                    PP = Phases_Definition.Produit_Matrice_Vecteur(le_Sym, Param1d)
                    Atom_Coord_X(i, j) = PP.X - Int(PP.X)
                    Atom_Coord_Y(i, j) = PP.Y - Int(PP.Y)
                    Atom_Coord_Z(i, j) = PP.Z - Int(PP.Z)
                Next
            Next
        End With
    End Sub
End Module
