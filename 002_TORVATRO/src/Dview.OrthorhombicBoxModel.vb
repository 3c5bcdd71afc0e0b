' Builds a 3D model of an axis-aligned box centred on the origin and adds it to the form's cube
' group. The edge lengths are a0 along X, b0 along Y and c0 along Z. Two checkboxes choose what is
' drawn: filled faces, thick coloured tubes along the twelve edges, or, when neither is ticked,
' the older edge drawing in init_ortho_old. Each call then attaches a fresh rotation about Z to
' cube so that other code can spin it by changing myAxisAngleRotation3d.Angle.
Imports System.Math
Imports System.Windows.Media.Media3D
Partial Public Class Dview
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' on calcule les sommets du parallelepipède dont 'lavirtualbox' est l'image (centré à l'origine(0,0,0) et dont les arrete sont alligés avec les axes des cordonnées)
    ''' </summary>
    ''' <param name="a0">Long de l'arrête 1 </param>
    ''' <param name="b0">Long de l'arrête 2</param>
    ''' <param name="c0">Long de l'arrête 3</param>
    ''' <param name="couleur">couleur du parallelepipède</param>
    ''' <remarks></remarks>
    Public Sub init_ortho(a0 As Single, b0 As Single, c0 As Single, couleur As Windows.Media.Color)

        ' Corners P1 to P4 lie on the y = -b0/2 side and P5 to P8 on the y = +b0/2 side, with the
        ' same X/Z pattern on both. For example, a0=4, b0=2, c0=6 gives P1=(-2,-1,-3), P3=(2,-1,3)
        ' and P7=(2,1,3).
        Dim P1, P2, P3, P4, P5, P6, P7, P8 As Point3D
        'on place le parallelepipède dans le centre de TORVATRO
        P1 = New Point3D(-a0 / 2, -b0 / 2, -c0 / 2)
        P2 = New Point3D(a0 / 2, -b0 / 2, -c0 / 2)
        P3 = New Point3D(a0 / 2, -b0 / 2, c0 / 2)
        P4 = New Point3D(-a0 / 2, -b0 / 2, c0 / 2)
        P5 = New Point3D(-a0 / 2, b0 / 2, -c0 / 2)
        P6 = New Point3D(a0 / 2, b0 / 2, -c0 / 2)
        P7 = New Point3D(a0 / 2, b0 / 2, c0 / 2)
        P8 = New Point3D(-a0 / 2, b0 / 2, c0 / 2)

        ' With both boxes unticked, the whole drawing is delegated to init_ortho_old, which
        ' receives the couleur parameter. The rotation set up at the end of this method is still
        ' applied afterwards.
        If CB_showface.Checked = False And CB_showarrete.Checked = False Then  'si l'utilisatuer decoche 'show face", on affiche juste les arrete(comme avant la modif)
            init_ortho_old(a0, b0, c0, couleur)
        End If
        ' Each face is two triangles sharing a diagonal, giving 12 triangles for the 6 faces. The
        ' vertex order makes every triangle's normal point out of the box. For example, P4→P3→P7
        ' gives (a0,0,0)×(a0,b0,0), which points along +Z. All faces use the form-level lacouleur.
        If CB_showface.Checked = True Then
            ' on ajouteles faces 
            cube.Children.Add(CreateTriangleModel(P4, P3, P7, lacouleur))
            cube.Children.Add(CreateTriangleModel(P4, P7, P8, lacouleur))
            ' This pair covers the x = +a0/2 face. The following pairs cover z = -c0/2, x = -a0/2,
            ' y = +b0/2 and y = -b0/2 in turn.
            cube.Children.Add(CreateTriangleModel(P3, P2, P6, lacouleur))
            cube.Children.Add(CreateTriangleModel(P3, P6, P7, lacouleur))
            cube.Children.Add(CreateTriangleModel(P2, P1, P5, lacouleur))
            cube.Children.Add(CreateTriangleModel(P2, P5, P6, lacouleur))
            cube.Children.Add(CreateTriangleModel(P1, P4, P8, lacouleur))
            cube.Children.Add(CreateTriangleModel(P1, P8, P5, lacouleur))
            cube.Children.Add(CreateTriangleModel(P8, P7, P6, lacouleur))
            cube.Children.Add(CreateTriangleModel(P8, P6, P5, lacouleur))
            cube.Children.Add(CreateTriangleModel(P3, P4, P1, lacouleur))
            cube.Children.Add(CreateTriangleModel(P3, P1, P2, lacouleur))
        End If

        ' Each edge is drawn as a tube: a circle swept along the edge, built one angular slice at
        ' a time. The colour marks the axis the edge runs along: GreenYellow for X, Red for Z and
        ' DodgerBlue for Y. The triangles go straight into cube, not into the local mesh group.
        If CB_showarrete.Checked = True Then

            Dim rayonplus As Single
            Dim mesh As New Model3DGroup
            Dim monmesh As MeshGeometry3D
            Dim maMaterial As DiffuseMaterial
            Dim maCouleur As Windows.Media.Color

            Dim right, left As Single 'arrete 1
            Dim up, down As Single    'arrete 2
            Dim Front, back As Single 'arrete 3
            Dim ordo As Single
            Dim nbrdivision As Integer
            Dim X, Y, Z As Single
            Dim X_, Y_, Z_ As Double
            Dim theta, lastheta As Single

            'on calcul le rayon nominal de la forme a dessiner
            rayonplus = c0 / 24

            maCouleur = Windows.Media.Color.FromArgb(255, 42, 76, 110)

            nbrdivision = 15

            X = P8.X
            Y = P8.Y
            Z = P8.Z

            ' The start radius (left) and end radius (right) are equal, so every tube is a
            ' straight cylinder of radius 0.2, whatever the box size. Making them differ would
            ' turn each tube into a cone.
            right = 0.2
            left = 0.2
            Front = a0
            ordo = 0

            Dim P1_, P2_, P3_, P4_ As Point3D

            'creation de l'arrete 1
            For thetadouble = 0 To 360 Step nbrdivision
                ' The loop runs thetadouble = 0, 15, …, 360, which is 25 slices. Each slice spans
                ' thetadouble to thetadouble+15, scaled by the form field rad before going to Cos
                ' and Sin. One pass adds one slice to all twelve tubes.
                theta = thetadouble * rad
                lastheta = (thetadouble + nbrdivision) * rad
                maCouleur = Windows.Media.Color.FromArgb(255, Windows.Media.Colors.GreenYellow.R, Windows.Media.Colors.GreenYellow.G, Windows.Media.Colors.GreenYellow.B)
                ' Front is the tube length, here |P1.X - P2.X| = a0. The four X edges start at the
                ' corners with x = -a0/2 (P1, P5, P4, P8) and extend by Front towards +X.
                Front = Abs(P1.X - P2.X)
                'note la matrice de rotation autour de l'axe z 
                '       [cos(Pi/2) -sin(pi/2)]
                'R(Pi/2) = [sin(Pi/2)  cos(pi/2)]
                'donc la nouvelle coordonnée du point (x,y) après rotation 

                X = P1.X
                Y = P1.Y
                Z = P1.Z

                ' P1_ and P2_ sit on the circle around the start corner in the Y-Z plane. P3_ and
                ' P4_ are the same angles shifted by Front along X. Together the four points form
                ' one rectangular strip of the tube wall.
                P1_ = New Point3D(X, Y + left * Cos(theta), Z + left * Sin(theta))
                P2_ = New Point3D(X, Y + left * Cos(lastheta), Z + left * Sin(lastheta))
                P3_ = New Point3D(X + Front, Y + right * Cos(lastheta), Z + right * Sin(lastheta))
                P4_ = New Point3D(X + Front, Y + right * Cos(theta), Z + right * Sin(theta))

                ' The strip is split along its P1_–P3_ diagonal into two triangles. That gives 24
                ' triangles per pass and 600 in total for the edges.
                cube.Children.Add(CreateTriangleModel(P1_, P2_, P3_, maCouleur))
                cube.Children.Add(CreateTriangleModel(P3_, P4_, P1_, maCouleur))

                'creation de l'arretes2 (idem que arrete1)

                X = P5.X
                ' P5 = (-a0/2, +b0/2, -c0/2), so this tube follows the X edge at y = +b0/2, z =
                ' -c0/2.
                Y = P5.Y
                Z = P5.Z

                P1_ = New Point3D(X, Y + left * Cos(theta), Z + left * Sin(theta))
                P2_ = New Point3D(X, Y + left * Cos(lastheta), Z + left * Sin(lastheta))
                P3_ = New Point3D(X + Front, Y + right * Cos(lastheta), Z + right * Sin(lastheta))
                P4_ = New Point3D(X + Front, Y + right * Cos(theta), Z + right * Sin(theta))

                cube.Children.Add(CreateTriangleModel(P1_, P2_, P3_, maCouleur))
                cube.Children.Add(CreateTriangleModel(P3_, P4_, P1_, maCouleur))

                'creation de l'arrete 3
                X = P4.X
                Y = P4.Y
                Z = P4.Z

                P1_ = New Point3D(X, Y + left * Cos(theta), Z + left * Sin(theta))
                P2_ = New Point3D(X, Y + left * Cos(lastheta), Z + left * Sin(lastheta))
                P3_ = New Point3D(X + Front, Y + right * Cos(lastheta), Z + right * Sin(lastheta))
                P4_ = New Point3D(X + Front, Y + right * Cos(theta), Z + right * Sin(theta))

                cube.Children.Add(CreateTriangleModel(P1_, P2_, P3_, maCouleur))
                cube.Children.Add(CreateTriangleModel(P3_, P4_, P1_, maCouleur))

                'creation de l'arrete 4

                X = P8.X
                Y = P8.Y
                Z = P8.Z

                P1_ = New Point3D(X, Y + left * Cos(theta), Z + left * Sin(theta))
                P2_ = New Point3D(X, Y + left * Cos(lastheta), Z + left * Sin(lastheta))
                P3_ = New Point3D(X + Front, Y + right * Cos(lastheta), Z + right * Sin(lastheta))
                P4_ = New Point3D(X + Front, Y + right * Cos(theta), Z + right * Sin(theta))

                cube.Children.Add(CreateTriangleModel(P1_, P2_, P3_, maCouleur))
                cube.Children.Add(CreateTriangleModel(P3_, P4_, P1_, maCouleur))


                'creation de l'arrete 5

                maCouleur = Windows.Media.Color.FromArgb(255, Windows.Media.Colors.Red.R, Windows.Media.Colors.Red.G, Windows.Media.Colors.Red.B)

                ' The Z edges have length |P2.Z - P3.Z| = c0. They start at the z = -c0/2 corners
                ' P1, P5, P6 and P2. Their circles lie in the X-Y plane, and the end ring is
                ' shifted by Front along Z.
                Front = Abs(P2.Z - P3.Z)

                X = P1.X
                Y = P1.Y
                Z = P1.Z

                P1_ = New Point3D(X + left * Cos(theta), Y + left * Sin(theta), Z)
                P2_ = New Point3D(X + left * Cos(lastheta), Y + left * Sin(lastheta), Z)
                P3_ = New Point3D(X + right * Cos(lastheta), Y + right * Sin(lastheta), Z + Front)
                P4_ = New Point3D(X + right * Cos(theta), Y + right * Sin(theta), Z + Front)

                cube.Children.Add(CreateTriangleModel(P1_, P2_, P3_, maCouleur))
                cube.Children.Add(CreateTriangleModel(P3_, P4_, P1_, maCouleur))

                'creation de l'arrètes 6

                X = P5.X
                Y = P5.Y
                Z = P5.Z

                P1_ = New Point3D(X + left * Cos(theta), Y + left * Sin(theta), Z)
                P2_ = New Point3D(X + left * Cos(lastheta), Y + left * Sin(lastheta), Z)
                P3_ = New Point3D(X + right * Cos(lastheta), Y + right * Sin(lastheta), Z + Front)
                P4_ = New Point3D(X + right * Cos(theta), Y + right * Sin(theta), Z + Front)

                cube.Children.Add(CreateTriangleModel(P1_, P2_, P3_, maCouleur))
                cube.Children.Add(CreateTriangleModel(P3_, P4_, P1_, maCouleur))

                'arrete 7

                X = P6.X
                Y = P6.Y
                Z = P6.Z

                P1_ = New Point3D(X + left * Cos(theta), Y + left * Sin(theta), Z)
                P2_ = New Point3D(X + left * Cos(lastheta), Y + left * Sin(lastheta), Z)
                P3_ = New Point3D(X + right * Cos(lastheta), Y + right * Sin(lastheta), Z + Front)
                P4_ = New Point3D(X + right * Cos(theta), Y + right * Sin(theta), Z + Front)

                cube.Children.Add(CreateTriangleModel(P1_, P2_, P3_, maCouleur))
                cube.Children.Add(CreateTriangleModel(P3_, P4_, P1_, maCouleur))

                'arrete 8
                X = P2.X
                Y = P2.Y
                Z = P2.Z

                P1_ = New Point3D(X + left * Cos(theta), Y + left * Sin(theta), Z)
                P2_ = New Point3D(X + left * Cos(lastheta), Y + left * Sin(lastheta), Z)
                P3_ = New Point3D(X + right * Cos(lastheta), Y + right * Sin(lastheta), Z + Front)
                P4_ = New Point3D(X + right * Cos(theta), Y + right * Sin(theta), Z + Front)

                cube.Children.Add(CreateTriangleModel(P1_, P2_, P3_, maCouleur))
                cube.Children.Add(CreateTriangleModel(P3_, P4_, P1_, maCouleur))

                'arrete 9

                maCouleur = Windows.Media.Color.FromArgb(255, Windows.Media.Colors.DodgerBlue.R, Windows.Media.Colors.DodgerBlue.G, Windows.Media.Colors.DodgerBlue.B)
                ' The Y edges have length |P4.Y - P5.Y| = b0. They start at the y = -b0/2 corners
                ' P1, P2, P3 and P4. Their circles lie in the X-Z plane, and the end ring is
                ' shifted by Front along Y.
                Front = Abs(P4.Y - P5.Y)

                X = P1.X
                Y = P1.Y
                Z = P1.Z

                P1_ = New Point3D(X + left * Cos(theta), Y, Z + left * Sin(theta))
                P2_ = New Point3D(X + left * Cos(lastheta), Y, Z + left * Sin(lastheta))
                P3_ = New Point3D(X + right * Cos(lastheta), Y + Front, Z + right * Sin(lastheta))
                P4_ = New Point3D(X + right * Cos(theta), Y + Front, Z + right * Sin(theta))

                cube.Children.Add(CreateTriangleModel(P1_, P2_, P3_, maCouleur))
                cube.Children.Add(CreateTriangleModel(P3_, P4_, P1_, maCouleur))

                'arrete 10

                X = P2.X
                Y = P2.Y
                Z = P2.Z

                P1_ = New Point3D(X + left * Cos(theta), Y, Z + left * Sin(theta))
                P2_ = New Point3D(X + left * Cos(lastheta), Y, Z + left * Sin(lastheta))
                P3_ = New Point3D(X + right * Cos(lastheta), Y + Front, Z + right * Sin(lastheta))
                P4_ = New Point3D(X + right * Cos(theta), Y + Front, Z + right * Sin(theta))

                cube.Children.Add(CreateTriangleModel(P1_, P2_, P3_, maCouleur))
                cube.Children.Add(CreateTriangleModel(P3_, P4_, P1_, maCouleur))


                'arrete 11

                X = P3.X
                Y = P3.Y
                Z = P3.Z

                P1_ = New Point3D(X + left * Cos(theta), Y, Z + left * Sin(theta))
                P2_ = New Point3D(X + left * Cos(lastheta), Y, Z + left * Sin(lastheta))
                P3_ = New Point3D(X + right * Cos(lastheta), Y + Front, Z + right * Sin(lastheta))
                P4_ = New Point3D(X + right * Cos(theta), Y + Front, Z + right * Sin(theta))

                cube.Children.Add(CreateTriangleModel(P1_, P2_, P3_, maCouleur))
                cube.Children.Add(CreateTriangleModel(P3_, P4_, P1_, maCouleur))

                'arrete 12

                X = P4.X
                Y = P4.Y
                Z = P4.Z

                P1_ = New Point3D(X + left * Cos(theta), Y, Z + left * Sin(theta))
                P2_ = New Point3D(X + left * Cos(lastheta), Y, Z + left * Sin(lastheta))
                P3_ = New Point3D(X + right * Cos(lastheta), Y + Front, Z + right * Sin(lastheta))
                P4_ = New Point3D(X + right * Cos(theta), Y + Front, Z + right * Sin(theta))

                cube.Children.Add(CreateTriangleModel(P1_, P2_, P3_, maCouleur))
                cube.Children.Add(CreateTriangleModel(P3_, P4_, P1_, maCouleur))
            Next

        End If


        ' The rotation objects are kept in form fields so other code can reach the angle later.
        ' Angle 0 leaves the model unchanged. Assigning cube.Transform replaces any transform the
        ' group had before. Nothing here removes earlier children from cube.
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D() 'on défini un Axissangle pour pouvoir le faire tourner
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1) 'on dis quel est l'axe d'Axissangle
        myAxisAngleRotation3d.Angle = 0 'on dis que le début de l'angle vaut 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d 'on donne l'Axissangle au rotatetransform3D
        cube.Transform = myRotateTransform3D 'on donne l'Axissangle a notre cube.



    End Sub
End Class
