' Builds the WPF 3D scene of one crystal phase and hands it to the phases_test form: a grey plate,
' coloured axes, the unit cell as translucent faces and tube-shaped edges, one sphere per atom
' position, and a camera and light placed on a sphere around the origin. plot_maille_3D runs the
' steps, and their order matters because they share module state. init_tole sets X_tole, which
' scales every lattice length. titi and init_tric write the cell corners into PP. Relit_Param
' fills Atom_Coord_X/Y/Z from the Wyckoff symmetry strings through Decortique_sym, and the atom
' tracers turn those fractional coordinates into points using PP. The camera routines can be
' called later to move the eye and the light without rebuilding any geometry.
Imports System.Windows
Imports System.Windows.Media.Media3D
Imports System.Math
Imports System.Windows.Media
Imports System.Windows.Controls
Imports System.Windows.Media.Imaging
Imports System.Windows.Media.RenderOptions
Imports System.Windows.Interop.Imaging
Module Trace_une_maille_en_3D
    ''' <summary>
    ''' Scratch rotation objects. Every builder assigns a fresh
    ''' RotateTransform3D/AxisAngleRotation3D pair here and gives it to one group, so these fields
    ''' end up holding whichever pair was attached last, not the pair of a particular model.
    ''' </summary>
    Dim myRotateTransform3D As RotateTransform3D
    Dim myAxisAngleRotation3d As AxisAngleRotation3D
    Dim myRotateTransform3D_2 As RotateTransform3D
    Dim myAxisAngleRotation3d_2 As AxisAngleRotation3D
    ''' <summary>
    ''' One GeometryModel3D per sphere drawn, indexed by a running counter. The tracers re-dimension
    ''' it to 0..5000, so a drawing that needs more than 5001 spheres, copies included, raises an
    ''' index-out-of-range exception.
    ''' </summary>
    Private GeometryModel3D_atom() As GeometryModel3D
    ''' <summary>
    ''' The one-pixel image brush most recently built for an atom type. Each type's material gets a
    ''' new brush, so replacing this field does not change materials that were built earlier.
    ''' </summary>
    Dim ImgBsh0 As ImageBrush
    Dim myGeometryModel As GeometryModel3D
    Dim myDirectionalLight As DirectionalLight
    Dim myPCamera As PerspectiveCamera
    Dim dir_cryst() As Model3DGroup
    Dim pdir_cryst() As Model3DGroup
    Dim plan_cryst() As Model3DGroup
    Dim ModelVisual3D_dir_cryst() As ModelVisual3D
    Dim ModelVisual3D_pdir_cryst() As ModelVisual3D
    Dim ModelVisual3D_plan_cryst() As ModelVisual3D
    ''' <summary>
    ''' Overwritten by every CreateTriangleModel call. Each triangle keeps the DiffuseMaterial
    ''' instance that was created for it.
    ''' </summary>
    Dim material As DiffuseMaterial
    ''' <summary>
    ''' Face colour whose alpha comes from the faces-transparency spinner. titi sets it, and
    ''' init_tric and init_hexa read it, so it must be set before either of them draws faces.
    ''' </summary>
    Dim lacouleur As Color
    ''' <summary>
    ''' Plate dimensions, written by init_tole. X_tole is also the reference length of the whole
    ''' scene: lattice lengths are scaled so that the longest becomes X_tole / 1.5, and the axes are
    ''' sized from it. init_tole must therefore run before get_trans_vector, titi or the axes are
    ''' built.
    ''' </summary>
    Private X_tole, Y_tole, Z_tole As Single
    Dim nb_plan_cryst, nb_dir_cryst As Integer
    ''' <summary>
    ''' Fractional coordinates of every symmetry-equivalent position, indexed [atom type,
    ''' equivalent]. Relit_Param fills them and the atom tracers read them. The second bound of 198
    ''' allows each atom type at most 199 equivalents.
    ''' </summary>
    Private Atom_Coord_X(,), Atom_Coord_Y(,), Atom_Coord_Z(,) As Single
    ''' <summary>
    ''' Atomic number of each atom type, from Z_from_Symbol. The tracers subtract one from it to
    ''' index the periodic-table atom list and read the atomic radius.
    ''' </summary>
    Private Atoms_Selected() As Integer
    Dim fi1, fi0, fi2 As Single
    Dim PlanmeshGeometry3D_sample As MeshGeometry3D = New MeshGeometry3D()
    Dim PlanmeshGeometry3D_0 As MeshGeometry3D = New MeshGeometry3D()
    Dim PlanSectionGeometryModel3D_0 As GeometryModel3D = New GeometryModel3D()
    Dim myViewport3D As Viewport3D = New Viewport3D()
    Dim triangleMesh As MeshGeometry3D = New MeshGeometry3D()
    ''' <summary>
    ''' Scene groups: cube holds the cell faces, the edges and a light, atomes holds the spheres,
    ''' and tole holds the plate. plot_maille_3D replaces them with fresh instances on each call, so
    ''' shapes do not pile up across redraws.
    ''' </summary>
    Dim cube As Model3DGroup = New Model3DGroup
    Dim cube_2 As Model3DGroup = New Model3DGroup
    Dim tole As Model3DGroup = New Model3DGroup
    Dim axeX As Model3DGroup = New Model3DGroup
    Dim axeY As Model3DGroup = New Model3DGroup
    Dim axeZ As Model3DGroup = New Model3DGroup
    Dim paxeX As Model3DGroup = New Model3DGroup
    Dim paxeY As Model3DGroup = New Model3DGroup
    Dim paxeZ As Model3DGroup = New Model3DGroup
    Dim atomes As Model3DGroup = New Model3DGroup
    Dim atomes2 As Model3DGroup = New Model3DGroup
    Dim myModelVisual3D As ModelVisual3D = New ModelVisual3D()
    Dim myModelVisual3D_2 As ModelVisual3D = New ModelVisual3D()
    Dim myModelVisual3D_tole As ModelVisual3D = New ModelVisual3D()
    Dim myModelVisual3D_axeX As ModelVisual3D = New ModelVisual3D()
    Dim myModelVisual3D_axeY As ModelVisual3D = New ModelVisual3D()
    Dim myModelVisual3D_axeZ As ModelVisual3D = New ModelVisual3D()
    Dim myModelVisual3D_paxeX As ModelVisual3D = New ModelVisual3D()
    Dim myModelVisual3D_paxeY As ModelVisual3D = New ModelVisual3D()
    Dim myModelVisual3D_paxeZ As ModelVisual3D = New ModelVisual3D()
    Dim myModelVisual3D_atomes As ModelVisual3D = New ModelVisual3D()
    Dim myModelVisual3D_atomes2 As ModelVisual3D = New ModelVisual3D()
    Dim myModelVisual3D_arrete1 As ModelVisual3D = New ModelVisual3D()
    Dim myModelVisual3D_arrete2 As ModelVisual3D = New ModelVisual3D()
    ''' <summary>
    ''' Reference points of the drawn cell. init_tric stores the eight parallelepiped corners in
    ''' 0..7, centred on the world origin: 0 is the origin corner, 1 the end of a, 4 the end of b, 3
    ''' the end of c and 6 the far corner. init_hexa stores the twelve prism vertices in 0..11. The
    ''' atom tracers derive their lattice vectors from these points.
    ''' </summary>
    Dim PP(11) As Point3D

    ''' <summary>
    ''' Win32 GDI call that releases the HBITMAP made by Bitmap.GetHbitmap. The caller owns that
    ''' handle, and the garbage collector does not free it.
    ''' </summary>
    Friend Declare Function DeleteObject Lib "gdi32" (ByVal hObject As IntPtr) As Boolean

    ''' <summary>
    ''' Rebuilds the whole scene for laphase and installs it in UserControl11. Every group, every
    ''' visual and the viewport are recreated first, so a call never adds to an earlier drawing.
    ''' init_tole must come before the axes and titi because both read X_tole, and titi must come
    ''' before the atom tracer because it writes PP.
    ''' </summary>
    Public Sub plot_maille_3D(laphase As Structure_Phase)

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
        myModelVisual3D = New ModelVisual3D()
        myModelVisual3D_2 = New ModelVisual3D()
        myModelVisual3D_tole = New ModelVisual3D()
        myModelVisual3D_axeX = New ModelVisual3D()
        myModelVisual3D_axeY = New ModelVisual3D()
        myModelVisual3D_axeZ = New ModelVisual3D()
        myModelVisual3D_paxeX = New ModelVisual3D()
        myModelVisual3D_paxeY = New ModelVisual3D()
        myModelVisual3D_paxeZ = New ModelVisual3D()
        myModelVisual3D_atomes = New ModelVisual3D()
        myModelVisual3D_atomes2 = New ModelVisual3D()
        myModelVisual3D_arrete1 = New ModelVisual3D()
        ' The new viewport replaces the displayed one only at the end of the method, when it is
        ' assigned to UserControl11.
        myViewport3D = New Viewport3D()

        init_tole()
        'initialisation des 3 axes principaux

        axeX = cylindre("X", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        ' All three shafts, axeX included, start at the plate's lower corner, which is (-7.5,
        ' -0.05, -7.5) with the sizes from init_tole. The X and Z shafts are X_tole × 1.1 = 16.5
        ' long and the Y shaft only X_tole × 0.25 = 3.75. The colours match those init_tric gives
        ' the edges along a, b and c from the origin corner.
        axeY = cylindre("Y", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        axeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)
        ' The three short pieces start where each shaft ends: 16.5 along X and Z, and 3.75 along
        ' Y, from the plate corner. Each is X_tole × 0.1 = 1.5 long and passes 0.25 and 0 as its
        ' two radius arguments to cylindre.
        paxeX = cylindre("X", -X_tole / 2 + X_tole * 1.1, -Y_tole / 2, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        paxeY = cylindre("Y", -X_tole / 2, -Y_tole / 2 + X_tole * 0.25, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        paxeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2 + X_tole * 1.1, X_tole * 0.1, 0.25, 0, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)

        ' titi sets lacouleur, builds the cell in cube, and through init_tric writes the PP
        ' corners that trace_atomes_Tric needs for its lattice vectors.
        titi(laphase)

        ' Relit_Param runs immediately before the tracer because it re-dimensions and refills
        ' Atom_Coord_X/Y/Z and Atoms_Selected for this phase. Without it, the tracer would read
        ' whatever an earlier phase left in those arrays.
        If My.Forms.phases_test.CB_ShowAtoms.Checked = True Then
            Relit_Param(laphase)
            trace_atomes_Tric(laphase)
        End If

        ' Camera and light are set up after the cell because init_camera_light adds the light to
        ' cube. The position comes from the current trackbar values.
        init_camera_light()

        ' For hexagonal cells with the multiple-cell option, two extra copies of the atoms and of
        ' the cell are added. Each copy is a clone of atomes or cube, so the originals keep their
        ' own transform. The copies are turned by 120° and by 240° about Z, with a shift from
        ' get_trans_vector before each turn.
        If laphase.SystemCrist = "Hexagonal" And My.Forms.phases_test.CB_Maille_Multiple.Checked = True Then
            ' Only the 120° case of get_trans_vector is used here. For a = b = 3, c = 5, γ = 120°
            ' and α = β = 90°, it returns (0, 5.196, 0).
            Dim levecteur = get_trans_vector(laphase, 120.0)
            Dim myTranslateTransform3D = New TranslateTransform3D(levecteur)
            Dim atome_a_0 = atomes.Clone

            'troisieme macle
            myRotateTransform3D = New RotateTransform3D()
            myAxisAngleRotation3d = New AxisAngleRotation3D()
            myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
            myAxisAngleRotation3d.Angle = 120
            myRotateTransform3D.Rotation = myAxisAngleRotation3d
            ' Transform3DGroup applies its children in order, so each point is first shifted by
            ' levecteur and then turned 120° about the Z axis through the world origin. With the
            ' vector above, a point at the origin goes to (0, 5.196, 0) and then to (-4.5, -2.598,
            ' 0).
            Dim Tg0 As Transform3DGroup = New Transform3DGroup()
            Tg0.Children.Add(myTranslateTransform3D)
            Tg0.Children.Add(myRotateTransform3D)
            atome_a_0.Transform = Tg0
            Dim myModel_macle_0 As ModelVisual3D = New ModelVisual3D()
            myModel_macle_0.Content = atome_a_0
            myViewport3D.Children.Add(myModel_macle_0)

            'macle de macle
            Dim atome_a_1 = atomes.Clone
            myRotateTransform3D = New RotateTransform3D()
            myAxisAngleRotation3d = New AxisAngleRotation3D()
            myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
            myAxisAngleRotation3d.Angle = 120
            myRotateTransform3D.Rotation = myAxisAngleRotation3d
            ' Applying the shift-then-turn pair twice gives the second copy. The same origin point
            ' continues from (-4.5, -2.598, 0) to (-4.5, 2.598, 0) and then to (0, -5.196, 0).
            Dim Tg1 As Transform3DGroup = New Transform3DGroup()
            Tg1.Children.Add(myTranslateTransform3D)
            Tg1.Children.Add(myRotateTransform3D)
            Tg1.Children.Add(myTranslateTransform3D)
            Tg1.Children.Add(myRotateTransform3D)
            atome_a_1.Transform = Tg1
            Dim myModel_macle_1 As ModelVisual3D = New ModelVisual3D()
            myModel_macle_1.Content = atome_a_1
            myViewport3D.Children.Add(myModel_macle_1)
            ' The cell copies use exactly the same one-step and two-step transforms as the atom
            ' copies, so faces, edges and spheres stay aligned.
            Dim cube_0 = cube.Clone
            myRotateTransform3D = New RotateTransform3D()
            myAxisAngleRotation3d = New AxisAngleRotation3D()
            myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
            myAxisAngleRotation3d.Angle = 120
            myRotateTransform3D.Rotation = myAxisAngleRotation3d
            Dim Tg_cube As Transform3DGroup = New Transform3DGroup()
            Tg_cube.Children.Add(myTranslateTransform3D)
            Tg_cube.Children.Add(myRotateTransform3D)
            cube_0.Transform = Tg_cube
            Dim myModel_macle_cube As ModelVisual3D = New ModelVisual3D()
            myModel_macle_cube.Content = cube_0
            myViewport3D.Children.Add(myModel_macle_cube)
            Dim cube__0 = cube.Clone
            myRotateTransform3D = New RotateTransform3D()
            myAxisAngleRotation3d = New AxisAngleRotation3D()
            myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
            myAxisAngleRotation3d.Angle = 120
            myRotateTransform3D.Rotation = myAxisAngleRotation3d
            Dim Tg_cube_2 As Transform3DGroup = New Transform3DGroup()
            Tg_cube_2.Children.Add(myTranslateTransform3D)
            Tg_cube_2.Children.Add(myRotateTransform3D)
            Tg_cube_2.Children.Add(myTranslateTransform3D)
            Tg_cube_2.Children.Add(myRotateTransform3D)
            cube__0.Transform = Tg_cube_2
            Dim myModel_macle_cube_2 As ModelVisual3D = New ModelVisual3D()
            myModel_macle_cube_2.Content = cube__0
            myViewport3D.Children.Add(myModel_macle_cube_2)

        End If


        ' The untransformed cell and atoms are added after the copies. WPF renders viewport
        ' children in order, which affects how the semi-transparent faces and spheres blend with
        ' what was drawn before them.
        myModelVisual3D.Content = cube
        myViewport3D.Children.Add(myModelVisual3D)

        myModelVisual3D_atomes.Content = atomes
        myViewport3D.Children.Add(myModelVisual3D_atomes)


        ' Replaces whatever scene the hosting control showed before.
        phases_test.UserControl11.Content = myViewport3D
    End Sub
    ''' <summary>
    ''' Returns the shift applied before each 120° turn of a cell copy. It rebuilds the cell edge
    ''' vectors as init_tric does, scaled so the longest lattice length becomes X_tole / 1.5, and
    ''' uses components of their sum, the far corner of the uncentred cell. For larot = 120 the
    ''' result is (0, corner Y, 0), and for 240 it is (corner X, corner X / 2, 0). Any other angle
    ''' leaves the return value at its default, the zero vector.
    ''' </summary>
    Public Function get_trans_vector(laphase As Structure_Phase, larot As Single) As Vector3D
        Dim Ray = Max(laphase.latt_a, laphase.Latt_b)
        Ray = Max(Ray, laphase.latt_c)

        ' With X_tole = 15 and a = b = 3, c = 5: Ray = 5, so A0 = B0 = 15 / 5 × 3 / 1.5 = 6 and C0
        ' = 15 / 5 × 5 / 1.5 = 10.
        Dim A0 As Single = X_tole / Ray * laphase.latt_a / 1.5
        Dim B0 As Single = X_tole / Ray * laphase.Latt_b / 1.5
        Dim C0 As Single = X_tole / Ray * laphase.latt_c / 1.5

        Dim CA As Single = (Cos(laphase.latt_al * Math.PI / 180))
        Dim CB As Single = (Cos(laphase.latt_be * Math.PI / 180))
        Dim CG As Single = (Cos(laphase.latt_ga * Math.PI / 180))
        Dim SA As Single = (Sin(laphase.latt_al * Math.PI / 180))
        Dim SB As Single = (Sin(laphase.latt_be * Math.PI / 180))
        Dim SG As Single = (Sin(laphase.latt_ga * Math.PI / 180))

        Dim ONE As Single
        Dim DBL As Single
        Dim n1 As Single
        Dim n2 As Single

        ' a lies along X, b lies in the XY plane at angle γ from a, and c gets the components that
        ' produce α and β. n7 divides by sin γ, so γ = 0° or 180° gives infinite or NaN
        ' coordinates. Angles that cannot form a cell make the square root negative, which
        ' Math.Sqrt turns into NaN.
        ONE = A0
        DBL = 0
        n1 = 0
        n2 = B0 * CG
        Dim n3 As Single = B0 * SG
        Dim n4 As Single = 0
        Dim n5 As Single = C0 * CB
        Dim n6 As Single = C0 * (CA - CB * CG) / SG
        ' With γ = 120° and α = β = 90°: n2 = 6 × -0.5 = -3, n3 = 6 × 0.866 = 5.196, n5 = n6 = 0,
        ' and n7 = 10 × sqrt(0.75) / 0.866 = 10. The corner sum oc0 is therefore (3, 5.196, 10).
        Dim n7 As Single = C0 * Sqrt(SG * SG - CA * CA - CB * CB + 2 * CA * CB * CG) / SG
        Dim o1 As Point3D = New Point3D(0, 0, 0)
        Dim o2 As Point3D = New Point3D(ONE, DBL, n1)
        Dim o3 As Point3D = New Point3D(n2, n3, n4)
        Dim o4 As Point3D = New Point3D(n5, n6, n7)
        Dim o5 = o2 + o3
        Dim o6 = o2 + o4
        Dim o7 = o2 + o3 + o4
        Dim o8 = o3 + o4
        Dim oc0 = o2 + o3 + o4
        oc0.X = oc0.X
        oc0.Y = oc0.Y
        oc0.Z = oc0.Z
        ' With that corner, larot 120 gives (0, 5.196, 0) and larot 240 gives (3, 1.5, 0). The
        ' comparisons are exact, so the caller must pass exactly 120.0 or 240.0 to get a non-zero
        ' shift.
        If larot = 120.0 Then
            get_trans_vector.X = 0.0
            get_trans_vector.Y = oc0.Y
            get_trans_vector.Z = 0.0
        End If
        If larot = 240.0 Then
            get_trans_vector.X = oc0.X
            get_trans_vector.Y = oc0.X / 2
            get_trans_vector.Z = 0.0

        End If


    End Function
    ''' <summary>
    ''' Builds the grey plate in tole and sets X_tole, Y_tole and Z_tole, which the rest of the
    ''' module uses as its scale. The plate is a 15 × 0.1 × 15 box centred on the origin, thin along
    ''' Y, made of twelve triangles, two per face.
    ''' </summary>
    Public Sub init_tole()
        Dim p0 As Point3D
        Dim p1 As Point3D
        Dim p2 As Point3D
        Dim p3 As Point3D
        Dim p4 As Point3D
        Dim p5 As Point3D
        Dim p6 As Point3D
        Dim p7 As Point3D
        Dim couleur As Color = New Color()
        ' Y_vis shifts the whole box along Y. At 0 the plate stays centred on the origin.
        Dim Y_vis As Integer = 0
        ' Opaque mid-grey: alpha 255 and red, green and blue all 155.
        couleur = System.Windows.Media.Color.FromArgb(CType(255, Byte), CType(155, Byte), CType(155, Byte), CType(155, Byte))
        X_tole = 15
        Y_tole = 0.1
        Z_tole = 15
        p0 = (New Point3D(-X_tole / 2, -Y_tole / 2 + Y_vis, -Z_tole / 2))
        p1 = (New Point3D(X_tole / 2, -Y_tole / 2 + Y_vis, -Z_tole / 2))
        p2 = (New Point3D(X_tole / 2, -Y_tole / 2 + Y_vis, Z_tole / 2))
        p3 = (New Point3D(-X_tole / 2, -Y_tole / 2 + Y_vis, Z_tole / 2))
        p4 = (New Point3D(-X_tole / 2, Y_tole / 2 + Y_vis, -Z_tole / 2))
        p5 = (New Point3D(X_tole / 2, Y_tole / 2 + Y_vis, -Z_tole / 2))
        p6 = (New Point3D(X_tole / 2, Y_tole / 2 + Y_vis, Z_tole / 2))
        p7 = (New Point3D(-X_tole / 2, Y_tole / 2 + Y_vis, Z_tole / 2))

        ' p0 to p3 form the lower Y face and p4 to p7 the upper one, in the same order. Each face
        ' is split along a diagonal into two triangles. CreateTriangleModel sets the material on
        ' both sides, so winding order does not hide any face.
        tole.Children.Add(CreateTriangleModel(p3, p2, p6, couleur)) 'face du dessus
        tole.Children.Add(CreateTriangleModel(p3, p6, p7, couleur))
        tole.Children.Add(CreateTriangleModel(p2, p1, p5, couleur))
        tole.Children.Add(CreateTriangleModel(p2, p5, p6, couleur))
        tole.Children.Add(CreateTriangleModel(p1, p0, p4, couleur))
        tole.Children.Add(CreateTriangleModel(p1, p4, p5, couleur))
        tole.Children.Add(CreateTriangleModel(p0, p3, p7, couleur))
        tole.Children.Add(CreateTriangleModel(p0, p7, p4, couleur))

        tole.Children.Add(CreateTriangleModel(p7, p6, p5, couleur))
        tole.Children.Add(CreateTriangleModel(p7, p5, p4, couleur))
        tole.Children.Add(CreateTriangleModel(p2, p3, p0, couleur)) 'face du dessous
        tole.Children.Add(CreateTriangleModel(p2, p0, p1, couleur))
        ' At angle 0 this rotation about Z leaves the plate exactly where it was built.
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0

        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        tole.Transform = myRotateTransform3D
    End Sub
    ''' <summary>
    ''' Per-site record: atom count, Wyckoff multiplicity and letter, and parallel arrays of
    ''' positions, occupancies, symbols and colours for that site.
    ''' </summary>
    Private Structure groupatom
        Dim nb_atom As Integer
        Dim wyckoff_multi As Integer
        Dim wyckoff_letter As String
        Dim position() As vecteur
        Dim occupancy() As Single
        Dim symbol() As String
        Dim couleur() As System.Drawing.Color
    End Structure
    ''' <summary>
    ''' Chooses the sphere tracer by crystal system. Hexagonal phases use trace_atomes_Hexa only
    ''' when the multiple-cell box is checked; every other listed system uses trace_atomes_Tric. Any
    ''' other SystemCrist string draws nothing. Relit_Param and a cell builder must already have
    ''' run, because both tracers read Atom_Coord_X/Y/Z and PP.
    ''' </summary>
    Public Sub Trace_Atomes(laphase As Structure_Phase)
        '
        Select Case laphase.SystemCrist
            Case "Hexagonal"
                If My.Forms.phases_test.CB_Maille_Multiple.Checked = True Then
                    trace_atomes_Hexa(laphase)
                Else
                    trace_atomes_Tric(laphase)
                End If
            Case "Triclinic", "Cubic", "Orthorhombic", "Tetragonal", "Monoclinic", "Trigonal"
                trace_atomes_Tric(laphase)
        End Select

    End Sub
    ''' <summary>
    ''' Expands each atom type's positions into all its symmetry-equivalent fractional positions.
    ''' The site of atom i is found by matching its multiplicity and letter against the table
    ''' Le_Wyck for the phase's space group; Spatial_Grp is 1-based, hence the -1. Decortique_sym
    ''' turns each symmetry string of that site into a 4×4 affine matrix, which is applied to the
    ''' position, and the result is reduced into [0, 1).
    ''' </summary>
    Private Sub Relit_Param(laphase As Structure_Phase)
        Dim b(3) As Single
        Dim c As Point3D
        Dim mm(3, 3) As Single
        Dim Nb_var, k, h As Integer
        With laphase
            'Pour ne pas recalculer la position des atomes equivalents a chaque tracé, 
            'Les positions atomiques de base et equivalentes sont calculees une seule fois et stockees dans Atom_Coord_X, Atom_Coord_Y, Atom_Coord_Z()
            ReDim Atom_Coord_X(.NbAtome - 1, 198)
            ' Re-dimensioning discards the previous phase's values. With 199 slots per atom type,
            ' atom_position(i).Count × multiplicity must stay at or below 199, or the stores below
            ' raise an index-out-of-range exception.
            ReDim Atom_Coord_Y(.NbAtome - 1, 198)
            ReDim Atom_Coord_Z(.NbAtome - 1, 198)
            ReDim Atoms_Selected(.NbAtome - 1)
            For i As Integer = 0 To .NbAtome - 1
                ' Atomic numbers are stored even for atom types that the Wyckoff check later
                ' skips, because the tracers index the periodic table with them for every type.
                Atoms_Selected(i) = Phases_Definition.Z_from_Symbol(.symbol(i))
                ' Int rounds toward negative infinity, so x - Int(x) lands in [0, 1). For example,
                ' 1.25 becomes 0.25 and -0.25 becomes 0.75.
                b(0) = .Coord_X(i) - Int(.Coord_X(i))
                b(1) = .Coord_Y(i) - Int(.Coord_Y(i))
                b(2) = .Coord_Z(i) - Int(.Coord_Z(i))
                b(3) = 1

                Nb_var = -1
                For iii As Integer = 0 To Le_Wyck(.Spatial_Grp - 1).Nb_Wyck - 1

                    ' Multiplicity and letter are compared as joined text, so 6 and "c" give "6c".
                    ' The first table row with the same text wins.
                    If .wyckoff_multi(i).ToString + .wyckoff_letter(i) = Le_Wyck(.Spatial_Grp - 1).Multi(iii).ToString + Le_Wyck(.Spatial_Grp - 1).letter(iii) Then
                        Nb_var = iii
                        Exit For
                    End If
                Next
                ' When a site is not matched, this atom type is skipped after the message. Its
                ' row keeps the zeros from the ReDim, and later atom types are still processed.
                If Nb_var < 0 Then
                    MsgBox("Wyckoff notation not found!")
                    Continue For
                End If
                ' Writes the table's multiplicity into the phase. The jj loop below and both
                ' tracers read wyckoff_multi, so the number of equivalents stored matches the
                ' number drawn.
                .wyckoff_multi(i) = Le_Wyck(.Spatial_Grp - 1).Multi(Nb_var)
                ' Slot 0 receives the reduced base coordinates. The loop below also starts h at 0,
                ' so the first symmetry operator's result then replaces them.
                Atom_Coord_X(i, 0) = b(0)
                Atom_Coord_Y(i, 0) = b(1)
                Atom_Coord_Z(i, 0) = b(2)

                ' h runs over every position k and every operator jj in one sequence. With 2
                ' positions and multiplicity 6, slots 0..11 are filled, with the six images of
                ' position 0 first.
                h = -1
                For k = 0 To laphase.atom_position(i).Count - 1
                    For jj As Integer = 0 To laphase.wyckoff_multi(i) - 1
                        h = h + 1
                        b(0) = laphase.atom_position(i)(k).X - Int(laphase.atom_position(i)(k).X)
                        b(1) = laphase.atom_position(i)(k).Y - Int(laphase.atom_position(i)(k).Y)
                        b(2) = laphase.atom_position(i)(k).Z - Int(laphase.atom_position(i)(k).Z)
                        b(3) = 1

                        ' Because b(3) = 1, the fourth matrix column acts as a translation, so mm
                        ' × b gives the transformed position plus the operator's shift.
                        mm = Decortique_sym(Le_Wyck(.Spatial_Grp - 1).Equi(Nb_var).Txt(jj))
                        c = Phases_Definition.Produit_Matrice_Vecteur(mm, b)

                        ' Example: operator "(-y,x-y,z+0.3333)" applied to (0.1, 0.2, 0.3) gives
                        ' (-0.2, -0.1, 0.6333), which reduces to (0.8, 0.9, 0.6333).
                        Atom_Coord_X(i, h) = c.X - Int(c.X)
                        Atom_Coord_Y(i, h) = c.Y - Int(c.Y)
                        Atom_Coord_Z(i, h) = c.Z - Int(c.Z)

                    Next jj
                Next k
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Turns one symmetry operator string, such as "(-y,x-y,z+0.3333)", into a 4×4 matrix. Row i
    ''' holds the x, y and z coefficients of output coordinate i in columns 0 to 2 and its constant
    ''' shift in column 3; row 3 stays zero. Only the exact spellings in the Select Case are
    ''' recognised, so spaces or other forms fall through to the Case Else message.
    ''' </summary>
    Public Function Decortique_sym(ttt As String) As Single(,)
        Dim LG As Integer = ttt.Length
        Dim stringArray() As String
        Dim mm(3, 3) As Single
        Dim i As Integer

        ' Splitting on parentheses and commas, with empty entries removed, leaves one token per
        ' coordinate, such as "-y", "x-y" and "z+0.3333". More than three tokens only produces a
        ' message, and the first three are still used. Fewer than three make stringArray(i) raise
        ' an index-out-of-range exception.
        stringArray = ttt.Split(New Char() {"("c, ")"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
        If stringArray.GetLength(0) > 3 Then
            MsgBox("Error during processing Wyckoff!")
        End If
        For i = 0 To 2
            Select Case stringArray(i)
                Case "x"
                    mm(i, 0) = 1.0
                Case "-x"
                    mm(i, 0) = -1.0
                Case "2x"
                    mm(i, 0) = 2.0
                Case "-2x"
                    mm(i, 0) = -2.0
                Case "x+0.25"
                    mm(i, 0) = 1.0
                    mm(i, 3) = 0.25
                Case "-x+0.25"
                    mm(i, 0) = -1.0
                    mm(i, 3) = 0.25
                Case "x+0.5"
                    mm(i, 0) = 1.0
                    mm(i, 3) = 0.5
                Case "-x+0.5"
                    mm(i, 0) = -1.0
                    mm(i, 3) = 0.5
                Case "x+0.3333"
                    mm(i, 0) = 1.0
                    mm(i, 3) = 0.3333
                Case "-x+0.3333"
                    mm(i, 0) = -1.0
                    mm(i, 3) = 0.3333
                Case "2x+0.3333"
                    mm(i, 0) = 2.0
                    mm(i, 3) = 0.3333
                Case "-2x+0.3333"
                    mm(i, 0) = -2.0
                    mm(i, 3) = 0.3333
                Case "x+0.6666"
                    mm(i, 0) = 1.0
                    mm(i, 3) = 0.6666
                Case "-x+0.6666"
                    mm(i, 0) = -1.0
                    mm(i, 3) = 0.6666
                Case "2x+0.6666"
                    mm(i, 0) = 2.0
                    mm(i, 3) = 0.6666
                Case "-2x+0.6666"
                    mm(i, 0) = -2.0
                    mm(i, 3) = 0.6666
                Case "x+0.75"
                    mm(i, 0) = 1.0
                    mm(i, 3) = 0.75
                Case "-x+0.75"
                    mm(i, 0) = -1.0
                    mm(i, 3) = 0.75
                Case "x+0.25+0.5"
                    mm(i, 0) = 1.0
                    mm(i, 3) = 0.25 + 0.5
                Case "-x+0.25+0.5"
                    mm(i, 0) = -1.0
                    mm(i, 3) = 0.25 + 0.5
                ' Sums that reach or pass 1 are reduced modulo 1 in the table itself. "x+0.5+0.5"
                ' gets shift 0 and "x+0.75+0.5" gets 0.25, which keeps every shift within [0, 1).
                Case "x+0.5+0.5"
                    mm(i, 0) = 1.0
                    mm(i, 3) = 0.0
                Case "-x+0.5+0.5"
                    mm(i, 0) = -1.0
                    mm(i, 3) = 0.0
                Case "x+0.75+0.5"
                    mm(i, 0) = 1.0
                    mm(i, 3) = 0.25
                Case "-x+0.75+0.5"
                    mm(i, 0) = -1.0
                    mm(i, 3) = 0.25
                Case "y"
                    mm(i, 1) = 1.0
                Case "-y"
                    mm(i, 1) = -1.0
                Case "y+0.25"
                    mm(i, 1) = 1.0
                    mm(i, 3) = 0.25
                Case "-y+0.25"
                    mm(i, 1) = -1.0
                    mm(i, 3) = 0.25
                Case "y+0.5"
                    mm(i, 1) = 1.0
                    mm(i, 3) = 0.5
                Case "-y+0.5"
                    mm(i, 1) = -1.0
                    mm(i, 3) = 0.5
                Case "y+0.3333"
                    mm(i, 1) = 1.0
                    mm(i, 3) = 0.3333
                Case "-y+0.3333"
                    mm(i, 1) = -1.0
                    mm(i, 3) = 0.3333
                Case "y+0.6666"
                    mm(i, 1) = 1.0
                    mm(i, 3) = 0.6666
                Case "-y+0.6666"
                    mm(i, 1) = -1.0
                    mm(i, 3) = 0.6666
                ' Mixed tokens such as "-x+y" set two coefficients in the same row. This row of
                ' the matrix then combines the x and y inputs into one output coordinate.
                Case "-x+y+0.6666"
                    mm(i, 0) = -1.0
                    mm(i, 1) = 1.0
                    mm(i, 3) = 0.6666
                Case "y+0.75"
                    mm(i, 1) = 1.0
                    mm(i, 3) = 0.75
                Case "-y+0.75"
                    mm(i, 1) = -1.0
                    mm(i, 3) = 0.75
                Case "y+0.25+0.5"
                    mm(i, 1) = 1.0
                    mm(i, 3) = 0.75
                Case "-y+0.25+0.5"
                    mm(i, 1) = -1.0
                    mm(i, 3) = 0.75
                Case "y+0.5+0.5"
                    mm(i, 1) = 1.0
                    mm(i, 3) = 0.0
                Case "-y+0.5+0.5"
                    mm(i, 1) = -1.0
                    mm(i, 3) = 0.0
                Case "y+0.75+0.5"
                    mm(i, 1) = 1.0
                    mm(i, 3) = 0.25
                Case "-y+0.75+0.5"
                    mm(i, 1) = -1.0
                    mm(i, 3) = 0.25
                Case "-x+y+0.3333"
                    mm(i, 0) = -1.0
                    mm(i, 1) = 1.0
                    mm(i, 3) = 0.3333
                Case "-x+y"
                    mm(i, 0) = -1.0
                    mm(i, 1) = 1.0
                Case "x-y"
                    mm(i, 0) = 1.0
                    mm(i, 1) = -1.0
                Case "x-y+0.3333"
                    mm(i, 0) = 1.0
                    mm(i, 1) = -1.0
                    mm(i, 3) = 0.3333
                Case "x-y+0.6666"
                    mm(i, 0) = 1.0
                    mm(i, 1) = -1.0
                    mm(i, 3) = 0.6666
                Case "z"
                    mm(i, 2) = 1.0
                Case "-z"
                    mm(i, 2) = -1.0
                Case "z+0.25"
                    mm(i, 2) = 1.0
                    mm(i, 3) = 0.25

                Case "-z+0.25"
                    mm(i, 2) = -1.0
                    mm(i, 3) = 0.25
                Case "z+0.5"
                    mm(i, 2) = 1.0
                    mm(i, 3) = 0.5

                Case "-z+0.5"
                    mm(i, 2) = -1.0
                    mm(i, 3) = 0.5
                Case "z+0.75"
                    mm(i, 2) = 1.0
                    mm(i, 3) = 0.75
                Case "-z+0.75"
                    mm(i, 2) = -1.0
                    mm(i, 3) = 0.75

                Case "z+0.3333"
                    mm(i, 2) = 1.0
                    mm(i, 3) = 0.3333
                Case "-z+0.3333"
                    mm(i, 2) = -1.0
                    mm(i, 3) = 0.3333

                Case "z+0.6666"
                    mm(i, 2) = 1.0
                    mm(i, 3) = 0.6666
                Case "-z+0.6666"
                    mm(i, 2) = -1.0
                    mm(i, 3) = 0.6666
                Case "z+0.25+0.5"
                    mm(i, 2) = 1.0
                    mm(i, 3) = 0.75

                Case "-z+0.25+0.5"
                    mm(i, 2) = -1.0
                    mm(i, 3) = 0.75
                Case "z+0.5+0.5"
                    mm(i, 2) = 1.0
                    mm(i, 3) = 0.0

                Case "-z+0.5+0.5"
                    mm(i, 2) = -1.0
                    mm(i, 3) = 0.0
                Case "z+0.75+0.5"
                    mm(i, 2) = 1.0
                    mm(i, 3) = 0.25

                Case "-z+0.75+0.5"
                    mm(i, 2) = -1.0
                    mm(i, 3) = 0.25
                ' Same modulo reduction: z+0.5+0.3333 stores 0.8333, and z+0.5+0.6666 = 1.1666
                ' stores 0.1666.
                Case "z+0.5+0.3333"
                    mm(i, 2) = 1.0
                    mm(i, 3) = 0.8333

                Case "-z+0.5+0.3333"
                    mm(i, 2) = -1.0
                    mm(i, 3) = 0.8333
                Case "z+0.5+0.6666"
                    mm(i, 2) = 1.0
                    mm(i, 3) = 0.1666

                Case "-z+0.5+0.6666"
                    mm(i, 2) = -1.0
                    mm(i, 3) = 0.1666
                ' Constant tokens set only the shift and leave the coefficients at zero, so that
                ' output coordinate is the same for every input position.
                Case "0"
                    mm(i, 3) = 0.0
                Case "0.08333"
                    mm(i, 3) = 0.08333
                Case "0.125"
                    mm(i, 3) = 0.125
                Case "0.25"
                    mm(i, 3) = 0.25
                Case "0.375"
                    mm(i, 3) = 0.375
                Case "0.41666"
                    mm(i, 3) = 0.41666
                Case "0.5"
                    mm(i, 3) = 0.5
                Case "0.58333"
                    mm(i, 3) = 0.58333
                Case "0.625"
                    mm(i, 3) = 0.625
                Case "0.75"
                    mm(i, 3) = 0.75
                Case "0.875"
                    mm(i, 3) = 0.875
                Case "0.91666"
                    mm(i, 3) = 0.91666
                Case "0+0.5"
                    mm(i, 3) = 0.5
                Case "0.125+0.5"
                    mm(i, 3) = 0.625
                Case "0.25+0.5"
                    mm(i, 3) = 0.75
                Case "0.375+0.5"
                    mm(i, 3) = 0.875
                ' 0.5+0.5 = 1 reduces to 0, and the following sums likewise drop the whole 1:
                ' 0.625+0.5 stores 0.125 and 0.875+0.5 stores 0.375.
                Case "0.5+0.5"
                    mm(i, 3) = 0.0
                Case "0.625+0.5"
                    mm(i, 3) = 0.125
                Case "0.75+0.5"
                    mm(i, 3) = 0.25
                Case "0.875+0.5"
                    mm(i, 3) = 0.375
                Case "0.1666"
                    mm(i, 3) = 0.1666
                Case "0.3333"
                    mm(i, 3) = 0.3333
                Case "0.6666"
                    mm(i, 3) = 0.6666
                Case "0.8333", "0.83333"
                    mm(i, 3) = 0.83333
                Case "0+0.3333"
                    mm(i, 3) = 0.3333
                Case "0+0.6666"
                    mm(i, 3) = 0.6666
                Case "0.25+0.3333"
                    mm(i, 3) = 0.58333
                Case "0.25+0.6666"
                    mm(i, 3) = 0.91666
                Case "0.5+0.3333"
                    mm(i, 3) = 0.8333
                Case "0.5+0.6666"
                    mm(i, 3) = 0.1666
                ' 0.75+0.3333 = 1.0833 reduces to 0.08333, and 0.75+0.6666 = 1.4166 reduces to
                ' 0.41666.
                Case "0.75+0.3333"
                    mm(i, 3) = 0.08333
                Case "0.75+0.6666"
                    mm(i, 3) = 0.41666
                ' An unrecognised token leaves its row all zero, so that coordinate becomes 0 for
                ' every position the matrix is applied to.
                Case Else
                    MsgBox("Unknown Atom Positions: " + stringArray(i))
            End Select


        Next


        Return mm
    End Function
    ''' <summary>
    ''' Adds one sphere to atomes for each stored equivalent position of each visible atom type.
    ''' Positions on the cell's zero faces also get copies on the opposite faces, edges and corner.
    ''' A fractional (x, y, z) becomes x·a + y·b + z·c + PP(0), where a, b and c are cell edges read
    ''' from PP, so init_tric must have written PP for this phase.
    ''' </summary>
    Public Sub trace_atomes_Tric(laphase As Structure_Phase)
        Dim Resolution_1, Resolution_2 As Single
        Dim coor(2) As Single
        Dim angle_min(laphase.NbAtome - 1) As Single
        Dim angle_max(laphase.NbAtome - 1) As Single

        'Taille des atomes
        Dim ray_min = Min(laphase.latt_a, laphase.Latt_b)
        ray_min = Min(ray_min, laphase.latt_c)
        ' The cell-based size computed here is then replaced by the spinner value, and inside the
        ' loop each type's size is recomputed from its atomic radius.
        Dim A0 As Single = X_tole / ray_min * laphase.latt_a / 1.5
        A0 = A0 / 10
        A0 = phases_test.NUD_Taille_Atome.Value
        Resolution_1 = 10
        Resolution_2 = 15
        Dim k_str() As String
        Dim Nb As Integer

        'Qualite du trace des spheres
        Select Case phases_test.CmB_Draw_Quality.SelectedItem
            ' An unlisted or empty selection keeps the Low values 10 and 15 set above. The pair is
            ' passed to genere_sphere_MeshGeometry3D as its two resolution arguments.
            Case "Low"
                Resolution_1 = 10
                Resolution_2 = 15
            Case "Medium"
                Resolution_1 = 15
                Resolution_2 = 20
            Case "High"
                Resolution_1 = 30
                Resolution_2 = 60
        End Select

        ' element_list may mix any of these separators. The index r of each element is also used
        ' as the index into btn_atom_CS, so the two must list elements in the same order.
        k_str = laphase.element_list.Split(New Char() {";"c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

        ' Cell edges from the corner points: a = PP(1) - PP(0), b = PP(4) - PP(0) and c = PP(3) -
        ' PP(0). The names do not follow the axis order: a01.. hold b and a11.. hold c.
        Dim a1 = PP(1).X - PP(0).X
        Dim a2 = PP(1).Y - PP(0).Y
        Dim a3 = PP(1).Z - PP(0).Z

        Dim a11 = PP(3).X - PP(0).X
        Dim a12 = PP(3).Y - PP(0).Y
        Dim a13 = PP(3).Z - PP(0).Z

        Dim a01 = PP(4).X - PP(0).X
        Dim a02 = PP(4).Y - PP(0).Y
        Dim a03 = PP(4).Z - PP(0).Z


        PlanmeshGeometry3D_sample.TextureCoordinates.Clear()
        PlanmeshGeometry3D_sample.TriangleIndices.Clear()
        PlanmeshGeometry3D_sample.Positions.Clear()
        ' ReDim without Preserve starts a fresh 0..5000 array. It does not remove spheres already
        ' in atomes; plot_maille_3D empties that group by replacing it.
        ReDim GeometryModel3D_atom(5000)

        Dim o As Integer
        Nb = -1
        Dim BrsColor As DiffuseMaterial
        ' When RB_Occupancy is checked, this whole block is skipped and atomes only receives the
        ' zero-angle transform at the end.
        If My.Forms.phases_test.RB_Occupancy.Checked = False Then
            For o = 0 To laphase.NbAtome - 1 'o designe un type d'atome numéroté depuis l'origine de la maille
                Dim n_eq As Integer
                For r As Integer = 0 To k_str.Length - 1
                    ' An atom type whose symbol matches an element with its btn_atom_CS toggle off
                    ' is skipped entirely by jumping to the label at the end of the loop, so none
                    ' of its colour, size or spheres are built.
                    If My.Forms.phases_test.btn_atom_CS(r) = False And laphase.symbol(o) = k_str(r) Then GoTo atome_suivant
                Next r
                Dim atome_a = New Model3DGroup

                'Taille de l'atome selon son rayon atomique
                If My.Forms.Tableau_periodique.les_atomes(Atoms_Selected(o) - 1).Atomic_Radius > 0 Then
                    ' The radius is the size spinner scaled by the atomic radius. A spinner value
                    ' of 1 with a radius of 120 gives 1 × 120 / 120 / 1.5 ≈ 0.667. If the atomic
                    ' radius is 0 or less, A0 is the bare spinner value.
                    A0 = phases_test.NUD_Taille_Atome.Value * My.Forms.Tableau_periodique.les_atomes(Atoms_Selected(o) - 1).Atomic_Radius / 120 / 1.5
                Else
                    A0 = phases_test.NUD_Taille_Atome.Value
                End If
                angle_min(o) = 0
                angle_max(o) = 360

                Dim couleur_fond_Materiau As System.Drawing.Color

                ' Alpha comes either from occupancy or from the transparency spinner. Occupancy
                ' 0.5 gives 127.5, which is converted to 128; spinner 0.2 gives 204. An occupancy
                ' above 1 gives an alpha over 255, which FromArgb rejects with an exception.
                If My.Forms.phases_test.CB_trans_Occupancy.Checked Then
                    couleur_fond_Materiau = System.Drawing.Color.FromArgb(laphase.Occupancy(o) * 255, laphase.atome_couleur(o).R, laphase.atome_couleur(o).G, laphase.atome_couleur(o).B)
                Else
                    couleur_fond_Materiau = System.Drawing.Color.FromArgb((1 - phases_test.NUD_Atom_Transparency.Value) * 255, laphase.atome_couleur(o).R, laphase.atome_couleur(o).G, laphase.atome_couleur(o).B)
                End If

                'Pour gerer la transparence du materiau 3D
                Dim img = New System.Drawing.Bitmap(1, 1, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                ' The colour is painted into a one-pixel ARGB bitmap, which is turned into a WPF
                ' BitmapSource through a GDI handle. The handle is deleted straight after the
                ' conversion, and the GDI brush, graphics and bitmap are disposed, so no GDI
                ' object outlives this atom type.
                Dim G = System.Drawing.Graphics.FromImage(img)
                G.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality
                Dim pinceau = New System.Drawing.SolidBrush(couleur_fond_Materiau)
                G.FillRectangle(pinceau, 0, 0, 1, 1)
                pinceau.Dispose()
                G.Dispose()

                Dim hBmp = img.GetHbitmap()
                Dim MyImageSource = CreateBitmapSourceFromHBitmap(hBmp, IntPtr.Zero, Int32Rect.Empty, BitmapSizeOptions.FromEmptyOptions())
                DeleteObject(hBmp)
                img.Dispose()
                ImgBsh0 = New System.Windows.Media.ImageBrush(MyImageSource)
                ' Nearest-neighbour scaling with Stretch.Fill spreads the single pixel over the
                ' whole surface without blending, giving one flat colour per atom type.
                SetBitmapScalingMode(ImgBsh0, BitmapScalingMode.NearestNeighbor)


                ImgBsh0.Stretch = Stretch.Fill
                ImgBsh0.TileMode = TileMode.None

                ' One material per atom type, shared by every sphere of that type and used for
                ' both front and back faces.
                BrsColor = New DiffuseMaterial(ImgBsh0)
                ' n_eq steps through the same k-then-jj sequence that Relit_Param used for h, so
                ' each sphere reads the slot filled for its own position and operator.
                n_eq = -1
                For iii As Integer = 0 To laphase.atom_position(o).Count - 1
                    ' An unchecked tree node hides all positions of this atom type. Node index o
                    ' must match the atom type index.
                    If My.Forms.phases_test.TreeView_phase_atoms.Nodes(o).Checked = True Then
                        For jj As Integer = 0 To laphase.wyckoff_multi(o) - 1
                            n_eq = n_eq + 1
                            ' Coordinates are brought back into [0, 1) before the face tests. The
                            ' adjustment is written back into Atom_Coord_X/Y/Z, so later redraws
                            ' see the adjusted values.
                            If Atom_Coord_X(o, n_eq) < 0 Then Atom_Coord_X(o, n_eq) += 1
                            If Atom_Coord_Y(o, n_eq) < 0 Then Atom_Coord_Y(o, n_eq) += 1
                            If Atom_Coord_Z(o, n_eq) < 0 Then Atom_Coord_Z(o, n_eq) += 1
                            ' Example: with a = (6, 0, 0), b = (-3, 5.196, 0), c = (0, 0, 10) and
                            ' PP(0) = (-1.5, -2.598, -5), the position (0.5, 0.5, 0.5) maps to (0,
                            ' 0, 0), the cell centre.
                            coor(0) = Atom_Coord_X(o, n_eq) * a1 + Atom_Coord_Y(o, n_eq) * a01 + Atom_Coord_Z(o, n_eq) * a11 + PP(0).X
                            coor(1) = Atom_Coord_X(o, n_eq) * a2 + Atom_Coord_Y(o, n_eq) * a02 + Atom_Coord_Z(o, n_eq) * a12 + PP(0).Y
                            coor(2) = Atom_Coord_X(o, n_eq) * a3 + Atom_Coord_Y(o, n_eq) * a03 + Atom_Coord_Z(o, n_eq) * a13 + PP(0).Z
                            Nb = Nb + 1
                            GeometryModel3D_atom(Nb) = New GeometryModel3D
                            GeometryModel3D_atom(Nb).Geometry = genere_sphere_MeshGeometry3D(coor(0), coor(1), coor(2), A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(Nb))
                            GeometryModel3D_atom(Nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(Nb).Material = BrsColor
                            ' A coordinate below 0.001 counts as lying on that zero face, so the
                            ' atom is repeated one edge further along. Each single axis, each pair
                            ' and the triple adds one copy. An atom at (0, 0, 0) gives 1 + 3 + 3 +
                            ' 1 = 8 spheres, one per corner; (0, 0, 0.5) gives 4, and (0, 0.5,
                            ' 0.5) gives 2. Coordinates close to 1 are not tested and get no copy
                            ' near 0.
                            If Atom_Coord_X(o, n_eq) < 0.001 Then
                                Nb = Nb + 1
                                GeometryModel3D_atom(Nb) = New GeometryModel3D
                                GeometryModel3D_atom(Nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) + a1, coor(1) + a2, coor(2) + a3, A0, Resolution_1, Resolution_2)
                                atomes.Children.Add(GeometryModel3D_atom(Nb))
                                GeometryModel3D_atom(Nb).BackMaterial = BrsColor
                                GeometryModel3D_atom(Nb).Material = BrsColor
                            End If
                            If Atom_Coord_Y(o, n_eq) < 0.001 Then
                                Nb = Nb + 1
                                GeometryModel3D_atom(Nb) = New GeometryModel3D
                                GeometryModel3D_atom(Nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) + a01, coor(1) + a02, coor(2) + a03, A0, Resolution_1, Resolution_2)
                                atomes.Children.Add(GeometryModel3D_atom(Nb))
                                GeometryModel3D_atom(Nb).BackMaterial = BrsColor
                                GeometryModel3D_atom(Nb).Material = BrsColor
                            End If
                            If Atom_Coord_Z(o, n_eq) < 0.001 Then
                                Nb = Nb + 1
                                GeometryModel3D_atom(Nb) = New GeometryModel3D
                                GeometryModel3D_atom(Nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) + a11, coor(1) + a12, coor(2) + a13, A0, Resolution_1, Resolution_2)
                                atomes.Children.Add(GeometryModel3D_atom(Nb))
                                GeometryModel3D_atom(Nb).BackMaterial = BrsColor
                                GeometryModel3D_atom(Nb).Material = BrsColor
                            End If
                            ' Each pair test adds the copy shifted by both edges, which lands on
                            ' the diagonally opposite edge of the cell. Without these tests an
                            ' atom on an edge would appear at only three of its four edge
                            ' positions.
                            If Atom_Coord_X(o, n_eq) < 0.001 And Atom_Coord_Y(o, n_eq) < 0.001 Then
                                Nb = Nb + 1
                                GeometryModel3D_atom(Nb) = New GeometryModel3D
                                GeometryModel3D_atom(Nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) + a1 + a01, coor(1) + a2 + a02, coor(2) + a3 + a03, A0, Resolution_1, Resolution_2)
                                atomes.Children.Add(GeometryModel3D_atom(Nb))
                                GeometryModel3D_atom(Nb).BackMaterial = BrsColor
                                GeometryModel3D_atom(Nb).Material = BrsColor
                            End If
                            If Atom_Coord_Y(o, n_eq) < 0.001 And Atom_Coord_Z(o, n_eq) < 0.001 Then
                                Nb = Nb + 1
                                GeometryModel3D_atom(Nb) = New GeometryModel3D
                                GeometryModel3D_atom(Nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) + a01 + a11, coor(1) + a02 + a12, coor(2) + a03 + a13, A0, Resolution_1, Resolution_2)
                                atomes.Children.Add(GeometryModel3D_atom(Nb))
                                GeometryModel3D_atom(Nb).BackMaterial = BrsColor
                                GeometryModel3D_atom(Nb).Material = BrsColor
                            End If
                            If Atom_Coord_X(o, n_eq) < 0.001 And Atom_Coord_Z(o, n_eq) < 0.001 Then
                                Nb = Nb + 1
                                GeometryModel3D_atom(Nb) = New GeometryModel3D
                                GeometryModel3D_atom(Nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) + a1 + a11, coor(1) + a2 + a12, coor(2) + a3 + a13, A0, Resolution_1, Resolution_2)
                                atomes.Children.Add(GeometryModel3D_atom(Nb))
                                GeometryModel3D_atom(Nb).BackMaterial = BrsColor
                                GeometryModel3D_atom(Nb).Material = BrsColor
                            End If
                            ' Only a position at the origin passes all three tests. This copy goes
                            ' to the far corner PP(6), which completes the eight corners.
                            If Atom_Coord_X(o, n_eq) < 0.001 And Atom_Coord_Y(o, n_eq) < 0.001 And Atom_Coord_Z(o, n_eq) < 0.001 Then
                                Nb = Nb + 1
                                GeometryModel3D_atom(Nb) = New GeometryModel3D
                                GeometryModel3D_atom(Nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) + a1 + a01 + a11, coor(1) + a2 + a02 + a12, coor(2) + a3 + a03 + a13, A0, Resolution_1, Resolution_2)
                                atomes.Children.Add(GeometryModel3D_atom(Nb))
                                GeometryModel3D_atom(Nb).BackMaterial = BrsColor
                                GeometryModel3D_atom(Nb).Material = BrsColor
                            End If


                        Next
                    End If

                Next
atome_suivant:
            Next
        End If
        ' A zero-angle rotation about Z is attached to atomes. At angle 0 it leaves every sphere
        ' in place.
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        atomes.Transform = myRotateTransform3D
    End Sub
    ''' <summary>
    ''' Sphere tracer for the hexagonal multiple-cell view. Each stored position is drawn three
    ''' times: once with the base pair of in-plane vectors, and once each with that pair turned by a
    ''' third of a turn, so one rhombic cell's contents fill three cells around the Z axis. Copies
    ''' are then added for positions on the zero faces, in both directions along the in-plane edges.
    ''' Unlike trace_atomes_Tric, no element toggle, tree node or occupancy option is read.
    ''' </summary>
    Public Sub trace_atomes_Hexa(laphase As Structure_Phase)
        Dim Resolution_1, Resolution_2 As Single

        'Taille des atomes
        Dim Ray = Min(laphase.latt_a, laphase.Latt_b)
        Ray = Min(Ray, laphase.latt_c)
        Dim A0 As Single = X_tole / Ray * laphase.latt_a / 1.5
        A0 = A0 / 10
        A0 = phases_test.NUD_Taille_Atome.Value
        Resolution_1 = 10
        Resolution_2 = 15
        Dim nb As Integer

        'Qualite du trace des spheres
        Select Case phases_test.CmB_Draw_Quality.SelectedItem
            Case "Low"
                Resolution_1 = 10
                Resolution_2 = 15
            Case "Medium"
                Resolution_1 = 15
                Resolution_2 = 20
            Case "High"
                Resolution_1 = 30
                Resolution_2 = 60
        End Select

        ' The in-plane vectors are half-differences of PP points, and c is PP(6) - PP(0). With the
        ' vertices init_hexa stores (PP(1) = b, PP(4) = e, PP(2) = c, PP(5) = f, PP(0) = a, PP(6)
        ' = g), they are a1 = (-A0/2, √3·A0/2, 0), a01 = (A0, 0, 0) and a11 = (0, 0, C0): two
        ' edges of length A0 at 120° to each other, plus the prism height.
        Dim a1 = (PP(4).X - PP(1).X) / 2
        Dim a2 = (PP(4).Y - PP(1).Y) / 2
        Dim a3 = (PP(4).Z - PP(1).Z) / 2

        Dim a01 = (PP(2).X - PP(5).X) / 2
        Dim a02 = (PP(2).Y - PP(5).Y) / 2
        Dim a03 = (PP(2).Z - PP(5).Z) / 2

        Dim a11 = PP(6).X - PP(0).X
        Dim a12 = PP(6).Y - PP(0).Y
        Dim a13 = PP(6).Z - PP(0).Z


        PlanmeshGeometry3D_sample.TextureCoordinates.Clear()
        PlanmeshGeometry3D_sample.TriangleIndices.Clear()
        PlanmeshGeometry3D_sample.Positions.Clear()
        ReDim GeometryModel3D_atom(5000)

        Dim o As Integer
        nb = -1
        For o = 0 To laphase.NbAtome - 1 'o designe un type d'atome numéroté depuis l'origine de la maille


            ' Here alpha always comes from the transparency spinner; occupancy plays no part.
            Dim couleur_fond_Materiau As System.Drawing.Color = System.Drawing.Color.FromArgb((1 - phases_test.NUD_Atom_Transparency.Value) * 255, laphase.atome_couleur(o).R, laphase.atome_couleur(o).G, laphase.atome_couleur(o).B)

            'Taille de l'atome selon son rayon atomique
            If My.Forms.Tableau_periodique.les_atomes(Atoms_Selected(o) - 1).Atomic_Radius > 0 Then
                ' As in trace_atomes_Tric: a non-positive atomic radius gives the bare spinner
                ' value.
                A0 = phases_test.NUD_Taille_Atome.Value * My.Forms.Tableau_periodique.les_atomes(Atoms_Selected(o) - 1).Atomic_Radius / 120 / 1.5
            Else
                A0 = phases_test.NUD_Taille_Atome.Value
            End If
            'Pour gerer la transparence du materiau 3D
            Dim img = New System.Drawing.Bitmap(1, 1, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Dim G = System.Drawing.Graphics.FromImage(img)
            G.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality
            Dim pinceau = New System.Drawing.SolidBrush(couleur_fond_Materiau)
            G.FillRectangle(pinceau, 0, 0, 1, 1)
            pinceau.Dispose()
            G.Dispose()
            Dim hBmp = img.GetHbitmap()
            Dim MyImageSource = CreateBitmapSourceFromHBitmap(hBmp, IntPtr.Zero, Int32Rect.Empty, BitmapSizeOptions.FromEmptyOptions())
            DeleteObject(hBmp)
            img.Dispose()

            ImgBsh0 = New System.Windows.Media.ImageBrush(MyImageSource)

            SetBitmapScalingMode(ImgBsh0, BitmapScalingMode.NearestNeighbor)
            ImgBsh0.Stretch = Stretch.Fill
            ImgBsh0.TileMode = TileMode.None
            Dim BrsColor As DiffuseMaterial
            BrsColor = New DiffuseMaterial(ImgBsh0)

            'dessine atomes
            Dim n_eq As Integer = -1
            ' No tree-node check applies here, so every position of every atom type is drawn.
            For iii As Integer = 0 To laphase.atom_position(o).Count - 1
                For jj As Integer = 0 To laphase.wyckoff_multi(o) - 1
                    n_eq = n_eq + 1


                    Dim coor(8) As Single
                    With laphase
                        If Atom_Coord_X(o, n_eq) < 0 Then Atom_Coord_X(o, n_eq) += 1
                        If Atom_Coord_Y(o, n_eq) < 0 Then Atom_Coord_Y(o, n_eq) += 1
                        If Atom_Coord_Z(o, n_eq) < 0 Then Atom_Coord_Z(o, n_eq) += 1

                        ' Writes the spinner-based alpha back into laphase.atome_couleur(o) on
                        ' each pass. The material above was already built with the same alpha, so
                        ' this only changes the stored colour.
                        .atome_couleur(o) = System.Drawing.Color.FromArgb((1 - phases_test.NUD_Atom_Transparency.Value) * 255, .atome_couleur(o).R, .atome_couleur(o).G, .atome_couleur(o).B)
                        ' The first image uses (a1, a01, a11) with no in-plane origin shift, only
                        ' PP(0).Z, so it is placed around the Z axis rather than from a cell
                        ' corner.
                        coor(0) = Atom_Coord_X(o, n_eq) * a1 + Atom_Coord_Y(o, n_eq) * a01 + Atom_Coord_Z(o, n_eq) * a11
                        coor(1) = Atom_Coord_X(o, n_eq) * a2 + Atom_Coord_Y(o, n_eq) * a02 + Atom_Coord_Z(o, n_eq) * a12
                        coor(2) = Atom_Coord_X(o, n_eq) * a3 + Atom_Coord_Y(o, n_eq) * a03 + Atom_Coord_Z(o, n_eq) * a13 + PP(0).Z
                        nb = nb + 1
                        GeometryModel3D_atom(nb) = New GeometryModel3D
                        GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(0), coor(1), coor(2), A0, Resolution_1, Resolution_2)
                        atomes.Children.Add(GeometryModel3D_atom(nb))
                        GeometryModel3D_atom(nb).BackMaterial = BrsColor
                        GeometryModel3D_atom(nb).Material = BrsColor
                        ' The second and third images use the pairs (a01, -a1 - a01) and (-a1 -
                        ' a01, a1). Each pair maps the previous pair's vectors onto the next,
                        ' which amounts to a turn of 120° clockwise seen from +Z when the two
                        ' edges have equal length at 120°.
                        coor(3) = Atom_Coord_X(o, n_eq) * a01 + Atom_Coord_Y(o, n_eq) * (-a1 - a01) + Atom_Coord_Z(o, n_eq) * a11
                        coor(4) = Atom_Coord_X(o, n_eq) * a02 + Atom_Coord_Y(o, n_eq) * (-a2 - a02) + Atom_Coord_Z(o, n_eq) * a12
                        coor(5) = Atom_Coord_X(o, n_eq) * a03 + Atom_Coord_Y(o, n_eq) * (-a3 - a03) + Atom_Coord_Z(o, n_eq) * a13 + PP(0).Z
                        nb = nb + 1
                        GeometryModel3D_atom(nb) = New GeometryModel3D
                        GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(3), coor(4), coor(5), A0, Resolution_1, Resolution_2)
                        atomes.Children.Add(GeometryModel3D_atom(nb))
                        GeometryModel3D_atom(nb).BackMaterial = BrsColor
                        GeometryModel3D_atom(nb).Material = BrsColor
                        coor(6) = Atom_Coord_X(o, n_eq) * (-a1 - a01) + Atom_Coord_Y(o, n_eq) * a1 + Atom_Coord_Z(o, n_eq) * a11
                        coor(7) = Atom_Coord_X(o, n_eq) * (-a2 - a02) + Atom_Coord_Y(o, n_eq) * a2 + Atom_Coord_Z(o, n_eq) * a12
                        coor(8) = Atom_Coord_X(o, n_eq) * (-a3 - a03) + Atom_Coord_Y(o, n_eq) * a3 + Atom_Coord_Z(o, n_eq) * a13 + PP(0).Z
                        nb = nb + 1
                        GeometryModel3D_atom(nb) = New GeometryModel3D
                        GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(6), coor(7), coor(8), A0, Resolution_1, Resolution_2)
                        atomes.Children.Add(GeometryModel3D_atom(nb))
                        GeometryModel3D_atom(nb).BackMaterial = BrsColor
                        GeometryModel3D_atom(nb).Material = BrsColor
                        ' For a position on x = 0, all three images are copied one a1 step
                        ' forwards and one step backwards, six spheres in all. The y = 0 block
                        ' does the same with a01. The z = 0 block adds only the +a11 copy of each
                        ' image, three spheres.
                        If Atom_Coord_X(o, n_eq) < 0.001 Then
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) + a1, coor(1) + a2, coor(2) + a3, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(3) + a1, coor(4) + a2, coor(5) + a3, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(6) + a1, coor(7) + a2, coor(8) + a3, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor

                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) - a1, coor(1) - a2, coor(2) - a3, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(3) - a1, coor(4) - a2, coor(5) - a3, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(6) - a1, coor(7) - a2, coor(8) - a3, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                        End If
                        If Atom_Coord_Y(o, n_eq) < 0.001 Then
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) + a01, coor(1) + a02, coor(2) + a03, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(3) + a01, coor(4) + a02, coor(5) + a03, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(6) + a01, coor(7) + a02, coor(8) + a03, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor

                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) - a01, coor(1) - a02, coor(2) - a03, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(3) - a01, coor(4) - a02, coor(5) - a03, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(6) - a01, coor(7) - a02, coor(8) - a03, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                        End If
                        If Atom_Coord_Z(o, n_eq) < 0.001 Then
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) + a11, coor(1) + a12, coor(2) + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(3) + a11, coor(4) + a12, coor(5) + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(6) + a11, coor(7) + a12, coor(8) + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                        End If
                        ' In the pair and triple blocks, the in-plane shift goes both ways while
                        ' the c shift goes only upwards.
                        If Atom_Coord_X(o, n_eq) < 0.001 And Atom_Coord_Y(o, n_eq) < 0.001 Then
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) + a1 + a01, coor(1) + a2 + a02, coor(2) + a3 + a03, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(3) + a1 + a01, coor(4) + a2 + a02, coor(5) + a3 + a03, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(6) + a1 + a01, coor(7) + a2 + a02, coor(8) + a3 + a03, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor

                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) - a1 - a01, coor(1) - a2 - a02, coor(2) - a3 - a03, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(3) - a1 - a01, coor(4) - a2 - a02, coor(5) - a3 - a03, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(6) - a1 - a01, coor(7) - a2 - a02, coor(8) - a3 - a03, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                        End If
                        If Atom_Coord_Y(o, n_eq) < 0.001 And Atom_Coord_Z(o, n_eq) < 0.001 Then
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) + a01 + a11, coor(1) + a02 + a12, coor(2) + a03 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(3) + a01 + a11, coor(4) + a02 + a12, coor(5) + a03 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(6) + a01 + a11, coor(7) + a02 + a12, coor(8) + a03 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor

                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) - a01 + a11, coor(1) - a02 + a12, coor(2) - a03 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(3) - a01 + a11, coor(4) - a02 + a12, coor(5) - a03 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(6) - a01 + a11, coor(7) - a02 + a12, coor(8) - a03 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                        End If
                        If Atom_Coord_X(o, n_eq) < 0.001 And Atom_Coord_Z(o, n_eq) < 0.001 Then
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) + a1 + a11, coor(1) + a2 + a12, coor(2) + a3 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(3) + a1 + a11, coor(4) + a2 + a12, coor(5) + a3 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(6) + a1 + a11, coor(7) + a2 + a12, coor(8) + a3 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor

                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) - a1 + a11, coor(1) - a2 + a12, coor(2) - a3 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(3) - a1 + a11, coor(4) - a2 + a12, coor(5) - a3 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(6) - a1 + a11, coor(7) - a2 + a12, coor(8) - a3 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                        End If
                        ' An atom at (0, 0, 0) is drawn 3 + 6 + 6 + 3 + 6 + 6 + 6 + 6 = 42 times.
                        ' A few such atom types fill the 5001-entry sphere array quickly.
                        If Atom_Coord_X(o, n_eq) < 0.001 And Atom_Coord_Y(o, n_eq) < 0.001 And Atom_Coord_Z(o, n_eq) < 0.001 Then
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) + a1 + a01 + a11, coor(1) + a2 + a02 + a12, coor(2) + a3 + a03 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(3) + a1 + a01 + a11, coor(4) + a2 + a02 + a12, coor(5) + a3 + a03 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(6) + a1 + a01 + a11, coor(7) + a2 + a02 + a12, coor(8) + a3 + a03 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor

                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(0) - a1 - a01 + a11, coor(1) - a2 - a02 + a12, coor(2) - a3 - a03 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(3) - a1 - a01 + a11, coor(4) - a2 - a02 + a12, coor(5) - a3 - a03 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                            nb = nb + 1
                            GeometryModel3D_atom(nb) = New GeometryModel3D
                            GeometryModel3D_atom(nb).Geometry = genere_sphere_MeshGeometry3D(coor(6) - a1 - a01 + a11, coor(7) - a2 - a02 + a12, coor(8) - a3 - a03 + a13, A0, Resolution_1, Resolution_2)
                            atomes.Children.Add(GeometryModel3D_atom(nb))
                            GeometryModel3D_atom(nb).BackMaterial = BrsColor
                            GeometryModel3D_atom(nb).Material = BrsColor
                        End If


                    End With
                Next
            Next
        Next

        ' A zero-angle rotation about Z leaves the spheres in place.
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        atomes.Transform = myRotateTransform3D
    End Sub
    ''' <summary>
    ''' Computes the face colour and the scaled cell lengths, then builds the cell. The opacity (1 -
    ''' transparency) × 255 is rounded by CInt, with ties to even, so transparency 0.3 gives 178.5,
    ''' which becomes 178; a transparency above 1 gives a negative value, and CByte throws an
    ''' overflow exception. An unknown system only shows a message and leaves cube empty and PP
    ''' unchanged.
    ''' </summary>
    Public Sub titi(laphase As Structure_Phase)
        Dim opacity = CByte(CInt(((1 - phases_test.NUD_faces_transparency.Value) * 255)))
        lacouleur = System.Windows.Media.Color.FromArgb(opacity, CType(phases_test.btn_color_face_or1.BackColor.R, Byte), CType(phases_test.btn_color_face_or1.BackColor.G, Byte), CType(phases_test.btn_color_face_or1.BackColor.B, Byte))

        Select Case laphase.SystemCrist
            Case "Hexagonal"
                ' Hexagonal and all other listed systems scale the same way and both go through
                ' init_tric. For a = b = 4 and c = 8: ray = 8, Aa = Bb = 15 / 8 × 4 / 1.5 = 5 and
                ' Cc = 10.
                Dim ray = Max(laphase.latt_a, laphase.Latt_b)
                ray = Max(ray, laphase.latt_c)
                Dim Aa As Single = X_tole / ray * laphase.latt_a / 1.5
                Dim Bb As Single = X_tole / ray * laphase.Latt_b / 1.5
                Dim Cc As Single = X_tole / ray * laphase.latt_c / 1.5
                Call init_tric(Aa, Bb, Cc, lacouleur, laphase)
            Case "Triclinic", "Cubic", "Orthorhombic", "Tetragonal", "Monoclinic", "Trigonal"
                Dim ray = Max(laphase.latt_a, laphase.Latt_b)
                ray = Max(ray, laphase.latt_c)
                Dim Aa As Single = X_tole / ray * laphase.latt_a / 1.5
                Dim Bb As Single = X_tole / ray * laphase.Latt_b / 1.5
                Dim Cc As Single = X_tole / ray * laphase.latt_c / 1.5
                Call init_tric(Aa, Bb, Cc, lacouleur, laphase)
            Case Else
                MsgBox("Unknown crystal symmetry: " + laphase.SystemCrist)
        End Select

    End Sub
    ''' <summary>
    ''' Builds the parallelepiped cell in cube from the scaled lengths A0, B0 and C0 and the angles
    ''' of laphase, and stores its corners in PP. Edges are drawn as twelve tubes when CB_showarrete
    ''' is checked. Faces are drawn as twelve triangles in lacouleur when CB_showface is checked.
    ''' </summary>
    Public Sub init_tric(A0 As Single, B0 As Single, C0 As Single, couleur As Color, laphase As Structure_Phase)
        Dim p0 As Point3D
        Dim p1 As Point3D
        Dim p2 As Point3D
        Dim p3 As Point3D
        Dim p4 As Point3D
        Dim p5 As Point3D
        Dim p6 As Point3D
        Dim p7 As Point3D
        Dim CA As Single = Cos(laphase.latt_al * Math.PI / 180)
        Dim CB As Single = Cos(laphase.latt_be * Math.PI / 180)
        Dim CG As Single = Cos(laphase.latt_ga * Math.PI / 180)
        Dim SA As Single = Sin(laphase.latt_al * Math.PI / 180)
        Dim SB As Single = Sin(laphase.latt_be * Math.PI / 180)
        Dim SG As Single = Sin(laphase.latt_ga * Math.PI / 180)
        Dim ONE As Single = A0
        Dim DBL As Single = 0
        Dim n1 As Single = 0
        Dim n2 As Single = B0 * CG
        Dim n3 As Single = B0 * SG
        Dim n4 As Single = 0
        Dim n5 As Single = C0 * CB
        Dim n6 As Single = C0 * (CA - CB * CG) / SG
        Dim n7 As Single = C0 * Sqrt(SG * SG - CA * CA - CB * CB + 2 * CA * CB * CG) / SG
        ' p1, p4 and p3 are the a, b and c edge vectors from the origin corner p0. The other
        ' corners are their sums: p5 = a + b, p2 = a + c, p7 = b + c and p6 = a + b + c.
        p0 = New Point3D(0, 0, 0)
        p1 = New Point3D(ONE, DBL, n1)
        p4 = New Point3D(n2, n3, n4)
        p3 = New Point3D(n5, n6, n7)
        p2 = p1 + p3
        p5 = p1 + p4
        p6 = p1 + p3 + p4
        p7 = p4 + p3
        ' Subtracting half the far corner centres the cell on the world origin, which is the point
        ' the camera looks at. For a 10 × 10 × 10 cube, the corners run from (-5, -5, -5) to (5,
        ' 5, 5).
        Dim X_centre = p1 + p4 + p3
        X_centre.X = X_centre.X / 2
        X_centre.Y = X_centre.Y / 2
        X_centre.Z = X_centre.Z / 2
        p0 = p0 - X_centre
        p1 = p1 - X_centre
        p2 = p2 - X_centre
        p3 = p3 - X_centre
        p4 = p4 - X_centre
        p5 = p5 - X_centre
        p6 = p6 - X_centre
        p7 = p7 - X_centre
        ' Corners are copied into PP with the same numbering, for the atom tracers.
        PP(0).X = p0.X
        PP(0).Y = p0.Y
        PP(0).Z = p0.Z
        PP(1).X = p1.X
        PP(1).Y = p1.Y
        PP(1).Z = p1.Z
        PP(2).X = p2.X
        PP(2).Y = p2.Y
        PP(2).Z = p2.Z
        PP(3).X = p3.X
        PP(3).Y = p3.Y
        PP(3).Z = p3.Z
        PP(4).X = p4.X
        PP(4).Y = p4.Y
        PP(4).Z = p4.Z
        PP(5).X = p5.X
        PP(5).Y = p5.Y
        PP(5).Z = p5.Z
        PP(6).X = p6.X
        PP(6).Y = p6.Y
        PP(6).Z = p6.Z
        PP(7).X = p7.X
        PP(7).Y = p7.Y
        PP(7).Z = p7.Z
        ' Each edge is a 24-sided prism. The loop walks the circle in 15° steps from 0 to 360
        ' inclusive, 25 steps, and each step adds a two-triangle strip to all twelve edges, 600
        ' triangles in all. radius and longers both take the edge-size spinner value, so both ends
        ' of a tube have the same width.
        If My.Forms.phases_test.CB_showarrete.Checked = True Then
            Dim colonnes As Model3DGroup = New Model3DGroup
            Dim alpha, beta As Single

            Dim couleur_tube As Color = New Color()
            couleur_tube = System.Windows.Media.Color.FromArgb(CType(255, Byte), CType(42, Byte), CType(76, Byte), CType(110, Byte))
            Dim partie As Integer = 15
            Dim pointX1 As Point3D
            Dim pointY1 As Point3D
            Dim pointX2 As Point3D
            Dim pointY2 As Point3D
            Dim longueur_axe As Single
            Dim longueurSegment As Double

            Dim radius As Double = phases_test.NUD_Edges_Size.Value
            Dim longers As Double = phases_test.NUD_Edges_Size.Value

            'construction des 12 aretes
            Dim rayon1, rayon2, rayon3, rayon4 As Point3D
            For beta_1 As Integer = 0 To 360 Step partie
                ' alpha and beta are the start and end of the current 15° slice, each multiplied
                ' by rad.
                alpha = beta_1 * rad
                beta = (beta_1 + partie) * rad
                couleur_tube = Color.FromArgb(255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
                longueur_axe = Abs(PP(0).X - PP(1).X)

                longueurSegment = Sqrt(Pow(PP(0).X - PP(1).X, 2) + Pow(PP(0).Y - PP(1).Y, 2) + Pow(PP(0).Z - PP(1).Z, 2))

                ' Edges parallel to a use a ring in the YZ plane, which is perpendicular to them
                ' because a always lies along X. The edge from PP(0) to PP(1) is GreenYellow, like
                ' the X axis; the three parallel edges are GhostWhite.
                pointX1 = New Point3D(0, radius * Cos(alpha), radius * Sin(alpha))
                pointY1 = New Point3D(0, radius * Cos(beta), radius * Sin(beta))
                pointX2 = New Point3D(0, longers * Cos(alpha), longers * Sin(alpha))
                pointY2 = New Point3D(0, longers * Cos(beta), longers * Sin(beta))

                rayon1 = PP(0) + pointX2
                rayon2 = PP(0) + pointY2
                rayon3 = PP(1) + pointY1
                rayon4 = PP(1) + pointX1
                cube.Children.Add(CreateTriangleModel(rayon1, rayon2, rayon3, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rayon3, rayon4, rayon1, couleur_tube))

                couleur_tube = Color.FromArgb(255, Colors.GhostWhite.R, Colors.GhostWhite.G, Colors.GhostWhite.B)

                rayon1 = PP(4) + pointX2
                rayon2 = PP(4) + pointY2
                rayon3 = PP(5) + pointY1
                rayon4 = PP(5) + pointX1
                cube.Children.Add(CreateTriangleModel(rayon1, rayon2, rayon3, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rayon3, rayon4, rayon1, couleur_tube))
                rayon1 = PP(3) + pointX2
                rayon2 = PP(3) + pointY2
                rayon3 = PP(2) + pointY1
                rayon4 = PP(2) + pointX1
                cube.Children.Add(CreateTriangleModel(rayon1, rayon2, rayon3, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rayon3, rayon4, rayon1, couleur_tube))
                rayon1 = PP(7) + pointX2
                rayon2 = PP(7) + pointY2
                rayon3 = PP(6) + pointY1
                rayon4 = PP(6) + pointX1
                cube.Children.Add(CreateTriangleModel(rayon1, rayon2, rayon3, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rayon3, rayon4, rayon1, couleur_tube))

                couleur_tube = Color.FromArgb(255, Colors.Red.R, Colors.Red.G, Colors.Red.B)
                longueur_axe = Abs(PP(1).Z - PP(2).Z)
                longueurSegment = Sqrt(Pow(PP(0).X - PP(1).X, 2) + Pow(PP(0).Y - PP(1).Y, 2) + Pow(PP(0).Z - PP(1).Z, 2))

                ' Edges parallel to c use a ring in the XY plane, whatever the direction of c, so
                ' the ring is perpendicular to the edge only when c lies along Z. PP(0) to PP(3)
                ' is red; the three parallel edges are GhostWhite.
                pointX1 = New Point3D(radius * Cos(alpha), radius * Sin(alpha), 0)
                pointY1 = New Point3D(radius * Cos(beta), radius * Sin(beta), 0)
                pointX2 = New Point3D(longers * Cos(alpha), longers * Sin(alpha), 0)
                pointY2 = New Point3D(longers * Cos(beta), longers * Sin(beta), 0)
                rayon1 = PP(0) + pointX2
                rayon2 = PP(0) + pointY2
                rayon3 = PP(3) + pointY1
                rayon4 = PP(3) + pointX1
                cube.Children.Add(CreateTriangleModel(rayon1, rayon2, rayon3, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rayon3, rayon4, rayon1, couleur_tube))

                couleur_tube = Color.FromArgb(255, Colors.GhostWhite.R, Colors.GhostWhite.G, Colors.GhostWhite.B)
                rayon1 = PP(4) + pointX2
                rayon2 = PP(4) + pointY2
                rayon3 = PP(7) + pointY1
                rayon4 = PP(7) + pointX1
                cube.Children.Add(CreateTriangleModel(rayon1, rayon2, rayon3, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rayon3, rayon4, rayon1, couleur_tube))
                rayon1 = PP(5) + pointX2
                rayon2 = PP(5) + pointY2
                rayon3 = PP(6) + pointY1
                rayon4 = PP(6) + pointX1
                cube.Children.Add(CreateTriangleModel(rayon1, rayon2, rayon3, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rayon3, rayon4, rayon1, couleur_tube))
                rayon1 = PP(1) + pointX2
                rayon2 = PP(1) + pointY2
                rayon3 = PP(2) + pointY1
                rayon4 = PP(2) + pointX1
                cube.Children.Add(CreateTriangleModel(rayon1, rayon2, rayon3, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rayon3, rayon4, rayon1, couleur_tube))

                couleur_tube = Color.FromArgb(255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
                longueur_axe = Abs(PP(3).Y - PP(4).Y)

                longueurSegment = Sqrt(Pow(PP(3).X - PP(0).X, 2) + Pow(PP(3).Y - PP(0).Y, 2) + Pow(PP(3).Z - PP(0).Z, 2))

                ' Edges parallel to b use a ring in the XZ plane, which is perpendicular to them
                ' only when b lies along Y, that is when γ = 90°. PP(0) to PP(4) is DodgerBlue;
                ' the other three are GhostWhite.
                pointX1 = New Point3D(radius * Cos(alpha), 0, radius * Sin(alpha))
                pointY1 = New Point3D(radius * Cos(beta), 0, radius * Sin(beta))
                pointX2 = New Point3D(longers * Cos(alpha), 0, longers * Sin(alpha))
                pointY2 = New Point3D(longers * Cos(beta), 0, longers * Sin(beta))

                rayon1 = PP(0) + pointX2
                rayon2 = PP(0) + pointY2
                rayon3 = PP(4) + pointY1
                rayon4 = PP(4) + pointX1
                cube.Children.Add(CreateTriangleModel(rayon1, rayon2, rayon3, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rayon3, rayon4, rayon1, couleur_tube))
                couleur_tube = Color.FromArgb(255, Colors.GhostWhite.R, Colors.GhostWhite.G, Colors.GhostWhite.B)
                rayon1 = PP(1) + pointX2
                rayon2 = PP(1) + pointY2
                rayon3 = PP(5) + pointY1
                rayon4 = PP(5) + pointX1
                cube.Children.Add(CreateTriangleModel(rayon1, rayon2, rayon3, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rayon3, rayon4, rayon1, couleur_tube))
                rayon1 = PP(2) + pointX2
                rayon2 = PP(2) + pointY2
                rayon3 = PP(6) + pointY1
                rayon4 = PP(6) + pointX1
                cube.Children.Add(CreateTriangleModel(rayon1, rayon2, rayon3, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rayon3, rayon4, rayon1, couleur_tube))
                rayon1 = PP(3) + pointX2
                rayon2 = PP(3) + pointY2
                rayon3 = PP(7) + pointY1
                rayon4 = PP(7) + pointX1
                cube.Children.Add(CreateTriangleModel(rayon1, rayon2, rayon3, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rayon3, rayon4, rayon1, couleur_tube))


            Next
        End If
        ' All three face colours are lacouleur. Each face is two triangles that share a diagonal.
        ' Both material sides are set, so with a translucent colour the far faces show through the
        ' near ones.
        If My.Forms.phases_test.CB_showface.Checked = True Then
            Dim couleura1, couleura2, couleura3 As Color
            couleura1 = lacouleur
            couleura2 = lacouleur
            couleura3 = lacouleur

            'faces laterales
            cube.Children.Add(CreateTriangleModel(p3, p2, p6, couleura3))
            cube.Children.Add(CreateTriangleModel(p3, p6, p7, couleura3))
            cube.Children.Add(CreateTriangleModel(p2, p1, p5, couleura2))
            cube.Children.Add(CreateTriangleModel(p2, p5, p6, couleura2))
            cube.Children.Add(CreateTriangleModel(p1, p0, p4, couleura3))
            cube.Children.Add(CreateTriangleModel(p1, p4, p5, couleura3))
            cube.Children.Add(CreateTriangleModel(p0, p3, p7, couleura2))
            cube.Children.Add(CreateTriangleModel(p0, p7, p4, couleura2))

            'dessus
            cube.Children.Add(CreateTriangleModel(p7, p6, p5, couleura1))
            cube.Children.Add(CreateTriangleModel(p7, p5, p4, couleura1))
            'dessous
            cube.Children.Add(CreateTriangleModel(p2, p3, p0, couleura1))
            cube.Children.Add(CreateTriangleModel(p2, p0, p1, couleura1))
        End If

        ' A zero-angle rotation about Z leaves the cell in place.
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0

        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        cube.Transform = myRotateTransform3D
    End Sub
    ''' <summary>
    ''' Wraps a single triangle in its own Model3DGroup. It has three positions with indices 0-1-2
    ''' and the same CalculateNormal result at all three corners, so it is lit flat. One
    ''' solid-colour DiffuseMaterial serves as both front and back material, so the triangle shows
    ''' from either side. Each call creates a new mesh, material and group, so a 600-triangle edge
    ''' set is 600 separate models.
    ''' </summary>
    Public Function CreateTriangleModel(ByVal p0 As Point3D, ByVal p1 As Point3D, ByVal p2 As Point3D, couleur As Color) As Model3DGroup

        ' Crée un tableau de positions.
        Dim myPositionCollection As MeshGeometry3D = New MeshGeometry3D()

        myPositionCollection.Positions.Add(p0)
        myPositionCollection.Positions.Add(p1)
        myPositionCollection.Positions.Add(p2)
        myPositionCollection.TriangleIndices.Add(0)
        myPositionCollection.TriangleIndices.Add(1)
        myPositionCollection.TriangleIndices.Add(2)
        Dim normal As Vector3D = CalculateNormal(p0, p1, p2)
        myPositionCollection.Normals.Add(normal)
        myPositionCollection.Normals.Add(normal)
        myPositionCollection.Normals.Add(normal)

        material = New DiffuseMaterial(New SolidColorBrush(couleur))

        Dim myMaterialGroup0 As MaterialGroup = New MaterialGroup()
        myMaterialGroup0.Children.Add(material)

        Dim myGeometryModel As GeometryModel3D = New GeometryModel3D(myPositionCollection, material)
        myGeometryModel.BackMaterial = material

        CreateTriangleModel = New Model3DGroup
        CreateTriangleModel.Children.Add(myGeometryModel)
        Return CreateTriangleModel

    End Function
    ''' <summary>
    ''' Creates the perspective camera with Z as its up direction and a white directional light,
    ''' places both through change_Position, and attaches the camera to the current viewport. The
    ''' light goes into tole and cube rather than into a visual of its own, so this must run after
    ''' those groups have been rebuilt for the current plot.
    ''' </summary>
    Private Sub init_camera_light()
        myPCamera = New PerspectiveCamera
        myPCamera.UpDirection = (New Vector3D(0, 0, 1))
        myDirectionalLight = New DirectionalLight
        myDirectionalLight.Color = Colors.White
        change_Position()
        ' WPF's FieldOfView is the horizontal angle in degrees, so the view spans 80° across.
        myPCamera.FieldOfView = 80

        myViewport3D.Camera = myPCamera
        tole.Children.Add(myDirectionalLight)
        cube.Children.Add(myDirectionalLight)
    End Sub
    ''' <summary>
    ''' Places the camera on a sphere around the origin from explicit values: distance 10 + (80 -
    ''' ZOOM) × 0.2, elevation APLHA and azimuth THETA, each multiplied by rad. ZOOM 80 gives
    ''' distance 10, ZOOM 0 gives 26 and ZOOM 100 gives 6; with APLHA = THETA = 0 the camera sits at
    ''' (10, 0, 0). Camera and light both point back at the origin, so the lit side faces the
    ''' viewer.
    ''' </summary>
    Public Sub change_Position_from_mouse(ZOOM As Single, APLHA As Single, THETA As Single)
        Dim l_position As Point3D
        l_position = New Point3D

        l_position.X = (10 + (80 - ZOOM) * 20 / 100) * Cos(APLHA * rad) * Cos(THETA * rad)
        l_position.Y = (10 + (80 - ZOOM) * 20 / 100) * Cos(APLHA * rad) * Sin(THETA * rad)
        l_position.Z = (10 + (80 - ZOOM) * 20 / 100) * Sin(APLHA * rad)

        'mise a jour de camera
        If IsNothing(myPCamera) = False Then
            ' The camera and light exist only after init_camera_light has run, so before the first
            ' plot these updates are skipped and only the labels change.
            myPCamera.Position = l_position
            myPCamera.LookDirection = New Point3D(-l_position.X, -l_position.Y, -l_position.Z)
        End If
        'mise a jour de light
        If IsNothing(myDirectionalLight) = False Then
            myDirectionalLight.Direction = New Point3D(-l_position.X, -l_position.Y, -l_position.Z)
        End If
        ' The labels show the trackbar values, not the arguments, so they agree with the view only
        ' when the caller passes the trackbar values.
        phases_test.lbl_HROT.Text = Math.Round(CDec(phases_test.TrB_Theta.Value), 0).ToString + "°"
        phases_test.lbl_VROT.Text = Math.Round(CDec(phases_test.TrB_Alpha.Value), 0).ToString + "°"
        phases_test.lbl_ZOOM.Text = Math.Round(CDec(phases_test.TrB_Zoom.Value), 0).ToString + "%"
    End Sub
    ''' <summary>
    ''' Same placement as change_Position_from_mouse, but the values are read directly from
    ''' TrB_Zoom, TrB_Alpha and TrB_Theta. init_camera_light calls it before the viewport gets its
    ''' camera.
    ''' </summary>
    Public Sub change_Position()
        Dim l_position As Point3D
        l_position = New Point3D

        ' Taking alpha and theta as degrees, as the labels display them: zoom 60, alpha 30 and
        ' theta 0 give distance 14, so the position is (14 cos 30°, 0, 14 sin 30°) = (12.12, 0,
        ' 7).
        l_position.X = (10 + (80 - phases_test.TrB_Zoom.Value) * 20 / 100) * Cos(phases_test.TrB_Alpha.Value * rad) * Cos(phases_test.TrB_Theta.Value * rad)
        l_position.Y = (10 + (80 - phases_test.TrB_Zoom.Value) * 20 / 100) * Cos(phases_test.TrB_Alpha.Value * rad) * Sin(phases_test.TrB_Theta.Value * rad)
        l_position.Z = (10 + (80 - phases_test.TrB_Zoom.Value) * 20 / 100) * Sin(phases_test.TrB_Alpha.Value * rad)

        'mise a jour de camera
        If IsNothing(myPCamera) = False Then
            myPCamera.Position = l_position
            myPCamera.LookDirection = New Point3D(-l_position.X, -l_position.Y, -l_position.Z)
        End If
        'mise a jour de light
        If IsNothing(myDirectionalLight) = False Then
            myDirectionalLight.Direction = New Point3D(-l_position.X, -l_position.Y, -l_position.Z)
        End If
        phases_test.lbl_HROT.Text = Math.Round(CDec(phases_test.TrB_Theta.Value), 0).ToString + "°"
        phases_test.lbl_VROT.Text = Math.Round(CDec(phases_test.TrB_Alpha.Value), 0).ToString + "°"
        phases_test.lbl_ZOOM.Text = Math.Round(CDec(phases_test.TrB_Zoom.Value), 0).ToString + "%"

    End Sub
    ''' <summary>
    ''' Derives a view direction from a 2D vector. beta = atan(Y / X) in degrees becomes the
    ''' elevation and 90 - beta the azimuth, at the distance set by TrB_Zoom. For (1, 1), beta =
    ''' alpha = 45, and zoom 80 puts the camera at (5, 5, 7.07). Atan covers only -90 to 90, so
    ''' opposite vectors such as (1, 1) and (-1, -1) give the same view. The trackbar labels are not
    ''' updated here.
    ''' </summary>
    Public Sub change_Position_from_mousemove(levecteur As vecteur)
        Dim l_position As Point3D
        l_position = New Point3D
        Dim beta As Single = Math.Atan(levecteur.Y / levecteur.X) * 180 / Math.PI
        Dim alpha As Single = 90 - beta
        l_position.X = (10 + (80 - phases_test.TrB_Zoom.Value) * 20 / 100) * Cos(beta * rad) * Cos(alpha * rad)
        l_position.Y = (10 + (80 - phases_test.TrB_Zoom.Value) * 20 / 100) * Cos(beta * rad) * Sin(alpha * rad)
        l_position.Z = (10 + (80 - phases_test.TrB_Zoom.Value) * 20 / 100) * Sin(beta * rad)

        'mise a jour de camera
        If IsNothing(myPCamera) = False Then
            myPCamera.Position = l_position
            myPCamera.LookDirection = New Point3D(-l_position.X, -l_position.Y, -l_position.Z)
        End If
        'mise a jour de light
        If IsNothing(myDirectionalLight) = False Then
            myDirectionalLight.Direction = New Point3D(-l_position.X, -l_position.Y, -l_position.Z)
        End If
    End Sub
    ''' <summary>
    ''' Builds a hexagonal prism in cube: a regular hexagon of circumradius A0 in the XY plane,
    ''' repeated at z = -C0/2 and z = +C0/2, with its twelve vertices stored in PP(0..11). Faces use
    ''' lacouleur and are drawn when CB_showface is checked; edges are tubes, drawn when
    ''' CB_showarrete is checked.
    ''' </summary>
    Public Sub init_hexa(A0 As Single, C0 As Single, couleur As Color)
        Dim a, b, c, d, e, f, g, h, i, j, k, l As Point3D
        ' Char_hexa = √3·A0/2 is the hexagon's inner half-width. For A0 = 6 it is 5.196.
        Dim Char_hexa As Single = (Sqrt(3) * A0 / 2)
        Dim demi_a As Single = A0 / 2

        a = New Point3D(-demi_a, -C0 / 2, -Char_hexa)
        b = New Point3D(demi_a, -C0 / 2, -Char_hexa)
        c = New Point3D(A0, -C0 / 2, 0)
        d = New Point3D(demi_a, -C0 / 2, Char_hexa)
        e = New Point3D(-demi_a, -C0 / 2, Char_hexa)
        f = New Point3D(-A0, -C0 / 2, 0)
        g = New Point3D(-demi_a, C0 / 2, -Char_hexa)
        h = New Point3D(demi_a, C0 / 2, -Char_hexa)
        i = New Point3D(A0, C0 / 2, 0)
        j = New Point3D(demi_a, C0 / 2, Char_hexa)
        k = New Point3D(-demi_a, C0 / 2, Char_hexa)
        l = New Point3D(-A0, C0 / 2, 0)
        'axe c selon Z
        a = New Point3D(-demi_a, -Char_hexa, -C0 / 2)
        ' With c along Z, vertices a to f go counter-clockwise, seen from +Z, round the bottom
        ' hexagon starting at (-A0/2, -Char_hexa). g to l are the same points on the top hexagon,
        ' and these are the values copied into PP.
        b = New Point3D(demi_a, -Char_hexa, -C0 / 2)
        c = New Point3D(A0, 0, -C0 / 2)
        d = New Point3D(demi_a, Char_hexa, -C0 / 2)
        e = New Point3D(-demi_a, Char_hexa, -C0 / 2)
        f = New Point3D(-A0, 0, -C0 / 2)
        g = New Point3D(-demi_a, -Char_hexa, C0 / 2)
        h = New Point3D(demi_a, -Char_hexa, C0 / 2)
        i = New Point3D(A0, 0, C0 / 2)
        j = New Point3D(demi_a, Char_hexa, C0 / 2)
        k = New Point3D(-demi_a, Char_hexa, C0 / 2)
        l = New Point3D(-A0, 0, C0 / 2)

        PP(0).X = a.X
        PP(0).Y = a.Y
        PP(0).Z = a.Z
        PP(1).X = b.X
        PP(1).Y = b.Y
        PP(1).Z = b.Z
        PP(2).X = c.X
        PP(2).Y = c.Y
        PP(2).Z = c.Z
        PP(3).X = d.X
        PP(3).Y = d.Y
        PP(3).Z = d.Z
        PP(4).X = e.X
        PP(4).Y = e.Y
        PP(4).Z = e.Z
        PP(5).X = f.X
        PP(5).Y = f.Y
        PP(5).Z = f.Z
        PP(6).X = g.X
        PP(6).Y = g.Y
        PP(6).Z = g.Z
        PP(7).X = h.X
        PP(7).Y = h.Y
        PP(7).Z = h.Z
        PP(8).X = i.X
        PP(8).Y = i.Y
        PP(8).Z = i.Z
        PP(9).X = j.X
        PP(9).Y = j.Y
        PP(9).Z = j.Z
        PP(10).X = k.X
        PP(10).Y = k.Y
        PP(10).Z = k.Z
        PP(11).X = l.X
        PP(11).Y = l.Y
        PP(11).Z = l.Z

        If My.Forms.phases_test.CB_showface.Checked = True Then

            ' Each of the six sides is a rectangle between a bottom edge and the matching top
            ' edge, split into two triangles.
            cube.Children.Add(CreateTriangleModel(e, d, j, lacouleur)) 'faces laterales
            cube.Children.Add(CreateTriangleModel(e, j, k, lacouleur))
            cube.Children.Add(CreateTriangleModel(d, c, i, lacouleur))
            cube.Children.Add(CreateTriangleModel(d, i, j, lacouleur))
            cube.Children.Add(CreateTriangleModel(c, b, h, lacouleur))
            cube.Children.Add(CreateTriangleModel(c, h, i, lacouleur))
            cube.Children.Add(CreateTriangleModel(b, a, g, lacouleur))
            cube.Children.Add(CreateTriangleModel(b, g, h, lacouleur))
            cube.Children.Add(CreateTriangleModel(a, f, l, lacouleur))
            cube.Children.Add(CreateTriangleModel(a, l, g, lacouleur))
            cube.Children.Add(CreateTriangleModel(f, e, k, lacouleur))
            cube.Children.Add(CreateTriangleModel(f, k, l, lacouleur))

            ' Each hexagon cap is four triangles: a-f-e, a-e-d, a-d-b and b-d-c cover the bottom,
            ' and the top repeats this pattern on g to l.
            cube.Children.Add(CreateTriangleModel(a, f, e, lacouleur)) 'face du dessous
            cube.Children.Add(CreateTriangleModel(a, e, d, lacouleur))
            cube.Children.Add(CreateTriangleModel(a, d, b, lacouleur))
            cube.Children.Add(CreateTriangleModel(b, d, c, lacouleur))
            cube.Children.Add(CreateTriangleModel(g, l, k, lacouleur)) 'face du dessus
            cube.Children.Add(CreateTriangleModel(g, k, j, lacouleur))
            cube.Children.Add(CreateTriangleModel(g, j, h, lacouleur))
            cube.Children.Add(CreateTriangleModel(h, j, i, lacouleur))

        End If


        If My.Forms.phases_test.CB_showarrete.Checked = True Then
            Dim colonnes As Model3DGroup = New Model3DGroup
            Dim couleur_tube As Color = New Color()
            couleur_tube = System.Windows.Media.Color.FromArgb(CType(255, Byte), CType(42, Byte), CType(76, Byte), CType(110, Byte))
            Dim alpha, beta As Single
            Dim partie As Integer = 15
            Dim x_courant As Single = h.X
            Dim y_courant As Single = h.Y
            Dim z_courant As Single = h.Z
            Dim rayon_haut As Single = phases_test.NUD_Edges_Size.Value
            Dim rayon_bas As Single = phases_test.NUD_Edges_Size.Value
            Dim longueur_arete As Single = A0
            Dim pointB0, pointB1, pointT1, pointT0 As Point3D
            Dim rot0, rot1, rot2, rot3 As Point3D
            Dim vect_B0(3) As Single
            Dim vect_B1(3) As Single
            Dim vect_T1(3) As Single
            Dim vect_T0(3) As Single
            Dim cos30 As Single = Sqrt(3) / 2

            'matrices de passage (rotation + translation) vers chaque sommet
            Dim mat_a(,) As Single = {{1, 0, 0, a.X}, {0, 1, 0, a.Y}, {0, 0, 1, a.Z}, {0, 0, 0, 1}}
            ' Each matrix turns about Z and then moves the origin to one vertex. Applied to [x, y,
            ' z, 1], the last column adds the translation. mat_b, mat_h, mat_f2 and mat_l2 turn by
            ' +60°; mat_d, mat_j, mat_f1 and mat_l1 turn by -60°; the rest do not turn.
            Dim mat_b(,) As Single = {{0.5, -cos30, 0, b.X}, {cos30, 0.5, 0, b.Y}, {0, 0, 1, b.Z}, {0, 0, 0, 1}}
            Dim mat_d(,) As Single = {{0.5, cos30, 0, d.X}, {-cos30, 0.5, 0, d.Y}, {0, 0, 1, d.Z}, {0, 0, 0, 1}}
            Dim mat_e(,) As Single = {{1, 0, 0, e.X}, {0, 1, 0, e.Y}, {0, 0, 1, e.Z}, {0, 0, 0, 1}}
            Dim mat_f1(,) As Single = {{0.5, cos30, 0, f.X}, {-cos30, 0.5, 0, f.Y}, {0, 0, 1, f.Z}, {0, 0, 0, 1}}
            Dim mat_f2(,) As Single = {{0.5, -cos30, 0, f.X}, {cos30, 0.5, 0, f.Y}, {0, 0, 1, f.Z}, {0, 0, 0, 1}}
            Dim mat_g(,) As Single = {{1, 0, 0, g.X}, {0, 1, 0, g.Y}, {0, 0, 1, g.Z}, {0, 0, 0, 1}}
            Dim mat_h(,) As Single = {{0.5, -cos30, 0, h.X}, {cos30, 0.5, 0, h.Y}, {0, 0, 1, h.Z}, {0, 0, 0, 1}}
            Dim mat_j(,) As Single = {{0.5, cos30, 0, j.X}, {-cos30, 0.5, 0, j.Y}, {0, 0, 1, j.Z}, {0, 0, 0, 1}}
            Dim mat_k(,) As Single = {{1, 0, 0, k.X}, {0, 1, 0, k.Y}, {0, 0, 1, k.Z}, {0, 0, 0, 1}}
            Dim mat_l1(,) As Single = {{0.5, cos30, 0, l.X}, {-cos30, 0.5, 0, l.Y}, {0, 0, 1, l.Z}, {0, 0, 0, 1}}
            Dim mat_l2(,) As Single = {{0.5, -cos30, 0, l.X}, {cos30, 0.5, 0, l.Y}, {0, 0, 1, l.Z}, {0, 0, 0, 1}}

            ' Same 15° slicing as in init_tric: 25 steps, each adding a two-triangle strip to six
            ' vertical and twelve horizontal tubes.
            For beta_1 As Integer = 0 To 360 Step partie
                alpha = beta_1 * rad
                beta = (beta_1 + partie) * rad
                couleur_tube = Color.FromArgb(255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)

                'aretes verticales
                longueur_arete = C0
                ' Vertical tubes start at the bottom vertices a to f, use a ring in the XY plane,
                ' and rise by C0 to the matching top vertex.
                x_courant = a.X
                y_courant = a.Y
                z_courant = a.Z
                pointB0 = New Point3D(x_courant + rayon_bas * Cos(alpha), y_courant + rayon_bas * Sin(alpha), z_courant)
                pointB1 = New Point3D(x_courant + rayon_bas * Cos(beta), y_courant + rayon_bas * Sin(beta), z_courant)
                pointT1 = New Point3D(x_courant + rayon_haut * Cos(beta), y_courant + rayon_haut * Sin(beta), z_courant + longueur_arete)
                pointT0 = New Point3D(x_courant + rayon_haut * Cos(alpha), y_courant + rayon_haut * Sin(alpha), z_courant + longueur_arete)
                cube.Children.Add(CreateTriangleModel(pointB0, pointB1, pointT1, couleur_tube))
                cube.Children.Add(CreateTriangleModel(pointT1, pointT0, pointB0, couleur_tube))
                x_courant = b.X
                y_courant = b.Y
                z_courant = b.Z
                pointB0 = New Point3D(x_courant + rayon_bas * Cos(alpha), y_courant + rayon_bas * Sin(alpha), z_courant)
                pointB1 = New Point3D(x_courant + rayon_bas * Cos(beta), y_courant + rayon_bas * Sin(beta), z_courant)
                pointT1 = New Point3D(x_courant + rayon_haut * Cos(beta), y_courant + rayon_haut * Sin(beta), z_courant + longueur_arete)
                pointT0 = New Point3D(x_courant + rayon_haut * Cos(alpha), y_courant + rayon_haut * Sin(alpha), z_courant + longueur_arete)
                cube.Children.Add(CreateTriangleModel(pointB0, pointB1, pointT1, couleur_tube))
                cube.Children.Add(CreateTriangleModel(pointT1, pointT0, pointB0, couleur_tube))
                x_courant = c.X
                y_courant = c.Y
                z_courant = c.Z
                pointB0 = New Point3D(x_courant + rayon_bas * Cos(alpha), y_courant + rayon_bas * Sin(alpha), z_courant)
                pointB1 = New Point3D(x_courant + rayon_bas * Cos(beta), y_courant + rayon_bas * Sin(beta), z_courant)
                pointT1 = New Point3D(x_courant + rayon_haut * Cos(beta), y_courant + rayon_haut * Sin(beta), z_courant + longueur_arete)
                pointT0 = New Point3D(x_courant + rayon_haut * Cos(alpha), y_courant + rayon_haut * Sin(alpha), z_courant + longueur_arete)
                cube.Children.Add(CreateTriangleModel(pointB0, pointB1, pointT1, couleur_tube))
                cube.Children.Add(CreateTriangleModel(pointT1, pointT0, pointB0, couleur_tube))
                x_courant = d.X
                y_courant = d.Y
                z_courant = d.Z
                pointB0 = New Point3D(x_courant + rayon_bas * Cos(alpha), y_courant + rayon_bas * Sin(alpha), z_courant)
                pointB1 = New Point3D(x_courant + rayon_bas * Cos(beta), y_courant + rayon_bas * Sin(beta), z_courant)
                pointT1 = New Point3D(x_courant + rayon_haut * Cos(beta), y_courant + rayon_haut * Sin(beta), z_courant + longueur_arete)
                pointT0 = New Point3D(x_courant + rayon_haut * Cos(alpha), y_courant + rayon_haut * Sin(alpha), z_courant + longueur_arete)
                cube.Children.Add(CreateTriangleModel(pointB0, pointB1, pointT1, couleur_tube))
                cube.Children.Add(CreateTriangleModel(pointT1, pointT0, pointB0, couleur_tube))
                x_courant = e.X
                y_courant = e.Y
                z_courant = e.Z
                pointB0 = New Point3D(x_courant + rayon_bas * Cos(alpha), y_courant + rayon_bas * Sin(alpha), z_courant)
                pointB1 = New Point3D(x_courant + rayon_bas * Cos(beta), y_courant + rayon_bas * Sin(beta), z_courant)
                pointT1 = New Point3D(x_courant + rayon_haut * Cos(beta), y_courant + rayon_haut * Sin(beta), z_courant + longueur_arete)
                pointT0 = New Point3D(x_courant + rayon_haut * Cos(alpha), y_courant + rayon_haut * Sin(alpha), z_courant + longueur_arete)
                cube.Children.Add(CreateTriangleModel(pointB0, pointB1, pointT1, couleur_tube))
                cube.Children.Add(CreateTriangleModel(pointT1, pointT0, pointB0, couleur_tube))
                x_courant = f.X
                y_courant = f.Y
                z_courant = f.Z
                pointB0 = New Point3D(x_courant + rayon_bas * Cos(alpha), y_courant + rayon_bas * Sin(alpha), z_courant)
                pointB1 = New Point3D(x_courant + rayon_bas * Cos(beta), y_courant + rayon_bas * Sin(beta), z_courant)
                pointT1 = New Point3D(x_courant + rayon_haut * Cos(beta), y_courant + rayon_haut * Sin(beta), z_courant + longueur_arete)
                pointT0 = New Point3D(x_courant + rayon_haut * Cos(alpha), y_courant + rayon_haut * Sin(alpha), z_courant + longueur_arete)
                cube.Children.Add(CreateTriangleModel(pointB0, pointB1, pointT1, couleur_tube))
                cube.Children.Add(CreateTriangleModel(pointT1, pointT0, pointB0, couleur_tube))

                'aretes horizontales
                longueur_arete = A0 + rayon_bas / 2
                ' Horizontal tubes are built once along local +X, with a ring in the local YZ
                ' plane and a length of A0 plus half the radius, so they overlap slightly at the
                ' vertices. For A0 = 6 and edge size 0.1, the length is 6.05.
                vect_B0(0) = 0
                vect_B0(1) = rayon_bas * Cos(alpha)
                vect_B0(2) = rayon_bas * Sin(alpha)
                vect_B0(3) = 1
                vect_B1(0) = 0
                vect_B1(1) = rayon_bas * Cos(beta)
                vect_B1(2) = rayon_bas * Sin(beta)
                vect_B1(3) = 1
                vect_T1(0) = 0 + longueur_arete
                vect_T1(1) = rayon_haut * Cos(beta)
                vect_T1(2) = rayon_haut * Sin(beta)
                vect_T1(3) = 1
                vect_T0(0) = 0 + longueur_arete
                vect_T0(1) = rayon_haut * Cos(alpha)
                vect_T0(2) = rayon_haut * Sin(alpha)
                vect_T0(3) = 1
                couleur_tube = Color.FromArgb(255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)

                ' Turned by +60° at b, the local X axis points along (0.5, 0.866), which is the
                ' direction b→c. Unturned at a it points a→b, and turned -60° at d it points d→c.
                ' The twelve placements cover each hexagon side once: a→b, b→c, d→c, e→d, f→a and
                ' f→e on the bottom, and the same six on the top.
                rot0 = Produit_Matrice_Vecteur(mat_g, vect_B0)
                rot1 = Produit_Matrice_Vecteur(mat_g, vect_B1)
                rot2 = Produit_Matrice_Vecteur(mat_g, vect_T1)
                rot3 = Produit_Matrice_Vecteur(mat_g, vect_T0)
                cube.Children.Add(CreateTriangleModel(rot0, rot1, rot2, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rot2, rot3, rot0, couleur_tube))
                rot0 = Produit_Matrice_Vecteur(mat_a, vect_B0)
                rot1 = Produit_Matrice_Vecteur(mat_a, vect_B1)
                rot2 = Produit_Matrice_Vecteur(mat_a, vect_T1)
                rot3 = Produit_Matrice_Vecteur(mat_a, vect_T0)
                cube.Children.Add(CreateTriangleModel(rot0, rot1, rot2, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rot2, rot3, rot0, couleur_tube))
                rot0 = Produit_Matrice_Vecteur(mat_k, vect_B0)
                rot1 = Produit_Matrice_Vecteur(mat_k, vect_B1)
                rot2 = Produit_Matrice_Vecteur(mat_k, vect_T1)
                rot3 = Produit_Matrice_Vecteur(mat_k, vect_T0)
                cube.Children.Add(CreateTriangleModel(rot0, rot1, rot2, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rot2, rot3, rot0, couleur_tube))
                rot0 = Produit_Matrice_Vecteur(mat_e, vect_B0)
                rot1 = Produit_Matrice_Vecteur(mat_e, vect_B1)
                rot2 = Produit_Matrice_Vecteur(mat_e, vect_T1)
                rot3 = Produit_Matrice_Vecteur(mat_e, vect_T0)
                cube.Children.Add(CreateTriangleModel(rot0, rot1, rot2, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rot2, rot3, rot0, couleur_tube))
                rot0 = Produit_Matrice_Vecteur(mat_b, vect_B0)
                rot1 = Produit_Matrice_Vecteur(mat_b, vect_B1)
                rot2 = Produit_Matrice_Vecteur(mat_b, vect_T1)
                rot3 = Produit_Matrice_Vecteur(mat_b, vect_T0)
                cube.Children.Add(CreateTriangleModel(rot0, rot1, rot2, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rot2, rot3, rot0, couleur_tube))
                rot0 = Produit_Matrice_Vecteur(mat_h, vect_B0)
                rot1 = Produit_Matrice_Vecteur(mat_h, vect_B1)
                rot2 = Produit_Matrice_Vecteur(mat_h, vect_T1)
                rot3 = Produit_Matrice_Vecteur(mat_h, vect_T0)
                cube.Children.Add(CreateTriangleModel(rot0, rot1, rot2, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rot2, rot3, rot0, couleur_tube))
                rot0 = Produit_Matrice_Vecteur(mat_j, vect_B0)
                rot1 = Produit_Matrice_Vecteur(mat_j, vect_B1)
                rot2 = Produit_Matrice_Vecteur(mat_j, vect_T1)
                rot3 = Produit_Matrice_Vecteur(mat_j, vect_T0)
                cube.Children.Add(CreateTriangleModel(rot0, rot1, rot2, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rot2, rot3, rot0, couleur_tube))
                rot0 = Produit_Matrice_Vecteur(mat_d, vect_B0)
                rot1 = Produit_Matrice_Vecteur(mat_d, vect_B1)
                rot2 = Produit_Matrice_Vecteur(mat_d, vect_T1)
                rot3 = Produit_Matrice_Vecteur(mat_d, vect_T0)
                cube.Children.Add(CreateTriangleModel(rot0, rot1, rot2, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rot2, rot3, rot0, couleur_tube))
                rot0 = Produit_Matrice_Vecteur(mat_l1, vect_B0)
                rot1 = Produit_Matrice_Vecteur(mat_l1, vect_B1)
                rot2 = Produit_Matrice_Vecteur(mat_l1, vect_T1)
                rot3 = Produit_Matrice_Vecteur(mat_l1, vect_T0)
                cube.Children.Add(CreateTriangleModel(rot0, rot1, rot2, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rot2, rot3, rot0, couleur_tube))
                rot0 = Produit_Matrice_Vecteur(mat_l2, vect_B0)
                rot1 = Produit_Matrice_Vecteur(mat_l2, vect_B1)
                rot2 = Produit_Matrice_Vecteur(mat_l2, vect_T1)
                rot3 = Produit_Matrice_Vecteur(mat_l2, vect_T0)
                cube.Children.Add(CreateTriangleModel(rot0, rot1, rot2, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rot2, rot3, rot0, couleur_tube))
                rot0 = Produit_Matrice_Vecteur(mat_f1, vect_B0)
                rot1 = Produit_Matrice_Vecteur(mat_f1, vect_B1)
                rot2 = Produit_Matrice_Vecteur(mat_f1, vect_T1)
                rot3 = Produit_Matrice_Vecteur(mat_f1, vect_T0)
                cube.Children.Add(CreateTriangleModel(rot0, rot1, rot2, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rot2, rot3, rot0, couleur_tube))
                rot0 = Produit_Matrice_Vecteur(mat_f2, vect_B0)
                rot1 = Produit_Matrice_Vecteur(mat_f2, vect_B1)
                rot2 = Produit_Matrice_Vecteur(mat_f2, vect_T1)
                rot3 = Produit_Matrice_Vecteur(mat_f2, vect_T0)
                cube.Children.Add(CreateTriangleModel(rot0, rot1, rot2, couleur_tube))
                cube.Children.Add(CreateTriangleModel(rot2, rot3, rot0, couleur_tube))

            Next


        End If


        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        cube.Transform = myRotateTransform3D

    End Sub
    ''' <summary>
    ''' Multiplies a matrix by a vector and returns the first three components as a Point3D. With a
    ''' 4×4 affine matrix and [x, y, z, 1], the rotation part is applied and the fourth column is
    ''' added as a translation; for example, mat_a at vertex a = (-3, -5.196, -5) maps (6, 0, 0, 1)
    ''' to (3, -5.196, -5). A vector length that differs from the row count only produces a message.
    ''' If the vector is shorter than the column count, the loop then raises an index-out-of-range
    ''' exception, and a matrix with fewer than three rows fails when produit(2) is read.
    ''' </summary>
    Public Function Produit_Matrice_Vecteur(Mat(,) As Single, Vect() As Single) As Point3D
        Dim resultat As Point3D
        Dim nb_lignes As Integer = Mat.GetLength(0)
        Dim nb_colonnes As Integer = Mat.GetLength(1)
        If Vect.GetLength(0) <> nb_lignes Then
            MsgBox("Matrix * vector product not possible")
        End If
        Dim produit(nb_lignes - 1) As Single
        Dim somme As Single
        For ligne As Integer = 0 To nb_lignes - 1
            somme = 0
            For colonne As Integer = 0 To nb_colonnes - 1
                somme += Mat(ligne, colonne) * Vect(colonne)
            Next
            produit(ligne) = somme
        Next
        resultat.X = produit(0)
        resultat.Y = produit(1)
        resultat.Z = produit(2)
        Return resultat
    End Function
End Module
