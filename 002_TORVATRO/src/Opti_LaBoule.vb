' Shows a 2D array of sample values as a textured 3D height surface in a WPF Viewport3D hosted on
' this form, and exports it as an STL mesh, a PNG snapshot or an animated video. Sequenceplot
' takes the data and its dimensions, copies them into FPFP, records the maximum used for height
' scaling, and calls Initcontrol then Redraw. Redraw rebuilds every model group, every visual and
' the viewport itself. Init_boule then builds the surface mesh, and init_camera_light adds the
' camera and lights. change_Position places the camera and light from the three track bars, and
' both the scroll handlers and the video loop drive it.
Imports System.IO
Imports System.Math
Imports System.Windows.Media
Imports System.Windows.Media.Imaging
Imports System.Windows.Media.Media3D
Imports Accord.Video.FFMPEG

''' <summary>
''' Form that owns all scene state; the mesh, groups and visuals live in fields so that Redraw, the
''' export methods and the camera code share them.
''' </summary>
Public Class OPTI_LaBoule
    ''' <summary>
    ''' Drag state: leX/leY hold the cursor's offset from the form's top-left corner, captured on
    ''' mouse down.
    ''' </summary>
    Dim newpoint As New Point
    Dim leX, leY As Integer
    Dim newsize As New Size
    Dim leW, leH As Integer

    ''' <summary>
    ''' Shared by Init_boule and Init_tole; each replaces these with a fresh zero-angle rotation
    ''' about Z, so after Redraw they refer to whichever ran last.
    ''' </summary>
    Dim myRotateTransform3D As RotateTransform3D
    Dim myAxisAngleRotation3d As AxisAngleRotation3D
    ''' <summary>
    ''' Surface group: the height-field model plus the lights added by init_camera_light.
    ''' </summary>
    Dim boule As New Model3DGroup
    ''' <summary>
    ''' Plate group: the grey box from Init_tole plus the same lights.
    ''' </summary>
    Dim tole As New Model3DGroup
    ''' <summary>
    ''' The height-field model and its mesh are reused across redraws; Init_boule and Init_boule_STL
    ''' clear the mesh collections before refilling them.
    ''' </summary>
    Dim PlanSectionGeometryModel3D_sample As New GeometryModel3D
    Dim PlanmeshGeometry3D_sample As New MeshGeometry3D
    Dim axeX As New Model3DGroup
    Dim axeY As New Model3DGroup
    Dim axeZ As New Model3DGroup
    Dim myModelVisual3D_axeX As New ModelVisual3D
    Dim myModelVisual3D_axeY As New ModelVisual3D
    Dim myModelVisual3D_axeZ As New ModelVisual3D
    Dim paxeX As New Model3DGroup
    Dim paxeY As New Model3DGroup
    Dim paxeZ As New Model3DGroup
    Dim myModelVisual3D_paxeX As New ModelVisual3D
    Dim myModelVisual3D_paxeY As New ModelVisual3D
    Dim myModelVisual3D_paxeZ As New ModelVisual3D
    Dim myDirectionalLight As DirectionalLight
    Dim myViewport3D As New System.Windows.Controls.Viewport3D
    Dim myPCamera As PerspectiveCamera
    Dim myModelVisual3D As New ModelVisual3D
    Dim myModelVisual3D_tole As New ModelVisual3D
    ''' <summary>
    ''' Plate dimensions set in Initcontrol; Redraw sizes and places the axes from these, and X_tole
    ''' = 15 matches the 15-unit width Init_boule gives the surface.
    ''' </summary>
    Dim X_tole, Y_tole, Z_tole As Single
    Dim PRM_XNIV(12) As Single
    Dim PRM_nblevel As Integer
    ''' <summary>
    ''' Grid dimensions of FPFP; the sample at column i, row j is FPFP(i + j * nb_pix_X).
    ''' </summary>
    Dim nb_pix_X, nb_pix_Y As Integer
    ''' <summary>
    ''' maxfp is the divisor for height scaling, so the largest sample is drawn at the NUD_elevation
    ''' height.
    ''' </summary>
    Dim maxfp, minfp As Single
    Dim Type_data As String


    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Stores the cursor offset inside the form, so the form does not jump to the cursor when
        ' the drag starts.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Moves the form so the grabbed point stays under the cursor; grabbing at offset (30,
            ' 10) with the cursor at (500, 400) puts the form at (470, 390).
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub OPTI_LaBoule_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        CB_Show_Tole.Checked = False


        ' Selecting item 0 in each combo gives the Select Case blocks in btn_video_maker_Click a
        ' value from the start.
        CB_VIDEO_HROT_EVOL.SelectedItem = CB_VIDEO_HROT_EVOL.Items(0)
        CB_VIDEO_VROT_EVOL.SelectedItem = CB_VIDEO_VROT_EVOL.Items(0)
        CB_VIDEO_ZOOM_EVOL.SelectedItem = CB_VIDEO_ZOOM_EVOL.Items(0)
        CB_VIDEO_CODEC.SelectedItem = CB_VIDEO_CODEC.Items(0)
        Lbl_hkl.Text = ""
    End Sub
    ''' <summary>
    ''' Sets fixed scene dimensions and labels; Sequenceplot calls it before Redraw because the axis
    ''' sizes and the camera distance depend on these values.
    ''' </summary>
    Private Sub Initcontrol()

        Label14.Text = "Size (3-6):"
        ' change_Position uses this Maximum, not the control's Value, as the base camera distance.
        NUD_SphereDiam.Maximum = 10
        NUD_SphereDiam.Value = 6

        ' Gives a 15 × 0.1 × 15 plate centred on the origin; Y is the thin, vertical direction in
        ' the display.
        X_tole = 15
        Y_tole = 0.1
        Z_tole = 15


        ' Any font or label failure is discarded and does not stop initialisation.
        Try
            Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12)
            Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12)
            Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12)

            Label5.Text = "X"
            Label2.Text = "Y"
            Label1.Text = "Z"
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Private copy of the sample values, row-major with nb_pix_X values per row.
    ''' </summary>
    Dim FPFP() As Single
    ''' <summary>
    ''' Degrees-to-radians factor that change_Position applies to the track bar angles.
    ''' </summary>
    Dim rad As Single = 0.017453292
    Dim RAC2 As Single = Sqrt(2)


    ''' <summary>
    ''' Entry point for new data; a Nothing array is ignored and the previous plot stays in place.
    ''' tablo must hold at least Nb_Pixel_X * Nb_Pixel_Y values, since Init_boule reads up to index
    ''' (nb_pix_X - 1) + (nb_pix_Y - 1) * nb_pix_X.
    ''' </summary>
    Sub Sequenceplot(ByRef tablo As Single(), ByRef Nb_Pixel_X As Integer, ByRef Nb_Pixel_Y As Integer)

        If tablo IsNot Nothing Then
            nb_pix_X = Nb_Pixel_X
            nb_pix_Y = Nb_Pixel_Y


            ' Clone gives the form its own array of values, so later changes to the caller's array
            ' do not alter the plot.
            FPFP = tablo.Clone
            ' PLINQ scans for the extremes; maxfp is the value that feeds the height scale.
            maxfp = tablo.AsParallel.Max
            minfp = tablo.AsParallel.Min


            Initcontrol()
            Redraw()
        End If
    End Sub
    Dim ImgBsh0 As ImageBrush
    Dim PlanmeshGeometry3D_0 As New MeshGeometry3D
    Dim PlanSectionGeometryModel3D_0 As New GeometryModel3D

    ''' <summary>
    ''' Recreates every group, every visual and the Viewport3D from scratch; a WPF visual can have
    ''' only one parent, so fresh visuals in a fresh viewport avoid re-parenting the ones already
    ''' displayed. Order matters: the plate must be built before lights are added to it, and
    ''' init_camera_light must run after the new viewport exists because it assigns the camera to
    ''' it.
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
        myViewport3D = New System.Windows.Controls.Viewport3D


        ' The plate is filled only when shown; otherwise tole stays an empty group that still
        ' receives the lights.
        If CB_Show_Tole.Checked = True Then
            Init_tole()
        End If

        ' Shafts start at the plate's minimum corner, which is (-7.5, -0.05, -7.5) with the
        ' default sizes; X and Z run 16.5 units and Y runs 3.75.
        axeX = cylindre("X", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        axeY = cylindre("Y", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        axeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)


        ' Each of these starts where the matching shaft ends; for X that is -7.5 + 16.5 = 9.
        paxeX = cylindre("X", -X_tole / 2 + X_tole * 1.1, -Y_tole / 2, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        paxeY = cylindre("Y", -X_tole / 2, -Y_tole / 2 + X_tole * 0.25, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        paxeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2 + X_tole * 1.1, X_tole * 0.1, 0.25, 0, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)

        Fais_les_faces()
        Init_boule()


        init_camera_light()

        ' Removing first ensures the reused surface model appears in the group only once.
        boule.Children.Remove(PlanSectionGeometryModel3D_sample)
        boule.Children.Add(PlanSectionGeometryModel3D_sample)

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

        ' The surface is always added; the plate and the axes depend on their check boxes, and
        ' toggling either box triggers a full Redraw.
        myViewport3D.Children.Clear()

        myViewport3D.Children.Add(myModelVisual3D)

        If CB_Show_Tole.Checked = True Then
            myViewport3D.Children.Add(myModelVisual3D_tole)
        End If
        If CB_Shox_Axis.Checked = True Then
            myViewport3D.Children.Add(myModelVisual3D_axeX)
            myViewport3D.Children.Add(myModelVisual3D_axeY)
            myViewport3D.Children.Add(myModelVisual3D_axeZ)

            myViewport3D.Children.Add(myModelVisual3D_paxeX)
            myViewport3D.Children.Add(myModelVisual3D_paxeY)
            myViewport3D.Children.Add(myModelVisual3D_paxeZ)
        End If

        ' Both calls target the viewport and the second overrides the first, so the viewport ends
        ' up with HighQuality scaling.
        Windows.Media.RenderOptions.SetBitmapScalingMode(myViewport3D, BitmapScalingMode.NearestNeighbor)
        UserControl11.Content = myViewport3D
        Windows.Media.RenderOptions.SetBitmapScalingMode(myViewport3D, BitmapScalingMode.HighQuality)

    End Sub

    ''' <summary>
    ''' Builds a stretched, nearest-neighbour ImageBrush material and applies it to both faces of
    ''' PlanSectionGeometryModel3D_0. The image file only has to open, because it is disposed
    ''' straight away, and any failure is swallowed.
    ''' </summary>
    Private Sub Fais_les_faces()


        Dim bmps0 As System.Drawing.Bitmap

        Dim brushes0 As ImageSource

        Try

            bmps0 = System.Drawing.Image.FromFile(mypath & "\labouleimage.png")
            bmps0.Dispose()
            ImgBsh0 = New ImageBrush(brushes0)
            Windows.Media.RenderOptions.SetBitmapScalingMode(ImgBsh0, BitmapScalingMode.NearestNeighbor)

            ImgBsh0.Stretch = Stretch.Fill
            ImgBsh0.TileMode = TileMode.None
            Dim MaterialSF0 As DiffuseMaterial = New DiffuseMaterial(ImgBsh0)
            PlanSectionGeometryModel3D_0.Material = MaterialSF0
            PlanSectionGeometryModel3D_0.BackMaterial = MaterialSF0

        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Clears the transform list held by the Transform3DGroup on the displayed visual's content.
    ''' </summary>
    Public Sub Change_la_boule()
        Dim myVisual As ModelVisual3D
        myVisual = CType(UserControl11.Content, ModelVisual3D)
        If myVisual.Content IsNot Nothing Then
            Dim myTransformGroup As Media3D.Transform3DGroup = TryCast(myVisual.Content.Transform, Media3D.Transform3DGroup)
            myTransformGroup.Children.Clear()
        End If
    End Sub

    Private Sub btn_3D_printer_Click(sender As Object, e As EventArgs) Handles btn_3D_printer.Click
        Init_boule_STL()
    End Sub

    Private Sub CB_Shox_Axis_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Shox_Axis.CheckedChanged
        ' Any exception from Redraw is discarded here, including one raised before Sequenceplot
        ' has supplied data.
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
    ''' Renders an animation frame by frame. For each frame it sets the three track bars from the
    ''' chosen curve, moves the camera, renders the WPF control to a bitmap and appends that bitmap
    ''' to the video file.
    ''' </summary>
    Private Sub btn_video_maker_Click(sender As Object, e As EventArgs) Handles btn_video_maker.Click

        ' Enlarges the host by NUD_VIDEO_QUALITY / 2 so frames render at a higher resolution;
        ' quality 4 doubles each side, and the Finally block divides back.
        ElementHost1.Width = ElementHost1.Width * NUD_VIDEO_QUALITY.Value / 2
        ElementHost1.Height = ElementHost1.Height * NUD_VIDEO_QUALITY.Value / 2

        Dim video_width = ElementHost1.Width
        Dim video_height = ElementHost1.Height
        ' Rounds odd sizes up to even, so 801 × 600 becomes 802 × 600.
        If video_width Mod 2 > 0 Then
            video_width = video_width + 1
        End If
        If video_height Mod 2 > 0 Then
            video_height = video_height + 1
        End If


        Dim VideoOutFile As VideoFileWriter = New VideoFileWriter
        Dim VideoFileName As String = ""


        ' Both codecs write to the same file name in DirName_TORVATRO.
        Select Case CB_VIDEO_CODEC.SelectedItem
            Case "MPEG4"
                VideoFileName = "TORVATRO_OPTI_VIDEO.mp4"
                VideoOutFile.Open(DirName_TORVATRO & "\" & VideoFileName, video_width, video_height, NUD_video_FPS.Value, VideoCodec.MPEG4)
            Case "H264"
                VideoFileName = "TORVATRO_OPTI_VIDEO.mp4"
                VideoOutFile.Open(DirName_TORVATRO & "\" & VideoFileName, video_width, video_height, NUD_video_FPS.Value, VideoCodec.H264)
        End Select


        Dim myBitmap = New System.Drawing.Bitmap(video_width, video_height, System.Drawing.Imaging.PixelFormat.Format24bppRgb)

        Dim frame As Single
        Dim nbframes As Single = NUD_video_NBFRAMES.Value

        Dim Rot_H_START As Single = NUD_video_ROT_H_START.Value
        Dim Rot_V_START As Single = NUD_video_ROT_V_START.Value
        Dim ZOOM_START As Single = NUD_video_ZOOM_START.Value
        Dim Rot_H_END As Single = NUD_video_ROT_H_END.Value
        Dim Rot_V_END As Single = NUD_video_ROT_V_END.Value
        Dim ZOOM_END As Single = NUD_video_ZOOM_END.Value

        ' Offsets are end minus start. The Linear and Triangle curves scale these offsets, while
        ' the Sinus curves use start and end directly, which equals start + sin * offset.
        Dim Rot_H_OFFSET As Single = NUD_video_ROT_H_END.Value - NUD_video_ROT_H_START.Value
        Dim Rot_V_OFFSET As Single = NUD_video_ROT_V_END.Value - NUD_video_ROT_V_START.Value
        Dim ZOOM_OFFSET As Single = NUD_video_ZOOM_END.Value - NUD_video_ZOOM_START.Value


        debut_PGB("Making Video", 0, 0)


        Dim X_plus_16 As Single
        Dim increm_plus_16 As Single


        ' The Finally block restores the host size and closes the progress display and the writer
        ' even if a frame fails.
        Try
        For frame = 0 To nbframes - 1

            active_PGB(frame, nbframes - 1, 0, 0)
            Select Case CB_VIDEO_HROT_EVOL.SelectedItem
                Case "Linear"
                    ' Linear: t = frame / (nbframes - 1) runs from 0 to 1, so the first frame is
                    ' at the start value and the last at the end value, clamped to 0–360.
                    TrB_Theta.Value = Min(Max(Rot_H_START + Rot_H_OFFSET * frame / (nbframes - 1), 0), 360)


                ' Triangle: goes out to the end value at mid-sequence and comes back. With 11
                ' frames, start 0 and end 90, frame 5 gives 0 + 90 * 5/10 * 2 = 90, and frame 10
                ' gives 0 - 90 * 2 + 180 = 0.
                Case "Triangle"
                    If frame < (nbframes / 2) Then
                        TrB_Theta.Value = Min(Max(Rot_H_START + Rot_H_OFFSET * frame / (nbframes - 1) * 2, 0), 360)
                    Else
                        TrB_Theta.Value = Min(Max(Rot_H_START - Rot_H_OFFSET * frame / (nbframes - 1) * 2 + Rot_H_OFFSET * 2, 0), 360)
                    End If


                ' Sinus: one full sine period over the sequence. The angle reaches the end value
                ' at a quarter, returns to start at half, swings to start - offset at three
                ' quarters and ends at start. Horizontal values outside 0–360 are wrapped instead
                ' of clamped, so -30 becomes 330.
                Case "Sinus"
                    X_plus_16 = (frame / (nbframes - 1)) * 2 * Math.PI
                    increm_plus_16 = Rot_H_START + Sin(X_plus_16) * Rot_H_END - Sin(X_plus_16) * Rot_H_START
                    If increm_plus_16 >= 0 And increm_plus_16 <= 360 Then
                        TrB_Theta.Value = increm_plus_16
                    Else
                        TrB_Theta.Value = (360 + increm_plus_16) Mod 360
                    End If

                ' Half Sinus: sin(x / 2) covers half a period, rising from start to the end value
                ' at mid-sequence and back to start on the last frame.
                Case "Half Sinus"
                    X_plus_16 = (frame / (nbframes - 1)) * 2 * Math.PI
                    TrB_Theta.Value = Min(Max(Rot_H_START + Sin(X_plus_16 / 2) * Rot_H_END - Sin(X_plus_16 / 2) * Rot_H_START, 0), 360)

            End Select


            Select Case CB_VIDEO_VROT_EVOL.SelectedItem
                Case "Linear"
                    TrB_Alpha.Value = Min(Max(Rot_V_START + Rot_V_OFFSET * frame / (nbframes - 1), 0), 360)


                Case "Triangle"
                    If frame < (nbframes / 2) Then
                        TrB_Alpha.Value = Min(Max(Rot_V_START + Rot_V_OFFSET * frame / (nbframes - 1) * 2, 0), 360)
                    Else
                        TrB_Alpha.Value = Min(Max(Rot_V_START - Rot_V_OFFSET * frame / (nbframes - 1) * 2 + Rot_V_OFFSET * 2, 0), 360)
                    End If


                Case "Sinus"
                    X_plus_16 = (frame / (nbframes - 1)) * 2 * Math.PI
                    increm_plus_16 = Rot_V_START + Sin(X_plus_16) * Rot_V_END - Sin(X_plus_16) * Rot_V_START
                    ' The vertical sine is clamped to the track bar's own limits rather than to
                    ' 0–360.
                    TrB_Alpha.Value = Math.Min(Math.Max(increm_plus_16, TrB_Alpha.Minimum), TrB_Alpha.Maximum)

                Case "Half Sinus"
                    X_plus_16 = (frame / (nbframes - 1)) * 2 * Math.PI
                    TrB_Alpha.Value = Min(Max(Rot_V_START + Sin(X_plus_16 / 2) * Rot_V_END - Sin(X_plus_16 / 2) * Rot_V_START, 0), 360)

            End Select


            Select Case CB_VIDEO_ZOOM_EVOL.SelectedItem
                Case "Linear"
                    ' Zoom uses the same curves as the angles but is clamped to 0–100.
                    TrB_Zoom.Value = Min(Max(ZOOM_START + ZOOM_OFFSET * frame / (nbframes - 1), 0), 100)

                Case "Triangle"
                    If frame < (nbframes / 2) Then
                        TrB_Zoom.Value = Min(Max(ZOOM_START + ZOOM_OFFSET * frame / (nbframes - 1) * 2, 0), 100)
                    Else
                        TrB_Zoom.Value = Min(Max(ZOOM_START - ZOOM_OFFSET * frame / (nbframes - 1) * 2 + ZOOM_OFFSET * 2, 0), 100)
                    End If


                Case "Sinus"
                    X_plus_16 = (frame / (nbframes - 1)) * 2 * Math.PI
                    TrB_Zoom.Value = Min(Max(ZOOM_START + Sin(X_plus_16) * ZOOM_END - Sin(X_plus_16) * ZOOM_START, 0), 100)

                Case "Half Sinus"
                    X_plus_16 = (frame / (nbframes - 1)) * 2 * Math.PI
                    TrB_Zoom.Value = Min(Max(ZOOM_START + Sin(X_plus_16 / 2) * ZOOM_END - Sin(X_plus_16 / 2) * ZOOM_START, 0), 100)

            End Select

            ' Moves the camera and light to the values just set.
            change_Position()

            ' Lets pending UI work run so the hosted scene shows the new camera before it is
            ' captured.
            Application.DoEvents()
            Dim myRenderTargetBitmap As RenderTargetBitmap
            ' Renders at the video size, which equals the enlarged host size or is one pixel
            ' larger on an odd side.
            myRenderTargetBitmap = New RenderTargetBitmap(video_width, video_height, 96, 96, System.Windows.Media.PixelFormats.[Default])
            myRenderTargetBitmap.Render(UserControl11)
            Dim ms As New MemoryStream()
            Dim pngEncoder As New PngBitmapEncoder()

            ' The PNG round trip through a memory stream turns the WPF bitmap into the
            ' System.Drawing.Bitmap that VideoFileWriter accepts; each frame's bitmap and stream
            ' are disposed after writing.
            pngEncoder.Frames.Add(BitmapFrame.Create(myRenderTargetBitmap))
            pngEncoder.Save(ms)
            myBitmap = New System.Drawing.Bitmap(ms)
            VideoOutFile.WriteVideoFrame(myBitmap)
            myBitmap.Dispose()
            ms.Dispose()
        Next
        Finally
        fin_PGB()

        VideoOutFile.Close()

        ' Undoes the enlargement at the top: the size was multiplied by Q/2 and is now divided by
        ' Q and multiplied by 2.
        ElementHost1.Width = ElementHost1.Width / NUD_VIDEO_QUALITY.Value * 2
        ElementHost1.Height = ElementHost1.Height / NUD_VIDEO_QUALITY.Value * 2
        End Try


        Dim msg = "The file " & VideoFileName & vbCrLf & " has been created in your working directory: " & vbCrLf & DirName_TORVATRO
        Dim MB_RES As DialogResult
        Dim ll As New MessageBox(msg, False, False, "succes")
        MB_RES = ll.ShowDialog

        Select Case MB_RES
            Case System.Windows.Forms.DialogResult.Yes
            Case System.Windows.Forms.DialogResult.No
        End Select


    End Sub

    ''' <summary>
    ''' Builds the display mesh from one quad per pair of neighbouring grid columns and rows, with X
    ''' and Z from the grid position and Y from the scaled sample. Each cell has its own four
    ''' vertices, so nx × ny samples make (nx-1) × (ny-1) cells and four times as many positions.
    ''' </summary>
    Public Sub Init_boule()
        Dim Pt1, Pt2, Pt3, Pt4 As Point3D
        Dim px0, pz0, px1, pz1, h01, h00, h10, h11 As Single
        Dim elevation As Integer = CInt(NUD_elevation.Value)
        ' Scales heights so maxfp maps to the elevation value; elevation 3 and maxfp 1500 give
        ' 0.002 per unit.
        Dim scaleY As Single = elevation / maxfp
        ' Cell spacing that makes the surface 15 units wide in X; Z uses the same spacing, so
        ' non-square grids keep square cells.
        Dim pas As Single = 15.0F / nb_pix_X

        PlanmeshGeometry3D_sample.TextureCoordinates.Clear()
        PlanmeshGeometry3D_sample.TriangleIndices.Clear()
        PlanmeshGeometry3D_sample.Positions.Clear()
        PlanSectionGeometryModel3D_sample.Geometry = Nothing

        debut_PGB("3D plotting in progress", 0, 0)

        ' Starts at -4 so the first += 4 gives index 0 for the first cell's vertices.
        Dim index As Long = -4
        Dim taille As System.Windows.Size
        Dim bmp As System.Drawing.Bitmap
        Dim source As ImageSource
        Dim matSample As DiffuseMaterial

        For i As Integer = 0 To nb_pix_X - 2
            ' Vertex positions are centred on the origin; with nb_pix_X = 100 and pas = 0.15, i =
            ' 0 gives px0 = (-50 + 0.5) * 0.15 = -7.425.
            px0 = (CSng(i - nb_pix_X / 2) + 0.5) * pas
            px1 = (CSng(i - nb_pix_X / 2 + 1) + 0.5) * pas
            If i Mod 20 = 0 Then
                active_PGB(i, nb_pix_X - 2, 0, 0)
            End If
            For j As Integer = 0 To nb_pix_Y - 2
                index += 4
                pz0 = (CSng(j - nb_pix_Y / 2) + 0.5) * pas
                pz1 = (CSng(j - nb_pix_Y / 2 + 1) + 0.5) * pas

                ' Reads the four corner samples of cell (i, j); j + 1 steps a whole row of
                ' nb_pix_X values.
                h01 = FPFP(i + (j + 1) * nb_pix_X) * scaleY
                h00 = FPFP(i + j * nb_pix_X) * scaleY
                h10 = FPFP(i + 1 + j * nb_pix_X) * scaleY
                h11 = FPFP(i + 1 + (j + 1) * nb_pix_X) * scaleY

                Pt1 = New Point3D(px0, h01, pz1)
                Pt2 = New Point3D(px0, h00, pz0)
                Pt3 = New Point3D(px1, h10, pz0)
                Pt4 = New Point3D(px1, h11, pz1)

                ' Two triangles, (Pt1, Pt2, Pt3) and (Pt1, Pt3, Pt4), cover the quad; their
                ' indices point at the four positions added just below, in the same order.
                PlanmeshGeometry3D_sample.TriangleIndices.Add(CInt(0 + index))
                PlanmeshGeometry3D_sample.TriangleIndices.Add(CInt(1 + index))
                PlanmeshGeometry3D_sample.TriangleIndices.Add(CInt(2 + index))
                PlanmeshGeometry3D_sample.TriangleIndices.Add(CInt(0 + index))
                PlanmeshGeometry3D_sample.TriangleIndices.Add(CInt(2 + index))
                PlanmeshGeometry3D_sample.TriangleIndices.Add(CInt(3 + index))

                PlanmeshGeometry3D_sample.Positions.Add(Pt1)
                PlanmeshGeometry3D_sample.Positions.Add(Pt2)
                PlanmeshGeometry3D_sample.Positions.Add(Pt3)
                PlanmeshGeometry3D_sample.Positions.Add(Pt4)

                ' Texture coordinates are the world x/z positions of the corners, not 0–1 values.
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New System.Windows.Point(px0, pz1))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New System.Windows.Point(px0, pz0))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New System.Windows.Point(px1, pz0))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New System.Windows.Point(px1, pz1))
            Next
        Next

        PlanSectionGeometryModel3D_sample.Geometry = PlanmeshGeometry3D_sample

        ' The texture is a bitmap made from the same sample array, one pixel per sample, through
        ' Accord's ArrayToImage.
        taille = New System.Windows.Size(nb_pix_X, nb_pix_Y)
        bmp = New System.Drawing.Bitmap(CInt(taille.Width), CInt(taille.Height), System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim converter As New Accord.Imaging.Converters.ArrayToImage(nb_pix_X, nb_pix_Y)
        converter.Convert(FPFP, bmp)
        ' The GDI bitmap handle is released with DeleteObject once the WPF BitmapSource has been
        ' made from it.
        Dim hBmp As IntPtr = bmp.GetHbitmap
        source = System.Windows.Interop.Imaging.CreateBitmapSourceFromHBitmap(hBmp, IntPtr.Zero, System.Windows.Int32Rect.Empty, BitmapSizeOptions.FromEmptyOptions())
        DeleteObject(hBmp)
        bmp.Dispose()

        ImgBsh0 = New ImageBrush(source)
        Windows.Media.RenderOptions.SetBitmapScalingMode(ImgBsh0, BitmapScalingMode.NearestNeighbor)
        ImgBsh0.Stretch = Stretch.Fill
        ImgBsh0.TileMode = TileMode.None
        matSample = New DiffuseMaterial(ImgBsh0)
        ' The texture material is assigned only as the back material of the surface model.
        PlanSectionGeometryModel3D_sample.BackMaterial = matSample

        fin_PGB()

        ' A zero-angle rotation about Z, so the surface is not turned by it.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        boule.Transform = myRotateTransform3D
    End Sub

    ''' <summary>
    ''' Writes the surface as a closed binary STL solid made of the top surface, four side walls
    ''' down to z = 0 and a two-triangle base. Here Z is the height axis, and every coordinate is
    ''' multiplied by 10 when written. Because the display mesh is cleared at the start, Init_boule
    ''' rebuilds it after writing.
    ''' </summary>
    Public Sub Init_boule_STL()
        Dim Pt1, Pt2, Pt3, Pt4, PtB1, PtB2 As Point3D
        Dim px0, py0, px1, py1, h01, h00, h10, h11 As Single
        Dim elevation As Integer = CInt(NUD_elevation.Value)
        Dim scaleZ As Single = elevation / maxfp
        Dim pas As Single = 15.0F / nb_pix_X

        PlanmeshGeometry3D_sample.TextureCoordinates.Clear()
        PlanmeshGeometry3D_sample.TriangleIndices.Clear()
        PlanmeshGeometry3D_sample.Positions.Clear()
        PlanSectionGeometryModel3D_sample.Geometry = Nothing

        Dim normal As Vector3D
        Dim attr As UShort = 0

        ' Deleting first matters because OpenOrCreate does not truncate; without it, a shorter
        ' file would keep the tail of an older, longer one.
        Dim oldFile As New FileInfo(Lo_X_2D.Dirname & "\3Dprinter.stl")
        oldFile.Delete()

        Dim fs As FileStream
        Dim bw As BinaryWriter
        ' Triangle count: two per cell on top, two per edge cell on each of the four walls and two
        ' for the base. A 100 × 100 grid gives 99*99*2 + 99*4 + 99*4 + 2 = 20396.
        Dim nbTriangles As Integer = (nb_pix_X - 1) * (nb_pix_Y - 1) * 2 + (nb_pix_X - 1) * 4 + (nb_pix_Y - 1) * 4 + 2

        fs = New FileStream(Lo_X_2D.Dirname & "\3Dprinter.stl", FileMode.OpenOrCreate, FileAccess.Write)
        bw = New BinaryWriter(fs)
        ' BinaryWriter.Write(String) prefixes the 79 characters with a one-byte length, giving the
        ' 80-byte header binary STL expects; the count follows as a 4-byte integer.
        bw.Write("1234567890123456789012345678901234567890123456789012345678901234567890123456789")
        bw.Write(nbTriangles)

        debut_PGB("Bulding STL 3D file in progress", 0, 0)

        Dim res As DialogResult

        For i As Integer = 0 To nb_pix_X - 2
            px0 = (CSng(i - nb_pix_X / 2) + 0.5) * pas
            px1 = (CSng(i - nb_pix_X / 2 + 1) + 0.5) * pas
            If i Mod 20 = 0 Then
                active_PGB(i, nb_pix_X - 2, 0, 0)
            End If
            For j As Integer = 0 To nb_pix_Y - 2
                py0 = (CSng(j - nb_pix_Y / 2) + 0.5) * pas
                py1 = (CSng(j - nb_pix_Y / 2 + 1) + 0.5) * pas

                h01 = FPFP(i + (j + 1) * nb_pix_X) * scaleZ
                h00 = FPFP(i + j * nb_pix_X) * scaleZ
                h10 = FPFP(i + 1 + j * nb_pix_X) * scaleZ
                h11 = FPFP(i + 1 + (j + 1) * nb_pix_X) * scaleZ

                Pt1 = New Point3D(px0, py1, h01)
                Pt2 = New Point3D(px0, py0, h00)
                Pt3 = New Point3D(px1, py0, h10)
                Pt4 = New Point3D(px1, py1, h11)

                ' Each triangle record holds a normal, three vertices (12 single floats) and a
                ' 2-byte attribute, 50 bytes in all, in the order binary STL requires.
                normal = My.Forms.Dview.CalculateNormal(Pt1, Pt2, Pt4)
                bw.Write(CSng(normal.X))
                bw.Write(CSng(normal.Y))
                bw.Write(CSng(normal.Z))
                bw.Write(CSng(Pt1.X * 10))
                bw.Write(CSng(Pt1.Y * 10))
                bw.Write(CSng(Pt1.Z * 10))
                bw.Write(CSng(Pt2.X * 10))
                bw.Write(CSng(Pt2.Y * 10))
                bw.Write(CSng(Pt2.Z * 10))
                bw.Write(CSng(Pt4.X * 10))
                bw.Write(CSng(Pt4.Y * 10))
                bw.Write(CSng(Pt4.Z * 10))
                bw.Write(attr)

                normal = My.Forms.Dview.CalculateNormal(Pt4, Pt2, Pt3)
                bw.Write(CSng(normal.X))
                bw.Write(CSng(normal.Y))
                bw.Write(CSng(normal.Z))
                bw.Write(CSng(Pt4.X * 10))
                bw.Write(CSng(Pt4.Y * 10))
                bw.Write(CSng(Pt4.Z * 10))
                bw.Write(CSng(Pt2.X * 10))
                bw.Write(CSng(Pt2.Y * 10))
                bw.Write(CSng(Pt2.Z * 10))
                bw.Write(CSng(Pt3.X * 10))
                bw.Write(CSng(Pt3.Y * 10))
                bw.Write(CSng(Pt3.Z * 10))
                bw.Write(attr)

                ' Wall along the first row (y = py0): two triangles join the top edge to the base
                ' plane at z = 0.
                If j = 0 Then
                    PtB1 = New Point3D(px0, py0, 0)
                    normal = My.Forms.Dview.CalculateNormal(Pt2, PtB1, Pt3)
                    bw.Write(CSng(normal.X))
                    bw.Write(CSng(normal.Y))
                    bw.Write(CSng(normal.Z))
                    bw.Write(CSng(Pt2.X * 10))
                    bw.Write(CSng(Pt2.Y * 10))
                    bw.Write(CSng(Pt2.Z * 10))
                    bw.Write(CSng(PtB1.X * 10))
                    bw.Write(CSng(PtB1.Y * 10))
                    bw.Write(CSng(PtB1.Z * 10))
                    bw.Write(CSng(Pt3.X * 10))
                    bw.Write(CSng(Pt3.Y * 10))
                    bw.Write(CSng(Pt3.Z * 10))
                    bw.Write(attr)

                    PtB2 = New Point3D(px1, py0, 0)
                    normal = My.Forms.Dview.CalculateNormal(PtB1, PtB2, Pt3)
                    bw.Write(CSng(normal.X))
                    bw.Write(CSng(normal.Y))
                    bw.Write(CSng(normal.Z))
                    bw.Write(CSng(PtB1.X * 10))
                    bw.Write(CSng(PtB1.Y * 10))
                    bw.Write(CSng(PtB1.Z * 10))
                    bw.Write(CSng(PtB2.X * 10))
                    bw.Write(CSng(PtB2.Y * 10))
                    bw.Write(CSng(PtB2.Z * 10))
                    bw.Write(CSng(Pt3.X * 10))
                    bw.Write(CSng(Pt3.Y * 10))
                    bw.Write(CSng(Pt3.Z * 10))
                    bw.Write(attr)
                End If

                ' Wall along the last row (y = py1).
                If j = nb_pix_Y - 2 Then
                    PtB1 = New Point3D(px0, py1, 0)
                    normal = My.Forms.Dview.CalculateNormal(Pt4, PtB1, Pt1)
                    bw.Write(CSng(normal.X))
                    bw.Write(CSng(normal.Y))
                    bw.Write(CSng(normal.Z))
                    bw.Write(CSng(Pt4.X * 10))
                    bw.Write(CSng(Pt4.Y * 10))
                    bw.Write(CSng(Pt4.Z * 10))
                    bw.Write(CSng(PtB1.X * 10))
                    bw.Write(CSng(PtB1.Y * 10))
                    bw.Write(CSng(PtB1.Z * 10))
                    bw.Write(CSng(Pt1.X * 10))
                    bw.Write(CSng(Pt1.Y * 10))
                    bw.Write(CSng(Pt1.Z * 10))
                    bw.Write(attr)

                    PtB2 = New Point3D(px1, py1, 0)
                    normal = My.Forms.Dview.CalculateNormal(Pt4, PtB2, PtB1)
                    bw.Write(CSng(normal.X))
                    bw.Write(CSng(normal.Y))
                    bw.Write(CSng(normal.Z))
                    bw.Write(CSng(Pt4.X * 10))
                    bw.Write(CSng(Pt4.Y * 10))
                    bw.Write(CSng(Pt4.Z * 10))
                    bw.Write(CSng(PtB2.X * 10))
                    bw.Write(CSng(PtB2.Y * 10))
                    bw.Write(CSng(PtB2.Z * 10))
                    bw.Write(CSng(PtB1.X * 10))
                    bw.Write(CSng(PtB1.Y * 10))
                    bw.Write(CSng(PtB1.Z * 10))
                    bw.Write(attr)
                End If

                ' Wall along the first column (x = px0).
                If i = 0 Then
                    PtB1 = New Point3D(px0, py0, 0)
                    normal = My.Forms.Dview.CalculateNormal(Pt1, PtB1, Pt2)
                    bw.Write(CSng(normal.X))
                    bw.Write(CSng(normal.Y))
                    bw.Write(CSng(normal.Z))
                    bw.Write(CSng(Pt1.X * 10))
                    bw.Write(CSng(Pt1.Y * 10))
                    bw.Write(CSng(Pt1.Z * 10))
                    bw.Write(CSng(PtB1.X * 10))
                    bw.Write(CSng(PtB1.Y * 10))
                    bw.Write(CSng(PtB1.Z * 10))
                    bw.Write(CSng(Pt2.X * 10))
                    bw.Write(CSng(Pt2.Y * 10))
                    bw.Write(CSng(Pt2.Z * 10))
                    bw.Write(attr)

                    PtB2 = New Point3D(px0, py1, 0)
                    normal = My.Forms.Dview.CalculateNormal(Pt1, PtB2, PtB1)
                    bw.Write(CSng(normal.X))
                    bw.Write(CSng(normal.Y))
                    bw.Write(CSng(normal.Z))
                    bw.Write(CSng(Pt1.X * 10))
                    bw.Write(CSng(Pt1.Y * 10))
                    bw.Write(CSng(Pt1.Z * 10))
                    bw.Write(CSng(PtB2.X * 10))
                    bw.Write(CSng(PtB2.Y * 10))
                    bw.Write(CSng(PtB2.Z * 10))
                    bw.Write(CSng(PtB1.X * 10))
                    bw.Write(CSng(PtB1.Y * 10))
                    bw.Write(CSng(PtB1.Z * 10))
                    bw.Write(attr)
                End If

                ' Wall along the last column (x = px1).
                If i = nb_pix_X - 2 Then
                    PtB1 = New Point3D(px1, py0, 0)
                    normal = My.Forms.Dview.CalculateNormal(Pt3, PtB1, Pt4)
                    bw.Write(CSng(normal.X))
                    bw.Write(CSng(normal.Y))
                    bw.Write(CSng(normal.Z))
                    bw.Write(CSng(Pt3.X * 10))
                    bw.Write(CSng(Pt3.Y * 10))
                    bw.Write(CSng(Pt3.Z * 10))
                    bw.Write(CSng(PtB1.X * 10))
                    bw.Write(CSng(PtB1.Y * 10))
                    bw.Write(CSng(PtB1.Z * 10))
                    bw.Write(CSng(Pt4.X * 10))
                    bw.Write(CSng(Pt4.Y * 10))
                    bw.Write(CSng(Pt4.Z * 10))
                    bw.Write(attr)

                    PtB2 = New Point3D(px1, py1, 0)
                    normal = My.Forms.Dview.CalculateNormal(PtB1, PtB2, Pt4)
                    bw.Write(CSng(normal.X))
                    bw.Write(CSng(normal.Y))
                    bw.Write(CSng(normal.Z))
                    bw.Write(CSng(PtB1.X * 10))
                    bw.Write(CSng(PtB1.Y * 10))
                    bw.Write(CSng(PtB1.Z * 10))
                    bw.Write(CSng(PtB2.X * 10))
                    bw.Write(CSng(PtB2.Y * 10))
                    bw.Write(CSng(PtB2.Z * 10))
                    bw.Write(CSng(Pt4.X * 10))
                    bw.Write(CSng(Pt4.Y * 10))
                    bw.Write(CSng(Pt4.Z * 10))
                    bw.Write(attr)
                End If
            Next
        Next

        ' The base rectangle at z = 0 spans the outermost vertex positions and so meets the walls;
        ' for i = nb_pix_X - 2, px1 = (nb_pix_X/2 - 0.5) * pas, the same value used here.
        px0 = (CSng(-nb_pix_X / 2) + 0.5) * pas
        px1 = (CSng(nb_pix_X / 2) - 0.5) * pas
        py0 = (CSng(-nb_pix_Y / 2) + 0.5) * pas
        py1 = (CSng(nb_pix_Y / 2) - 0.5) * pas

        Pt1 = New Point3D(px0, py1, 0)
        Pt2 = New Point3D(px0, py0, 0)
        Pt3 = New Point3D(px1, py0, 0)
        Pt4 = New Point3D(px1, py1, 0)

        normal = My.Forms.Dview.CalculateNormal(Pt4, Pt2, Pt1)
        bw.Write(CSng(normal.X))
        bw.Write(CSng(normal.Y))
        bw.Write(CSng(normal.Z))
        bw.Write(CSng(Pt4.X * 10))
        bw.Write(CSng(Pt4.Y * 10))
        bw.Write(CSng(Pt4.Z * 10))
        bw.Write(CSng(Pt2.X * 10))
        bw.Write(CSng(Pt2.Y * 10))
        bw.Write(CSng(Pt2.Z * 10))
        bw.Write(CSng(Pt1.X * 10))
        bw.Write(CSng(Pt1.Y * 10))
        bw.Write(CSng(Pt1.Z * 10))
        bw.Write(attr)

        normal = My.Forms.Dview.CalculateNormal(Pt3, Pt2, Pt4)
        bw.Write(CSng(normal.X))
        bw.Write(CSng(normal.Y))
        bw.Write(CSng(normal.Z))
        bw.Write(CSng(Pt3.X * 10))
        bw.Write(CSng(Pt3.Y * 10))
        bw.Write(CSng(Pt3.Z * 10))
        bw.Write(CSng(Pt2.X * 10))
        bw.Write(CSng(Pt2.Y * 10))
        bw.Write(CSng(Pt2.Z * 10))
        bw.Write(CSng(Pt4.X * 10))
        bw.Write(CSng(Pt4.Y * 10))
        bw.Write(CSng(Pt4.Z * 10))
        bw.Write(attr)

        ' The header count must equal the number of triangles written, so adding or removing a
        ' wall triangle means changing nbTriangles too.
        bw.Close()
        fin_PGB()
        Init_boule()

        Dim msg As String = "The 3Dprinter.stl file has been created in your data directory."
        Dim ll As New MessageBox(msg, False, True, "info")
        res = ll.ShowDialog

        Select Case res
            Case System.Windows.Forms.DialogResult.Yes
            Case System.Windows.Forms.DialogResult.No
        End Select
    End Sub

    ''' <summary>
    ''' Builds the plate as a grey box of 12 triangles, two per face, centred on the origin with
    ''' sizes X_tole × Y_tole × Z_tole; p0–p3 are the lower face and p4–p7 the upper one.
    ''' </summary>
    Public Sub Init_tole()
        Dim p0, p1, p2, p3, p4, p5, p6, p7 As Point3D
        Dim couleur As New System.Windows.Media.Color
        couleur = System.Windows.Media.Color.FromArgb(255, 155, 155, 155)

        p0 = New Point3D(-X_tole / 2, -Y_tole / 2, -Z_tole / 2)
        p1 = New Point3D(X_tole / 2, -Y_tole / 2, -Z_tole / 2)
        p2 = New Point3D(X_tole / 2, -Y_tole / 2, Z_tole / 2)
        p3 = New Point3D(-X_tole / 2, -Y_tole / 2, Z_tole / 2)
        p4 = New Point3D(-X_tole / 2, Y_tole / 2, -Z_tole / 2)
        p5 = New Point3D(X_tole / 2, Y_tole / 2, -Z_tole / 2)
        p6 = New Point3D(X_tole / 2, Y_tole / 2, Z_tole / 2)
        p7 = New Point3D(-X_tole / 2, Y_tole / 2, Z_tole / 2)

        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p3, p2, p6, couleur))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p3, p6, p7, couleur))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p2, p1, p5, couleur))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p2, p5, p6, couleur))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p1, p0, p4, couleur))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p1, p4, p5, couleur))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p0, p3, p7, couleur))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p0, p7, p4, couleur))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p7, p6, p5, couleur))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p7, p5, p4, couleur))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p2, p3, p0, couleur))
        tole.Children.Add(My.Forms.Dview.CreateTriangleModel(p2, p0, p1, couleur))

        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        tole.Transform = myRotateTransform3D
    End Sub

    ''' <summary>
    ''' Creates a camera and a white directional light and positions both with change_Position. The
    ''' same directional light and an ambient light go into both the surface and plate groups, so
    ''' each is lit.
    ''' </summary>
    Private Sub init_camera_light()
        myPCamera = New PerspectiveCamera
        myDirectionalLight = New DirectionalLight
        myDirectionalLight.Color = Colors.White

        change_Position()

        myPCamera.FieldOfView = 80
        myViewport3D.Camera = myPCamera

        tole.Children.Add(myDirectionalLight)
        boule.Children.Add(myDirectionalLight)

        Dim ambLight As New AmbientLight(System.Windows.Media.Brushes.GhostWhite.Color)
        tole.Children.Add(ambLight)
        boule.Children.Add(ambLight)
    End Sub

    ''' <summary>
    ''' Places the camera on a sphere around the origin, where Theta is the horizontal angle, Alpha
    ''' the elevation, and Zoom shortens the radius. With the maximum set in Initcontrol, radius =
    ''' 10 + (55 - zoom) * 0.2, so zoom 55 gives 10, zoom 0 gives 21 and zoom 100 gives 1.
    ''' </summary>
    Public Sub change_Position()
        Dim campos As New Point3D
        Dim alpha As Single = TrB_Alpha.Value
        ' At exactly 90° the camera would look straight down the Y axis, parallel to the camera's
        ' default up direction, so 89° is used instead.
        If TrB_Alpha.Value = 90 Then
            alpha = 89
        End If

        ' Spherical to Cartesian: Y = r sin(alpha), while X and Z share r cos(alpha), split by cos
        ' and sin of theta. Alpha 0, theta 90 and radius 10 give (0, 0, 10).
        campos.X = (CDbl(NUD_SphereDiam.Maximum) + (55 - TrB_Zoom.Value) * 20 / 100) * Cos(alpha * rad) * Cos(TrB_Theta.Value * rad)
        campos.Y = (CDbl(NUD_SphereDiam.Maximum) + (55 - TrB_Zoom.Value) * 20 / 100) * Sin(alpha * rad)
        campos.Z = (CDbl(NUD_SphereDiam.Maximum) + (55 - TrB_Zoom.Value) * 20 / 100) * Cos(alpha * rad) * Sin(TrB_Theta.Value * rad)

        lbl_HROT.Text = Round(CDec(TrB_Theta.Value), 0).ToString & "°"
        lbl_VROT.Text = Round(CDec(TrB_Alpha.Value), 0).ToString & "°"
        lbl_ZOOM.Text = Round(CDec(TrB_Zoom.Value), 0).ToString & "%"

        ' Before init_camera_light has run, only the labels are updated.
        If Not IsNothing(myPCamera) Then
            myPCamera.Position = campos
            ' Camera and light both point from the camera position toward the origin, so the lit
            ' side is always the side being viewed.
            myPCamera.LookDirection = CType(New Point3D(-campos.X, -campos.Y, -campos.Z), Vector3D)
        End If
        If Not IsNothing(myDirectionalLight) Then
            myDirectionalLight.Direction = CType(New Point3D(-campos.X, -campos.Y, -campos.Z), Vector3D)
        End If
    End Sub

    ''' <summary>
    ''' Renders the element at the host's current size and 96 dpi.
    ''' </summary>
    Public Function ConvertToBitmapPF(uiElement As Visual, resolution As Single) As RenderTargetBitmap
        Dim bmp As New RenderTargetBitmap(ElementHost1.Width, ElementHost1.Height, 96, 96, System.Windows.Media.PixelFormats.[Default])
        bmp.Render(uiElement)
        Return bmp
    End Function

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
    ''' Each wheel notch moves zoom by one step within the track bar limits; change_Position is
    ''' called only when the value changes.
    ''' </summary>
    Private Sub laboule_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        If e.Delta > 0 Then
            If TrB_Zoom.Value < TrB_Zoom.Maximum Then
                TrB_Zoom.Value = TrB_Zoom.Value + 1
                change_Position()
            End If
        Else
            If TrB_Zoom.Value > TrB_Zoom.Minimum Then
                TrB_Zoom.Value = TrB_Zoom.Value - 1
                change_Position()
            End If
        End If
    End Sub

    Private Sub CB_drawmode_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub btn_actu_res_Click(sender As Object, e As EventArgs) Handles btn_redraw.Click
        Me.Cursor = Cursors.WaitCursor
        Redraw()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Captures the current view at host size and encodes it to PNG in memory; it is saved only if
    ''' the user confirms a file name in the dialog.
    ''' </summary>
    Private Sub Btn_savepng_Click_1(sender As Object, e As EventArgs) Handles Btn_savepng.Click
        Me.Cursor = Cursors.WaitCursor
        Dim filename As String
        Dim rtb As RenderTargetBitmap = ConvertToBitmapPF(UserControl11, 96)
        Dim ms As New MemoryStream()
        Dim pngEncoder As New PngBitmapEncoder()
        pngEncoder.Frames.Add(BitmapFrame.Create(rtb))
        pngEncoder.Save(ms)
        Dim bmp As New System.Drawing.Bitmap(ms)

        filename = "2D_Detector.png"
        SaveFileDialog1.Filter = "PNG files (*.png)|*.png"
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            filename = SaveFileDialog1.FileName
            bmp.Save(filename, System.Drawing.Imaging.ImageFormat.Png)
            lbl_info.Visible = True
        End If
        Me.Cursor = Cursors.Default
    End Sub

End Class
