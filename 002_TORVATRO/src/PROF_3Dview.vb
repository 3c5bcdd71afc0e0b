' Displays a grid of height samples as a textured 3D surface in a WPF Viewport3D hosted on a
' WinForms form, and exports that surface as a binary STL solid or as a video of a moving camera.
' Sequenceplot is the entry point: it stores a copy of the samples with their grid size and
' maximum, sets the plate size and camera limit in Initcontrol, then calls Redraw. Redraw rebuilds
' every model group, the optional plate and axes, the height mesh (Init_boule) and the camera and
' lights. change_Position places the camera; the three track bars, the mouse wheel and the video
' loop all call it without rebuilding the mesh. The mesh and STL builders both read the fields
' nb_pix_X, nb_pix_Y, FPFP and maxfp, so they work on real data only after Sequenceplot has filled
' them.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Public Class PROF_3Dview

    Dim newpoint As New Point
    ''' <summary>
    ''' Offset of the cursor from the form's top-left corner, captured on mouse-down and subtracted
    ''' on every drag move so the form keeps the same grip point under the cursor.
    ''' </summary>
    Dim leX As Integer
    Dim leY As Integer
    Dim newsize As New Size
    Dim leW As Integer
    Dim leH As Integer
    ''' <summary>
    ''' Holds the rotation most recently built by Init_tole or Init_boule; Redraw runs Init_tole
    ''' before Init_boule, so after a redraw these fields refer to the identity rotation on boule.
    ''' </summary>
    Dim myRotateTransform3D As RotateTransform3D
    Dim myAxisAngleRotation3d As AxisAngleRotation3D
    ''' <summary>
    ''' boule holds the lights and the height mesh; tole holds the plate triangles and the same
    ''' lights.
    ''' </summary>
    Dim boule As New Model3DGroup
    Dim tole As New Model3DGroup
    ''' <summary>
    ''' Model whose Geometry is the height mesh built by Init_boule; Redraw removes and re-adds it
    ''' to boule after the lights.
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
    ''' Plate extents set by Initcontrol (15 by 0.1 by 15); Redraw also uses them to place and size
    ''' the axis cylinders.
    ''' </summary>
    Dim X_tole As Single
    Dim Y_tole As Single
    Dim Z_tole As Single
    Dim PRM_XNIV(12) As Single
    Dim PRM_nblevel As Integer
    Dim nb_pix_X As Integer
    Dim nb_pix_Y As Integer
    ''' <summary>
    ''' Private copy of the height samples in row-major order with X fastest, so sample (X, Y) sits
    ''' at index X + Y * nb_pix_X.
    ''' </summary>
    Dim FPFP As Single()
    ''' <summary>
    ''' Largest sample; Init_boule and Init_boule_STL divide the elevation setting by it to scale
    ''' heights.
    ''' </summary>
    Dim maxfp As Single
    Dim minfp As Single
    Dim Type_data As String
    Dim rad As Single = 0.017453292 'rad=2*pi/360
    Dim RAC2 As Single = Math.Sqrt(2)
    Dim ImgBsh0 As System.Windows.Media.ImageBrush
    Dim PlanmeshGeometry3D_0 As New System.Windows.Media.Media3D.MeshGeometry3D
    Dim PlanSectionGeometryModel3D_0 As New System.Windows.Media.Media3D.GeometryModel3D


    ''' <summary>
    ''' Sets the form's starting choices; the video maker matches the selected combo texts against
    ''' "Linear", "Triangle", "Sinus", "Half Sinus", "MPEG4" and "H264".
    ''' </summary>
    Private Sub PROF_3Dview_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CB_Show_Tole.Checked = False
        ' Selecting the first item of each combo gives every curve and codec a defined choice
        ' before the first video is made.
        CB_VIDEO_HROT_EVOL.SelectedItem = CB_VIDEO_HROT_EVOL.Items(0)
        CB_VIDEO_VROT_EVOL.SelectedItem = CB_VIDEO_VROT_EVOL.Items(0)
        CB_VIDEO_ZOOM_EVOL.SelectedItem = CB_VIDEO_ZOOM_EVOL.Items(0)
        CB_VIDEO_CODEC.SelectedItem = CB_VIDEO_CODEC.Items(0)

        Lbl_hkl.Text = ""


    End Sub
#Region "Top Panel Buttons"

    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Example: form at (100, 50) and cursor at (130, 60) store an offset of (30, 10).
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub


    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        ' Only a left-button drag moves the form; the new location is the cursor minus the stored
        ' offset.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub


    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        ' Close runs first so closing events fire, then the base form's resources are released.
        Me.Close()
        MyBase.Dispose()
    End Sub


    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

