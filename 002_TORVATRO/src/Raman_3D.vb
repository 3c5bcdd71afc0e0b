' Shows a Raman map as a textured 3D height surface in a WPF Viewport3D hosted inside a Windows
' Forms window, and exports it as a PNG snapshot, a video of camera moves, or a binary STL solid.
' Sequenceplot is the public entry point: it copies data from Lo_X_2D, then calls Initcontrol and
' Redraw, while Redraw reads the grid itself from the module-level currentmap_raman. Redraw
' replaces every model group, then calls init_tole, cylindre, Init_boule and init_camera_light in
' that order, and installs a fresh viewport in UserControl11. The camera sits on a sphere around
' the origin; its angles and radius come from the TrB_Theta, TrB_Alpha and TrB_Zoom track bars,
' and change_Position must run after any of them changes. The video and 3D-printer buttons reuse
' this path by setting track bars or the CB_3Dprinter check box before they capture or redraw.
Imports System.Math
Imports System.IO
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports TORVATRO.ModulepublicDeclarations
Imports Accord.Video.FFMPEG

Public Class Raman_3D

#Region "flee controller"
    ''' <summary>
    ''' Stores the offset from the form's top-left corner to the cursor, in screen coordinates, so
    ''' that a drag keeps the grab point under the cursor; for a form at (100,50) clicked at screen
    ''' (130,60), leX is 30 and leY is 10.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        leX = MousePosition.X - Location.X
        leY = MousePosition.Y - Location.Y
    End Sub

    ''' <summary>
    ''' Scratch location reused by each mouse move; leX and leY hold the grab offset recorded on
    ''' mouse down.
    ''' </summary>
    Private newpoint As New Point
    Private leX As Integer
    Private leY As Integer

    ''' <summary>
    ''' While the left button is held, moves the form so its corner stays at the cursor minus the
    ''' stored offset; continuing the example, a cursor at (200,90) places the form at (170,80).
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Location = newpoint
        End If
    End Sub

    ''' <summary>
    ''' Closes the window and then releases its resources.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Close()
        Dispose()
    End Sub
    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        WindowState = FormWindowState.Minimized
    End Sub
    Private newsize As New Size
    Private leW As Integer
    Private leH As Integer
#End Region

#Region " DIRECT X "


#Region "Declarations"
    ''' <summary>
    ''' Both rotation objects are rebuilt by Init_boule and by init_tole, each time with a zero
    ''' angle about the Z axis.
    ''' </summary>
    Private myRotateTransform3D As RotateTransform3D
    Private myAxisAngleRotation3d As AxisAngleRotation3D
    ''' <summary>
    ''' boule holds the map surface and its lights, and tole holds the thin gray plate under it;
    ''' Redraw replaces both with new groups on every call.
    ''' </summary>
    Private boule As New Model3DGroup
    Private tole As New Model3DGroup

    ''' <summary>
    ''' The map surface is one mesh model, and Init_boule fills its geometry and texture.
    ''' </summary>
    Private PlanSectionGeometryModel3D_sample As New GeometryModel3D
    Private PlanmeshGeometry3D_sample As New MeshGeometry3D
    ''' <summary>
    ''' Axis groups built by cylindre in Redraw; the p-prefixed groups are placed at the far end of
    ''' the plain ones.
    ''' </summary>
    Private axeX As New Model3DGroup
    Private axeY As New Model3DGroup
    Private axeZ As New Model3DGroup
    Private myModelVisual3D_axeX As New ModelVisual3D
    Private myModelVisual3D_axeY As New ModelVisual3D
    Private myModelVisual3D_axeZ As New ModelVisual3D

    Private paxeX As New Model3DGroup
    Private paxeY As New Model3DGroup
    Private paxeZ As New Model3DGroup
    Private myModelVisual3D_paxeX As New ModelVisual3D
    Private myModelVisual3D_paxeY As New ModelVisual3D
    Private myModelVisual3D_paxeZ As New ModelVisual3D

    Private myDirectionalLight As DirectionalLight
    ''' <summary>
    ''' Redraw replaces the viewport with a new instance on every call and then sets it as
    ''' UserControl11's content.
    ''' </summary>
    Private myViewport3D As New System.Windows.Controls.Viewport3D

    Private myPCamera As PerspectiveCamera

    Private myModelVisual3D As New ModelVisual3D
    Private myModelVisual3D_tole As New ModelVisual3D

    Private lacouleur As System.Windows.Media.Color
    ''' <summary>
    ''' Plate extents in scene units, set by Redraw from the map's aspect ratio; the longer
    ''' horizontal side is 15 and the thickness is 0.1.
    ''' </summary>
    Private X_tole As Single
    Private Y_tole As Single
    Private Z_tole As Single
    ''' <summary>
    ''' Sequenceplot stores contour levels starting at index 1, so index 0 is never written and at
    ''' most 12 levels fit.
    ''' </summary>
    Private PRM_XNIV(12) As Single
    Private PRM_nblevel As Integer
    Private Affiche_Stereo As Boolean
    Private nb_pix_X As Integer
    Private nb_pix_Y As Integer
    ''' <summary>
    ''' Intensity grid copied from Lo_X_2D by Sequenceplot, indexed as (column, row).
    ''' </summary>
    Private FPFP(,) As Single
    Private maxfp As Single
    Private minfp As Single
    Private Type_data As String


    ''' <summary>
    ''' Degrees-to-radians factor (pi/180); change_Position uses it to convert the track-bar angles.
    ''' </summary>
    Private rad As Single = CSng(0.017453292)
    Private RAC2 As Single = CSng(Sqrt(2))
    ''' <summary>
    ''' Longer and shorter map dimension in pixels, set by Redraw; Init_boule divides 15 by maxdim
    ''' to get the cell size.
    ''' </summary>
    Private maxdim As Single
    Private mindim As Single

    ''' <summary>
    ''' Brush that carries the map image; Init_boule builds it and applies it to both faces of the
    ''' surface.
    ''' </summary>
    Private ImgBsh0 As System.Windows.Media.ImageBrush
    Private PlanmeshGeometry3D_0 As New MeshGeometry3D
    Private PlanSectionGeometryModel3D_0 As New GeometryModel3D
#End Region


