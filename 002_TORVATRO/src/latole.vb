' Shows an inverse pole figure intensity grid as a 3D colored model in a WPF viewport hosted on a
' Windows Forms window, and can export it as a PNG, an STL solid or an MPEG4/H264 video.
' sequenceplot copies the grid, color levels and angular steps into form fields, then redraw
' rebuilds every model group (plate, axes, intensity surface), lights and camera into a fresh
' Viewport3D placed in UserControl11. init_boule turns FPFP into pairs of triangles in one of
' three draw modes. change_Position puts the camera and directional light on a sphere around the
' origin from the three trackbars. The video maker moves those trackbars frame by frame and grabs
' each rendered frame.
Imports WpfControlLibrary3D.HostingWpfUserControlInWf
Imports WpfControlLibrary3D
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Math
Imports System.IO
Imports Accord.Video.FFMPEG
Imports System.Windows.Media.Imaging
Public Class latole
    ''' <summary>
    ''' Window position computed while dragging; leX/leY hold the cursor's offset from the window's
    ''' top-left corner, captured on mouse down.
    ''' </summary>
    Dim newpoint As New System.Drawing.Point
    Dim leX As Integer
    Dim leY As Integer
    Dim newsize As New System.Drawing.Size
    Dim leW As Integer
    Dim leHight As Integer
    Dim myRotateTransform3D As RotateTransform3D
    Dim myAxisAngleRotation3d As AxisAngleRotation3D
    ''' <summary>
    ''' Model groups rebuilt by redraw: boule holds the intensity surface, tole the flat plate,
    ''' axeX/Y/Z the axis shafts and paxeX/Y/Z the pieces at the shaft ends.
    ''' </summary>
    Dim boule As New Model3DGroup
    Dim lodf As New Model3DGroup
    Dim tole As New Model3DGroup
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
    Dim myGeometryModel As GeometryModel3D
    Dim myDirectionalLight As DirectionalLight
    Dim myViewport3D As New System.Windows.Controls.Viewport3D
    Dim myPCamera As PerspectiveCamera
    Dim triangleMesh As New MeshGeometry3D
    Dim myModel3DGroup As Model3DGroup
    Dim myModelVisual3D As New ModelVisual3D
    Dim myModelVisual3D_tole As New ModelVisual3D
    Dim myModelVisual3D_lodf As New ModelVisual3D
    Dim lacouleur As System.Windows.Media.Color
    Dim material As DiffuseMaterial
    ''' <summary>
    ''' Plate dimensions set by init_tole; redraw reads them to size and place the axes, so they
    ''' keep the values of the last init_tole call (0 before any call).
    ''' </summary>
    Dim X_tole As Single
    Dim Y_tole As Single
    Dim Z_tole As Single
    Dim nbcasepf As Integer
    Dim nbcourpf As Integer
    Dim IPF_stepazi As Single
    Dim IPF_stepinc As Single
    ''' <summary>
    ''' Color level bounds, 1-based; only entries 1 and PRM_nblevel are read when mapping colors, as
    ''' the low and high ends of the color bar.
    ''' </summary>
    Dim IPF_XNIV(12) As Single
    Dim PRM_nblevel As Integer
    Dim Affiche_Stereo As Boolean
    ''' <summary>
    ''' Intensity grid indexed (inclination ring, azimuth cell) from 1; its bounds allow up to 90
    ''' rings and 360 cells.
    ''' </summary>
    Dim FPFP(90, 360) As Single
    Dim maxfp As Single
    Dim minfp As Single

    ''' <summary>
    ''' Degrees-to-radians factor, e.g. 90 * rad ≈ 1.5708.
    ''' </summary>
    Dim rad As Single = 3.14159265 / 180 'en radian
    ''' <summary>
    ''' √2, multiplied by the radius to give coef_s for the √2·sin(θ/2) projection in init_boule.
    ''' </summary>
    Dim RAC2 As Single = Math.Sqrt(2)
    Dim leh As Single
    Dim lek As Single
    Dim lel As Single

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Stores where the cursor sits inside the window, e.g. cursor at (500,300) with the window
        ' at (400,250) gives an offset of (100,50).
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If (e.Button = MouseButtons.Left) Then
            ' Moves the window so that the same offset is kept under the cursor while the left
            ' button is held; with offset (100,50) and cursor at (520,310) the window goes to
            ' (420,260).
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
    Private Sub latole_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Selects the first entry of each combo so that the Select Case blocks in init_boule and
        ' the video maker start with a matching text.
        CB_drawmode.SelectedItem = CB_drawmode.Items(0)
        CB_VIDEO_HROT_EVOL.SelectedItem = CB_VIDEO_HROT_EVOL.Items(0)
        CB_VIDEO_VROT_EVOL.SelectedItem = CB_VIDEO_VROT_EVOL.Items(0)
        CB_VIDEO_ZOOM_EVOL.SelectedItem = CB_VIDEO_ZOOM_EVOL.Items(0)
        CB_VIDEO_CODEC.SelectedItem = CB_VIDEO_CODEC.Items(0)
    End Sub
    Private Sub initcontrol()

        ' NUD_SphereDiam.Maximum set here is also the base camera distance in change_Position and
        ' the upper bound of RAY + elevation through NUD_SphereDiam_ValueChanged.
        Label14.Text = "Sphere Diameter (3-6):"
        NUD_SphereDiam.Maximum = 10
        NUD_SphereDiam.Value = 6

        Try
            Label5.Font = New Font("Microsoft Sans Serif", 12)
            Label2.Font = New Font("Microsoft Sans Serif", 12)
            Label1.Font = New Font("Microsoft Sans Serif", 12)
            ' Fixed texts 100, 010 and 001 for the three direction labels, drawn in a 12-point
            ' font.
            Label5.Text = "100"
            Label2.Text = "010"
            Label1.Text = "001"
        Catch ex As Exception

        End Try


    End Sub
    Private Sub btn_video_maker_Click(sender As Object, e As EventArgs) Handles btn_video_maker.Click

        ' Enlarges the host by quality/2 so the rendered frames have more pixels; quality 4
        ' doubles both sides, and the Finally block divides back by the same factor.
        ElementHost1.Width = ElementHost1.Width * NUD_VIDEO_QUALITY.Value / 2
        ElementHost1.Height = ElementHost1.Height * NUD_VIDEO_QUALITY.Value / 2

        Dim X_size As Integer = ElementHost1.Width
        Dim Y_size As Integer = ElementHost1.Height
        ' Rounds odd frame sizes up to the next even number, e.g. 301 × 225 becomes 302 × 226,
        ' since the encoders expect even dimensions.
        If X_size Mod 2 > 0 Then X_size = X_size + 1
        If Y_size Mod 2 > 0 Then Y_size = Y_size + 1

        Dim vfw As Accord.Video.FFMPEG.VideoFileWriter
        vfw = New Accord.Video.FFMPEG.VideoFileWriter

        Dim tmp_fname As String = ""
        ' Both codec choices write TORVATRO_IPF_VIDEO.mp4 in DirName_TORVATRO; the chosen item
        ' only picks the codec.
        Select Case CB_VIDEO_CODEC.SelectedItem
            Case "MPEG4"
                tmp_fname = "TORVATRO_IPF_VIDEO.mp4"
                vfw.Open(DirName_TORVATRO & "\" & tmp_fname, X_size, Y_size, NUD_video_FPS.Value, VideoCodec.MPEG4)
            Case "H264"
                tmp_fname = "TORVATRO_IPF_VIDEO.mp4"
                vfw.Open(DirName_TORVATRO & "\" & tmp_fname, X_size, Y_size, NUD_video_FPS.Value, VideoCodec.H264)
        End Select

        Dim tmp_img As New Bitmap(X_size, Y_size, System.Drawing.Imaging.PixelFormat.Format24bppRgb)

        Dim H_rot_start As Single = NUD_video_ROT_H_START.Value
        Dim V_rot_start As Single = NUD_video_ROT_V_START.Value
        Dim zoom_start As Single = NUD_video_ZOOM_START.Value

        Dim H_rot_end As Single = NUD_video_ROT_H_END.Value
        Dim V_rot_end As Single = NUD_video_ROT_V_END.Value
        Dim zoom_end As Single = NUD_video_ZOOM_END.Value

        ' Signed spans from start to end; a start of 300 and end of 60 gives a delta of -240, so
        ' Linear turns backwards.
        Dim H_rot_delta As Single = NUD_video_ROT_H_END.Value - NUD_video_ROT_H_START.Value
        Dim V_rot_delta As Single = NUD_video_ROT_V_END.Value - NUD_video_ROT_V_START.Value
        Dim zoom_delta As Single = NUD_video_ZOOM_END.Value - NUD_video_ZOOM_START.Value

        Dim nbradian As Single
        Dim nb_video_frames As Single = NUD_video_NBFRAMES.Value

        Dim nbframe As Single

        debut_PGB("Making Video", 0, 0)
        Try
        ' Frame index t runs 0..N-1 and every curve divides by N-1, so the last frame reaches the
        ' end value of the Linear curve.
        For nbframe = 0 To nb_video_frames - 1

            active_PGB(nbframe, nb_video_frames - 1, 0, 0)


            Select Case CB_VIDEO_HROT_EVOL.SelectedItem
                Case "Linear"
                    ' Linear: start + delta·t/(N-1), clamped to 0..360; with start 0, end 90 and N
                    ' = 11, frame 5 gives 45.
                    TrB_Theta.Value = Min(Max(H_rot_start + H_rot_delta * nbframe / (nb_video_frames - 1), 0), 360)

                Case "Triangle"
                    ' Triangle: doubled slope up to the middle frame, then back down; with start
                    ' 0, end 90 and N = 11, frame 5 gives 90 and frame 10 gives 0 - 90·10/10·2 +
                    ' 180 = 0.
                    If (nbframe < (nb_video_frames / 2)) Then
                        TrB_Theta.Value = Min(Max(H_rot_start + H_rot_delta * nbframe / (nb_video_frames - 1) * 2, 0), 360)
                    Else
                        TrB_Theta.Value = Min(Max(H_rot_start - H_rot_delta * nbframe / (nb_video_frames - 1) * 2 + H_rot_delta * 2, 0), 360)
                    End If

                Case "Sinus"
                    ' One full sine period spread over the frames, so the angle starts and ends at
                    ' start, reaches end at a quarter and start - (end - start) at three quarters.
                    nbradian = (nbframe / (nb_video_frames - 1)) * 2 * Math.PI
                    Dim tmp_delta As Single
                    tmp_delta = H_rot_start + (Math.Sin(nbradian) * H_rot_end) - (Math.Sin(nbradian) * H_rot_start)
                    ' Values outside 0..360 wrap instead of being clamped: -30 becomes (360 - 30)
                    ' Mod 360 = 330 and 400 becomes 40.
                    If tmp_delta >= 0 And tmp_delta <= 360 Then
                        TrB_Theta.Value = tmp_delta
                    Else
                        TrB_Theta.Value = (360 + tmp_delta) Mod 360
                    End If

                Case "Half Sinus"
                    ' Half a period, sin(t/2) going from 0 to π: the angle goes from start to end
                    ' at the middle frame and returns to start on the last frame.
                    nbradian = (nbframe / (nb_video_frames - 1)) * 2 * Math.PI
                    TrB_Theta.Value = Min(Max(H_rot_start + (Math.Sin(nbradian / 2) * H_rot_end) - (Math.Sin(nbradian / 2) * H_rot_start), 0), 360)

            End Select


            Select Case CB_VIDEO_VROT_EVOL.SelectedItem
                Case "Linear"
                    TrB_Alpha.Value = Min(Max(V_rot_start + V_rot_delta * nbframe / (nb_video_frames - 1), 0), 360)

                Case "Triangle"
                    If (nbframe < (nb_video_frames / 2)) Then
                        TrB_Alpha.Value = Min(Max(V_rot_start + V_rot_delta * nbframe / (nb_video_frames - 1) * 2, 0), 360)
                    Else
                        TrB_Alpha.Value = Min(Max(V_rot_start - V_rot_delta * nbframe / (nb_video_frames - 1) * 2 + V_rot_delta * 2, 0), 360)
                    End If

                Case "Sinus"
                    nbradian = (nbframe / (nb_video_frames - 1)) * 2 * Math.PI
                    Dim tmp_delta As Single
                    tmp_delta = V_rot_start + (Math.Sin(nbradian) * V_rot_end) - (Math.Sin(nbradian) * V_rot_start)
                    ' The vertical Sinus case clamps to the trackbar's own Maximum rather than
                    ' wrapping, so a negative swing stays at 0.
                    TrB_Alpha.Value = Min(Max(tmp_delta, 0), TrB_Alpha.Maximum)


                Case "Half Sinus"
                    nbradian = (nbframe / (nb_video_frames - 1)) * 2 * Math.PI
                    TrB_Alpha.Value = Min(Max(V_rot_start + (Math.Sin(nbradian / 2) * V_rot_end) - (Math.Sin(nbradian / 2) * V_rot_start), 0), 360)

            End Select

            Select Case CB_VIDEO_ZOOM_EVOL.SelectedItem
                Case "Linear"
                    ' Zoom values are clamped to 0..100, matching the percentage shown by
                    ' change_Position.
                    TrB_Zoom.Value = Min(Max(zoom_start + zoom_delta * nbframe / (nb_video_frames - 1), 0), 100)

                Case "Triangle"
                    If (nbframe < (nb_video_frames / 2)) Then
                        TrB_Zoom.Value = Min(Max(zoom_start + zoom_delta * nbframe / (nb_video_frames - 1) * 2, 0), 100)
                    Else
                        TrB_Zoom.Value = Min(Max(zoom_start - zoom_delta * nbframe / (nb_video_frames - 1) * 2 + zoom_delta * 2, 0), 100)
                    End If

                Case "Sinus"
                    nbradian = (nbframe / (nb_video_frames - 1)) * 2 * Math.PI
                    TrB_Zoom.Value = Min(Max(zoom_start + (Math.Sin(nbradian) * zoom_end) - (Math.Sin(nbradian) * zoom_start), 0), 100)

                Case "Half Sinus"
                    nbradian = (nbframe / (nb_video_frames - 1)) * 2 * Math.PI
                    TrB_Zoom.Value = Min(Max(zoom_start + (Math.Sin(nbradian / 2) * zoom_end) - (Math.Sin(nbradian / 2) * zoom_start), 0), 100)
            End Select

            ' Applies the new trackbar values to camera and light, then lets the message loop run
            ' so the WPF viewport is updated before it is captured.
            change_Position()
            Application.DoEvents()
            ' Renders UserControl11 at 96 dpi into an image of the even frame size, then
            ' PNG-encodes it to memory and decodes it as a System.Drawing Bitmap, the type
            ' WriteVideoFrame takes.
            Dim attempt_bmp As New RenderTargetBitmap(X_size, Y_size, 96, 96, PixelFormats.[Default])
            attempt_bmp.Render(UserControl11)

            Dim pngImage As New PngBitmapEncoder()
            Dim ms As MemoryStream = New MemoryStream()
            pngImage.Frames.Add(BitmapFrame.Create(attempt_bmp))
            pngImage.Save(ms)
            Dim image As Bitmap = New Bitmap(ms)
            vfw.WriteVideoFrame(image)
            image.Dispose()
            ms.Dispose()
        Next
        Finally

        ' Runs even if a frame fails: closes the progress bar and the writer and shrinks the host
        ' back to its size before the export.
        fin_PGB()

        vfw.Close()
        ElementHost1.Width = ElementHost1.Width / NUD_VIDEO_QUALITY.Value * 2
        ElementHost1.Height = ElementHost1.Height / NUD_VIDEO_QUALITY.Value * 2
        End Try

        Dim tmp_msgbox As New MessageBox("The file " & tmp_fname & vbCrLf & " has been created in your working directory: " & vbCrLf & DirName_TORVATRO, False, False, "succes")
        Dim ret_messbox As DialogResult = tmp_msgbox.ShowDialog()


    End Sub
    Public Sub sequenceplot(IPF As Inverse_Pole_Figure)


        ' Copies counts and angular steps (in degrees) from the figure; init_boule converts the
        ' steps to radians to place each grid cell.
        nbcasepf = IPF.Nbe_Cases
        nbcourpf = IPF.Nbe_Cour
        IPF_stepazi = IPF.PasPhi
        IPF_stepinc = IPF.PasKhi
        PRM_nblevel = IPF.Nb_Niveaux

        ' Levels come 0-based and are stored from index 1, so Levels(0) goes into IPF_XNIV(1).
        For nivcol = 1 To PRM_nblevel
            IPF_XNIV(nivcol) = IPF.Levels(nivcol - 1)
        Next
        ' Copies only the used part of the intensity grid, rings 1..Nbe_Cour and cells
        ' 1..Nbe_Cases.
        For i = 1 To nbcourpf
            For j = 1 To nbcasepf
                FPFP(i, j) = IPF.intensite_reg(i, j)
            Next
        Next


        maxfp = IPF.Intens_Max
        minfp = IPF.Intens_Min
        Affiche_Stereo = IPF.Affiche_Stereo
        ' Control ranges must be set before redraw, because init_boule reads NUD_SphereDiam and
        ' NUD_elevation.
        initcontrol()
        redraw()
    End Sub
    Public Sub sequenceplot_old(nbcase As Integer, nbcour As Integer, FP As Array, lemax As Single, lemin As Single)
        nbcasepf = nbcase
        nbcourpf = nbcour
        ' Replaces the whole grid with the caller's array; step sizes, levels and the projection
        ' flag keep their previous values.
        FPFP = FP
        maxfp = lemax
        minfp = lemin
        initcontrol()
        redraw()
    End Sub

    Private Sub redraw()

        ' Every group, visual and the viewport are replaced by new objects, so no geometry from
        ' the previous draw remains.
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
        ' init_tole runs before the axes are built because it sets X_tole, Y_tole and Z_tole,
        ' which position them.
        If CB_Show_Tole.Checked Then init_tole()
        If CB_Show_Axis.Checked Then
            ' Shafts start at the plate corner (-X/2, -Y/2, -Z/2); X and Z are 1.1 plate widths
            ' long and Y 0.25; with X_tole = 15 the X shaft runs from -7.5 to 9.0.
            axeX = cylindre("X", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
            axeY = cylindre("Y", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
            axeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)
            ' End pieces start where their shafts end, e.g. x = -7.5 + 16.5 = 9.0 for X, and are
            ' 0.1 plate width long.
            paxeX = cylindre("X", -X_tole / 2 + (X_tole * 1.1), -Y_tole / 2, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
            paxeY = cylindre("Y", -X_tole / 2, -Y_tole / 2 + (X_tole * 0.25), -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
            paxeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2 + (X_tole * 1.1), X_tole * 0.1, 0.25, 0, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)

        End If
        ' The surface is built before the lights and camera, and init_camera_light adds its lights
        ' to boule and tole.
        init_boule()
        init_camera_light()


        ' Each group gets its own ModelVisual3D; empty groups (plate or axes turned off) are still
        ' added.
        myModelVisual3D.Content = boule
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
        UserControl11.Content = myViewport3D

    End Sub
    Sub init_boule()

        Dim bw As BinaryWriter = Nothing

        Dim p0 As Point3D
        Dim p1 As Point3D
        Dim p2 As Point3D
        Dim p3 As Point3D
        Dim p0BIS As Point3D
        Dim p1BIS As Point3D
        Dim Niv As Single
        Dim x0 As Single
        Dim x1 As Single
        Dim y0 As Single
        Dim y1 As Single
        Dim y2 As Single
        Dim y3 As Single
        Dim sinphi0 As Single
        Dim sinphi1 As Single
        Dim cosphi0 As Single
        Dim cosphi1 As Single

        Dim sinxs0 As Single
        Dim sinxs1 As Single
        Dim cosxs0 As Single
        Dim cosxs1 As Single
        Dim seuil As Integer
        Dim Rouge As Integer
        Dim Vert As Integer
        Dim Bleu As Integer

        Dim xs0 As Single
        Dim xs1 As Single
        Dim alpha As Single
        Dim rho As Single
        Dim rhobis As Single
        Dim visudir As Single
        Dim visu As Single

        Dim Phi0 As Single
        Dim Phi1 As Single
        Dim Phi2 As Single
        Dim Phi3 As Single
        Dim incli As Single
        Dim incli2 As Single
        Dim incli3 As Single
        Dim nbradian As Single

        ' seuil is the height added at maximum intensity and RAY the base radius; facreduc =
        ' seuil/maxfp maps intensities to heights, e.g. seuil 4 and maxfp 8 give 0.5, so intensity
        ' 8 lifts a point from 6 to 10.
        seuil = System.Convert.ToInt32(NUD_elevation.Value)
        Dim RAY As Integer = System.Convert.ToInt32(NUD_SphereDiam.Value)
        Dim facreduc As Single = seuil / maxfp
        Dim coef_s As Single = RAY * RAC2
        ' Angular grid steps in radians: delta_phi is the azimuth width of a cell, delta_incli the
        ' inclination width of a ring.
        Dim delta_phi As Single = IPF_stepazi * rad
        Dim delta_incli As Single = IPF_stepinc * rad
        Dim nbcourphi As Integer

        Dim couleurs() As System.Drawing.Color
        Dim intervals() As Single
        With colorbar_InvPole
            ' Builds the color bar once from the colorbar_InvPole settings; couleurs and intervals
            ' are then used for every cell.
            couleurs = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
            intervals = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
        End With

        Select Case CB_drawmode.SelectedItem
            Case "Full 3D"
                ' Rings 1..nbcourpf-1 each pair ring i with ring i+1, giving a band from Phi0 =
                ' (i-1)·step to Phi2 = i·step; with a 5° step, ring 1 spans 0°–5°, so its top edge
                ' sits on the pole.
                For nbcourphi = 1 To nbcourpf - 1
                    Phi0 = (nbcourphi - 1) * delta_incli
                    Phi2 = nbcourphi * delta_incli
                    For nbcaspf = 1 To nbcasepf
                        ' Cell j spans azimuth (j-0.5)·step to (j+0.5)·step; the last cell takes
                        ' column 1 and 0.5·step as its far edge, closing the ring back to its
                        ' start.
                        If (nbcaspf = nbcasepf) Then
                            Phi1 = (((nbcaspf - 1) + 0.5) * delta_phi)
                            Phi3 = (0.5 * delta_phi)
                            ' Radius = intensity·facreduc + RAY, so zero intensity lies on the
                            ' base sphere; x0/x1 are the near ring at the far/near azimuth, y3/y2
                            ' the next ring.
                            x0 = FPFP(nbcourphi, 1) * facreduc + RAY
                            x1 = FPFP(nbcourphi, nbcaspf) * facreduc + RAY
                            y2 = FPFP(nbcourphi + 1, nbcaspf) * facreduc + RAY
                            y3 = FPFP(nbcourphi + 1, 1) * facreduc + RAY
                        Else
                            Phi1 = (((nbcaspf - 1) + 0.5) * delta_phi)
                            Phi3 = (((nbcaspf) + 0.5) * delta_phi)
                            x0 = FPFP(nbcourphi, nbcaspf + 1) * facreduc + RAY
                            x1 = FPFP(nbcourphi, nbcaspf) * facreduc + RAY
                            y2 = FPFP(nbcourphi + 1, nbcaspf) * facreduc + RAY
                            y3 = FPFP(nbcourphi + 1, nbcaspf + 1) * facreduc + RAY
                        End If

                        ' The cell color comes from its own near-corner intensity, mapped between
                        ' the lowest and highest level.
                        Niv = FPFP(nbcourphi, nbcaspf)

                        Dim leCouleur As System.Drawing.Color
                        leCouleur = Map_colorbar(IPF_XNIV(1), IPF_XNIV(PRM_nblevel), Niv, couleurs, intervals, colorbar_InvPole.progression_type)
                        Rouge = leCouleur.R
                        Vert = leCouleur.G
                        Bleu = leCouleur.B


                        lacouleur = System.Windows.Media.Color.FromArgb(255, Rouge, Vert, Bleu)

                        sinphi0 = Sin(Phi0)
                        sinphi1 = Sin(Phi2)
                        cosphi0 = Cos(Phi0)
                        cosphi1 = Cos(Phi2)
                        sinxs0 = Sin(Phi1)
                        cosxs0 = Cos(Phi1)
                        sinxs1 = Sin(Phi3)
                        cosxs1 = Cos(Phi3)
                        ' Spherical placement with y as the polar axis: y = r·cos(inclination), x
                        ' = r·sin(inclination)·sin(azimuth), z = r·sin(inclination)·cos(azimuth).
                        p0 = New Point3D(x0 * sinphi0 * sinxs1, x0 * cosphi0, x0 * sinphi0 * cosxs1)
                        p1 = New Point3D(x1 * sinphi0 * sinxs0, x1 * cosphi0, x1 * sinphi0 * cosxs0)
                        p2 = New Point3D(y2 * sinphi1 * sinxs0, y2 * cosphi1, y2 * sinphi1 * cosxs0)
                        p3 = New Point3D(y3 * sinphi1 * sinxs1, y3 * cosphi1, y3 * sinphi1 * cosxs1)

                        ' The quad p0-p1-p2-p3 is split into triangles (p0,p1,p3) and (p3,p1,p2),
                        ' sharing the diagonal p1-p3.
                        boule.Children.Add(Dview.CreateTriangleModel(p0, p1, p3, lacouleur))
                        boule.Children.Add(Dview.CreateTriangleModel(p3, p1, p2, lacouleur))

                    Next nbcaspf

                Next nbcourphi
            Case "Sphere Only"
                For nbcourphi = 1 To nbcourpf - 1
                    Phi0 = (nbcourphi - 1) * delta_incli
                    Phi2 = nbcourphi * delta_incli
                    For nbcaspf = 1 To nbcasepf
                        If (nbcaspf = nbcasepf) Then
                            Phi1 = (((nbcaspf - 1) + 0.5) * delta_phi)
                            Phi3 = (0.5 * delta_phi)
                        Else
                            Phi1 = (((nbcaspf - 1) + 0.5) * delta_phi)
                            Phi3 = (((nbcaspf) + 0.5) * delta_phi)
                        End If

                        Niv = FPFP(nbcourphi, nbcaspf)

                        Dim leCouleur As System.Drawing.Color
                        leCouleur = Map_colorbar(IPF_XNIV(1), IPF_XNIV(PRM_nblevel), Niv, couleurs, intervals, colorbar_InvPole.progression_type)
                        Rouge = leCouleur.R
                        Vert = leCouleur.G
                        Bleu = leCouleur.B


                        lacouleur = System.Windows.Media.Color.FromArgb(255, Rouge, Vert, Bleu)

                        sinphi0 = Sin(Phi0)
                        sinphi1 = Sin(Phi2)
                        cosphi0 = Cos(Phi0)
                        cosphi1 = Cos(Phi2)
                        sinxs0 = Sin(Phi1)
                        cosxs0 = Cos(Phi1)
                        sinxs1 = Sin(Phi3)
                        cosxs1 = Cos(Phi3)
                        ' Same grid as Full 3D but every corner at radius RAY, so intensity shows
                        ' only as color.
                        x0 = RAY
                        x1 = RAY
                        y2 = RAY
                        y3 = RAY
                        p0 = New Point3D(x0 * sinphi0 * sinxs1, x0 * cosphi0, x0 * sinphi0 * cosxs1)
                        p1 = New Point3D(x1 * sinphi0 * sinxs0, x1 * cosphi0, x1 * sinphi0 * cosxs0)
                        p2 = New Point3D(y2 * sinphi1 * sinxs0, y2 * cosphi1, y2 * sinphi1 * cosxs0)
                        p3 = New Point3D(y3 * sinphi1 * sinxs1, y3 * cosphi1, y3 * sinphi1 * cosxs1)

                        boule.Children.Add(Dview.CreateTriangleModel(p0, p1, p3, lacouleur))
                        boule.Children.Add(Dview.CreateTriangleModel(p3, p1, p2, lacouleur))

                    Next nbcaspf

                Next nbcourphi
            Case "Pseudo 3D"


                ' The STL file is deleted and reopened before any triangle is written, so each
                ' pseudo 3D redraw with the box ticked writes a new file.
                If CB_3Dprinter.Checked Then
                    Call New FileInfo(DirName_TORVATRO & "\3Dprinter.stl").Delete()
                    ' Triangle count for the binary STL: two per cell plus three more per cell on
                    ' the last ring; 19 rings and 72 cells give 18·72·2 + 72·3 = 2808.
                    Dim nb = ((nbcourpf - 1) * nbcasepf * 2) + (nbcasepf * 3)
                    Dim sw As FileStream = New FileStream(DirName_TORVATRO & "\3Dprinter.stl", FileMode.OpenOrCreate, FileAccess.Write)
                    bw = New BinaryWriter(sw)

                    '   Write the 80-byte header (length prefix + 79 characters)
                    bw.Write("1234567890123456789012345678901234567890123456789012345678901234567890123456789")
                    ' Written as a 4-byte Integer, filling the count field after the 80-byte
                    ' header.
                    bw.Write(nb)

                End If

                For nbcourphi = 1 To nbcourpf - 1
                    Phi0 = (nbcourphi - 1) * delta_incli
                    Phi2 = nbcourphi * delta_incli
                    For nbcaspf = 1 To nbcasepf
                        If (nbcaspf = nbcasepf) Then
                            Phi1 = (((nbcaspf - 1) + 0.5) * delta_phi)
                            Phi3 = (0.5 * delta_phi)
                            ' Height above the y = 0 base is intensity·facreduc + 0.2, so zero
                            ' intensity still leaves a 0.2 thick layer.
                            x0 = FPFP(nbcourphi, 1) * facreduc + 0.2
                            x1 = FPFP(nbcourphi, nbcaspf) * facreduc + 0.2
                            y2 = FPFP(nbcourphi + 1, nbcaspf) * facreduc + 0.2
                            y3 = FPFP(nbcourphi + 1, 1) * facreduc + 0.2
                        Else
                            Phi1 = (((nbcaspf - 1) + 0.5) * delta_phi)
                            Phi3 = (((nbcaspf) + 0.5) * delta_phi)
                            x0 = FPFP(nbcourphi, nbcaspf + 1) * facreduc + 0.2
                            x1 = FPFP(nbcourphi, nbcaspf) * facreduc + 0.2
                            y2 = FPFP(nbcourphi + 1, nbcaspf) * facreduc + 0.2
                            y3 = FPFP(nbcourphi + 1, nbcaspf + 1) * facreduc + 0.2
                        End If

                        Niv = FPFP(nbcourphi, nbcaspf)

                        Dim leCouleur As System.Drawing.Color
                        leCouleur = Map_colorbar(IPF_XNIV(1), IPF_XNIV(PRM_nblevel), Niv, couleurs, intervals, colorbar_InvPole.progression_type)
                        Rouge = leCouleur.R
                        Vert = leCouleur.G
                        Bleu = leCouleur.B


                        lacouleur = System.Windows.Media.Color.FromArgb(255, Rouge, Vert, Bleu)

                        Dim tanx0 As Single
                        Dim tanx1 As Single
                        ' Half-angles give the flat radius of each ring: tan(θ/2) is the
                        ' stereographic radius and √2·sin(θ/2) the equal-area radius.
                        tanx0 = Tan(Phi0 / 2)
                        tanx1 = Tan(Phi2 / 2)
                        sinphi0 = Sin(Phi0 / 2)
                        sinphi1 = Sin(Phi2 / 2)
                        sinxs0 = Sin(Phi1)
                        cosxs0 = Cos(Phi1)
                        sinxs1 = Sin(Phi3)
                        cosxs1 = Cos(Phi3)
                        ' With RAY = 6 at 90° inclination, 6·√2·sin 45° and 6·tan 45° both give 6,
                        ' so either branch maps the rim to radius RAY.
                        If Affiche_Stereo = True Then
                            p0 = New Point3D(coef_s * sinphi0 * sinxs1, x0, coef_s * sinphi0 * cosxs1)
                            p1 = New Point3D(coef_s * sinphi0 * sinxs0, x1, coef_s * sinphi0 * cosxs0)
                            p2 = New Point3D(coef_s * sinphi1 * sinxs0, y2, coef_s * sinphi1 * cosxs0)
                            p3 = New Point3D(coef_s * sinphi1 * sinxs1, y3, coef_s * sinphi1 * cosxs1)
                        Else
                            p0 = New Point3D(RAY * tanx0 * sinxs1, x0, RAY * tanx0 * cosxs1)
                            p1 = New Point3D(RAY * tanx0 * sinxs0, x1, RAY * tanx0 * cosxs0)
                            p2 = New Point3D(RAY * tanx1 * sinxs0, y2, RAY * tanx1 * cosxs0)
                            p3 = New Point3D(RAY * tanx1 * sinxs1, y3, RAY * tanx1 * cosxs1)
                        End If


                        boule.Children.Add(Dview.CreateTriangleModel(p0, p1, p3, lacouleur))

                        'write contents of triangles (Normal, Vertex1, Vertex2, Vertex3, attribute byte count)
                        If CB_3Dprinter.Checked Then
                            ' Each STL record holds a normal, three vertices scaled by 10 and a
                            ' 2-byte attribute of 0; the vertex order matches the triangle given
                            ' to CreateTriangleModel.
                            Dim Nvect As Vector3D = Dview.CalculateNormal(p0, p1, p3)
                            bw.Write(CSng(Nvect.X))
                            bw.Write(CSng(Nvect.Y))
                            bw.Write(CSng(Nvect.Z))
                            bw.Write(CSng(p0.X * 10))
                            bw.Write(CSng(p0.Y * 10))
                            bw.Write(CSng(p0.Z * 10))
                            bw.Write(CSng(p1.X * 10))
                            bw.Write(CSng(p1.Y * 10))
                            bw.Write(CSng(p1.Z * 10))
                            bw.Write(CSng(p3.X * 10))
                            bw.Write(CSng(p3.Y * 10))
                            bw.Write(CSng(p3.Z * 10))
                            Dim attr As UInt16 = 0
                            bw.Write(attr)
                        End If

                        boule.Children.Add(Dview.CreateTriangleModel(p3, p1, p2, lacouleur))

                        If CB_3Dprinter.Checked Then
                            Dim Nvect As Vector3D = Dview.CalculateNormal(p3, p1, p2)
                            bw.Write(CSng(Nvect.X))
                            bw.Write(CSng(Nvect.Y))
                            bw.Write(CSng(Nvect.Z))
                            bw.Write(CSng(p3.X * 10))
                            bw.Write(CSng(p3.Y * 10))
                            bw.Write(CSng(p3.Z * 10))
                            bw.Write(CSng(p1.X * 10))
                            bw.Write(CSng(p1.Y * 10))
                            bw.Write(CSng(p1.Z * 10))
                            bw.Write(CSng(p2.X * 10))
                            bw.Write(CSng(p2.Y * 10))
                            bw.Write(CSng(p2.Z * 10))
                            Dim attr As UInt16 = 0
                            bw.Write(attr)
                        End If

                        ' On the outermost ring, a wall is written from the edge p3-p2 down to y =
                        ' 0 and a triangle from the origin closes the bottom, making the exported
                        ' solid closed.
                        If CB_3Dprinter.Checked And nbcourphi = nbcourpf - 1 Then
                            'Equatorial side of pseudo3D
                            If Affiche_Stereo Then
                                ' p0BIS and p1BIS are the base-plane points under p3 and p2, using
                                ' the same projection as the top.
                                p0BIS = New Point3D(coef_s * sinphi1 * sinxs1, 0, coef_s * sinphi1 * cosxs1)
                            Else
                                p0BIS = New Point3D(RAY * tanx1 * sinxs1, 0, RAY * tanx1 * cosxs1)
                            End If

                            Dim Nvect As Vector3D = Dview.CalculateNormal(p2, p3, p0BIS)
                            bw.Write(CSng(Nvect.X))
                            bw.Write(CSng(Nvect.Y))
                            bw.Write(CSng(Nvect.Z))
                            bw.Write(CSng(p2.X * 10))
                            bw.Write(CSng(p2.Y * 10))
                            bw.Write(CSng(p2.Z * 10))
                            bw.Write(CSng(p3.X * 10))
                            bw.Write(CSng(p3.Y * 10))
                            bw.Write(CSng(p3.Z * 10))
                            bw.Write(CSng(p0BIS.X * 10))
                            bw.Write(CSng(p0BIS.Y * 10))
                            bw.Write(CSng(p0BIS.Z * 10))
                            Dim attr As UInt16 = 0
                            bw.Write(attr)

                            boule.Children.Add(Dview.CreateTriangleModel(p2, p3, p0BIS, lacouleur))


                            If Affiche_Stereo Then
                                p1BIS = New Point3D(coef_s * sinphi1 * sinxs0, 0, coef_s * sinphi1 * cosxs0)
                            Else
                                p1BIS = New Point3D(RAY * tanx1 * sinxs0, 0, RAY * tanx1 * cosxs0)
                            End If

                            Nvect = Dview.CalculateNormal(p2, p0BIS, p1BIS)
                            bw.Write(CSng(Nvect.X))
                            bw.Write(CSng(Nvect.Y))
                            bw.Write(CSng(Nvect.Z))
                            bw.Write(CSng(p2.X * 10))
                            bw.Write(CSng(p2.Y * 10))
                            bw.Write(CSng(p2.Z * 10))
                            bw.Write(CSng(p0BIS.X * 10))
                            bw.Write(CSng(p0BIS.Y * 10))
                            bw.Write(CSng(p0BIS.Z * 10))
                            bw.Write(CSng(p1BIS.X * 10))
                            bw.Write(CSng(p1BIS.Y * 10))
                            bw.Write(CSng(p1BIS.Z * 10))
                            bw.Write(attr)

                            boule.Children.Add(Dview.CreateTriangleModel(p2, p0BIS, p1BIS, lacouleur))

                            'cap
                            Dim CENTRE As New Point3D(0, 0, 0)
                            Nvect = (Dview.CalculateNormal(CENTRE, p1BIS, p0BIS))

                            bw.Write(CSng(Nvect.X))
                            bw.Write(CSng(Nvect.Y))
                            bw.Write(CSng(Nvect.Z))
                            bw.Write(CSng(CENTRE.X * 10))
                            bw.Write(CSng(CENTRE.Y * 10))
                            bw.Write(CSng(CENTRE.Z * 10))
                            bw.Write(CSng(p1BIS.X * 10))
                            bw.Write(CSng(p1BIS.Y * 10))
                            bw.Write(CSng(p1BIS.Z * 10))
                            bw.Write(CSng(p0BIS.X * 10))
                            bw.Write(CSng(p0BIS.Y * 10))
                            bw.Write(CSng(p0BIS.Z * 10))
                            bw.Write(attr)

                            boule.Children.Add(Dview.CreateTriangleModel(CENTRE, p1BIS, p0BIS, lacouleur))
                        End If

                    Next nbcaspf

                Next nbcourphi

                If CB_3Dprinter.Checked Then
                    ' Closing the writer flushes the records, completing the file announced by the
                    ' message box.
                    bw.Close()
                    MsgBox("The 3Dprinter.stl file has been created in your data directory", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "A T E X")
                End If

        End Select

        ' A rotation of 0° about z, which leaves the model unchanged; the same fields are
        ' overwritten by init_tole.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        boule.Transform = myRotateTransform3D


    End Sub
    Sub init_tole()
        Dim Pa As Point3D
        Dim Pb As Point3D
        Dim Pc As Point3D
        Dim Pd As Point3D
        Dim Pe As Point3D
        Dim Pf As Point3D
        Dim Pg As Point3D
        Dim Ph As Point3D

        Dim couleur As New System.Windows.Media.Color
        couleur = System.Windows.Media.Color.FromArgb(255, 155, 155, 155)

        ' A 15 × 0.1 × 15 plate centered on the origin; these sizes also place the axes in redraw.
        X_tole = 15
        Y_tole = 0.1
        Z_tole = 15
        Dim VX As Single = X_tole / 2
        Dim VY As Single = Y_tole / 2
        Dim VZ As Single = Z_tole / 2
        Pa = New Point3D(-X_tole / 2, -Y_tole / 2, -Z_tole / 2)
        Pb = New Point3D(X_tole / 2, -Y_tole / 2, -Z_tole / 2)
        Pc = New Point3D(X_tole / 2, -Y_tole / 2, Z_tole / 2)
        Pd = New Point3D(-X_tole / 2, -Y_tole / 2, Z_tole / 2)
        Pe = New Point3D(-X_tole / 2, Y_tole / 2, -Z_tole / 2)
        Pf = New Point3D(X_tole / 2, Y_tole / 2, -Z_tole / 2)
        Pg = New Point3D(X_tole / 2, Y_tole / 2, Z_tole / 2)
        Ph = New Point3D(-X_tole / 2, Y_tole / 2, Z_tole / 2)

        ' Twelve triangles, two per face, cover the six faces of the box in one gray.
        tole.Children.Add(Dview.CreateTriangleModel(Pd, Pc, Pg, couleur))
        tole.Children.Add(Dview.CreateTriangleModel(Pd, Pg, Ph, couleur))
        tole.Children.Add(Dview.CreateTriangleModel(Pc, Pb, Pf, couleur))
        tole.Children.Add(Dview.CreateTriangleModel(Pc, Pf, Pg, couleur))
        tole.Children.Add(Dview.CreateTriangleModel(Pb, Pa, Pe, couleur))
        tole.Children.Add(Dview.CreateTriangleModel(Pb, Pe, Pf, couleur))
        tole.Children.Add(Dview.CreateTriangleModel(Pa, Pd, Ph, couleur))
        tole.Children.Add(Dview.CreateTriangleModel(Pa, Ph, Pe, couleur))
        tole.Children.Add(Dview.CreateTriangleModel(Ph, Pg, Pf, couleur))
        tole.Children.Add(Dview.CreateTriangleModel(Ph, Pf, Pe, couleur))
        tole.Children.Add(Dview.CreateTriangleModel(Pc, Pd, Pa, couleur))
        tole.Children.Add(Dview.CreateTriangleModel(Pc, Pa, Pb, couleur))

        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        tole.Transform = myRotateTransform3D
    End Sub
    Private Sub init_camera_light()
        myPCamera = New PerspectiveCamera
        myDirectionalLight = New DirectionalLight
        myDirectionalLight.Color = Colors.White
        ' Sets the light direction now and skips the camera, which is assigned to the viewport
        ' only after this call; the camera gets its position on the next change_Position.
        change_Position()

        ' 80° field of view on the camera the viewport will use.
        myPCamera.FieldOfView = 80
        myViewport3D.Camera = myPCamera

        ' The same directional and ambient lights go into both the plate and the surface groups so
        ' both are lit.
        tole.Children.Add(myDirectionalLight)
        boule.Children.Add(myDirectionalLight)
        Dim Lumiere_ambiante As New AmbientLight(System.Windows.Media.Brushes.GhostWhite.Color)
        tole.Children.Add(Lumiere_ambiante)
        boule.Children.Add(Lumiere_ambiante)

    End Sub
    Sub change_Position()
        Dim newPosition As New Point3D
        Dim lalphaluie As Single
        lalphaluie = TrB_Alpha.Value
        ' At exactly 90° the look direction would be straight down and parallel to the camera's
        ' default up direction (0,1,0); 89 keeps the view defined.
        If TrB_Alpha.Value = 90 Then lalphaluie = 89
        ' Camera distance = NUD_SphereDiam.Maximum + (55 - zoom)·0.2; with maximum 10, zoom 55
        ' gives 10, zoom 0 gives 21 and zoom 100 gives 1.
        newPosition.X = (Convert.ToDouble(NUD_SphereDiam.Maximum) + ((55 - TrB_Zoom.Value) * 20 / 100)) * Cos(lalphaluie * rad) * Cos(TrB_Theta.Value * rad)
        ' Elevation alpha lifts the camera along y and theta turns it around y, e.g. alpha 0 and
        ' theta 90 put it on the +z axis.
        newPosition.Y = (Convert.ToDouble(NUD_SphereDiam.Maximum) + ((55 - TrB_Zoom.Value) * 20 / 100)) * Sin(lalphaluie * rad)
        newPosition.Z = (Convert.ToDouble(NUD_SphereDiam.Maximum) + ((55 - TrB_Zoom.Value) * 20 / 100)) * Cos(lalphaluie * rad) * Sin(TrB_Theta.Value * rad)

        lbl_HROT.Text = Math.Round(TrB_Theta.Value, 0).ToString & "°"
        lbl_VROT.Text = Math.Round(TrB_Alpha.Value, 0).ToString & "°"
        lbl_ZOOM.Text = Math.Round(TrB_Zoom.Value, 0).ToString & "%"

        ' Trackbar handlers can fire before the first redraw, when the camera and light do not
        ' exist yet.
        If Not (IsNothing(myPCamera)) Then
            myPCamera.Position = newPosition
            ' The camera and the light both point from the camera position toward the origin.
            myPCamera.LookDirection = New Point3D(-newPosition.X, -newPosition.Y, -newPosition.Z)
        End If

        If Not (IsNothing(myDirectionalLight)) Then
            myDirectionalLight.Direction = New Point3D(-newPosition.X, -newPosition.Y, -newPosition.Z)
        End If

    End Sub
    Public Function ConvertToBitmapPF(uiElement As System.Windows.Media.Visual, resolution As Single) As System.Windows.Media.Imaging.RenderTargetBitmap
        ' Captures at the host's current pixel size and 96 dpi.
        Dim targetBitmap As New Windows.Media.Imaging.RenderTargetBitmap(ElementHost1.Width, ElementHost1.Height, 96, 96, Windows.Media.PixelFormats.[Default])
        targetBitmap.Render(uiElement)
        Return targetBitmap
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
        ' Keeps RAY + elevation at most the diameter maximum, e.g. maximum 10 and diameter 6 leave
        ' an elevation of up to 4.
        NUD_elevation.Maximum = NUD_SphereDiam.Maximum - NUD_SphereDiam.Value
    End Sub
    Private Sub btn_redraw_Click(sender As Object, e As EventArgs) Handles btn_redraw.Click
        Me.Cursor = Cursors.WaitCursor
        redraw()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub btn_savepng_Click(sender As Object, e As EventArgs) Handles Btn_savepng.Click
        Me.Cursor = Cursors.WaitCursor
        ' Rendered to PNG in memory, then saved to DirName_TORVATRO as 3D_pole_figure.png,
        ' replacing any earlier file of that name.
        Dim leBitmap = ConvertToBitmapPF(UserControl11, 96)
        Dim pngImage As New PngBitmapEncoder()
        Dim ms As MemoryStream = New MemoryStream()
        pngImage.Frames.Add(BitmapFrame.Create(leBitmap))
        pngImage.Save(ms)

        Dim Bmpout As New Bitmap(ms)

        Dim FileName As String = "3D_pole_figure.png"
        Bmpout.Save(DirName_TORVATRO & "\" & FileName, System.Drawing.Imaging.ImageFormat.Png)

        lbl_info.Text = "The file: " & FileName & " is in your data directory"
        lbl_info.Visible = True
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub latole_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        ' One zoom step per wheel event whatever the delta size, kept within the trackbar's
        ' Minimum and Maximum.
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
    Private Sub CB_drawmode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_drawmode.SelectedIndexChanged
        ' Changing the draw mode rebuilds the whole scene, because init_boule picks its geometry
        ' from this combo.
        redraw()

    End Sub
    Private Sub CB_3Dprinter_CheckedChanged(sender As Object, e As EventArgs) Handles CB_3Dprinter.CheckedChanged
        ' Ticking or unticking the box rebuilds the scene; in Pseudo 3D mode a ticked box writes
        ' 3Dprinter.stl during that redraw.
        redraw()
    End Sub


End Class
