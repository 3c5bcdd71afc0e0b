Imports System.Drawing
Imports System.Math
Imports System.Windows.Media
Imports System.Windows.Media.Imaging
Imports System.Windows.Media.Media3D
Module MOD_Viewport3D

	'								---	                      ---	
    '									 --- Transformations ---
    '								---	                      ---	
    '–----------------------------------------------------------------------------------------
    '---  Dessiner un parallelepipede 
    '---  Entrées 
    'Lx,y,z matprim.long_x as Single : longueur*largeur*epaisseur du parallelepipede 
    '---  Sortie
    'Model3DGroup parallelepipede 
    '--–----------------------------------------------------------------------------------------
    Public Function draw_parallelepiped(ByVal Lx As Single, Ly As Single, Lz As Single, ByVal couleur As System.Windows.Media.Color) As Model3DGroup

        ' The box is centred on the origin, so any rotation applied to it later turns it about its
        ' own centre.
        Dim model3D As New Model3DGroup

        Dim p0, p1, p2, p3, p4, p5, p6, p7 As Point3D

        ' p0 to p3 lie on y = -Ly/2 and p4 to p7 on y = +Ly/2. The triangle pairs below cover, in
        ' order, x = +Lx/2, z = +Lz/2, x = -Lx/2, z = -Lz/2, y = +Ly/2 and y = -Ly/2.
        p0 = New Point3D(-Lx / 2, -Ly / 2, -Lz / 2) : p1 = New Point3D(-Lx / 2, -Ly / 2, Lz / 2)
        p2 = New Point3D(Lx / 2, -Ly / 2, Lz / 2) : p3 = New Point3D(Lx / 2, -Ly / 2, -Lz / 2)
        p4 = New Point3D(-Lx / 2, Ly / 2, -Lz / 2) : p5 = New Point3D(-Lx / 2, Ly / 2, Lz / 2)
        p6 = New Point3D(Lx / 2, Ly / 2, Lz / 2) : p7 = New Point3D(Lx / 2, Ly / 2, -Lz / 2)

        'dessin des bases XY et XZ avant la rotation et la translation
        'base sup
        model3D.Children.Add(Lattice3D.CreateTriangleModel(p3, p2, p6, couleur))
        model3D.Children.Add(Lattice3D.CreateTriangleModel(p3, p6, p7, couleur))
        'base +y
        model3D.Children.Add(Lattice3D.CreateTriangleModel(p2, p1, p5, couleur))
        model3D.Children.Add(Lattice3D.CreateTriangleModel(p2, p5, p6, couleur))
        'base inf
        model3D.Children.Add(Lattice3D.CreateTriangleModel(p1, p0, p4, couleur))
        model3D.Children.Add(Lattice3D.CreateTriangleModel(p1, p4, p5, couleur))
        'base -y
        model3D.Children.Add(Lattice3D.CreateTriangleModel(p0, p3, p7, couleur))
        model3D.Children.Add(Lattice3D.CreateTriangleModel(p0, p7, p4, couleur))
        'base +x
        model3D.Children.Add(Lattice3D.CreateTriangleModel(p7, p6, p5, couleur))
        model3D.Children.Add(Lattice3D.CreateTriangleModel(p7, p5, p4, couleur))
        'base -x
        model3D.Children.Add(Lattice3D.CreateTriangleModel(p2, p3, p0, couleur))
        model3D.Children.Add(Lattice3D.CreateTriangleModel(p2, p0, p1, couleur))

        Return model3D

    End Function

    '–----------------------------------------------------------------------------------------
    '---  Dessiner une image bitmap dans le plan xy avec le centre de l'image a l'origine (0,0,0)
    '---  Entrées() 		plan d'imagerie voulu
    '					My_bitmap 	: bitmap de l'image 
    '---  Sorties() 		model3dgroup resultat
    ' 	coin1 	: Coin inf gauche d'un rectangle XY contenent l'image (Z=0)
    ' 	coin2 	: coin inf droite 
    ' 	coin3 	: coin sup gauche
    ' 	coin4 	: coin sup droite 
    '--–----------------------------------------------------------------------------------------
    Public Function draw_bitmap(lx As Single, ly As Single, my_bitmap As System.Drawing.Bitmap) As Model3DGroup
        ' The plane is lx by ly, centred on the origin at z = 0, and shows the whole bitmap
        ' stretched to that size.
        Dim meshgeometry3d_img As New MeshGeometry3D
        Dim geomodel3d_img As New GeometryModel3D
        Dim Model3DGROUP1 As New Model3DGroup

        'renseignement du mesh3D 
        'les points 3D
        Dim Coin1 As Point3D = New Point3D(-Lx / 2, -ly / 2, 0.0) 'ul
        ' Texture coordinates reuse the corner positions instead of 0 to 1. The brush maps their
        ' bounding box onto the image, and v grows downward, so the top image row lands at y =
        ' -ly/2.
        Dim pt_uv1 As System.Windows.Point = New System.Windows.Point(-Lx / 2, -ly / 2) 'UV coin1
        Dim Coin2, Coin3, Coin4 As Point3D
        Dim pt_uv2, pt_uv3, pt_uv4 As System.Windows.Point
        'le coin1 est situe en bas a gauche

        Coin2 = New Point3D(Lx / 2, -ly / 2, 0.0)
        pt_uv2 = New System.Windows.Point(Lx / 2, -ly / 2)
        Coin3 = New Point3D(Lx / 2, ly / 2, 0)
        pt_uv3 = New System.Windows.Point(Lx / 2, ly / 2)
        Coin4 = New Point3D(-Lx / 2, ly / 2, 0)
        pt_uv4 = New System.Windows.Point(-Lx / 2, ly / 2)
        'affichage des triangles
        'T1=point1,point2,point3
        'T2=point1,point3,point4
        With meshgeometry3d_img
            'efface prealablement les donnees residuelles
            .TextureCoordinates.Clear()
            'affichage des points de UV
            .TextureCoordinates.Add(pt_uv1)
            .TextureCoordinates.Add(pt_uv2)
            .TextureCoordinates.Add(pt_uv3)
            .TextureCoordinates.Add(pt_uv4)
            'dessin des 2 triangles par leur indexes
            .TriangleIndices.Add(0)
            .TriangleIndices.Add(1)
            .TriangleIndices.Add(2)
            .TriangleIndices.Add(0)
            .TriangleIndices.Add(2)
            .TriangleIndices.Add(3)
            ' Positions must stay in the same order as TextureCoordinates: entry i of each belongs
            ' to the same corner.
            .Positions.Add(Coin1)
            .Positions.Add(Coin2)
            .Positions.Add(Coin3)
            .Positions.Add(Coin4)
        End With

        'renseignement du geometrymodel3d 
        geomodel3d_img.Geometry = meshgeometry3d_img

        'renseignement du media des textures --> generation du meshgeometry3d 
        Dim hBmp As IntPtr = my_bitmap.GetHbitmap()
        Dim bitmapSource As ImageSource = System.Windows.Interop.Imaging.CreateBitmapSourceFromHBitmap(
        hBmp, IntPtr.Zero, System.Windows.Int32Rect.Empty, BitmapSizeOptions.FromEmptyOptions())
        DeleteObject(hBmp)
        Dim imagebrush_img As New ImageBrush(bitmapSource)
        'la qualite de la visualisation
        '--- .mode vignettes meilleures performances et detail mais pa net si zoom
        '--- .mode par defaut Bicubic better performance mois net si zoom
        RenderOptions.SetBitmapScalingMode(imagebrush_img, System.Windows.Media.BitmapScalingMode.NearestNeighbor)
        ' Fill ignores the aspect ratio, so lx:ly should match the bitmap's width:height to avoid
        ' distortion.
        imagebrush_img.Stretch = Stretch.Fill 'stretch Fill --> remplit le carré
        imagebrush_img.TileMode = TileMode.None

        'application de la geomtrie et de la texture a la geomodel3d 
        Dim DiffuseMaterial_img As New DiffuseMaterial(imagebrush_img)
        ' Setting BackMaterial as well makes the plane visible from both sides.
        geomodel3d_img.BackMaterial = DiffuseMaterial_img
        geomodel3d_img.Material = DiffuseMaterial_img
        Model3DGROUP1.Children.Add(geomodel3d_img)

        'rendu de la valeur au programme principal
        Return Model3DGROUP1
    End Function


    '–----------------------------------------------------------------------------------------
    '	Dessiner les 3 vecteurs du repere de mesure
    '	Entrées:		lasize	: longueur des vecteurs du repere (m)
    '					rb	: rayon de la base (m)
    '					rp	: rayon du sommet tronque (m)(rp=0 pour un symbole de vecteur)
    '					Col## : couleur du vecteur dans le sens##  (##=sens du vecteur)
    '	Sortie:			Model3DGroup contenant les 3 vecteurs de la base XYZ
    '--- Attention Normalient selon les ssytemes utilisés ---
    '	les composantes des representations sont données ci apres
    '	Microscope : repere utilisé x=e0, y=-e1, z=e2 
    '	DisDdocRef: composantes dans le repere du logiciel DisDoc : x=e2,y=-e0,z=e1
    '	Solidworks: composantes dans le repere Solidworks : x=e1,y=e2,z=e0
    '--–----------------------------------------------------------------------------------------
    Public Function draw_a_basis_XYZ(ByVal lasize As Single, ByVal rb As Single, ByVal rp As Single,
                                    ByVal colX As System.Drawing.Color, ByVal colY As System.Drawing.Color,
                                    ByVal colZ As System.Drawing.Color) As Model3DGroup

        ' Each arrow is a shaft of length lasize from the origin plus a cone of base radius 2*rb
        ' and the same length, starting at lasize. With lasize 1 the tip is at 2.
        Dim model3Dgroup1 As New Model3DGroup
        Dim modelgroup As Model3DGroup 'model3Dgroup		'modele temporaire

        'On cree la base XYZ
        '---	Base XYZ
        '--- cylindre X 
        modelgroup = draw_cylindre("X", 0, 0, 0, lasize, rb, rp, 15, colX) 'base
        model3Dgroup1.Children.Add(modelgroup)
        '--- cylindre Y 
        modelgroup = draw_cylindre("Y", 0, 0, 0, lasize, rb, rp, 15, colY) 'base
        model3Dgroup1.Children.Add(modelgroup)
        '---	cylindre Z 
        modelgroup = draw_cylindre("Z", 0, 0, 0, lasize, rb, rp, 15, colZ) 'base
        model3Dgroup1.Children.Add(modelgroup)

        '--- cone X 
        modelgroup = draw_cylindre("X", lasize, 0, 0, lasize, rb * 2, 0, 15, colX) 'base
        model3Dgroup1.Children.Add(modelgroup)
        '--- cone Y 
        modelgroup = draw_cylindre("Y", 0, lasize, 0, lasize, rb * 2, 0, 15, colY) 'base
        model3Dgroup1.Children.Add(modelgroup)
        '---	cone Z 
        modelgroup = draw_cylindre("Z", 0, 0, lasize, lasize, rb * 2, 0, 15, colZ) 'base
        model3Dgroup1.Children.Add(modelgroup)

        Return model3Dgroup1

    End Function

    '–----------------------------------------------------------------------------------------
    '	Dessiner les 2 vecteurs X et Y du repere de mesure
    '	Entrées:		lasize	: longueur des vecteurs du repere (m)
    '					rb	: rayon de la base (m)
    '					rp	: rayon du sommet tronque (m)(rp=0 pour un symbole de vecteur)
    '					Col## : couleur du vecteur dans le sens##  (##=sens du vecteur)
    '	Sortie:			Model3DGroup contenant les 2 vecteurs X et Y
    '--- Attention Normalient selon les ssytemes utilisés ---
    '	les composantes des representations sont données ci apres
    '	Microscope : repere utilisé x=e0, y=-e1, z=e2 
    '	DisDdocRef: composantes dans le repere du logiciel DisDoc : x=e2,y=-e0,z=e1
    '	Solidworks: composantes dans le repere Solidworks : x=e1,y=e2,z=e0
    '--–----------------------------------------------------------------------------------------
    Public Function draw_a_basis_XY(ByVal lasize As Single, ByVal rb As Single, ByVal rp As Single,
                                    ByVal colX As System.Drawing.Color, ByVal colY As System.Drawing.Color) As Model3DGroup

        ' Same arrows as draw_a_basis_XYZ, without the Z axis.
        Dim model3Dgroup1 As New Model3DGroup
        Dim modelgroup As Model3DGroup 'model3Dgroup		'modele temporaire


        'On cree la base XY
        '---	Base XY
        '--- cylindre X 
        modelgroup = draw_cylindre("X", 0, 0, 0, lasize, rb, rp, 15, colX) 'base
        model3Dgroup1.Children.Add(modelgroup)
        '--- cylindre Y 
        modelgroup = draw_cylindre("Y", 0, 0, 0, lasize, rb, rp, 15, colY) 'base
        model3Dgroup1.Children.Add(modelgroup)

        '--- cone X 
        modelgroup = draw_cylindre("X", lasize, 0, 0, lasize, rb * 2, 0, 15, colX) 'base
        model3Dgroup1.Children.Add(modelgroup)
        '--- cone Y 
        modelgroup = draw_cylindre("Y", 0, lasize, 0, lasize, rb * 2, 0, 15, colY) 'base
        model3Dgroup1.Children.Add(modelgroup)

        Return model3Dgroup1

    End Function

    '--------------------------------------------------------------------------------------
    '---  Dessiner un cylindre ou cone
    'Entrées : 	dir		: orientation du cylindre
    '			Hauteur	: Hauteur du cylindre (m)
    'Sortie : 	modele3Dgroup : représente le conteneur
    '--------------------------------------------------------------------------------------
    Public Function draw_cone(ByVal dir As String,
                              ByVal hauteur As Single, ByVal rayon_du_sommet_tronque As Single,
                              ByVal rayon_de_la_base As Single, ByVal my_color As System.Windows.Media.Color) As Model3DGroup

        Dim couleur As System.Drawing.Color = System.Drawing.Color.FromArgb(my_color.A, My_color.R, my_color.G, my_color.B)
        ' The first radius is drawn at the origin end and the second at distance hauteur along
        ' dir, so rayon_du_sommet_tronque lies at the origin.
        Return draw_cylindre(dir, 0, 0, 0, hauteur, rayon_du_sommet_tronque, rayon_de_la_base, 15, couleur)
    End Function

    '--------------------------------------------------------------------------------------
    '---  Dessiner un cylindre ou cone
    'Entrées : 	dir		: orientation du cylindre
    '			x0,y0,z0: position initiale du conteneur en m
    '			L		: Hauteur du cylindre (m)<0 si oriente dans le sens contraire
    '			Rb(p)	: rayon de la base et sommet du cylindre en m
    '			touslesXdeg: par pas de X degré on calcule un pav
    'Sortie : 	Cylindre3Dgroup : représente le conteneur
    '--------------------------------------------------------------------------------------
    Public Function draw_cylindre(ByVal ORIENT As String, ByVal x0 As Single, ByVal y0 As Single, ByVal z0 As Single,
                                ByVal L As Single, ByVal Rb As Single, ByVal Rp As Single,
                                    ByVal touslesXdeg As Single, ByVal my_color As System.Drawing.Color) As Model3DGroup

        ' Rb is the radius at (x0, y0, z0) and Rp the radius at distance L along the axis. Rp = 0
        ' gives a cone and Rb = Rp a cylinder. Only the side is drawn; the end discs stay open.
        Dim p1, p2, p3, p4 As Media3D.Point3D
        Dim modelgroup As New Model3DGroup
        Dim pas_deg, theta1, theta2 As Single
        Dim couleur As System.Windows.Media.Color

        pas_deg = touslesXdeg

        ' touslesXdeg must be positive: a zero step never ends the loop and a negative one runs no
        ' pass. With 15 the loop runs 25 times, 0 to 360 inclusive, so the last quad covers 360 to
        ' 375 degrees, like the first.
        For pas_deg = 0 To 360 Step touslesXdeg
            theta1 = pas_deg * rad
            theta2 = (pas_deg + touslesXdeg) * rad
            'CloneCylindre[num]=corps cylindre de 0 a 360C
            Select Case ORIENT
                ' The minus cases mirror the far end to x0 - L, which reverses the triangle
                ' winding compared with the plus case.
                Case "-X"
                    p1 = New Media3D.Point3D(x0, y0 + Rb * Cos(theta1), z0 + Rb * Sin(theta1)) ' haut 1
                    p2 = New Media3D.Point3D(x0, y0 + Rb * Cos(theta2), z0 + Rb * Sin(theta2)) ' haut 2
                    p3 = New Media3D.Point3D(x0 - L, y0 + Rp * Cos(theta2), z0 + Rp * Sin(theta2)) ' bas 2
                    p4 = New Media3D.Point3D(x0 - L, y0 + Rp * Cos(theta1), z0 + Rp * Sin(theta1)) ' bas 1

                Case "X"
                    p1 = New Media3D.Point3D(x0, y0 + Rb * Cos(theta1), z0 + Rb * Sin(theta1)) ' bas 1
                    p2 = New Media3D.Point3D(x0, y0 + Rb * Cos(theta2), z0 + Rb * Sin(theta2)) ' bas 2
                    p3 = New Media3D.Point3D(x0 + L, y0 + Rp * Cos(theta2), z0 + Rp * Sin(theta2)) ' haut 2
                    p4 = New Media3D.Point3D(x0 + L, y0 + Rp * Cos(theta1), z0 + Rp * Sin(theta1)) ' haut 1

                Case "-Y"
                    p1 = New Media3D.Point3D(x0 + Rb * Cos(theta1), y0, z0 + Rb * Sin(theta1)) ' haut 1
                    p2 = New Media3D.Point3D(x0 + Rb * Cos(theta2), y0, z0 + Rb * Sin(theta2)) ' haut 2
                    p3 = New Media3D.Point3D(x0 + Rp * Cos(theta2), y0 - L, z0 + Rp * Sin(theta2)) ' bas 2
                    p4 = New Media3D.Point3D(x0 + Rp * Cos(theta1), y0 - L, z0 + Rp * Sin(theta1)) ' bas 1

                Case "Y"
                    p1 = New Media3D.Point3D(x0 + Rb * Cos(theta1), y0, z0 + Rb * Sin(theta1)) ' bas 1
                    p2 = New Media3D.Point3D(x0 + Rb * Cos(theta2), y0, z0 + Rb * Sin(theta2)) ' bas 2
                    p3 = New Media3D.Point3D(x0 + Rp * Cos(theta2), y0 + L, z0 + Rp * Sin(theta2)) ' haut 2
                    p4 = New Media3D.Point3D(x0 + Rp * Cos(theta1), y0 + L, z0 + Rp * Sin(theta1)) ' haut 1

                Case "Z"
                    p1 = New Media3D.Point3D(x0 + Rb * Cos(theta1), y0 + Rb * Sin(theta1), z0) ' bas 1
                    p2 = New Media3D.Point3D(x0 + Rb * Cos(theta2), y0 + Rb * Sin(theta2), z0) ' bas 2
                    p3 = New Media3D.Point3D(x0 + Rp * Cos(theta2), y0 + Rp * Sin(theta2), z0 + L) ' haut 2
                    p4 = New Media3D.Point3D(x0 + Rp * Cos(theta1), y0 + Rp * Sin(theta1), z0 + L) ' haut 1

                Case "-Z"
                    p1 = New Media3D.Point3D(x0 + Rb * Cos(theta1), y0 + Rb * Sin(theta1), z0) ' haut 1
                    p2 = New Media3D.Point3D(x0 + Rb * Cos(theta2), y0 + Rb * Sin(theta2), z0) ' haut 2
                    p3 = New Media3D.Point3D(x0 + Rp * Cos(theta2), y0 + Rp * Sin(theta2), z0 - L) ' bas 2
                    p4 = New Media3D.Point3D(x0 + Rp * Cos(theta1), y0 + Rp * Sin(theta1), z0 - L) ' bas 1

            End Select
            couleur = System.Windows.Media.Color.FromArgb(My_color.A, My_color.R, My_color.G, My_color.B)
            ' The triangles p1-p2-p3 and p3-p4-p1 make one quad of the side between theta1 and
            ' theta2.
            modelgroup.Children.Add(Lattice3D.CreateTriangleModel(p1, p2, p3, couleur))
            modelgroup.Children.Add(Lattice3D.CreateTriangleModel(p3, p4, p1, couleur))

        Next pas_deg

        Return modelgroup
    End Function

    '–--------------------------------------------------------
    '---  Procedure de transformation des coordonnees
    '---  Entrées : Modele3D a transformer
    '------------ euler : angles d'euler phi1,phi,phi2 (en rad ou en degre selon euler.unit)
    '------------ tr_x..	: composante en x,y,z du vecteur translation en unite section
    '---  Sorties: axe modele3D transformé
    '–--------------------------------------------------------
    Public Sub transformation(ByVal model3D As Model3DGroup, ByVal euler As MOD_Rotation.Str_Euler, ByVal tr_X As Single, ByVal tr_Y As Single, ByVal tr_Z As Single)

        ' These variables hold the angles in euler.unit until they are converted below, because
        ' WPF Quaternion takes degrees.
        Dim eu_phi1_rad, eu_phi_rad, eu_phi2_rad As Double

        Dim transformation_3d = New Transform3DGroup
        Dim je_transforme As Boolean = False

        eu_phi1_rad = euler.phi1 : eu_phi_rad = euler.phi : eu_phi2_rad = euler.phi2
        '--- rotation du model (euler)
        If eu_phi1_rad <> 0 Or eu_phi_rad <> 0 Or eu_phi2_rad <> 0 Then
            Dim mat_sh3d As Matrix3D
            'rappel: la roation se fait en degre
            If euler.unit = "rad" Then
                eu_phi1_rad = eu_phi1_rad * 180 / System.Math.PI
                eu_phi_rad = eu_phi_rad * 180 / System.Math.PI
                eu_phi2_rad = eu_phi2_rad * 180 / System.Math.PI
            End If
            ' A Matrix3D declared without New is the identity. Each later axis is the original one
            ' carried through the rotation built so far, so phi turns about the rotated X and phi2
            ' about the twice-rotated Z.
            mat_sh3d.Rotate(New Quaternion(New Vector3D(0, 0, 1), eu_phi1_rad))
            mat_sh3d.Rotate(New Quaternion(New Vector3D(1, 0, 0) * mat_sh3d, eu_phi_rad))
            mat_sh3d.Rotate(New Quaternion(New Vector3D(0, 0, 1) * mat_sh3d, eu_phi2_rad))
            Dim mtrans_sh3D As New MatrixTransform3D
            mtrans_sh3D.Matrix = mat_sh3d
            ' The rotation is added before the translation, and a Transform3DGroup applies its
            ' children in order, so the model turns about the origin and then moves.
            transformation_3d.Children.Add(mtrans_sh3D)
            je_transforme = True
        End If

        '--- translation
        If (tr_X) ^ 2 + (tr_Y) ^ 2 + (tr_Z) ^ 2 > 0 Then
            Dim translate_echantillon3d As New TranslateTransform3D(New Vector3D(tr_X, tr_Y, tr_Z))
            transformation_3d.Children.Add(translate_echantillon3d)
            je_transforme = True
        End If


        ' When neither rotation nor translation applies, the model keeps its existing Transform.
        ' Otherwise that Transform is replaced, not combined.
        If je_transforme = True Then
            model3D.Transform = transformation_3d 'déplacement de la partie tocheth
        End If

    End Sub

    '–--------------------------------------------------------
    '---  Construction du model3Dgroup transformation_3d
    '---  Entrées : transformation_3d a completer
    '------------ euler : angles d'euler phi1,phi,phi2 (en rad ou en degre selon euler.unit)
    '------------ tr_x..	: composante en x,y,z du vecteur translation en unite section
    '---  Sorties: transformation_3d completee
    '–--------------------------------------------------------
    Public Function cmp_transform3Dgroup(ByRef transformation_3d As Transform3DGroup, ByVal euler As MOD_Rotation.Str_Euler, ByVal tr_X As Single, ByVal tr_Y As Single, ByVal tr_Z As Single)

        ' Appends to the caller's group without clearing it, so a second call stacks another
        ' rotation and translation. The return value is always Nothing.
        Dim eu_phi1_rad, eu_phi_rad, eu_phi2_rad As Double

        eu_phi1_rad = euler.phi1 : eu_phi_rad = euler.phi : eu_phi2_rad = euler.phi2
        '--- rotation du model (euler)
        If eu_phi1_rad <> 0 Or eu_phi_rad <> 0 Or eu_phi2_rad <> 0 Then
            Dim mat_sh3d As Matrix3D

            If euler.unit = "rad" Then
                eu_phi1_rad = eu_phi1_rad * 180 / System.Math.PI
                eu_phi_rad = eu_phi_rad * 180 / System.Math.PI
                eu_phi2_rad = eu_phi2_rad * 180 / System.Math.PI
            End If
            mat_sh3d.Rotate(New Quaternion(New Vector3D(0, 0, 1), Eu_phi1_rad))
            mat_sh3d.Rotate(New Quaternion(New Vector3D(1, 0, 0) * mat_sh3d, Eu_phi_rad))
            mat_sh3d.Rotate(New Quaternion(New Vector3D(0, 0, 1) * mat_sh3d, Eu_phi2_rad))
            Dim mtrans_sh3D As New MatrixTransform3D
            mtrans_sh3D.Matrix = mat_sh3d
            transformation_3d.Children.Add(mtrans_sh3D)

        End If
        '--- translation
        If (tr_X) ^ 2 + (tr_Y) ^ 2 + (tr_Z) ^ 2 > 0 Then
            Dim translate_echantillon3d As New TranslateTransform3D(New Vector3D(tr_X, tr_Y, tr_Z))
            transformation_3d.Children.Add(translate_echantillon3d)
        End If
        Return Nothing
    End Function

End Module