#End Region

    ''' <summary>
    ''' Fixes the sizes the rest of the form relies on: NUD_SphereDiam.Maximum becomes the base
    ''' camera distance in change_Position, and X_tole, Y_tole and Z_tole size the plate and axes.
    ''' </summary>
    Private Sub Initcontrol()
        Label14.Text = "Size (3-6):"
        ' Maximum is set before Value so that 6 is within range when assigned.
        NUD_SphereDiam.Maximum = 10
        NUD_SphereDiam.Value = 6
        ' A 15-unit plate matches the 15-unit width spanned by the mesh, since Init_boule spaces
        ' cells at 15 / nb_pix_X.
        X_tole = 15
        Y_tole = 0.1
        Z_tole = 15
        ' Font or label failures are ignored so the rest of the setup still completes.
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
    ''' Public entry point: takes the samples and grid dimensions, caches them and draws the scene;
    ''' tablo must hold at least Nb_Pixel_X * Nb_Pixel_Y values, since the mesh loops read that
    ''' many.
    ''' </summary>
    Public Sub Sequenceplot(ByRef tablo As Single(), ByRef Nb_Pixel_X As Integer, ByRef Nb_Pixel_Y As Integer)

        ' A missing array returns at once and leaves the previous data and view untouched.
        If tablo Is Nothing Then
            Exit Sub
        End If
        nb_pix_X = Nb_Pixel_X
        nb_pix_Y = Nb_Pixel_Y
        ' Clone copies the Single values, so later changes to the caller's array do not reach the
        ' displayed surface.
        FPFP = tablo.Clone()
        ' The maximum sets the height scale; with a maximum of 200 and elevation 3, a sample of
        ' 100 is drawn 1.5 units high.
        maxfp = (tablo.AsParallel).Max
        minfp = (tablo.AsParallel).Min

        Initcontrol()

        Redraw()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole scene from scratch: new groups, visuals and viewport, then plate, axes,
    ''' mesh and camera in that order, and finally hands the new viewport to the WPF host.
    ''' </summary>
    Private Sub Redraw()

        ' Clearing and recreating every group and visual drops all children and lights added by
        ' the previous redraw, so repeated redraws do not pile up models.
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
        ' The plate is only built when shown; it is built before Init_boule, which overwrites the
        ' shared rotation fields afterwards.
        If CB_Show_Tole.Checked Then
            Init_tole()
        End If

        ' Each axis is a cylinder starting at the plate's lower corner (-7.5, -0.05, -7.5 with the
        ' default plate); X and Z use 1.1 times the plate width, Y a quarter of it.
        axeX = Public_Functions_3D.cylindre("X", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        axeY = Public_Functions_3D.cylindre("Y", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        axeZ = Public_Functions_3D.cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)

        ' Each paxe piece starts where its axis ends: for X, -7.5 + 16.5 = 9 along X, with the
        ' same colour as its axis.
        paxeX = Public_Functions_3D.cylindre("X", (-X_tole / 2) + (X_tole * 1.1), -Y_tole / 2, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        paxeY = Public_Functions_3D.cylindre("Y", -X_tole / 2, (-Y_tole / 2) + (X_tole * 0.25), -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        paxeZ = Public_Functions_3D.cylindre("Z", -X_tole / 2, -Y_tole / 2, (-Z_tole / 2) + (X_tole * 1.1), X_tole * 0.1, 0.25, 0, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)
        ' Texture loading, mesh building and camera setup must follow the group recreation above,
        ' since they fill the fresh boule, tole and myViewport3D.
        Fais_les_faces()
        Init_boule()
        ' init_camera_light needs the new viewport for the camera and adds the lights to boule and
        ' tole before the mesh is attached below.
        init_camera_light()

        ' Remove first so the mesh model is a child of boule exactly once, even if it was already
        ' present.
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

        ' Visuals are added in a fixed order: surface first, then the plate if its box is checked,
        ' then the six axis pieces if the axis box is checked.
        myViewport3D.Children.Clear()
        myViewport3D.Children.Add(myModelVisual3D)
        If CB_Show_Tole.Checked Then
            myViewport3D.Children.Add(myModelVisual3D_tole)
        End If
        If CB_Shox_Axis.Checked Then
            myViewport3D.Children.Add(myModelVisual3D_axeX)
            myViewport3D.Children.Add(myModelVisual3D_axeY)
            myViewport3D.Children.Add(myModelVisual3D_axeZ)
            myViewport3D.Children.Add(myModelVisual3D_paxeX)
            myViewport3D.Children.Add(myModelVisual3D_paxeY)
            myViewport3D.Children.Add(myModelVisual3D_paxeZ)
        End If
        ' The viewport ends with HighQuality scaling, since the second call overrides the first.
        RenderOptions.SetBitmapScalingMode(myViewport3D, System.Windows.Media.BitmapScalingMode.NearestNeighbor)
        ' Replacing the host content discards the previous viewport and shows the new one.
        UserControl11.Content = myViewport3D
        RenderOptions.SetBitmapScalingMode(myViewport3D, System.Windows.Media.BitmapScalingMode.HighQuality)
    End Sub

    ''' <summary>
    ''' Loads profiles_3Dview.png from mypath into an image-brush material for
    ''' PlanSectionGeometryModel3D_0; any failure, such as a missing file, is swallowed and leaves
    ''' the material unchanged.
    ''' </summary>
    Private Sub Fais_les_faces()

        Dim pr As System.Drawing.Bitmap
        Dim PNG As System.Windows.Media.ImageSource
        Try

            pr = System.Drawing.Image.FromFile(mypath & "\profiles_3Dview.png")
            ' GetHbitmap creates a GDI bitmap handle that the caller owns; DeleteObject frees it
            ' once WPF has made its own BitmapSource from it.
            Dim hBmp As IntPtr = pr.GetHbitmap
            PNG = System.Windows.Interop.Imaging.CreateBitmapSourceFromHBitmap(hBmp, IntPtr.Zero, System.Windows.Int32Rect.Empty, System.Windows.Media.Imaging.BitmapSizeOptions.FromEmptyOptions())
            DeleteObject(hBmp)
            pr.Dispose()
            ImgBsh0 = New System.Windows.Media.ImageBrush(PNG)
            ' Nearest-neighbour sampling keeps the image's pixels sharp when stretched over the
            ' surface.
            RenderOptions.SetBitmapScalingMode(ImgBsh0, System.Windows.Media.BitmapScalingMode.NearestNeighbor)
            ImgBsh0.Stretch = Windows.Media.Stretch.Fill
            ImgBsh0.TileMode = System.Windows.Media.TileMode.None
            Dim ib_mat = New System.Windows.Media.Media3D.DiffuseMaterial(ImgBsh0)

            PlanSectionGeometryModel3D_0.Material = ib_mat
            PlanSectionGeometryModel3D_0.BackMaterial = ib_mat
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Casts the hosted content to a ModelVisual3D and, when it has content, empties the children
    ''' of the Transform3DGroup on that content.
    ''' </summary>
    Public Sub Change_la_boule()
        Dim a_model As ModelVisual3D
        a_model = CType(UserControl11.Content, ModelVisual3D)
        If a_model.Content IsNot Nothing Then
            Dim animated_content As System.Windows.Media.Media3D.Transform3DGroup = TryCast(a_model.Content.Transform, System.Windows.Media.Media3D.Transform3DGroup)
            animated_content.Children.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Writes the current surface as a binary STL file and then rebuilds the displayed mesh.
    ''' </summary>
    Private Sub btn_3D_printer_Click(sender As Object, e As EventArgs) Handles btn_3D_printer.Click
        Init_boule_STL()
    End Sub

    ''' <summary>
    ''' Toggling axes rebuilds the whole scene; any exception is swallowed, leaving the previous
    ''' view in place.
    ''' </summary>
    Private Sub CB_Shox_Axis_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Shox_Axis.CheckedChanged
        Try
            Redraw()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Toggling the plate rebuilds the scene, so Init_tole runs only while the box is checked.
    ''' </summary>
    Private Sub CB_Show_Tole_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Show_Tole.CheckedChanged
        Try
            Redraw()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Renders one frame per step while moving the camera along the chosen horizontal, vertical and
    ''' zoom curves, and writes the frames to a video in DirName_TORVATRO.
    ''' </summary>
    Private Sub btn_video_maker_Click(sender As Object, e As EventArgs) Handles btn_video_maker.Click

        ' The host is enlarged by quality / 2, so quality 4 doubles a 400 by 300 view to 800 by
        ' 600; the Finally block divides it back.
        ElementHost1.Width = CInt(CDec(ElementHost1.Width) * CDec(NUD_VIDEO_QUALITY.Value) / 2)
        ElementHost1.Height = CInt(CDec(ElementHost1.Height) * CDec(NUD_VIDEO_QUALITY.Value) / 2)

        Dim w As Integer = ElementHost1.Width
        Dim h As Integer = ElementHost1.Height

        ' Odd sizes are bumped up by one, e.g. 801 becomes 802; encoders that use 4:2:0 chroma
        ' need even frame dimensions.
        If w Mod 2 > 0 Then
            w += 1
        End If
        If h Mod 2 > 0 Then
            h += 1
        End If

        Dim VFW As New Accord.Video.FFMPEG.VideoFileWriter()
        '// create new video file
        Dim nomV As String = ""
        ' Both codec choices write the same .mp4 file name; any other selection leaves the writer
        ' unopened.
        Select Case CB_VIDEO_CODEC.SelectedItem
            Case "MPEG4"
                nomV = "TORVATRO_OPTI_VIDEO.mp4"
                VFW.Open(DirName_TORVATRO & "\" & nomV, w, h, NUD_video_FPS.Value, Accord.Video.FFMPEG.VideoCodec.MPEG4)
            Case "H264"
                nomV = "TORVATRO_OPTI_VIDEO.mp4"
                VFW.Open(DirName_TORVATRO & "\" & nomV, w, h, NUD_video_FPS.Value, Accord.Video.FFMPEG.VideoCodec.H264)
            Case Else
        End Select

        Dim bmp = New Bitmap(w, h, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Dim ROT_H_START As Single = CSng(NUD_video_ROT_H_START.Value)
        Dim ROT_V_START As Single = CSng(NUD_video_ROT_V_START.Value)
        Dim ZOOM_START As Single = CSng(NUD_video_ZOOM_START.Value)

        Dim ROT_H_END As Single = CSng(NUD_video_ROT_H_END.Value)
        Dim ROT_V_END As Single = CSng(NUD_video_ROT_V_END.Value)
        Dim ZOOM_END As Single = CSng(NUD_video_ZOOM_END.Value)

        ' Each CYCLE is end minus start, the span a Linear curve covers from the first to the last
        ' frame.
        Dim ROT_H_CYCLE As Single = CSng(NUD_video_ROT_H_END.Value - NUD_video_ROT_H_START.Value)
        Dim ROT_V_CYCLE As Single = CSng(NUD_video_ROT_V_END.Value - NUD_video_ROT_V_START.Value)
        Dim ZOOM_CYCLE As Single = CSng(NUD_video_ZOOM_END.Value - NUD_video_ZOOM_START.Value)

        ' Every curve divides by NBFRAME - 1, so the formulas assume at least two frames.
        Dim NBFRAME As Single = CSng(NUD_video_NBFRAMES.Value)


        ' The progress bar is closed in the Finally block, even if a frame fails.
        debut_PGB("Making Video", 0, 0)
        Try
        ' The loop counter is a Single so the curve formulas divide in floating point.
        For i As Single = 0 To NBFRAME - 1

            active_PGB(i, NBFRAME - 1, 0, 0)

            ' Each case computes the horizontal angle for frame i and writes it to TrB_Theta,
            ' which change_Position reads below.
            Select Case CB_VIDEO_HROT_EVOL.SelectedItem

                ' Linear: start 0, end 360 and 37 frames give 360 * i / 36, i.e. 10° per frame,
                ' clamped to 0..360.
                Case "Linear"
                    TrB_Theta.Value = CInt(Math.Min(Math.Max(ROT_H_START + ROT_H_CYCLE * i / (NBFRAME - 1), 0), 360))
                ' Triangle covers the span twice as fast and back: start 0, span 100, 21 frames
                ' give 50 at i = 5, 100 at i = 10, 50 at i = 15 and 0 at i = 20.
                Case "Triangle"
                    If i < NBFRAME / 2 Then
                        TrB_Theta.Value = CInt(Math.Min(Math.Max(ROT_H_START + ROT_H_CYCLE * i / (NBFRAME - 1) * 2, 0), 360))
                    Else
                        TrB_Theta.Value = CInt(Math.Min(Math.Max(ROT_H_START - ROT_H_CYCLE * i / (NBFRAME - 1) * 2 + ROT_H_CYCLE * 2, 0), 360))
                    End If

                ' Sinus moves start + sin(s) * (end - start) with s from 0 to 2π: start, end at a
                ' quarter, start at half, start minus the span at three quarters, then start
                ' again.
                Case "Sinus"
                    Dim speed_sin As Single = CSng(i / (NBFRAME - 1) * 2 * Math.PI)
                    Dim angle_evol As Single = CSng(ROT_H_START + Math.Sin(speed_sin) * ROT_H_END - Math.Sin(speed_sin) * ROT_H_START)

                    ' Out-of-range angles are wrapped instead of clamped: -30 becomes 330 and 400
                    ' becomes 40.
                    If angle_evol >= 0 And angle_evol <= 360 Then
                        TrB_Theta.Value = CInt(angle_evol)
                    Else
                        TrB_Theta.Value = CInt((360 + angle_evol) Mod 360)
                    End If

                ' Half Sinus uses sin(s / 2), running from start to end at mid-video and back to
                ' start at the last frame, clamped to 0..360.
                Case "Half Sinus"
                    Dim speed_sin As Single = CSng(i / (NBFRAME - 1) * 2 * Math.PI)
                    TrB_Theta.Value = CInt(Math.Min(Math.Max(ROT_H_START + Math.Sin(speed_sin / 2) * ROT_H_END - Math.Sin(speed_sin / 2) * ROT_H_START, 0), 360))

                Case Else
            End Select
            '---------------------------------------------------------------------------------------------
            Select Case CB_VIDEO_VROT_EVOL.SelectedItem

                Case "Linear"
                    ' Vertical angles are clamped between 0 and the track bar's maximum, so
                    ' negative elevations are not reached by the Linear, Triangle or Half Sinus
                    ' curves.
                    TrB_Alpha.Value = CInt(Math.Min(Math.Max(ROT_V_START + ROT_V_CYCLE * i / (NBFRAME - 1), 0), TrB_Alpha.Maximum))
                Case "Triangle"
                    If i < NBFRAME / 2 Then
                        TrB_Alpha.Value = CInt(Math.Min(Math.Max(ROT_V_START + ROT_V_CYCLE * i / (NBFRAME - 1) * 2, 0), TrB_Alpha.Maximum))
                    Else
                        TrB_Alpha.Value = CInt(Math.Min(Math.Max(ROT_V_START - ROT_V_CYCLE * i / (NBFRAME - 1) * 2 + ROT_V_CYCLE * 2, 0), TrB_Alpha.Maximum))
                    End If

                Case "Sinus"
                    Dim speed_sin As Single = CSng(i / (NBFRAME - 1) * 2 * Math.PI)
                    Dim angle_evol As Single = CSng(ROT_V_START + Math.Sin(speed_sin) * ROT_V_END - Math.Sin(speed_sin) * ROT_V_START)

                    ' Unlike the other vertical curves, Sinus clamps to the track bar's own
                    ' minimum, so its lower half can reach negative elevations if the bar allows
                    ' them.
                    TrB_Alpha.Value = CInt(Math.Min(Math.Max(angle_evol, TrB_Alpha.Minimum), TrB_Alpha.Maximum))

                Case "Half Sinus"
                    Dim speed_sin As Single = CSng(i / (NBFRAME - 1) * 2 * Math.PI)
                    TrB_Alpha.Value = CInt(Math.Min(Math.Max(ROT_V_START + Math.Sin(speed_sin / 2) * ROT_V_END - Math.Sin(speed_sin / 2) * ROT_V_START, 0), TrB_Alpha.Maximum))

                Case Else
            End Select
            Select Case CB_VIDEO_ZOOM_EVOL.SelectedItem

                Case "Linear"
                    ' Zoom values are clamped to 0..100 for every curve.
                    TrB_Zoom.Value = CInt(Math.Min(Math.Max(ZOOM_START + ZOOM_CYCLE * i / (NBFRAME - 1), 0), 100))
                Case "Triangle"
                    If i < NBFRAME / 2 Then
                        TrB_Zoom.Value = CInt(Math.Min(Math.Max(ZOOM_START + ZOOM_CYCLE * i / (NBFRAME - 1) * 2, 0), 100))
                    Else
                        TrB_Zoom.Value = CInt(Math.Min(Math.Max(ZOOM_START - ZOOM_CYCLE * i / (NBFRAME - 1) * 2 + ZOOM_CYCLE * 2, 0), 100))
                    End If

                Case "Sinus"
                    Dim speed_sin As Single = CSng(i / (NBFRAME - 1) * 2 * Math.PI)
                    TrB_Zoom.Value = CInt(Math.Min(Math.Max(ZOOM_START + Math.Sin(speed_sin) * ZOOM_END - Math.Sin(speed_sin) * ZOOM_START, 0), 100))

                Case "Half Sinus"
                    Dim speed_sin As Single = CSng(i / (NBFRAME - 1) * 2 * Math.PI)
                    TrB_Zoom.Value = CInt(Math.Min(Math.Max(ZOOM_START + Math.Sin(speed_sin / 2) * ZOOM_END - Math.Sin(speed_sin / 2) * ZOOM_START, 0), 100))
            End Select
            ' change_Position moves camera and light from the new track bar values; DoEvents lets
            ' the hosted WPF view process the change before it is captured.
            change_Position()
            Application.DoEvents()
            ' The frame is rendered at the enlarged w by h size at 96 DPI, so one render pixel
            ' equals one video pixel.
            Dim rtb = New System.Windows.Media.Imaging.RenderTargetBitmap(w, h, 96, 96, System.Windows.Media.PixelFormats.Default)
            rtb.Render(UserControl11)

            ' The WPF bitmap is encoded to PNG in memory and decoded as a System.Drawing bitmap,
            ' the type WriteVideoFrame accepts.
            Dim ms As New System.IO.MemoryStream()
            Dim encoder As New System.Windows.Media.Imaging.PngBitmapEncoder()
            encoder.Frames.Add(System.Windows.Media.Imaging.BitmapFrame.Create(rtb))
            encoder.Save(ms)
            Dim MOUV3D As New System.Drawing.Bitmap(ms)

            ' Each frame bitmap and its stream are disposed straight after writing, so memory
            ' stays flat over long videos.
            VFW.WriteVideoFrame(MOUV3D)
            MOUV3D.Dispose()
            ms.Dispose()

        Next
        Finally

        ' Runs on success or failure: closes the progress bar and the video file and returns the
        ' host to its size before enlargement.
        fin_PGB()
        VFW.Close()
        ' Dividing by quality / 2 undoes the enlargement; CInt rounding at each step can leave the
        ' size a pixel off the original.
        ElementHost1.Width = CInt(CDec(ElementHost1.Width) / CDec(NUD_VIDEO_QUALITY.Value) * 2)
        ElementHost1.Height = CInt(CDec(ElementHost1.Height) / CDec(NUD_VIDEO_QUALITY.Value) * 2)
        End Try
        ' The success dialog is shown after the Try block, so it does not appear when a frame
        ' throws.
        Dim myval As String = "The file " & nomV & vbCrLf & " has been created in your working directory: " & vbCrLf & DirName_TORVATRO
        Dim myres As DialogResult
        Dim myMessBox As New MessageBox(myval, False, False, "succes")
        myres = myMessBox.ShowDialog()
        If myres = Windows.Forms.DialogResult.Yes Then

        ElseIf myres = Windows.Forms.DialogResult.No Then

        End If

    End Sub

    ''' <summary>
    ''' Builds the displayed surface: one quad of four private vertices and two triangles per pair
    ''' of neighbouring samples, laid on the X-Z plane with height on Y, textured from
    ''' profiles_3Dview.png on the back face.
    ''' </summary>
    Sub Init_boule()



        Dim Normals As New Vector3DCollection
        Dim Positions As New Point3DCollection
        Dim TextureCoordinates As New PointCollection
        Dim triangleindices As New System.Windows.Media.Int32Collection


        Dim TriangleIndices_arr(0) As Int32Collection
        Dim TextureCoordinates_arr(0) As PointCollection
        Dim Positions_arr(0) As Point3DCollection
        Dim Top_1 As Point3D
        Dim Top_2 As Point3D
        Dim Top_3 As Point3D
        Dim Top_4 As Point3D
        Dim myBrush0 As SolidColorBrush = Brushes.Black
        Dim pr As System.Drawing.Bitmap

        Dim elevation As Integer = CInt(NUD_elevation.Value)


        Dim diam As Integer = CInt(NUD_SphereDiam.Value)
        ' Scales heights so the largest sample sits at the elevation setting; elevation 3 with
        ' maxfp 200 gives a factor of 0.015.
        Dim coef_elv As Single = CSng(elevation / maxfp)
        Dim R0 As Single = CSng(diam / 2)


        Dim IDX_FPFP As Single
        Dim rad0 As Single = R0
        Dim HF As Single = R0 / 2
        Dim RootTwo As Single = RAC2

        Dim latitude0 As Single
        Dim longitude0 As Single

        ' Cells are 15 / nb_pix_X wide, so the grid spans about 15 units across X whatever the
        ' sample count.
        Dim pasX As Single = 15 / nb_pix_X
        Dim pasY As Single = 15 / nb_pix_Y


        Dim pasX2 As Single
        Dim pasY2 As Single

        Dim pasXs2 As Single
        Dim pasYs2 As Single

        Dim latitude1 As Single
        Dim longitude1 As Single
        Dim latitude2 As Single
        Dim longitude2 As Single
        Dim latitude3 As Single
        Dim longitude3 As Single
        Dim latitude4 As Single
        Dim longitude4 As Single
        Dim COUL_FP0 As Single
        Dim COUL_FP1 As Single
        Dim COUL_FP2 As Single
        Dim COUL_FP3 As Single
        ' The shared mesh is emptied first, so a rebuild replaces the old surface instead of
        ' adding to it.
        PlanmeshGeometry3D_sample.TextureCoordinates.Clear()
        PlanmeshGeometry3D_sample.TriangleIndices.Clear()
        PlanmeshGeometry3D_sample.Positions.Clear()
        PlanSectionGeometryModel3D_sample.Geometry = Nothing

        ' The progress bar is advanced every 20 columns to limit UI work.
        debut_PGB("3D plotting in progress", 0, 0)
        ' Starting at -4 and adding 4 before use gives the first quad base index 0, the next 4,
        ' and so on.
        Dim nb_tri As Long = -4
        For X As Integer = 0 To nb_pix_X - 2

            ' Columns are centred on the origin: with 100 columns and step 0.15, column 0 spans
            ' -7.425 to -7.275.
            latitude1 = CSng((((X - nb_pix_X / 2) + 0.5)) * pasX)
            latitude3 = CSng(((((X - nb_pix_X / 2) + 1) + 0.5)) * pasX)
            If X Mod 20 = 0 Then
                active_PGB(X, nb_pix_X - 2, 0, 0)

            End If
            For Y As Integer = 0 To nb_pix_Y - 2

                nb_tri += 4
                ' The Y direction is spaced with pasX as well, so both grid directions share the X
                ' cell width.
                longitude1 = CSng((((Y - nb_pix_Y / 2) + 0.5)) * pasX)
                longitude3 = CSng(((((Y - nb_pix_Y / 2) + 1) + 0.5)) * pasX)
                ' The four samples at the cell corners: (X, Y+1), (X, Y), (X+1, Y) and (X+1, Y+1),
                ' each scaled to a height.
                COUL_FP0 = FPFP(X + ((Y + 1) * nb_pix_X)) * coef_elv
                COUL_FP1 = FPFP(X + (Y * nb_pix_X)) * coef_elv
                COUL_FP2 = FPFP(X + 1 + (Y * nb_pix_X)) * coef_elv
                COUL_FP3 = FPFP(X + 1 + ((Y + 1) * nb_pix_X)) * coef_elv

                ' Points are (column position, height, row position), so height runs along WPF's Y
                ' axis.
                Top_1 = New Point3D(latitude1, COUL_FP0, longitude3)
                Top_2 = New Point3D(latitude1, COUL_FP1, longitude1)
                Top_3 = New Point3D(latitude3, COUL_FP2, longitude1)
                Top_4 = New Point3D(latitude3, COUL_FP3, longitude3)

                ' Triangles (0,1,2) and (0,2,3) split the quad; for this winding the front face
                ' points towards -Y, so the face seen from above is the back face.
                PlanmeshGeometry3D_sample.TriangleIndices.Add(0 + nb_tri)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(1 + nb_tri)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(2 + nb_tri)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(0 + nb_tri)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(2 + nb_tri)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(3 + nb_tri)

                PlanmeshGeometry3D_sample.Positions.Add(Top_1)
                PlanmeshGeometry3D_sample.Positions.Add(Top_2)
                PlanmeshGeometry3D_sample.Positions.Add(Top_3)
                PlanmeshGeometry3D_sample.Positions.Add(Top_4)
                ' Texture coordinates repeat the vertices' world X and Z positions, one per
                ' vertex, in the same order as the positions.
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New System.Windows.Point(latitude1, longitude3))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New System.Windows.Point(latitude1, longitude1))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New System.Windows.Point(latitude3, longitude1))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New System.Windows.Point(latitude3, longitude3))

            Next Y
        Next X

        ' The geometry is assigned only after all points are added.
        PlanSectionGeometryModel3D_sample.Geometry = PlanmeshGeometry3D_sample
        Dim the_Size As New System.Windows.Size(nb_pix_X, nb_pix_Y)
        Dim bmaptest = New System.Drawing.Bitmap(CInt(the_Size.Width), CInt(the_Size.Height), System.Drawing.Imaging.PixelFormat.Format32bppArgb)

        Dim AL As New Accord.Imaging.Converters.ArrayToImage(nb_pix_X, nb_pix_Y)
        AL.Convert(FPFP, bmaptest)
        ' The texture is reloaded from disk on each call and its GDI handle freed after
        ' conversion.
        Dim pr1 As System.Drawing.Bitmap = CType(System.Drawing.Image.FromFile(mypath & "\profiles_3Dview.png"), System.Drawing.Bitmap)
        Dim hBmp As IntPtr = pr1.GetHbitmap
        Dim PNG As System.Windows.Media.ImageSource = System.Windows.Interop.Imaging.CreateBitmapSourceFromHBitmap(hBmp, IntPtr.Zero, System.Windows.Int32Rect.Empty, System.Windows.Media.Imaging.BitmapSizeOptions.FromEmptyOptions())
        DeleteObject(hBmp)
        pr1.Dispose()
        ImgBsh0 = New System.Windows.Media.ImageBrush(PNG)
        RenderOptions.SetBitmapScalingMode(ImgBsh0, System.Windows.Media.BitmapScalingMode.NearestNeighbor)
        ImgBsh0.Stretch = Windows.Media.Stretch.Fill
        ImgBsh0.TileMode = System.Windows.Media.TileMode.None
        Dim ib_mat = New System.Windows.Media.Media3D.DiffuseMaterial(ImgBsh0)


        ' Only BackMaterial is set, so the textured side is the one facing up given the winding
        ' above.
        PlanSectionGeometryModel3D_sample.BackMaterial = ib_mat

        fin_PGB()

        ' A 0° rotation about Z leaves the surface in place; it replaces any rotation the plate
        ' set earlier in the same redraw.
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D()

        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        boule.Transform = myRotateTransform3D


    End Sub
    ''' <summary>
    ''' Writes the surface as a closed binary STL solid named 3Dprinter.stl in Lo_X_2D.Dirname: top
    ''' surface, four side walls down to z = 0 and a two-triangle base, with heights on Z and all
    ''' coordinates scaled by 10.
    ''' </summary>
    Sub Init_boule_STL()

        Dim Normals As New Vector3DCollection
        Dim Positions As New Point3DCollection
        Dim TextureCoordinates As New System.Windows.Media.PointCollection
        Dim triangleindices As New System.Windows.Media.Int32Collection


        Dim TriangleIndices_arr(0) As System.Windows.Media.Int32Collection
        Dim TextureCoordinates_arr(0) As System.Windows.Media.PointCollection
        Dim Positions_arr(0) As Point3DCollection
        Dim Top_1 As Point3D
        Dim Top_2 As Point3D
        Dim Top_3 As Point3D
        Dim Top_4 As Point3D
        Dim Plan_0 As Point3D
        Dim Plan_1 As Point3D
        Dim myBrush0 As SolidColorBrush = Brushes.Black
        Dim pr As System.Drawing.Bitmap

        Dim elevation As Integer = CInt(NUD_elevation.Value)


        Dim diam As Integer = CInt(NUD_SphereDiam.Value)
        ' The same height scaling as Init_boule, so the printed shape matches the displayed one.
        Dim coef_elv As Single = CSng(elevation / maxfp)
        Dim R0 As Single = CSng(diam / 2)


        Dim IDX_FPFP As Single
        Dim rad0 As Single = R0
        Dim HF As Single = R0 / 2
        Dim RootTwo As Single = RAC2

        Dim latitude0 As Single
        Dim longitude0 As Single

        Dim pasX As Single = 15 / nb_pix_X
        Dim pasY As Single = 15 / nb_pix_Y


        Dim pasX2 As Single
        Dim pasY2 As Single

        Dim pasXs2 As Single
        Dim pasYs2 As Single

        Dim latitude1 As Single
        Dim longitude1 As Single
        Dim latitude2 As Single
        Dim longitude2 As Single
        Dim latitude3 As Single
        Dim longitude3 As Single
        Dim latitude4 As Single
        Dim longitude4 As Single
        Dim COUL_FP0 As Single
        Dim COUL_FP1 As Single
        Dim COUL_FP2 As Single
        Dim COUL_FP3 As Single
        ' The shared display mesh is emptied here; Init_boule at the end rebuilds it.
        PlanmeshGeometry3D_sample.TextureCoordinates.Clear()
        PlanmeshGeometry3D_sample.TriangleIndices.Clear()
        PlanmeshGeometry3D_sample.Positions.Clear()
        PlanSectionGeometryModel3D_sample.Geometry = Nothing
        Dim Normal_3 As System.Windows.Media.Media3D.Vector3D
        ' Two-byte attribute field written after each triangle; zero for all of them.
        Dim Imgindex As UInt16 = 0
        ' Any existing file is deleted so OpenOrCreate starts with an empty file.
        Dim file_stel As New System.IO.FileInfo(Lo_X_2D.Dirname & "\" & "3Dprinter.stl")
        file_stel.Delete()

        ' Triangle count must match what the loops write: 2 per cell, 2 per column on each of the
        ' two Y edges, 2 per row on each of the two X edges, plus 2 for the base; a 3 by 3 grid
        ' gives 8 + 8 + 8 + 2 = 26.
        Dim NBTRI As Integer = (nb_pix_X - 1) * (nb_pix_Y - 1) * 2 + (nb_pix_X - 1) * 4 + (nb_pix_Y - 1) * 4 + 2
        Dim binWriter As System.IO.BinaryWriter

        Dim binW As New System.IO.FileStream(Lo_X_2D.Dirname & "\" & "3Dprinter.stl", IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
        binWriter = New System.IO.BinaryWriter(binW)
        ' BinaryWriter prefixes a string with its length; 79 characters plus one length byte fill
        ' the 80-byte STL header.
        binWriter.Write("1234567890123456789012345678901234567890123456789012345678901234567890123456789")
        ' Written as a four-byte little-endian integer, the count field that follows the header.
        binWriter.Write(NBTRI)

        Dim COULEUR As System.Windows.Media.Color
        debut_PGB("Bulding STL 3D file in progress", 0, 0)
        COULEUR = System.Windows.Media.Color.FromArgb(255, 255, 0, 0)
        ' Same cell walk as Init_boule, but each triangle goes straight to the file as 50 bytes:
        ' normal, three vertices, attribute.
        For X As Integer = 0 To nb_pix_X - 2

            latitude1 = CSng((((X - nb_pix_X / 2) + 0.5)) * pasX)
            latitude3 = CSng(((((X - nb_pix_X / 2) + 1) + 0.5)) * pasX)
            If X Mod 20 = 0 Then
                active_PGB(X, nb_pix_X - 2, 0, 0)
            End If
            For Y As Integer = 0 To nb_pix_Y - 2

                longitude1 = CSng((((Y - nb_pix_Y / 2) + 0.5)) * pasX)
                longitude3 = CSng(((((Y - nb_pix_Y / 2) + 1) + 0.5)) * pasX)
                COUL_FP0 = FPFP(X + ((Y + 1) * nb_pix_X)) * coef_elv
                COUL_FP1 = FPFP(X + (Y * nb_pix_X)) * coef_elv
                COUL_FP2 = FPFP(X + 1 + (Y * nb_pix_X)) * coef_elv
                COUL_FP3 = FPFP(X + 1 + ((Y + 1) * nb_pix_X)) * coef_elv


                ' Point order here is (column, row, height), putting height on Z as STL files
                ' expect.
                Top_1 = New Windows.Media.Media3D.Point3D(latitude1, longitude3, COUL_FP0)
                Top_2 = New Windows.Media.Media3D.Point3D(latitude1, longitude1, COUL_FP1)
                Top_3 = New Windows.Media.Media3D.Point3D(latitude3, longitude1, COUL_FP2)
                Top_4 = New Windows.Media.Media3D.Point3D(latitude3, longitude3, COUL_FP3)

                ' Each facet writes the normal from Dview.CalculateNormal for the same vertex
                ' order, then the vertices times 10, so a surface 15 units wide comes out 150
                ' units wide.
                Normal_3 = Dview.CalculateNormal(Top_1, Top_2, Top_4)
                binWriter.Write(CType(Normal_3.X, Single))
                binWriter.Write(CType(Normal_3.Y, Single))
                binWriter.Write(CType(Normal_3.Z, Single))
                binWriter.Write(CType(Top_1.X * 10, Single))
                binWriter.Write(CType(Top_1.Y * 10, Single))
                binWriter.Write(CType(Top_1.Z * 10, Single))
                binWriter.Write(CType(Top_2.X * 10, Single))
                binWriter.Write(CType(Top_2.Y * 10, Single))
                binWriter.Write(CType(Top_2.Z * 10, Single))
                binWriter.Write(CType(Top_4.X * 10, Single))
                binWriter.Write(CType(Top_4.Y * 10, Single))
                binWriter.Write(CType(Top_4.Z * 10, Single))

                binWriter.Write(Imgindex)

                ' Second half of the cell, (Top_4, Top_2, Top_3), sharing the diagonal Top_2 to
                ' Top_4 with the first.
                Normal_3 = Dview.CalculateNormal(Top_4, Top_2, Top_3)
                binWriter.Write(CType(Normal_3.X, Single))
                binWriter.Write(CType(Normal_3.Y, Single))
                binWriter.Write(CType(Normal_3.Z, Single))
                binWriter.Write(CType(Top_4.X * 10, Single))
                binWriter.Write(CType(Top_4.Y * 10, Single))
                binWriter.Write(CType(Top_4.Z * 10, Single))
                binWriter.Write(CType(Top_2.X * 10, Single))
                binWriter.Write(CType(Top_2.Y * 10, Single))
                binWriter.Write(CType(Top_2.Z * 10, Single))
                binWriter.Write(CType(Top_3.X * 10, Single))
                binWriter.Write(CType(Top_3.Y * 10, Single))
                binWriter.Write(CType(Top_3.Z * 10, Single))

                binWriter.Write(Imgindex)

                ' First row of cells: two triangles drop the cell's near edge from the surface to
                ' z = 0, forming the side wall.
                If Y = 0 Then
                    Plan_0 = New Windows.Media.Media3D.Point3D(latitude1, longitude1, 0)
                    Normal_3 = Dview.CalculateNormal(Top_2, Plan_0, Top_3)
                    binWriter.Write(CType(Normal_3.X, Single))
                    binWriter.Write(CType(Normal_3.Y, Single))
                    binWriter.Write(CType(Normal_3.Z, Single))
                    binWriter.Write(CType(Top_2.X * 10, Single))
                    binWriter.Write(CType(Top_2.Y * 10, Single))
                    binWriter.Write(CType(Top_2.Z * 10, Single))
                    binWriter.Write(CType(Plan_0.X * 10, Single))
                    binWriter.Write(CType(Plan_0.Y * 10, Single))
                    binWriter.Write(CType(Plan_0.Z * 10, Single))
                    binWriter.Write(CType(Top_3.X * 10, Single))
                    binWriter.Write(CType(Top_3.Y * 10, Single))
                    binWriter.Write(CType(Top_3.Z * 10, Single))

                    binWriter.Write(Imgindex)
                    Plan_1 = New Windows.Media.Media3D.Point3D(latitude3, longitude1, 0)
                    Normal_3 = Dview.CalculateNormal(Plan_0, Plan_1, Top_3)
                    binWriter.Write(CType(Normal_3.X, Single))
                    binWriter.Write(CType(Normal_3.Y, Single))
                    binWriter.Write(CType(Normal_3.Z, Single))
                    binWriter.Write(CType(Plan_0.X * 10, Single))
                    binWriter.Write(CType(Plan_0.Y * 10, Single))
                    binWriter.Write(CType(Plan_0.Z * 10, Single))
                    binWriter.Write(CType(Plan_1.X * 10, Single))
                    binWriter.Write(CType(Plan_1.Y * 10, Single))
                    binWriter.Write(CType(Plan_1.Z * 10, Single))
                    binWriter.Write(CType(Top_3.X * 10, Single))
                    binWriter.Write(CType(Top_3.Y * 10, Single))
                    binWriter.Write(CType(Top_3.Z * 10, Single))

                    binWriter.Write(Imgindex)
                End If

                ' Last row of cells: the wall along the far edge, from Top_1 and Top_4 down to z =
                ' 0.
                If Y = nb_pix_Y - 2 Then
                    Plan_0 = New Windows.Media.Media3D.Point3D(latitude1, longitude3, 0)
                    Normal_3 = Dview.CalculateNormal(Top_4, Plan_0, Top_1)
                    binWriter.Write(CType(Normal_3.X, Single))
                    binWriter.Write(CType(Normal_3.Y, Single))
                    binWriter.Write(CType(Normal_3.Z, Single))
                    binWriter.Write(CType(Top_4.X * 10, Single))
                    binWriter.Write(CType(Top_4.Y * 10, Single))
                    binWriter.Write(CType(Top_4.Z * 10, Single))
                    binWriter.Write(CType(Plan_0.X * 10, Single))
                    binWriter.Write(CType(Plan_0.Y * 10, Single))
                    binWriter.Write(CType(Plan_0.Z * 10, Single))
                    binWriter.Write(CType(Top_1.X * 10, Single))
                    binWriter.Write(CType(Top_1.Y * 10, Single))
                    binWriter.Write(CType(Top_1.Z * 10, Single))

                    binWriter.Write(Imgindex)
                    Plan_1 = New Windows.Media.Media3D.Point3D(latitude3, longitude3, 0)
                    Normal_3 = Dview.CalculateNormal(Top_4, Plan_1, Plan_0)
                    binWriter.Write(CType(Normal_3.X, Single))
                    binWriter.Write(CType(Normal_3.Y, Single))
                    binWriter.Write(CType(Normal_3.Z, Single))
                    binWriter.Write(CType(Top_4.X * 10, Single))
                    binWriter.Write(CType(Top_4.Y * 10, Single))
                    binWriter.Write(CType(Top_4.Z * 10, Single))
                    binWriter.Write(CType(Plan_1.X * 10, Single))
                    binWriter.Write(CType(Plan_1.Y * 10, Single))
                    binWriter.Write(CType(Plan_1.Z * 10, Single))
                    binWriter.Write(CType(Plan_0.X * 10, Single))
                    binWriter.Write(CType(Plan_0.Y * 10, Single))
                    binWriter.Write(CType(Plan_0.Z * 10, Single))

                    binWriter.Write(Imgindex)
                End If

                ' First column of cells: the wall under the edge from Top_2 to Top_1.
                If X = 0 Then
                    Plan_0 = New Windows.Media.Media3D.Point3D(latitude1, longitude1, 0)
                    Normal_3 = Dview.CalculateNormal(Top_1, Plan_0, Top_2)
                    binWriter.Write(CType(Normal_3.X, Single))
                    binWriter.Write(CType(Normal_3.Y, Single))
                    binWriter.Write(CType(Normal_3.Z, Single))
                    binWriter.Write(CType(Top_1.X * 10, Single))
                    binWriter.Write(CType(Top_1.Y * 10, Single))
                    binWriter.Write(CType(Top_1.Z * 10, Single))
                    binWriter.Write(CType(Plan_0.X * 10, Single))
                    binWriter.Write(CType(Plan_0.Y * 10, Single))
                    binWriter.Write(CType(Plan_0.Z * 10, Single))
                    binWriter.Write(CType(Top_2.X * 10, Single))
                    binWriter.Write(CType(Top_2.Y * 10, Single))
                    binWriter.Write(CType(Top_2.Z * 10, Single))
                    binWriter.Write(Imgindex)
                    Plan_1 = New Windows.Media.Media3D.Point3D(latitude1, longitude3, 0)
                    Normal_3 = Dview.CalculateNormal(Top_1, Plan_1, Plan_0)
                    binWriter.Write(CType(Normal_3.X, Single))
                    binWriter.Write(CType(Normal_3.Y, Single))
                    binWriter.Write(CType(Normal_3.Z, Single))
                    binWriter.Write(CType(Top_1.X * 10, Single))
                    binWriter.Write(CType(Top_1.Y * 10, Single))
                    binWriter.Write(CType(Top_1.Z * 10, Single))
                    binWriter.Write(CType(Plan_1.X * 10, Single))
                    binWriter.Write(CType(Plan_1.Y * 10, Single))
                    binWriter.Write(CType(Plan_1.Z * 10, Single))
                    binWriter.Write(CType(Plan_0.X * 10, Single))
                    binWriter.Write(CType(Plan_0.Y * 10, Single))
                    binWriter.Write(CType(Plan_0.Z * 10, Single))
                    binWriter.Write(Imgindex)
                End If


                ' Last column of cells: the wall under the edge from Top_3 to Top_4; on a
                ' two-column grid both column walls are written for the single column, which the
                ' count includes.
                If X = nb_pix_X - 2 Then
                    Plan_0 = New Windows.Media.Media3D.Point3D(latitude3, longitude1, 0)
                    Normal_3 = Dview.CalculateNormal(Top_3, Plan_0, Top_4)
                    binWriter.Write(CType(Normal_3.X, Single))
                    binWriter.Write(CType(Normal_3.Y, Single))
                    binWriter.Write(CType(Normal_3.Z, Single))
                    binWriter.Write(CType(Top_3.X * 10, Single))
                    binWriter.Write(CType(Top_3.Y * 10, Single))
                    binWriter.Write(CType(Top_3.Z * 10, Single))
                    binWriter.Write(CType(Plan_0.X * 10, Single))
                    binWriter.Write(CType(Plan_0.Y * 10, Single))
                    binWriter.Write(CType(Plan_0.Z * 10, Single))
                    binWriter.Write(CType(Top_4.X * 10, Single))
                    binWriter.Write(CType(Top_4.Y * 10, Single))
                    binWriter.Write(CType(Top_4.Z * 10, Single))
                    binWriter.Write(Imgindex)
                    Plan_1 = New Windows.Media.Media3D.Point3D(latitude3, longitude3, 0)
                    Normal_3 = Dview.CalculateNormal(Plan_0, Plan_1, Top_4)
                    binWriter.Write(CType(Normal_3.X, Single))
                    binWriter.Write(CType(Normal_3.Y, Single))
                    binWriter.Write(CType(Normal_3.Z, Single))
                    binWriter.Write(CType(Plan_0.X * 10, Single))
                    binWriter.Write(CType(Plan_0.Y * 10, Single))
                    binWriter.Write(CType(Plan_0.Z * 10, Single))
                    binWriter.Write(CType(Plan_1.X * 10, Single))
                    binWriter.Write(CType(Plan_1.Y * 10, Single))
                    binWriter.Write(CType(Plan_1.Z * 10, Single))
                    binWriter.Write(CType(Top_4.X * 10, Single))
                    binWriter.Write(CType(Top_4.Y * 10, Single))
                    binWriter.Write(CType(Top_4.Z * 10, Single))
                    binWriter.Write(Imgindex)
                End If
            Next Y
        Next X


        ' Base corners match the outermost vertex positions of the loop: for 100 columns and step
        ' 0.15, X runs from -7.425 to 7.425.
        latitude1 = CSng(((-nb_pix_X / 2) + 0.5) * pasX)
        latitude3 = CSng(((nb_pix_X / 2) - 0.5) * pasX)
        longitude1 = CSng(((-nb_pix_Y / 2) + 0.5) * pasX)
        longitude3 = CSng(((nb_pix_Y / 2) - 0.5) * pasX)

        Top_1 = New Windows.Media.Media3D.Point3D(latitude1, longitude3, 0)
        Top_2 = New Windows.Media.Media3D.Point3D(latitude1, longitude1, 0)
        Top_3 = New Windows.Media.Media3D.Point3D(latitude3, longitude1, 0)
        Top_4 = New Windows.Media.Media3D.Point3D(latitude3, longitude3, 0)

        ' Two triangles at z = 0 close the bottom of the solid.
        Normal_3 = Dview.CalculateNormal(Top_4, Top_2, Top_1)

        binWriter.Write(CType(Normal_3.X, Single))
        binWriter.Write(CType(Normal_3.Y, Single))
        binWriter.Write(CType(Normal_3.Z, Single))
        binWriter.Write(CType(Top_4.X * 10, Single))
        binWriter.Write(CType(Top_4.Y * 10, Single))
        binWriter.Write(CType(Top_4.Z * 10, Single))
        binWriter.Write(CType(Top_2.X * 10, Single))
        binWriter.Write(CType(Top_2.Y * 10, Single))
        binWriter.Write(CType(Top_2.Z * 10, Single))
        binWriter.Write(CType(Top_1.X * 10, Single))
        binWriter.Write(CType(Top_1.Y * 10, Single))
        binWriter.Write(CType(Top_1.Z * 10, Single))
        binWriter.Write(Imgindex)
        Normal_3 = Dview.CalculateNormal(Top_3, Top_2, Top_4)

        binWriter.Write(CType(Normal_3.X, Single))
        binWriter.Write(CType(Normal_3.Y, Single))
        binWriter.Write(CType(Normal_3.Z, Single))
        binWriter.Write(CType(Top_3.X * 10, Single))
        binWriter.Write(CType(Top_3.Y * 10, Single))
        binWriter.Write(CType(Top_3.Z * 10, Single))
        binWriter.Write(CType(Top_2.X * 10, Single))
        binWriter.Write(CType(Top_2.Y * 10, Single))
        binWriter.Write(CType(Top_2.Z * 10, Single))
        binWriter.Write(CType(Top_4.X * 10, Single))
        binWriter.Write(CType(Top_4.Y * 10, Single))
        binWriter.Write(CType(Top_4.Z * 10, Single))
        binWriter.Write(Imgindex)

        ' Closing the writer flushes the data and closes the file stream.
        binWriter.Close()
        fin_PGB()
        ' Restores the display mesh emptied at the start of this method.
        Init_boule()
        Dim myval As String = "The 3Dprinter.stl file has been created in your data directory."
        Dim myres As DialogResult
        Dim myMessBox As New MessageBox(myval, False, True, "info")
        myres = myMessBox.ShowDialog()
        If myres = Windows.Forms.DialogResult.Yes Then

        ElseIf myres = Windows.Forms.DialogResult.No Then

        End If

    End Sub


    ''' <summary>
    ''' Adds a grey box to tole, centred on the origin with the X_tole, Y_tole and Z_tole extents: a
    ''' 15 by 0.1 by 15 plate with the defaults.
    ''' </summary>
    Public Sub Init_tole()

        Dim Top_1 As Point3D
        Dim Top_2 As Point3D
        Dim Top_3 As Point3D
        Dim Top_4 As Point3D
        Dim Bot_1 As Point3D
        Dim Bot_2 As Point3D
        Dim Bot_3 As Point3D
        Dim Bot_4 As Point3D
        Dim myColor As New Color
        myColor = Color.FromArgb(255, 155, 155, 155)

        Dim X As Single = X_tole / 2
        Dim Y As Single = Y_tole / 2
        Dim Z As Single = Z_tole / 2

        ' Bot corners lie at -Y_tole/2 and Top corners at +Y_tole/2, numbered the same way round
        ' in X and Z.
        Bot_1 = New Point3D(-X_tole / 2, -Y_tole / 2, -Z_tole / 2)         ' Bot half
        Bot_2 = New Point3D(X_tole / 2, -Y_tole / 2, -Z_tole / 2)
        Bot_3 = New Point3D(X_tole / 2, -Y_tole / 2, Z_tole / 2)
        Bot_4 = New Point3D(-X_tole / 2, -Y_tole / 2, Z_tole / 2)
        Top_1 = New Point3D(-X_tole / 2, Y_tole / 2, -Z_tole / 2)         ' Top half
        Top_2 = New Point3D(X_tole / 2, Y_tole / 2, -Z_tole / 2)
        Top_3 = New Point3D(X_tole / 2, Y_tole / 2, Z_tole / 2)
        Top_4 = New Point3D(-X_tole / 2, Y_tole / 2, Z_tole / 2)

        ' Two triangles per face, six faces in order: +Z side, +X side, -Z side, -X side, top,
        ' bottom.
        tole.Children.Add(Dview.CreateTriangleModel(Bot_4, Bot_3, Top_3, myColor))
        tole.Children.Add(Dview.CreateTriangleModel(Bot_4, Top_3, Top_4, myColor))

        tole.Children.Add(Dview.CreateTriangleModel(Bot_3, Bot_2, Top_2, myColor))
        tole.Children.Add(Dview.CreateTriangleModel(Bot_3, Top_2, Top_3, myColor))

        tole.Children.Add(Dview.CreateTriangleModel(Bot_2, Bot_1, Top_1, myColor))
        tole.Children.Add(Dview.CreateTriangleModel(Bot_2, Top_1, Top_2, myColor))

        tole.Children.Add(Dview.CreateTriangleModel(Bot_1, Bot_4, Top_4, myColor))
        tole.Children.Add(Dview.CreateTriangleModel(Bot_1, Top_4, Top_1, myColor))

        tole.Children.Add(Dview.CreateTriangleModel(Top_4, Top_3, Top_2, myColor))
        tole.Children.Add(Dview.CreateTriangleModel(Top_4, Top_2, Top_1, myColor))

        tole.Children.Add(Dview.CreateTriangleModel(Bot_3, Bot_4, Bot_1, myColor))
        tole.Children.Add(Dview.CreateTriangleModel(Bot_3, Bot_1, Bot_2, myColor))

        ' Identity rotation on the plate; these fields are overwritten by Init_boule later in the
        ' same redraw.
        myRotateTransform3D = New RotateTransform3D()
        myAxisAngleRotation3d = New AxisAngleRotation3D()

        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        tole.Transform = myRotateTransform3D

    End Sub
    ''' <summary>
    ''' Creates a new camera and white directional light, positions them from the track bars,
    ''' attaches the camera to the current viewport and adds the light plus an ambient light to both
    ''' groups.
    ''' </summary>
    Private Sub init_camera_light()
        myPCamera = New PerspectiveCamera()

        myDirectionalLight = New DirectionalLight()
        myDirectionalLight.Color = Windows.Media.Colors.White
        ' Called before the camera joins the viewport; change_Position checks both objects for
        ' Nothing, so it works at any time.
        change_Position()
        myPCamera.FieldOfView = 80

        myViewport3D.Camera = myPCamera
        ' The same light objects go into both groups, so the plate and the surface are lit alike.
        tole.Children.Add(myDirectionalLight)
        boule.Children.Add(myDirectionalLight)

        Dim ambientLight As New AmbientLight(Windows.Media.Brushes.GhostWhite.Color)
        tole.Children.Add(ambientLight)
        boule.Children.Add(ambientLight)

    End Sub
    ''' <summary>
    ''' Places the camera on a sphere around the origin using azimuth TrB_Theta, elevation TrB_Alpha
    ''' and a radius from TrB_Zoom, and aims both camera and directional light at the origin.
    ''' </summary>
    Public Sub change_Position()
        Dim PCP As New Point3D
        Dim alpha As Single = TrB_Alpha.Value
        ' 90° is replaced by 89° so the view direction never lines up with the camera's default up
        ' direction (+Y), where the view would be undefined.
        If TrB_Alpha.Value = 90 Then
            alpha = 89
        End If

        ' Radius = Maximum + (55 - zoom) * 0.2; with Maximum 10: zoom 55 gives 10, zoom 100 gives
        ' 1, zoom 0 gives 21. Theta 0 and alpha 0 at zoom 55 put the camera at (10, 0, 0).
        PCP.X = (CDbl(NUD_SphereDiam.Maximum) + ((55 - TrB_Zoom.Value) * 20) / 100) * Math.Cos(alpha * rad) * Math.Cos(TrB_Theta.Value * rad)
        PCP.Y = (CDbl(NUD_SphereDiam.Maximum) + ((55 - TrB_Zoom.Value) * 20) / 100) * Math.Sin(alpha * rad)
        PCP.Z = (CDbl(NUD_SphereDiam.Maximum) + ((55 - TrB_Zoom.Value) * 20) / 100) * Math.Cos(alpha * rad) * Math.Sin(TrB_Theta.Value * rad)

        lbl_HROT.Text = Math.Round(TrB_Theta.Value, 0).ToString & "°"
        lbl_VROT.Text = Math.Round(TrB_Alpha.Value, 0).ToString & "°"
        lbl_ZOOM.Text = Math.Round(TrB_Zoom.Value, 0).ToString & "%"


        ' Before init_camera_light the camera and light do not exist, so only the labels update.
        If Not IsNothing(myPCamera) Then
            myPCamera.Position = PCP
            ' Looking along the negated position always aims at the origin, the centre of the mesh
            ' and plate.
            myPCamera.LookDirection = New Point3D(-PCP.X, -PCP.Y, -PCP.Z)
        End If

        If Not IsNothing(myDirectionalLight) Then
            myDirectionalLight.Direction = New Point3D(-PCP.X, -PCP.Y, -PCP.Z)
        End If

    End Sub
    ''' <summary>
    ''' Renders a visual at the host's current pixel size at 96 DPI.
    ''' </summary>
    Public Function ConvertToBitmapPF(uiElement As System.Windows.Media.Visual, resolution As Single) As System.Windows.Media.Imaging.RenderTargetBitmap

        Dim rtb = New System.Windows.Media.Imaging.RenderTargetBitmap(ElementHost1.Width, ElementHost1.Height, 96, 96, System.Windows.Media.PixelFormats.Default)
        'Render UI Element onto the Bitmap object:
        rtb.Render(uiElement)
        'Return the Bitmap with all its related data:
        Return rtb

    End Function
    ''' <summary>
    ''' Each track bar only moves the camera; the mesh is not rebuilt.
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
    ''' Wheel forward raises zoom by one step and backward lowers it, within the track bar limits; a
    ''' higher zoom shrinks the camera radius by 0.2.
    ''' </summary>
    Private Sub laboule_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        If e.Delta > 0 Then
            If TrB_Zoom.Value < TrB_Zoom.Maximum Then
                TrB_Zoom.Value += 1
                change_Position()
            End If
        Else
            If TrB_Zoom.Value > TrB_Zoom.Minimum Then
                TrB_Zoom.Value -= 1
                change_Position()
            End If
        End If
    End Sub

    Private Sub CB_drawmode_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Rebuilds the scene so new elevation and size settings take effect; the wait cursor shows
    ''' while it runs.
    ''' </summary>
    Private Sub btn_actu_res_Click(sender As Object, e As EventArgs) Handles btn_redraw.Click
        Me.Cursor = Cursors.WaitCursor
        Redraw()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Renders the current view, converts it to a System.Drawing bitmap through an in-memory PNG
    ''' and saves it where the user chooses.
    ''' </summary>
    Private Sub Btn_savepng_Click_1(sender As Object, e As EventArgs) Handles Btn_savepng.Click
        Me.Cursor = Cursors.WaitCursor
        Dim myRTB As System.Windows.Media.Imaging.RenderTargetBitmap = ConvertToBitmapPF(UserControl11, 96)
        Dim ms As New System.IO.MemoryStream()
        Dim encoder As New System.Windows.Media.Imaging.PngBitmapEncoder()
        encoder.Frames.Add(System.Windows.Media.Imaging.BitmapFrame.Create(myRTB))
        encoder.Save(ms)
        Dim myBMP As New System.Drawing.Bitmap(ms)
        Const diflt As String = "2D_Detector.png"

        Dim myFileName As String = diflt
        SaveFileDialog1.Filter = "PNG files (*.png)|*.png"
        ' Cancelling the dialog writes nothing and leaves lbl_info as it was.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            myFileName = SaveFileDialog1.FileName
            myBMP.Save(myFileName, System.Drawing.Imaging.ImageFormat.Png)

            lbl_info.Visible = True
        End If

        Me.Cursor = Cursors.Default

    End Sub


End Class
