' Builds two WPF 3D scenes and places them in UserControl11. Each scene has a thin grey plate, a
' crystal sized from the symmetry in lasym, and three axis shafts with tips. sequenceplot creates
' a fresh Viewport3D. sequenceplot_2 appends its second set of models to that same viewport.
' Within each scene the plate builder must run before anything reads X_tole, Y_tole or Z_tole,
' because it sets those shared fields.
Imports LiveCharts
Imports LiveCharts.Wpf
Imports System.Windows.Forms
Imports System.Drawing
Imports LiveCharts.Configurations
Imports LiveCharts.Defaults
Imports LiveCharts.Helpers
Imports System.Windows.Media.Imaging
Imports System.Windows.Markup
Imports System.Threading.Thread
Imports System.Math

Imports System.Windows.Media.Media3D
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows

Partial Public Class Dview
    Inherits System.Windows.Forms.Form

    ' #####WPF_PART_00###################################################################################################
    'Declarations


    'variables used for purpose of displaying the sims just after data processing e.g. just after tensile, 

    'sequence for main 

    'sequence for comp

    Private Sub sequenceplot()

        'Create the cube
        cube = New Model3DGroup
        ' The cube and tole groups are replaced on every call, so geometry from an earlier run is
        ' dropped rather than accumulated.
        tole = New Model3DGroup

        'Create Model3DGroup
        myModelVisual3D = New ModelVisual3D
        myModelVisual3D_tole = New ModelVisual3D

        'axis of reference

        axeX = New Model3DGroup
        axeY = New Model3DGroup
        axeZ = New Model3DGroup
        myModelVisual3D_axeX = New ModelVisual3D
        myModelVisual3D_axeY = New ModelVisual3D
        myModelVisual3D_axeZ = New ModelVisual3D

        paxeX = New Model3DGroup
        paxeY = New Model3DGroup
        paxeZ = New Model3DGroup
        myModelVisual3D_paxeX = New ModelVisual3D
        myModelVisual3D_paxeY = New ModelVisual3D
        myModelVisual3D_paxeZ = New ModelVisual3D


        'Add cube
        myViewport3D = New Viewport3D
        ' This must come before the cylindre calls, because init_tole sets X_tole, Y_tole and
        ' Z_tole, which size and place the axes.
        init_tole() 'init tole
        ' Every axis starts at the plate corner (-X_tole/2, -Y_tole/2, -Z_tole/2). With X_tole=15
        ' that corner is (-7.5, -0.05, -7.5), the X and Z shafts are 16.5 long and the Y shaft is
        ' 3.75. Y is scaled by X_tole because Y_tole is only 0.1.
        axeX = cylindre("X", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        axeY = cylindre("Y", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        axeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)

        ' Each tip starts where its shaft ends, offset along its own axis. The X tip starts at
        ' -7.5+16.5=9 and the Y tip at -0.05+3.75=3.7, and each tip is X_tole*0.1=1.5 long.
        paxeX = cylindre("X", -X_tole / 2 + X_tole * 1.1, -Y_tole / 2, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        paxeY = cylindre("Y", -X_tole / 2, -Y_tole / 2 + X_tole * 0.25, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        paxeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2 + X_tole * 1.1, X_tole * 0.1, 0.25, 0, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)


        ' titi sizes the crystal from lasym and the ph_sym lattice values. For an unsupported
        ' symmetry it only shows a message.
        titi()

        init_camera_light()


        ' WPF draws viewport children in the order added, so the opaque cube is drawn before the
        ' half-transparent plate blends over it.
        myModelVisual3D.Content = cube
        myViewport3D.Children.Add(myModelVisual3D)

        myModelVisual3D_tole.Content = tole
        myViewport3D.Children.Add(myModelVisual3D_tole)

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

        ' The finished viewport replaces whatever UserControl11 was showing.
        UserControl11.Content = myViewport3D

    End Sub


    ''' <summary>
    ''' Adds a second scene to the existing myViewport3D instead of creating a new one, so
    ''' myViewport3D must already exist, as after sequenceplot. Its models sit alongside the first
    ''' scene's.
    ''' </summary>
    Private Sub sequenceplot_2()

        'Create the cube
        cube_2 = New Model3DGroup
        tole_2 = New Model3DGroup

        'Create Model3DGroup
        myModelVisual3D_2 = New ModelVisual3D
        ' Assigning a new visual to the shared field leaves the first scene's plate visual in the
        ' viewport. The field now points only at the second one.
        myModelVisual3D_tole = New ModelVisual3D

        'axis of reference

        axeX_2 = New Model3DGroup
        axeY_2 = New Model3DGroup
        axeZ_2 = New Model3DGroup
        myModelVisual3D_axeX_2 = New ModelVisual3D
        myModelVisual3D_axeY_2 = New ModelVisual3D
        myModelVisual3D_axeZ_2 = New ModelVisual3D

        paxeX_2 = New Model3DGroup
        paxeY_2 = New Model3DGroup
        paxeZ_2 = New Model3DGroup
        ' The tip visual fields are shared with sequenceplot in the same way, so afterwards they
        ' refer to the second scene's tips.
        myModelVisual3D_paxeX = New ModelVisual3D
        myModelVisual3D_paxeY = New ModelVisual3D
        myModelVisual3D_paxeZ = New ModelVisual3D

        'Add cube
        init_tole_2()

        ' Unlike the first scene, every shaft and tip here is half-transparent red (alpha 128,
        ' 255, 0, 0). Geometry and placement are the same as in sequenceplot.
        axeX_2 = cylindre("X", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 128, 255, 0, 0)
        axeY_2 = cylindre("Y", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 128, 255, 0, 0)
        axeZ_2 = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 128, 255, 0, 0)

        paxeX_2 = cylindre("X", -X_tole / 2 + X_tole * 1.1, -Y_tole / 2, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 128, 255, 0, 0)
        paxeY_2 = cylindre("Y", -X_tole / 2, -Y_tole / 2 + X_tole * 0.25, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 128, 255, 0, 0)
        paxeZ_2 = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2 + X_tole * 1.1, X_tole * 0.1, 0.25, 0, 15, 128, 255, 0, 0)

        titi_2()

        init_camera_light_2()

        myModelVisual3D_2.Content = cube_2
        myViewport3D.Children.Add(myModelVisual3D_2)


        myModelVisual3D_tole.Content = tole_2
        myViewport3D.Children.Add(myModelVisual3D_tole)

        ' Creates a ModelVisual3D for axis_2
        myModelVisual3D_axeX_2.Content = axeX_2
        myViewport3D.Children.Add(myModelVisual3D_axeX_2)

        myModelVisual3D_axeY_2.Content = axeY_2
        myViewport3D.Children.Add(myModelVisual3D_axeY_2)

        myModelVisual3D_axeZ_2.Content = axeZ_2
        myViewport3D.Children.Add(myModelVisual3D_axeZ_2)

        myModelVisual3D_paxeX.Content = paxeX_2
        myViewport3D.Children.Add(myModelVisual3D_paxeX)

        myModelVisual3D_paxeY.Content = paxeY_2
        myViewport3D.Children.Add(myModelVisual3D_paxeY)

        myModelVisual3D_paxeZ.Content = paxeZ_2
        myViewport3D.Children.Add(myModelVisual3D_paxeZ)


        ' The viewport is the same object already assigned by sequenceplot, so this reassignment
        ' keeps showing both scenes together.
        UserControl11.Content = myViewport3D

    End Sub


    ''' <summary>
    ''' Picks the crystal shape and its dimensions from lasym. The local defaults are overwritten in
    ''' every supported case, so they never reach a builder.
    ''' </summary>
    Sub titi()
        Dim h As Single = 5
        Dim r As Single = 4
        Dim l As Single = 4
        Dim w As Single = 6

        ' Matching is exact, so only the listed spellings are accepted. A value such as "cubic" or
        ' "Cubic " falls to Case Else.
        Select Case lasym
            Case "Cubic", "CUBIC"
                ' With X_tole=15 the cubic size is 5*15/9 ≈ 8.33.
                r = 5 * X_tole / 9
                init_cub(r, lacouleur)
            Case "Hexagonal", "HEXAGONAL"
                r = X_tole / 4
                ' The hexagonal height keeps the c/a ratio. With r=15/4=3.75 and c/a=1.6, w=6.
                w = ph_sym_c / ph_sym_a * r
                init_hexa(r, w, lacouleur)

            Case "Orthorhombic", "ORTHORHOMBIC", "Tetragonal", "TETRAGONAL"

                ' The largest lattice parameter sets the scale, so the longest edge is always
                ' X_tole/1.5=10. For a=4, b=5, c=10, h=10 and the edges become r=4, l=5, w=10.
                h = Math.Max(ph_sym_a, ph_sym_b)
                h = Math.Max(h, ph_sym_c)

                r = X_tole / 1.5 / h * ph_sym_a
                l = X_tole / 1.5 / h * ph_sym_b
                w = X_tole / 1.5 / h * ph_sym_c
                init_ortho(r, l, w, lacouleur)
            Case Else
                ' No geometry is built here, so the scene shows only the plate and the axes.
                MsgBox("The symmetry is not supported by this Torvatro version", MsgBoxStyle.Information, "TORVATRO")

        End Select

    End Sub

    ''' <summary>
    ''' Same sizing rules as titi. Only the cubic branch calls a separate builder, init_cub_2; the
    ''' hexagonal and orthorhombic branches call the same builders as titi.
    ''' </summary>
    Sub titi_2()
        Dim h As Single = 5
        Dim r As Single = 4
        Dim l As Single = 4
        Dim w As Single = 6

        Select Case lasym
            Case "Cubic", "CUBIC"
                r = 5 * X_tole / 9
                init_cub_2(r, lacouleur)
            Case "Hexagonal", "HEXAGONAL"
                r = X_tole / 4
                w = ph_sym_c / ph_sym_a * r
                init_hexa(r, w, lacouleur)

            Case "Orthorhombic", "ORTHORHOMBIC", "Tetragonal", "TETRAGONAL"

                h = Math.Max(ph_sym_a, ph_sym_b)
                h = Math.Max(h, ph_sym_c)

                r = X_tole / 1.5 / h * ph_sym_a
                l = X_tole / 1.5 / h * ph_sym_b
                w = X_tole / 1.5 / h * ph_sym_c
                init_ortho(r, l, w, lacouleur)
            Case Else
                MsgBox("The symmetry is not supported by this Torvatro version", MsgBoxStyle.Information, "TORVATRO")

        End Select

    End Sub

    ''' <summary>
    ''' Fills tole with a closed box 15 wide, 0.1 thick and 15 deep, centred on the origin. It also
    ''' sets the shared plate dimensions that the axis code reads.
    ''' </summary>
    Sub init_tole()


        Dim Ppointvalue0 As Point3D = New Point3D
        Dim Ppointvalue1 As Point3D
        Dim Ppointvalue2 As Point3D
        Dim Ppointvalue3 As Point3D
        Dim Ppointvalue4 As Point3D
        Dim Ppointvalue5 As Point3D
        Dim Ppointvalue6 As Point3D
        Dim Ppointvalue7 As Point3D

        Dim Pcolorvalue As System.Windows.Media.Color = New System.Windows.Media.Color

        Dim z As Integer = 0

        ' Alpha 128 makes the plate half-transparent mid grey.
        Pcolorvalue = System.Windows.Media.Color.FromArgb(128, 155, 155, 155)

        ' These are fields, so every later use of X_tole, Y_tole or Z_tole in this class sees
        ' these values after this call.
        X_tole = 15
        Y_tole = 0.1
        Z_tole = 15

        Ppointvalue0.X = -X_tole / 2
        ' Corners 0 to 3 form the lower face at y=-0.05 and corners 4 to 7 the upper face at
        ' y=+0.05. z shifts both faces along Y and is 0 here.
        Ppointvalue0.Y = -Y_tole / 2 + z
        Ppointvalue0.Z = -Z_tole / 2

        Ppointvalue1.X = X_tole / 2
        Ppointvalue1.Y = -Y_tole / 2 + z
        Ppointvalue1.Z = -Z_tole / 2

        Ppointvalue2.X = X_tole / 2
        Ppointvalue2.Y = -Y_tole / 2 + z
        Ppointvalue2.Z = Z_tole / 2

        Ppointvalue3.X = -X_tole / 2
        Ppointvalue3.Y = -Y_tole / 2 + z
        Ppointvalue3.Z = Z_tole / 2

        Ppointvalue4.X = -X_tole / 2
        Ppointvalue4.Y = Y_tole / 2 + z
        Ppointvalue4.Z = -Z_tole / 2

        Ppointvalue5.X = X_tole / 2
        Ppointvalue5.Y = Y_tole / 2 + z
        Ppointvalue5.Z = -Z_tole / 2

        Ppointvalue6.X = X_tole / 2
        Ppointvalue6.Y = Y_tole / 2 + z
        Ppointvalue6.Z = Z_tole / 2

        Ppointvalue7.X = -X_tole / 2
        Ppointvalue7.Y = Y_tole / 2 + z
        Ppointvalue7.Z = Z_tole / 2

        ' Each face is split into two triangles. The faces come in the order +Z, +X, -Z, -X, +Y,
        ' -Y.
        tole.Children.Add(CreateTriangleModel(Ppointvalue3, Ppointvalue2, Ppointvalue6, Pcolorvalue))
        tole.Children.Add(CreateTriangleModel(Ppointvalue3, Ppointvalue6, Ppointvalue7, Pcolorvalue))

        tole.Children.Add(CreateTriangleModel(Ppointvalue2, Ppointvalue1, Ppointvalue5, Pcolorvalue))
        tole.Children.Add(CreateTriangleModel(Ppointvalue2, Ppointvalue5, Ppointvalue6, Pcolorvalue))

        tole.Children.Add(CreateTriangleModel(Ppointvalue1, Ppointvalue0, Ppointvalue4, Pcolorvalue))
        tole.Children.Add(CreateTriangleModel(Ppointvalue1, Ppointvalue4, Ppointvalue5, Pcolorvalue))

        tole.Children.Add(CreateTriangleModel(Ppointvalue0, Ppointvalue3, Ppointvalue7, Pcolorvalue))
        tole.Children.Add(CreateTriangleModel(Ppointvalue0, Ppointvalue7, Ppointvalue4, Pcolorvalue))

        ' For the top face, (6-7)×(5-7) = (15,0,0)×(15,0,-15) = (0,225,0). The points therefore
        ' run counter-clockwise seen from above, with the normal pointing out of the box; the
        ' other faces follow the same rule.
        tole.Children.Add(CreateTriangleModel(Ppointvalue7, Ppointvalue6, Ppointvalue5, Pcolorvalue))
        tole.Children.Add(CreateTriangleModel(Ppointvalue7, Ppointvalue5, Ppointvalue4, Pcolorvalue))

        tole.Children.Add(CreateTriangleModel(Ppointvalue2, Ppointvalue3, Ppointvalue0, Pcolorvalue))
        tole.Children.Add(CreateTriangleModel(Ppointvalue2, Ppointvalue0, Ppointvalue1, Pcolorvalue))


        ' The rotation is about Z at 0 degrees, so the plate starts unrotated. Because the
        ' AxisAngleRotation3D is kept in a field, changing its Angle later turns the plate.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D

        Dim myVector3D As New Vector3D

        myVector3D.X = 0
        myVector3D.Y = 0
        myVector3D.Z = 1
        myAxisAngleRotation3d.Axis = myVector3D
        myAxisAngleRotation3d.Angle = 0

        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        tole.Transform = myRotateTransform3D


    End Sub
    ''' <summary>
    ''' Same box as init_tole, but built into tole_2. It also writes the same 15 × 0.1 × 15 values
    ''' back into X_tole, Y_tole and Z_tole.
    ''' </summary>
    Sub init_tole_2()


        Dim Ppointvalue0 As Point3D = New Point3D
        Dim Ppointvalue1 As Point3D
        Dim Ppointvalue2 As Point3D
        Dim Ppointvalue3 As Point3D
        Dim Ppointvalue4 As Point3D
        Dim Ppointvalue5 As Point3D
        Dim Ppointvalue6 As Point3D
        Dim Ppointvalue7 As Point3D

        Dim Pcolorvalue As System.Windows.Media.Color = New System.Windows.Media.Color

        Dim z As Integer = 0

        Pcolorvalue = System.Windows.Media.Color.FromArgb(128, 155, 155, 155)

        X_tole = 15
        Y_tole = 0.1
        Z_tole = 15

        Ppointvalue0.X = -X_tole / 2
        Ppointvalue0.Y = -Y_tole / 2 + z
        Ppointvalue0.Z = -Z_tole / 2

        Ppointvalue1.X = X_tole / 2
        Ppointvalue1.Y = -Y_tole / 2 + z
        Ppointvalue1.Z = -Z_tole / 2

        Ppointvalue2.X = X_tole / 2
        Ppointvalue2.Y = -Y_tole / 2 + z
        Ppointvalue2.Z = Z_tole / 2

        Ppointvalue3.X = -X_tole / 2
        Ppointvalue3.Y = -Y_tole / 2 + z
        Ppointvalue3.Z = Z_tole / 2

        Ppointvalue4.X = -X_tole / 2
        Ppointvalue4.Y = Y_tole / 2 + z
        Ppointvalue4.Z = -Z_tole / 2

        Ppointvalue5.X = X_tole / 2
        Ppointvalue5.Y = Y_tole / 2 + z
        Ppointvalue5.Z = -Z_tole / 2

        Ppointvalue6.X = X_tole / 2
        Ppointvalue6.Y = Y_tole / 2 + z
        Ppointvalue6.Z = Z_tole / 2

        Ppointvalue7.X = -X_tole / 2
        Ppointvalue7.Y = Y_tole / 2 + z
        Ppointvalue7.Z = Z_tole / 2

        tole_2.Children.Add(CreateTriangleModel(Ppointvalue3, Ppointvalue2, Ppointvalue6, Pcolorvalue))
        tole_2.Children.Add(CreateTriangleModel(Ppointvalue3, Ppointvalue6, Ppointvalue7, Pcolorvalue))

        tole_2.Children.Add(CreateTriangleModel(Ppointvalue2, Ppointvalue1, Ppointvalue5, Pcolorvalue))
        tole_2.Children.Add(CreateTriangleModel(Ppointvalue2, Ppointvalue5, Ppointvalue6, Pcolorvalue))

        tole_2.Children.Add(CreateTriangleModel(Ppointvalue1, Ppointvalue0, Ppointvalue4, Pcolorvalue))
        tole_2.Children.Add(CreateTriangleModel(Ppointvalue1, Ppointvalue4, Ppointvalue5, Pcolorvalue))

        tole_2.Children.Add(CreateTriangleModel(Ppointvalue0, Ppointvalue3, Ppointvalue7, Pcolorvalue))
        tole_2.Children.Add(CreateTriangleModel(Ppointvalue0, Ppointvalue7, Ppointvalue4, Pcolorvalue))

        tole_2.Children.Add(CreateTriangleModel(Ppointvalue7, Ppointvalue6, Ppointvalue5, Pcolorvalue))
        tole_2.Children.Add(CreateTriangleModel(Ppointvalue7, Ppointvalue5, Ppointvalue4, Pcolorvalue))

        tole_2.Children.Add(CreateTriangleModel(Ppointvalue2, Ppointvalue3, Ppointvalue0, Pcolorvalue))
        tole_2.Children.Add(CreateTriangleModel(Ppointvalue2, Ppointvalue0, Ppointvalue1, Pcolorvalue))


        ' This overwrites the shared rotation fields, so afterwards they control tole_2 rather
        ' than tole.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D

        Dim myVector3D As New Vector3D

        myVector3D.X = 0
        myVector3D.Y = 0
        myVector3D.Z = 1
        myAxisAngleRotation3d.Axis = myVector3D
        myAxisAngleRotation3d.Angle = 0

        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        tole_2.Transform = myRotateTransform3D


    End Sub

    ''' <summary>
    ''' Adds a white directional light shining along the diagonal toward negative X, Y and Z. cube
    ''' must already have been created, and the light is lost when sequenceplot replaces cube.
    ''' </summary>
    Private Sub init_light()

        'Create a directional light
        myDirectionalLight = New DirectionalLight
        myDirectionalLight.Color = Colors.White
        ' Only the direction of this vector matters for a DirectionalLight, so (-10,-10,-10) gives
        ' the same light as (-1,-1,-1).
        myDirectionalLight.Direction = New Vector3D(-10, -10, -10)

        'Attach the directional light to the cube
        cube.Children.Add(myDirectionalLight)

    End Sub

End Class