#Region "Controle de Sequence"
    ''' <summary>
    ''' Entry point for a new image: it returns without drawing unless Lo_X_2D and its current image
    ''' both exist; otherwise it copies the image's sizes, scale limits, intensities and levels into
    ''' fields, then sets up the controls and draws.
    ''' </summary>
    Public Sub Sequenceplot()

        If Lo_X_2D Is Nothing Then Exit Sub
        If Lo_X_2D.Le_Cliche_Courant Is Nothing Then Exit Sub

        Lbl_hkl.Text = "File name : " & Lo_X_2D.Le_Cliche_Courant.Nom_Fichier
        nb_pix_X = Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin
        nb_pix_Y = Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin
        maxfp = Lo_X_2D.maxscale
        minfp = Lo_X_2D.minscale
        ' The intensities arrive as one flat row-major array; for nb_pix_X = 4, pixel (p=1, q=2)
        ' is read from index 1 + 2*4 = 9.
        ReDim FPFP(nb_pix_X - 1, nb_pix_Y - 1)
        For q = 0 To nb_pix_Y - 1
            For p = 0 To nb_pix_X - 1
                FPFP(p, q) = Lo_X_2D.Le_Cliche_Courant.Intensite(p + q * nb_pix_X)
            Next
        Next

        ' Each level is stored one slot higher in PRM_XNIV than its index in Lo_X_2D.Levels.
        PRM_nblevel = Lo_X_2D.Nb_Niveaux
        For i = 0 To PRM_nblevel - 1
            PRM_XNIV(i + 1) = Lo_X_2D.Levels(i)
        Next i
        ' Initcontrol has to run before Redraw because it sets NUD_SphereDiam.Maximum, which
        ' change_Position uses as the base camera distance.
        Initcontrol()
        Redraw()
    End Sub

#End Region

#Region "Tracé "
    ''' <summary>
    ''' Rebuilds the whole scene from currentmap_raman. Every group, every visual and the viewport
    ''' are first replaced with new instances, because init_tole, Init_boule and init_camera_light
    ''' only ever add children; reusing the old objects would stack another copy of the triangles
    ''' and lights on each redraw.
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

        ' The grid size comes from currentmap_raman and overwrites the values Sequenceplot stored
        ' in these fields.
        nb_pix_X = currentmap_raman.lesdonneesdelamap.GetLength(0)
        nb_pix_Y = currentmap_raman.lesdonneesdelamap.GetLength(1)
        maxdim = Math.Max(nb_pix_X, nb_pix_Y)
        mindim = Math.Min(nb_pix_X, nb_pix_Y)


        ' The longer horizontal side of the plate is 15 units and the other side is scaled by the
        ' aspect ratio; a 200 by 50 map gives X_tole 15 and Z_tole 15*50/200 = 3.75. The map's
        ' second index runs along Z, and Y is the vertical axis.
        If nb_pix_X >= nb_pix_Y Then
            X_tole = 15.0!
            Y_tole = 0.1!
            Z_tole = 15.0! * CSng(mindim) / CSng(maxdim)
        Else
            X_tole = 15.0! * CSng(mindim) / CSng(maxdim)
            Y_tole = 0.1!
            Z_tole = 15.0!
        End If

        ' The plate is built only when its check box is set; otherwise tole still receives the
        ' lights but has no triangles.
        If CB_Show_Tole.Checked = True Then init_tole()

        ' The first three numbers passed to cylindre are the plate's lower corner. The fourth is
        ' X_tole*1.1 for X, X_tole*0.25 for Y and Z_tole*1.1 for Z. The paxe calls add that same
        ' amount to the matching corner coordinate, so their pieces sit at the far end of each
        ' axis line.
        axeX = cylindre("X", -X_tole / 2.0!, -Y_tole / 2.0!, -Z_tole / 2.0!, X_tole * 1.1, 0.1!, 0.1!, 15.0!, 255, System.Windows.Media.Colors.GreenYellow.R, System.Windows.Media.Colors.GreenYellow.G, System.Windows.Media.Colors.GreenYellow.B)
        axeY = cylindre("Y", -X_tole / 2.0!, -Y_tole / 2.0!, -Z_tole / 2.0!, X_tole * 0.25, 0.1!, 0.1!, 15.0!, 255, System.Windows.Media.Colors.DodgerBlue.R, System.Windows.Media.Colors.DodgerBlue.G, System.Windows.Media.Colors.DodgerBlue.B)
        axeZ = cylindre("Z", -X_tole / 2.0!, -Y_tole / 2.0!, -Z_tole / 2.0!, Z_tole * 1.1, 0.1!, 0.1!, 15.0!, 255, System.Windows.Media.Colors.Red.R, System.Windows.Media.Colors.Red.G, System.Windows.Media.Colors.Red.B)
        paxeX = cylindre("X", -X_tole / 2.0! + X_tole * 1.1, -Y_tole / 2.0!, -Z_tole / 2.0!, X_tole * 0.1, 0.25!, 0.0!, 15.0!, 255, System.Windows.Media.Colors.GreenYellow.R, System.Windows.Media.Colors.GreenYellow.G, System.Windows.Media.Colors.GreenYellow.B)
        paxeY = cylindre("Y", -X_tole / 2.0!, -Y_tole / 2.0! + X_tole * 0.25, -Z_tole / 2.0!, X_tole * 0.1, 0.25!, 0.0!, 15.0!, 255, System.Windows.Media.Colors.DodgerBlue.R, System.Windows.Media.Colors.DodgerBlue.G, System.Windows.Media.Colors.DodgerBlue.B)
        paxeZ = cylindre("Z", -X_tole / 2.0!, -Y_tole / 2.0!, -Z_tole / 2.0! + Z_tole * 1.1, X_tole * 0.1, 0.25!, 0.0!, 15.0!, 255, System.Windows.Media.Colors.Red.R, System.Windows.Media.Colors.Red.G, System.Windows.Media.Colors.Red.B)

        ' Init_boule fills the surface mesh and texture, and writes the STL file when CB_3Dprinter
        ' is checked. init_camera_light must follow it, because it adds the lights to the new
        ' boule and tole and points the camera.
        Init_boule()
        init_camera_light()

        ' Removing before adding keeps the surface model in boule exactly once, even if it is
        ' already present.
        boule.Children.Remove(PlanSectionGeometryModel3D_sample)
        boule.Children.Add(PlanSectionGeometryModel3D_sample)

        myModelVisual3D_tole.Content = Nothing
        myModelVisual3D_axeX.Content = Nothing
        myModelVisual3D_axeZ.Content = Nothing

        myModelVisual3D_paxeX.Content = Nothing
        myModelVisual3D_paxeZ.Content = Nothing

        myModelVisual3D.Content = Nothing

        myModelVisual3D.Content = boule
        ' Only the plate and the X and Z axis groups are attached, and only when the axis check
        ' box is set; the surface is always shown.
        If CB_Shox_Axis.Checked Then
            myModelVisual3D_tole.Content = tole
            myModelVisual3D_axeX.Content = axeX
            myModelVisual3D_axeZ.Content = axeZ
            myModelVisual3D_paxeX.Content = paxeX
            myModelVisual3D_paxeZ.Content = paxeZ
        End If


        ' The viewport is new, so clearing it only guards against leftover children.
        myViewport3D.Children.Clear()

        myViewport3D.Children.Add(myModelVisual3D)
        If CB_Shox_Axis.Checked Then
            myViewport3D.Children.Add(myModelVisual3D_tole)
            myViewport3D.Children.Add(myModelVisual3D_axeX)
            myViewport3D.Children.Add(myModelVisual3D_axeZ)
            myViewport3D.Children.Add(myModelVisual3D_paxeX)
            myViewport3D.Children.Add(myModelVisual3D_paxeZ)
        End If


        ' The second call sets the scaling mode that stays in effect, HighQuality.
        System.Windows.Media.RenderOptions.SetBitmapScalingMode(myViewport3D, System.Windows.Media.BitmapScalingMode.NearestNeighbor)
        UserControl11.Content = myViewport3D

        System.Windows.Media.RenderOptions.SetBitmapScalingMode(myViewport3D, System.Windows.Media.BitmapScalingMode.HighQuality)

    End Sub

    ''' <summary>
    ''' Loads an image file from mypath and, if every step succeeds, puts a diffuse image material
    ''' on both faces of PlanSectionGeometryModel3D_0. Any exception, such as a missing file, leaves
    ''' the materials as they were.
    ''' </summary>
    Private Sub Fais_les_faces()
        Try
            Dim imga As System.Drawing.Bitmap
            Dim imgs As System.Windows.Media.ImageSource
            imgs = Nothing
            imga = System.Drawing.Image.FromFile(mypath & "\labouleimage.png")
            imga.Dispose()
            ImgBsh0 = New System.Windows.Media.ImageBrush(imgs)
            System.Windows.Media.RenderOptions.SetBitmapScalingMode(ImgBsh0, System.Windows.Media.BitmapScalingMode.NearestNeighbor)
            ImgBsh0.Stretch = System.Windows.Media.Stretch.Fill
            ImgBsh0.TileMode = TileMode.None
            Dim myDiffuseMaterial As New DiffuseMaterial(ImgBsh0)
            PlanSectionGeometryModel3D_0.Material = myDiffuseMaterial
            PlanSectionGeometryModel3D_0.BackMaterial = myDiffuseMaterial
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Clears the rotations in the transform group of the model held by UserControl11, so that
    ''' model returns to its untransformed pose; nothing happens when the model has no content.
    ''' </summary>
    Public Sub Change_la_boule()
        Dim obj As ModelVisual3D
        obj = UserControl11.Content
        If Not obj.Content Is Nothing Then
            Dim t3g = TryCast(obj.Content.Transform, Transform3DGroup)
            t3g.Children.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Checks CB_3Dprinter for the duration of one Redraw only, so Init_boule writes 3Dprinter.stl
    ''' on this pass and later redraws skip it.
    ''' </summary>
    Private Sub Btn_3D_printer_Click(sender As Object, e As EventArgs) Handles btn_3D_printer.Click
        Me.Cursor = Cursors.WaitCursor
        CB_3Dprinter.Checked = True
        Redraw()
        CB_3Dprinter.Checked = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Renders an animation of camera moves to an MP4 file in DirName_TORVATRO. For each frame it
    ''' sets the three track bars from the chosen curves, moves the camera, captures the hosted WPF
    ''' control and hands the image to the Accord VideoFileWriter.
    ''' </summary>
    Private Sub btn_video_maker_Click(sender As Object, e As EventArgs) Handles btn_video_maker.Click

        ' The host is enlarged by a factor of NUD_VIDEO_QUALITY/2 so that frames are captured at a
        ' higher resolution; a quality of 4 doubles both sides, and the Finally block divides the
        ' size back.
        ElementHost1.Width = ElementHost1.Width * NUD_VIDEO_QUALITY.Value / 2
        ElementHost1.Height = ElementHost1.Height * NUD_VIDEO_QUALITY.Value / 2

        Dim w = ElementHost1.Width
        Dim h = ElementHost1.Height
        ' An odd size is raised to the next even number, so 801 becomes 802, because the encoders
        ' used here work with even frame dimensions.
        If w Mod 2 > 0 Then w += 1
        If h Mod 2 > 0 Then h += 1

        Dim vidfilewriter As New VideoFileWriter
        Dim namevideo As String = ""
        ' Both choices write the same file name; only the codec differs.
        Select Case CB_VIDEO_CODEC.SelectedItem
            Case "MPEG4"
                namevideo = "TORVATRO_RAMAN_VIDEO.mp4"
                vidfilewriter.Open(DirName_TORVATRO & "\" & namevideo, w, h, NUD_video_FPS.Value, VideoCodec.MPEG4)

            Case "H264"
                namevideo = "TORVATRO_RAMAN_VIDEO.mp4"
                vidfilewriter.Open(DirName_TORVATRO & "\" & namevideo, w, h, NUD_video_FPS.Value, VideoCodec.H264)

        End Select

        Dim start_H_rot As Single = NUD_video_ROT_H_START.Value
        Dim start_V_rot As Single = NUD_video_ROT_V_START.Value
        Dim start_zoom As Single = NUD_video_ZOOM_START.Value

        Dim stop_H_rot As Single = NUD_video_ROT_H_END.Value
        Dim stop_V_rot As Single = NUD_video_ROT_V_END.Value
        Dim stop_zoom As Single = NUD_video_ZOOM_END.Value

        ' Each delta is end minus start. The Linear and Triangle curves scale the delta by the
        ' frame fraction, while Sinus and Half Sinus combine the start and end values directly.
        Dim Delta_H_rot As Single = NUD_video_ROT_H_END.Value - NUD_video_ROT_H_START.Value
        Dim Delta_V_rot As Single = NUD_video_ROT_V_END.Value - NUD_video_ROT_V_START.Value
        Dim Delta_zoom As Single = NUD_video_ZOOM_END.Value - NUD_video_ZOOM_START.Value

        ' k/(nbfraimes-1) runs from 0 on the first frame to 1 on the last.
        Dim nbfraimes As Single = NUD_video_NBFRAMES.Value

        debut_PGB("Making Video", 0, 0)

        ' The Finally block ends the progress bar, closes the writer and restores the host size
        ' even if a frame fails; the success message after it is shown only when no exception
        ' escapes.
        Try
        For k = 0 To nbfraimes - 1

            active_PGB(k, nbfraimes - 1, 0, 0)

            Select Case CB_VIDEO_HROT_EVOL.SelectedItem
                Case "Linear"
                    ' Linear moves straight from the start value to the end value, clamped to
                    ' 0..360.
                    TrB_Theta.Value = Math.Min(Math.Max(start_H_rot + Delta_H_rot * k / (nbfraimes - 1), 0), 360)

                ' Triangle reaches the end value at mid-sequence and returns to the start value on
                ' the last frame. With 11 frames, k=5 gives start + delta*10/10 = end, and k=10
                ' gives start - 2*delta + 2*delta = start.
                Case "Triangle"
                    If k < nbfraimes / 2 Then
                        TrB_Theta.Value = Math.Min(Math.Max(start_H_rot + Delta_H_rot * k / (nbfraimes - 1) * 2, 0), 360)
                    Else
                        TrB_Theta.Value = Math.Min(Math.Max(start_H_rot - Delta_H_rot * k / (nbfraimes - 1) * 2 + Delta_H_rot * 2, 0), 360)
                    End If

                ' Sinus is start + sin(angle)*(end-start) over one full period: start, then end at
                ' one quarter, start at one half, start minus the delta at three quarters, and
                ' start again at the last frame.
                Case "Sinus"
                    Dim anglerad As Single = k / (nbfraimes - 1) * 2 * PI
                    Dim Alor As Single = start_H_rot + Sin(anglerad) * stop_H_rot - Sin(anglerad) * start_H_rot
                    ' Horizontal angles outside 0..360 wrap instead of being clamped: -30 becomes
                    ' (360-30) Mod 360 = 330, and 400 becomes 760 Mod 360 = 40.
                    If Alor >= 0 And Alor <= 360 Then
                        TrB_Theta.Value = Alor
                    Else
                        TrB_Theta.Value = (360 + Alor) Mod 360
                    End If

                ' Half Sinus uses half the angle, so the sine goes from 0 up to 1 and back: the
                ' value is at start on both ends and at end at mid-sequence.
                Case "Half Sinus"
                    Dim anglerad As Single = k / (nbfraimes - 1) * 2 * PI
                    TrB_Theta.Value = Math.Min(Math.Max(start_H_rot + Sin(anglerad / 2) * stop_H_rot - Sin(anglerad / 2) * start_H_rot, 0), 360)
            End Select

            Select Case CB_VIDEO_VROT_EVOL.SelectedItem
                Case "Linear"
                    TrB_Alpha.Value = Math.Min(Math.Max(start_V_rot + Delta_V_rot * k / (nbfraimes - 1), 0), 360)

                Case "Triangle"
                    If k < nbfraimes / 2 Then
                        TrB_Alpha.Value = Math.Min(Math.Max(start_V_rot + Delta_V_rot * k / (nbfraimes - 1) * 2, 0), 360)
                    Else
                        TrB_Alpha.Value = Math.Min(Math.Max(start_V_rot - Delta_V_rot * k / (nbfraimes - 1) * 2 + Delta_V_rot * 2, 0), 360)
                    End If
                Case "Sinus"
                    Dim anglerad As Single = k / (nbfraimes - 1) * 2 * PI
                    Dim Aver As Single = start_V_rot + Sin(anglerad) * stop_V_rot - Sin(anglerad) * start_V_rot
                    ' The vertical Sinus curve clamps to the track bar's own Minimum and Maximum
                    ' rather than to 0..360.
                    TrB_Alpha.Value = Math.Min(Math.Max(Aver, TrB_Alpha.Minimum), TrB_Alpha.Maximum)
                Case "Half Sinus"
                    Dim anglerad As Single = k / (nbfraimes - 1) * 2 * PI
                    TrB_Alpha.Value = Math.Min(Math.Max(start_V_rot + Sin(anglerad / 2) * stop_V_rot - Sin(anglerad / 2) * start_V_rot, 0), 360)
            End Select

            Select Case CB_VIDEO_ZOOM_EVOL.SelectedItem
                Case "Linear"
                    ' In every curve, zoom values are clamped to 0..100.
                    TrB_Zoom.Value = Math.Min(Math.Max(start_zoom + Delta_zoom * k / (nbfraimes - 1), 0), 100)

                Case "Triangle"
                    If k < nbfraimes / 2 Then
                        TrB_Zoom.Value = Math.Min(Math.Max(start_zoom + Delta_zoom * k / (nbfraimes - 1) * 2, 0), 100)
                    Else
                        TrB_Zoom.Value = Math.Min(Math.Max(start_zoom - Delta_zoom * k / (nbfraimes - 1) * 2 + Delta_zoom * 2, 0), 100)
                    End If

                Case "Sinus"
                    Dim anglerad As Single = k / (nbfraimes - 1) * 2 * PI
                    TrB_Zoom.Value = Math.Min(Math.Max(start_zoom + Sin(anglerad) * stop_zoom - Sin(anglerad) * start_zoom, 0), 100)
                Case "Half Sinus"
                    Dim anglerad As Single = k / (nbfraimes - 1) * 2 * PI
                    TrB_Zoom.Value = Math.Min(Math.Max(start_zoom + Sin(anglerad / 2) * stop_zoom - Sin(anglerad / 2) * start_zoom, 0), 100)
            End Select

            ' Applies the new track-bar values to the camera and the light.
            Call change_Position()

            ' Lets pending window messages run so that the host shows the camera change before the
            ' control is captured.
            Application.DoEvents()
            ' The capture uses the even-adjusted size at 96 dpi.
            Dim bm = New System.Windows.Media.Imaging.RenderTargetBitmap(w, h, 96, 96, PixelFormats.Default)
            bm.Render(UserControl11)

            ' Lets save the bitmapImage into a MemoryStream.
            Dim stream = New MemoryStream()
            ' Create a PngBitmapEncoder and add a frame from bitmap to it.
            Dim encoder = New System.Windows.Media.Imaging.PngBitmapEncoder()
            encoder.Frames.Add(System.Windows.Media.Imaging.BitmapFrame.Create(CType(bm, System.Windows.Media.Imaging.BitmapSource)))
            ' Save the image to the stream
            encoder.Save(stream)

            ' Now lets create a bitmap from the stream and for that we can use the Bitmap constructor
            ' that takes a stream as its parameter.
            Dim ImageSource As New System.Drawing.Bitmap(stream)
            ' The frame passes through a PNG in memory because VideoFileWriter takes a
            ' System.Drawing.Bitmap, while the capture is a WPF bitmap.
            vidfilewriter.WriteVideoFrame(ImageSource)
            ' Each frame's bitmap and stream are released before the next capture.
            ImageSource.Dispose()
            stream.Dispose()
        Next
        Finally

        fin_PGB()
        vidfilewriter.Close()


        ' Reverses the enlargement from the start: the size is divided by the quality and
        ' multiplied by 2.
        ElementHost1.Width = ElementHost1.Width / NUD_VIDEO_QUALITY.Value * 2
        ElementHost1.Height = ElementHost1.Height / NUD_VIDEO_QUALITY.Value * 2
        End Try

        Dim uyyt = "The file " & namevideo & vbCrLf & " has been created in your working directory: " & vbCrLf & DirName_TORVATRO
        Dim reponse As System.Windows.Forms.DialogResult = New MessageBox(uyyt, False, False, "succes").ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds the textured height surface from currentmap_raman and attaches a new zero rotation to
    ''' boule; when CB_3Dprinter is checked, it also writes a closed solid of the map to
    ''' 3Dprinter.stl. Redraw must set nb_pix_X, nb_pix_Y, maxdim, X_tole and Z_tole before this
    ''' runs.
    ''' </summary>
    Public Sub Init_boule()

        Dim pa, pb, pc, pd, p1, p2 As Media3D.Point3D
        Dim fa, fb, fc, fd As Single
        Dim px, pz1, pz2, py As Single
        Dim echellerouge As Single

        Dim elevation As Integer = NUD_elevation.Value

        Dim echelle As Single
        ' echelle sizes a cell so that the longer side spans 15 units. echellerouge makes a value
        ' equal to leMax rise by NUD_elevation units; with elevation 5 and leMax 200, a value of
        ' 100 is drawn 2.5 units high. When leMax is zero, raw values are kept, which avoids a
        ' division by zero.
        If currentmap_raman.leMax = 0 Then
            echelle = 15.0! / maxdim
            echellerouge = 1.0
        Else
            echelle = 15.0! / maxdim
            echellerouge = elevation / CSng(currentmap_raman.leMax)
        End If

        ' Emptying the mesh first keeps points from earlier draws out of the new surface.
        PlanmeshGeometry3D_sample.TextureCoordinates.Clear()
        PlanmeshGeometry3D_sample.TriangleIndices.Clear()
        PlanmeshGeometry3D_sample.Positions.Clear()
        PlanSectionGeometryModel3D_sample.Geometry = Nothing

        ' par1 starts at -4 so that the first increment makes the first cell use vertex indices 0
        ' to 3.
        Dim par1 As Long = -4
        debut_PGB("3D plotting in progress", 0, 0)
        ' Each cell between pixel centers (i,j) and (i+1,j+1) gets four vertices of its own, so an
        ' nx by ny map yields (nx-1)*(ny-1) cells. With nx=100 and X_tole=15, echelle is 0.15, the
        ' first px is 0.5*0.15-7.5 = -7.425 and the last pz1 is 99.5*0.15-7.5 = 7.425, which
        ' centers the surface.
        For i = 0 To nb_pix_X - 2
            px = (i + 0.5) * echelle - X_tole / 2
            pz1 = (i + 1 + 0.5) * echelle - X_tole / 2
            If i Mod 20 = 0 Then active_PGB(i, nb_pix_X - 2, 0, 0)
            For j = 0 To nb_pix_Y - 2
                par1 += 4
                py = (j + 0.5) * echelle - Z_tole / 2
                pz2 = (j + 1 + 0.5) * echelle - Z_tole / 2
                ' Heights are capped at NUD_crop percent of leMaxABS; with leMaxABS 1000 and a
                ' crop of 80, values above 800 are drawn at 800. Only the top is capped.
                Dim laval As Single = currentmap_raman.leMaxABS * NUD_crop.Value / 100
                fa = Math.Min(currentmap_raman.lesdonneesdelamap(i, j + 1), laval) * echellerouge
                fb = Math.Min(currentmap_raman.lesdonneesdelamap(i, j), laval) * echellerouge
                fc = Math.Min(currentmap_raman.lesdonneesdelamap(i + 1, j), laval) * echellerouge
                fd = Math.Min(currentmap_raman.lesdonneesdelamap(i + 1, j + 1), laval) * echellerouge

                'point 1
                pa = New Media3D.Point3D(CDbl(px), CDbl(fa), CDbl(pz2))
                'point 2
                pb = New Media3D.Point3D(CDbl(px), CDbl(fb), CDbl(py))
                'point 3
                pc = New Media3D.Point3D(CDbl(pz1), CDbl(fc), CDbl(py))
                'point 4
                pd = New Media3D.Point3D(CDbl(pz1), CDbl(fd), CDbl(pz2))

                ' Two triangles per cell, (a,b,c) and (a,c,d), split the quad along its a-c
                ' diagonal.
                PlanmeshGeometry3D_sample.TriangleIndices.Add(0 + par1)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(1 + par1)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(2 + par1)

                PlanmeshGeometry3D_sample.TriangleIndices.Add(0 + par1)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(2 + par1)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(3 + par1)

                PlanmeshGeometry3D_sample.Positions.Add(pa)
                PlanmeshGeometry3D_sample.Positions.Add(pb)
                PlanmeshGeometry3D_sample.Positions.Add(pc)

                PlanmeshGeometry3D_sample.Positions.Add(pd)

                ' The texture coordinates reuse each vertex's horizontal scene coordinates rather
                ' than values from 0 to 1.
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New System.Windows.Point(px, pz2))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New System.Windows.Point(px, py))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New System.Windows.Point(pz1, py))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New System.Windows.Point(pz1, pz2))
            Next j
        Next i

        ' The geometry is reattached only after all points are in place.
        PlanSectionGeometryModel3D_sample.Geometry = PlanmeshGeometry3D_sample


        ' The texture is the map image from Raman_Form.savemap3D, saved as a PNG and read back.
        ' The Using block copies it into bitmap2 and disposes the file image, so the file is not
        ' held open. If any step with the first temporary file throws, the same steps run again
        ' with a second file name.
        Dim bitmap2 As System.Drawing.Bitmap
        Try
            Dim monimage3D = Raman_Form.savemap3D(currentmap_raman, False)
            monimage3D.Save(mypath & "\tempimage", System.Drawing.Imaging.ImageFormat.Png)
            Using fileimage = System.Drawing.Image.FromFile(mypath & "\tempimage")
                bitmap2 = New System.Drawing.Bitmap(fileimage)
            End Using
        Catch ex As Exception
            Dim monimage3D = Raman_Form.savemap3D(currentmap_raman, False)
            monimage3D.Save(mypath & "\tempimage1", System.Drawing.Imaging.ImageFormat.Png)
            Using fileimage = System.Drawing.Image.FromFile(mypath & "\tempimage1")
                bitmap2 = New System.Drawing.Bitmap(fileimage)
            End Using
        End Try
        ' GetHbitmap creates a GDI bitmap handle; its pixels are copied into a WPF BitmapSource,
        ' and the handle is then freed with DeleteObject.
        Dim hBmp As IntPtr = bitmap2.GetHbitmap
        Dim bitmapSource = System.Windows.Interop.Imaging.CreateBitmapSourceFromHBitmap(hBmp, IntPtr.Zero, System.Windows.Int32Rect.Empty, System.Windows.Media.Imaging.BitmapSizeOptions.FromEmptyOptions())
        DeleteObject(hBmp)
        bitmap2.Dispose()
        ImgBsh0 = New System.Windows.Media.ImageBrush(bitmapSource)

        ' Nearest-neighbor scaling keeps the map pixels sharp, and Fill stretches a single image
        ' over the texture area without tiling.
        System.Windows.Media.RenderOptions.SetBitmapScalingMode(ImgBsh0, System.Windows.Media.BitmapScalingMode.NearestNeighbor)
        ImgBsh0.Stretch = System.Windows.Media.Stretch.Fill
        ImgBsh0.TileMode = TileMode.None

        Dim myDiffuseMaterial1 As New DiffuseMaterial(ImgBsh0)

        'affecte la texture
        PlanSectionGeometryModel3D_sample.BackMaterial = myDiffuseMaterial1
        PlanSectionGeometryModel3D_sample.Material = myDiffuseMaterial1

        fin_PGB()

        ' STL export. A binary STL holds an 80-byte header and a 32-bit triangle count, then for
        ' each triangle a normal and three vertices as 32-bit floats plus a 16-bit attribute,
        ' which makes 50 bytes per triangle.
        If CB_3Dprinter.Checked Then
            ' BinaryWriter.Write(String) adds a one-byte length prefix to this 79-character
            ' string, so the header takes exactly 80 bytes.
            Dim kdjsq = "1234567890123456789012345678901234567890123456789012345678901234567890123456789"
            Dim attributebytecount As UInt16 = 0
            Dim normal3D As Media3D.Vector3D
            Dim fchndelc = New FileInfo(DirName_TORVATRO & "\3Dprinter.stl")
            ' Deleting first matters because FileMode.OpenOrCreate does not truncate; a longer
            ' earlier file would otherwise leave stale triangles after the new data.
            fchndelc.Delete()
            ' Triangle count: two per cell on top, two per edge segment on each of the four walls,
            ' and two for the base. A 3 by 4 map gives 2*3*2 + 2*4 + 3*4 + 2 = 34. NT is an
            ' Integer, so it is written as the 4-byte count.
            Dim NT = (nb_pix_X - 1) * (nb_pix_Y - 1) * 2 + (nb_pix_X - 1) * 4 + (nb_pix_Y - 1) * 4 + 2
            Dim FST1 As New FileStream(DirName_TORVATRO & "\3Dprinter.stl", FileMode.OpenOrCreate, FileAccess.Write)
            Dim Objwriter As New BinaryWriter(FST1)
            Objwriter.Write(kdjsq)
            Objwriter.Write(NT)

            debut_PGB("Bulding STL 3D file in progress", 0, 0)
            'Ecriture des triangles correspondants à la carte
            Dim valeur As Single
            Dim k1%, k2%, k3%
            ' Every exported coordinate is multiplied by 10.
            Dim DeltaMinAbsolume As Single = 10

            ' If the map has negative values, all heights are lifted by the absolute minimum so
            ' that the lowest point sits at height 0, the plane of the base; otherwise there is no
            ' offset. Unlike the display, the heights here are not capped by NUD_crop.
            Dim Minzmap3Dprinter As Single = Minifromarray(currentmap_raman.lesdonneesdelamap)
            If Minzmap3Dprinter < 0 Then Minzmap3Dprinter = Abs(Minzmap3Dprinter) Else Minzmap3Dprinter = 0

            ' With MODE_2D left False, every branch that adds colored triangles to boule is
            ' skipped, and the facets go only to the file.
            Dim MODE_2D As Boolean = False
            For i = 0 To nb_pix_X - 2
                ' Positions are centered on the map itself rather than on X_tole and Z_tole, as
                ' ((i - nx/2) + 0.5) * echelle; for nx=100 and echelle 0.15 this gives -7.425 at
                ' i=0.
                px = ((i - nb_pix_X / 2.0) + 0.5) * echelle
                pz1 = ((i - nb_pix_X / 2.0 + 1) + 0.5) * echelle
                If i Mod 20 = 0 Then active_PGB(i, nb_pix_X - 2, 0, 0)
                For j = 0 To nb_pix_Y - 2
                    py = ((j - nb_pix_Y / 2.0) + 0.5) * echelle
                    pz2 = ((j - nb_pix_Y / 2.0 + 1) + 0.5) * echelle

                    fa = (Minzmap3Dprinter + currentmap_raman.lesdonneesdelamap(i, j + 1)) * echellerouge
                    fb = (Minzmap3Dprinter + currentmap_raman.lesdonneesdelamap(i, j)) * echellerouge
                    fc = (Minzmap3Dprinter + currentmap_raman.lesdonneesdelamap(i + 1, j)) * echellerouge
                    fd = (Minzmap3Dprinter + currentmap_raman.lesdonneesdelamap(i + 1, j + 1)) * echellerouge
                    If MODE_2D = True Then
                        ' Déterminer la couleur
                        valeur = currentmap_raman.lesdonneesdelamap(i, j)
                        k1 = jetcolorbar(currentmap_raman.leMin, currentmap_raman.leMax, valeur).R
                        k2 = jetcolorbar(currentmap_raman.leMin, currentmap_raman.leMax, valeur).G
                        k3 = jetcolorbar(currentmap_raman.leMin, currentmap_raman.leMax, valeur).B
                        lacouleur = System.Windows.Media.Color.FromArgb(CByte(255), CByte(k1), CByte(k2), CByte(k3))
                    End If
                    'Ecriture des triangles correspondants à la carte
                    'triangle hg-bd-bg
                    pa = New Media3D.Point3D(CDbl(px), CDbl(fa), CDbl(pz2))
                    pb = New Media3D.Point3D(CDbl(px), CDbl(fb), CDbl(py))
                    pc = New Media3D.Point3D(CDbl(pz1), CDbl(fc), CDbl(py))
                    pd = New Media3D.Point3D(CDbl(pz1), CDbl(fd), CDbl(pz2))
                    'passage des axes pour le 3Dprinter
                    pa = New Media3D.Point3D(CDbl(px), CDbl(pz2), CDbl(fa))
                    pb = New Media3D.Point3D(CDbl(px), CDbl(py), CDbl(fb))
                    pc = New Media3D.Point3D(CDbl(pz1), CDbl(py), CDbl(fc))
                    pd = New Media3D.Point3D(CDbl(pz1), CDbl(pz2), CDbl(fd))


                    If MODE_2D = True Then
                        boule.Children.Add(Dview.CreateTriangleModel(pa, pb, pd, lacouleur)) 'triangle hg_bg_bd
                    End If

                    ' Each facet writes its normal, then its three vertices scaled by
                    ' DeltaMinAbsolume, then the zero attribute; the same 50-byte pattern repeats
                    ' for every facet below.
                    normal3D = Dview.CalculateNormal(pa, pb, pd)
                    Objwriter.Write(CType(normal3D.X, Single))
                    Objwriter.Write(CType(normal3D.Y, Single))
                    Objwriter.Write(CType(normal3D.Z, Single))
                    Objwriter.Write(CType(pa.X * DeltaMinAbsolume, Single))
                    Objwriter.Write(CType(pa.Y * DeltaMinAbsolume, Single))
                    Objwriter.Write(CType(pa.Z * DeltaMinAbsolume, Single))
                    Objwriter.Write(CType(pb.X * DeltaMinAbsolume, Single))
                    Objwriter.Write(CType(pb.Y * DeltaMinAbsolume, Single))
                    Objwriter.Write(CType(pb.Z * DeltaMinAbsolume, Single))
                    Objwriter.Write(CType(pd.X * DeltaMinAbsolume, Single))
                    Objwriter.Write(CType(pd.Y * DeltaMinAbsolume, Single))
                    Objwriter.Write(CType(pd.Z * DeltaMinAbsolume, Single))
                    Objwriter.Write(attributebytecount)

                    If MODE_2D = True Then
                        boule.Children.Add(Dview.CreateTriangleModel(pd, pb, pc, lacouleur)) 'triangle bd_bg_bc
                    End If
                    ' The second top triangle (pd,pb,pc) completes the quad along its b-d
                    ' diagonal, unlike the display mesh, which splits along a-c.
                    normal3D = Dview.CalculateNormal(pd, pb, pc)
                    Objwriter.Write(CType(normal3D.X, Single))
                    Objwriter.Write(CType(normal3D.Y, Single))
                    Objwriter.Write(CType(normal3D.Z, Single))
                    Objwriter.Write(CType(pd.X * DeltaMinAbsolume, Single))
                    Objwriter.Write(CType(pd.Y * DeltaMinAbsolume, Single))
                    Objwriter.Write(CType(pd.Z * DeltaMinAbsolume, Single))
                    Objwriter.Write(CType(pb.X * DeltaMinAbsolume, Single))
                    Objwriter.Write(CType(pb.Y * DeltaMinAbsolume, Single))
                    Objwriter.Write(CType(pb.Z * DeltaMinAbsolume, Single))
                    Objwriter.Write(CType(pc.X * DeltaMinAbsolume, Single))
                    Objwriter.Write(CType(pc.Y * DeltaMinAbsolume, Single))
                    Objwriter.Write(CType(pc.Z * DeltaMinAbsolume, Single))

                    Objwriter.Write(attributebytecount)
                    ' For the first row of cells, two triangles close the wall under edge pb-pc
                    ' down to height 0; p1 and p2 are pb and pc dropped to zero.
                    If j = 0 Then
                        lacouleur = System.Windows.Media.Color.FromArgb(CByte(255), CByte(255), CByte(0), CByte(0))
                        p1 = New Media3D.Point3D(CDbl(px), CDbl(0.0), CDbl(py))
                        'passage des axes pour le 3Dprinter
                        p1 = New Media3D.Point3D(CDbl(px), CDbl(py), CDbl(0.0))
                        If MODE_2D = True Then
                            boule.Children.Add(Dview.CreateTriangleModel(pb, p1, pc, lacouleur))
                        End If

                        normal3D = Dview.CalculateNormal(pb, p1, pc)
                        Objwriter.Write(CType(normal3D.X, Single))
                        Objwriter.Write(CType(normal3D.Y, Single))
                        Objwriter.Write(CType(normal3D.Z, Single))
                        Objwriter.Write(CType(pb.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pb.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pb.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pc.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pc.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pc.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(attributebytecount)

                        p2 = New Media3D.Point3D(CDbl(pz1), CDbl(0.0), CDbl(py))
                        'passage des axes pour le 3Dprinter
                        p2 = New Media3D.Point3D(CDbl(pz1), CDbl(py), CDbl(0.0))
                        lacouleur = System.Windows.Media.Color.FromArgb(CByte(255), CByte(128), CByte(0), CByte(0))
                        If MODE_2D = True Then
                            boule.Children.Add(Dview.CreateTriangleModel(p1, p2, pc, lacouleur))
                        End If
                        normal3D = Dview.CalculateNormal(p1, p2, pc)
                        Objwriter.Write(CType(normal3D.X, Single))
                        Objwriter.Write(CType(normal3D.Y, Single))
                        Objwriter.Write(CType(normal3D.Z, Single))
                        Objwriter.Write(CType(p1.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p2.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p2.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p2.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pc.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pc.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pc.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(attributebytecount)

                    End If
                    ' For the last row, the same pair of triangles closes the wall under edge
                    ' pa-pd.
                    If j = nb_pix_Y - 2 Then
                        p1 = New Media3D.Point3D(CDbl(px), CDbl(0.0), CDbl(pz2))
                        'passage des axes pour le 3Dprinter
                        p1 = New Media3D.Point3D(CDbl(px), CDbl(pz2), CDbl(0.0))
                        lacouleur = System.Windows.Media.Color.FromArgb(CByte(255), CByte(0), CByte(255), CByte(0))
                        If MODE_2D = True Then
                            boule.Children.Add(Dview.CreateTriangleModel(pa, p1, pd, lacouleur))
                        End If

                        normal3D = Dview.CalculateNormal(pd, p1, pa)
                        Objwriter.Write(CType(normal3D.X, Single))
                        Objwriter.Write(CType(normal3D.Y, Single))
                        Objwriter.Write(CType(normal3D.Z, Single))
                        Objwriter.Write(CType(pd.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pd.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pd.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pa.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pa.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pa.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(attributebytecount)

                        p2 = New Media3D.Point3D(CDbl(pz1), CDbl(0.0), CDbl(pz2))
                        'passage des axes pour le 3Dprinter
                        p2 = New Media3D.Point3D(CDbl(pz1), CDbl(pz2), CDbl(0.0))
                        lacouleur = System.Windows.Media.Color.FromArgb(CByte(255), CByte(0), CByte(128), CByte(0))
                        If MODE_2D = True Then
                            boule.Children.Add(Dview.CreateTriangleModel(p1, p2, pd, lacouleur))
                        End If

                        normal3D = Dview.CalculateNormal(pd, p2, p1)
                        Objwriter.Write(CType(normal3D.X, Single))
                        Objwriter.Write(CType(normal3D.Y, Single))
                        Objwriter.Write(CType(normal3D.Z, Single))
                        Objwriter.Write(CType(pd.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pd.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pd.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p2.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p2.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p2.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(attributebytecount)
                    End If
                    ' For the first column, the wall under edge pb-pa is closed the same way.
                    If i = 0 Then
                        p1 = New Media3D.Point3D(CDbl(px), CDbl(0.0), CDbl(py))
                        'passage des axes pour le 3Dprinter
                        p1 = New Media3D.Point3D(CDbl(px), CDbl(py), CDbl(0.0))
                        lacouleur = System.Windows.Media.Color.FromArgb(CByte(255), CByte(0), CByte(0), CByte(255))
                        If MODE_2D = True Then
                            boule.Children.Add(Dview.CreateTriangleModel(pb, p1, pa, lacouleur))
                        End If
                        normal3D = Dview.CalculateNormal(pa, p1, pb)
                        Objwriter.Write(CType(normal3D.X, Single))
                        Objwriter.Write(CType(normal3D.Y, Single))
                        Objwriter.Write(CType(normal3D.Z, Single))
                        Objwriter.Write(CType(pa.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pa.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pa.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pb.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pb.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pb.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(attributebytecount)

                        p2 = New Media3D.Point3D(CDbl(px), CDbl(0.0), CDbl(pz2))
                        'passage des axes pour le 3Dprinter
                        p2 = New Media3D.Point3D(CDbl(px), CDbl(pz2), CDbl(0.0))
                        lacouleur = System.Windows.Media.Color.FromArgb(CByte(255), CByte(0), CByte(0), CByte(128))
                        If MODE_2D = True Then
                            boule.Children.Add(Dview.CreateTriangleModel(p1, p2, pa, lacouleur))
                        End If
                        normal3D = Dview.CalculateNormal(pa, p2, p1)
                        Objwriter.Write(CType(normal3D.X, Single))
                        Objwriter.Write(CType(normal3D.Y, Single))
                        Objwriter.Write(CType(normal3D.Z, Single))
                        Objwriter.Write(CType(pa.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pa.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pa.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p2.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p2.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p2.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(attributebytecount)
                    End If
                    ' For the last column, the wall under edge pc-pd is closed the same way.
                    If i = nb_pix_X - 2 Then
                        p1 = New Media3D.Point3D(CDbl(pz1), CDbl(0.0), CDbl(py))
                        'passage des axes pour le 3Dprinter
                        p1 = New Media3D.Point3D(CDbl(pz1), CDbl(py), CDbl(0.0))
                        lacouleur = System.Windows.Media.Color.FromArgb(CByte(255), CByte(0), CByte(255), CByte(255))
                        If MODE_2D = True Then
                            boule.Children.Add(Dview.CreateTriangleModel(pc, p1, pd, lacouleur))
                        End If
                        normal3D = Dview.CalculateNormal(pc, p1, pd)
                        Objwriter.Write(CType(normal3D.X, Single))
                        Objwriter.Write(CType(normal3D.Y, Single))
                        Objwriter.Write(CType(normal3D.Z, Single))
                        Objwriter.Write(CType(pc.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pc.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pc.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pd.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pd.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pd.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(attributebytecount)

                        p2 = New Media3D.Point3D(CDbl(pz1), CDbl(pz2), CDbl(0.0))
                        lacouleur = System.Windows.Media.Color.FromArgb(CByte(255), CByte(0), CByte(128), CByte(128))
                        If MODE_2D = True Then
                            boule.Children.Add(Dview.CreateTriangleModel(p1, p2, pd, lacouleur))
                        End If

                        normal3D = Dview.CalculateNormal(p1, p2, pd)
                        Objwriter.Write(CType(normal3D.X, Single))
                        Objwriter.Write(CType(normal3D.Y, Single))
                        Objwriter.Write(CType(normal3D.Z, Single))
                        Objwriter.Write(CType(p1.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p1.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p2.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p2.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(p2.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pd.X * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pd.Y * DeltaMinAbsolume, Single))
                        Objwriter.Write(CType(pd.Z * DeltaMinAbsolume, Single))
                        Objwriter.Write(attributebytecount)

                    End If

                Next j
            Next i



            ' fa to fd are reused here as the base's X and Y extents, the first and last pixel
            ' centers; the two triangles at height 0 close the bottom of the solid.
            fa = (-nb_pix_X / 2.0 + 0.5) * echelle
            fc = (nb_pix_X / 2.0 - 0.5) * echelle
            fb = (-nb_pix_Y / 2.0 + 0.5) * echelle
            fd = (nb_pix_Y / 2.0 - 0.5) * echelle

            pa = New Media3D.Point3D(CDbl(fa), 0.0, CDbl(fd))
            pb = New Media3D.Point3D(CDbl(fa), 0.0, CDbl(fb))
            pc = New Media3D.Point3D(CDbl(fc), 0.0, CDbl(fb))
            pd = New Media3D.Point3D(CDbl(fc), 0.0, CDbl(fd))


            'passage des axes pour le 3Dprinter
            pa = New Media3D.Point3D(CDbl(fa), CDbl(fd), 0.0)
            pb = New Media3D.Point3D(CDbl(fa), CDbl(fb), 0.0)
            pc = New Media3D.Point3D(CDbl(fc), CDbl(fb), 0.0)
            pd = New Media3D.Point3D(CDbl(fc), CDbl(fd), 0.0)

            If MODE_2D = True Then
                boule.Children.Add(Dview.CreateTriangleModel(pa, pb, pd, lacouleur))
            End If
            normal3D = Dview.CalculateNormal(pd, pb, pa)
            Objwriter.Write(CType(normal3D.X, Single))
            Objwriter.Write(CType(normal3D.Y, Single))
            Objwriter.Write(CType(normal3D.Z, Single))
            Objwriter.Write(CType(pd.X * DeltaMinAbsolume, Single))
            Objwriter.Write(CType(pd.Y * DeltaMinAbsolume, Single))
            Objwriter.Write(CType(pd.Z * DeltaMinAbsolume, Single))
            Objwriter.Write(CType(pb.X * DeltaMinAbsolume, Single))
            Objwriter.Write(CType(pb.Y * DeltaMinAbsolume, Single))
            Objwriter.Write(CType(pb.Z * DeltaMinAbsolume, Single))
            Objwriter.Write(CType(pa.X * DeltaMinAbsolume, Single))
            Objwriter.Write(CType(pa.Y * DeltaMinAbsolume, Single))
            Objwriter.Write(CType(pa.Z * DeltaMinAbsolume, Single))
            Objwriter.Write(attributebytecount)

            If MODE_2D = True Then
                boule.Children.Add(Dview.CreateTriangleModel(pd, pb, pc, lacouleur))
            End If
            normal3D = Dview.CalculateNormal(pc, pb, pd)
            Objwriter.Write(CType(normal3D.X, Single))
            Objwriter.Write(CType(normal3D.Y, Single))
            Objwriter.Write(CType(normal3D.Z, Single))
            Objwriter.Write(CType(pc.X * DeltaMinAbsolume, Single))
            Objwriter.Write(CType(pc.Y * DeltaMinAbsolume, Single))
            Objwriter.Write(CType(pc.Z * DeltaMinAbsolume, Single))
            Objwriter.Write(CType(pb.X * DeltaMinAbsolume, Single))
            Objwriter.Write(CType(pb.Y * DeltaMinAbsolume, Single))
            Objwriter.Write(CType(pb.Z * DeltaMinAbsolume, Single))
            Objwriter.Write(CType(pd.X * DeltaMinAbsolume, Single))
            Objwriter.Write(CType(pd.Y * DeltaMinAbsolume, Single))
            Objwriter.Write(CType(pd.Z * DeltaMinAbsolume, Single))
            Objwriter.Write(attributebytecount)
            ' Closing the writer also closes the file stream and flushes the last facets.
            Objwriter.Close()
            fin_PGB()
            Dim uyyt = "The 3Dprinter.stl file has been created in your data directory"
            Dim reponse As System.Windows.Forms.DialogResult = New MessageBox(uyyt, False, False, "succes").ShowDialog()

        End If

        ' A fresh zero-angle rotation about Z is attached to boule.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        boule.Transform = myRotateTransform3D

    End Sub

    ''' <summary>
    ''' Builds the plate as a gray box centered on the origin, X_tole by Y_tole by Z_tole, from
    ''' eight corners and twelve triangles, two per face. Corners 001 to 004 lie at -Y_tole/2 and
    ''' corners 005 to 008 at +Y_tole/2.
    ''' </summary>
    Public Sub init_tole()

        Dim p_ecran_001, p_ecran_002, p_ecran_003, p_ecran_004 As Media3D.Point3D
        Dim p_ecran_005, p_ecran_006, p_ecran_007, p_ecran_008 As Media3D.Point3D

        Dim Lecolor As System.Windows.Media.Color = New System.Windows.Media.Color
        Lecolor = System.Windows.Media.Color.FromArgb(255, 155, 155, 155)

        p_ecran_001 = New Media3D.Point3D(CDbl(-X_tole / 2.0!), CDbl(-Y_tole / 2.0!), CDbl(-Z_tole / 2.0!))
        p_ecran_002 = New Media3D.Point3D(CDbl(X_tole / 2.0!), CDbl(-Y_tole / 2.0!), CDbl(-Z_tole / 2.0!))
        p_ecran_003 = New Media3D.Point3D(CDbl(X_tole / 2.0!), CDbl(-Y_tole / 2.0!), CDbl(Z_tole / 2.0!))
        p_ecran_004 = New Media3D.Point3D(CDbl(-X_tole / 2.0!), CDbl(-Y_tole / 2.0!), CDbl(Z_tole / 2.0!))
        p_ecran_005 = New Media3D.Point3D(CDbl(-X_tole / 2.0!), CDbl(Y_tole / 2.0!), CDbl(-Z_tole / 2.0!))
        p_ecran_006 = New Media3D.Point3D(CDbl(X_tole / 2.0!), CDbl(Y_tole / 2.0!), CDbl(-Z_tole / 2.0!))
        p_ecran_007 = New Media3D.Point3D(CDbl(X_tole / 2.0!), CDbl(Y_tole / 2.0!), CDbl(Z_tole / 2.0!))
        p_ecran_008 = New Media3D.Point3D(CDbl(-X_tole / 2.0!), CDbl(Y_tole / 2.0!), CDbl(Z_tole / 2.0!))

        ' Faces are added in this order: +Z, +X, -Z, -X, then the top at +Y and the bottom at -Y.
        tole.Children.Add(Dview.CreateTriangleModel(p_ecran_004, p_ecran_003, p_ecran_007, Lecolor))
        tole.Children.Add(Dview.CreateTriangleModel(p_ecran_004, p_ecran_007, p_ecran_008, Lecolor))

        tole.Children.Add(Dview.CreateTriangleModel(p_ecran_003, p_ecran_002, p_ecran_006, Lecolor))
        tole.Children.Add(Dview.CreateTriangleModel(p_ecran_003, p_ecran_006, p_ecran_007, Lecolor))

        tole.Children.Add(Dview.CreateTriangleModel(p_ecran_002, p_ecran_001, p_ecran_005, Lecolor))
        tole.Children.Add(Dview.CreateTriangleModel(p_ecran_002, p_ecran_005, p_ecran_006, Lecolor))

        tole.Children.Add(Dview.CreateTriangleModel(p_ecran_001, p_ecran_004, p_ecran_008, Lecolor))
        tole.Children.Add(Dview.CreateTriangleModel(p_ecran_001, p_ecran_008, p_ecran_005, Lecolor))

        tole.Children.Add(Dview.CreateTriangleModel(p_ecran_008, p_ecran_007, p_ecran_006, Lecolor))
        tole.Children.Add(Dview.CreateTriangleModel(p_ecran_008, p_ecran_006, p_ecran_005, Lecolor))

        tole.Children.Add(Dview.CreateTriangleModel(p_ecran_003, p_ecran_004, p_ecran_001, Lecolor))
        tole.Children.Add(Dview.CreateTriangleModel(p_ecran_003, p_ecran_001, p_ecran_002, Lecolor))

        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        tole.Transform = myRotateTransform3D
    End Sub

    ''' <summary>
    ''' Creates a new camera and a white directional light, positions them with change_Position, and
    ''' adds that light plus a near-white ambient light to both boule and tole; it must run after
    ''' those groups are rebuilt.
    ''' </summary>
    Private Sub init_camera_light()

        myPCamera = New PerspectiveCamera()
        myDirectionalLight = New DirectionalLight()
        myDirectionalLight.Color = Colors.White
        ' change_Position skips any object that is still Nothing, so both must exist before this
        ' call.
        change_Position()

        myPCamera.FieldOfView = 80
        myViewport3D.Camera = myPCamera

        tole.Children.Add(myDirectionalLight)
        boule.Children.Add(myDirectionalLight)

        Dim AL2 As New AmbientLight(System.Windows.Media.Brushes.GhostWhite.Color)
        tole.Children.Add(AL2)
        boule.Children.Add(AL2)

    End Sub

    ''' <summary>
    ''' Places the camera on a sphere around the origin and aims both the camera and the light at
    ''' the origin. TrB_Alpha is the elevation, TrB_Theta is the azimuth in the X-Z plane, and the
    ''' radius is NUD_SphereDiam.Maximum plus (55 - zoom)/10.
    ''' </summary>
    Public Sub change_Position()

        Dim TempPoint As Point3D
        TempPoint = New Point3D()
        Dim TempRotY As Single
        TempRotY = TrB_Alpha.Value
        ' An elevation of exactly 90 would make the look direction parallel to the camera's
        ' default up direction (+Y), so it is drawn at 89 instead.
        If TrB_Alpha.Value = 90 Then TempRotY = 89
        ' With Maximum at 10, a zoom of 55 gives radius 10, zoom 100 gives 5.5 and zoom 0 gives
        ' 15.5. Theta 90 with alpha 0 puts the camera at (0, 0, r).
        TempPoint.X = (Convert.ToDouble(NUD_SphereDiam.Maximum) + ((55 - TrB_Zoom.Value) * 10 / 100)) * Cos(TempRotY * rad) * Cos(TrB_Theta.Value * rad)
        TempPoint.Y = (Convert.ToDouble(NUD_SphereDiam.Maximum) + ((55 - TrB_Zoom.Value) * 10 / 100)) * Sin(TempRotY * rad)
        TempPoint.Z = (Convert.ToDouble(NUD_SphereDiam.Maximum) + ((55 - TrB_Zoom.Value) * 10 / 100)) * Cos(TempRotY * rad) * Sin(TrB_Theta.Value * rad)


        lbl_HROT.Text = Decimal.Round(TrB_Theta.Value, 0).ToString & "°"
        lbl_VROT.Text = Decimal.Round(TrB_Alpha.Value, 0).ToString & "°"
        lbl_ZOOM.Text = Decimal.Round(TrB_Zoom.Value, 0).ToString & "%"


        If Not IsNothing(myPCamera) Then
            myPCamera.Position = TempPoint
            ' Looking along minus the position aims the camera at the origin; the light shines the
            ' same way, so the surfaces facing the camera are lit.
            myPCamera.LookDirection = New Point3D(-TempPoint.X, -TempPoint.Y, -TempPoint.Z)
        End If
        If Not IsNothing(myDirectionalLight) Then myDirectionalLight.Direction = New Point3D(-TempPoint.X, -TempPoint.Y, -TempPoint.Z)
    End Sub

    ''' <summary>
    ''' Renders a visual into a bitmap with ElementHost1's width and height at 96 dpi.
    ''' </summary>
    Public Function ConvertToBitmapPF(uiElement As Visual, resolution As Single) As System.Windows.Media.Imaging.RenderTargetBitmap

        Dim rtb = New System.Windows.Media.Imaging.RenderTargetBitmap(ElementHost1.Width, ElementHost1.Height, 96, 96, PixelFormats.Default)

        rtb.Render(uiElement)
        Return rtb

    End Function


    ''' <summary>
    ''' Each track bar moves only the camera and leaves the geometry unchanged.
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
    ''' Each wheel step changes the zoom by 1 while staying within the bar's range; a positive delta
    ''' raises the zoom, which brings the camera closer.
    ''' </summary>
    Private Sub laboule_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        If e.Delta > 0 Then
            If TrB_Zoom.Value < TrB_Zoom.Maximum Then
                TrB_Zoom.Value = (TrB_Zoom.Value + 1)
                change_Position()

            End If
        Else
            If TrB_Zoom.Value > TrB_Zoom.Minimum Then
                TrB_Zoom.Value = (TrB_Zoom.Value - 1)
                change_Position()

            End If
        End If
    End Sub

#End Region

#Region "controle des éléments"
    ''' <summary>
    ''' The default selections make the video curves and codec match a Select Case branch. If
    ''' setting the draw mode changes its index, SelectedIndexChanged runs Redraw.
    ''' </summary>
    Private Sub Raman_3D_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        CB_drawmode.SelectedItem = CB_drawmode.Items(0)

        CB_VIDEO_HROT_EVOL.SelectedItem = CB_VIDEO_HROT_EVOL.Items(0)
        CB_VIDEO_VROT_EVOL.SelectedItem = CB_VIDEO_VROT_EVOL.Items(0)
        CB_VIDEO_ZOOM_EVOL.SelectedItem = CB_VIDEO_ZOOM_EVOL.Items(0)
        CB_VIDEO_CODEC.SelectedItem = CB_VIDEO_CODEC.Items(0)


        Lbl_hkl.Text = ""

    End Sub

    ''' <summary>
    ''' Sets NUD_SphereDiam's Maximum to 10, which change_Position uses as the base camera distance,
    ''' and relabels the axis labels; any failure while setting the fonts or text is ignored.
    ''' </summary>
    Private Sub Initcontrol()

        Label14.Text = "Size (3-6):"
        NUD_SphereDiam.Maximum = 10
        NUD_SphereDiam.Value = 6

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
    ''' Changing the draw mode rebuilds the whole scene.
    ''' </summary>
    Private Sub CB_drawmode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_drawmode.SelectedIndexChanged

        Redraw()

    End Sub

    Private Sub CB_3Dprinter_CheckedChanged(sender As Object, e As EventArgs) Handles CB_3Dprinter.CheckedChanged

    End Sub

    Private Sub btn_actu_res_Click(sender As Object, e As EventArgs) Handles btn_redraw.Click
        Me.Cursor = Cursors.WaitCursor
        Call Redraw()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Saves the current view as a PNG: it captures UserControl11 through ConvertToBitmapPF,
    ''' encodes the capture to PNG in memory, decodes it as a System.Drawing bitmap and writes that
    ''' bitmap to the chosen path.
    ''' </summary>
    Private Sub Btn_savepng_Click_1(sender As Object, e As EventArgs) Handles Btn_savepng.Click

        SaveFileDialog1.Title = "Save the sclabar as png"
        SaveFileDialog1.InitialDirectory = ModulepublicDeclarations.DirName_TORVATRO
        SaveFileDialog1.Filter = "Png files (*.png)|*.png"
        SaveFileDialog1.FileName = "Map_3D_view"

        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            If SaveFileDialog1.FileName <> String.Empty Then
                Me.Cursor = Cursors.WaitCursor
                Dim NOMFICHTRAV As String = (SaveFileDialog1.FileName)

                Dim bm = ConvertToBitmapPF(UserControl11, 96)

                ' First save the bitmapImage into a MemoryStream.
                Dim stream = New MemoryStream()
                ' Create a PngBitmapEncoder and add a frame from bitmap to it.
                Dim encoder = New System.Windows.Media.Imaging.PngBitmapEncoder()
                encoder.Frames.Add(System.Windows.Media.Imaging.BitmapFrame.Create(CType(bm, System.Windows.Media.Imaging.BitmapSource)))
                ' Save the image to the stream
                encoder.Save(stream)
                ' Now lets create a bitmap from the stream and for that we can use the Bitmap constructor
                ' that takes a stream as its parameter.
                Dim ImageSource As New System.Drawing.Bitmap(stream)
                ImageSource.Save(NOMFICHTRAV, System.Drawing.Imaging.ImageFormat.Png)

                Me.Cursor = Cursors.Default
                Dim uyyt = "The map has been saved"
                Dim reponse As System.Windows.Forms.DialogResult = New MessageBox(uyyt, True, True, "succes").ShowDialog()

            End If
        End If
    End Sub

#End Region

#End Region

End Class
