' Builds a WPF 3D model of a regular hexagonal prism with side A0 and height C0 by appending
' triangles to the module-level cube group. init_hexa computes the twelve corner points and copies
' them into the module-level PP array. Depending on two checkboxes on the EDUCATION_Miller_indices
' form, it then adds filled faces, tube-shaped edges made of thin triangle strips, or both. The
' horizontal edge tubes are built in a local frame along +x and placed with 4×4 homogeneous
' matrices through Produit_Matrice_Vecteur, which returns the first three components of the
' product. Finally the group gets a z-axis rotation transform at angle 0, held in module fields.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Partial Public Module EDUCATION_Miller_indices_3D


    ' Cube
    Private Structure groupatom
        Public nb_atom As Integer
        Public wyckoff_multi As Integer
        Public wyckoff_letter As String
        Public position() As vecteur
        Public occupancy() As Single
        Public symbol() As String
        ''' <summary>
        ''' This color is System.Drawing.Color, not the System.Windows.Media.Color that init_hexa
        ''' takes, so values passed between the two need converting.
        ''' </summary>
        Public couleur() As System.Drawing.Color
    End Structure

    ''' <summary>
    ''' The prism is centred on the origin with its height along z; couleur colors only the filled
    ''' faces, while the edge tubes use fixed colors. Nothing here clears cube, so each call appends
    ''' to whatever the group already holds.
    ''' </summary>
    Public Sub init_hexa(ByVal A0 As Single, ByVal C0 As Single, couleur As System.Windows.Media.Color)
        Dim PA, PB, PC, PD, PE, PF As Point3D
        Dim PAp, PBp, PCp, PDp, PEp, PFp As Point3D
        Dim X, Y As Single
        Dim RacinedeTrois As Single
        ' Distance from the centre to the two hexagon sides parallel to x, i.e. the y extent of a
        ' regular hexagon of side A0. For A0 = 2 it is about 1.732: A(-1,-1.732) to B(1,-1.732) is
        ' 2, and B to C(2,0) is sqrt(1 + 3) = 2.
        RacinedeTrois = Math.Sqrt(3) * A0 / 2
        X = A0 / 2
        Y = C0 / 2

        PA = New Point3D(-X, -C0 / 2, -RacinedeTrois)
        PB = New Point3D(X, -C0 / 2, -RacinedeTrois)
        PC = New Point3D(A0, -C0 / 2, 0)
        PD = New Point3D(X, -C0 / 2, RacinedeTrois)
        PE = New Point3D(-X, -C0 / 2, RacinedeTrois)
        PF = New Point3D(-A0, -C0 / 2, 0)

        PAp = New Point3D(-X, C0 / 2, -RacinedeTrois)
        PBp = New Point3D(X, C0 / 2, -RacinedeTrois)
        PCp = New Point3D(A0, C0 / 2, 0)
        PDp = New Point3D(X, C0 / 2, RacinedeTrois)
        PEp = New Point3D(-X, C0 / 2, RacinedeTrois)
        PFp = New Point3D(-A0, C0 / 2, 0)


        ' Bottom hexagon at z = -C0/2. A and B lie on the y = -RacinedeTrois side, C and F on the
        ' x axis at ±A0, and D and E on the y = +RacinedeTrois side. Going A, B, C, D, E, F walks
        ' the ring counterclockwise seen from +z, with every side of length A0.
        PA = New Point3D(-X, -RacinedeTrois, -C0 / 2)
        PB = New Point3D(X, -RacinedeTrois, -C0 / 2)
        PC = New Point3D(A0, 0, -C0 / 2)
        PD = New Point3D(X, RacinedeTrois, -C0 / 2)
        PE = New Point3D(-X, RacinedeTrois, -C0 / 2)
        PF = New Point3D(-A0, 0, -C0 / 2)


        ' Top hexagon: same x and y, raised to z = +C0/2, so each primed point sits straight above
        ' its unprimed one.
        PAp = New Point3D(-X, -RacinedeTrois, C0 / 2)
        PBp = New Point3D(X, -RacinedeTrois, C0 / 2)
        PCp = New Point3D(A0, 0, C0 / 2)
        PDp = New Point3D(X, RacinedeTrois, C0 / 2)
        PEp = New Point3D(-X, RacinedeTrois, C0 / 2)
        PFp = New Point3D(-A0, 0, C0 / 2)


        ' PP receives the corners component by component: indices 0 to 5 hold A to F of the bottom
        ' ring and 6 to 11 the matching top corners, so PP(i + 6) is directly above PP(i) and PP
        ' needs at least twelve elements.
        PP(0).X = PA.X
        PP(0).Y = PA.Y
        PP(0).Z = PA.Z

        PP(1).X = PB.X
        PP(1).Y = PB.Y
        PP(1).Z = PB.Z

        PP(2).X = PC.X
        PP(2).Y = PC.Y
        PP(2).Z = PC.Z

        PP(3).X = PD.X
        PP(3).Y = PD.Y
        PP(3).Z = PD.Z

        PP(4).X = PE.X
        PP(4).Y = PE.Y
        PP(4).Z = PE.Z

        PP(5).X = PF.X
        PP(5).Y = PF.Y
        PP(5).Z = PF.Z

        'Upper part
        PP(6).X = PAp.X
        PP(6).Y = PAp.Y
        PP(6).Z = PAp.Z

        PP(7).X = PBp.X
        PP(7).Y = PBp.Y
        PP(7).Z = PBp.Z

        PP(8).X = PCp.X
        PP(8).Y = PCp.Y
        PP(8).Z = PCp.Z

        PP(9).X = PDp.X
        PP(9).Y = PDp.Y
        PP(9).Z = PDp.Z

        PP(10).X = PEp.X
        PP(10).Y = PEp.Y
        PP(10).Z = PEp.Z

        PP(11).X = PFp.X
        PP(11).Y = PFp.Y
        PP(11).Z = PFp.Z

        'Les six faces à partir de 6 triangles
        If EDUCATION_Miller_indices.CB_showface.Checked = True Then

            If 1 Then
                ' Each side face is the quad between a bottom side and the top side above it,
                ' split along one diagonal into two triangles listed in the same order around the
                ' quad (here E, D, D', E').
                cube.Children.Add(CreateTriangleModel(PE, PD, PDp, couleur))
                cube.Children.Add(CreateTriangleModel(PE, PDp, PEp, couleur))

                cube.Children.Add(CreateTriangleModel(PD, PC, PCp, couleur))
                cube.Children.Add(CreateTriangleModel(PD, PCp, PDp, couleur))

                cube.Children.Add(CreateTriangleModel(PC, PB, PBp, couleur))
                cube.Children.Add(CreateTriangleModel(PC, PBp, PCp, couleur))

                cube.Children.Add(CreateTriangleModel(PB, PA, PAp, couleur))
                cube.Children.Add(CreateTriangleModel(PB, PAp, PBp, couleur))

                cube.Children.Add(CreateTriangleModel(PA, PF, PFp, couleur))
                cube.Children.Add(CreateTriangleModel(PA, PFp, PAp, couleur))

                cube.Children.Add(CreateTriangleModel(PF, PE, PEp, couleur))
                cube.Children.Add(CreateTriangleModel(PF, PEp, PFp, couleur))

                ' Bottom cap as a four-triangle fan: three triangles from A cover the pentagon
                ' A-B-D-E-F, and B-D-C fills the remaining corner. With the twelve side triangles
                ' and the top cap, the faces come to 20 triangles.
                cube.Children.Add(CreateTriangleModel(PA, PF, PE, couleur))
                cube.Children.Add(CreateTriangleModel(PA, PE, PD, couleur))
                cube.Children.Add(CreateTriangleModel(PA, PD, PB, couleur))

                cube.Children.Add(CreateTriangleModel(PB, PD, PC, couleur))


                ' Top cap repeats the same fan on the primed points, in the same vertex order as
                ' the bottom.
                cube.Children.Add(CreateTriangleModel(PAp, PFp, PEp, couleur))
                cube.Children.Add(CreateTriangleModel(PAp, PEp, PDp, couleur))
                cube.Children.Add(CreateTriangleModel(PAp, PDp, PBp, couleur))
                cube.Children.Add(CreateTriangleModel(PBp, PDp, PCp, couleur))

            End If


        End If

        ' Edges are drawn as tubes. Each pass of the loop below adds one angular slice of every
        ' tube, two triangles per tube, for 6 vertical and 12 horizontal tubes.
        If EDUCATION_Miller_indices.CB_showarrete.Checked = True Then


            Dim Hexaarrete As Model3DGroup = New Model3DGroup()
            Dim thecolor As System.Windows.Media.Color = New System.Windows.Media.Color()

            thecolor = System.Windows.Media.Color.FromArgb(255, 42, 76, 110)

            Dim angleTheta As Single
            Dim angleTheta1 As Single

            Dim Nbtheta As Integer

            Dim X0, Y0, Z0 As Single

            Dim Rayontige As Single
            Dim LongueurArrete As Single
            Dim RayonCylindre As Single

            Dim PA1, PB1, PBB, PAA As Point3D
            Dim Pa11, Pb11, Pbb1, Paa1 As Point3D

            ' Angular width of each slice in the units of the loop counter; with 15, the loop 0 To
            ' 360 runs 25 times.
            Nbtheta = 15  'nombre de tranche 

            '' rayon de surface revolution
            X0 = PBp.X
            Y0 = PBp.Y
            Z0 = PBp.Z

            ' Both radii come from the same numeric control, so each tube has the same radius at
            ' both ends and is a straight cylinder rather than a cone.
            Rayontige = EDUCATION_Miller_indices.NUD_Edges_Size.Value

            RayonCylindre = EDUCATION_Miller_indices.NUD_Edges_Size.Value

            LongueurArrete = A0

            ' Homogeneous points (x, y, z, 1) in a local frame where a tube runs along +x from the
            ' origin; the trailing 1 lets the fourth matrix column add a translation.
            Dim Mvr0(3) As Single
            Dim Mvr1(3) As Single

            Dim Mvrp0(3) As Single
            Dim Mvrp1(3) As Single

            Dim RacineTroisSur2 As Single
            ' sqrt(3)/2 and 1/2 are sin and cos of 60°. Each matrix below combines a rotation
            ' about z (none, +60° or -60°) with a translation to one hexagon corner, so local +x
            ' is sent along one side. R0 and R3 keep +x, going A to B and E to D. R1 turns +x to
            ' (1/2, √3/2), B to C. R2 and R4 turn it to (1/2, -√3/2), D to C and F to A. R5 turns
            ' it to (1/2, √3/2), F to E. The u matrices do the same on the top ring.
            RacineTroisSur2 = Math.Sqrt(3) / 2

            '' Matrice de base 

            '' Matrice R0 en A
            Dim R0(,) As Single =
              {{1, 0, 0, PA.X},
               {0, 1, 0, PA.Y},
               {0, 0, 1, PA.Z},
               {0, 0, 0, 1}}

            '' Matrice R1 en B 
            Dim R1(,) As Single =
              {{1 / 2, -RacineTroisSur2, 0, PB.X},
               {RacineTroisSur2, 1 / 2, 0, PB.Y},
               {0, 0, 1, PB.Z},
               {0, 0, 0, 1}}

            '' Matrice R2 en D 
            Dim R2(,) As Single =
              {{1 / 2, RacineTroisSur2, 0, PD.X},
               {-RacineTroisSur2, 1 / 2, 0, PD.Y},
               {0, 0, 1, PD.Z},
               {0, 0, 0, 1}}

            '' Matrice R3 en E 
            Dim R3(,) As Single =
              {{1, 0, 0, PE.X},
               {0, 1, 0, PE.Y},
               {0, 0, 1, PE.Z},
               {0, 0, 0, 1}}

            '' Matrice R4 en F 
            Dim R4(,) As Single =
              {{1 / 2, RacineTroisSur2, 0, PF.X},
               {-RacineTroisSur2, 1 / 2, 0, PF.Y},
               {0, 0, 1, PF.Z},
               {0, 0, 0, 1}}

            '' Matrice R5 en F 
            Dim R5(,) As Single =
              {{1 / 2, -RacineTroisSur2, 0, PF.X},
               {RacineTroisSur2, 1 / 2, 0, PF.Y},
               {0, 0, 1, PF.Z},
               {0, 0, 0, 1}}

            'En Up
            '' Matrice R0u en A'
            Dim R0u(,) As Single =
              {{1, 0, 0, PAp.X},
               {0, 1, 0, PAp.Y},
               {0, 0, 1, PAp.Z},
               {0, 0, 0, 1}}

            '' Matrice R1u en B' 
            Dim R1u(,) As Single =
              {{1 / 2, -RacineTroisSur2, 0, PBp.X},
               {RacineTroisSur2, 1 / 2, 0, PBp.Y},
               {0, 0, 1, PBp.Z},
               {0, 0, 0, 1}}

            '' Matrice R2u en D' 
            Dim R2u(,) As Single =
              {{1 / 2, RacineTroisSur2, 0, PDp.X},
               {-RacineTroisSur2, 1 / 2, 0, PDp.Y},
               {0, 0, 1, PDp.Z},
               {0, 0, 0, 1}}

            '' Matrice R3u en E' 
            Dim R3u(,) As Single =
              {{1, 0, 0, PEp.X},
               {0, 1, 0, PEp.Y},
               {0, 0, 1, PEp.Z},
               {0, 0, 0, 1}}

            '' Matrice R4u en F' 
            Dim R4u(,) As Single =
              {{1 / 2, RacineTroisSur2, 0, PFp.X},
               {-RacineTroisSur2, 1 / 2, 0, PFp.Y},
               {0, 0, 1, PFp.Z},
               {0, 0, 0, 1}}

            '' Matrice R5u en F' 
            Dim R5u(,) As Single =
              {{1 / 2, -RacineTroisSur2, 0, PFp.X},
               {RacineTroisSur2, 1 / 2, 0, PFp.Y},
               {0, 0, 1, PFp.Z},
               {0, 0, 0, 1}}

            ' angleTheta and angleTheta1 are the two ends of one slice, Nbtheta apart; rad scales
            ' the counter into the argument passed to Math.Cos and Math.Sin.
            For angle As Integer = 0 To 360 Step Nbtheta

                angleTheta = angle * rad

                angleTheta1 = (angle + Nbtheta) * rad

                ' Reset to the vertical-edge color on every pass, because later in the same pass
                ' it is switched to GreenYellow for the horizontal tubes.
                thecolor = System.Windows.Media.Color.FromArgb(255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)

                ' Set back to the full height on each pass, since the horizontal tubes further
                ' down change it to A0 + RayonCylindre/2.
                LongueurArrete = C0
                X0 = PA.X
                Y0 = PA.Y
                Z0 = PA.Z

                ' Vertical tube at A: the base points lie on a circle of radius RayonCylindre in
                ' the z = Z0 plane, and the top points on the same circle C0 higher, so the tube
                ' spans exactly from the bottom corner to the top corner above it. With radius 0.1
                ' at angle 0, PA1 = (A.x + 0.1, A.y, -C0/2).
                PA1 = New Point3D(X0 + RayonCylindre * Math.Cos(angleTheta), Y0 + RayonCylindre * Math.Sin(angleTheta),
                 Z0)
                PB1 = New Point3D(X0 + RayonCylindre * Math.Cos(angleTheta1), Y0 + RayonCylindre * Math.Sin(angleTheta1),
                 Z0)

                PBB = New Point3D(X0 + Rayontige * Math.Cos(angleTheta1), Y0 + Rayontige * Math.Sin(angleTheta1),
                  Z0 + LongueurArrete)

                PAA = New Point3D(X0 + Rayontige * Math.Cos(angleTheta), Y0 + Rayontige * Math.Sin(angleTheta),
                 Z0 + LongueurArrete)


                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(PA1,
                                                      PB1,
                                                      PBB,
                                                      thecolor))

                ' The triangles PA1-PB1-PBB and PBB-PAA-PA1 share the diagonal PA1-PBB and
                ' together fill the slice's quad.
                cube.Children.Add(CreateTriangleModel(PBB,
                                                      PAA,
                                                      PA1,
                                                      thecolor))


                ' The same slice is repeated at B, C, D, E and F; only the centre (X0, Y0, Z0)
                ' changes.
                X0 = PB.X
                Y0 = PB.Y
                Z0 = PB.Z

                PA1 = New Point3D(X0 + RayonCylindre * Math.Cos(angleTheta), Y0 + RayonCylindre * Math.Sin(angleTheta),
                 Z0)
                PB1 = New Point3D(X0 + RayonCylindre * Math.Cos(angleTheta1), Y0 + RayonCylindre * Math.Sin(angleTheta1),
                 Z0)

                PBB = New Point3D(X0 + Rayontige * Math.Cos(angleTheta1), Y0 + Rayontige * Math.Sin(angleTheta1),
                 Z0 + LongueurArrete)

                PAA = New Point3D(X0 + Rayontige * Math.Cos(angleTheta), Y0 + Rayontige * Math.Sin(angleTheta),
                 Z0 + LongueurArrete)


                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(PA1,
                                                      PB1,
                                                      PBB,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(PBB,
                                                      PAA,
                                                      PA1,
                                                      thecolor))

                X0 = PC.X
                Y0 = PC.Y
                Z0 = PC.Z

                PA1 = New Point3D(X0 + RayonCylindre * Math.Cos(angleTheta), Y0 + RayonCylindre * Math.Sin(angleTheta),
                 Z0)
                PB1 = New Point3D(X0 + RayonCylindre * Math.Cos(angleTheta1), Y0 + RayonCylindre * Math.Sin(angleTheta1),
                  Z0)

                PBB = New Point3D(X0 + Rayontige * Math.Cos(angleTheta1), Y0 + Rayontige * Math.Sin(angleTheta1),
                 Z0 + LongueurArrete)

                PAA = New Point3D(X0 + Rayontige * Math.Cos(angleTheta), Y0 + Rayontige * Math.Sin(angleTheta),
                  Z0 + LongueurArrete)


                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(PA1,
                                                      PB1,
                                                      PBB,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(PBB,
                                                      PAA,
                                                      PA1,
                                                      thecolor))

                X0 = PD.X
                Y0 = PD.Y
                Z0 = PD.Z

                PA1 = New Point3D(X0 + RayonCylindre * Math.Cos(angleTheta), Y0 + RayonCylindre * Math.Sin(angleTheta),
                  Z0)
                PB1 = New Point3D(X0 + RayonCylindre * Math.Cos(angleTheta1), Y0 + RayonCylindre * Math.Sin(angleTheta1),
                  Z0)

                PBB = New Point3D(X0 + Rayontige * Math.Cos(angleTheta1), Y0 + Rayontige * Math.Sin(angleTheta1),
                  Z0 + LongueurArrete)

                PAA = New Point3D(X0 + Rayontige * Math.Cos(angleTheta), Y0 + Rayontige * Math.Sin(angleTheta),
                 Z0 + LongueurArrete)


                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(PA1,
                                                      PB1,
                                                      PBB,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(PBB,
                                                      PAA,
                                                      PA1,
                                                      thecolor))


                X0 = PE.X
                Y0 = PE.Y
                Z0 = PE.Z

                PA1 = New Point3D(X0 + RayonCylindre * Math.Cos(angleTheta), Y0 + RayonCylindre * Math.Sin(angleTheta),
                 Z0)
                PB1 = New Point3D(X0 + RayonCylindre * Math.Cos(angleTheta1), Y0 + RayonCylindre * Math.Sin(angleTheta1),
                  Z0)

                PBB = New Point3D(X0 + Rayontige * Math.Cos(angleTheta1), Y0 + Rayontige * Math.Sin(angleTheta1),
                  Z0 + LongueurArrete)

                PAA = New Point3D(X0 + Rayontige * Math.Cos(angleTheta), Y0 + Rayontige * Math.Sin(angleTheta),
                  Z0 + LongueurArrete)


                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(PA1,
                                                      PB1,
                                                      PBB,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(PBB,
                                                      PAA,
                                                      PA1,
                                                      thecolor))

                X0 = PF.X
                Y0 = PF.Y
                Z0 = PF.Z

                PA1 = New Point3D(X0 + RayonCylindre * Math.Cos(angleTheta), Y0 + RayonCylindre * Math.Sin(angleTheta),
                  Z0)
                PB1 = New Point3D(X0 + RayonCylindre * Math.Cos(angleTheta1), Y0 + RayonCylindre * Math.Sin(angleTheta1),
                  Z0)

                PBB = New Point3D(X0 + Rayontige * Math.Cos(angleTheta1), Y0 + Rayontige * Math.Sin(angleTheta1),
                  Z0 + LongueurArrete)

                PAA = New Point3D(X0 + Rayontige * Math.Cos(angleTheta), Y0 + Rayontige * Math.Sin(angleTheta),
                  Z0 + LongueurArrete)


                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(PA1,
                                                      PB1,
                                                      PBB,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(PBB,
                                                      PAA,
                                                      PA1,
                                                      thecolor))


                ' Horizontal tubes are half a radius longer than a side, so each runs
                ' RayonCylindre/2 past the corner it reaches; for example, A0 = 2 with radius 0.1
                ' gives 2.05.
                LongueurArrete = A0 + RayonCylindre / 2

                ' Mvr0 and Mvr1 are the slice's two points on the start circle. That circle lies
                ' in the local y-z plane at x = 0, so it stays across the tube after a rotation
                ' about z.
                Mvr0(0) = 0
                Mvr0(1) = RayonCylindre * Math.Cos(angleTheta)
                Mvr0(2) = RayonCylindre * Math.Sin(angleTheta)
                Mvr0(3) = 1

                Mvr1(0) = 0
                Mvr1(1) = RayonCylindre * Math.Cos(angleTheta1)
                Mvr1(2) = RayonCylindre * Math.Sin(angleTheta1)
                Mvr1(3) = 1

                ' Mvrp0 takes angleTheta1 and Mvrp1 takes angleTheta, so Pb11 and Paa1 lie on one
                ' line along the tube and Pa11 and Pbb1 on the other.
                Mvrp0(0) = 0 + LongueurArrete
                Mvrp0(1) = Rayontige * Math.Cos(angleTheta1)
                Mvrp0(2) = Rayontige * Math.Sin(angleTheta1)
                Mvrp0(3) = 1


                Mvrp1(0) = 0 + LongueurArrete
                Mvrp1(1) = Rayontige * Math.Cos(angleTheta)
                Mvrp1(2) = Rayontige * Math.Sin(angleTheta)
                Mvrp1(3) = 1

                thecolor = System.Windows.Media.Color.FromArgb(255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
                ' R0u places the tube at A', running to B'. Because R0u has no rotation, Pa11 = A'
                ' + (0, r cos θ, r sin θ). The triangles Pa11-Pb11-Paa1 and Paa1-Pbb1-Pa11 share
                ' the diagonal Pa11-Paa1 and fill the slice's quad.
                Pa11 = Produit_Matrice_Vecteur(R0u, Mvr0)
                Pb11 = Produit_Matrice_Vecteur(R0u, Mvr1)
                Paa1 = Produit_Matrice_Vecteur(R0u, Mvrp0)
                Pbb1 = Produit_Matrice_Vecteur(R0u, Mvrp1)

                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(Pa11,
                                                      Pb11,
                                                      Paa1,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(Paa1,
                                                      Pbb1,
                                                      Pa11,
                                                      thecolor))


                ' R0: bottom side A to B.
                Pa11 = Produit_Matrice_Vecteur(R0, Mvr0)
                Pb11 = Produit_Matrice_Vecteur(R0, Mvr1)
                Paa1 = Produit_Matrice_Vecteur(R0, Mvrp0)
                Pbb1 = Produit_Matrice_Vecteur(R0, Mvrp1)

                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(Pa11,
                                                      Pb11,
                                                      Paa1,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(Paa1,
                                                      Pbb1,
                                                      Pa11,
                                                      thecolor))



                ' R3u and R3: sides E' to D' and E to D, also along +x.
                Pa11 = Produit_Matrice_Vecteur(R3u, Mvr0)
                Pb11 = Produit_Matrice_Vecteur(R3u, Mvr1)
                Paa1 = Produit_Matrice_Vecteur(R3u, Mvrp0)
                Pbb1 = Produit_Matrice_Vecteur(R3u, Mvrp1)

                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(Pa11,
                                                      Pb11,
                                                      Paa1,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(Paa1,
                                                      Pbb1,
                                                      Pa11,
                                                      thecolor))


                Pa11 = Produit_Matrice_Vecteur(R3, Mvr0)
                Pb11 = Produit_Matrice_Vecteur(R3, Mvr1)
                Paa1 = Produit_Matrice_Vecteur(R3, Mvrp0)
                Pbb1 = Produit_Matrice_Vecteur(R3, Mvrp1)

                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(Pa11,
                                                      Pb11,
                                                      Paa1,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(Paa1,
                                                      Pbb1,
                                                      Pa11,
                                                      thecolor))


                ' R1 turns local +x by 60°. With A0 = 2, the far end (2, 0, 0, 1) lands at (1,
                ' -1.732) + (1, 1.732) = (2, 0), which is C, so this is side B to C; R1u does B'
                ' to C'.
                Pa11 = Produit_Matrice_Vecteur(R1, Mvr0)
                Pb11 = Produit_Matrice_Vecteur(R1, Mvr1)
                Paa1 = Produit_Matrice_Vecteur(R1, Mvrp0)
                Pbb1 = Produit_Matrice_Vecteur(R1, Mvrp1)

                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(Pa11,
                                                      Pb11,
                                                      Paa1,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(Paa1,
                                                      Pbb1,
                                                      Pa11,
                                                      thecolor))


                Pa11 = Produit_Matrice_Vecteur(R1u, Mvr0)
                Pb11 = Produit_Matrice_Vecteur(R1u, Mvr1)
                Paa1 = Produit_Matrice_Vecteur(R1u, Mvrp0)
                Pbb1 = Produit_Matrice_Vecteur(R1u, Mvrp1)

                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(Pa11,
                                                      Pb11,
                                                      Paa1,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(Paa1,
                                                      Pbb1,
                                                      Pa11,
                                                      thecolor))


                ' R2u and R2 start at D' and D and run toward C' and C.
                Pa11 = Produit_Matrice_Vecteur(R2u, Mvr0)
                Pb11 = Produit_Matrice_Vecteur(R2u, Mvr1)
                Paa1 = Produit_Matrice_Vecteur(R2u, Mvrp0)
                Pbb1 = Produit_Matrice_Vecteur(R2u, Mvrp1)

                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(Pa11,
                                                      Pb11,
                                                      Paa1,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(Paa1,
                                                      Pbb1,
                                                      Pa11,
                                                      thecolor))

                Pa11 = Produit_Matrice_Vecteur(R2, Mvr0)
                Pb11 = Produit_Matrice_Vecteur(R2, Mvr1)
                Paa1 = Produit_Matrice_Vecteur(R2, Mvrp0)
                Pbb1 = Produit_Matrice_Vecteur(R2, Mvrp1)

                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(Pa11,
                                                      Pb11,
                                                      Paa1,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(Paa1,
                                                      Pbb1,
                                                      Pa11,
                                                      thecolor))

                ' R4u, R5u, R4 and R5 all start at F or F'. R4 reaches A and R5 reaches E, so two
                ' tubes leave each of these corners and the six sides of each ring are each drawn
                ' once.
                Pa11 = Produit_Matrice_Vecteur(R4u, Mvr0)
                Pb11 = Produit_Matrice_Vecteur(R4u, Mvr1)
                Paa1 = Produit_Matrice_Vecteur(R4u, Mvrp0)
                Pbb1 = Produit_Matrice_Vecteur(R4u, Mvrp1)

                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(Pa11,
                                                      Pb11,
                                                      Paa1,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(Paa1,
                                                      Pbb1,
                                                      Pa11,
                                                      thecolor))


                Pa11 = Produit_Matrice_Vecteur(R5u, Mvr0)
                Pb11 = Produit_Matrice_Vecteur(R5u, Mvr1)
                Paa1 = Produit_Matrice_Vecteur(R5u, Mvrp0)
                Pbb1 = Produit_Matrice_Vecteur(R5u, Mvrp1)

                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(Pa11,
                                                      Pb11,
                                                      Paa1,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(Paa1,
                                                      Pbb1,
                                                      Pa11,
                                                      thecolor))

                Pa11 = Produit_Matrice_Vecteur(R4, Mvr0)
                Pb11 = Produit_Matrice_Vecteur(R4, Mvr1)
                Paa1 = Produit_Matrice_Vecteur(R4, Mvrp0)
                Pbb1 = Produit_Matrice_Vecteur(R4, Mvrp1)

                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(Pa11,
                                                      Pb11,
                                                      Paa1,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(Paa1,
                                                      Pbb1,
                                                      Pa11,
                                                      thecolor))


                Pa11 = Produit_Matrice_Vecteur(R5, Mvr0)
                Pb11 = Produit_Matrice_Vecteur(R5, Mvr1)
                Paa1 = Produit_Matrice_Vecteur(R5, Mvrp0)
                Pbb1 = Produit_Matrice_Vecteur(R5, Mvrp1)

                'Ajouter la face laterale
                cube.Children.Add(CreateTriangleModel(Pa11,
                                                      Pb11,
                                                      Paa1,
                                                      thecolor))

                cube.Children.Add(CreateTriangleModel(Paa1,
                                                      Pbb1,
                                                      Pa11,
                                                      thecolor))
            Next

        End If

        ' Runs after both optional blocks, so the group gets a fresh rotation about z, the prism's
        ' height axis, whichever boxes are checked. Angle 0 leaves the model as built, and since
        ' the rotation objects live in module fields, changing myAxisAngleRotation3d.Angle turns
        ' the whole group.
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        cube.Transform = myRotateTransform3D
    End Sub

    ''' <summary>
    ''' Multiplies Mat by the column vector Vect and returns the first three results as a Point3D.
    ''' The fourth result, the homogeneous w, is computed and dropped without dividing by it, which
    ''' suits matrices whose last row is 0, 0, 0, 1 as in init_hexa. Example: R0 times (0, r cos θ,
    ''' r sin θ, 1) gives (A.x, A.y + r cos θ, A.z + r sin θ).
    ''' </summary>
    Public Function Produit_Matrice_Vecteur(ByVal Mat As Single(,), Vect As Single()) As Point3D

        Dim no_lig As Integer
        Dim no_col As Integer
        Dim produit As Single
        Dim P As Point3D
        Dim L As Integer

        ' GetLength(0) is the row count and GetLength(1) the column count; for the 4×4 matrices of
        ' init_hexa both are 4, matching the four-element Mvr arrays.
        no_lig = Mat.GetLength(0)
        no_col = Mat.GetLength(1)

        L = Vect.GetLength(0)

        ' On a size mismatch the message box only informs; the product is still computed
        ' afterwards.
        If L <> no_lig Then
            MsgBox("Matrix * vector product not possible")
        End If

        ' One result per matrix row; at least three rows are needed for the X, Y and Z reads
        ' below.
        Dim produit_l As Single() = New Single(no_lig - 1) {}

        For i As Integer = 0 To no_lig - 1 Step 1
            produit = 0
            For k As Integer = 0 To no_col - 1 Step 1
                produit = produit + Mat(i, k) * Vect(k)
            Next
            produit_l(i) = produit
        Next

        ' Point3D is a structure, so P starts at (0, 0, 0) and its fields can be set without New.
        P.X = produit_l(0)
        P.Y = produit_l(1)
        P.Z = produit_l(2)

        Return (P)


    End Function



End Module
