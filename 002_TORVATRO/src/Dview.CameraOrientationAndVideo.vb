' Drives the WPF 3D views hosted in the Dview form. It builds triangle meshes, places the camera
' and light on a sphere around the origin from three trackbars, turns the model to a set of Euler
' angles through an axis-angle rotation, and exports the view as PNG images or an MP4 video.
' Camera moves flow from the trackbars, or from the video loop that sets them, through
' change_Position into change_Position_1, and into change_Position_2 when CB_3D_Lunettes is
' checked. change_Orientation shares one RotateTransform3D and one AxisAngleRotation3D between
' cube and cube_2. The init routines must run first, because the update methods skip their work
' while the camera or rotation fields are Nothing. Exports render UserControl11 into a
' RenderTargetBitmap, encode it as PNG in memory and reload it as a GDI+ bitmap.
Imports System.Windows.Media.Media3D
Imports System.IO.Compression
Imports System.Windows.Media
Imports System.Windows.Media.Imaging
Imports System.Runtime.InteropServices
Imports System.Windows.Controls
Imports Accord.Video
Imports Accord.Video.FFMPEG
Imports Accord.Math
Imports System.Security.AccessControl
Imports System.Linq.Expressions

Partial Public Class Dview
    Inherits System.Windows.Forms.Form
    '#########################################################################################################
    Sub init_hexa_old(A0 As Single, C0 As Single, couleur As System.Windows.Media.Color)
        ' construit un hexagone de longueur de coté AO et de hauteur CO
        Dim lacouleur As System.Windows.Media.Color = couleur
        Dim sqr3 As Single
        Dim p1, p2, p3, p4, p5, p6 As Point3D
        Dim p11, p21, p31, p41, p51, p61 As Point3D
        ' sqr3 is the apothem of a regular hexagon with side A0, sqrt(3)/2·A0, so the corners sit
        ' at x = ±A0/2 or ±A0 and z = ±sqr3 or 0; for A0 = 2 they are (±1, ±1.732) and (±2, 0) in
        ' the x-z plane.
        sqr3 = Math.Sqrt(3) * A0 / 2

        ' The bottom ring lies at y = −C0/2 and is listed in order around the hexagon; p11…p61
        ' repeat it at y = +C0/2, so the prism's axis is Y.
        p1 = New Point3D(-A0 / 2, -C0 / 2, -sqr3)
        p2 = New Point3D(+A0 / 2, -C0 / 2, -sqr3)
        p3 = New Point3D(A0, -C0 / 2, 0)
        p4 = New Point3D(+A0 / 2, -C0 / 2, sqr3)
        p5 = New Point3D(-A0 / 2, -C0 / 2, sqr3)
        p6 = New Point3D(-A0, -C0 / 2, 0)

        p11 = New Point3D(-A0 / 2, +C0 / 2, -sqr3)
        p21 = New Point3D(+A0 / 2, +C0 / 2, -sqr3)
        p31 = New Point3D(A0, +C0 / 2, 0)
        p41 = New Point3D(+A0 / 2, +C0 / 2, sqr3)
        p51 = New Point3D(-A0 / 2, +C0 / 2, sqr3)
        p61 = New Point3D(-A0, +C0 / 2, 0)
        '
        ' NB: Face de devant faire dans le bon sens
        cube.Children.Add(CreateTriangleModel(p5, p4, p41, lacouleur))
        ' Each side face is a quad split into two triangles along the diagonal from a bottom
        ' corner to the next top corner; vertex order sets the sign of the normal from
        ' CalculateNormal, and so how the face is lit.
        cube.Children.Add(CreateTriangleModel(p5, p41, p51, lacouleur))
        cube.Children.Add(CreateTriangleModel(p4, p3, p31, lacouleur))
        cube.Children.Add(CreateTriangleModel(p4, p31, p41, lacouleur))
        cube.Children.Add(CreateTriangleModel(p3, p2, p21, lacouleur))
        cube.Children.Add(CreateTriangleModel(p3, p21, p31, lacouleur))
        cube.Children.Add(CreateTriangleModel(p2, p1, p11, lacouleur))
        cube.Children.Add(CreateTriangleModel(p2, p11, p21, lacouleur))
        cube.Children.Add(CreateTriangleModel(p1, p6, p61, lacouleur))
        cube.Children.Add(CreateTriangleModel(p1, p61, p11, lacouleur))
        cube.Children.Add(CreateTriangleModel(p6, p5, p51, lacouleur))
        cube.Children.Add(CreateTriangleModel(p6, p51, p61, lacouleur))

        ' The bottom cap is covered by four triangles fanned mostly from p1, with p2 anchoring the
        ' last; four triangles exactly tile the hexagon.
        cube.Children.Add(CreateTriangleModel(p1, p6, p5, lacouleur))
        cube.Children.Add(CreateTriangleModel(p1, p5, p4, lacouleur))
        cube.Children.Add(CreateTriangleModel(p1, p4, p2, lacouleur))
        cube.Children.Add(CreateTriangleModel(p2, p4, p3, lacouleur))

        ' The top cap repeats the bottom's vertex order on the upper ring, so CalculateNormal
        ' gives both caps a normal along +Y.
        cube.Children.Add(CreateTriangleModel(p11, p61, p51, lacouleur))
        cube.Children.Add(CreateTriangleModel(p11, p51, p41, lacouleur))
        cube.Children.Add(CreateTriangleModel(p11, p41, p21, lacouleur))
        cube.Children.Add(CreateTriangleModel(p21, p41, p31, lacouleur))

        ' A fresh rotation about Z at 0° is stored in the shared fields, so change_Orientation and
        ' cellanimation can later turn the model just by editing myAxisAngleRotation3d.
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        cube.Transform = myRotateTransform3D
    End Sub
    ''' <summary>
    ''' Writes a raw axis and angle into the shared rotation, with the inputs moved round so axe3Dx
    ''' feeds Z, axe3Dy feeds X and axe3Dz feeds Y; omega is in degrees, as AxisAngleRotation3D
    ''' expects. Nothing happens until myAxisAngleRotation3d exists.
    ''' </summary>
    Sub cellanimation(axe3Dx As Single, axe3Dy As Single, axe3Dz As Single, omega As Single, rouge3D As Integer, vert3D As Integer, bleu3D As Integer)
        Dim Myaxis As Vector3D
        If Not IsNothing(myAxisAngleRotation3d) Then
            Myaxis.Z = axe3Dx ' angle d'Euler PHI1
            Myaxis.X = axe3Dy ' angle d'Euler PSI
            Myaxis.Y = axe3Dz ' angle d'Euler PHI2
            myAxisAngleRotation3d.Axis = Myaxis
            myAxisAngleRotation3d.Angle = omega
            myRotateTransform3D.Rotation = (myAxisAngleRotation3d)
        End If
    End Sub

    '######################################################################
    Private Sub init_camera_light()
        ' The camera must exist before change_Position_1 runs, since that method moves myPCamera
        ' and the light only when they are not Nothing.
        myPCamera = New PerspectiveCamera
        myDirectionalLight = New DirectionalLight
        myDirectionalLight.Color = Colors.White
        change_Position_1()
        myPCamera.FieldOfView = 80
        myViewport3D.Camera = myPCamera
        ' One DirectionalLight instance goes into both tole and cube, so both groups are lit from
        ' the camera's direction.
        tole.Children.Add(myDirectionalLight)
        cube.Children.Add(myDirectionalLight)
    End Sub
    Private Sub init_camera_light_2()
        myPCamera_2 = New PerspectiveCamera
        ' This replaces the object held in myDirectionalLight, so from here on change_Position_1
        ' steers this light rather than the one init_camera_light put in tole and cube;
        ' change_Position_2 sets no light direction.
        myDirectionalLight = New DirectionalLight
        myDirectionalLight.Color = Colors.White
        change_Position_2()
        myPCamera_2.FieldOfView = 80
        myViewport3D_2.Camera = myPCamera_2
        tole_2.Children.Add(myDirectionalLight)
        cube_2.Children.Add(myDirectionalLight)
    End Sub
    ''' <summary>
    ''' Every camera move goes through here: the main view always follows, the second view only in
    ''' 3D-glasses mode.
    ''' </summary>
    Public Sub change_Position()
        change_Position_1()
        If CB_3D_Lunettes.Checked Then
            change_Position_2()
        End If
    End Sub
    Public Sub change_Position_1()
        Dim cameraPosition As Point3D
        Dim dalpha1 As Single
        cameraPosition = New Point3D
        ' si alpha=90 introdution d'un bug dans lecalcul de position
        dalpha1 = TrB_Alpha.Value
        If TrB_Alpha.Value = 90 Then dalpha1 = 89
        ' Spherical placement: radius r = 10 + (55 − zoom)·0.2, elevation alpha measured from the
        ' X-Z plane, azimuth theta around Y. Zoom 55 gives r = 10, zoom 0 gives 21 and zoom 100
        ' gives 1; with alpha = theta = 0 and zoom 55 the camera sits at (10, 0, 0).
        cameraPosition.X = (10 + (55 - TrB_Zoom.Value) * 20 / 100) * Math.Cos(dalpha1 * rad) * Math.Cos(TrB_Theta.Value * rad)
        cameraPosition.Y = (10 + (55 - TrB_Zoom.Value) * 20 / 100) * Math.Sin(dalpha1 * rad)
        cameraPosition.Z = (10 + (55 - TrB_Zoom.Value) * 20 / 100) * Math.Cos(dalpha1 * rad) * Math.Sin(TrB_Theta.Value * rad)

        lbl_HROT.Text = Math.Round(TrB_Theta.Value, 0).ToString & "°"
        lbl_VROT.Text = Math.Round(TrB_Alpha.Value, 0).ToString & "°"
        lbl_ZOOM.Text = Math.Round(TrB_Zoom.Value, 0).ToString & "%"

        ' The look direction is the negated position, so the camera always aims at the origin; the
        ' light takes the same vector and shines from the viewer's side.
        If Not IsNothing(myPCamera) Then
            myPCamera.Position = cameraPosition
            myPCamera.LookDirection() = New Point3D(-cameraPosition.X, -cameraPosition.Y, -cameraPosition.Z)
        End If
        If Not IsNothing(myDirectionalLight) Then
            myDirectionalLight.Direction() = New Point3D(-cameraPosition.X,
                                                     -cameraPosition.Y,
                                                     -cameraPosition.Z)
        End If
    End Sub
    Public Sub change_Position_2()
        Dim cameraPosition As Point3D
        Dim cameraPosition2 As Point3D
        cameraPosition = New Point3D
        cameraPosition2 = New Point3D

        ' Uses the same spherical formula as change_Position_1 but with 110 in place of 55, so at
        ' zoom 55 the radius is 21 instead of 10, and alpha is not moved off 90°.
        cameraPosition.X = (10 + (110 - TrB_Zoom.Value) * 20 / 100) * Math.Cos(TrB_Alpha.Value * rad) * Math.Cos(TrB_Theta.Value * rad)
        cameraPosition.Y = (10 + (110 - TrB_Zoom.Value) * 20 / 100) * Math.Sin(TrB_Alpha.Value * rad)
        cameraPosition.Z = (10 + (110 - TrB_Zoom.Value) * 20 / 100) * Math.Cos(TrB_Alpha.Value * rad) * Math.Sin(TrB_Theta.Value * rad)
        '---------------------
        cameraPosition2.X = (10 + (110 - TrB_Zoom.Value) * 20 / 100) * Math.Cos(TrB_Alpha.Value * rad) * Math.Cos(TrB_Theta.Value * rad)
        cameraPosition2.Y = (10 + (110 - TrB_Zoom.Value) * 20 / 100) * Math.Sin(TrB_Alpha.Value * rad)
        cameraPosition2.Z = (10 + (110 - TrB_Zoom.Value) * 20 / 100) * Math.Cos(TrB_Alpha.Value * rad) * Math.Sin(TrB_Theta.Value * rad)
        '--------------------
        If Not IsNothing(myPCamera_2) Then
            myPCamera_2.Position = cameraPosition2
            myPCamera_2.LookDirection() = New Point3D(-cameraPosition2.X, -cameraPosition2.Y, -cameraPosition2.Z)
        End If
    End Sub
    Public Sub change_Orientation(Phi1 As Single, Phi0 As Single, Phi2 As Single, Intens As Single, rouge As Integer, vert As Integer, bleu As Integer)
        Dim fi1, fi0, fi2 As Single
        Dim Ang_Axe() As Single
        Dim Myaxis As Vector3D
        Dim ensemble As Transform3DGroup
        If Not IsNothing(myAxisAngleRotation3d) Then
            ' The inputs arrive in degrees and Euler_to_angle_axis works in radians.
            fi1 = Phi1 * Math.PI / 180
            fi0 = Phi0 * Math.PI / 180
            fi2 = Phi2 * Math.PI / 180 ' passage en radians
            ' All-zero angles get a fixed pale colour instead of the supplied RGB.
            If fi1 = 0 And fi0 = 0 And fi2 = 0 Then
                lacouleur = System.Windows.Media.Color.FromArgb(255, 239, 236, 202)
            Else
                lacouleur = System.Windows.Media.Color.FromArgb(255, rouge, vert, bleu)
            End If

            ' lacouleur is the shared colour that sequenceplot and sequenceplot_2 read, so it must
            ' be set before each call. In 3D-glasses mode RGB (200, 100, 50) becomes (0, 100, 50)
            ' for the first plot and (200, 0, 0) for the second, both at alpha 128.
            If CB_3D_Lunettes.Checked Then
                lacouleur = System.Windows.Media.Color.FromArgb(128, 0, vert, bleu)
                sequenceplot()
                lacouleur = System.Windows.Media.Color.FromArgb(128, rouge, 0, 0) ' inversion des couleurs
                sequenceplot_2()
            Else
                sequenceplot()
            End If

            ReDim Ang_Axe(3)
            ' Elements 0–2 come back as the axis and element 3 as the angle in degrees.
            Ang_Axe = Euler_to_angle_axis(fi1, fi0, fi2)

            Myaxis.X = Ang_Axe(0)
            Myaxis.Y = Ang_Axe(1)
            Myaxis.Z = Ang_Axe(2)
            ' The same RotateTransform3D object drives cube and, through the group below, cube_2,
            ' so both views turn together.
            myAxisAngleRotation3d.Axis = Myaxis
            myAxisAngleRotation3d.Angle = Ang_Axe(3)
            myRotateTransform3D.Rotation = (myAxisAngleRotation3d)
            cube.Transform = myRotateTransform3D
            ' A Transform3DGroup applies its children in order, so cube_2 is rotated first and
            ' then shifted 1 unit along X; the shift itself is not rotated.
            myTranslateTransform3D = New TranslateTransform3D
            myTranslateTransform3D.OffsetX = 1
            myTranslateTransform3D.OffsetY = 0
            myTranslateTransform3D.OffsetZ = 0
            ensemble = New Transform3DGroup
            ensemble.Children.Add(myRotateTransform3D)
            ensemble.Children.Add(myTranslateTransform3D)
            cube_2.Transform = ensemble
            ' These two-decimal labels are what the PNG export reads back to build its file name.
            lbl_fi1.Text = Format(Phi1, "0.00")
            lbl_fi0.Text = Format(Phi0, "0.00")
            lbl_fi2.Text = Format(Phi2, "0.00")
            lbl_Int.Text = Format(Intens, "0.00")

        End If
    End Sub
    '#########################################################################################################
    Public Function CreateTriangleModel(p0 As Point3D, p1 As Point3D, p2 As Point3D, couleur As System.Windows.Media.Color) As Model3DGroup
        Dim mesh As New MeshGeometry3D()
        mesh.Positions.Add(p0)
        mesh.Positions.Add(p1)
        mesh.Positions.Add(p2)
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(1)
        mesh.TriangleIndices.Add(2)
        ' All three vertices share one normal, which gives flat shading across the face.
        Dim n As Vector3D = CalculateNormal(p0, p1, p2)
        mesh.Normals.Add(n)
        mesh.Normals.Add(n)
        mesh.Normals.Add(n)
        ' création d'une matière
        material = New DiffuseMaterial(New SolidColorBrush(couleur))
        ' création d'un groupe de matieres
        Dim myMaterialGroup As New MaterialGroup()
        myMaterialGroup.Children.Add(material)
        ' création de la géométrie
        Dim model As New GeometryModel3D(mesh, material)
        ' Putting the same material on the back keeps the triangle visible from both sides,
        ' whatever its winding.
        model.BackMaterial = material

        ' Wrapping it in its own Model3DGroup lets callers add it straight into another group's
        ' Children.
        Dim group As New Model3DGroup()
        group.Children.Add(model)
        CreateTriangleModel = group
    End Function
    Public Function CalculateNormal(p0 As Point3D, p1 As Point3D, p2 As Point3D) As Vector3D
        ' Takes the cross product of edge p0→p1 with edge p1→p2 without normalising it, so its
        ' length is twice the triangle's area and its direction follows the right-hand rule on the
        ' vertex order; (0,0,0), (1,0,0), (1,1,0) give (1,0,0) × (0,1,0) = (0,0,1).
        Dim v0 As New Vector3D(p1.X - p0.X, p1.Y - p0.Y, p1.Z - p0.Z)
        Dim v1 As New Vector3D(p2.X - p1.X, p2.Y - p1.Y, p2.Z - p1.Z)
        CalculateNormal = Vector3D.CrossProduct(v0, v1)
    End Function
    '##################################################################################################
    ' permet de fabriquer un film vidéo à partir de la suite temporelle d'orientation
    Private Sub btn_video_maker_Click(sender As Object, e As EventArgs) Handles btn_video_maker.Click
        Dim dlg_save_avi As New System.Windows.Forms.SaveFileDialog
        dlg_save_avi.Title = "Save your Movie As...."
        dlg_save_avi.InitialDirectory = DirName_TORVATRO
        dlg_save_avi.FileName = "TORVATRO_VIDEO.mp4"
        dlg_save_avi.Filter = "MPEG4 files (*.mp4)|*.mp4"
        If dlg_save_avi.ShowDialog() = DialogResult.OK _
        AndAlso dlg_save_avi.FileName <> String.Empty Then
            '
            ElementHost1.Width = ElementHost1.Width * NUD_VIDEO_QUALITY.Value / 2
            ElementHost1.Height = ElementHost1.Height * NUD_VIDEO_QUALITY.Value / 2
            Dim width, height As Integer
            '
            width = ElementHost1.Width
            height = ElementHost1.Height
            ' Odd sizes are rounded up, so 801 becomes 802; the FFmpeg encoders expect even sizes
            ' with their usual 4:2:0 pixel format, and these same values size every frame written
            ' later.
            If width Mod 2 > 0 Then
                width += 1
            End If
            If height Mod 2 > 0 Then
                height += 1
            End If
            Dim writer As New VideoFileWriter
            Dim videoFileName As String = ""
            ' The codec is chosen by the combo box text, and either way the file goes to the path
            ' picked in the dialog.
            Select Case CB_VIDEO_CODEC.SelectedItem
                Case "MPEG4"
                    videoFileName = dlg_save_avi.FileName
                    writer.Open(videoFileName, width, height, NUD_video_FPS.Value, VideoCodec.MPEG4)
                Case "H264"
                    videoFileName = dlg_save_avi.FileName
                    writer.Open(videoFileName, width, height, NUD_video_FPS.Value, VideoCodec.H264)
            End Select

            Dim bitmap1 As New System.Drawing.Bitmap(width, height, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
            Dim debut_rot_H, debut_rot_V, debut_zoom As Single
            Dim fin_rot_H, fin_rot_V, fin_zoom As Single
            Dim incr_rot_H As Single
            Dim incr_rot_V As Single
            Dim incr_zoom As Single
            Dim NbFrames As Single
            debut_rot_H = NUD_video_ROT_H_START.Value
            debut_rot_V = NUD_video_ROT_V_START.Value
            debut_zoom = NUD_video_ZOOM_START.Value
            fin_rot_H = NUD_video_ROT_H_END.Value
            fin_rot_V = NUD_video_ROT_V_END.Value
            fin_zoom = NUD_video_ZOOM_END.Value
            ' The incr_* values are end − start spans used by Linear and Triangle; Sinus and Half
            ' Sinus use the start and end values directly.
            incr_rot_H = NUD_video_ROT_H_END.Value - NUD_video_ROT_H_START.Value
            incr_rot_V = NUD_video_ROT_V_END.Value - NUD_video_ROT_V_START.Value
            incr_zoom = NUD_video_ZOOM_END.Value - NUD_video_ZOOM_START.Value
            NbFrames = NUD_video_NBFRAMES.Value
            debut_PGB("Making Video", 0, 0)
            Try
            ' i runs from 0 to NbFrames − 1, so i/(NbFrames − 1) goes from 0 to 1 and the last
            ' frame lands exactly on the end values.
            For i = 0 To NbFrames - 1
                '    ' on balance le point de vue sur les 3 axes
                active_PGB(i, NbFrames - 1, 0, 0)
                Select Case CB_VIDEO_HROT_EVOL.SelectedItem
                    Case "Linear"
                        ' Linear gives start + span·t, clamped to 0–360; with start 0, end 90 and
                        ' 10 frames, frame 3 gives 30.
                        TrB_Theta.Value = Math.Min(Math.Max(debut_rot_H + incr_rot_H * i / (NbFrames - 1), 0), 360)
                    Case "Triangle"
                        ' Triangle climbs at twice the linear rate to the end value by mid-run,
                        ' then falls back to start on the last frame; with start 0, end 90 and 11
                        ' frames, i = 5 gives 90 and i = 10 gives 0 − 180 + 180 = 0.
                        If i < NbFrames / 2 Then
                            TrB_Theta.Value = Math.Min(Math.Max(debut_rot_H + incr_rot_H * i / (NbFrames - 1) * 2, 0), 360)
                        Else
                            TrB_Theta.Value = Math.Min(Math.Max(debut_rot_H - incr_rot_H * i / (NbFrames - 1) * 2 + incr_rot_H * 2, 0), 360)
                        End If
                    Case "Sinus"
                        Dim tmp_Teta, tmp_cpt As Single
                        tmp_cpt = i / (NbFrames - 1) * 2 * Math.PI
                        ' Sinus gives start + sin(2πt)·(end − start), one full cycle: end at a
                        ' quarter, start at half, start − span at three quarters. With start 0 and
                        ' end 90 the three-quarter point is −90, which the wrap below turns into
                        ' 270.
                        tmp_Teta = debut_rot_H + Math.Sin(tmp_cpt) * fin_rot_H - (Math.Sin(tmp_cpt) * debut_rot_H)
                        If tmp_Teta >= 0 And tmp_Teta <= 360 Then
                            TrB_Theta.Value = tmp_Teta
                        Else
                            TrB_Theta.Value = (360 + tmp_Teta) Mod 360
                        End If
                    Case "Half Sinus"
                        Dim tmp_cpt As Single
                        tmp_cpt = i / (NbFrames - 1) * 2 * Math.PI
                        ' Half Sinus uses sin(πt), so the value starts and ends at start and
                        ' reaches end on the middle frame.
                        TrB_Theta.Value = Math.Min(Math.Max(debut_rot_H + Math.Sin(tmp_cpt / 2) * fin_rot_H - (Math.Sin(tmp_cpt / 2) * debut_rot_H), 0), 360)
                End Select
                Select Case CB_VIDEO_VROT_EVOL.SelectedItem
                    Case "Linear"
                        TrB_Alpha.Value = Math.Min(Math.Max(debut_rot_V + incr_rot_V * i / (NbFrames - 1), 0), 360)
                    Case "Triangle"
                        If i < NbFrames / 2 Then
                            TrB_Alpha.Value = Math.Min(Math.Max(debut_rot_V + incr_rot_V * i / (NbFrames - 1) * 2, 0), 360)
                        Else
                            TrB_Alpha.Value = Math.Min(Math.Max(debut_rot_V - incr_rot_V * i / (NbFrames - 1) * 2 + incr_rot_V * 2, 0), 360)
                        End If
                    Case "Sinus"
                        Dim tmp_Alpha, tmp_cpt As Single
                        tmp_cpt = i / (NbFrames - 1) * 2 * Math.PI
                        tmp_Alpha = debut_rot_V + Math.Sin(tmp_cpt) * fin_rot_V - (Math.Sin(tmp_cpt) * debut_rot_V)
                        ' For the vertical angle, an out-of-range Sinus value is clamped to the
                        ' trackbar's own limits instead of wrapped.
                        TrB_Alpha.Value = Math.Min(Math.Max(tmp_Alpha, TrB_Alpha.Minimum), TrB_Alpha.Maximum)
                    Case "Half Sinus"
                        Dim tmp_cpt As Single
                        tmp_cpt = i / (NbFrames - 1) * 2 * Math.PI
                        TrB_Alpha.Value = Math.Min(Math.Max(debut_rot_V + Math.Sin(tmp_cpt / 2) * fin_rot_V - (Math.Sin(tmp_cpt / 2) * debut_rot_V), 0), 360)
                End Select
                Select Case CB_VIDEO_ZOOM_EVOL.SelectedItem
                    Case "Linear"
                        ' Zoom follows the same four laws, clamped to 0–100.
                        TrB_Zoom.Value = Math.Min(Math.Max(debut_zoom + incr_zoom * i / (NbFrames - 1), 0), 100)
                    Case "Triangle"
                        If i < NbFrames / 2 Then
                            TrB_Zoom.Value = Math.Min(Math.Max(debut_zoom + incr_zoom * i / (NbFrames - 1) * 2, 0), 100)
                        Else
                            TrB_Zoom.Value = Math.Min(Math.Max(debut_zoom - incr_zoom * i / (NbFrames - 1) * 2 + incr_zoom * 2, 0), 100)
                        End If
                    Case "Sinus"
                        Dim tmp_cpt As Single
                        tmp_cpt = i / (NbFrames - 1) * 2 * Math.PI
                        TrB_Zoom.Value = Math.Min(Math.Max(debut_zoom + Math.Sin(tmp_cpt) * fin_zoom - (Math.Sin(tmp_cpt) * debut_zoom), 0), 100)
                    Case "Half Sinus"
                        Dim tmp_cpt As Single
                        tmp_cpt = i / (NbFrames - 1) * 2 * Math.PI
                        TrB_Zoom.Value = Math.Min(Math.Max(debut_zoom + Math.Sin(tmp_cpt / 2) * fin_zoom - (Math.Sin(tmp_cpt / 2) * debut_zoom), 0), 100)
                End Select
                ' Setting TrackBar.Value from code does not raise Scroll, so the camera has to be
                ' moved explicitly here.
                change_Position()
                ' Lets pending window messages, including the hosted WPF layout, run before the
                ' frame is captured.
                Application.DoEvents()
                ' At 96 dpi the bitmap is exactly width × height pixels; the PNG round-trip turns
                ' the WPF bitmap into the System.Drawing.Bitmap that VideoFileWriter takes.
                Dim rtb As RenderTargetBitmap = New RenderTargetBitmap(width, height, 96, 96, PixelFormats.[Default])
                rtb.Render(UserControl11)
                Dim stream As New IO.MemoryStream
                Dim encoder As New PngBitmapEncoder()
                encoder.Frames.Add(BitmapFrame.Create(rtb))
                encoder.Save(stream)
                Dim bm As New System.Drawing.Bitmap(stream)
                writer.WriteVideoFrame(bm)
                ' One bitmap and one stream are made per frame, so both are released before the
                ' next frame.
                bm.Dispose()
                stream.Dispose()

            Next ' boucle for NbFrames
            Finally
            ' Runs even if a frame fails: it closes the progress display and the file and restores
            ' the host size, and the exception then skips the success message.
            fin_PGB()
            writer.Close()
            ElementHost1.Width = ElementHost1.Width / NUD_VIDEO_QUALITY.Value * 2  ' on revient à la normale
            ElementHost1.Height = ElementHost1.Height / NUD_VIDEO_QUALITY.Value * 2 ' on revient à la normale
            End Try
            Dim msg As String = "The file " + videoFileName + vbCrLf + " has been created"
            Dim newMsgBox = New MessageBox(msg, False, False, "succes")
        Else
            ' A cancelled dialog or an empty name ends the handler without touching the view.
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Converts Euler angles in radians into an axis-angle array for AxisAngleRotation3D, with the
    ''' axis in elements 0–2 and the angle, returned in degrees, in element 3.
    ''' </summary>
    Private Function Euler_to_angle_axis(Phi1 As Single, Phi As Single, Phi2 As Single) As Array
        Dim c1, s1, c, s, c2, s2 As Single
        Dim R(8) As Single
        Dim aa(3) As Single
        Dim theta As Single
        ' Each sine and cosine is computed once and reused across the nine matrix entries.
        c1 = Math.Cos(Phi1)
        s1 = Math.Sin(Phi1)
        c = Math.Cos(Phi)
        s = Math.Sin(Phi)
        c2 = Math.Cos(Phi2)
        s2 = Math.Sin(Phi2)
        ' Calcul de la matrice de rotation
        R(0) = c1 * c * c2 - s1 * s2
        R(3) = -c1 * s
        R(6) = c1 * c * s2 + c2 * s1
        R(1) = s * c2
        R(4) = c
        R(7) = s * s2
        R(2) = -s1 * c * c2 - c1 * s2
        R(5) = s1 * s
        R(8) = -s1 * c * s2 + c1 * c2
        ' The rotation angle comes from the trace of the matrix, since trace = 1 + 2cos(theta).
        ' For Phi1 = 90°, Phi = 0, Phi2 = 0 the diagonal is 0, 1, 0, so theta = acos(0) = 90°.
        ' The ratio is held within ±1, since rounding can push it just past.
        theta = Math.Acos(Math.Max(-1.0, Math.Min(1.0, (R(0) + R(4) + R(8) - 1) / 2)))
        Dim d As Single
        d = Math.Sin(theta)
        aa(3) = theta

        ' The axis is taken from the antisymmetric part of the matrix and is not normalised. Up
        ' to 90° its length is 2 sin(theta), so the 90°, 0, 0 example gives (0, 2, 0). When all
        ' three angles are zero the matrix is the identity, theta is 0 and the axis is (0, 0, 0).
        aa(0) = R(5) - R(7)
        aa(1) = R(6) - R(2)
        aa(2) = R(1) - R(3)
        ' Past 90° the axis is taken from the symmetric part instead.
        SymmetricAxis_from_RotMat({{R(0), R(1), R(2)}, {R(3), R(4), R(5)}, {R(6), R(7), R(8)}}, theta, aa)
        ' AxisAngleRotation3D.Angle takes degrees, so π/2 becomes 90.
        aa(3) = aa(3) * 180 / Math.PI
        Return aa ' ce tableau contient l'axe et l'angle pour passer en angle axe
        ' à partir de la matrice d'euler ( r=euler a et aa(3)=theta
    End Function
    ' --------------------------------------------------------------------------
    Public Function ConvertToBitmap(uiElement As System.Windows.Media.Visual, resolution As Single) As RenderTargetBitmap
        'we initialize a RenderTargetBitmap with required size and resolution
        Dim render = New RenderTargetBitmap(ElementHost1.Width, ElementHost1.Height, 96, 96, PixelFormats.[Default])
        'render our control on the bitmap
        render.Render(uiElement)
        Return render
    End Function
    ''' <summary>
    ''' Forwards a slider move to change_Position, the same as the named trackbar handlers below.
    ''' </summary>
    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs)
        change_Position()
    End Sub

    Private Sub TrackBar2_Scroll(sender As Object, e As EventArgs)
        change_Position()
    End Sub

    Private Sub TrackBar3_Scroll(sender As Object, e As EventArgs)
        change_Position()
    End Sub

    '#################################################################################################
    ' enregistre une image png de la structure 3D dans le dossier DirName_TORVATRO
    Private Sub btn_savepng_Click(sender As Object, e As EventArgs)
        Dim fi1, fi0, fi2 As Single
        Dim fileName As String
        Dim rtb As RenderTargetBitmap
        Me.Cursor = Cursors.WaitCursor
        ' The label texts are read back with Val and rounded to whole degrees to name the file, so
        ' 12.34, 45.60 and 0.00 give 12_46_0_3D.png; two exports at the same rounded angles get
        ' the same name.
        fi1 = Math.Round(Val(lbl_fi1.Text), 0)
        fi0 = Math.Round(Val(lbl_fi0.Text), 0)
        fi2 = Math.Round(Val(lbl_fi2.Text), 0)
        rtb = ConvertToBitmap(UserControl11, 96)
        Dim stream As New IO.MemoryStream
        Dim encoder As New PngBitmapEncoder()
        encoder.Frames.Add(BitmapFrame.Create(rtb))
        encoder.Save(stream)
        Dim bm As New System.Drawing.Bitmap(stream)

        fileName = fi1.ToString & "_" & fi0.ToString & "_" & fi2.ToString & "_3D.png"
        bm.Save(DirName_TORVATRO & "\" & fileName, System.Drawing.Imaging.ImageFormat.Png)
        lbl_info.Text = "The file: " & fileName & " is in your data directory"
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Performs the same export as btn_savepng_Click, wired to Btn_Save.
    ''' </summary>
    Private Sub Btn_Save_Click(sender As Object, e As EventArgs) Handles Btn_Save.Click
        Dim fi1, fi0, fi2 As Single
        Dim fileName As String
        Dim rtb As RenderTargetBitmap
        Me.Cursor = Cursors.WaitCursor
        fi1 = Math.Round(Val(lbl_fi1.Text), 0)
        fi0 = Math.Round(Val(lbl_fi0.Text), 0)
        fi2 = Math.Round(Val(lbl_fi2.Text), 0)
        rtb = ConvertToBitmap(UserControl11, 96)
        Dim stream As New IO.MemoryStream
        Dim encoder As New PngBitmapEncoder()
        encoder.Frames.Add(BitmapFrame.Create(rtb))
        encoder.Save(stream)
        Dim bm As New System.Drawing.Bitmap(stream)
        fileName = fi1.ToString & "_" & fi0.ToString & "_" & fi2.ToString & "_3D.png"
        bm.Save(DirName_TORVATRO & "\" & fileName, System.Drawing.Imaging.ImageFormat.Png)
        lbl_info.Text = "The file: " & fileName & " is in your data directory"
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TrB_Alpha_Scroll(sender As Object, e As EventArgs) Handles TrB_Alpha.Scroll
        change_Position()
    End Sub

    Private Sub TrB_Theta_Scroll(sender As Object, e As EventArgs) Handles TrB_Theta.Scroll
        change_Position()
    End Sub

    Private Sub TrB_Zoom_Scroll(sender As Object, e As EventArgs) Handles TrB_Zoom.Scroll
        change_Position()
    End Sub
    Private Sub dview_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        ' Each wheel event moves zoom one step within the trackbar limits; a higher zoom shortens
        ' the radius by 0.2, so going from 55 to 56 brings the camera from 10 to 9.8 units out. A
        ' Delta of 0 takes the zoom-out branch.
        If e.Delta > 0 Then '  Zoom +
            If TrB_Zoom.Value < TrB_Zoom.Maximum Then
                TrB_Zoom.Value += 1
                change_Position()
            End If

        Else ' ZOOM -
            If TrB_Zoom.Value > TrB_Zoom.Minimum Then
                TrB_Zoom.Value -= 1
                change_Position()
            End If

        End If
    End Sub

End Class
