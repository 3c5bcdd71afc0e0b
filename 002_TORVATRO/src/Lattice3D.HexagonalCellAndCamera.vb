' Builds a WPF 3D hexagonal prism into the cube model group, places a camera and a light on an
' orbit set by the form's sliders, and rotates the prism to match a crystal orientation. init_hexa
' adds the faces and tube edges and creates myRotateTransform3D and myAxisAngleRotation3d.
' cellanimation and change_Orientation change those two objects and do nothing while
' myAxisAngleRotation3d is Nothing, so init_hexa must run before they have any effect.
' init_camera_light creates myPCamera and myDirectionalLight. change_Position recomputes their
' shared position from the sliders and skips whichever object does not exist yet.
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Forms.Integration
Imports System
Imports System.Windows
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices.Marshal
Partial Public Class Lattice3D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends a hexagonal prism to cube.Children: A0 is the distance from the axis to each corner,
    ''' C0 is the height along Y, and couleur colours the faces. Each call adds new triangles to
    ''' what cube already holds and replaces the rotation objects with a fresh identity rotation.
    ''' </summary>
    Public Sub init_hexa(ByVal A0 As Single, ByVal C0 As Single, ByVal couleur As System.Windows.Media.Color)

        ' The twelve corners: a to f go round the bottom hexagon and g to l sit directly above
        ' them in the same order, so each top letter is its bottom partner plus C0 in Y.
        Dim a As Point3D
        Dim b As Point3D
        Dim c As Point3D
        Dim d As Point3D
        Dim e As Point3D
        Dim f As Point3D
        Dim g As Point3D
        Dim h As Point3D
        Dim i As Point3D
        Dim j As Point3D
        Dim k As Point3D
        Dim l As Point3D

        Dim fasqrt3 As Single
        ' fasqrt3 is the Z offset of the four off-axis corners, sqrt(3)/2 times A0. For A0 = 2 it
        ' is 1.732, which gives corners (±1, ±1.732) and (±2, 0) in the X-Z plane, all 2 from the
        ' centre.
        fasqrt3 = Math.Sqrt(3.0#) * A0 / 2.0#
        ' The hexagon lies in the X-Z plane centred on the origin and the prism spans Y from -C0/2
        ' to +C0/2, so the model rotates about its own centre.
        a = New Point3D(-A0 / 2.0#, -C0 / 2.0#, -fasqrt3)
        b = New Point3D(A0 / 2.0#, -C0 / 2.0#, -fasqrt3)
        c = New Point3D(A0, -C0 / 2.0#, 0)
        d = New Point3D(A0 / 2.0#, -C0 / 2.0#, fasqrt3)
        e = New Point3D(-A0 / 2.0#, -C0 / 2.0#, fasqrt3)
        f = New Point3D(-A0, -C0 / 2.0#, 0)
        g = New Point3D(-A0 / 2.0#, C0 / 2.0#, -fasqrt3)
        h = New Point3D(A0 / 2.0#, C0 / 2.0#, -fasqrt3)
        i = New Point3D(A0, C0 / 2.0#, 0)
        j = New Point3D(A0 / 2.0#, C0 / 2.0#, fasqrt3)
        k = New Point3D(-A0 / 2.0#, C0 / 2.0#, fasqrt3)
        l = New Point3D(-A0, C0 / 2.0#, 0)

        ' The faces are built only when the checkbox is ticked; the edges below are controlled
        ' separately.
        If CB_showface.Checked Then
            ' Add the triangles.
            cube.Children.Add(CreateTriangleModel(e, d, j, couleur))
            ' The six side rectangles, each split into two triangles along a diagonal. For example
            ' e-d-j and e-j-k cover the side between bottom edge e-d and top edge k-j.
            cube.Children.Add(CreateTriangleModel(e, j, k, couleur))
            cube.Children.Add(CreateTriangleModel(d, c, i, couleur))
            cube.Children.Add(CreateTriangleModel(d, i, j, couleur))
            cube.Children.Add(CreateTriangleModel(c, b, h, couleur))
            cube.Children.Add(CreateTriangleModel(c, h, i, couleur))
            cube.Children.Add(CreateTriangleModel(b, a, g, couleur))
            cube.Children.Add(CreateTriangleModel(b, g, h, couleur))
            cube.Children.Add(CreateTriangleModel(a, f, l, couleur))
            cube.Children.Add(CreateTriangleModel(a, l, g, couleur))
            cube.Children.Add(CreateTriangleModel(f, e, k, couleur))
            cube.Children.Add(CreateTriangleModel(f, k, l, couleur))

            ' Each hexagonal cap is a fan of four triangles, which together cover the six-sided
            ' outline. a, f, e, d, b, c form the bottom cap and g, l, k, j, h, i form the top cap.
            cube.Children.Add(CreateTriangleModel(a, f, e, couleur))
            cube.Children.Add(CreateTriangleModel(a, e, d, couleur))
            cube.Children.Add(CreateTriangleModel(a, d, b, couleur))
            cube.Children.Add(CreateTriangleModel(b, d, c, couleur))
            cube.Children.Add(CreateTriangleModel(g, l, k, couleur))
            cube.Children.Add(CreateTriangleModel(g, k, j, couleur))
            cube.Children.Add(CreateTriangleModel(g, j, h, couleur))
            cube.Children.Add(CreateTriangleModel(h, j, i, couleur))
        End If



        ' Each edge is drawn as a thin tube built from quads. One slice of every tube is added per
        ' loop pass, so all tubes are built in the same loop.
        If CB_showarrete.Checked Then

            Dim couleurarrete As System.Windows.Media.Color

            ' This starting colour is replaced inside the loop before it is used.
            couleurarrete = Media.Color.FromArgb(255, 42, 76, 110)
            Dim lathetaA As Single
            Dim lathetaB As Single

            ' Angular step in degrees between successive points on the tube's circular
            ' cross-section.
            Dim pas1 As Integer = 15
            Dim dep1x As Single = h.X
            Dim dep1Y As Single = h.Y
            Dim dep1z As Single = h.Z
            ' The radii at the start and end of a tube are equal, so each tube is a constant-width
            ' tube rather than a cone.
            Dim rA As Single = 0.2
            Dim rB As Single = 0.2
            Dim h1 As Single
            ' h1 is a Single, so assigning A0 or C0 keeps their exact value and tube lengths match
            ' the cell edges.
            h1 = A0
            ' theta runs from 0 to 360 inclusive in steps of pas1, and each pass adds the slice
            ' between theta and theta + pas1 to every tube.
            For theta = 0 To 360 Step pas1
                lathetaA = theta * rad
                ' theta and the next step are scaled by rad before being passed to Math.Cos and
                ' Math.Sin, which take radians.
                lathetaB = (theta + pas1) * rad

                ' base
                couleurarrete = Media.Color.FromArgb(255, Media.Colors.DodgerBlue.R, Media.Colors.DodgerBlue.G, Media.Colors.DodgerBlue.B)

                ' Vertical edges: a tube of length C0 rises from each of the six bottom corners a
                ' to f to its top partner g to l, with its ring in the X-Z plane.
                h1 = C0
                dep1x = a.X
                dep1Y = a.Y
                dep1z = a.Z
                ' pa1 and pa2 are two neighbouring points on the ring at the start corner, and pa3
                ' and pa4 are the same angles lifted by h1. The two triangles below join them into
                ' one quad of the tube wall.
                Dim pa1 As New Point3D(dep1x + rA * Math.Cos(lathetaA), dep1Y, dep1z + rA * Math.Sin(lathetaA))
                Dim pa2 As New Point3D(dep1x + rA * Math.Cos(lathetaB), dep1Y, dep1z + rA * Math.Sin(lathetaB))
                Dim pa3 As New Point3D(dep1x + rB * Math.Cos(lathetaB), dep1Y + h1, dep1z + rB * Math.Sin(lathetaB))
                Dim pa4 As New Point3D(dep1x + rB * Math.Cos(lathetaA), dep1Y + h1, dep1z + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))

                dep1x = b.X
                dep1Y = b.Y
                dep1z = b.Z
                pa1 = New Point3D(dep1x + rA * Math.Cos(lathetaA), dep1Y, dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x + rA * Math.Cos(lathetaB), dep1Y, dep1z + rA * Math.Sin(lathetaB))
                pa3 = New Point3D(dep1x + rB * Math.Cos(lathetaB), dep1Y + h1, dep1z + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + rB * Math.Cos(lathetaA), dep1Y + h1, dep1z + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))

                dep1x = c.X
                dep1Y = c.Y
                dep1z = c.Z
                pa1 = New Point3D(dep1x + rA * Math.Cos(lathetaA), dep1Y, dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x + rA * Math.Cos(lathetaB), dep1Y, dep1z + rA * Math.Sin(lathetaB))
                pa3 = New Point3D(dep1x + rB * Math.Cos(lathetaB), dep1Y + h1, dep1z + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + rB * Math.Cos(lathetaA), dep1Y + h1, dep1z + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))

                dep1x = d.X
                dep1Y = d.Y
                dep1z = d.Z
                pa1 = New Point3D(dep1x + rA * Math.Cos(lathetaA), dep1Y, dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x + rA * Math.Cos(lathetaB), dep1Y, dep1z + rA * Math.Sin(lathetaB))
                pa3 = New Point3D(dep1x + rB * Math.Cos(lathetaB), dep1Y + h1, dep1z + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + rB * Math.Cos(lathetaA), dep1Y + h1, dep1z + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))

                dep1x = e.X
                dep1Y = e.Y
                dep1z = e.Z
                pa1 = New Point3D(dep1x + rA * Math.Cos(lathetaA), dep1Y, dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x + rA * Math.Cos(lathetaB), dep1Y, dep1z + rA * Math.Sin(lathetaB))
                pa3 = New Point3D(dep1x + rB * Math.Cos(lathetaB), dep1Y + h1, dep1z + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + rB * Math.Cos(lathetaA), dep1Y + h1, dep1z + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))

                dep1x = f.X
                dep1Y = f.Y
                dep1z = f.Z
                pa1 = New Point3D(dep1x + rA * Math.Cos(lathetaA), dep1Y, dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x + rA * Math.Cos(lathetaB), dep1Y, dep1z + rA * Math.Sin(lathetaB))
                pa3 = New Point3D(dep1x + rB * Math.Cos(lathetaB), dep1Y + h1, dep1z + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + rB * Math.Cos(lathetaA), dep1Y + h1, dep1z + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))


                'hauteur 
                h1 = A0
                ' Edges parallel to X: length-A0 tubes run from a to b, e to d, g to h and k to j.
                ' Their ring is in the Y-Z plane, so the cosine now offsets Y instead of X.
                couleurarrete = Media.Color.FromArgb(255, Media.Colors.GreenYellow.R, Media.Colors.GreenYellow.G, Media.Colors.GreenYellow.B)

                dep1x = a.X
                dep1Y = a.Y
                dep1z = a.Z
                pa1 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaA), dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaB), dep1z + rA * Math.Sin(lathetaB))
                pa3 = New Point3D(dep1x + h1, dep1Y + rB * Math.Cos(lathetaB), dep1z + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + h1, dep1Y + rB * Math.Cos(lathetaA), dep1z + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))

                dep1x = e.X
                dep1Y = e.Y
                dep1z = e.Z
                pa1 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaA), dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaB), dep1z + rA * Math.Sin(lathetaB))
                pa3 = New Point3D(dep1x + h1, dep1Y + rB * Math.Cos(lathetaB), dep1z + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + h1, dep1Y + rB * Math.Cos(lathetaA), dep1z + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))

                dep1x = g.X
                dep1Y = g.Y
                dep1z = g.Z
                pa1 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaA), dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaB), dep1z + rA * Math.Sin(lathetaB))
                pa3 = New Point3D(dep1x + h1, dep1Y + rB * Math.Cos(lathetaB), dep1z + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + h1, dep1Y + rB * Math.Cos(lathetaA), dep1z + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))

                dep1x = k.X
                dep1Y = k.Y
                dep1z = k.Z
                pa1 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaA), dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaB), dep1z + rA * Math.Sin(lathetaB))
                pa3 = New Point3D(dep1x + h1, dep1Y + rB * Math.Cos(lathetaB), dep1z + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + h1, dep1Y + rB * Math.Cos(lathetaA), dep1z + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))

                ' Edges at +60 degrees: the end point is the start corner plus (A0/2, 0, fasqrt3).
                ' For A0 = 2, b = (1, y, -1.732) ends at (2, y, 0), which is c; likewise h reaches
                ' i, l reaches k and f reaches e.
                h1 = A0

                dep1x = b.X
                dep1Y = b.Y
                dep1z = b.Z
                pa1 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaA), dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaB), dep1z + rA * Math.Sin(lathetaB))
                ' Only the end ring is shifted by fasqrt3 in Z. The start ring stays centred on
                ' the corner, so the tube follows the slanted edge while both rings stay parallel
                ' to the Y-Z plane.
                pa3 = New Point3D(dep1x + h1 / 2, dep1Y + rB * Math.Cos(lathetaB), dep1z + fasqrt3 + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + h1 / 2, dep1Y + rB * Math.Cos(lathetaA), dep1z + fasqrt3 + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))

                dep1x = h.X
                dep1Y = h.Y
                dep1z = h.Z
                pa1 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaA), dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaB), dep1z + rA * Math.Sin(lathetaB))
                pa3 = New Point3D(dep1x + h1 / 2, dep1Y + rB * Math.Cos(lathetaB), dep1z + fasqrt3 + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + h1 / 2, dep1Y + rB * Math.Cos(lathetaA), dep1z + fasqrt3 + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))

                dep1x = l.X
                dep1Y = l.Y
                dep1z = l.Z
                pa1 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaA), dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaB), dep1z + rA * Math.Sin(lathetaB))
                pa3 = New Point3D(dep1x + h1 / 2, dep1Y + rB * Math.Cos(lathetaB), dep1z + fasqrt3 + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + h1 / 2, dep1Y + rB * Math.Cos(lathetaA), dep1z + fasqrt3 + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))

                dep1x = f.X
                dep1Y = f.Y
                dep1z = f.Z
                pa1 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaA), dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaB), dep1z + rA * Math.Sin(lathetaB))
                pa3 = New Point3D(dep1x + h1 / 2, dep1Y + rB * Math.Cos(lathetaB), dep1z + fasqrt3 + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + h1 / 2, dep1Y + rB * Math.Cos(lathetaA), dep1z + fasqrt3 + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))

                ' Edges at -60 degrees use (A0/2, 0, -fasqrt3). For A0 = 2, l = (-2, y, 0) ends at
                ' (-1, y, -1.732), which is g; likewise f reaches a, j reaches i and d reaches c.
                ' Together with the X edges these cover all twelve hexagon edges.
                h1 = A0

                dep1x = l.X
                dep1Y = l.Y
                dep1z = l.Z
                pa1 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaA), dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaB), dep1z + rA * Math.Sin(lathetaB))
                pa3 = New Point3D(dep1x + h1 / 2, dep1Y + rB * Math.Cos(lathetaB), dep1z - fasqrt3 + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + h1 / 2, dep1Y + rB * Math.Cos(lathetaA), dep1z - fasqrt3 + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))

                dep1x = f.X
                dep1Y = f.Y
                dep1z = f.Z
                pa1 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaA), dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaB), dep1z + rA * Math.Sin(lathetaB))
                pa3 = New Point3D(dep1x + h1 / 2, dep1Y + rB * Math.Cos(lathetaB), dep1z - fasqrt3 + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + h1 / 2, dep1Y + rB * Math.Cos(lathetaA), dep1z - fasqrt3 + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))

                dep1x = j.X
                dep1Y = j.Y
                dep1z = j.Z
                pa1 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaA), dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaB), dep1z + rA * Math.Sin(lathetaB))
                pa3 = New Point3D(dep1x + h1 / 2, dep1Y + rB * Math.Cos(lathetaB), dep1z - fasqrt3 + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + h1 / 2, dep1Y + rB * Math.Cos(lathetaA), dep1z - fasqrt3 + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))

                dep1x = d.X
                dep1Y = d.Y
                dep1z = d.Z
                pa1 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaA), dep1z + rA * Math.Sin(lathetaA))
                pa2 = New Point3D(dep1x, dep1Y + rA * Math.Cos(lathetaB), dep1z + rA * Math.Sin(lathetaB))
                pa3 = New Point3D(dep1x + h1 / 2, dep1Y + rB * Math.Cos(lathetaB), dep1z - fasqrt3 + rB * Math.Sin(lathetaB))
                pa4 = New Point3D(dep1x + h1 / 2, dep1Y + rB * Math.Cos(lathetaA), dep1z - fasqrt3 + rB * Math.Sin(lathetaA))

                cube.Children.Add(CreateTriangleModel(pa1, pa2, pa3, couleurarrete))
                cube.Children.Add(CreateTriangleModel(pa3, pa4, pa1, couleurarrete))


            Next theta

        End If

        ' A new rotation of angle 0 about Z starts the prism unrotated. These objects are the
        ' shared state that cellanimation, change_Orientation and change_Orientation_old later
        ' modify in place.
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        ' Assigning the transform to the group rotates every triangle added above, faces and tubes
        ' alike, as one body.
        cube.Transform = myRotateTransform3D

    End Sub

    ''' <summary>
    ''' Rotates the prism by omega about a given axis by updating the shared AxisAngleRotation3D. It
    ''' does nothing until init_hexa has created that object.
    ''' </summary>
    Public Sub cellanimation(axe3Dx As Single, axe3Dy As Single, axe3Dz As Single, omega As Single, rouge3D As Integer, vert3D As Integer, bleu3D As Integer)

        If IsNothing(myAxisAngleRotation3d) = False Then
            Dim axe3D As System.Windows.Media.Media3D.Vector3D
            ' The axis components are rotated one place before use: the first argument goes into
            ' Z, the second into X and the third into Y.
            axe3D.Z = axe3Dx
            axe3D.X = axe3Dy
            axe3D.Y = axe3Dz
            myAxisAngleRotation3d.Axis = axe3D
            ' WPF's AxisAngleRotation3D.Angle is in degrees, so omega must be given in degrees.
            myAxisAngleRotation3d.Angle = omega 'axeAngle
            myRotateTransform3D.Rotation = myAxisAngleRotation3d
        End If

    End Sub






    ''' <summary>
    ''' Creates the perspective camera and a white directional light, positions both through
    ''' change_Position, and attaches the light to both model groups.
    ''' </summary>
    Private Sub init_camera_light()

        myPCamera = New PerspectiveCamera
        myDirectionalLight = New DirectionalLight
        myDirectionalLight.Color = Media.Colors.White
        ' Both objects exist by this point, so change_Position's null checks pass and the camera
        ' and the light each receive the initial position and direction.
        change_Position()

        ' Wide 80-degree field of view for the perspective camera.
        myPCamera.FieldOfView = 80

        ' Set the Camera Object as the place where the 3D World will be seen
        myViewport3D.Camera = myPCamera
        ' The same light object is added to both tole and cube.
        tole.Children.Add(myDirectionalLight)
        cube.Children.Add(myDirectionalLight)

    End Sub

    ''' <summary>
    ''' Places the camera on a sphere around the origin, using the zoom slider for the radius and
    ''' the Alpha and Theta sliders for the angles, and points both the camera and the light at the
    ''' centre.
    ''' </summary>
    Public Sub change_Position()

        Dim pPos As Point3D
        pPos = New Point3D
        ' The radius is 10 + (110 - Zoom) * 0.2, so raising Zoom moves the camera closer. Zoom =
        ' 60 gives 10 + 50 * 0.2 = 20; with Alpha and Theta at 0 the camera sits at (20, 0, 0).
        ' Alpha lifts the camera out of the X-Z plane towards Y, and Theta turns it around the Y
        ' axis.
        pPos.X = (10 + (110 - TrB_Zoom.Value) * 20 / 100) * Math.Cos(TrB_Alpha.Value * rad) * Math.Cos(TrB_Theta.Value * rad)
        pPos.Y = (10 + (110 - TrB_Zoom.Value) * 20 / 100) * Math.Sin(TrB_Alpha.Value * rad)
        pPos.Z = (10 + (110 - TrB_Zoom.Value) * 20 / 100) * Math.Cos(TrB_Alpha.Value * rad) * Math.Sin(TrB_Theta.Value * rad)

        ' Each target is checked separately, so this method can run before init_camera_light; it
        ' then only computes the position.
        If Not IsNothing(myPCamera) Then
            myPCamera.Position = pPos
            ' Looking along minus the position vector always aims the camera at the origin, where
            ' the prism is centred.
            myPCamera.LookDirection = New Point3D(-pPos.X, -pPos.Y, -pPos.Z)
        End If

        If Not IsNothing(myDirectionalLight) Then
            ' The light shines along the same direction as the camera looks, so the faces turned
            ' towards the viewer are the ones lit.
            myDirectionalLight.Direction = New Point3D(-pPos.X, -pPos.Y, -pPos.Z)
        End If


    End Sub


    ''' <summary>
    ''' Sets the prism's orientation from three Euler angles in radians and updates the colour field
    ''' lacouleur. The rotation is converted to axis-angle form and the transform is shared by cube
    ''' and arrete1.
    ''' </summary>
    Public Sub change_Orientation(Phi1 As Single, Phi0 As Single, Phi2 As Single, laphase As Structure_Phase, lacoul As System.Drawing.Color)

        If IsNothing(myAxisAngleRotation3d) = False Then

            ' Only these two combo entries change lacouleur; any other selection keeps the
            ' previous colour.
            Select Case ComboBoxColoringProj.SelectedItem
                Case "Custom Color..."
                    lacouleur = System.Windows.Media.Color.FromArgb(ColorDialog1.Color.A, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
                Case "Current Map"
                    lacouleur = System.Windows.Media.Color.FromArgb(lacoul.A, lacoul.R, lacoul.G, lacoul.B)
            End Select


            ' The Euler angles are copied into the shared fields fi1, fi0 and fi2 before
            ' sequenceplot runs.
            fi1 = Phi1
            fi0 = Phi0
            fi2 = Phi2

            If laphase.SystemCrist = "Hexagonal" Then

                If EBSD_Interface.RB_x_in_a.Checked = True Then
                    fi1 = Phi1
                    fi0 = Phi0
                    fi2 = Phi2
                Else
                    fi1 = Phi1
                    fi0 = Phi0
                    ' For a Hexagonal phase with the x-in-a option unticked, the last Euler angle
                    ' is turned by pi/6 (30 degrees). This value is also what sequenceplot and the
                    ' axis-angle conversion receive.
                    fi2 = Phi2 + Math.PI / 6.0
                End If
            End If

            sequenceplot()
            Dim resangleaxe(3) As Single
            ' The returned array holds the axis components at indices 0 to 2 and the rotation
            ' angle at index 3. The array created on the line above is discarded in its place.
            resangleaxe = Euler_to_angle_axis(fi1, fi0, fi2)
            Dim axe3D As System.Windows.Media.Media3D.Vector3D
            axe3D.X = resangleaxe(0)
            axe3D.Y = resangleaxe(1)

            axe3D.Z = resangleaxe(2)

            ' The existing rotation object is updated in place, so the transform created in
            ' init_hexa stays in use.
            myAxisAngleRotation3d.Axis = axe3D
            myAxisAngleRotation3d.Angle = resangleaxe(3) 'axeAngle
            myRotateTransform3D.Rotation = myAxisAngleRotation3d
            cube.Transform = myRotateTransform3D
            ' Sharing one transform keeps arrete1 rotating together with the prism.
            arrete1.Transform = myRotateTransform3D
        End If

    End Sub

    ''' <summary>
    ''' Does the same as change_Orientation. It also stores the six lattice parameters and the
    ''' symmetry string into form fields, and it takes the hexagonal branch from the llasymdview
    ''' string instead of a Structure_Phase.
    ''' </summary>
    Public Sub change_Orientation_old(Phi1 As Single, Phi0 As Single, Phi2 As Single, rouge As Integer, vert As Integer, bleu As Integer, llat_a As Single, llat_b As Single, llat_c As Single, llat_al As Single, llat_be As Single, llat_ga As Single, llasymdview As String, lacoul As System.Drawing.Color)

        If IsNothing(myAxisAngleRotation3d) = False Then
            ' These fields are overwritten only when the rotation objects exist; otherwise the
            ' whole call does nothing.
            lat_a = llat_a
            lat_b = llat_b
            lat_c = llat_c
            lat_al = llat_al
            lat_be = llat_be
            lat_ga = llat_ga
            lasymdview = llasymdview

            Select Case ComboBoxColoringProj.SelectedItem
                Case "Custom Color..."
                    lacouleur = System.Windows.Media.Color.FromArgb(ColorDialog1.Color.A, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
                Case "Current Map"
                    lacouleur = System.Windows.Media.Color.FromArgb(lacoul.A, lacoul.R, lacoul.G, lacoul.B)
            End Select


            fi1 = Phi1
            fi0 = Phi0
            fi2 = Phi2

            ' The string must be exactly "Hexagonal" for the 30-degree shift of the last Euler
            ' angle to be applied.
            If llasymdview = "Hexagonal" Then
                If EBSD_Interface.RB_x_in_a.Checked = True Then
                    fi1 = Phi1
                    fi0 = Phi0
                    fi2 = Phi2
                Else
                    fi1 = Phi1
                    fi0 = Phi0
                    fi2 = Phi2 + Math.PI / 6.0
                End If
            End If

            sequenceplot()
            Dim resangleaxe(3) As Single
            resangleaxe = Euler_to_angle_axis(fi1, fi0, fi2)
            Dim axe3D As System.Windows.Media.Media3D.Vector3D
            axe3D.X = resangleaxe(0)
            axe3D.Y = resangleaxe(1)

            axe3D.Z = resangleaxe(2)

            myAxisAngleRotation3d.Axis = axe3D
            myAxisAngleRotation3d.Angle = resangleaxe(3) 'axeAngle
            myRotateTransform3D.Rotation = myAxisAngleRotation3d
            cube.Transform = myRotateTransform3D
            arrete1.Transform = myRotateTransform3D
        End If

    End Sub


End Class
