' Builds a WPF 3D scene of a unit cell drawn from lattice lengths and angles, with an optional
' second reference cell, a thin sample plate and coloured axis markers, and puts it into
' VPSC_Interface.UserControl11. sequenceplot is the entry point: it replaces every model group and
' the viewport, sets the plate size, builds the axes, calls titi (and titi2 when asked) to fill
' cube and cube_2 through init_tric and init_tric_3, attaches camera and light, then adds the
' visuals chosen by the form's check boxes. All geometry is made of single triangles from
' CreateTriangleModel, and edges are drawn as tubes of 15° strips. change_Position moves camera
' and light on a sphere around the origin from the form's sliders. change_Orientation turns the
' first cell by editing the rotation object the last builder left in myAxisAngleRotation3d, so it
' has an effect only after a builder has run; Decortique_sym separately turns a three-term
' coordinate expression into a 4×4 array of coefficients and offsets.
Imports System.Math
Imports System.Windows.Controls.Viewport3D
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows

Module VPSC_Element_Matiere_3D
    ''' <summary>
    ''' Replaced on every sequenceplot call; the new instance becomes the content of
    ''' VPSC_Interface.UserControl11, so visuals must be added to this field after the replacement.
    ''' </summary>
    Private myViewport3D As New Windows.Controls.Viewport3D()
    Private triangleMesh As New MeshGeometry3D
    ''' <summary>
    ''' Model group for the first cell: init_tric or init_hexa add faces and edge tubes to it,
    ''' init_camera_light adds the light, and change_Orientation sets its transform.
    ''' </summary>
    Private cube As New Model3DGroup
    ''' <summary>
    ''' Second cell group, filled by init_tric_3 or init_hexa_2 and shown only while
    ''' CB_add_second_orientation is checked; its rotation lives in the _2 transform fields.
    ''' </summary>
    Private cube_2 As New Model3DGroup
    ''' <summary>
    ''' Sample plate group filled by init_tole; it also receives the shared light in
    ''' init_camera_light, whether or not the plate is shown.
    ''' </summary>
    Private tole As New Model3DGroup
    ''' <summary>
    ''' Shaft groups for the three display axes, built by cylindre in sequenceplot in the same
    ''' colours that init_tric uses for edges running along X, Y and Z.
    ''' </summary>
    Private axeX As New Model3DGroup
    Private axeY As New Model3DGroup
    Private axeZ As New Model3DGroup
    ''' <summary>
    ''' Tip groups that begin where the matching shaft groups end.
    ''' </summary>
    Private paxeX As New Model3DGroup
    Private paxeY As New Model3DGroup
    Private paxeZ As New Model3DGroup
    Private atomes As New Model3DGroup
    Private atomes2 As New Model3DGroup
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
    ''' Holds the last built cell's centred corners: indices 0–7 for a parallelepiped (corners a–h
    ''' in order) and 0–11 for a hexagonal prism, so the twelve slots cover the larger case. Each
    ''' builder overwrites it, so after titi2 runs it describes cube_2, not cube.
    ''' </summary>
    Private PP(11) As Media3D.Point3D
    ''' <summary>
    ''' myRotateTransform3D and myAxisAngleRotation3d are recreated by init_tole, init_tric and
    ''' init_hexa; change_Orientation edits whichever pair was written last and assigns it to
    ''' cube.Transform. If init_tole ran last, that same object is also the plate's transform, so
    ''' plate and cell turn together.
    ''' </summary>
    Private myRotateTransform3D As RotateTransform3D
    Private myAxisAngleRotation3d As AxisAngleRotation3D
    ''' <summary>
    ''' Rotation pair for cube_2, set to a zero-angle turn about Z by init_tric_3 and init_hexa_2.
    ''' </summary>
    Private myRotateTransform3D_2 As RotateTransform3D
    Private myAxisAngleRotation3d_2 As AxisAngleRotation3D
    Private myGeometryModel As GeometryModel3D
    Private myDirectionalLight As DirectionalLight
    Private myPCamera As PerspectiveCamera
    Private dir_cryst() As Model3DGroup
    Private pdir_cryst() As Model3DGroup
    Private plan_cryst() As Model3DGroup
    Private ModelVisual3D_dir_cryst() As ModelVisual3D
    Private ModelVisual3D_pdir_cryst() As ModelVisual3D
    Private ModelVisual3D_plan_cryst() As ModelVisual3D
    ''' <summary>
    ''' Overwritten by each CreateTriangleModel call, so it only ever refers to the material of the
    ''' last triangle built.
    ''' </summary>
    Private material As DiffuseMaterial
    ''' <summary>
    ''' Face colour of the cell being built; titi and titi2 set it before calling a builder, and the
    ''' builders colour faces from this field rather than from their couleur argument.
    ''' </summary>
    Private lacouleur As Windows.Media.Color
    ''' <summary>
    ''' Plate dimensions; X_tole also scales the cells in titi and titi2 and the axis lengths in
    ''' sequenceplot, so it must be set before those run.
    ''' </summary>
    Private X_tole As Single
    Private Y_tole As Single
    Private Z_tole As Single
    Private nb_plan_cryst As Integer
    Private nb_dir_cryst As Integer
    Private Atom_Coord_X(,) As Single
    Private Atom_Coord_Y(,) As Single
    Private Atom_Coord_Z(,) As Single
    Private Atoms_Selected() As Integer
    ''' <summary>
    ''' Euler angles last passed to change_Orientation, in radians, since Euler_to_angle_axis feeds
    ''' them straight into Cos and Sin.
    ''' </summary>
    Private fi1 As Single
    Private fi0 As Single
    Private fi2 As Single
    ''' <summary>
    ''' Rebuilds the whole scene from scratch on each call. Fresh groups and visuals are needed
    ''' because a WPF visual can belong to only one parent, and reusing the old groups would also
    ''' keep the triangles of the previous build.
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
        myViewport3D = New Windows.Controls.Viewport3D

        ' X_tole is set here, not only in init_tole, because the axis positions below and the cell
        ' scale in titi read it.
        X_tole = 15
        Y_tole = 0.1
        Z_tole = 15
        ' Each shaft is built from the plate's corner (−7.5, −0.05, −7.5) with the length argument
        ' X_tole·0.25 = 3.75; the trailing arguments give green-yellow, dodger blue and red, the
        ' colours init_tric uses for edges along X, Y and Z.
        axeX = cylindre("X", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 255, Media.Colors.GreenYellow.R, Media.Colors.GreenYellow.G, Media.Colors.GreenYellow.B)
        axeY = cylindre("Y", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 255, Media.Colors.DodgerBlue.R, Media.Colors.DodgerBlue.G, Media.Colors.DodgerBlue.B)
        axeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 255, Media.Colors.Red.R, Media.Colors.Red.G, Media.Colors.Red.B)
        ' Each tip group starts X_tole·0.25 = 3.75 further along its own coordinate, the same
        ' length given to the shafts, so the tips sit on the shaft ends.
        paxeX = cylindre("X", -X_tole / 2 + X_tole * 0.25, -Y_tole / 2, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Media.Colors.GreenYellow.R, Media.Colors.GreenYellow.G, Media.Colors.GreenYellow.B)
        paxeY = cylindre("Y", -X_tole / 2, -Y_tole / 2 + X_tole * 0.25, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Media.Colors.DodgerBlue.R, Media.Colors.DodgerBlue.G, Media.Colors.DodgerBlue.B)
        paxeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2 + X_tole * 0.25, X_tole * 0.1, 0.25, 0, 15, 255, Media.Colors.Red.R, Media.Colors.Red.G, Media.Colors.Red.B)

        ' Builds the cells before init_camera_light, which appends the light to cube and, under
        ' the same check box, to cube_2; titi reads the X_tole set above.
        Call titi()
        ' The second cell is built only when CB_add_second_orientation is checked; the same box is
        ' read again below and in init_camera_light, so all these reads need to agree during one
        ' call.
        If VPSC_Interface.CB_add_second_orientation.Checked Then
            Call titi2()
        End If

        ' Creates the camera and light, places them from the sliders, and attaches the light to
        ' tole, cube and, with the second orientation, cube_2.
        Call init_camera_light()
        myModelVisual3D_atomes.Content = atomes
        myViewport3D.Children.Add(myModelVisual3D_atomes)
        If VPSC_Interface.CB_add_second_orientation.Checked Then
            myModelVisual3D_atomes2.Content = atomes2
            myViewport3D.Children.Add(myModelVisual3D_atomes2)
        End If

        myModelVisual3D.Content = cube
        myViewport3D.Children.Add(myModelVisual3D)
        If VPSC_Interface.CB_add_second_orientation.Checked Then
            myModelVisual3D_2.Content = cube_2
            myViewport3D.Children.Add(myModelVisual3D_2)
        End If

        ' The plate visual is added only when asked for, but its group has already received the
        ' light.
        If VPSC_Interface.CB_show_sample.Checked = True Then
            myModelVisual3D_tole.Content = tole
            myViewport3D.Children.Add(myModelVisual3D_tole)
        End If

        'add Axis
        If VPSC_Interface.CB_show_axes.Checked Then
            ' Shafts and tips go in as six separate visuals, all governed by the one check box.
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
        ' Handing the new viewport to the host control is the step that replaces the previous
        ' scene on screen.
        VPSC_Interface.UserControl11.Content = myViewport3D
    End Sub
    ''' <summary>
    ''' Fills tole with a grey, opaque 15 × 0.1 × 15 box centred on the origin, made of twelve
    ''' triangles. Corners a–d form the bottom at Y = −0.05 and e–h the top at Y = +0.05, so the
    ''' plate lies flat in the X–Z plane, which change_Position treats as horizontal since its
    ''' elevation moves the camera along Y. offset_tole would shift the whole plate along Y and is
    ''' zero here. It adds to whatever group tole refers to, so each call adds another twelve
    ''' triangles.
    ''' </summary>
    Public Sub init_tole()
        Dim a, b, c, d, e, f, g, h As Media3D.Point3D
        Dim couleur As New Windows.Media.Color
        Dim offset_tole As Integer = 0

        ' Fixed mid-grey, fully opaque.
        couleur = Windows.Media.Color.FromArgb(255, CInt(155), CInt(155), CInt(155))
        'dimensions de la pièce
        X_tole = 15
        Y_tole = 0.1
        Z_tole = 15

        'plaque
        a = New Media3D.Point3D(-X_tole / 2, -Y_tole / 2 + offset_tole, -Z_tole / 2)   '1
        b = New Media3D.Point3D(X_tole / 2, -Y_tole / 2 + offset_tole, -Z_tole / 2)    '2
        c = New Media3D.Point3D(X_tole / 2, -Y_tole / 2 + offset_tole, Z_tole / 2)     '3
        d = New Media3D.Point3D(-X_tole / 2, -Y_tole / 2 + offset_tole, Z_tole / 2)    '4
        e = New Media3D.Point3D(-X_tole / 2, Y_tole / 2 + offset_tole, -Z_tole / 2)    '5
        f = New Media3D.Point3D(X_tole / 2, Y_tole / 2 + offset_tole, -Z_tole / 2)     '6
        g = New Media3D.Point3D(X_tole / 2, Y_tole / 2 + offset_tole, Z_tole / 2)      '7
        h = New Media3D.Point3D(-X_tole / 2, Y_tole / 2 + offset_tole, Z_tole / 2)     '8

        'face 1
        tole.Children.Add(CreateTriangleModel(d, c, g, couleur))
        ' Each face is two triangles sharing a diagonal; this pair covers the Z = +7.5 side, and
        ' the five pairs that follow cover X = +7.5, Z = −7.5, X = −7.5, the top and the bottom.
        tole.Children.Add(CreateTriangleModel(d, g, h, couleur))
        'face 2
        tole.Children.Add(CreateTriangleModel(c, b, f, couleur))
        tole.Children.Add(CreateTriangleModel(c, f, g, couleur))
        'face 3
        tole.Children.Add(CreateTriangleModel(b, a, e, couleur))
        tole.Children.Add(CreateTriangleModel(b, e, f, couleur))
        'face 4
        tole.Children.Add(CreateTriangleModel(a, d, h, couleur))
        tole.Children.Add(CreateTriangleModel(a, h, e, couleur))
        'face 5
        tole.Children.Add(CreateTriangleModel(h, g, f, couleur))
        tole.Children.Add(CreateTriangleModel(h, f, e, couleur))
        'face 6
        tole.Children.Add(CreateTriangleModel(c, d, a, couleur))
        tole.Children.Add(CreateTriangleModel(c, a, b, couleur))

        ' This replaces the rotation pair that init_tric or init_hexa left for cube, so a later
        ' change_Orientation assigns this same object to cube.Transform and turns plate and cell
        ' together.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        tole.Transform = myRotateTransform3D
    End Sub
    ''' <summary>
    ''' Parses a coordinate triplet into a 4×4 Single array: for row i (0–2), columns 0–2 hold the
    ''' coefficients of x, y and z in the i-th term and column 3 its constant offset, while row 3
    ''' stays zero. Example: "(-y,x-y,z+0.3333)" gives rows [0, −1, 0, 0], [1, −1, 0, 0] and [0, 0,
    ''' 1, 0.3333]. Terms must match a case exactly, with no spaces.
    ''' </summary>
    Public Function Decortique_sym(ByVal ttt As String) As Single(,)
        Dim longueur As Integer = ttt.Length
        Dim termes() As String
        Dim Mat_sym(3, 3) As Single
        ' Splitting on the brackets and commas and dropping empties leaves only the terms;
        ' "(x,y,z)" yields {"x", "y", "z"}. The loop below reads termes(0) to termes(2), so at
        ' least three terms are required.
        termes = ttt.Split(New Char() {"("c, ")"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
        ' More than three terms only raises a message box; parsing still goes on with the first
        ' three.
        If termes.GetLength(0) > 3 Then
            MsgBox("Error during processing Wyckoff!")
        End If
        ' i indexes both the term and the row, so the first term fills row 0.
        For i As Integer = 0 To 2
            ' Each case sets only the cells for its own variables and offset; the array starts at
            ' zero, so unmentioned coefficients stay 0.
            Select Case termes(i)
                Case "x"
                    Mat_sym(i, 0) = 1
                Case "-x"
                    Mat_sym(i, 0) = -1
                Case "2x"
                    Mat_sym(i, 0) = 2
                Case "-2x"
                    Mat_sym(i, 0) = -2
                Case "x+0.25"
                    Mat_sym(i, 0) = 1
                    Mat_sym(i, 3) = 0.25
                Case "-x+0.25"
                    Mat_sym(i, 0) = -1
                    Mat_sym(i, 3) = 0.25
                Case "x+0.5"
                    Mat_sym(i, 0) = 1
                    Mat_sym(i, 3) = 0.5
                Case "-x+0.5"
                    Mat_sym(i, 0) = -1
                    Mat_sym(i, 3) = 0.5
                Case "x+0.3333"
                    Mat_sym(i, 0) = 1
                    Mat_sym(i, 3) = 0.3333
                Case "-x+0.3333"
                    Mat_sym(i, 0) = -1
                    Mat_sym(i, 3) = 0.3333
                Case "2x+0.3333"
                    Mat_sym(i, 0) = 2
                    Mat_sym(i, 3) = 0.3333
                Case "-2x+0.3333"
                    Mat_sym(i, 0) = -2
                    Mat_sym(i, 3) = 0.3333
                Case "x+0.6666"
                    Mat_sym(i, 0) = 1
                    Mat_sym(i, 3) = 0.6666
                Case "-x+0.6666"
                    Mat_sym(i, 0) = -1
                    Mat_sym(i, 3) = 0.6666
                Case "2x+0.6666"
                    Mat_sym(i, 0) = 2
                    Mat_sym(i, 3) = 0.6666
                Case "-2x+0.6666"
                    Mat_sym(i, 0) = -2
                    Mat_sym(i, 3) = 0.6666
                Case "x+0.75"
                    Mat_sym(i, 0) = 1
                    Mat_sym(i, 3) = 0.75
                Case "-x+0.75"
                    Mat_sym(i, 0) = -1
                    Mat_sym(i, 3) = 0.75
                ' Terms with two added offsets store their sum reduced below 1: 0.25 + 0.5 gives
                ' 0.75, 0.5 + 0.5 gives 0, and 0.75 + 0.5 gives 0.25.
                Case "x+0.25+0.5"
                    Mat_sym(i, 0) = 1
                    Mat_sym(i, 3) = 0.75
                Case "-x+0.25+0.5"
                    Mat_sym(i, 0) = -1
                    Mat_sym(i, 3) = 0.75
                Case "x+0.5+0.5"
                    Mat_sym(i, 0) = 1
                    Mat_sym(i, 3) = 0
                Case "-x+0.5+0.5"
                    Mat_sym(i, 0) = -1
                    Mat_sym(i, 3) = 0
                Case "x+0.75+0.5"
                    Mat_sym(i, 0) = 1
                    Mat_sym(i, 3) = 0.25
                Case "-x+0.75+0.5"
                    Mat_sym(i, 0) = -1
                    Mat_sym(i, 3) = 0.25
                ' The y cases mirror the x cases, with the coefficient in column 1.
                Case "y"
                    Mat_sym(i, 1) = 1
                Case "-y"
                    Mat_sym(i, 1) = -1
                Case "y+0.25"
                    Mat_sym(i, 1) = 1
                    Mat_sym(i, 3) = 0.25
                Case "-y+0.25"
                    Mat_sym(i, 1) = -1
                    Mat_sym(i, 3) = 0.25
                Case "y+0.5"
                    Mat_sym(i, 1) = 1
                    Mat_sym(i, 3) = 0.5
                Case "-y+0.5"
                    Mat_sym(i, 1) = -1
                    Mat_sym(i, 3) = 0.5
                Case "y+0.3333"
                    Mat_sym(i, 1) = 1
                    Mat_sym(i, 3) = 0.3333
                Case "-y+0.3333"
                    Mat_sym(i, 1) = -1
                    Mat_sym(i, 3) = 0.3333
                Case "y+0.6666"
                    Mat_sym(i, 1) = 1
                    Mat_sym(i, 3) = 0.6666
                Case "-y+0.6666"
                    Mat_sym(i, 1) = -1
                    Mat_sym(i, 3) = 0.6666
                ' Mixed terms set two coefficients: "-x+y+0.6666" gives −1 in column 0, 1 in
                ' column 1 and 0.6666 as offset.
                Case "-x+y+0.6666"
                    Mat_sym(i, 0) = -1
                    Mat_sym(i, 1) = 1
                    Mat_sym(i, 3) = 0.6666
                Case "y+0.75"
                    Mat_sym(i, 1) = 1
                    Mat_sym(i, 3) = 0.75
                Case "-y+0.75"
                    Mat_sym(i, 1) = -1
                    Mat_sym(i, 3) = 0.75
                Case "y+0.25+0.5"
                    Mat_sym(i, 1) = 1
                    Mat_sym(i, 3) = 0.75
                Case "-y+0.25+0.5"
                    Mat_sym(i, 1) = -1
                    Mat_sym(i, 3) = 0.75
                Case "y+0.5+0.5"
                    Mat_sym(i, 1) = 1
                    Mat_sym(i, 3) = 0
                Case "-y+0.5+0.5"
                    Mat_sym(i, 1) = -1
                    Mat_sym(i, 3) = 0
                Case "y+0.75+0.5"
                    Mat_sym(i, 1) = 1
                    Mat_sym(i, 3) = 0.25
                Case "-y+0.75+0.5"
                    Mat_sym(i, 1) = -1
                    Mat_sym(i, 3) = 0.25
                Case "-x+y+0.3333"
                    Mat_sym(i, 0) = -1
                    Mat_sym(i, 1) = 1
                    Mat_sym(i, 3) = 0.3333
                Case "-x+y"
                    Mat_sym(i, 0) = -1
                    Mat_sym(i, 1) = 1
                Case "x-y"
                    Mat_sym(i, 0) = 1
                    Mat_sym(i, 1) = -1
                Case "x-y+0.3333"
                    Mat_sym(i, 0) = 1
                    Mat_sym(i, 1) = -1
                    Mat_sym(i, 3) = 0.3333
                Case "x-y+0.6666"
                    Mat_sym(i, 0) = 1
                    Mat_sym(i, 1) = -1
                    Mat_sym(i, 3) = 0.6666
                ' The z cases use column 2.
                Case "z"
                    Mat_sym(i, 2) = 1
                Case "-z"
                    Mat_sym(i, 2) = -1
                Case "z+0.25"
                    Mat_sym(i, 2) = 1
                    Mat_sym(i, 3) = 0.25
                Case "-z+0.25"
                    Mat_sym(i, 2) = -1
                    Mat_sym(i, 3) = 0.25
                Case "z+0.5"
                    Mat_sym(i, 2) = 1
                    Mat_sym(i, 3) = 0.5
                Case "-z+0.5"
                    Mat_sym(i, 2) = -1
                    Mat_sym(i, 3) = 0.5
                Case "z+0.75"
                    Mat_sym(i, 2) = 1
                    Mat_sym(i, 3) = 0.75
                Case "-z+0.75"
                    Mat_sym(i, 2) = -1
                    Mat_sym(i, 3) = 0.75
                Case "z+0.3333"
                    Mat_sym(i, 2) = 1
                    Mat_sym(i, 3) = 0.3333
                Case "-z+0.3333"
                    Mat_sym(i, 2) = -1
                    Mat_sym(i, 3) = 0.3333
                Case "z+0.6666"
                    Mat_sym(i, 2) = 1
                    Mat_sym(i, 3) = 0.6666
                Case "-z+0.6666"
                    Mat_sym(i, 2) = -1
                    Mat_sym(i, 3) = 0.6666
                Case "z+0.25+0.5"
                    Mat_sym(i, 2) = 1
                    Mat_sym(i, 3) = 0.75
                Case "-z+0.25+0.5"
                    Mat_sym(i, 2) = -1
                    Mat_sym(i, 3) = 0.75
                Case "z+0.5+0.5"
                    Mat_sym(i, 2) = 1
                    Mat_sym(i, 3) = 0
                Case "-z+0.5+0.5"
                    Mat_sym(i, 2) = -1
                    Mat_sym(i, 3) = 0
                Case "z+0.75+0.5"
                    Mat_sym(i, 2) = 1
                    Mat_sym(i, 3) = 0.25
                Case "-z+0.75+0.5"
                    Mat_sym(i, 2) = -1
                    Mat_sym(i, 3) = 0.25
                ' Same reduction with thirds: 0.5 + 0.3333 gives 0.8333, and 0.5 + 0.6666 gives
                ' 1.1666, stored as 0.1666.
                Case "z+0.5+0.3333"
                    Mat_sym(i, 2) = 1
                    Mat_sym(i, 3) = 0.8333
                Case "-z+0.5+0.3333"
                    Mat_sym(i, 2) = -1
                    Mat_sym(i, 3) = 0.8333
                Case "z+0.5+0.6666"
                    Mat_sym(i, 2) = 1
                    Mat_sym(i, 3) = 0.1666
                Case "-z+0.5+0.6666"
                    Mat_sym(i, 2) = -1
                    Mat_sym(i, 3) = 0.1666
                ' Constant terms set only the offset column, leaving the row's coefficients at
                ' zero.
                Case "0"
                    Mat_sym(i, 3) = 0
                Case "0.08333"
                    Mat_sym(i, 3) = 0.08333
                Case "0.125"
                    Mat_sym(i, 3) = 0.125
                Case "0.25"
                    Mat_sym(i, 3) = 0.25
                Case "0.375"
                    Mat_sym(i, 3) = 0.375
                Case "0.41666"
                    Mat_sym(i, 3) = 0.41666
                Case "0.5"
                    Mat_sym(i, 3) = 0.5
                Case "0.58333"
                    Mat_sym(i, 3) = 0.58333
                Case "0.625"
                    Mat_sym(i, 3) = 0.625
                Case "0.75"
                    Mat_sym(i, 3) = 0.75
                Case "0.875"
                    Mat_sym(i, 3) = 0.875
                Case "0.91666"
                    Mat_sym(i, 3) = 0.91666
                ' Sums of constants follow the same rule, for example 0.625 + 0.5 = 1.125 stored
                ' as 0.125.
                Case "0+0.5"
                    Mat_sym(i, 3) = 0.5
                Case "0.125+0.5"
                    Mat_sym(i, 3) = 0.625
                Case "0.25+0.5"
                    Mat_sym(i, 3) = 0.75
                Case "0.375+0.5"
                    Mat_sym(i, 3) = 0.875
                Case "0.5+0.5"
                    Mat_sym(i, 3) = 0
                Case "0.625+0.5"
                    Mat_sym(i, 3) = 0.125
                Case "0.75+0.5"
                    Mat_sym(i, 3) = 0.25
                Case "0.875+0.5"
                    Mat_sym(i, 3) = 0.375
                Case "0.1666"
                    Mat_sym(i, 3) = 0.1666
                Case "0.3333"
                    Mat_sym(i, 3) = 0.3333
                Case "0.6666"
                    Mat_sym(i, 3) = 0.6666
                ' Both spellings map to the same value.
                Case "0.8333", "0.83333"
                    Mat_sym(i, 3) = 0.83333
                Case "0+0.3333"
                    Mat_sym(i, 3) = 0.3333
                Case "0+0.6666"
                    Mat_sym(i, 3) = 0.6666
                Case "0.25+0.3333"
                    Mat_sym(i, 3) = 0.58333
                Case "0.25+0.6666"
                    Mat_sym(i, 3) = 0.91666
                Case "0.5+0.3333"
                    Mat_sym(i, 3) = 0.8333
                Case "0.5+0.6666"
                    Mat_sym(i, 3) = 0.1666
                Case "0.75+0.3333"
                    Mat_sym(i, 3) = 0.08333
                Case "0.75+0.6666"
                    Mat_sym(i, 3) = 0.41666
                ' An unrecognised term shows its text and leaves that row all zero, and the array
                ' is still returned.
                Case Else
                    MsgBox("Unknown Atom Positions: " + termes(i))
            End Select
        Next
        Return Mat_sym
    End Function
    ''' <summary>
    ''' Sets the first cell's face colour from btn_color_face_or1 and the transparency box, scales
    ''' the current phase's lattice lengths to scene units and hands them to init_tric. The scale
    ''' makes the longest lattice length come out as X_tole / (1.25 × 1.5) = 8 whatever the unit:
    ''' for a = b = 3 and c = 5, a0max = 6.25, so A0 = B0 = 2.4 × 3 / 1.5 = 4.8 and C0 = 8.
    ''' </summary>
    Public Sub titi()
        ' Alpha is (1 − transparency) × 255, so the box value must stay within 0–1 for the byte to
        ' fit; 0.3 gives CInt(178.5), which rounds to even, 178.
        lacouleur = Windows.Media.Color.FromArgb(CInt((1 - VPSC_Interface.NUD_faces_transparency.Value) * 255),
                                                 VPSC_Interface.btn_color_face_or1.BackColor.R,
                                                 VPSC_Interface.btn_color_face_or1.BackColor.G,
                                                 VPSC_Interface.btn_color_face_or1.BackColor.B)
        Dim A0, B0, C0 As Single
        ' a0max is 1.25 times the largest of the three lattice lengths, so the scale does not
        ' depend on which of a, b or c is longest.
        Dim a0max As Single = Max(la_phase_courante_pour_simu3D.latt_a, la_phase_courante_pour_simu3D.Latt_b)
        a0max = Max(a0max, la_phase_courante_pour_simu3D.latt_c)
        a0max = a0max * 1.25
        ' Dividing by a0max makes the lengths relative; the further division by 1.5 makes the
        ' largest edge 8, a little over half the 15-unit plate.
        A0 = X_tole / a0max * la_phase_courante_pour_simu3D.latt_a / 1.5
        B0 = X_tole / a0max * la_phase_courante_pour_simu3D.Latt_b / 1.5
        C0 = X_tole / a0max * la_phase_courante_pour_simu3D.latt_c / 1.5
        ' init_tric takes the colour argument but paints faces from lacouleur, which holds the
        ' same value here.
        init_tric(A0, B0, C0, lacouleur)

    End Sub
    ''' <summary>
    ''' Builds the second cell as a cube with every length set to 1, using the same scaling as titi,
    ''' so every edge comes out 15 / 1.25 / 1.5 = 8 and the cube spans −4 to 4 on each axis once
    ''' centred.
    ''' </summary>
    Public Sub titi2()
        ' Same alpha rule as titi, with the colour taken from btn_color_face_or2.
        lacouleur = Windows.Media.Color.FromArgb(CInt((1 - VPSC_Interface.NUD_faces_transparency.Value) * 255),
                                                 VPSC_Interface.btn_color_face_or2.BackColor.R,
                                                 VPSC_Interface.btn_color_face_or2.BackColor.G,
                                                 VPSC_Interface.btn_color_face_or2.BackColor.B)
        Dim A0, B0, C0 As Single
        Dim a0max As Single = Max(1, 1)
        a0max = Max(a0max, 1)
        a0max = a0max * 1.25
        A0 = X_tole / a0max * 1 / 1.5
        B0 = X_tole / a0max * 1 / 1.5
        C0 = X_tole / a0max * 1 / 1.5
        init_tric_3(A0, B0, C0, lacouleur)

    End Sub
    ''' <summary>
    ''' Builds the first cell as a parallelepiped centred on the origin, adds its faces and edge
    ''' tubes to cube according to CB_showface and CB_showarrete, stores the corners in PP, and puts
    ''' a zero rotation on cube. A0, B0 and C0 are lengths already scaled by titi; the angles are
    ''' read from la_phase_courante_pour_simu3D in degrees.
    ''' </summary>
    Public Sub init_tric(ByVal A0 As Single, ByVal B0 As Single, ByVal C0 As Single, ByVal couleur As Windows.Media.Color)
        Dim a, b, c, d, e, f, g, h, i As Media3D.Point3D
        Dim temp As Single
        ' Swapping the B and C lengths, like the angle swap below, puts the c length on the second
        ' vector, built in the X–Y plane, and the b length on the third. With 90° angles this
        ' gives a along X, c along Y (normal to the plate) and b along Z.
        temp = B0
        B0 = C0
        C0 = temp

        ' The angle swap is kept in local copies, so la_phase_courante_pour_simu3D keeps its own
        ' latt_be and latt_ga, and every call draws the same cell.
        Dim swap_be As Single = la_phase_courante_pour_simu3D.latt_ga
        Dim swap_ga As Single = la_phase_courante_pour_simu3D.latt_be

        ' Angles are converted to radians for Cos and Sin; after the swap, cos_gama comes from
        ' latt_be and sets the second vector's angle to the first, while cos_beta comes from
        ' latt_ga and sets the third vector's angle to the first.
        Dim cos_alpa As Single = Cos(la_phase_courante_pour_simu3D.latt_al * PI / 180)
        Dim cos_beta As Single = Cos(swap_be * PI / 180)
        Dim cos_gama As Single = Cos(swap_ga * PI / 180)

        Dim sin_alpa As Single = Sin(la_phase_courante_pour_simu3D.latt_al * PI / 180)
        Dim sin_beta As Single = Sin(swap_be * PI / 180)
        Dim sin_gama As Single = Sin(swap_ga * PI / 180)

        Dim leSommet_x, leSommet_y, leSommet_z As Single
        Dim leSommet2_x, leSommet2_y, leSommet2_z As Single
        Dim leSommet3_x, leSommet3_y, leSommet3_z As Single
        ' The first vector lies along X, the second in the X–Y plane at angle gama to it, and the
        ' third takes its X and Y parts from the angles and its Z part from the volume term.
        leSommet_x = A0
        leSommet_y = 0
        leSommet_z = 0
        leSommet2_x = B0 * cos_gama
        leSommet2_y = B0 * sin_gama
        leSommet2_z = 0
        leSommet3_x = C0 * cos_beta
        leSommet3_y = C0 * (cos_alpa - cos_beta * cos_gama) / sin_gama
        ' The square root needs the angles to describe a real cell and sin_gama to be non-zero;
        ' otherwise the coordinates become NaN or infinite. With all angles 90° the expression
        ' reduces to C0.
        leSommet3_z = C0 * Sqrt(sin_gama * sin_gama - cos_alpa * cos_alpa - cos_beta * cos_beta + 2 * cos_alpa * cos_beta * cos_gama) / sin_gama

        ' Corner a is the origin, and b, e and d are the tips of the first, second and third
        ' vectors; c, f and h are the three face diagonals and g is the far corner, so i, the same
        ' sum, becomes the centre once halved.
        a = New Media3D.Point3D(0, 0, 0)
        b = New Media3D.Point3D(leSommet_x, leSommet_y, leSommet_z)
        e = New Media3D.Point3D(leSommet2_x, leSommet2_y, leSommet2_z)
        d = New Media3D.Point3D(leSommet3_x, leSommet3_y, leSommet3_z)
        c = b + d
        f = b + e
        g = b + d + e
        h = e + d
        i = b + e + d

        i.X = i.X / 2
        i.Y = i.Y / 2
        i.Z = i.Z / 2

        ' Shifting every corner by the centre puts the middle of the cell at the origin, which is
        ' where the AxisAngleRotation3D on cube turns it, so change_Orientation spins the cell in
        ' place. Example: with A0 = B0 = C0 = 8 and 90° angles, i = (4, 4, 4) and the corners run
        ' from −4 to 4.
        a = a - i
        b = b - i
        c = c - i
        d = d - i
        e = e - i
        f = f - i
        g = g - i
        h = h - i

        ' PP(0)–PP(7) take corners a to h in that order.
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


        ' All three couleur locals copy lacouleur, so every face gets the same colour and alpha.
        If VPSC_Interface.CB_showface.Checked Then
            Dim couleur_1 As Windows.Media.Color = lacouleur
            Dim couleur_2 As Windows.Media.Color = lacouleur
            Dim couleur_3 As Windows.Media.Color = lacouleur
            ' Face 1 is the side through d, c, g and h, all offset by the third vector; face 6 is
            ' the opposite side through the origin corner a.
            cube.Children.Add(CreateTriangleModel(d, c, g, couleur_3))
            cube.Children.Add(CreateTriangleModel(d, g, h, couleur_3))
            'face 2
            cube.Children.Add(CreateTriangleModel(c, b, f, couleur_2))
            cube.Children.Add(CreateTriangleModel(c, f, g, couleur_2))
            'face 3
            cube.Children.Add(CreateTriangleModel(b, a, e, couleur_3))
            cube.Children.Add(CreateTriangleModel(b, e, f, couleur_3))
            'face 4
            cube.Children.Add(CreateTriangleModel(a, d, h, couleur_2))
            cube.Children.Add(CreateTriangleModel(a, h, e, couleur_2))
            'face 5
            cube.Children.Add(CreateTriangleModel(h, g, f, couleur_1))
            cube.Children.Add(CreateTriangleModel(h, f, e, couleur_1))
            'face 6
            cube.Children.Add(CreateTriangleModel(c, d, a, couleur_1))
            cube.Children.Add(CreateTriangleModel(c, a, b, couleur_1))
        End If

        ' Each of the twelve edges becomes a tube of 24 strips around it; r and rext both come
        ' from NUD_Edges_Size, in scene units where the longest cell edge is 8, so the tube has
        ' the same radius at both ends.
        If VPSC_Interface.CB_showarrete.Checked Then
            Dim myGeometry_arrete As New Model3DGroup
            Dim couleur2 As New Windows.Media.Color
            couleur2 = Windows.Media.Color.FromArgb(255, 42, 76, 110)
            Dim theta, theta2 As Single 'angle pour le rayon du cylindre
            Dim pasangle As Integer = 15
            Dim myPoint3D_r1, myPoint3D_r2, myPoint3D_a1, myPoint3D_a2 As Media3D.Point3D
            Dim r As Double = CDbl(VPSC_Interface.NUD_Edges_Size.Value)
            Dim rext As Double = CDbl(VPSC_Interface.NUD_Edges_Size.Value)

            ' The loop runs 25 times, from 0° to 360° in 15° steps, and each pass adds one strip
            ' per edge: 25 × 12 edges × 2 triangles = 600 triangles. The last pass covers 360° to
            ' 375°, repeating the first strip.
            For angle As Integer = 0 To 360 Step pasangle
                theta = angle * rad
                theta2 = (angle + pasangle) * rad
                Dim p1, p2, p3, p4 As Media3D.Point3D '4 points pour 2 triangles qui définissent l'arrete
                Dim laxe As Single

                ' arêtes selon a (vert-jaune)
                couleur2 = Windows.Media.Color.FromArgb(255, Media.Colors.GreenYellow.R, Media.Colors.GreenYellow.G, Media.Colors.GreenYellow.B)
                laxe = Math.Abs(a.X - b.X)
                laxe = Sqrt((a.X - b.X) ^ 2 + (a.Y - b.Y) ^ 2 + (a.Z - b.Z) ^ 2)

                ' The green edges are the four parallel to the first vector, which lies along X,
                ' so their ring offsets lie in the Y–Z plane, at right angles to them.
                myPoint3D_r1 = New Media3D.Point3D(0, r * Cos(theta), r * Sin(theta))
                myPoint3D_r2 = New Media3D.Point3D(0, r * Cos(theta2), r * Sin(theta2))
                myPoint3D_a1 = New Media3D.Point3D(0, rext * Cos(theta), rext * Sin(theta))
                myPoint3D_a2 = New Media3D.Point3D(0, rext * Cos(theta2), rext * Sin(theta2))

                ' Each strip joins the arc from θ to θ+15° at the start corner to the same arc at
                ' the end corner, as the two triangles p1-p2-p3 and p3-p4-p1.
                p1 = a + myPoint3D_a1
                p2 = a + myPoint3D_a2
                p3 = b + myPoint3D_r2
                p4 = b + myPoint3D_r1
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = e + myPoint3D_a1
                p2 = e + myPoint3D_a2
                p3 = f + myPoint3D_r2
                p4 = f + myPoint3D_r1
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = d + myPoint3D_a1
                p2 = d + myPoint3D_a2
                p3 = c + myPoint3D_r2
                p4 = c + myPoint3D_r1
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = h + myPoint3D_a1
                p2 = h + myPoint3D_a2
                p3 = g + myPoint3D_r2
                p4 = g + myPoint3D_r1
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))

                ' face rouge
                couleur2 = Windows.Media.Color.FromArgb(255, Media.Colors.Red.R, Media.Colors.Red.G, Media.Colors.Red.B)
                laxe = Math.Abs(b.Z - c.Z)
                laxe = Sqrt((a.X - b.X) ^ 2 + (a.Y - b.Y) ^ 2 + (a.Z - b.Z) ^ 2)

                ' The red edges are the four parallel to the third vector; their rings lie in the
                ' X–Y plane, so they meet the edge square-on only when that vector points along Z,
                ' and for an oblique cell the ring is tilted relative to the edge.
                myPoint3D_r1 = New Media3D.Point3D(r * Cos(theta), r * Sin(theta), 0)
                myPoint3D_r2 = New Media3D.Point3D(r * Cos(theta2), r * Sin(theta2), 0)
                myPoint3D_a1 = New Media3D.Point3D(rext * Cos(theta), rext * Sin(theta), 0)
                myPoint3D_a2 = New Media3D.Point3D(rext * Cos(theta2), rext * Sin(theta2), 0)

                p1 = a + myPoint3D_a1
                p2 = a + myPoint3D_a2
                p3 = d + myPoint3D_r2
                p4 = d + myPoint3D_r1
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = e + myPoint3D_a1
                p2 = e + myPoint3D_a2
                p3 = h + myPoint3D_r2
                p4 = h + myPoint3D_r1
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = f + myPoint3D_a1
                p2 = f + myPoint3D_a2
                p3 = g + myPoint3D_r2
                p4 = g + myPoint3D_r1
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = b + myPoint3D_a1
                p2 = b + myPoint3D_a2
                p3 = c + myPoint3D_r2
                p4 = c + myPoint3D_r1
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))

                ' face Bleue
                couleur2 = Windows.Media.Color.FromArgb(255, Media.Colors.DodgerBlue.R, Media.Colors.DodgerBlue.G, Media.Colors.DodgerBlue.B)
                laxe = Math.Abs(d.Y - e.Y)
                laxe = Sqrt((d.X - a.X) ^ 2 + (d.Y - a.Y) ^ 2 + (d.Z - a.Z) ^ 2)

                ' The blue edges are the four parallel to the second vector; their rings lie in
                ' the X–Z plane. Green, blue and red match the axis colours set for X, Y and Z in
                ' sequenceplot.
                myPoint3D_r1 = New Media3D.Point3D(r * Cos(theta), 0, r * Sin(theta))
                myPoint3D_r2 = New Media3D.Point3D(r * Cos(theta2), 0, r * Sin(theta2))
                myPoint3D_a1 = New Media3D.Point3D(rext * Cos(theta), 0, rext * Sin(theta))
                myPoint3D_a2 = New Media3D.Point3D(rext * Cos(theta2), 0, rext * Sin(theta2))

                p1 = a + myPoint3D_a1
                p2 = a + myPoint3D_a2
                p3 = e + myPoint3D_r2
                p4 = e + myPoint3D_r1
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = b + myPoint3D_a1
                p2 = b + myPoint3D_a2
                p3 = f + myPoint3D_r2
                p4 = f + myPoint3D_r1
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = c + myPoint3D_a1
                p2 = c + myPoint3D_a2
                p3 = g + myPoint3D_r2
                p4 = g + myPoint3D_r1
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = d + myPoint3D_a1
                p2 = d + myPoint3D_a2
                p3 = h + myPoint3D_r2
                p4 = h + myPoint3D_r1
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
            Next
        End If

        ' Every build puts a fresh zero-angle rotation on cube, so a rebuilt cell appears
        ' unrotated until change_Orientation is called again.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        cube.Transform = myRotateTransform3D
    End Sub
    ''' <summary>
    ''' Same construction as init_tric but with every angle fixed at 90°, drawing a rectangular box
    ''' into cube_2 and giving it its own rotation pair. It also overwrites PP with this box's
    ''' corners.
    ''' </summary>
    Public Sub init_tric_3(ByVal A0 As Single, ByVal B0 As Single, ByVal C0 As Single, ByVal couleur As Windows.Media.Color)
        Dim temp As Single
        ' The same length swap as init_tric, so the second vector carries C0 along Y; titi2 passes
        ' equal lengths, which makes the box a cube.
        temp = B0
        B0 = C0
        C0 = temp

        Dim a, b, c, d, e, f, g, h, i As Media3D.Point3D
        Dim Cos_Alpha, Sin_Alpha, Cos_Beta, Sin_Beta, Cos_Gamma, Sin_Gamma As Single

        ' Cos(90°) in floating point is about 6e-17 rather than 0, so the vectors are axis-aligned
        ' to within rounding: (A0, 0, 0), (≈0, B0, 0) and (≈0, ≈0, C0).
        Cos_Alpha = Cos(90 * PI / 180)
        Cos_Beta = Cos(90 * PI / 180)
        Cos_Gamma = Cos(90 * PI / 180)
        Sin_Alpha = Sin(90 * PI / 180)
        Sin_Beta = Sin(90 * PI / 180)
        Sin_Gamma = Sin(90 * PI / 180)

        Dim xa_base, ya_base, Za_base As Single
        Dim xb_base, yb_base, Zb_base As Single
        Dim xc_base, yc_base, Zc_base As Single

        xa_base = A0
        ya_base = 0
        Za_base = 0

        xb_base = B0 * Cos_Gamma
        yb_base = B0 * Sin_Gamma
        Zb_base = 0

        xc_base = C0 * Cos_Beta
        yc_base = C0 * (Cos_Alpha - Cos_Beta * Cos_Gamma) / Sin_Gamma
        Zc_base = C0 * Sqrt(Sin_Gamma * Sin_Gamma - Cos_Alpha * Cos_Alpha - Cos_Beta * Cos_Beta + 2 * Cos_Alpha * Cos_Beta * Cos_Gamma) / Sin_Gamma

        a = New Media3D.Point3D(0, 0, 0)
        b = New Media3D.Point3D(xa_base, ya_base, Za_base)
        e = New Media3D.Point3D(xb_base, yb_base, Zb_base)
        d = New Media3D.Point3D(xc_base, yc_base, Zc_base)
        c = b + d
        f = b + e
        g = b + d + e
        h = e + d
        i = b + e + d

        i.X = i.X / 2
        i.Y = i.Y / 2
        i.Z = i.Z / 2

        ' Centring on the origin as in init_tric; for titi2's side of 8 the corners end up at ±4.
        a = a - i
        b = b - i
        c = c - i
        d = d - i
        e = e - i
        f = f - i
        g = g - i
        h = h - i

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

        ' Faces read lacouleur, which titi2 sets to the second colour just before the call.
        If VPSC_Interface.CB_showface.Checked Then
            Dim couleur_1 As Windows.Media.Color = lacouleur
            Dim couleur_2 As Windows.Media.Color = lacouleur
            Dim couleur_3 As Windows.Media.Color = lacouleur
            cube_2.Children.Add(CreateTriangleModel(d, c, g, couleur_3))
            cube_2.Children.Add(CreateTriangleModel(d, g, h, couleur_3))
            'face 2
            cube_2.Children.Add(CreateTriangleModel(c, b, f, couleur_2))
            cube_2.Children.Add(CreateTriangleModel(c, f, g, couleur_2))
            'face 3
            cube_2.Children.Add(CreateTriangleModel(b, a, e, couleur_3))
            cube_2.Children.Add(CreateTriangleModel(b, e, f, couleur_3))
            'face 4
            cube_2.Children.Add(CreateTriangleModel(a, d, h, couleur_2))
            cube_2.Children.Add(CreateTriangleModel(a, h, e, couleur_2))
            'face 5
            cube_2.Children.Add(CreateTriangleModel(h, g, f, couleur_1))
            cube_2.Children.Add(CreateTriangleModel(h, f, e, couleur_1))
            'face 6
            cube_2.Children.Add(CreateTriangleModel(c, d, a, couleur_1))
            cube_2.Children.Add(CreateTriangleModel(c, a, b, couleur_1))
        End If

        ' Edge tubes are built exactly as in init_tric; here every edge is axis-aligned, so each
        ' ring is square to its edge.
        If VPSC_Interface.CB_showarrete.Checked Then
            Dim couleur2 As New Windows.Media.Color
            couleur2 = Windows.Media.Color.FromArgb(255, 42, 76, 110)
            Dim theta, theta2 As Single 'angle pour le rayon du cylindre
            Dim pasangle As Integer = 15
            Dim myPoint3D_r1, myPoint3D_r2, myPoint3D_a1, myPoint3D_a2 As Media3D.Point3D
            Dim r As Double = CDbl(VPSC_Interface.NUD_Edges_Size.Value)
            Dim rext As Double = CDbl(VPSC_Interface.NUD_Edges_Size.Value)

            For angle As Integer = 0 To 360 Step pasangle
                theta = angle * rad
                theta2 = (angle + pasangle) * rad
                Dim p1, p2, p3, p4 As Media3D.Point3D '4 points pour 2 triangles qui définissent l'arrete
                Dim laxe As Single

                ' arêtes selon a (vert-jaune)
                couleur2 = Windows.Media.Color.FromArgb(255, Media.Colors.GreenYellow.R, Media.Colors.GreenYellow.G, Media.Colors.GreenYellow.B)
                laxe = Math.Abs(a.X - b.X)
                laxe = Sqrt((a.X - b.X) ^ 2 + (a.Y - b.Y) ^ 2 + (a.Z - b.Z) ^ 2)

                myPoint3D_r1 = New Media3D.Point3D(0, r * Cos(theta), r * Sin(theta))
                myPoint3D_r2 = New Media3D.Point3D(0, r * Cos(theta2), r * Sin(theta2))
                myPoint3D_a1 = New Media3D.Point3D(0, rext * Cos(theta), rext * Sin(theta))
                myPoint3D_a2 = New Media3D.Point3D(0, rext * Cos(theta2), rext * Sin(theta2))

                p1 = a + myPoint3D_a1
                p2 = a + myPoint3D_a2
                p3 = b + myPoint3D_r2
                p4 = b + myPoint3D_r1
                cube_2.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = e + myPoint3D_a1
                p2 = e + myPoint3D_a2
                p3 = f + myPoint3D_r2
                p4 = f + myPoint3D_r1
                cube_2.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = d + myPoint3D_a1
                p2 = d + myPoint3D_a2
                p3 = c + myPoint3D_r2
                p4 = c + myPoint3D_r1
                cube_2.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = h + myPoint3D_a1
                p2 = h + myPoint3D_a2
                p3 = g + myPoint3D_r2
                p4 = g + myPoint3D_r1
                cube_2.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))

                ' face rouge
                couleur2 = Windows.Media.Color.FromArgb(255, Media.Colors.Red.R, Media.Colors.Red.G, Media.Colors.Red.B)
                laxe = Math.Abs(b.Z - c.Z)
                laxe = Sqrt((a.X - b.X) ^ 2 + (a.Y - b.Y) ^ 2 + (a.Z - b.Z) ^ 2)

                myPoint3D_r1 = New Media3D.Point3D(r * Cos(theta), r * Sin(theta), 0)
                myPoint3D_r2 = New Media3D.Point3D(r * Cos(theta2), r * Sin(theta2), 0)
                myPoint3D_a1 = New Media3D.Point3D(rext * Cos(theta), rext * Sin(theta), 0)
                myPoint3D_a2 = New Media3D.Point3D(rext * Cos(theta2), rext * Sin(theta2), 0)

                p1 = a + myPoint3D_a1
                p2 = a + myPoint3D_a2
                p3 = d + myPoint3D_r2
                p4 = d + myPoint3D_r1
                cube_2.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = e + myPoint3D_a1
                p2 = e + myPoint3D_a2
                p3 = h + myPoint3D_r2
                p4 = h + myPoint3D_r1
                cube_2.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = f + myPoint3D_a1
                p2 = f + myPoint3D_a2
                p3 = g + myPoint3D_r2
                p4 = g + myPoint3D_r1
                cube_2.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = b + myPoint3D_a1
                p2 = b + myPoint3D_a2
                p3 = c + myPoint3D_r2
                p4 = c + myPoint3D_r1
                cube_2.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))

                ' face Bleue
                couleur2 = Windows.Media.Color.FromArgb(255, Media.Colors.DodgerBlue.R, Media.Colors.DodgerBlue.G, Media.Colors.DodgerBlue.B)
                laxe = Math.Abs(d.Y - e.Y)
                laxe = Sqrt((d.X - a.X) ^ 2 + (d.Y - a.Y) ^ 2 + (d.Z - a.Z) ^ 2)

                myPoint3D_r1 = New Media3D.Point3D(r * Cos(theta), 0, r * Sin(theta))
                myPoint3D_r2 = New Media3D.Point3D(r * Cos(theta2), 0, r * Sin(theta2))
                myPoint3D_a1 = New Media3D.Point3D(rext * Cos(theta), 0, rext * Sin(theta))
                myPoint3D_a2 = New Media3D.Point3D(rext * Cos(theta2), 0, rext * Sin(theta2))

                p1 = a + myPoint3D_a1
                p2 = a + myPoint3D_a2
                p3 = e + myPoint3D_r2
                p4 = e + myPoint3D_r1
                cube_2.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = b + myPoint3D_a1
                p2 = b + myPoint3D_a2
                p3 = f + myPoint3D_r2
                p4 = f + myPoint3D_r1
                cube_2.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = c + myPoint3D_a1
                p2 = c + myPoint3D_a2
                p3 = g + myPoint3D_r2
                p4 = g + myPoint3D_r1
                cube_2.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
                p1 = d + myPoint3D_a1
                p2 = d + myPoint3D_a2
                p3 = h + myPoint3D_r2
                p4 = h + myPoint3D_r1
                cube_2.Children.Add(CreateTriangleModel(p1, p2, p3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(p3, p4, p1, couleur2))
            Next
        End If

        ' Uses the _2 rotation fields, leaving untouched the first cell's rotation objects that
        ' change_Orientation edits.
        myRotateTransform3D_2 = New RotateTransform3D
        myAxisAngleRotation3d_2 = New AxisAngleRotation3D
        myAxisAngleRotation3d_2.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d_2.Angle = 0
        myRotateTransform3D_2.Rotation = myAxisAngleRotation3d_2
        cube_2.Transform = myRotateTransform3D_2
    End Sub
    ''' <summary>
    ''' Wraps one triangle in its own mesh, model and group, with a flat normal from CalculateNormal
    ''' copied to all three corners so the lighting is uniform across it. The same DiffuseMaterial
    ''' serves front and back, so the triangle shows from both sides and corner order only affects
    ''' the normal's direction. Every call allocates new objects, so the edge loops produce hundreds
    ''' of separate groups per cell.
    ''' </summary>
    Public Function CreateTriangleModel(ByVal p0 As Media3D.Point3D, ByVal p1 As Media3D.Point3D, ByVal p2 As Media3D.Point3D, ByVal couleur As Windows.Media.Color) As Media3D.Model3DGroup
        ' Create a mesh to hold the triangle.
        Dim mymesh As New Media3D.MeshGeometry3D()
        ' Add the triangle's corners to the Points collection.
        mymesh.Positions.Add(p0)
        mymesh.Positions.Add(p1)
        mymesh.Positions.Add(p2)
        ' Create a TriangleIndices collection that refers
        ' to the Positions to define the triangle.
        mymesh.TriangleIndices.Add(0)
        mymesh.TriangleIndices.Add(1)
        mymesh.TriangleIndices.Add(2)
        Dim MST_Normal As Vector3D
        MST_Normal = CalculateNormal(p0, p1, p2)
        mymesh.Normals.Add(MST_Normal)
        mymesh.Normals.Add(MST_Normal)
        mymesh.Normals.Add(MST_Normal)

        ' A new brush and material for each triangle; the module field keeps only the latest one.
        material = New DiffuseMaterial(New Media.SolidColorBrush(couleur))

        Dim myMaterialGroup As New MaterialGroup
        myMaterialGroup.Children.Add(material)

        Dim mymodel As New Media3D.GeometryModel3D(mymesh, material)
        mymodel.BackMaterial = material

        Dim mygroup As New Media3D.Model3DGroup()
        mygroup.Children.Add(mymodel)

        Return mygroup
    End Function
    ''' <summary>
    ''' Creates a perspective camera and a white directional light, positions both through
    ''' change_Position, and attaches them: the camera to the current viewport and the light into
    ''' the model groups, since a WPF 3D light is itself a model. It has to run after sequenceplot
    ''' replaces myViewport3D, or the camera would go to the old viewport.
    ''' </summary>
    Private Sub init_camera_light()
        myPCamera = New PerspectiveCamera()
        myDirectionalLight = New DirectionalLight()
        myDirectionalLight.Color = Windows.Media.Colors.White
        ' Camera and light must exist before this call, because change_Position skips whichever of
        ' them is still Nothing.
        Call change_Position()
        ' For simplicity I have only modified the FOV property, but the camera position and direction can also be modified
        myPCamera.FieldOfView = 80

        'lie la caméra au control
        myViewport3D.Camera = myPCamera
        ' The same light object goes into tole, cube and, when the check box is set, cube_2; it
        ' lights the scene through whichever of these groups is shown.
        tole.Children.Add(myDirectionalLight)
        cube.Children.Add(myDirectionalLight)
        If VPSC_Interface.CB_add_second_orientation.Checked Then cube_2.Children.Add(myDirectionalLight)
    End Sub
    ''' <summary>
    ''' Places the camera on a sphere around the origin from three sliders, points it and the light
    ''' back at the origin, then writes the slider values to the labels. The distance is 10 + (50 −
    ''' zoom) × 0.2: zoom 50 gives 10, zoom 0 gives 20 and zoom 100 gives 0. TrB_Alpha is the
    ''' elevation towards +Y and TrB_Theta the turn in the X–Z plane; with both at 0 the camera sits
    ''' on +X.
    ''' </summary>
    Public Sub change_Position()
        Dim pos As New Media3D.Point3D

        ' Slider values are degrees, as the labels show, and are multiplied by rad before Cos and
        ' Sin. Example: alpha 30, theta 0 and zoom 50 give (10·cos 30°, 10·sin 30°, 0) ≈ (8.66, 5,
        ' 0).
        pos.X = (10 + (50 - VPSC_Interface.TrB_Zoom.Value) * 20 / 100) * Cos((VPSC_Interface.TrB_Alpha.Value * rad)) * Cos((VPSC_Interface.TrB_Theta.Value * rad))
        pos.Y = (10 + (50 - VPSC_Interface.TrB_Zoom.Value) * 20 / 100) * Sin((VPSC_Interface.TrB_Alpha.Value * rad))
        pos.Z = (10 + (50 - VPSC_Interface.TrB_Zoom.Value) * 20 / 100) * Cos((VPSC_Interface.TrB_Alpha.Value * rad)) * Sin((VPSC_Interface.TrB_Theta.Value * rad))

        ' Both guards let the sliders call this before any scene exists; init_camera_light calls
        ' it again once camera and light are made.
        If Not IsNothing(myPCamera) Then
            myPCamera.Position = pos
            ' Looking along −pos aims the camera at the origin, where the cells are centred.
            myPCamera.LookDirection = New Media3D.Point3D(-pos.X, -pos.Y, -pos.Z)
        End If

        If Not IsNothing(myDirectionalLight) Then
            ' The light shines along the viewing direction, so the faces turned toward the viewer
            ' are the lit ones.
            myDirectionalLight.Direction = New Media3D.Point3D(-pos.X, -pos.Y, -pos.Z)
        End If

        ' The labels show the rounded slider values with their units.
        VPSC_Interface.lbl_HROT.Text = Round(VPSC_Interface.TrB_Theta.Value, 0).ToString + "°"
        VPSC_Interface.lbl_VROT.Text = Round(VPSC_Interface.TrB_Alpha.Value, 0).ToString + "°"
        VPSC_Interface.lbl_ZOOM.Text = Round(VPSC_Interface.TrB_Zoom.Value, 0).ToString + "%"

    End Sub
    ''' <summary>
    ''' Turns the first cell to the given Euler angles, in radians, by converting them to an axis
    ''' and an angle, writing these into myAxisAngleRotation3d and setting that transform on cube
    ''' again. Nothing happens until a builder has created the rotation object. For a hexagonal
    ''' phase with RB_x_in_a unchecked, Phi2 gets an extra π/6, that is 30°.
    ''' </summary>
    Public Sub change_Orientation(Phi1 As Single, Phi0 As Single, Phi2 As Single, laphase As Structure_Phase,
                                  Phi1_2 As Single, Phi0_2 As Single, Phi2_2 As Single)
        Dim rep_EULER() As Single
        Dim VEC As Vector3D
        If Not IsNothing(myAxisAngleRotation3d) Then
            fi1 = Phi1
            fi0 = Phi0
            fi2 = Phi2
            ' The hexagonal choice comes from EBSD_Interface: with x along a the angles pass
            ' through unchanged, otherwise π/6 is added to Phi2 before the conversion.
            If laphase.SystemCrist = "Hexagonal" Then
                If EBSD_Interface.RB_x_in_a.Checked = True Then
                    fi1 = Phi1
                    fi0 = Phi0
                    fi2 = Phi2
                Else 'hexa y_in_a
                    fi1 = Phi1
                    fi0 = Phi0
                    fi2 = Phi2 + PI / 6
                End If
            End If
            ReDim rep_EULER(3)
            ' Returns the axis x, y and z in indices 0–2 and the angle in degrees in index 3, the
            ' unit that AxisAngleRotation3D.Angle takes.
            rep_EULER = Euler_to_angle_axis(fi1, fi0, fi2)
            VEC.X = rep_EULER(0)
            VEC.Y = rep_EULER(1)
            VEC.Z = rep_EULER(2)
            ' Axis and angle are written into the existing object, so the transform already on
            ' cube picks up the change.
            myAxisAngleRotation3d.Axis = VEC
            myAxisAngleRotation3d.Angle = rep_EULER(3)
            myRotateTransform3D.Rotation = myAxisAngleRotation3d
            cube.Transform = myRotateTransform3D
        End If
    End Sub
    ''' <summary>
    ''' Builds a 3×3 rotation matrix from three angles in radians, takes its rotation angle from the
    ''' trace and its axis from the off-diagonal terms, and returns {axis x, axis y, axis z, angle
    ''' in degrees}. With Phi1 = Phi2 = 0 the matrix is a turn by Phi about Z. Example: Phi = π/2
    ''' gives om11 = 0, om22 = 0, om33 = 1, a trace of 1, an angle of 90° and a raw axis of (0, 0,
    ''' 2) from om21 − om12, before SymmetricAxis_from_RotMat is called.
    ''' </summary>
    Private Function Euler_to_angle_axis(ByVal Phi1 As Single, Phi As Single, Phi2 As Single) As Array
        Dim om11, om12, om13, om21, om22, om23, om31, om32, om33 As Single
        Dim a, b, c, d, e, f As Single

        a = Cos(CSng(Phi1))
        b = Sin(CSng(Phi1))
        c = Cos(CSng(Phi))
        d = Sin(CSng(Phi))
        e = Cos(CSng(Phi2))
        f = Sin(CSng(Phi2))
        Dim repval(3) As Single
        ' Matrix entries are products of the six values a–f, which are cos Phi1, sin Phi1, cos
        ' Phi, sin Phi, cos Phi2 and sin Phi2.
        om11 = a * c * e - b * f
        om12 = -a * d
        om13 = a * c * f + e * b
        om21 = d * e
        om22 = c
        om23 = d * f
        om31 = -b * c * e - a * f
        om32 = b * d
        om33 = -b * c * f + a * e
        ' The angle comes from the trace: a trace of 3 gives 0° and a trace of −1 gives 180°.
        ' The argument is held within ±1, since Single rounding can push it just past.
        repval(3) = CSng(Acos(Math.Max(-1.0, Math.Min(1.0, (om11 + om22 + om33 - 1) / 2))))
        Dim T As Single = Sin(repval(3))
        ' The axis comes from the antisymmetric part of the matrix, with length 2·sin(angle) up to
        ' 90°, and is not normalized. It is zero at 0°, where there is no rotation anyway.
        repval(0) = (om32 - om23)
        repval(1) = (om13 - om31)
        repval(2) = (om21 - om12)
        ' Past 90° the axis is taken from the symmetric part instead.
        SymmetricAxis_from_RotMat({{om11, om21, om31}, {om12, om22, om32}, {om13, om23, om33}}, repval(3), repval)
        ' Converted to degrees only after the axis step, which receives the angle in radians.
        repval(3) = CSng(repval(3) * 180 / PI)
        Return repval

    End Function
    ''' <summary>
    ''' Builds a hexagonal prism centred on the origin into cube: a regular hexagon of side and
    ''' circumradius A0 in the X–Z plane and a height of C0 along Y, with faces and edge tubes
    ''' chosen by the check boxes, the twelve corners stored in PP and a zero-angle rotation put on
    ''' cube. Example: A0 = 2 puts the bottom corners at (±1, −C0/2, ±1.732) and (±2, −C0/2, 0).
    ''' </summary>
    Public Sub init_hexa(ByVal A0 As Single, ByVal C0 As Single, couleur As Windows.Media.Color)
        Dim a, b, c, d, e, f, g, h, i, j, k, l As Media3D.Point3D
        Dim B0 As Single
        ' B0 is the hexagon's half-width across flats, √3/2 · A0, used as the Z of the four
        ' slanted corners.
        B0 = CSng(Sqrt(3) * A0 / 2)

        Dim left_X, VE_DEV_Z As Single
        ' left_X = A0/2 is the X of those slanted corners. a–f go round the bottom hexagon at Y =
        ' −C0/2 and g–l repeat them on top at +C0/2, with g above a, h above b and so on.
        left_X = A0 / 2
        VE_DEV_Z = C0 / 2

        'plaque
        a = New Media3D.Point3D(-left_X, -C0 / 2, -B0)   '1
        b = New Media3D.Point3D(left_X, -C0 / 2, -B0)    '2
        c = New Media3D.Point3D(A0, -C0 / 2, 0)     '3
        d = New Media3D.Point3D(left_X, -C0 / 2, B0)    '4 
        e = New Media3D.Point3D(-left_X, -C0 / 2, B0)    '5
        f = New Media3D.Point3D(-A0, -C0 / 2, 0)     '6

        g = New Media3D.Point3D(-left_X, C0 / 2, -B0)    '1
        h = New Media3D.Point3D(left_X, C0 / 2, -B0)    '2
        i = New Media3D.Point3D(A0, C0 / 2, 0)     '3
        j = New Media3D.Point3D(left_X, C0 / 2, B0)     '4
        k = New Media3D.Point3D(-left_X, C0 / 2, B0)     '5
        l = New Media3D.Point3D(-A0, C0 / 2, 0)     '6

        ' All twelve PP slots are used here.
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

        'face 1
        If VPSC_Interface.CB_showface.Checked Then
            ' Six side rectangles of two triangles each, then the bottom and top hexagons as four
            ' triangles each (a-f-e, a-e-d, a-d-b, b-d-c and the matching g–l set), twenty
            ' triangles in all, painted from lacouleur rather than the couleur argument.
            cube.Children.Add(CreateTriangleModel(e, d, j, lacouleur))
            cube.Children.Add(CreateTriangleModel(e, j, k, lacouleur))
            'face 2
            cube.Children.Add(CreateTriangleModel(d, c, i, lacouleur))
            cube.Children.Add(CreateTriangleModel(d, i, j, lacouleur))
            'face 3
            cube.Children.Add(CreateTriangleModel(c, b, h, lacouleur))
            cube.Children.Add(CreateTriangleModel(c, h, i, lacouleur))
            'face 4
            cube.Children.Add(CreateTriangleModel(b, a, g, lacouleur))
            cube.Children.Add(CreateTriangleModel(b, g, h, lacouleur))
            'face 5-
            cube.Children.Add(CreateTriangleModel(a, f, l, lacouleur))
            cube.Children.Add(CreateTriangleModel(a, l, g, lacouleur))
            'face 6 
            cube.Children.Add(CreateTriangleModel(f, e, k, lacouleur))
            cube.Children.Add(CreateTriangleModel(f, k, l, lacouleur))
            cube.Children.Add(CreateTriangleModel(a, f, e, lacouleur))
            cube.Children.Add(CreateTriangleModel(a, e, d, lacouleur))
            cube.Children.Add(CreateTriangleModel(a, d, b, lacouleur))
            cube.Children.Add(CreateTriangleModel(b, d, c, lacouleur))
            'face 5
            cube.Children.Add(CreateTriangleModel(g, l, k, lacouleur))
            cube.Children.Add(CreateTriangleModel(g, k, j, lacouleur))
            cube.Children.Add(CreateTriangleModel(g, j, h, lacouleur))
            cube.Children.Add(CreateTriangleModel(h, j, i, lacouleur))
        End If
        ' Eighteen tubes: six vertical edges drawn directly, and twelve hexagon edges drawn by
        ' moving one template tube into place with 4×4 matrices.
        If VPSC_Interface.CB_showarrete.Checked Then
            Dim myGeometry_arrete As New Model3DGroup
            Dim couleur2 As New Windows.Media.Color
            couleur2 = Windows.Media.Color.FromArgb(255, 42, 76, 110)
            Dim theta, theta2 As Single 'angle pour le rayon du cylindre
            Dim pasangle As Integer = 15
            Dim laxe As Single
            Dim r, rext As Single
            Dim Ax, Ay, Az As Single
            Ax = h.X
            Ay = h.Y
            Az = h.Z
            r = CSng(VPSC_Interface.NUD_Edges_Size.Value)
            rext = CSng(VPSC_Interface.NUD_Edges_Size.Value)
            laxe = A0
            Dim e1, e2, e3, e4 As Media3D.Point3D '4 points pour 2 triangles qui définissent l'arrete
            Dim myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, myPoint3D_r_U4 As Media3D.Point3D
            Dim s1(3), s2(3), s3(3), s4(3) As Single
            Dim TX1(3), TX2(3), TX3(3), TX4(3) As Single
            Dim rac3s2 As Single = Sqrt(3) / 2
            ' Each Tr is a homogeneous 4×4 transform: a turn about Y by 0° or ±60° (cos 60° = 1/2,
            ' sin 60° = rac3s2) followed by a move to one corner. Tr1–Tr6 serve the bottom edges
            ' a→b, b→c, d→c, e→d, f→a and f→e, and Tr7–Tr12 the top edges g→h, h→i, j→i, k→j, l→g
            ' and l→k.
            Dim Tr1 As Single(,) = {{1, 0, 0, a.X},
                   {0, 1, 0, a.Y},
                   {0, 0, 1, a.Z},
                   {0, 0, 0, 1}}
            ' Example: Tr2 sends the template's far end (laxe, 0, 0, 1) to b + (laxe/2, 0,
            ' rac3s2·laxe), which for laxe = A0 is corner c.
            Dim Tr2 As Single(,) = {{1 / 2, 0, -rac3s2, b.X},
                   {0, 1, 0, b.Y},
                   {rac3s2, 0, 1 / 2, b.Z},
                   {0, 0, 0, 1}}
            Dim Tr3 As Single(,) = {{1 / 2, 0, rac3s2, d.X},
                          {0, 1, 0, d.Y},
                          {-rac3s2, 0, 1 / 2, d.Z},
                          {0, 0, 0, 1}}
            Dim Tr4 As Single(,) = {{1, 0, 0, e.X},
                         {0, 1, 0, e.Y},
                         {0, 0, 1, e.Z},
                         {0, 0, 0, 1}}
            Dim Tr5 As Single(,) = {{1 / 2, 0, rac3s2, f.X},
                   {0, 1, 0, f.Y},
                   {-rac3s2, 0, 1 / 2, f.Z},
                   {0, 0, 0, 1}}
            Dim Tr6 As Single(,) = {{1 / 2, 0, -rac3s2, f.X},
                 {0, 1, 0, f.Y},
                 {rac3s2, 0, 1 / 2, f.Z},
                 {0, 0, 0, 1}}
            Dim Tr7 As Single(,) = {{1, 0, 0, g.X},
                {0, 1, 0, g.Y},
                {0, 0, 1, g.Z},
                {0, 0, 0, 1}}
            Dim Tr8 As Single(,) = {{1 / 2, 0, -rac3s2, h.X},
            {0, 1, 0, h.Y},
            {rac3s2, 0, 1 / 2, h.Z},
            {0, 0, 0, 1}}
            Dim Tr9 As Single(,) = {{1 / 2, 0, rac3s2, j.X},
                {0, 1, 0, j.Y},
                {-rac3s2, 0, 1 / 2, j.Z},
                {0, 0, 0, 1}}
            Dim Tr10 As Single(,) = {{1, 0, 0, k.X},
                {0, 1, 0, k.Y},
                {0, 0, 1, k.Z},
                {0, 0, 0, 1}}
            Dim Tr11 As Single(,) = {{1 / 2, 0, rac3s2, l.X},
                    {0, 1, 0, l.Y},
                    {-rac3s2, 0, 1 / 2, l.Z},
                    {0, 0, 0, 1}}
            Dim Tr12 As Single(,) = {{1 / 2, 0, -rac3s2, l.X},
                    {0, 1, 0, l.Y},
                    {rac3s2, 0, 1 / 2, l.Z},
                    {0, 0, 0, 1}}
            ' 25 passes from 0° to 360° in 15° steps, each adding two triangles to every one of
            ' the 18 tubes, 900 triangles in all; the last pass repeats the first strip.
            For angle As Integer = 0 To 360 Step pasangle
                'Rectangle bleu
                theta = angle * rad
                theta2 = (angle + pasangle) * rad

                'faces verticales u x et y face bleu
                couleur2 = Windows.Media.Color.FromArgb(255, Media.Colors.DodgerBlue.R, Media.Colors.DodgerBlue.G, Media.Colors.DodgerBlue.B)
                'FACE BLEUE
                laxe = C0
                'FACE BLEUE A
                Ax = a.X
                Ay = a.Y
                Az = a.Z
                ' The vertical edges rise by laxe = C0 from each bottom corner, with rings in the
                ' X–Z plane, so each tube ends at the matching top corner; e1 and e2 sit on the
                ' bottom ring and e3 and e4 on the top ring, joining the arc from θ to θ+15°.
                e1 = New Media3D.Point3D((Ax + rext * Cos(theta)), Ay, Az + rext * Sin(theta))
                e2 = New Media3D.Point3D((Ax + rext * Cos(theta2)), Ay, Az + rext * Sin(theta2))
                e3 = New Media3D.Point3D((Ax + r * Cos(theta2)), Ay + laxe, Az + r * Sin(theta2))
                e4 = New Media3D.Point3D((Ax + r * Cos(theta)), (Ay + laxe), Az + r * Sin(theta))
                cube.Children.Add(CreateTriangleModel(e1, e2, e3, couleur2))
                cube.Children.Add(CreateTriangleModel(e3, e4, e1, couleur2))
                'FACE BLEUE B
                Ax = b.X
                Ay = b.Y
                Az = b.Z
                e1 = New Media3D.Point3D((Ax + rext * Cos(theta)), Ay, Az + rext * Sin(theta))
                e2 = New Media3D.Point3D((Ax + rext * Cos(theta2)), Ay, Az + rext * Sin(theta2))
                e3 = New Media3D.Point3D((Ax + r * Cos(theta2)), Ay + laxe, Az + r * Sin(theta2))
                e4 = New Media3D.Point3D((Ax + r * Cos(theta)), (Ay + laxe), Az + r * Sin(theta))
                cube.Children.Add(CreateTriangleModel(e1, e2, e3, couleur2))
                cube.Children.Add(CreateTriangleModel(e3, e4, e1, couleur2))
                ' FACE BLEU C
                Ax = c.X
                Ay = c.Y
                Az = c.Z
                e1 = New Media3D.Point3D((Ax + rext * Cos(theta)), Ay, Az + rext * Sin(theta))
                e2 = New Media3D.Point3D((Ax + rext * Cos(theta2)), Ay, Az + rext * Sin(theta2))
                e3 = New Media3D.Point3D((Ax + r * Cos(theta2)), Ay + laxe, Az + r * Sin(theta2))
                e4 = New Media3D.Point3D((Ax + r * Cos(theta)), (Ay + laxe), Az + r * Sin(theta))
                cube.Children.Add(CreateTriangleModel(e1, e2, e3, couleur2))
                cube.Children.Add(CreateTriangleModel(e3, e4, e1, couleur2))
                ' FACE BLEU D
                Ax = d.X
                Ay = d.Y
                Az = d.Z
                e1 = New Media3D.Point3D((Ax + rext * Cos(theta)), Ay, Az + rext * Sin(theta))
                e2 = New Media3D.Point3D((Ax + rext * Cos(theta2)), Ay, Az + rext * Sin(theta2))
                e3 = New Media3D.Point3D((Ax + r * Cos(theta2)), Ay + laxe, Az + r * Sin(theta2))
                e4 = New Media3D.Point3D((Ax + r * Cos(theta)), (Ay + laxe), Az + r * Sin(theta))
                cube.Children.Add(CreateTriangleModel(e1, e2, e3, couleur2))
                cube.Children.Add(CreateTriangleModel(e3, e4, e1, couleur2))
                ' FACE BLEU E
                Ax = e.X
                Ay = e.Y
                Az = e.Z
                e1 = New Media3D.Point3D((Ax + rext * Cos(theta)), Ay, Az + rext * Sin(theta))
                e2 = New Media3D.Point3D((Ax + rext * Cos(theta2)), Ay, Az + rext * Sin(theta2))
                e3 = New Media3D.Point3D((Ax + r * Cos(theta2)), Ay + laxe, Az + r * Sin(theta2))
                e4 = New Media3D.Point3D((Ax + r * Cos(theta)), (Ay + laxe), Az + r * Sin(theta))
                cube.Children.Add(CreateTriangleModel(e1, e2, e3, couleur2))
                cube.Children.Add(CreateTriangleModel(e3, e4, e1, couleur2))
                ' FACE BLEU F
                Ax = f.X
                Ay = f.Y
                Az = f.Z
                e1 = New Media3D.Point3D((Ax + rext * Cos(theta)), Ay, Az + rext * Sin(theta))
                e2 = New Media3D.Point3D((Ax + rext * Cos(theta2)), Ay, Az + rext * Sin(theta2))
                e3 = New Media3D.Point3D((Ax + r * Cos(theta2)), Ay + laxe, Az + r * Sin(theta2))
                e4 = New Media3D.Point3D((Ax + r * Cos(theta)), (Ay + laxe), Az + r * Sin(theta))
                cube.Children.Add(CreateTriangleModel(e1, e2, e3, couleur2))
                cube.Children.Add(CreateTriangleModel(e3, e4, e1, couleur2))
                ' face frond C0
                laxe = A0 + rext / 2

                ' The template tube runs along X from 0 to A0 + rext/2, half a radius past the far
                ' corner, so neighbouring tubes overlap at the joints. s1–s4 are its four strip
                ' corners in homogeneous form, with w = 1 so that the translation column of each
                ' Tr applies; the rings lie in the Y–Z plane, square to X.
                s1(0) = 0
                s1(1) = rext * Cos(theta)
                s1(2) = rext * Sin(theta)
                s1(3) = 1
                s2(0) = 0
                s2(1) = rext * Cos(theta2)
                s2(2) = rext * Sin(theta2)
                s2(3) = 1

                ' s3 and s4 sit at the far end with the θ and θ+15° points in reverse order to s1
                ' and s2, so the two triangles run round the strip's outline in sequence.
                s3(0) = 0 + laxe
                s3(1) = r * Cos(theta2)
                s3(2) = r * Sin(theta2)
                s3(3) = 1
                s4(0) = 0 + laxe
                s4(1) = r * Cos(theta)
                s4(2) = r * Sin(theta)
                s4(3) = 1
                ' Green for all twelve hexagon edges; each block below moves the same four
                ' template points with one Tr and adds the strip for that edge, starting with Tr7
                ' for the top edge g→h.
                couleur2 = Windows.Media.Color.FromArgb(255, Media.Colors.GreenYellow.R, Media.Colors.GreenYellow.G, Media.Colors.GreenYellow.B)

                'face jaune
                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr7, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr7, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr7, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr7, s4)
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                ' Tr1 places the bottom edge a→b; the blocks add independent triangles, so their
                ' order does not affect the result.
                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr1, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr1, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr1, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr1, s4)
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr10, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr10, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr10, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr10, s4)
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr4, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr4, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr4, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr4, s4)
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr2, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr2, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr2, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr2, s4)
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr8, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr8, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr8, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr8, s4)
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr9, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr9, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr9, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr9, s4)
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr3, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr3, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr3, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr3, s4)
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr11, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr11, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr11, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr11, s4)
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr12, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr12, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr12, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr12, s4)
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr5, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr5, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr5, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr5, s4)
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr6, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr6, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr6, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr6, s4)
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))
            Next
        End If

        ' Same fresh zero-angle rotation as init_tric, written to the first cell's rotation
        ' fields.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        cube.Transform = myRotateTransform3D
    End Sub
    ''' <summary>
    ''' Same hexagonal prism as init_hexa, built into cube_2 and given the _2 rotation pair; it also
    ''' overwrites PP with its own corners.
    ''' </summary>
    Public Sub init_hexa_2(ByVal A0 As Single, ByVal C0 As Single, couleur As Windows.Media.Color)
        Dim a, b, c, d, e, f, g, h, i, j, k, l As Media3D.Point3D
        Dim B0 As Single
        B0 = CSng(Sqrt(3) * A0 / 2)

        Dim left_X, VE_DEV_Z As Single
        left_X = A0 / 2
        VE_DEV_Z = C0 / 2

        a = New Media3D.Point3D(-left_X, -C0 / 2, -B0)   '1
        b = New Media3D.Point3D(left_X, -C0 / 2, -B0)    '2
        c = New Media3D.Point3D(A0, -C0 / 2, 0)     '3
        d = New Media3D.Point3D(left_X, -C0 / 2, B0)    '4 
        e = New Media3D.Point3D(-left_X, -C0 / 2, B0)    '5
        f = New Media3D.Point3D(-A0, -C0 / 2, 0)     '6

        g = New Media3D.Point3D(-left_X, C0 / 2, -B0)    '1
        h = New Media3D.Point3D(left_X, C0 / 2, -B0)    '2
        i = New Media3D.Point3D(A0, C0 / 2, 0)     '3
        j = New Media3D.Point3D(left_X, C0 / 2, B0)     '4
        k = New Media3D.Point3D(-left_X, C0 / 2, B0)     '5
        l = New Media3D.Point3D(-A0, C0 / 2, 0)     '6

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

        'face 1
        If VPSC_Interface.CB_showface.Checked Then
            ' Faces read lacouleur, not the couleur argument, so lacouleur must already hold the
            ' second cell's colour when this runs.
            cube_2.Children.Add(CreateTriangleModel(e, d, j, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(e, j, k, lacouleur))
            'face 2
            cube_2.Children.Add(CreateTriangleModel(d, c, i, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(d, i, j, lacouleur))
            'face 3
            cube_2.Children.Add(CreateTriangleModel(c, b, h, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(c, h, i, lacouleur))
            'face 4
            cube_2.Children.Add(CreateTriangleModel(b, a, g, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(b, g, h, lacouleur))
            'face 5-
            cube_2.Children.Add(CreateTriangleModel(a, f, l, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(a, l, g, lacouleur))
            'face 6 
            cube_2.Children.Add(CreateTriangleModel(f, e, k, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(f, k, l, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(a, f, e, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(a, e, d, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(a, d, b, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(b, d, c, lacouleur))
            'face 5
            cube_2.Children.Add(CreateTriangleModel(g, l, k, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(g, k, j, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(g, j, h, lacouleur))
            cube_2.Children.Add(CreateTriangleModel(h, j, i, lacouleur))
        End If
        ' Edge tubes as in init_hexa, with the same eighteen placements through Tr1–Tr12 and the
        ' vertical strips.
        If VPSC_Interface.CB_showarrete.Checked Then
            Dim myGeometry_arrete As New Model3DGroup
            Dim couleur2 As New Windows.Media.Color
            couleur2 = Windows.Media.Color.FromArgb(255, 42, 76, 110)
            Dim theta, theta2 As Single 'angle pour le rayon du cylindre
            Dim pasangle As Integer = 15
            Dim laxe As Single
            Dim r, rext As Single
            Dim Ax, Ay, Az As Single
            Ax = h.X
            Ay = h.Y
            Az = h.Z
            r = CSng(VPSC_Interface.NUD_Edges_Size.Value)
            rext = CSng(VPSC_Interface.NUD_Edges_Size.Value)
            laxe = A0
            Dim e1, e2, e3, e4 As Media3D.Point3D '4 points pour 2 triangles qui définissent l'arrete
            Dim myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, myPoint3D_r_U4 As Media3D.Point3D
            Dim s1(3), s2(3), s3(3), s4(3) As Single
            Dim TX1(3), TX2(3), TX3(3), TX4(3) As Single
            Dim rac3s2 As Single = Sqrt(3) / 2
            Dim Tr1 As Single(,) = {{1, 0, 0, a.X},
                   {0, 1, 0, a.Y},
                   {0, 0, 1, a.Z},
                   {0, 0, 0, 1}}
            Dim Tr2 As Single(,) = {{1 / 2, 0, -rac3s2, b.X},
                   {0, 1, 0, b.Y},
                   {rac3s2, 0, 1 / 2, b.Z},
                   {0, 0, 0, 1}}
            Dim Tr3 As Single(,) = {{1 / 2, 0, rac3s2, d.X},
                          {0, 1, 0, d.Y},
                          {-rac3s2, 0, 1 / 2, d.Z},
                          {0, 0, 0, 1}}
            Dim Tr4 As Single(,) = {{1, 0, 0, e.X},
                         {0, 1, 0, e.Y},
                         {0, 0, 1, e.Z},
                         {0, 0, 0, 1}}
            Dim Tr5 As Single(,) = {{1 / 2, 0, rac3s2, f.X},
                   {0, 1, 0, f.Y},
                   {-rac3s2, 0, 1 / 2, f.Z},
                   {0, 0, 0, 1}}
            Dim Tr6 As Single(,) = {{1 / 2, 0, -rac3s2, f.X},
                 {0, 1, 0, f.Y},
                 {rac3s2, 0, 1 / 2, f.Z},
                 {0, 0, 0, 1}}
            Dim Tr7 As Single(,) = {{1, 0, 0, g.X},
                {0, 1, 0, g.Y},
                {0, 0, 1, g.Z},
                {0, 0, 0, 1}}
            Dim Tr8 As Single(,) = {{1 / 2, 0, -rac3s2, h.X},
            {0, 1, 0, h.Y},
            {rac3s2, 0, 1 / 2, h.Z},
            {0, 0, 0, 1}}
            Dim Tr9 As Single(,) = {{1 / 2, 0, rac3s2, j.X},
                {0, 1, 0, j.Y},
                {-rac3s2, 0, 1 / 2, j.Z},
                {0, 0, 0, 1}}
            Dim Tr10 As Single(,) = {{1, 0, 0, k.X},
                {0, 1, 0, k.Y},
                {0, 0, 1, k.Z},
                {0, 0, 0, 1}}
            Dim Tr11 As Single(,) = {{1 / 2, 0, rac3s2, l.X},
                    {0, 1, 0, l.Y},
                    {-rac3s2, 0, 1 / 2, l.Z},
                    {0, 0, 0, 1}}
            Dim Tr12 As Single(,) = {{1 / 2, 0, -rac3s2, l.X},
                    {0, 1, 0, l.Y},
                    {rac3s2, 0, 1 / 2, l.Z},
                    {0, 0, 0, 1}}
            For angle As Integer = 0 To 360 Step pasangle
                'Rectangle bleu
                theta = angle * rad
                theta2 = (angle + pasangle) * rad

                'faces verticales u x et y face bleu
                couleur2 = Windows.Media.Color.FromArgb(255, Media.Colors.DodgerBlue.R, Media.Colors.DodgerBlue.G, Media.Colors.DodgerBlue.B)
                'FACE BLEUE
                laxe = C0
                'FACE BLEUE A
                Ax = a.X
                Ay = a.Y
                Az = a.Z
                e1 = New Media3D.Point3D((Ax + rext * Cos(theta)), Ay, Az + rext * Sin(theta))
                e2 = New Media3D.Point3D((Ax + rext * Cos(theta2)), Ay, Az + rext * Sin(theta2))
                e3 = New Media3D.Point3D((Ax + r * Cos(theta2)), Ay + laxe, Az + r * Sin(theta2))
                e4 = New Media3D.Point3D((Ax + r * Cos(theta)), (Ay + laxe), Az + r * Sin(theta))
                cube_2.Children.Add(CreateTriangleModel(e1, e2, e3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(e3, e4, e1, couleur2))
                'FACE BLEUE B
                Ax = b.X
                Ay = b.Y
                Az = b.Z
                e1 = New Media3D.Point3D((Ax + rext * Cos(theta)), Ay, Az + rext * Sin(theta))
                e2 = New Media3D.Point3D((Ax + rext * Cos(theta2)), Ay, Az + rext * Sin(theta2))
                e3 = New Media3D.Point3D((Ax + r * Cos(theta2)), Ay + laxe, Az + r * Sin(theta2))
                e4 = New Media3D.Point3D((Ax + r * Cos(theta)), (Ay + laxe), Az + r * Sin(theta))
                cube_2.Children.Add(CreateTriangleModel(e1, e2, e3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(e3, e4, e1, couleur2))
                ' FACE BLEU C
                Ax = c.X
                Ay = c.Y
                Az = c.Z
                e1 = New Media3D.Point3D((Ax + rext * Cos(theta)), Ay, Az + rext * Sin(theta))
                e2 = New Media3D.Point3D((Ax + rext * Cos(theta2)), Ay, Az + rext * Sin(theta2))
                e3 = New Media3D.Point3D((Ax + r * Cos(theta2)), Ay + laxe, Az + r * Sin(theta2))
                e4 = New Media3D.Point3D((Ax + r * Cos(theta)), (Ay + laxe), Az + r * Sin(theta))
                cube_2.Children.Add(CreateTriangleModel(e1, e2, e3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(e3, e4, e1, couleur2))
                ' FACE BLEU D
                Ax = d.X
                Ay = d.Y
                Az = d.Z
                e1 = New Media3D.Point3D((Ax + rext * Cos(theta)), Ay, Az + rext * Sin(theta))
                e2 = New Media3D.Point3D((Ax + rext * Cos(theta2)), Ay, Az + rext * Sin(theta2))
                e3 = New Media3D.Point3D((Ax + r * Cos(theta2)), Ay + laxe, Az + r * Sin(theta2))
                e4 = New Media3D.Point3D((Ax + r * Cos(theta)), (Ay + laxe), Az + r * Sin(theta))
                cube_2.Children.Add(CreateTriangleModel(e1, e2, e3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(e3, e4, e1, couleur2))
                ' FACE BLEU E
                Ax = e.X
                Ay = e.Y
                Az = e.Z
                e1 = New Media3D.Point3D((Ax + rext * Cos(theta)), Ay, Az + rext * Sin(theta))
                e2 = New Media3D.Point3D((Ax + rext * Cos(theta2)), Ay, Az + rext * Sin(theta2))
                e3 = New Media3D.Point3D((Ax + r * Cos(theta2)), Ay + laxe, Az + r * Sin(theta2))
                e4 = New Media3D.Point3D((Ax + r * Cos(theta)), (Ay + laxe), Az + r * Sin(theta))
                cube_2.Children.Add(CreateTriangleModel(e1, e2, e3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(e3, e4, e1, couleur2))
                ' FACE BLEU F
                Ax = f.X
                Ay = f.Y
                Az = f.Z
                e1 = New Media3D.Point3D((Ax + rext * Cos(theta)), Ay, Az + rext * Sin(theta))
                e2 = New Media3D.Point3D((Ax + rext * Cos(theta2)), Ay, Az + rext * Sin(theta2))
                e3 = New Media3D.Point3D((Ax + r * Cos(theta2)), Ay + laxe, Az + r * Sin(theta2))
                e4 = New Media3D.Point3D((Ax + r * Cos(theta)), (Ay + laxe), Az + r * Sin(theta))
                cube_2.Children.Add(CreateTriangleModel(e1, e2, e3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(e3, e4, e1, couleur2))
                ' face frond C0
                laxe = A0 + rext / 2

                s1(0) = 0
                s1(1) = rext * Cos(theta)
                s1(2) = rext * Sin(theta)
                s1(3) = 1
                s2(0) = 0
                s2(1) = rext * Cos(theta2)
                s2(2) = rext * Sin(theta2)
                s2(3) = 1

                s3(0) = 0 + laxe
                s3(1) = r * Cos(theta2)
                s3(2) = r * Sin(theta2)
                s3(3) = 1
                s4(0) = 0 + laxe
                s4(1) = r * Cos(theta)
                s4(2) = r * Sin(theta)
                s4(3) = 1
                couleur2 = Windows.Media.Color.FromArgb(255, Media.Colors.GreenYellow.R, Media.Colors.GreenYellow.G, Media.Colors.GreenYellow.B)

                'face jaune
                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr7, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr7, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr7, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr7, s4)
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr1, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr1, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr1, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr1, s4)
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr10, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr10, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr10, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr10, s4)
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr4, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr4, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr4, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr4, s4)
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr2, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr2, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr2, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr2, s4)
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr8, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr8, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr8, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr8, s4)
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr9, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr9, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr9, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr9, s4)
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr3, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr3, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr3, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr3, s4)
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr11, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr11, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr11, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr11, s4)
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr12, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr12, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr12, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr12, s4)
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr5, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr5, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr5, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr5, s4)
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))

                myPoint3D_r_U1 = Produit_Matrice_Vecteur(Tr6, s1)
                myPoint3D_r_U2 = Produit_Matrice_Vecteur(Tr6, s2)
                myPoint3D_r_U3 = Produit_Matrice_Vecteur(Tr6, s3)
                myPoint3D_r_U4 = Produit_Matrice_Vecteur(Tr6, s4)
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U1, myPoint3D_r_U2, myPoint3D_r_U3, couleur2))
                cube_2.Children.Add(CreateTriangleModel(myPoint3D_r_U3, myPoint3D_r_U4, myPoint3D_r_U1, couleur2))
            Next
        End If

        ' The _2 fields keep this rotation apart from the one that change_Orientation edits.
        myRotateTransform3D_2 = New RotateTransform3D
        myAxisAngleRotation3d_2 = New AxisAngleRotation3D
        myAxisAngleRotation3d_2.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d_2.Angle = 0
        myRotateTransform3D_2.Rotation = myAxisAngleRotation3d_2
        cube_2.Transform = myRotateTransform3D_2
    End Sub
    ''' <summary>
    ''' Multiplies a matrix by a vector row by row and returns the first three results as a Point3D;
    ''' with the 4×4 Tr matrices and w = 1, the fourth result, which is 1, is dropped. The length
    ''' check compares the vector with the row count and only shows a message before multiplying, so
    ''' the vector needs at least as many entries as the matrix has columns and the matrix at least
    ''' three rows.
    ''' </summary>
    Public Function Produit_Matrice_Vecteur(ByVal Mat(,) As Single, ByVal Vect() As Single) As Media3D.Point3D
        Dim resultat As Media3D.Point3D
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
                ' Example: Tr1 with (x, y, z, 1) gives (x + a.X, y + a.Y, z + a.Z), a pure move to
                ' corner a.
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
