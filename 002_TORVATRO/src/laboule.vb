' Turns a pole-figure intensity grid into a WPF 3D scene hosted inside a Windows Forms window, and
' lets the user orbit a camera around it, save a PNG, record a video and, in one draw mode, write
' a binary STL mesh. sequenceplot copies the grid, contour levels, angular steps and projection
' flag into fields, then calls redraw. redraw throws away and rebuilds every model group and the
' Viewport3D, fills them through init_tole, cylindre, init_boule and init_camera_light, and hands
' the viewport to UserControl11. change_Position reads the three track bars and places the camera
' and light on a sphere around the origin; the scroll, wheel and video code all move the view
' through it. The shared fields must be filled by sequenceplot before redraw can produce a
' meaningful surface.
Imports System.Math
Imports WpfControlLibrary3D.HostingWpfUserControlInWf
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Media3D


Public Class laboule
    ''' <summary>
    ''' Together with leX and leY, this holds the cursor's offset from the form's top-left corner so
    ''' the form can be dragged by a panel.
    ''' </summary>
    Dim newpoint As New Point
    Dim leX As Integer
    Dim leY As Integer
    Dim newsize As New Size
    Dim leW As Integer
    Dim leH As Integer
    ''' <summary>
    ''' Reassigned by both init_tole and init_boule. Because redraw calls init_boule after
    ''' init_tole, the field ends up holding the transform attached to boule.
    ''' </summary>
    Private myRotateTransform3D As RotateTransform3D
    Private myAxisAngleRotation3d As AxisAngleRotation3D
    ''' <summary>
    ''' boule collects the pole-figure triangles and the lights. tole collects the grey plate and
    ''' also gets the lights. redraw replaces both on every call.
    ''' </summary>
    Dim boule, lodf, tole As New Model3DGroup
    Dim axeX, axeY, axeZ As New Model3DGroup
    Dim myModelVisual3D_axeX, myModelVisual3D_axeY, myModelVisual3D_axeZ As New ModelVisual3D
    Dim paxeX, paxeY, paxeZ As New Model3DGroup
    Dim myModelVisual3D_paxeX, myModelVisual3D_paxeY, myModelVisual3D_paxeZ As New ModelVisual3D
    Dim myGeometryModel As GeometryModel3D
    Dim myDirectionalLight As DirectionalLight
    Dim myViewport3D As New System.Windows.Controls.Viewport3D
    Dim myPCamera As PerspectiveCamera
    Dim triangleMesh As New System.Windows.Media.Media3D.MeshGeometry3D
    Dim myModel3DGroup As Model3DGroup
    Dim myModelVisual3D As New ModelVisual3D
    Dim myModelVisual3D_tole As New ModelVisual3D
    Dim myModelVisual3D_lodf As New ModelVisual3D
    Dim lacouleur As Color
    Dim material As DiffuseMaterial
    ''' <summary>
    ''' Plate size set by init_tole to 15 x 0.1 x 15. redraw also uses these values to place the
    ''' axis cylinders, so they keep their last values, or 0 before init_tole first runs, whenever
    ''' the plate is hidden.
    ''' </summary>
    Dim X_tole, Y_tole, Z_tole As Single

    ''' <summary>
    ''' Contour levels are stored from index 1 to PRM_nblevel and index 0 is left unused, so at most
    ''' 12 levels fit. Index 1 and index PRM_nblevel bound the colour mapping in init_boule.
    ''' </summary>
    Dim PRM_XNIV(12) As Single
    Dim PRM_nblevel As Integer
    Dim Affiche_Stereo As Boolean
    Dim nbcasepf, nbcourpf As Integer
    ''' <summary>
    ''' Intensity grid indexed as (ring, cell), both starting at 1. init_boule reads ring i1+1 for
    ''' i1 up to nbcourpf-1, so nbcourpf may not exceed 90, and nbcasepf may not exceed 360.
    ''' </summary>
    Dim FPFP(90, 360) As Single
    Dim maxfp As Single
    Dim minfp As Single
    Dim PRM_stepazi As Single
    Dim PRM_stepinc As Single
    Dim Type_data As String
    ''' <summary>
    ''' Degrees-to-radians factor. For example, 5° becomes about 0.0873 rad.
    ''' </summary>
    Dim rad As Single = 3.14159265 / 180
    ''' <summary>
    ''' Square root of 2, used by the sqrt(2)·R·sin(φ/2) radial mapping in Pseudo 3D mode.
    ''' </summary>
    Dim RAC2 As Single = Sqrt(2)

    ''' <summary>
    ''' Records where inside the form the press happened, in screen coordinates relative to the
    ''' form's location.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        Me.leX = (Windows.Forms.Control.MousePosition.X - Me.Location.X)
        Me.leY = (Windows.Forms.Control.MousePosition.Y - Me.Location.Y)
    End Sub

    ''' <summary>
    ''' Moves only while the left button is held. The new location is the cursor minus the stored
    ''' offset, so the grabbed point stays under the cursor. Example: form at (100,100), pressed at
    ''' (130,110) gives an offset of (30,10); moving the cursor to (200,150) puts the form at
    ''' (170,140).
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            Me.newpoint = Windows.Forms.Control.MousePosition
            Me.newpoint.X -= Me.leX
            Me.newpoint.Y -= Me.leY
            Me.Location = Me.newpoint
        End If
    End Sub


    ''' <summary>
    ''' Closes the form, then disposes it explicitly.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Selects the first entry of each combo box so every Select Case later finds a value. Choosing
    ''' the draw-mode entry can raise CB_drawmode_SelectedIndexChanged, which redraws with whatever
    ''' the data fields hold at that moment.
    ''' </summary>
    Private Sub laboule_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        CB_drawmode.SelectedItem = CB_drawmode.Items(0)
        CB_VIDEO_HROT_EVOL.SelectedItem = CB_VIDEO_HROT_EVOL.Items(0)
        CB_VIDEO_VROT_EVOL.SelectedItem = CB_VIDEO_VROT_EVOL.Items(0)
        CB_VIDEO_ZOOM_EVOL.SelectedItem = CB_VIDEO_ZOOM_EVOL.Items(0)
        CB_VIDEO_CODEC.SelectedItem = CB_VIDEO_CODEC.Items(0)
        CB_Show_Tole.Checked = True
        Lbl_hkl.Text = ""
    End Sub

    ''' <summary>
    ''' Setting the maximum to 10 and the value to 6 raises NUD_SphereDiam_ValueChanged. For non-PRP
    ''' data that caps the elevation at 10 - 6 = 4. The maximum of 10 is also the base camera
    ''' distance in change_Position.
    ''' </summary>
    Private Sub initcontrol()
        Label14.Text = "Sphere Diameter (3-6):"
        NUD_SphereDiam.Maximum = 10
        NUD_SphereDiam.Value = 6
        ' Font or label failures are caught and ignored, so redraw still runs.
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
    ''' Entry point for displaying a pole figure. It copies the data into fields, resets the
    ''' controls through initcontrol, then rebuilds the scene. initcontrol must run before redraw so
    ''' the sphere diameter of 6 is already in place when init_boule reads it.
    ''' </summary>
    Sub sequenceplot(ByVal FP As Pole_Figure)
        Type_data = FP.PF_Type

        ' For PRP data, every intensity and level is shifted by Intens_Min so the smallest value
        ' maps to 0, and maxfp becomes the range. Example: with Min 2 and Max 10, a cell of 5 is
        ' stored as 3 and maxfp is 8, so only the excess above the minimum raises the surface.
        If FP.PF_Type = "PRP" Then

            Lbl_hkl.Text = FP.message.Texte
            ' PRP data gets an elevation limit of 20. NUD_SphereDiam_ValueChanged leaves this
            ' limit alone for PRP.
            NUD_elevation.Maximum = 20
            nbcasepf = FP.Nbe_Cases
            nbcourpf = FP.Nbe_Cour
            ' The loops start at 1 to match the 1-based indexing that init_boule uses on FPFP.
            For i = 1 To nbcourpf
                For j = 1 To nbcasepf
                    FPFP(i, j) = FP.intensite_reg(i, j) - FP.Intens_Min
                Next
            Next
            maxfp = FP.Intens_Max - FP.Intens_Min
            minfp = 0
            PRM_nblevel = FP.Nb_Niveaux
            ' Levels is 0-based while PRM_XNIV is 1-based, so Levels(0) lands in PRM_XNIV(1).
            For i = 0 To PRM_nblevel - 1
                PRM_XNIV(i + 1) = FP.Levels(i) - FP.Intens_Min
            Next
        Else
            Lbl_hkl.Text = "Pole Figure : (" + FP.hkl(0).ToString + " " + FP.hkl(1).ToString + " " + FP.hkl(3).ToString + ")"
            nbcasepf = FP.Nbe_Cases
            nbcourpf = FP.Nbe_Cour
            ' Non-PRP data is stored unshifted, so minfp keeps the real minimum and the surface
            ' height scales from zero intensity.
            For i = 1 To nbcourpf
                For j = 1 To nbcasepf
                    FPFP(i, j) = FP.intensite_reg(i, j)
                Next
            Next

            maxfp = FP.Intens_Max
            minfp = FP.Intens_Min
            PRM_nblevel = FP.Nb_Niveaux
            For i = 0 To PRM_nblevel - 1
                PRM_XNIV(i + 1) = FP.Levels(i)
            Next
        End If

        ' Azimuth and inclination steps in degrees. init_boule converts them to radians and uses
        ' them as the grid spacing.
        PRM_stepazi = FP.PasPhi
        PRM_stepinc = FP.PasKhi
        Affiche_Stereo = FP.Affiche_Stereo
        initcontrol()
        redraw()
    End Sub

    Sub sequenceplot_old(ByVal nbcase As Integer, ByVal nbcour As Integer, ByVal FP As Array, ByVal lemax As Single, ByVal lemin As Single)

    End Sub
    ''' <summary>
    ''' Every group, visual and the viewport are set to Nothing and recreated, so triangles from an
    ''' earlier call never accumulate. Order matters here: the plate sets X_tole/Y_tole/Z_tole
    ''' before the axes use them, and the viewport exists before init_camera_light assigns its
    ''' camera.
    ''' </summary>
    Private Sub redraw()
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
        ' When the plate box is unchecked, tole stays an empty group but is still added to the
        ' viewport below.
        If CB_Show_Tole.Checked = True Then init_tole()
        If CB_Show_Axis.Checked = True Then
            ' All three axis cylinders start at the plate's corner (-7.5, -0.05, -7.5) when the
            ' plate is 15 x 0.1 x 15. Their fifth argument is X_tole·1.1 = 16.5 for X and Z, and
            ' X_tole·0.25 = 3.75 for Y. X is GreenYellow, Y is DodgerBlue and Z is Red.
            axeX = cylindre("X", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
            axeY = cylindre("Y", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
            axeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)

            ' Each of these second cylinders starts shifted along its own axis by the same amount
            ' passed as the first cylinder's fifth argument (16.5, 3.75, 16.5), and is given
            ' X_tole·0.1 = 1.5 as its fifth argument.
            paxeX = cylindre("X", -X_tole / 2 + X_tole * 1.1, -Y_tole / 2, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
            paxeY = cylindre("Y", -X_tole / 2, -Y_tole / 2 + X_tole * 0.25, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
            paxeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2 + X_tole * 1.1, X_tole * 0.1, 0.25, 0, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)
        End If


        ' init_boule runs before init_camera_light because the lights are appended to boule and
        ' tole after the triangles have been filled in.
        fais_les_faces()
        init_boule()
        init_camera_light()
        ' Each group gets its own ModelVisual3D. The axis visuals are added even when the axis box
        ' is unchecked, in which case they hold empty groups.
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

        ' Replacing the hosted content swaps the whole old scene for the new one in a single step.
        UserControl11.Content = myViewport3D
    End Sub
    Dim ImgBsh0 As ImageBrush
    Dim PlanmeshGeometry3D_0 As New MeshGeometry3D
    Dim PlanSectionGeometryModel3D_0 As New GeometryModel3D
    ''' <summary>
    ''' Loads labouleimage.png from mypath and sets up an image-brush material on
    ''' PlanSectionGeometryModel3D_0. Any exception is caught and ignored, leaving that model's
    ''' material as it was.
    ''' </summary>
    Private Sub fais_les_faces()
        Dim src As ImageSource
        Try
            Dim Gbim As System.Drawing.Image = System.Drawing.Image.FromFile(mypath + "\labouleimage.png")
            Dim Gb As System.Drawing.Bitmap = Gbim
            Gbim.Dispose()
            ImgBsh0 = New ImageBrush(src)
            RenderOptions.SetBitmapScalingMode(ImgBsh0, BitmapScalingMode.NearestNeighbor)
            ImgBsh0.Stretch = Stretch.Fill
            ImgBsh0.TileMode = TileMode.None
            Dim material0 = New DiffuseMaterial(ImgBsh0)
            PlanSectionGeometryModel3D_0.Material = material0
            PlanSectionGeometryModel3D_0.BackMaterial = material0
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Records a video by stepping the camera through NBframes positions and encoding each rendered
    ''' frame. The host is enlarged by quality/2 while recording: quality 2 keeps the size, quality
    ''' 4 doubles it. The Finally block divides it back afterwards.
    ''' </summary>
    Private Sub btn_video_maker_Click(sender As Object, e As EventArgs) Handles btn_video_maker.Click
        Dim nwidth, nheight As Integer
        ElementHost1.Width = (ElementHost1.Width * NUD_VIDEO_QUALITY.Value) / 2
        ElementHost1.Height = (ElementHost1.Height * NUD_VIDEO_QUALITY.Value) / 2

        nwidth = ElementHost1.Width
        nheight = ElementHost1.Height

        'Make sure that both width and height are even, as it is required by FFMPEG
        If nwidth Mod 2 > 0 Then nwidth += 1
        ' Example: a scaled width of 301 becomes 302. The render bitmap and the writer both use
        ' these even sizes, not the host's own size.
        If nheight Mod 2 > 0 Then nheight += 1

        ' Create a new video file
        Dim mVideoWriter = New Accord.Video.FFMPEG.VideoFileWriter
        Dim videofile As String = ""

        ' Both codec choices write to the same .mp4 file name in DirName_TORVATRO. Only the codec
        ' passed to the writer differs.
        Select Case CB_VIDEO_CODEC.SelectedItem
            Case "MPEG4"
                videofile = "TORVATRO_POL_FIG_VIDEO.mp4"
                mVideoWriter.Open(DirName_TORVATRO + "\" + videofile, nwidth, nheight, NUD_video_FPS.Value, Accord.Video.FFMPEG.VideoCodec.MPEG4)
            Case "H264"
                videofile = "TORVATRO_POL_FIG_VIDEO.mp4"
                mVideoWriter.Open(DirName_TORVATRO + "\" + videofile, nwidth, nheight, NUD_video_FPS.Value, Accord.Video.FFMPEG.VideoCodec.H264)
        End Select

        Dim renderArea = New System.Drawing.Bitmap(nwidth, nheight, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Dim Rot_H_debut As Single = NUD_video_ROT_H_START.Value
        Dim Rot_V_debut As Single = NUD_video_ROT_V_START.Value
        Dim Zoom_debut As Single = NUD_video_ZOOM_START.Value

        Dim Rot_H_fin As Single = NUD_video_ROT_H_END.Value
        Dim Rot_V_fin As Single = NUD_video_ROT_V_END.Value
        Dim Zoom_fin As Single = NUD_video_ZOOM_END.Value

        Dim RotHdelta As Single = NUD_video_ROT_H_END.Value - NUD_video_ROT_H_START.Value
        Dim RotVdelta As Single = NUD_video_ROT_V_END.Value - NUD_video_ROT_V_START.Value
        Dim ZoomDelta As Single = NUD_video_ZOOM_END.Value - NUD_video_ZOOM_START.Value

        Dim NBframes As Single = NUD_video_NBFRAMES.Value

        debut_PGB("Making Video", 0, 0)
        Try
        ' Frame t runs from 0 to NBframes-1, so t/(NBframes-1) goes from 0 to 1 and the last frame
        ' reaches the end of each profile.
        For t_video As Single = 0 To NBframes - 1
            active_PGB(t_video, NBframes - 1, 0, 0)

            Select Case CB_VIDEO_HROT_EVOL.SelectedItem
                Case "Linear"
                    ' Linear ramp from start to end, clamped to 0–360. Example: start 0, end 180,
                    ' 10 frames: frame 3 gets 0 + 180·3/9 = 60.
                    TrB_Theta.Value = Math.Min(Math.Max(Rot_H_debut + (RotHdelta * t_video / (NBframes - 1)), 0), 360)
                Case "Triangle"
                    ' Triangle profile: it climbs at twice the linear rate to reach the end value
                    ' at mid-run, then comes back down to the start. Example: start 0, end 90, 11
                    ' frames: t=5 gives 90, t=7 gives -126+180 = 54, t=10 gives 0.
                    If t_video < NBframes / 2 Then
                        TrB_Theta.Value = Math.Min(Math.Max(Rot_H_debut + (RotHdelta * t_video / (NBframes - 1) * 2), 0), 360)
                    Else
                        TrB_Theta.Value = Math.Min(Math.Max(Rot_H_debut - (RotHdelta * t_video / (NBframes - 1) * 2) + (RotHdelta * 2), 0), 360)
                    End If
                Case "Sinus"
                    ' One full sine period over the run: start + sin(α)·(end − start). The angle
                    ' reaches the end value at a quarter, the start at half, 2·start − end at
                    ' three quarters, and the start again at the last frame.
                    Dim alpha As Single = t_video / (NBframes - 1) * 2 * Math.PI
                    Dim angle As Single = Rot_H_debut + (Math.Sin(alpha) * Rot_H_fin) - (Math.Sin(alpha) * Rot_H_debut)
                    If angle >= 0 And angle <= 360 Then
                        TrB_Theta.Value = angle
                    Else
                        ' Negative horizontal angles wrap instead of clamping. Example: start 30,
                        ' end 90 at three quarters gives -30, stored as (360 - 30) Mod 360 = 330.
                        TrB_Theta.Value = (360 + angle) Mod 360
                    End If
                Case "Half Sinus"
                    ' Half a sine period: sin(α/2) rises from 0 to 1 at mid-run and falls back to
                    ' 0, so the value goes start → end → start, clamped to 0–360.
                    Dim alpha As Single = t_video / (NBframes - 1) * 2 * Math.PI
                    TrB_Theta.Value = Math.Min(Math.Max(Rot_H_debut + (Math.Sin(alpha / 2) * Rot_H_fin) - (Math.Sin(alpha / 2) * Rot_H_debut), 0), 360)
            End Select

            Select Case CB_VIDEO_VROT_EVOL.SelectedItem
                Case "Linear"
                    TrB_Alpha.Value = Math.Min(Math.Max(Rot_V_debut + (RotVdelta * t_video / (NBframes - 1)), 0), 360)
                Case "Triangle"
                    If t_video < NBframes / 2 Then
                        TrB_Alpha.Value = Math.Min(Math.Max(Rot_V_debut + (RotVdelta * t_video / (NBframes - 1) * 2), 0), 360)
                    Else
                        TrB_Alpha.Value = Math.Min(Math.Max(Rot_V_debut - (RotVdelta * t_video / (NBframes - 1) * 2) + (RotVdelta * 2), 0), 360)
                    End If
                Case "Sinus"
                    Dim alpha As Single = t_video / (NBframes - 1) * 2 * Math.PI
                    Dim angle As Single = Rot_V_debut + (Math.Sin(alpha) * Rot_V_fin) - (Math.Sin(alpha) * Rot_V_debut)
                    ' The vertical sine profile is clamped to the track bar's own limits, unlike
                    ' the horizontal one, which wraps.
                    TrB_Alpha.Value = Math.Min(Math.Max(angle, TrB_Alpha.Minimum), TrB_Alpha.Maximum)
                Case "Half Sinus"
                    Dim alpha As Single = t_video / (NBframes - 1) * 2 * Math.PI
                    TrB_Alpha.Value = Math.Min(Math.Max(Rot_V_debut + (Math.Sin(alpha / 2) * Rot_V_fin) - (Math.Sin(alpha / 2) * Rot_V_debut), 0), 360)
            End Select

            Select Case CB_VIDEO_ZOOM_EVOL.SelectedItem
                Case "Linear"
                    ' Zoom profiles follow the same formulas as the rotations but are clamped to
                    ' 0–100.
                    TrB_Zoom.Value = Math.Min(Math.Max(Zoom_debut + (ZoomDelta * t_video / (NBframes - 1)), 0), 100)
                Case "Triangle"
                    If t_video < NBframes / 2 Then
                        TrB_Zoom.Value = Math.Min(Math.Max(Zoom_debut + (ZoomDelta * t_video / (NBframes - 1) * 2), 0), 100)
                    Else
                        TrB_Zoom.Value = Math.Min(Math.Max(Zoom_debut - (ZoomDelta * t_video / (NBframes - 1) * 2) + (ZoomDelta * 2), 0), 100)
                    End If
                Case "Sinus"
                    Dim alpha As Single = t_video / (NBframes - 1) * 2 * Math.PI
                    TrB_Zoom.Value = Math.Min(Math.Max(Zoom_debut + (Math.Sin(alpha) * Zoom_fin) - (Math.Sin(alpha) * Zoom_debut), 0), 100)
                Case "Half Sinus"
                    Dim alpha As Single = t_video / (NBframes - 1) * 2 * Math.PI
                    TrB_Zoom.Value = Math.Min(Math.Max(Zoom_debut + (Math.Sin(alpha / 2) * Zoom_fin) - (Math.Sin(alpha / 2) * Zoom_debut), 0), 100)
            End Select

            ' Moves the camera and light to the new track-bar values. DoEvents then lets the
            ' message loop run so the hosted WPF scene can update before it is captured.
            change_Position()
            Application.DoEvents()

            ' Rendered at 96 dpi and at exactly the size the writer was opened with, so the frames
            ' match the video dimensions.
            Dim renderBitmap As New System.Windows.Media.Imaging.RenderTargetBitmap(nwidth, nheight, 96, 96, PixelFormats.Default)
            'Faire le rendu de contrôle UI à un bitmap.
            renderBitmap.Render(UserControl11)

            'Enregistrez le contenu du bitmap intermédiaire en tant que PNG.
            Dim stream = New System.IO.MemoryStream
            ' The PNG round trip in memory turns the WPF bitmap into a System.Drawing.Bitmap,
            ' which is the type WriteVideoFrame takes.
            Dim renderEncoder = New System.Windows.Media.Imaging.PngBitmapEncoder
            renderEncoder.Frames.Add(Windows.Media.Imaging.BitmapFrame.Create(renderBitmap))
            renderEncoder.Save(stream)

            ' Récupérer l'image depuis la mémoire et l'enregistrer dans la vidéo
            Dim frameImage As New System.Drawing.Bitmap(stream)
            mVideoWriter.WriteVideoFrame(frameImage)
            ' Each frame's bitmap and stream are disposed inside the loop, so they are not held
            ' across frames.
            frameImage.Dispose()
            stream.Dispose()

        Next
        Finally

        ' Runs even if a frame throws: the progress bar is closed, the file is closed, and the
        ' host is shrunk by the inverse of the enlargement factor.
        fin_PGB()

        ' Fermer le fichier
        mVideoWriter.Close()

        ElementHost1.Width = (ElementHost1.Width / NUD_VIDEO_QUALITY.Value) * 2
        ElementHost1.Height = (ElementHost1.Height / NUD_VIDEO_QUALITY.Value) * 2
        End Try

        ' Reached only when the loop finished without an exception escaping the Try.
        Dim mes As String = "The file " + videofile + vbCrLf + " has been created in your working directory: " + vbCrLf + DirName_TORVATRO
        Dim Msg_answer As System.Windows.Forms.DialogResult
        Msg_answer = (New MessageBox(mes, False, False, "succes")).ShowDialog
        If Msg_answer = System.Windows.Forms.DialogResult.Yes Then
        ElseIf Msg_answer = System.Windows.Forms.DialogResult.No Then
        End If

    End Sub

    ''' <summary>
    ''' Casts the hosted content to a ModelVisual3D and, when it has content, clears the child
    ''' transforms of that content's Transform3DGroup.
    ''' </summary>
    Sub Change_la_boule()

        Dim myModelVisual3D As ModelVisual3D = CType(UserControl11.Content, ModelVisual3D)

        If myModelVisual3D.Content IsNot Nothing Then
            TryCast(myModelVisual3D.Content.Transform, Transform3DGroup).Children.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Builds the pole-figure mesh in boule for the mode chosen in CB_drawmode. Each grid cell
    ''' between ring i1 and i1+1 and columns J1, J1+1 becomes a quad made of two triangles, coloured
    ''' by FPFP(i1, J1). Pseudo 3D mode can also write each triangle to a binary STL file.
    ''' </summary>
    Sub init_boule()
        Dim BW_STL As System.IO.BinaryWriter = Nothing
        Dim lesnormales As New System.Windows.Media.Media3D.Vector3DCollection()
        Dim Lesvertex As New System.Windows.Media.Media3D.Point3DCollection
        Dim Lestextures As New System.Windows.Media.PointCollection()
        Dim Lesfaces As New System.Windows.Media.Int32Collection()
        Dim Tab_lesfaces(0) As Int32Collection
        Dim Tab_Lestextures(0) As PointCollection
        Dim Tab_Lesvertex(0) As Point3DCollection
        Dim PointA, PointB, PointC, PointD, PointE, PointF, PointG As System.Windows.Media.Media3D.Point3D
        Dim Tetad1, Tetad2, Phid1, Phid2, Tetaf1, Tetaf2, Phif1, Phif2, Rf1, Rf2, Rf3, Rf4, SinPhi1, SinPhi2, CosPhi1, CosPhi2, Delta, GL, BL, RL, Tetaedge, RAC2_Rayon As Single
        Dim myMeshGeometry3D As GeometryModel3D
        Dim R, V, B, I1, J1, I, N, N_boule, Step_boule, NUMAZ As Integer
        Dim Rayon As Integer
        Dim LINC As Integer
        Dim element As String
        Dim lemax As Single
        Dim PasKhi(), NUMIncIndex() As Integer
        Dim cobar As Color
        Dim interval_cb() As Single
        ' Rayon briefly holds the elevation so that lemax = elevation/maxfp, meaning the maximum
        ' intensity lifts the surface by exactly the elevation. Rayon is then reused as the base
        ' radius. Example: elevation 4, maxfp 8 gives lemax 0.5, so a cell of 8 adds 4 units on
        ' top of radius 6.
        Rayon = (NUD_elevation.Value)
        lemax = Rayon / maxfp
        Rayon = NUD_SphereDiam.Value
        RAC2_Rayon = Rayon * RAC2
        Tetad2 = PRM_stepazi * rad
        Phid2 = PRM_stepinc * rad

        With colorbar_PoleFig
            ' The colour table and its interval bounds come from two calls with identical
            ' arguments. Map_colorbar then places each value between PRM_XNIV(1) and
            ' PRM_XNIV(PRM_nblevel).
            Dim couleurs() As System.Drawing.Color = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
            Dim intervals() As Single = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals


            element = CB_drawmode.SelectedItem
            ' A selection other than these three strings adds no triangles, but the lights and
            ' transform are still attached.
            Select Case element
                Case "Full 3D"
                    ' Ring i1 sits at polar angle (i1-1)·step, so ring 1 is the pole at φ = 0. The
                    ' last pair uses rings nbcourpf-1 and nbcourpf.
                    For i1 = 1 To nbcourpf - 1
                        Phif1 = (i1 - 1) * Phid2
                        Phif2 = (i1 - 0) * Phid2
                        SinPhi1 = Sin(Phif1)
                        SinPhi2 = Sin(Phif2)
                        CosPhi1 = Cos(Phif1)
                        CosPhi2 = Cos(Phif2)

                        For J1 = 1 To nbcasepf
                            ' The last column wraps to column 1 and azimuth 0.5·step, which closes
                            ' the seam. Example: a 5° step with 72 cells gives edges at 357.5° and
                            ' 2.5°.
                            If J1 = nbcasepf Then
                                Tetaf1 = ((J1 - 1) + 0.5) * Tetad2
                                Tetaf2 = (0 + 0.5) * Tetad2
                                ' Radial distance is the base radius plus the scaled intensity at
                                ' each of the four corners, which is what makes the sphere bulge
                                ' where intensity is high.
                                Rf1 = FPFP(i1, 1) * lemax + Rayon
                                Rf2 = FPFP(i1, J1) * lemax + Rayon
                                Rf3 = FPFP(i1 + 1, J1) * lemax + Rayon
                                Rf4 = FPFP(i1 + 1, 1) * lemax + Rayon
                            Else
                                Tetaf1 = ((J1 - 1) + 0.5) * Tetad2
                                Tetaf2 = ((J1 - 0) + 0.5) * Tetad2
                                Rf1 = FPFP(i1, J1 + 1) * lemax + Rayon
                                Rf2 = FPFP(i1, J1) * lemax + Rayon
                                Rf3 = FPFP(i1 + 1, J1) * lemax + Rayon
                                Rf4 = FPFP(i1 + 1, J1 + 1) * lemax + Rayon
                            End If

                            GL = FPFP(i1, J1)

                            Dim couleur As System.Drawing.Color = Map_colorbar(PRM_XNIV(1), PRM_XNIV(PRM_nblevel), GL, couleurs, intervals, colorbar_PoleFig.progression_type)
                            R = couleur.R
                            V = couleur.G
                            B = couleur.B
                            lacouleur = Color.FromArgb(255, R, V, B)
                            Dim Tetaf1s As Single = Sin(Tetaf1)
                            Dim Tetaf1c As Single = Cos(Tetaf1)
                            Dim Tetaf2s As Single = Sin(Tetaf2)
                            Dim Tetaf2c As Single = Cos(Tetaf2)

                            ' Spherical to Cartesian with Y as the pole axis: x = r·sinφ·sinθ, y =
                            ' r·cosφ, z = r·sinφ·cosθ. Corners A, B share ring i1 and C, D share
                            ' ring i1+1.
                            PointA = New Point3D(Rf1 * SinPhi1 * Tetaf2s, Rf1 * CosPhi1, Rf1 * SinPhi1 * Tetaf2c)
                            PointB = New Point3D(Rf2 * SinPhi1 * Tetaf1s, Rf2 * CosPhi1, Rf2 * SinPhi1 * Tetaf1c)
                            PointC = New Point3D(Rf3 * SinPhi2 * Tetaf1s, Rf3 * CosPhi2, Rf3 * SinPhi2 * Tetaf1c)
                            PointD = New Point3D(Rf4 * SinPhi2 * Tetaf2s, Rf4 * CosPhi2, Rf4 * SinPhi2 * Tetaf2c)

                            ' The triangles A-B-D and D-B-C share the B-D diagonal and together
                            ' cover the quad.
                            boule.Children.Add(Dview.CreateTriangleModel(PointA, PointB, PointD, lacouleur))
                            boule.Children.Add(Dview.CreateTriangleModel(PointD, PointB, PointC, lacouleur))

                        Next
                    Next

                ' Same grid and colouring as Full 3D, but all four radii equal Rayon, so only
                ' colour shows the intensity.
                Case "Sphere Only"
                    For i1 = 1 To nbcourpf - 1
                        Phif1 = (i1 - 1) * Phid2
                        Phif2 = i1 * Phid2
                        For J1 = 1 To nbcasepf
                            If J1 = nbcasepf Then
                                Tetaf1 = ((J1 - 1) + 0.5) * Tetad2
                                Tetaf2 = (0 + 0.5) * Tetad2
                            Else
                                Tetaf1 = ((J1 - 1) + 0.5) * Tetad2
                                Tetaf2 = ((J1 - 0) + 0.5) * Tetad2
                            End If
                            GL = FPFP(i1, J1)

                            Dim couleur As System.Drawing.Color = Map_colorbar(PRM_XNIV(1), PRM_XNIV(PRM_nblevel), GL, couleurs, intervals, colorbar_PoleFig.progression_type)
                            R = couleur.R
                            V = couleur.G
                            B = couleur.B
                            lacouleur = Color.FromArgb(255, R, V, B)
                            SinPhi1 = Sin(Phif1)
                            SinPhi2 = Sin(Phif2)
                            CosPhi1 = Cos(Phif1)
                            CosPhi2 = Cos(Phif2)
                            Dim Tetaf1s As Single = Sin(Tetaf1)
                            Dim Tetaf1c As Single = Cos(Tetaf1)
                            Dim Tetaf2s As Single = Sin(Tetaf2)
                            Dim Tetaf2c As Single = Cos(Tetaf2)
                            Rf1 = Rayon
                            Rf2 = Rayon
                            Rf3 = Rayon
                            Rf4 = Rayon

                            PointA = New Point3D(Rf1 * SinPhi1 * Tetaf2s, Rf1 * CosPhi1, Rf1 * SinPhi1 * Tetaf2c)
                            PointB = New Point3D(Rf2 * SinPhi1 * Tetaf1s, Rf2 * CosPhi1, Rf2 * SinPhi1 * Tetaf1c)
                            PointC = New Point3D(Rf3 * SinPhi2 * Tetaf1s, Rf3 * CosPhi2, Rf3 * SinPhi2 * Tetaf1c)
                            PointD = New Point3D(Rf4 * SinPhi2 * Tetaf2s, Rf4 * CosPhi2, Rf4 * SinPhi2 * Tetaf2c)

                            boule.Children.Add(Dview.CreateTriangleModel(PointA, PointB, PointD, lacouleur))
                            boule.Children.Add(Dview.CreateTriangleModel(PointD, PointB, PointC, lacouleur))

                        Next
                    Next

                Case "Pseudo 3D"
                    ' When the 3D-printer box is checked, the STL file in DirName_TORVATRO is
                    ' deleted and rewritten during this rebuild.
                    If CB_3Dprinter.Checked = True Then
                        Dim filepathO As String = DirName_TORVATRO + "\" + "3Dprinter.stl"
                        Dim MyFileInfo As New System.IO.FileInfo(filepathO)
                        MyFileInfo.Delete()
                        ' The triangle count is two per cell for every ring pair, plus three per
                        ' cell for the rim closure written on the last ring. Example: 19 rings and
                        ' 72 cells give 18·72·2 + 72·3 = 2808.
                        LINC = (nbcourpf - 1) * nbcasepf * 2 + nbcasepf * 3
                        Dim MyFileStreamL As New System.IO.FileStream(filepathO, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)

                        BW_STL = New System.IO.BinaryWriter(MyFileStreamL)   ' permet l'écriture binaire
                        ' BinaryWriter prefixes a string with its length, so 79 characters plus a
                        ' 1-byte prefix make the 80-byte header that binary STL expects, followed
                        ' by the 4-byte triangle count.
                        BW_STL.Write("1234567890123456789012345678901234567890123456789012345678901234567890123456789")
                        BW_STL.Write(LINC)
                    End If

                    For i1 = 1 To nbcourpf - 1
                        Phif1 = (i1 - 1) * Phid2
                        Phif2 = i1 * Phid2
                        For J1 = 1 To nbcasepf

                            If J1 = nbcasepf Then
                                Tetaf1 = ((J1 - 1) + 0.5) * Tetad2
                                Tetaf2 = (0 + 0.5) * Tetad2
                                ' In Pseudo 3D the intensity becomes the height (Y) above a flat
                                ' disc, with a 0.2 offset so zero intensity still sits slightly
                                ' above Y = 0.
                                Rf1 = FPFP(i1, 1) * lemax + 0.2
                                Rf2 = FPFP(i1, J1) * lemax + 0.2
                                Rf3 = FPFP(i1 + 1, J1) * lemax + 0.2
                                Rf4 = FPFP(i1 + 1, 1) * lemax + 0.2
                            Else
                                Tetaf1 = ((J1 - 1) + 0.5) * Tetad2
                                Tetaf2 = ((J1 - 0) + 0.5) * Tetad2
                                Rf1 = FPFP(i1, J1 + 1) * lemax + 0.2
                                Rf2 = FPFP(i1, J1) * lemax + 0.2
                                Rf3 = FPFP(i1 + 1, J1) * lemax + 0.2
                                Rf4 = FPFP(i1 + 1, J1 + 1) * lemax + 0.2
                            End If
                            GL = FPFP(i1, J1)

                            Dim couleur As System.Drawing.Color = Map_colorbar(PRM_XNIV(1), PRM_XNIV(PRM_nblevel), GL, couleurs, intervals, colorbar_PoleFig.progression_type)
                            R = couleur.R
                            V = couleur.G
                            B = couleur.B
                            lacouleur = Color.FromArgb(255, R, V, B)
                            Dim tt0 As Single = Tan(Phif1 / 2)
                            Dim tt1 As Single = Tan(Phif2 / 2)
                            Dim Phif1c As Single = Sin(Phif1 / 2)
                            Dim Phif2c As Single = Sin(Phif2 / 2)
                            Dim Tetaf1s As Single = Sin(Tetaf1)
                            Dim Tetaf1c As Single = Cos(Tetaf1)
                            Dim Tetaf2s As Single = Sin(Tetaf2)
                            Dim Tetaf2c As Single = Cos(Tetaf2)
                            ' Maps polar angle φ to a distance in the XZ plane: sqrt(2)·R·sin(φ/2)
                            ' when Affiche_Stereo is set, R·tan(φ/2) otherwise. Both give R at φ =
                            ' 90°. Example: R = 6 gives 1.414·6·0.707 = 6 and 6·tan 45° = 6.
                            If Affiche_Stereo = True Then
                                PointA = New Point3D(RAC2_Rayon * Phif1c * Tetaf2s, Rf1, RAC2_Rayon * Phif1c * Tetaf2c)
                                PointB = New Point3D(RAC2_Rayon * Phif1c * Tetaf1s, Rf2, RAC2_Rayon * Phif1c * Tetaf1c)
                                PointC = New Point3D(RAC2_Rayon * Phif2c * Tetaf1s, Rf3, RAC2_Rayon * Phif2c * Tetaf1c)
                                PointD = New Point3D(RAC2_Rayon * Phif2c * Tetaf2s, Rf4, RAC2_Rayon * Phif2c * Tetaf2c)
                            Else
                                PointA = New Point3D(Rayon * tt0 * Tetaf2s, Rf1, Rayon * tt0 * Tetaf2c)
                                PointB = New Point3D(Rayon * tt0 * Tetaf1s, Rf2, Rayon * tt0 * Tetaf1c)
                                PointC = New Point3D(Rayon * tt1 * Tetaf1s, Rf3, Rayon * tt1 * Tetaf1c)
                                PointD = New Point3D(Rayon * tt1 * Tetaf2s, Rf4, Rayon * tt1 * Tetaf2c)
                            End If

                            boule.Children.Add(Dview.CreateTriangleModel(PointA, PointB, PointD, lacouleur))
                            If CB_3Dprinter.Checked = True Then
                                ' Each STL facet is 50 bytes: a normal of 3 singles, 3 vertices of
                                ' 3 singles scaled by 10, and a zero 2-byte attribute. Vertex
                                ' order matches the triangle added to boule.
                                Dim Nvect As Media3D.Vector3D = Dview.CalculateNormal(PointA, PointB, PointD)
                                BW_STL.Write(CSng(Nvect.X))
                                BW_STL.Write(CSng(Nvect.Y))
                                BW_STL.Write(CSng(Nvect.Z))
                                BW_STL.Write(CSng(PointA.X * 10))
                                BW_STL.Write(CSng(PointA.Y * 10))
                                BW_STL.Write(CSng(PointA.Z * 10))
                                BW_STL.Write(CSng(PointB.X * 10))
                                BW_STL.Write(CSng(PointB.Y * 10))
                                BW_STL.Write(CSng(PointB.Z * 10))
                                BW_STL.Write(CSng(PointD.X * 10))
                                BW_STL.Write(CSng(PointD.Y * 10))
                                BW_STL.Write(CSng(PointD.Z * 10))
                                Dim Barimb As UInt16 = 0
                                BW_STL.Write(Barimb)
                            End If
                            boule.Children.Add(Dview.CreateTriangleModel(PointD, PointB, PointC, lacouleur))
                            If CB_3Dprinter.Checked = True Then
                                Dim Nvect As Media3D.Vector3D = Dview.CalculateNormal(PointD, PointB, PointC)
                                BW_STL.Write(CSng(Nvect.X))
                                BW_STL.Write(CSng(Nvect.Y))
                                BW_STL.Write(CSng(Nvect.Z))
                                BW_STL.Write(CSng(PointD.X * 10))
                                BW_STL.Write(CSng(PointD.Y * 10))
                                BW_STL.Write(CSng(PointD.Z * 10))
                                BW_STL.Write(CSng(PointB.X * 10))
                                BW_STL.Write(CSng(PointB.Y * 10))
                                BW_STL.Write(CSng(PointB.Z * 10))
                                BW_STL.Write(CSng(PointC.X * 10))
                                BW_STL.Write(CSng(PointC.Y * 10))
                                BW_STL.Write(CSng(PointC.Z * 10))
                                Dim Barimb As UInt16 = 0
                                BW_STL.Write(Barimb)
                            End If
                            ' On the outermost ring, three extra triangles are written per cell:
                            ' C-D-E and C-E-F form a wall from the surface down to Y = 0, and
                            ' G-F-E joins the rim to the origin. These make up the three-per-cell
                            ' term in LINC.
                            If CB_3Dprinter.Checked = True And i1 = nbcourpf - 1 Then
                                If Affiche_Stereo = True Then
                                    PointE = New Point3D(RAC2_Rayon * Phif2c * Tetaf2s, 0, RAC2_Rayon * Phif2c * Tetaf2c)
                                Else
                                    PointE = New Point3D(Rayon * tt1 * Tetaf2s, 0, Rayon * tt1 * Tetaf2c)
                                End If
                                Dim Nvect As Media3D.Vector3D = Dview.CalculateNormal(PointC, PointD, PointE)
                                BW_STL.Write(CSng(Nvect.X))
                                BW_STL.Write(CSng(Nvect.Y))
                                BW_STL.Write(CSng(Nvect.Z))
                                BW_STL.Write(CSng(PointC.X * 10))
                                BW_STL.Write(CSng(PointC.Y * 10))
                                BW_STL.Write(CSng(PointC.Z * 10))
                                BW_STL.Write(CSng(PointD.X * 10))
                                BW_STL.Write(CSng(PointD.Y * 10))
                                BW_STL.Write(CSng(PointD.Z * 10))
                                BW_STL.Write(CSng(PointE.X * 10))
                                BW_STL.Write(CSng(PointE.Y * 10))
                                BW_STL.Write(CSng(PointE.Z * 10))
                                Dim Barimb As UInt16 = 0
                                BW_STL.Write(Barimb)
                                boule.Children.Add(Dview.CreateTriangleModel(PointC, PointD, PointE, lacouleur))
                                If Affiche_Stereo = True Then
                                    PointF = New Point3D(RAC2_Rayon * Phif2c * Tetaf1s, 0, RAC2_Rayon * Phif2c * Tetaf1c)
                                Else
                                    PointF = New Point3D(Rayon * tt1 * Tetaf1s, 0, Rayon * tt1 * Tetaf1c)
                                End If
                                Nvect = Dview.CalculateNormal(PointC, PointE, PointF)
                                BW_STL.Write(CSng(Nvect.X))
                                BW_STL.Write(CSng(Nvect.Y))
                                BW_STL.Write(CSng(Nvect.Z))
                                BW_STL.Write(CSng(PointC.X * 10))
                                BW_STL.Write(CSng(PointC.Y * 10))
                                BW_STL.Write(CSng(PointC.Z * 10))
                                BW_STL.Write(CSng(PointE.X * 10))
                                BW_STL.Write(CSng(PointE.Y * 10))
                                BW_STL.Write(CSng(PointE.Z * 10))
                                BW_STL.Write(CSng(PointF.X * 10))
                                BW_STL.Write(CSng(PointF.Y * 10))
                                BW_STL.Write(CSng(PointF.Z * 10))

                                BW_STL.Write(Barimb)
                                boule.Children.Add(Dview.CreateTriangleModel(PointC, PointE, PointF, lacouleur))
                                PointG = New Point3D(0, 0, 0)
                                Nvect = Dview.CalculateNormal(PointG, PointF, PointE)
                                BW_STL.Write(CSng(Nvect.X))
                                BW_STL.Write(CSng(Nvect.Y))
                                BW_STL.Write(CSng(Nvect.Z))

                                BW_STL.Write(CSng(PointG.X * 10))
                                BW_STL.Write(CSng(PointG.Y * 10))
                                BW_STL.Write(CSng(PointG.Z * 10))
                                BW_STL.Write(CSng(PointF.X * 10))
                                BW_STL.Write(CSng(PointF.Y * 10))
                                BW_STL.Write(CSng(PointF.Z * 10))
                                BW_STL.Write(CSng(PointE.X * 10))
                                BW_STL.Write(CSng(PointE.Y * 10))
                                BW_STL.Write(CSng(PointE.Z * 10))
                                BW_STL.Write(Barimb)
                                boule.Children.Add(Dview.CreateTriangleModel(PointG, PointF, PointE, lacouleur))
                            End If
                        Next
                    Next
                    ' The writer is closed only after every cell has been written, so the facet
                    ' count in the header matches the facets in the file.
                    If CB_3Dprinter.Checked = True Then
                        BW_STL.Close()
                        MsgBox("The 3Dprinter.stl file has been created in your data directory", MsgBoxStyle.Information, "JTEX")
                    End If

            End Select

        End With
        ' A rotation of 0° about Z, which leaves the mesh where it was built. It is attached so
        ' boule carries a RotateTransform3D.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0

        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        boule.Transform = myRotateTransform3D

    End Sub

    ''' <summary>
    ''' Builds the grey plate as a box centred on the origin, 15 wide, 0.1 thick and 15 deep, from
    ''' 12 triangles: two for each of the six faces. Its bottom is at Y = -0.05, just below the
    ''' Pseudo 3D surface, which starts at 0.2.
    ''' </summary>
    Sub init_tole()
        Dim bary, Ltxadd As Single
        Dim boule_test As Boolean
        Dim Pointa, Pointb, Pointc, Pointd, pointe, PointF, pointg, pointh As System.Windows.Media.Media3D.Point3D
        Dim ColorTole As System.Windows.Media.Color = New Color()
        ColorTole = Color.FromArgb(255, 155, 155, 155)

        X_tole = 15
        Y_tole = 0.1
        Z_tole = 15
        Dim demi_X As Single = X_tole / 2
        Dim demi_Y As Single = Y_tole / 2
        Dim demi_Z As Single = Z_tole / 2
        Pointa = New System.Windows.Media.Media3D.Point3D(-X_tole / 2, -Y_tole / 2, -Z_tole / 2)
        Pointb = New System.Windows.Media.Media3D.Point3D(X_tole / 2, -Y_tole / 2, -Z_tole / 2)
        Pointc = New System.Windows.Media.Media3D.Point3D(X_tole / 2, -Y_tole / 2, Z_tole / 2)
        Pointd = New System.Windows.Media.Media3D.Point3D(-X_tole / 2, -Y_tole / 2, Z_tole / 2)
        pointe = New System.Windows.Media.Media3D.Point3D(-X_tole / 2, Y_tole / 2, -Z_tole / 2)
        PointF = New System.Windows.Media.Media3D.Point3D(X_tole / 2, Y_tole / 2, -Z_tole / 2)
        pointg = New System.Windows.Media.Media3D.Point3D(X_tole / 2, Y_tole / 2, Z_tole / 2)
        pointh = New System.Windows.Media.Media3D.Point3D(-X_tole / 2, Y_tole / 2, Z_tole / 2)

        tole.Children.Add(Dview.CreateTriangleModel(Pointd, Pointc, pointg, ColorTole))
        tole.Children.Add(Dview.CreateTriangleModel(Pointd, pointg, pointh, ColorTole))
        tole.Children.Add(Dview.CreateTriangleModel(Pointc, Pointb, PointF, ColorTole))
        tole.Children.Add(Dview.CreateTriangleModel(Pointc, PointF, pointg, ColorTole))
        tole.Children.Add(Dview.CreateTriangleModel(Pointb, Pointa, pointe, ColorTole))
        tole.Children.Add(Dview.CreateTriangleModel(Pointb, pointe, PointF, ColorTole))
        tole.Children.Add(Dview.CreateTriangleModel(Pointa, Pointd, pointh, ColorTole))
        tole.Children.Add(Dview.CreateTriangleModel(Pointa, pointh, pointe, ColorTole))
        tole.Children.Add(Dview.CreateTriangleModel(pointh, pointg, PointF, ColorTole))
        tole.Children.Add(Dview.CreateTriangleModel(pointh, PointF, pointe, ColorTole))
        tole.Children.Add(Dview.CreateTriangleModel(Pointc, Pointd, Pointa, ColorTole))
        tole.Children.Add(Dview.CreateTriangleModel(Pointc, Pointa, Pointb, ColorTole))
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        tole.Transform = myRotateTransform3D
    End Sub

    ''' <summary>
    ''' The camera and light are created before change_Position, so it can position them right away.
    ''' The same directional and ambient lights are appended to both tole and boule.
    ''' </summary>
    Private Sub init_camera_light()
        myPCamera = New PerspectiveCamera
        myDirectionalLight = New DirectionalLight()
        myDirectionalLight.Color = Colors.White
        change_Position()
        myPCamera.FieldOfView = 80
        myViewport3D.Camera = myPCamera

        tole.Children.Add(myDirectionalLight)
        boule.Children.Add(myDirectionalLight)

        Dim Light_ambient As New AmbientLight(Brushes.GhostWhite.Color)
        tole.Children.Add(Light_ambient)
        boule.Children.Add(Light_ambient)
    End Sub

    ''' <summary>
    ''' Puts the camera on a sphere around the origin. The distance is d = NUD_SphereDiam.Maximum +
    ''' (55 − zoom)·0.2; with a maximum of 10, zoom 55 gives 10, zoom 100 gives 1 and zoom 0 gives
    ''' 21. α is the elevation above the XZ plane and θ the azimuth.
    ''' </summary>
    Sub change_Position()
        Dim position As Point3D = New Point3D
        Dim alpha As Single = TrB_Alpha.Value
        ' At exactly 90° the look direction would be parallel to the default (0,1,0) up direction,
        ' so it is nudged to 89°.
        If TrB_Alpha.Value = 90 Then alpha = 89
        position.X = (NUD_SphereDiam.Maximum + (55 - TrB_Zoom.Value) * 20 / 100) * Cos(alpha * rad) * Cos(TrB_Theta.Value * rad)
        position.Y = (NUD_SphereDiam.Maximum + (55 - TrB_Zoom.Value) * 20 / 100) * Sin(alpha * rad)
        position.Z = (NUD_SphereDiam.Maximum + (55 - TrB_Zoom.Value) * 20 / 100) * Cos(alpha * rad) * Sin(TrB_Theta.Value * rad)
        lbl_HROT.Text = Math.Round(TrB_Theta.Value, 0).ToString + "°"
        lbl_VROT.Text = Math.Round(TrB_Alpha.Value, 0).ToString + "°"
        lbl_ZOOM.Text = Math.Round(TrB_Zoom.Value, 0).ToString + "%"
        ' The look direction and the light both point from the camera toward the origin, so the
        ' scene is lit from the viewer's side. Before init_camera_light has run, only the labels
        ' change.
        If Not IsNothing(myPCamera) Then
            myPCamera.Position = position
            myPCamera.LookDirection = New Point3D(-position.X, -position.Y, -position.Z)
        End If
        If Not IsNothing(myDirectionalLight) Then
            myDirectionalLight.Direction = New Point3D(-position.X, -position.Y, -position.Z)
        End If
    End Sub
    ''' <summary>
    ''' Renders the given visual at the host's current width and height at 96 dpi.
    ''' </summary>
    Public Function ConvertToBitmapPF(ByVal uiElement As System.Windows.Media.Visual, ByVal resolution As Single) As System.Windows.Media.Imaging.RenderTargetBitmap
        Dim renderBitmap As New System.Windows.Media.Imaging.RenderTargetBitmap(ElementHost1.Width, ElementHost1.Height, 96, 96, PixelFormats.Default)

        'Faire le rendu de contrôle UI à un bitmap.
        renderBitmap.Render(uiElement)

        Return renderBitmap

    End Function

    ''' <summary>
    ''' Scrolling a track bar only moves the camera; the mesh is not rebuilt.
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

    ''' <summary>
    ''' For non-PRP data, diameter plus elevation is kept within the diameter maximum. Example:
    ''' diameter 6 limits the elevation to 10 − 6 = 4.
    ''' </summary>
    Private Sub NUD_SphereDiam_ValueChanged(sender As Object, e As EventArgs) Handles NUD_SphereDiam.ValueChanged
        If Type_data <> "PRP" Then
            NUD_elevation.Maximum = NUD_SphereDiam.Maximum - NUD_SphereDiam.Value
        End If
    End Sub

    ''' <summary>
    ''' Each wheel event changes zoom by exactly one step, whatever the size of the delta, and stays
    ''' within the track bar's limits.
    ''' </summary>
    Private Sub laboule_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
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

    ''' <summary>
    ''' Changing the draw mode rebuilds the whole scene.
    ''' </summary>
    Private Sub CB_drawmode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_drawmode.SelectedIndexChanged
        redraw()
    End Sub

    ''' <summary>
    ''' Toggling the printer box rebuilds the scene. Checking it in Pseudo 3D mode writes the STL
    ''' file during that rebuild.
    ''' </summary>
    Private Sub CB_3Dprinter_CheckedChanged(sender As Object, e As EventArgs) Handles CB_3Dprinter.CheckedChanged
        redraw()
    End Sub

    Private Sub btn_actu_res_Click(sender As Object, e As EventArgs) Handles btn_redraw.Click
        Me.Cursor = Cursors.WaitCursor
        redraw()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Renders the hosted scene, converts it to a System.Drawing.Bitmap through an in-memory PNG,
    ''' and saves it as 3D_pole_figure.png in DirName_TORVATRO.
    ''' </summary>
    Private Sub Btn_savepng_Click_1(sender As Object, e As EventArgs) Handles Btn_savepng.Click
        Me.Cursor = Cursors.WaitCursor
        Dim renderBitmap = ConvertToBitmapPF(UserControl11, 96)
        Dim st = New System.IO.MemoryStream
        Dim renderEncoder = New System.Windows.Media.Imaging.PngBitmapEncoder
        renderEncoder.Frames.Add(Windows.Media.Imaging.BitmapFrame.Create(renderBitmap))
        renderEncoder.Save(st)
        Dim frameImage As New Bitmap(st)
        Dim t As String = "3D_pole_figure.png"
        frameImage.Save(DirName_TORVATRO + "\" + t, System.Drawing.Imaging.ImageFormat.Png)
        lbl_info.Text = "The file: " + t + " is in your data directory"
        lbl_info.Visible = True
        Me.Cursor = Cursors.Default
    End Sub
End Class
