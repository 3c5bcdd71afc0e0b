' Shows the current 2D detector image held by Lo_X_2D as a 3D relief in a WPF Viewport3D hosted on
' a Windows Forms window, and can export that relief as a binary STL solid or as an MP4 in which
' the camera moves. Sequenceplot copies the image intensities into FPFP and calls Redraw. Redraw
' rebuilds every model group, visual and the viewport from scratch, and Init_boule turns FPFP into
' a textured height mesh. Camera and light placement come from the three trackbars and
' NUD_SphereDiam.Maximum through change_Position, so any code that sets a trackbar value itself
' must call change_Position afterwards. The STL export walks the same FPFP grid with the same
' scaling as the on-screen mesh.
Imports System.IO
Imports System.Windows.Controls.Primitives

Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Media.Imaging
Imports System.Windows
Imports System.Drawing.Imaging
Imports Forms = System.Windows.Forms
Imports System.Environment
Imports Microsoft.Win32
Imports System.Timers
Imports System.IO.Ports
Imports System.IO.Stream
Imports System.Runtime.InteropServices
Imports Accord.Video.FFMPEG
Imports Accord.Video.FFMPEG.EncodingOptions
Imports TORVATRO.Public_Functions
Imports TORVATRO.Public_Functions_3D
Imports System.Windows.Controls
Imports System.Windows.Media.Animation
Imports Accord.Math
Public Class X2_D_laboule
    Dim newpoint As New System.Drawing.Point
    ''' <summary>
    ''' leX and leY hold the cursor's offset from the window's top-left corner, taken on mouse down,
    ''' so dragging keeps the window at the same point under the cursor.
    ''' </summary>
    Dim leX As Integer
    Dim leY As Integer
    Dim newsize As New System.Drawing.Size
    Dim leW As Integer
    Dim leH As Integer

    ''' <summary>
    ''' Init_boule and Init_tole each put a fresh zero-angle rotation about Z into these two fields,
    ''' so the fields refer to whichever group was built last, while each group keeps its own
    ''' instance as its Transform.
    ''' </summary>
    Private myRotateTransform3D As RotateTransform3D
    Private myAxisAngleRotation3d As AxisAngleRotation3D
    ''' <summary>
    ''' Redraw recreates boule and tole on every pass; boule holds the relief mesh and the lights,
    ''' tole holds the grey plate and the same light instances.
    ''' </summary>
    Private boule As New Model3DGroup
    Private tole As New Model3DGroup

    ''' <summary>
    ''' This model and its mesh live as long as the form: Init_boule clears and refills the mesh in
    ''' place on every redraw, and Init_boule_STL clears it as well, which is why the STL export
    ''' ends by calling Init_boule again.
    ''' </summary>
    Private PlanSectionGeometryModel3D_sample As New GeometryModel3D
    Private PlanmeshGeometry3D_sample As New MeshGeometry3D

    Private axeX As New Model3DGroup
    Private axeY As New Model3DGroup
    Private axeZ As New Model3DGroup
    Private myModelVisual3D_axeX As New ModelVisual3D
    Private myModelVisual3D_axeY As New ModelVisual3D
    Private myModelVisual3D_axeZ As New ModelVisual3D


    ''' <summary>
    ''' The paxe groups are short cylinders placed where the X, Y and Z shafts end.
    ''' </summary>
    Private paxeX As New Model3DGroup
    Private paxeY As New Model3DGroup
    Private paxeZ As New Model3DGroup
    Private myModelVisual3D_paxeX As New ModelVisual3D
    Private myModelVisual3D_paxeY As New ModelVisual3D
    Private myModelVisual3D_paxeZ As New ModelVisual3D

    Private myDirectionalLight As DirectionalLight
    Private myViewport3D As New Viewport3D
    Private myPCamera As PerspectiveCamera

    Dim myModelVisual3D As New ModelVisual3D
    Dim myModelVisual3D_tole As New ModelVisual3D
    ''' <summary>
    ''' Plate size, set by Initcontrol to 15 by 0.1 by 15; Redraw also uses these values to place
    ''' and size the axes, so the axes start at the plate's corner whether the plate is shown or
    ''' not.
    ''' </summary>
    Dim X_tole As Single
    Dim Y_tole As Single
    Dim Z_tole As Single

    ''' <summary>
    ''' Sequenceplot fills entries 1 to PRM_nblevel and leaves entry 0 unused, so the array holds at
    ''' most 12 levels; a 13th level would raise an index-out-of-range exception.
    ''' </summary>
    Dim PRM_XNIV(12) As Single
    Dim PRM_nblevel As Integer


    Dim nb_pix_X As Integer
    Dim nb_pix_Y As Integer
    ''' <summary>
    ''' FPFP(column, row) holds one intensity per binned pixel; maxfp is the upper end of the
    ''' display scale and serves as the divisor that turns intensity into height.
    ''' </summary>
    Dim FPFP(,) As Single
    Dim maxfp As Single
    Dim minfp As Single

    Dim Type_data As String
    ''' <summary>
    ''' Degrees-to-radians factor, for example 90 * rad is about 1.5708.
    ''' </summary>
    Dim rad As Single = 0.0174532925
    Dim RAC2 As Single = Math.Sqrt(2)

    Private ImgBsh0 As ImageBrush
    Private PlanmeshGeometry3D_0 As New MeshGeometry3D
    Private PlanSectionGeometryModel3D_0 As New GeometryModel3D

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Mouse position and form location are both in screen coordinates, so their difference is
        ' the grab point inside the window.
        leX = Forms.Control.MousePosition.X - Me.Location.X
        leY = Forms.Control.MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            ' Subtracting the grab offset from the screen cursor gives the new top-left corner;
            ' with the grab at (40, 10) and the cursor at (500, 300), the form moves to (460,
            ' 290).
            newpoint = Forms.Control.MousePosition

            newpoint.X -= leX
            newpoint.Y -= leY

            Me.Location = newpoint

        End If
    End Sub
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)

        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = Forms.FormWindowState.Minimized
    End Sub

    Private Sub X2_D_laboule_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Setting Checked raises CheckedChanged, and thus Redraw, only when the value actually
        ' changes.
        CB_Show_Tole.Checked = False

        ' Item 0 of each combo box is preselected so the Select Case blocks of the video export
        ' always find a selection.
        Me.CB_VIDEO_HROT_EVOL.SelectedItem = CB_VIDEO_HROT_EVOL.Items(0)
        Me.CB_VIDEO_VROT_EVOL.SelectedItem = CB_VIDEO_VROT_EVOL.Items(0)
        Me.CB_VIDEO_ZOOM_EVOL.SelectedItem = CB_VIDEO_ZOOM_EVOL.Items(0)
        Me.CB_VIDEO_CODEC.SelectedItem = CB_VIDEO_CODEC.Items(0)
        Lbl_hkl.Text = ""


    End Sub

    ''' <summary>
    ''' Sets the sphere-size range and the plate size; it must run before Redraw, because
    ''' change_Position reads NUD_SphereDiam.Maximum and Redraw sizes the plate and the axes from
    ''' X_tole, Y_tole and Z_tole, which are zero until here.
    ''' </summary>
    Private Sub Initcontrol()
        Label14.Text = "Size (3-6):"
        NUD_SphereDiam.Maximum = 10
        NUD_SphereDiam.Value = 6

        X_tole = 15
        Y_tole = 0.1
        Z_tole = 15
        Try
            Label5.Font = New Font("Microsoft Sans Serif", 12)
            Label2.Font = New Font("Microsoft Sans Serif", 12)
            Label1.Font = New Font("Microsoft Sans Serif", 12)
            Label5.Text = "X"
            Label2.Text = "Y"
            Label1.Text = "Z"
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Entry point from the rest of the program: it does nothing unless Lo_X_2D and its current
    ''' image exist, copies the pixel data and scale, then sets up the controls and redraws.
    ''' </summary>
    Public Sub Sequenceplot()
        If Lo_X_2D Is Nothing Then Exit Sub
        If Lo_X_2D.Le_Cliche_Courant Is Nothing Then Exit Sub

        Lbl_hkl.Text = "File name : " + Lo_X_2D.Le_Cliche_Courant.Nom_Fichier
        nb_pix_X = Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin
        nb_pix_Y = Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin
        maxfp = Lo_X_2D.maxscale
        minfp = Lo_X_2D.minscale


        ' Array bounds follow the binned image size; a size of zero or less in either direction
        ' makes the upper bound negative and the loops below run zero times.
        ReDim FPFP(nb_pix_X - 1, nb_pix_Y - 1)
        For j As Integer = 0 To nb_pix_Y - 1
            For i As Integer = 0 To nb_pix_X - 1
                ' Intensite is stored row by row, so with nb_pix_X = 100 the pixel in column 3,
                ' row 2 comes from index 3 + 2 * 100 = 203.
                FPFP(i, j) = Lo_X_2D.Le_Cliche_Courant.Intensite(i + j * nb_pix_X)
            Next i
        Next j

        PRM_nblevel = Lo_X_2D.Nb_Niveaux
        For i As Integer = 0 To PRM_nblevel - 1
            ' Levels are shifted up by one, so Levels(0) lands in PRM_XNIV(1).
            PRM_XNIV(i + 1) = Lo_X_2D.Levels(i)
        Next i
        Initcontrol()
        Redraw()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole scene from scratch: new groups and visuals, optional plate, axes, relief
    ''' mesh, camera and lights, then a new Viewport3D handed to the WPF host UserControl11.
    ''' </summary>
    Private Sub Redraw()
        boule = Nothing
        tole = Nothing
        axeX = Nothing
        axeY = Nothing
        axeZ = Nothing
        paxeX = Nothing
        paxeY = Nothing
        paxeZ = Nothing
        myModelVisual3D = Nothing
        myModelVisual3D_tole = Nothing
        myModelVisual3D_axeX = Nothing
        myModelVisual3D_axeY = Nothing
        myModelVisual3D_axeZ = Nothing
        myModelVisual3D_paxeX = Nothing
        myModelVisual3D_paxeY = Nothing
        myModelVisual3D_paxeZ = Nothing
        myViewport3D = Nothing

        boule = New Model3DGroup
        tole = New Model3DGroup

        myModelVisual3D = New ModelVisual3D
        myModelVisual3D_tole = New ModelVisual3D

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
        myViewport3D = New Viewport3D

        ' The plate has to exist before init_camera_light, which adds the lights to tole as well
        ' as to boule.
        If CB_Show_Tole.Checked = True Then
            'axes pour la calibration des mesures sur la tole 
            Init_tole()
        End If

        ' The three axis shafts start at the plate's lower corner; with X_tole = 15 the X and Z
        ' shafts are 16.5 long and the Y shaft 3.75, all scaled from X_tole.
        axeX = cylindre("X", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, System.Windows.Media.Colors.GreenYellow.R, System.Windows.Media.Colors.GreenYellow.G, System.Windows.Media.Colors.GreenYellow.B)
        axeY = cylindre("Y", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 255, System.Windows.Media.Colors.DodgerBlue.R, System.Windows.Media.Colors.DodgerBlue.G, System.Windows.Media.Colors.DodgerBlue.B)
        axeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, System.Windows.Media.Colors.Red.R, System.Windows.Media.Colors.Red.G, System.Windows.Media.Colors.Red.B)
        ' Each paxe cylinder starts where its shaft ends, using the same 1.1 and 0.25 factors,
        ' with a length of 0.1 * X_tole, which is 1.5 for a plate of 15.
        paxeX = cylindre("X", -X_tole / 2 + X_tole * 1.1, -Y_tole / 2, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, System.Windows.Media.Colors.GreenYellow.R, System.Windows.Media.Colors.GreenYellow.G, System.Windows.Media.Colors.GreenYellow.B)
        paxeY = cylindre("Y", -X_tole / 2, -Y_tole / 2 + X_tole * 0.25, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, System.Windows.Media.Colors.DodgerBlue.R, System.Windows.Media.Colors.DodgerBlue.G, System.Windows.Media.Colors.DodgerBlue.B)
        paxeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2 + X_tole * 1.1, X_tole * 0.1, 0.25, 0, 15, 255, System.Windows.Media.Colors.Red.R, System.Windows.Media.Colors.Red.G, System.Windows.Media.Colors.Red.B)

        Fais_les_faces()

        ' Init_boule refills the shared mesh and sets boule's transform; it reads FPFP, maxfp and
        ' the nb_pix values, so Sequenceplot must have filled them first.
        Init_boule()

        ' The camera and lights come after Init_boule and after the new Viewport3D, because the
        ' lights are added to boule and tole and the camera is assigned to myViewport3D.
        init_camera_light()

        ' Removing before adding keeps a single copy of the relief model in boule even if it is
        ' already a child.
        boule.Children.Remove(PlanSectionGeometryModel3D_sample)

        boule.Children.Add(PlanSectionGeometryModel3D_sample)

        ' Clearing the Content of the new visuals before assigning the fresh groups leaves each
        ' visual holding only the group built in this pass.
        myModelVisual3D_tole.Content = Nothing
        myModelVisual3D_axeX.Content = Nothing
        myModelVisual3D_axeZ.Content = Nothing
        myModelVisual3D_paxeX.Content = Nothing
        myModelVisual3D_paxeZ.Content = Nothing


        myModelVisual3D.Content = Nothing
        myModelVisual3D.Content = boule

        myModelVisual3D_tole.Content = tole
        myModelVisual3D_axeX.Content = axeX
        myModelVisual3D_axeY.Content = axeY
        myModelVisual3D_axeZ.Content = axeZ

        myModelVisual3D_paxeX.Content = paxeX
        myModelVisual3D_paxeY.Content = paxeY
        myModelVisual3D_paxeZ.Content = paxeZ


        ' myModelVisual3D is added first so that it is always Children(0), which Change_la_boule
        ' relies on.
        myViewport3D.Children.Clear()

        myViewport3D.Children.Add(myModelVisual3D)
        If CB_Show_Tole.Checked = True Then myViewport3D.Children.Add(myModelVisual3D_tole)

        If CB_Shox_Axis.Checked = True Then
            myViewport3D.Children.Add(myModelVisual3D_axeX)
            myViewport3D.Children.Add(myModelVisual3D_axeY)
            myViewport3D.Children.Add(myModelVisual3D_axeZ)
            myViewport3D.Children.Add(myModelVisual3D_paxeX)
            myViewport3D.Children.Add(myModelVisual3D_paxeY)
            myViewport3D.Children.Add(myModelVisual3D_paxeZ)
        End If
        ' The second call overrides the first, so the viewport ends with HighQuality scaling.
        RenderOptions.SetBitmapScalingMode(myViewport3D, BitmapScalingMode.NearestNeighbor)
        UserControl11.Content = myViewport3D
        RenderOptions.SetBitmapScalingMode(myViewport3D, BitmapScalingMode.HighQuality)

    End Sub
    ''' <summary>
    ''' Loads labouleimage.png from mypath and sets up a textured material for
    ''' PlanSectionGeometryModel3D_0; any exception, such as a missing file, is swallowed and leaves
    ''' that model's materials as they were.
    ''' </summary>
    Private Sub Fais_les_faces()
        Dim my_Img_Src As System.Windows.Media.ImageSource
        Try
            Dim myFc_temp As System.Drawing.Bitmap = System.Drawing.Image.FromFile(mypath + "\labouleimage.png")
            myFc_temp.Dispose()

            ImgBsh0 = New ImageBrush(my_Img_Src)

            RenderOptions.SetBitmapScalingMode(ImgBsh0, BitmapScalingMode.NearestNeighbor)
            ImgBsh0.Stretch = Stretch.Fill
            ImgBsh0.TileMode = TileMode.None
            Dim _Material0 = New DiffuseMaterial(ImgBsh0)
            PlanSectionGeometryModel3D_0.Material = _Material0
            PlanSectionGeometryModel3D_0.BackMaterial = _Material0

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Requires Redraw to have run, because it casts UserControl11.Content to Viewport3D and reads
    ''' Children(0); only a Transform3DGroup is cleared, so any other transform, such as the
    ''' RotateTransform3D set by Init_boule, is left as it is.
    ''' </summary>
    Public Sub Change_la_boule()
        Dim tmp As ModelVisual3D = CType(CType(UserControl11.Content, Viewport3D).Children(0), ModelVisual3D)
        If Not tmp.Content Is Nothing Then
            Dim transform As Transform3DGroup = TryCast(tmp.Content.Transform, Transform3DGroup)
            If transform IsNot Nothing Then transform.Children.Clear()
        End If
    End Sub
    Private Sub btn_3D_printer_Click(sender As Object, e As EventArgs) Handles btn_3D_printer.Click
        ' The STL export writes the file and then rebuilds the on-screen mesh itself.
        Init_boule_STL()
    End Sub
    Private Sub CB_Shox_Axis_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Shox_Axis.CheckedChanged

        ' Any exception from Redraw is swallowed, so a toggle before an image has been loaded
        ' leaves the view as it was.
        Try

            Redraw()
        Catch ex As Exception
        End Try

    End Sub
    Private Sub CB_Show_Tole_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Show_Tole.CheckedChanged
        Try
            Redraw()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Renders one frame per step while moving the three trackbars along the chosen curves, encodes
    ''' the frames with Accord's FFmpeg writer, and restores the host size at the end.
    ''' </summary>
    Private Sub btn_video_maker_Click(sender As Object, e As EventArgs) Handles btn_video_maker.Click

        ' The host is enlarged by quality/2 so that frames are rendered at a higher resolution:
        ' quality 2 keeps the size, 4 doubles it; the Finally block divides by the same factor.
        ElementHost1.Width = Convert.ToInt32(ElementHost1.Width * NUD_VIDEO_QUALITY.Value / 2)
        ElementHost1.Height = Convert.ToInt32(ElementHost1.Height * NUD_VIDEO_QUALITY.Value / 2)
        Dim vw = ElementHost1.Width
        Dim vh = ElementHost1.Height
        ' Width and height are rounded up to even numbers for the encoder, for example 801 by 600
        ' becomes 802 by 600.
        If vw Mod 2 > 0 Then vw += 1
        If vh Mod 2 > 0 Then vh += 1

        Dim videoWriter As New VideoFileWriter()
        Dim VF_NOM As String = ""


        ' Load preselects item 0, so one of these cases always opens the writer. Both write
        ' TORVATRO_XR2D_VIDEO.mp4 in DirName_TORVATRO, so each run targets the same file.
        Select Case Me.CB_VIDEO_CODEC.SelectedItem
            Case "MPEG4"
                VF_NOM = "TORVATRO_XR2D_VIDEO.mp4"
                videoWriter.Open(DirName_TORVATRO + "\" + VF_NOM, vw, vh, NUD_video_FPS.Value, VideoCodec.MPEG4)
            Case "H264"
                VF_NOM = "TORVATRO_XR2D_VIDEO.mp4"
                videoWriter.Open(DirName_TORVATRO + "\" + VF_NOM, vw, vh, NUD_video_FPS.Value, VideoCodec.H264)
        End Select

        Dim myBitmap = New Bitmap(vw, vh, System.Drawing.Imaging.PixelFormat.Format24bppRgb)


        Dim HROT_s As Single = Convert.ToSingle(NUD_video_ROT_H_START.Value)
        Dim VROT_s As Single = Convert.ToSingle(NUD_video_ROT_V_START.Value)
        Dim ZOOM_s As Single = Convert.ToSingle(NUD_video_ZOOM_START.Value)

        Dim HROT_e As Single = Convert.ToSingle(NUD_video_ROT_H_END.Value)
        Dim VROT_e As Single = Convert.ToSingle(NUD_video_ROT_V_END.Value)
        Dim ZOOM_e As Single = Convert.ToSingle(NUD_video_ZOOM_END.Value)

        ' Signed spans from start to end; a negative span makes the Linear and Triangle cases run
        ' backwards.
        Dim HROT_l As Single = Convert.ToSingle(NUD_video_ROT_H_END.Value - NUD_video_ROT_H_START.Value)
        Dim VROT_l As Single = Convert.ToSingle(NUD_video_ROT_V_END.Value - NUD_video_ROT_V_START.Value)
        Dim ZOOM_l As Single = Convert.ToSingle(NUD_video_ZOOM_END.Value - NUD_video_ZOOM_START.Value)

        Dim NB_FRAMES As Single = Convert.ToSingle(NUD_video_NBFRAMES.Value)


        debut_PGB("Making Video", 0, 0)

        Try
        ' Frame i maps to t = i / (NB_FRAMES - 1), so the first frame uses the start values and
        ' the last frame the end values.
        For i As Single = 0 To NB_FRAMES - 1
            active_PGB(i, NB_FRAMES - 1, 0, 0)

            Select Case Me.CB_VIDEO_HROT_EVOL.SelectedItem
                Case "Linear"
                    ' Linear moves from start to end and is clamped to 0-360; with start 0, end
                    ' 180 and 11 frames, frame 5 gives 90.
                    Me.TrB_Theta.Value = Math.Min(Math.Max(HROT_s + HROT_l * i / (NB_FRAMES - 1), 0), 360)
                Case "Triangle"
                    ' Triangle climbs at twice the rate to the end value at mid-run and then
                    ' returns to the start; with start 0, end 180 and 11 frames, frame 5 gives 180
                    ' and frame 10 gives 0.
                    If i < NB_FRAMES / 2 Then Me.TrB_Theta.Value = Math.Min(Math.Max(HROT_s + HROT_l * i / (NB_FRAMES - 1) * 2, 0), 360) Else Me.TrB_Theta.Value = Math.Min(Math.Max(HROT_s - HROT_l * i / (NB_FRAMES - 1) * 2 + HROT_l * 2, 0), 360)
                Case "Sinus"
                    ' Sinus computes start + sin(2πt) * (end - start): it reaches the end value at
                    ' a quarter of the run, is back at the start at half, and swings to 2*start -
                    ' end at three quarters.
                    Dim tmp As Single = i / (NB_FRAMES - 1) * 2 * Math.PI
                    Dim tmp1 As Single = HROT_s + Math.Sin(tmp) * HROT_e - Math.Sin(tmp) * HROT_s
                    ' Out-of-range angles are wrapped rather than clamped: with start 0 and end
                    ' 90, three quarters of the run gives -90, which becomes (360 - 90) Mod 360 =
                    ' 270.
                    If (tmp1 >= 0 And tmp1 <= 360) Then Me.TrB_Theta.Value = tmp1 Else Me.TrB_Theta.Value = (360 + tmp1) Mod 360

                Case "Half Sinus"
                    Dim tmp As Single = i / (NB_FRAMES - 1) * 2 * Math.PI
                    ' Half Sinus uses sin(πt): it rises from start to end at mid-run and falls
                    ' back to start on the last frame.
                    Me.TrB_Theta.Value = Math.Min(Math.Max(HROT_s + Math.Sin(tmp / 2) * HROT_e - Math.Sin(tmp / 2) * HROT_s, 0), 360)
            End Select

            Select Case Me.CB_VIDEO_VROT_EVOL.SelectedItem
                Case "Linear"
                    Me.TrB_Alpha.Value = Math.Min(Math.Max(VROT_s + VROT_l * i / (NB_FRAMES - 1), 0), 360)
                Case "Triangle"
                    If i < NB_FRAMES / 2 Then Me.TrB_Alpha.Value = Math.Min(Math.Max(VROT_s + VROT_l * i / (NB_FRAMES - 1) * 2, 0), 360) Else Me.TrB_Alpha.Value = Math.Min(Math.Max(VROT_s - VROT_l * i / (NB_FRAMES - 1) * 2 + VROT_l * 2, 0), 360)
                Case "Sinus"
                    Dim tmp As Single = i / (NB_FRAMES - 1) * 2 * Math.PI
                    Dim tmp1 As Single = VROT_s + Math.Sin(tmp) * VROT_e - Math.Sin(tmp) * VROT_s
                    ' The vertical Sinus case is clamped to the trackbar's own minimum and maximum
                    ' instead of 0-360.
                    Me.TrB_Alpha.Value = Math.Min(Math.Max(tmp1, Me.TrB_Alpha.Minimum), Me.TrB_Alpha.Maximum)

                Case "Half Sinus"
                    Dim tmp As Single = i / (NB_FRAMES - 1) * 2 * Math.PI
                    Me.TrB_Alpha.Value = Math.Min(Math.Max(VROT_s + Math.Sin(tmp / 2) * VROT_e - Math.Sin(tmp / 2) * VROT_s, 0), 360)

            End Select


            Select Case Me.CB_VIDEO_ZOOM_EVOL.SelectedItem
                Case "Linear"
                    ' Zoom uses the same curves as the angles but is clamped to 0-100.
                    Me.TrB_Zoom.Value = Math.Min(Math.Max(ZOOM_s + ZOOM_l * i / (NB_FRAMES - 1), 0), 100)
                Case "Triangle"
                    If i < NB_FRAMES / 2 Then Me.TrB_Zoom.Value = Math.Min(Math.Max(ZOOM_s + ZOOM_l * i / (NB_FRAMES - 1) * 2, 0), 100) Else Me.TrB_Zoom.Value = Math.Min(Math.Max(ZOOM_s - ZOOM_l * i / (NB_FRAMES - 1) * 2 + ZOOM_l * 2, 0), 100)

                Case "Sinus"
                    Dim tmp As Single = i / (NB_FRAMES - 1) * 2 * Math.PI
                    Me.TrB_Zoom.Value = Math.Min(Math.Max(ZOOM_s + Math.Sin(tmp) * ZOOM_e - Math.Sin(tmp) * ZOOM_s, 0), 100)
                Case "Half Sinus"
                    Dim tmp As Single = i / (NB_FRAMES - 1) * 2 * Math.PI
                    Me.TrB_Zoom.Value = Math.Min(Math.Max(ZOOM_s + Math.Sin(tmp / 2) * ZOOM_e - Math.Sin(tmp / 2) * ZOOM_s, 0), 100)
            End Select


            ' Setting Value from code does not raise Scroll, so the camera has to be moved
            ' explicitly.
            change_Position()
            ' DoEvents lets the hosted WPF scene take the new camera position before the frame is
            ' captured.
            Forms.Application.DoEvents()
            ' The frame is rendered at 96 dpi to the even-rounded size, so it matches the size the
            ' writer was opened with.
            Dim rtb As RenderTargetBitmap = New RenderTargetBitmap(vw, vh, 96, 96, PixelFormats.Default)

            rtb.Render(UserControl11)
            Dim enc As PngBitmapEncoder = New PngBitmapEncoder()
            enc.Frames.Add(BitmapFrame.Create(rtb))
            Dim memoriystr As New MemoryStream()
            enc.Save(memoriystr)
            ' The WPF bitmap is PNG-encoded into memory and decoded as a GDI+ Bitmap, because
            ' WriteVideoFrame takes a System.Drawing.Bitmap.
            Dim image As Bitmap = New Bitmap(memoriystr)
            videoWriter.WriteVideoFrame(image)
            image.Dispose()
            memoriystr.Dispose()

        Next i
        Finally
        ' The Finally block closes the progress bar, the writer and the enlarged host even if
        ' rendering fails partway.
        fin_PGB()


        videoWriter.Close()
        ElementHost1.Width = Convert.ToInt32(ElementHost1.Width / NUD_VIDEO_QUALITY.Value * 2)
        ElementHost1.Height = Convert.ToInt32(ElementHost1.Height / NUD_VIDEO_QUALITY.Value * 2)
        End Try

        ' The success message comes after the Finally block, so it is shown only when the loop
        ' finished without an exception.
        Dim mensage As String = "The file " + VF_NOM + vbCrLf + " has been created in your working directory: " + vbCrLf + DirName_TORVATRO

        Dim MessageBoite = New TORVATRO.MessageBox(mensage, False, False, "succes")
        Dim reponse As DialogResult = MessageBoite.ShowDialog()
        Select Case reponse
            Case Forms.DialogResult.Yes
            Case Forms.DialogResult.No
        End Select

        Exit Sub


    End Sub

    ''' <summary>
    ''' Builds the relief from FPFP as one quad per pair of neighbouring pixels, with the X-Z plane
    ''' as the image plane and Y as height, then textures it with the 2D plot rendered by Lo_X_2D.
    ''' </summary>
    Public Sub Init_boule()

        Dim myNormalCollection As New Vector3DCollection
        Dim myPositionCollection As New Point3DCollection
        Dim myTextureCoordinates As New PointCollection
        Dim myTriangleIndices As New Int32Collection
        Dim myTriangleIndicesCollection(0) As Int32Collection
        Dim myTextureCoordinatesCollection(0) As PointCollection
        Dim myPoints0(0) As Point3DCollection
        Dim p1, p2, p3, p4 As Point3D


        Dim rs_theta_phi_y As Single = Convert.ToInt32(NUD_elevation.Value)

        Dim mySphereDiam = Convert.ToInt32(NUD_SphereDiam.Value)

        ' Heights are scaled so that an intensity equal to maxfp rises to the elevation value:
        ' with elevation 5 and maxfp 1000, an intensity of 400 gives a height of 2; a maxfp of
        ' zero gives an infinite or NaN ratio, since Single division does not throw.
        Dim RAPPORT_hauteur As Single = (rs_theta_phi_y) / maxfp

        Dim jum_inx As Single = mySphereDiam

        Dim X2_rac As Single = RAC2

        ' The grid spans 15 units across X whatever the pixel count; with 100 pixels each step is
        ' 0.15.
        Dim ammpl_X As Single = 15 / (nb_pix_X)
        Dim ammpl_Y As Single = 15 / (nb_pix_Y)
        Dim x1, x2, y1, y2, z1, z2, z3, z4 As Single

        ' The mesh is emptied first because the same instance is refilled on every redraw.
        PlanmeshGeometry3D_sample.TextureCoordinates.Clear()

        PlanmeshGeometry3D_sample.TriangleIndices.Clear()

        PlanmeshGeometry3D_sample.Positions.Clear()
        PlanSectionGeometryModel3D_sample.Geometry = Nothing

        debut_pgb("3D plotting in progress", 0, 0)

        ' napiam is the index of the current quad's first vertex; it starts at -4 so the first
        ' increment makes the first quad use vertices 0 to 3.
        Dim napiam As Long = -4
        For i As Integer = 0 To (nb_pix_X - 2)
            ' x1 and z2 are the X positions of columns i and i+1; with 100 pixels, column 0 gives
            ' -7.425 and -7.275, and the last pair ends at +7.425, so the grid is centred on the
            ' origin.
            x1 = (i - nb_pix_X / 2 + 0.5) * ammpl_X
            z2 = (i - nb_pix_X / 2 + 1 + 0.5) * ammpl_X

            ' The progress bar is only updated every 20 columns.
            If i Mod 20 = 0 Then active_pgb(i, nb_pix_X - 2, 0, 0)
            For j As Integer = 0 To (nb_pix_Y - 2)
                napiam += 4
                ' y1 and z1 are the Z positions of rows j and j+1; they are scaled by ammpl_X too,
                ' so both directions share the same step.
                y1 = (j - nb_pix_Y / 2 + 0.5) * ammpl_X
                z1 = (j - nb_pix_Y / 2 + 1 + 0.5) * ammpl_X


                ' x2, z3, z4 and y2 are the scaled heights of the four corners (i, j+1), (i, j),
                ' (i+1, j) and (i+1, j+1).
                x2 = FPFP(i, j + 1) * RAPPORT_hauteur
                z3 = FPFP(i, j) * RAPPORT_hauteur
                z4 = FPFP(i + 1, j) * RAPPORT_hauteur
                y2 = FPFP(i + 1, j + 1) * RAPPORT_hauteur


                ' Each quad gets four vertices of its own instead of sharing them with its
                ' neighbours, so the mesh holds 4 * (nb_pix_X - 1) * (nb_pix_Y - 1) positions.
                p1 = New Point3D(x1, x2, z1)
                p2 = New Point3D(x1, z3, y1)
                p3 = New Point3D(z2, z4, y1)
                p4 = New Point3D(z2, y2 + 0, z1)

                ' Two triangles per quad, (0, 1, 2) and (0, 2, 3), offset by napiam.
                PlanmeshGeometry3D_sample.TriangleIndices.Add(0 + napiam)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(1 + napiam)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(2 + napiam)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(0 + napiam)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(2 + napiam)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(3 + napiam)

                PlanmeshGeometry3D_sample.Positions.Add(p1)
                PlanmeshGeometry3D_sample.Positions.Add(p2)
                PlanmeshGeometry3D_sample.Positions.Add(p3)
                PlanmeshGeometry3D_sample.Positions.Add(p4)

                ' Texture coordinates reuse each vertex's X and Z world position, so the image
                ' lies over the grid in the same column and row layout, and the brush is set to
                ' Stretch.Fill.
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New Point(x1, z1))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New Point(x1, y1))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New Point(z2, y1))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New Point(z2, z1))
            Next j


        Next i

        PlanSectionGeometryModel3D_sample.Geometry = PlanmeshGeometry3D_sample

        Dim le_graphics As System.Drawing.Graphics

        Dim taille As System.Windows.Size
        taille = New System.Windows.Size(nb_pix_X, nb_pix_Y)
        ' The texture bitmap has one pixel per binned image pixel.
        Dim fabrigue As New System.Drawing.Bitmap(taille.Width, taille.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        ' Le_graphics is pointed at this bitmap before Plot_Graphics is called, and it is disposed
        ' once the WPF copy has been made.
        Lo_X_2D.Le_graphics = System.Drawing.Graphics.FromImage(fabrigue)
        Lo_X_2D.Plot_Graphics()
        Dim LImage As System.Windows.Media.ImageSource
        ' The handle from GetHbitmap is a GDI object that the garbage collector does not free, so
        ' DeleteObject releases it right after CreateBitmapSourceFromHBitmap has copied the
        ' pixels.
        Dim hBmp As IntPtr = fabrigue.GetHbitmap
        LImage = System.Windows.Interop.Imaging.CreateBitmapSourceFromHBitmap(hBmp, IntPtr.Zero, System.Windows.Int32Rect.Empty, System.Windows.Media.Imaging.BitmapSizeOptions.FromEmptyOptions)
        DeleteObject(hBmp)
        Lo_X_2D.Le_graphics.Dispose()
        fabrigue.Dispose()
        ImgBsh0 = New ImageBrush(LImage)

        RenderOptions.SetBitmapScalingMode(ImgBsh0, BitmapScalingMode.NearestNeighbor)
        ImgBsh0.Stretch = Stretch.Fill
        ImgBsh0.TileMode = TileMode.None

        Dim _Material0 = New DiffuseMaterial(ImgBsh0)
        ' The plotted image is applied to the relief as its BackMaterial.
        PlanSectionGeometryModel3D_sample.BackMaterial = _Material0
        fin_pgb()

        ' A rotation of zero degrees about Z leaves the relief unmoved.
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        boule.Transform = myRotateTransform3D

    End Sub
    ''' <summary>
    ''' Writes the relief as a closed binary STL solid with Z as height: the top surface, four side
    ''' walls down to Z = 0 and a two-triangle base, then rebuilds the display mesh.
    ''' </summary>
    Public Sub Init_boule_STL()


        Dim myNormalCollection As New Vector3DCollection
        Dim myPositionCollection As New Point3DCollection
        Dim myTextureCoordinates As New PointCollection
        Dim myTriangleIndices As New Int32Collection
        Dim myTriangleIndicesCollection(0) As Int32Collection
        Dim myTextureCoordinatesCollection(0) As PointCollection
        Dim myPoints0(0) As Point3DCollection
        Dim p1, p2, p3, p4, p1b, p2b, p3b, p4b As Point3D


        Dim rs_theta_phi_y As Single = Convert.ToInt32(NUD_elevation.Value)

        Dim mySphereDiam = Convert.ToInt32(NUD_SphereDiam.Value)

        Dim RAPPORT_hauteur As Single = (rs_theta_phi_y) / maxfp

        Dim jum_inx As Single = mySphereDiam

        Dim X2_rac As Single = RAC2

        Dim ammpl_X As Single = 15 / (nb_pix_X)
        Dim ammpl_Y As Single = 15 / (nb_pix_Y)
        Dim x1, x2, y1, y2, z1, z2, z3, z4 As Single

        PlanmeshGeometry3D_sample.TextureCoordinates.Clear()

        PlanmeshGeometry3D_sample.TriangleIndices.Clear()

        PlanmeshGeometry3D_sample.Positions.Clear()
        PlanSectionGeometryModel3D_sample.Geometry = Nothing
        Dim n As Media3D.Vector3D

        Dim pt_att As UInt16 = 0


        ' Deleting first means the OpenOrCreate stream below never keeps bytes from a longer
        ' earlier file; FileInfo.Delete does nothing when the file is missing.
        Dim myI As FileInfo = New FileInfo(Lo_X_2D.Dirname + "\3Dprinter.stl")
        myI.Delete()

        ' The facet count must match what the loops write: two per cell, two per cell along each
        ' of the four borders, plus two for the base; with 4 by 3 pixels this is 12 + 12 + 8 + 2 =
        ' 34.
        Dim nb_facettes As Integer = (nb_pix_X - 1) * (nb_pix_Y - 1) * 2 + (nb_pix_X - 1) * 4 + (nb_pix_Y - 1) * 4 + 2
        Dim stl_output As New FileStream(Lo_X_2D.Dirname + "\3Dprinter.stl", FileMode.OpenOrCreate, FileAccess.Write)
        Dim TRIG_writer As New BinaryWriter(stl_output)
        ' BinaryWriter prefixes a string with its length, so these 79 characters plus one length
        ' byte fill exactly the 80-byte header of the binary STL format.
        TRIG_writer.Write("1234567890123456789012345678901234567890123456789012345678901234567890123456789")
        ' The count is written as a 4-byte little-endian integer, in the place where the format
        ' expects the unsigned 32-bit triangle count.
        TRIG_writer.Write(nb_facettes)

        debut_PGB("Bulding STL 3D file in progress", 0, 0)

        Dim myColor As System.Windows.Media.Color = System.Windows.Media.Color.FromArgb(255, 255, 0, 0)

        For i As Integer = 0 To (nb_pix_X - 2)
            x1 = (i - nb_pix_X / 2 + 0.5) * ammpl_X
            z2 = (i - nb_pix_X / 2 + 1 + 0.5) * ammpl_X
            If i Mod 20 = 0 Then active_pgb(i, nb_pix_X - 2, 0, 0)
            For j As Integer = 0 To (nb_pix_Y - 2)
                ' Rows use ammpl_X here as well, which keeps the file's grid the same as the
                ' on-screen one.
                y1 = (j - nb_pix_Y / 2 + 0.5) * ammpl_X
                z1 = (j - nb_pix_Y / 2 + 1 + 0.5) * ammpl_X


                x2 = FPFP(i, j + 1) * RAPPORT_hauteur
                z3 = FPFP(i, j) * RAPPORT_hauteur
                z4 = FPFP(i + 1, j) * RAPPORT_hauteur
                y2 = FPFP(i + 1, j + 1) * RAPPORT_hauteur


                ' Unlike the display mesh, the height goes to Z and the row position to Y.
                p1 = New Point3D(x1, z1, x2)
                p2 = New Point3D(x1, y1, z3)
                p3 = New Point3D(z2, y1, z4)
                p4 = New Point3D(z2, z1, y2)

                ' Each facet is written as 50 bytes: the normal from Dview.CalculateNormal, three
                ' vertices as 4-byte Singles, and a 2-byte attribute.
                n = My.Forms.Dview.CalculateNormal(p1, p2, p4)
                TRIG_writer.Write(CSng(n.X))
                TRIG_writer.Write(CSng(n.Y))
                TRIG_writer.Write(CSng(n.Z))

                ' Coordinates are multiplied by 10, so the 15-unit grid spans about 150 units in
                ' the file.
                TRIG_writer.Write(CSng(p1.X * 10))
                TRIG_writer.Write(CSng(p1.Y * 10))
                TRIG_writer.Write(CSng(p1.Z * 10))

                TRIG_writer.Write(CSng(p2.X * 10))
                TRIG_writer.Write(CSng(p2.Y * 10))
                TRIG_writer.Write(CSng(p2.Z * 10))

                TRIG_writer.Write(CSng(p4.X * 10))
                TRIG_writer.Write(CSng(p4.Y * 10))
                TRIG_writer.Write(CSng(p4.Z * 10))

                ' The attribute field is always written as zero.
                TRIG_writer.Write(pt_att)


                ' The second top triangle (p4, p2, p3) completes the cell together with (p1, p2,
                ' p4).
                n = My.Forms.Dview.CalculateNormal(p4, p2, p3)
                TRIG_writer.Write(CSng(n.X))
                TRIG_writer.Write(CSng(n.Y))
                TRIG_writer.Write(CSng(n.Z))

                TRIG_writer.Write(CSng(p4.X * 10))
                TRIG_writer.Write(CSng(p4.Y * 10))
                TRIG_writer.Write(CSng(p4.Z * 10))

                TRIG_writer.Write(CSng(p2.X * 10))
                TRIG_writer.Write(CSng(p2.Y * 10))
                TRIG_writer.Write(CSng(p2.Z * 10))

                TRIG_writer.Write(CSng(p3.X * 10))
                TRIG_writer.Write(CSng(p3.Y * 10))
                TRIG_writer.Write(CSng(p3.Z * 10))

                TRIG_writer.Write(pt_att)

                ' The first row gets a wall from its front edge down to Z = 0, made of two
                ' triangles.
                If j = 0 Then
                    p1b = New Point3D(x1, y1, 0)
                    n = My.Forms.Dview.CalculateNormal(p2, p1b, p3)
                    TRIG_writer.Write(CSng(n.X))
                    TRIG_writer.Write(CSng(n.Y))
                    TRIG_writer.Write(CSng(n.Z))

                    TRIG_writer.Write(CSng(p2.X * 10))
                    TRIG_writer.Write(CSng(p2.Y * 10))
                    TRIG_writer.Write(CSng(p2.Z * 10))

                    TRIG_writer.Write(CSng(p1b.X * 10))
                    TRIG_writer.Write(CSng(p1b.Y * 10))
                    TRIG_writer.Write(CSng(p1b.Z * 10))

                    TRIG_writer.Write(CSng(p3.X * 10))
                    TRIG_writer.Write(CSng(p3.Y * 10))
                    TRIG_writer.Write(CSng(p3.Z * 10))

                    TRIG_writer.Write(pt_att)


                    p2b = New Point3D(z2, y1, 0)

                    n = My.Forms.Dview.CalculateNormal(p1b, p2b, p3)
                    TRIG_writer.Write(CSng(n.X))
                    TRIG_writer.Write(CSng(n.Y))
                    TRIG_writer.Write(CSng(n.Z))

                    TRIG_writer.Write(CSng(p1b.X * 10))
                    TRIG_writer.Write(CSng(p1b.Y * 10))
                    TRIG_writer.Write(CSng(p1b.Z * 10))

                    TRIG_writer.Write(CSng(p2b.X * 10))
                    TRIG_writer.Write(CSng(p2b.Y * 10))
                    TRIG_writer.Write(CSng(p2b.Z * 10))

                    TRIG_writer.Write(CSng(p3.X * 10))
                    TRIG_writer.Write(CSng(p3.Y * 10))
                    TRIG_writer.Write(CSng(p3.Z * 10))

                    TRIG_writer.Write(pt_att)

                End If

                ' The last row gets a wall from its back edge down to Z = 0.
                If j = (nb_pix_Y - 2) Then
                    p1b = New Point3D(x1, z1, 0)
                    n = My.Forms.Dview.CalculateNormal(p4, p1b, p1)
                    TRIG_writer.Write(CSng(n.X))
                    TRIG_writer.Write(CSng(n.Y))
                    TRIG_writer.Write(CSng(n.Z))

                    TRIG_writer.Write(CSng(p4.X * 10))
                    TRIG_writer.Write(CSng(p4.Y * 10))
                    TRIG_writer.Write(CSng(p4.Z * 10))

                    TRIG_writer.Write(CSng(p1b.X * 10))
                    TRIG_writer.Write(CSng(p1b.Y * 10))
                    TRIG_writer.Write(CSng(p1b.Z * 10))

                    TRIG_writer.Write(CSng(p1.X * 10))
                    TRIG_writer.Write(CSng(p1.Y * 10))
                    TRIG_writer.Write(CSng(p1.Z * 10))

                    TRIG_writer.Write(pt_att)


                    p2b = New Point3D(z2, z1, 0)

                    n = My.Forms.Dview.CalculateNormal(p4, p2b, p1b)
                    TRIG_writer.Write(CSng(n.X))
                    TRIG_writer.Write(CSng(n.Y))
                    TRIG_writer.Write(CSng(n.Z))

                    TRIG_writer.Write(CSng(p4.X * 10))
                    TRIG_writer.Write(CSng(p4.Y * 10))
                    TRIG_writer.Write(CSng(p4.Z * 10))

                    TRIG_writer.Write(CSng(p2b.X * 10))
                    TRIG_writer.Write(CSng(p2b.Y * 10))
                    TRIG_writer.Write(CSng(p2b.Z * 10))

                    TRIG_writer.Write(CSng(p1b.X * 10))
                    TRIG_writer.Write(CSng(p1b.Y * 10))
                    TRIG_writer.Write(CSng(p1b.Z * 10))

                    TRIG_writer.Write(pt_att)

                End If

                ' The first column gets a wall from its left edge down to Z = 0.
                If i = 0 Then
                    p1b = New Point3D(x1, y1, 0)
                    n = My.Forms.Dview.CalculateNormal(p1, p1b, p2)
                    TRIG_writer.Write(CSng(n.X))
                    TRIG_writer.Write(CSng(n.Y))
                    TRIG_writer.Write(CSng(n.Z))

                    TRIG_writer.Write(CSng(p1.X * 10))
                    TRIG_writer.Write(CSng(p1.Y * 10))
                    TRIG_writer.Write(CSng(p1.Z * 10))

                    TRIG_writer.Write(CSng(p1b.X * 10))
                    TRIG_writer.Write(CSng(p1b.Y * 10))
                    TRIG_writer.Write(CSng(p1b.Z * 10))

                    TRIG_writer.Write(CSng(p2.X * 10))
                    TRIG_writer.Write(CSng(p2.Y * 10))
                    TRIG_writer.Write(CSng(p2.Z * 10))

                    TRIG_writer.Write(pt_att)

                    p2b = New Point3D(x1, z1, 0)

                    n = My.Forms.Dview.CalculateNormal(p1, p2b, p1b)

                    TRIG_writer.Write(CSng(n.X))
                    TRIG_writer.Write(CSng(n.Y))
                    TRIG_writer.Write(CSng(n.Z))

                    TRIG_writer.Write(CSng(p1.X * 10))
                    TRIG_writer.Write(CSng(p1.Y * 10))
                    TRIG_writer.Write(CSng(p1.Z * 10))

                    TRIG_writer.Write(CSng(p2b.X * 10))
                    TRIG_writer.Write(CSng(p2b.Y * 10))
                    TRIG_writer.Write(CSng(p2b.Z * 10))

                    TRIG_writer.Write(CSng(p1b.X * 10))
                    TRIG_writer.Write(CSng(p1b.Y * 10))
                    TRIG_writer.Write(CSng(p1b.Z * 10))

                    TRIG_writer.Write(pt_att)


                End If

                ' The last column gets a wall from its right edge down to Z = 0; when nb_pix_X is
                ' 2 both column walls are written for the same cell, which the facet count already
                ' includes.
                If (i = nb_pix_X - 2) Then
                    p1b = New Point3D(z2, y1, 0)

                    n = My.Forms.Dview.CalculateNormal(p3, p1b, p4)
                    TRIG_writer.Write(CSng(n.X))
                    TRIG_writer.Write(CSng(n.Y))
                    TRIG_writer.Write(CSng(n.Z))

                    TRIG_writer.Write(CSng(p3.X * 10))
                    TRIG_writer.Write(CSng(p3.Y * 10))
                    TRIG_writer.Write(CSng(p3.Z * 10))

                    TRIG_writer.Write(CSng(p1b.X * 10))
                    TRIG_writer.Write(CSng(p1b.Y * 10))
                    TRIG_writer.Write(CSng(p1b.Z * 10))

                    TRIG_writer.Write(CSng(p4.X * 10))
                    TRIG_writer.Write(CSng(p4.Y * 10))
                    TRIG_writer.Write(CSng(p4.Z * 10))

                    TRIG_writer.Write(pt_att)

                    p2b = New Point3D(z2, z1, 0)

                    n = My.Forms.Dview.CalculateNormal(p1b, p2b, p4)
                    TRIG_writer.Write(CSng(n.X))
                    TRIG_writer.Write(CSng(n.Y))
                    TRIG_writer.Write(CSng(n.Z))

                    TRIG_writer.Write(CSng(p1b.X * 10))
                    TRIG_writer.Write(CSng(p1b.Y * 10))
                    TRIG_writer.Write(CSng(p1b.Z * 10))

                    TRIG_writer.Write(CSng(p2b.X * 10))
                    TRIG_writer.Write(CSng(p2b.Y * 10))
                    TRIG_writer.Write(CSng(p2b.Z * 10))

                    TRIG_writer.Write(CSng(p4.X * 10))
                    TRIG_writer.Write(CSng(p4.Y * 10))
                    TRIG_writer.Write(CSng(p4.Z * 10))

                    TRIG_writer.Write(pt_att)

                End If


            Next j
        Next i


        ' 'bas gauche
        x1 = (-nb_pix_X / 2 + 0.5) * ammpl_X
        ' These corners equal the outer edges of the first and last cells, so the base meets the
        ' bottom of the four walls.
        z2 = (nb_pix_X / 2 - 0.5) * ammpl_X
        y1 = (-nb_pix_Y / 2 + 0.5) * ammpl_X
        z1 = (nb_pix_Y / 2 - 0.5) * ammpl_X

        p1 = New Point3D(x1, z1, 0)
        p2 = New Point3D(x1, y1, 0)
        p3 = New Point3D(z2, y1, 0)
        p4 = New Point3D(z2, z1, 0)


        ' Two triangles at Z = 0 close the solid from below.
        n = My.Forms.Dview.CalculateNormal(p4, p2, p1)
        TRIG_writer.Write(CSng(n.X))
        TRIG_writer.Write(CSng(n.Y))
        TRIG_writer.Write(CSng(n.Z))

        TRIG_writer.Write(CSng(p4.X * 10))
        TRIG_writer.Write(CSng(p4.Y * 10))
        TRIG_writer.Write(CSng(p4.Z * 10))

        TRIG_writer.Write(CSng(p2.X * 10))
        TRIG_writer.Write(CSng(p2.Y * 10))
        TRIG_writer.Write(CSng(p2.Z * 10))

        TRIG_writer.Write(CSng(p1.X * 10))
        TRIG_writer.Write(CSng(p1.Y * 10))
        TRIG_writer.Write(CSng(p1.Z * 10))

        TRIG_writer.Write(pt_att)

        n = My.Forms.Dview.CalculateNormal(p3, p2, p4)
        TRIG_writer.Write(CSng(n.X))
        TRIG_writer.Write(CSng(n.Y))
        TRIG_writer.Write(CSng(n.Z))

        TRIG_writer.Write(CSng(p3.X * 10))
        TRIG_writer.Write(CSng(p3.Y * 10))
        TRIG_writer.Write(CSng(p3.Z * 10))

        TRIG_writer.Write(CSng(p2.X * 10))
        TRIG_writer.Write(CSng(p2.Y * 10))
        TRIG_writer.Write(CSng(p2.Z * 10))

        TRIG_writer.Write(CSng(p4.X * 10))
        TRIG_writer.Write(CSng(p4.Y * 10))
        TRIG_writer.Write(CSng(p4.Z * 10))

        TRIG_writer.Write(pt_att)

        ' Closing the writer also closes the file stream.
        TRIG_writer.Close()

        fin_PGB()
        ' The shared mesh was cleared at the start of the export, so it is rebuilt here to restore
        ' the on-screen relief.
        Init_boule()

        Dim MensageDone = New MessageBox("The 3Dprinter.stl file has been created in your data directory.", False, True, "info")
        Dim receipe6 As DialogResult = MensageDone.ShowDialog()
        Select Case receipe6
            Case Forms.DialogResult.Yes
            Case Forms.DialogResult.No
        End Select


    End Sub

    ''' <summary>
    ''' Builds the grey plate as a box centred on the origin, 12 triangles with two per face, with a
    ''' zero-angle rotation as its transform.
    ''' </summary>
    Public Sub Init_tole()

        Dim p1, p2, p3, p4, p5, p6, p7, p8 As Point3D
        Dim MyColor As Media.Color
        MyColor = New Color()

        MyColor = System.Windows.Media.Color.FromArgb(255, 155, 155, 155)


        Dim X2tole As Single = X_tole / 2
        Dim Y2tole As Single = Y_tole / 2
        Dim Z2tole As Single = Z_tole / 2

        ' p1 to p4 are the lower face (Y = -Y_tole/2) and p5 to p8 the upper face, going round in
        ' the same order.
        p1 = New Point3D(-X_tole / 2, -Y_tole / 2, -Z_tole / 2)
        p2 = New Point3D(X_tole / 2, -Y_tole / 2, -Z_tole / 2)
        p3 = New Point3D(X_tole / 2, -Y_tole / 2, Z_tole / 2)
        p4 = New Point3D(-X_tole / 2, -Y_tole / 2, Z_tole / 2)
        p5 = New Point3D(-X_tole / 2, Y_tole / 2, -Z_tole / 2)
        p6 = New Point3D(X_tole / 2, Y_tole / 2, -Z_tole / 2)
        p7 = New Point3D(X_tole / 2, Y_tole / 2, Z_tole / 2)
        p8 = New Point3D(-X_tole / 2, Y_tole / 2, Z_tole / 2)

        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p4, p3, p7, MyColor))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p4, p7, p8, MyColor))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p3, p2, p6, MyColor))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p3, p6, p7, MyColor))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p2, p1, p5, MyColor))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p2, p5, p6, MyColor))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p1, p4, p8, MyColor))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p1, p8, p5, MyColor))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p8, p7, p6, MyColor))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p8, p6, p5, MyColor))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p3, p4, p1, MyColor))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p3, p1, p2, MyColor))
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        tole.Transform = myRotateTransform3D

    End Sub

    ''' <summary>
    ''' Creates a perspective camera and white lights; the same directional and ambient light
    ''' instances are added to both tole and boule.
    ''' </summary>
    Private Sub init_camera_light()
        myPCamera = New PerspectiveCamera()
        myDirectionalLight = New DirectionalLight()
        myDirectionalLight.Color = Media.Colors.White

        ' The camera and the light must exist before change_Position, which positions them only
        ' when they are not Nothing.
        change_Position()
        myPCamera.FieldOfView = 80.0
        myViewport3D.Camera = myPCamera


        tole.Children.Add(myDirectionalLight)
        boule.Children.Add(myDirectionalLight)

        Dim myAmbientLight As New AmbientLight(System.Windows.Media.Brushes.GhostWhite.Color)
        tole.Children.Add(myAmbientLight)
        boule.Children.Add(myAmbientLight)

    End Sub
    ''' <summary>
    ''' Places the camera on a sphere around the origin, with horizontal angle TrB_Theta, elevation
    ''' TrB_Alpha and distance NUD_SphereDiam.Maximum + (55 - zoom) * 0.2, and aims both the camera
    ''' and the directional light at the origin.
    ''' </summary>
    Public Sub change_Position()
        Dim new_Position = New Point3D()
        Dim salpha As Single = TrB_Alpha.Value
        ' At 90 degrees the view would point straight down along the camera's default up direction
        ' (0, 1, 0), which gives no usable orientation, so 89 is used.
        If TrB_Alpha.Value = 90 Then salpha = 89

        ' With a maximum of 10, zoom 55, elevation 0 and angle 0, the camera sits at (10, 0, 0);
        ' zoom 30 moves it out to a distance of 15 and zoom 100 in to 1.
        new_Position.X = (Me.NUD_SphereDiam.Maximum + (55 - TrB_Zoom.Value) * 20 / 100) * Math.Cos(salpha * rad) * Math.Cos(TrB_Theta.Value * rad)
        new_Position.Y = (Me.NUD_SphereDiam.Maximum + (55 - TrB_Zoom.Value) * 20 / 100) * Math.Sin(salpha * rad)
        new_Position.Z = (Me.NUD_SphereDiam.Maximum + (55 - TrB_Zoom.Value) * 20 / 100) * Math.Cos(salpha * rad) * Math.Sin(TrB_Theta.Value * rad)

        ' The labels show the trackbar values rounded to whole numbers.
        lbl_HROT.Text = Math.Round(New Decimal(TrB_Theta.Value), 0).ToString + "°"
        lbl_VROT.Text = Math.Round(New Decimal(TrB_Alpha.Value), 0).ToString + "°"
        lbl_ZOOM.Text = Math.Round(New Decimal(TrB_Zoom.Value), 0).ToString + "%"

        If Not IsNothing(myPCamera) Then
            myPCamera.Position = new_Position
            myPCamera.LookDirection = New Point3D(-new_Position.X, -new_Position.Y, -new_Position.Z)
        End If
        ' The light shines along the viewing direction, so the visible side is always lit.
        If Not IsNothing(myDirectionalLight) Then myDirectionalLight.Direction = New Point3D(-new_Position.X, -new_Position.Y, -new_Position.Z)


    End Sub


    ''' <summary>
    ''' Renders the visual at 96 dpi to a bitmap sized to the current ElementHost1, so it captures
    ''' the on-screen size.
    ''' </summary>
    Public Function ConvertToBitmapPF(ByVal uiElement As Media.Visual, ByVal resolution As Single) As RenderTargetBitmap
        Dim rtb = New RenderTargetBitmap(ElementHost1.Width, ElementHost1.Height, 96, 96, PixelFormats.Default)
        rtb.Render(uiElement)
        Return rtb
    End Function
    ''' <summary>
    ''' The Scroll handlers of all three trackbars only move the camera; the mesh is not rebuilt.
    ''' </summary>
    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs) Handles TrB_Alpha.Scroll
        change_Position()
    End Sub
    Private Sub TrackBar2_Scroll(sender As Object, e As EventArgs) Handles TrB_Zoom.Scroll
        change_Position()
    End Sub
    Private Sub TrackBar3_Scroll(sender As Object, e As EventArgs) Handles TrB_Theta.Scroll
        change_Position()
    End Sub
    Private Sub NUD_SphereDiam_ValueChanged(sender As Object, e As EventArgs) Handles NUD_SphereDiam.ValueChanged

    End Sub
    ''' <summary>
    ''' Each wheel notch moves the zoom by one step within the trackbar's range; the handler calls
    ''' change_Position itself because setting Value from code does not raise Scroll.
    ''' </summary>
    Private Sub laboule_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        If e.Delta > 0 Then
            If (TrB_Zoom.Value < TrB_Zoom.Maximum) Then
                TrB_Zoom.Value = TrB_Zoom.Value + 1
                change_Position()
            End If
        Else
            If (TrB_Zoom.Value > TrB_Zoom.Minimum) Then
                TrB_Zoom.Value = TrB_Zoom.Value - 1
                change_Position()
            End If

        End If
    End Sub
    Private Sub CB_drawmode_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Full rebuild, picking up changes such as elevation or sphere size that the trackbars do not
    ''' apply.
    ''' </summary>
    Private Sub btn_actu_res_Click(sender As Object, e As EventArgs) Handles btn_redraw.Click
        Me.Cursor = Cursors.WaitCursor

        Redraw()
        Cursor = Cursors.Default
    End Sub

    Private Sub Btn_savepng_Click_1(sender As Object, e As EventArgs) Handles Btn_savepng.Click
        Me.Cursor = Cursors.WaitCursor
        Dim Fich_image As String
        ' The 3D view is captured at its on-screen size and converted through PNG into a GDI+
        ' Bitmap so it can be saved with Image.Save.
        Dim bmp As RenderTargetBitmap = ConvertToBitmapPF(Me.UserControl11, 96)


        Dim enc As PngBitmapEncoder = New PngBitmapEncoder()
        enc.Frames.Add(BitmapFrame.Create(bmp))
        Dim memoriystr As New MemoryStream()
        enc.Save(memoriystr)
        Dim image As Bitmap = New Bitmap(memoriystr)

        Fich_image = "2D_Detector.png"

        SaveFileDialog1.Filter = "PNG files (*.png)|*.png"
        ' The image is written only when the dialog returns OK; lbl_info then becomes visible.
        If SaveFileDialog1.ShowDialog = Forms.DialogResult.OK Then
            Fich_image = SaveFileDialog1.FileName

            image.Save(Fich_image, System.Drawing.Imaging.ImageFormat.Png)
            lbl_info.Visible = True
        End If
        Me.Cursor = Cursors.Default


    End Sub

End Class
