' Builds an interactive 3D relief of a 2D map grid inside a WinForms form, draws it through a WPF
' Viewport3D placed in UserControl11, and can export the view as a PNG, a camera-animation video
' or a binary STL file. Redraw is the single rebuild path. It discards every model group and
' visual and sizes a thin plate so the longer grid side spans 15 units. It then builds the axis
' pieces and the optional plate, calls Init_boule for the textured height mesh (and the STL file
' when CB_3Dprinter is checked), and finally calls init_camera_light. The camera sits on a sphere
' around the origin, placed by change_Position from the TrB_Theta, TrB_Alpha and TrB_Zoom
' trackbars; scrolling, the mouse wheel and each video frame only move the camera and light,
' without rebuilding geometry. X_tole, Z_tole, maxdim and the reused mesh model are set by Redraw
' and read by Init_boule, so Init_boule depends on Redraw having run first.
Imports System.Windows.Media
Imports System.Windows.Media.Imaging
Imports System.Windows.Media.Media3D

Imports System.Windows
Imports System.Windows.Controls
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Windows.Interop

Public Class Map3D
    ''' <summary>
    ''' newpoint, leX and leY support dragging the form by a panel: the mouse-down handler stores
    ''' the cursor's offset inside the form, and the mouse-move handler reuses it.
    ''' </summary>
    Private newpoint As System.Drawing.Point = New System.Drawing.Point
    Private leX As Integer
    Private leY As Integer
    Private newsize As New System.Drawing.Size
    Private leW As Integer
    Private leH As Integer

    ''' <summary>
    ''' These two rotation fields are overwritten by both init_tole and Init_boule. Redraw calls
    ''' Init_boule last, so after a redraw they hold the rotation attached to boule.
    ''' </summary>
    Private myRotateTransform3D As RotateTransform3D
    Private myAxisAngleRotation3d As AxisAngleRotation3D
    ''' <summary>
    ''' boule receives the height-mesh model and both lights. tole receives the grey plate triangles
    ''' and the same lights. Redraw replaces both groups on every rebuild.
    ''' </summary>
    Private boule As New Model3DGroup
    Private tole As New Model3DGroup
    ''' <summary>
    ''' The same GeometryModel3D and MeshGeometry3D instances live across redraws. Init_boule
    ''' empties and refills the mesh collections instead of creating a new mesh.
    ''' </summary>
    Private PlanSectionGeometryModel3D_sample As GeometryModel3D = New GeometryModel3D
    Private PlanmeshGeometry3D_sample As New MeshGeometry3D

    ''' <summary>
    ''' The axeN groups hold the axis shafts and the paxeN groups hold the pieces placed at the
    ''' shaft ends. Redraw builds all six but attaches only the X and Z ones to the viewport.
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
    Private myViewport3D As New Viewport3D()
    Private myPCamera As PerspectiveCamera
    Private myModelVisual3D As New ModelVisual3D
    Private myModelVisual3D_tole As New ModelVisual3D

    Private lacouleur As Color
    Private X_tole, Y_tole, Z_tole As Single
    ''' <summary>
    ''' Levels are stored from index 1, so this array of 13 slots holds at most 12 levels; a level
    ''' count above 12 would index past the end in Sequenceplot.
    ''' </summary>
    Dim PRM_XNIV(12) As Single 'Valeur numérique des niveaux de gris
    Private PRM_nblevel As Integer 'Nombre de niveau utilise
    Dim Affiche_Stereo As Boolean
    Dim nb_pix_X, nb_pix_Y As Integer
    ''' <summary>
    ''' Intensities copied by Sequenceplot, indexed (column, row) from the flat row-major array.
    ''' </summary>
    Private FPFP(,) As Single

    Private maxfp As Single
    Private minfp As Single

    Private Type_data As String

    ''' <summary>
    ''' Degrees-to-radians factor (about pi/180), applied to the trackbar angles in change_Position.
    ''' </summary>
    Dim rad As Single = 0.0174532925

    Dim RAC2 As Single = Math.Sqrt(2)

    ''' <summary>
    ''' Set by Redraw from the grid's pixel counts and read by Init_boule to compute the cell
    ''' spacing 15 / maxdim, so Init_boule must not run before Redraw.
    ''' </summary>
    Dim maxdim As Single
    Dim mindim As Single

    ''' <summary>
    ''' Records where the cursor sits inside the form. For example, cursor at (500,300) with the
    ''' form at (450,280) stores (50,20).
    ''' </summary>
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Open Trough Pnl1
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y

    End Sub

    ''' <summary>
    ''' While the left button is held, the form is placed at the cursor minus the stored offset.
    ''' Continuing the example, moving the cursor to (600,350) puts the form at (550,330), so the
    ''' grab point stays under the cursor.
    ''' </summary>
    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Open Mouse Left Button
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub
    Private Sub Btn_Small_Exit_Click(ByVal sender As Object, ByVal e As EventArgs)
        Close()
        Me.Dispose()

    End Sub

    Private Sub Btn_Small_mini_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Picking item 0 of every combo box means SelectedItem is never Nothing when the video code
    ''' reads it. If CB_drawmode's index actually changes here, its SelectedIndexChanged handler
    ''' runs Redraw during load, so the map data Redraw reads must already exist.
    ''' </summary>
    Private Sub X2_D_laboule_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        CB_drawmode.SelectedItem = CB_drawmode.Items.Item(0)
        CB_VIDEO_HROT_EVOL.SelectedItem = CB_VIDEO_HROT_EVOL.Items.Item(0)
        CB_VIDEO_VROT_EVOL.SelectedItem = CB_VIDEO_VROT_EVOL.Items.Item(0)
        CB_VIDEO_ZOOM_EVOL.SelectedItem = CB_VIDEO_ZOOM_EVOL.Items.Item(0)
        CB_VIDEO_CODEC.SelectedItem = CB_VIDEO_CODEC.Items.Item(0)
        Lbl_hkl.Text = ""
    End Sub

    ''' <summary>
    ''' NUD_SphereDiam.Maximum is more than a spinner limit: change_Position uses it as the base
    ''' camera distance, so setting it to 10 here also fixes the default view radius.
    ''' </summary>
    Private Sub Initcontrol()
        Label14.Text = "Size (3-6):"
        NUD_SphereDiam.Maximum = 10
        NUD_SphereDiam.Value = 6

        ' Any exception while setting the axis label fonts is swallowed, leaving the labels as
        ' they were.
        Try
            Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
            Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
            Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
            Label5.Text = "X"
            Label2.Text = "Y"
            Label1.Text = "Z"
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Does nothing unless lo_X_2D and its current image both exist. Otherwise it copies size,
    ''' scale limits, intensities and levels into this form's fields, updates the controls and
    ''' rebuilds the scene. The mesh itself is built by Init_boule from currentmap and the lo_EBSD
    ''' pixel counts.
    ''' </summary>
    Public Sub Sequenceplot()


        If Not lo_X_2D Is Nothing AndAlso Not lo_X_2D.Le_Cliche_Courant Is Nothing Then

            Lbl_hkl.Text = "File name : " + lo_X_2D.Le_Cliche_Courant.Nom_Fichier
            nb_pix_X = lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin
            nb_pix_Y = lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin

            maxfp = lo_X_2D.maxscale
            minfp = lo_X_2D.minscale

            ' ReDim takes upper bounds, so this gives exactly nb_pix_X by nb_pix_Y cells.
            ReDim FPFP(nb_pix_X - 1, nb_pix_Y - 1)
            For y = 0 To nb_pix_Y - 1
                For x = 0 To nb_pix_X - 1
                    ' The source array is row-major. With nb_pix_X = 4, pixel (x=1, y=2) is read
                    ' from index 1 + 2*4 = 9.
                    FPFP(x, y) = lo_X_2D.Le_Cliche_Courant.Intensite(x + y * nb_pix_X)
                Next
            Next

            PRM_nblevel = lo_X_2D.Nb_Niveaux
            For n = 0 To PRM_nblevel - 1
                ' Shifted by one: Levels(0) lands in PRM_XNIV(1), so slot 0 is never filled here.
                PRM_XNIV(n + 1) = lo_X_2D.Levels(n)
            Next

            Initcontrol()
            Redraw()


        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole scene from scratch. Fresh groups and a fresh viewport keep lights and
    ''' triangles from earlier redraws from piling up, because init_camera_light and Init_boule only
    ''' ever add children.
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
        myViewport3D = New Viewport3D()

        ' Plate sizing: the longer grid side gets 15 units and the shorter one is scaled by the
        ' same ratio. For a 200 x 100 grid, X_tole = 15 and Z_tole = 15*100/200 = 7.5. Grid
        ' columns run along X, grid rows along Z, and Y is the height axis, with Y_tole fixed at
        ' 0.1.
        maxdim = Math.Max(lo_EBSD.NbpixX, lo_EBSD.NbpixY)
        mindim = Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY)
        If lo_EBSD.NbpixX >= lo_EBSD.NbpixY Then
            X_tole = 15.0
            Y_tole = 0.1
            Z_tole = 15 * mindim / maxdim
        Else
            X_tole = 15 * mindim / maxdim
            Y_tole = 0.1
            Z_tole = 15.0
        End If


        ' The plate geometry is built only when CB_Show_Tole is checked, but it is shown only when
        ' CB_Shox_Axis is checked.
        If CB_Show_Tole.Checked Then init_tole()

        ' All shafts start at the plate's minimum corner. The X and Z shafts are 1.1 times their
        ' plate side, and the Y shaft is 0.25 times X_tole. With X_tole = 15, the X shaft runs
        ' from -7.5 for 16.5 units, ending at 9.
        axeX = cylindre("X", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        axeY = cylindre("Y", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        axeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, Z_tole * 1.1, 0.1, 0.1, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)
        ' Each paxe piece starts where its shaft ends, for example -X_tole/2 + 1.1*X_tole = 9 for
        ' X when X_tole = 15. Each has length 0.1 * X_tole.
        paxeX = cylindre("X", -X_tole / 2 + X_tole * 1.1, -Y_tole / 2, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        paxeY = cylindre("Y", -X_tole / 2, -Y_tole / 2 + X_tole * 0.25, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        paxeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2 + Z_tole * 1.1, X_tole * 0.1, 0.25, 0, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)


        ' Order matters: Init_boule fills boule first, and init_camera_light then adds the lights
        ' to boule and tole and assigns the camera to the viewport created just above.
        Init_boule()
        init_camera_light()


        ' Removing before adding keeps the reused mesh model from being listed twice in boule.
        boule.Children.Remove(PlanSectionGeometryModel3D_sample)
        boule.Children.Add(PlanSectionGeometryModel3D_sample)

        myModelVisual3D_tole.Content = Nothing
        myModelVisual3D_axeX.Content = Nothing
        myModelVisual3D_axeZ.Content = Nothing
        myModelVisual3D_paxeX.Content = Nothing
        myModelVisual3D_paxeZ.Content = Nothing
        myModelVisual3D.Content = Nothing


        myModelVisual3D.Content = boule


        ' Only the plate and the X and Z axis pieces are attached; the Y groups built above are
        ' never given to a visual.
        If CB_Shox_Axis.Checked Then
            myModelVisual3D_tole.Content = tole
            myModelVisual3D_axeX.Content = axeX
            myModelVisual3D_axeZ.Content = axeZ
            myModelVisual3D_paxeX.Content = paxeX
            myModelVisual3D_paxeZ.Content = paxeZ
        End If


        myViewport3D.Children.Clear()
        myViewport3D.Children.Add(myModelVisual3D)
        If CB_Shox_Axis.Checked Then
            myViewport3D.Children.Add(myModelVisual3D_tole)
            myViewport3D.Children.Add(myModelVisual3D_axeX)
            myViewport3D.Children.Add(myModelVisual3D_axeZ)
            myViewport3D.Children.Add(myModelVisual3D_paxeX)
            myViewport3D.Children.Add(myModelVisual3D_paxeZ)
        End If

        ' The second call overrides the first, so the viewport ends up with HighQuality bitmap
        ' scaling.
        RenderOptions.SetBitmapScalingMode(myViewport3D, BitmapScalingMode.NearestNeighbor)
        UserControl11.Content = myViewport3D
        RenderOptions.SetBitmapScalingMode(myViewport3D, BitmapScalingMode.HighQuality)
    End Sub

    ''' <summary>
    ''' Loads labouleimage.png from mypath and applies an image brush to both sides of
    ''' PlanSectionGeometryModel3D_0. Any failure is swallowed and the model keeps its previous
    ''' material.
    ''' </summary>
    Private Sub Fais_les_faces()
        Dim leimage_1 As ImageSource = Nothing
        Dim bmp As Bitmap = Nothing
        Try
            bmp = Bitmap.FromFile(mypath + "\labouleimage" + ".png")
            ImgBsh0 = New ImageBrush(leimage_1)

            RenderOptions.SetBitmapScalingMode(ImgBsh0, BitmapScalingMode.NearestNeighbor)
            ImgBsh0.Stretch = Stretch.Fill
            ImgBsh0.TileMode = TileMode.None

            Dim DiffuseBrush0 As DiffuseMaterial = New DiffuseMaterial(ImgBsh0)
            PlanSectionGeometryModel3D_0.Material = DiffuseBrush0
            PlanSectionGeometryModel3D_0.BackMaterial = DiffuseBrush0
        Catch ex As Exception

        End Try
    End Sub

    Dim PlanmeshGeometry3D_0 As New MeshGeometry3D
    Dim PlanSectionGeometryModel3D_0 As New GeometryModel3D
    ''' <summary>
    ''' ImgBsh0 is shared by Fais_les_faces and Init_boule; whichever ran last owns it.
    ''' </summary>
    Dim ImgBsh0 As ImageBrush

    ''' <summary>
    ''' Acts only when the surface visual's content carries a Transform3DGroup. Init_boule assigns a
    ''' plain RotateTransform3D, so right after a Redraw there is nothing to clear.
    ''' </summary>
    Public Sub Change_la_boule()

        Dim dd As ModelVisual3D
        dd = myModelVisual3D
        If dd.Content IsNot Nothing AndAlso TypeOf dd.Content.Transform Is Transform3DGroup Then DirectCast(dd.Content.Transform, Transform3DGroup).Children.Clear()

    End Sub

    ''' <summary>
    ''' CB_3Dprinter works as a flag: it is checked only for the duration of this Redraw, which is
    ''' when Init_boule reads it to decide whether to write the STL file.
    ''' </summary>
    Private Sub Btn_3D_printer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_3D_printer.Click
        Cursor = Cursors.WaitCursor
        CB_3Dprinter.Checked = True
        Redraw()
        CB_3Dprinter.Checked = False
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The tolerance-angle controls are enabled only while CB_consider_TALLAZA is checked; that
    ''' same check state is passed to the smoothing call in Init_boule.
    ''' </summary>
    Private Sub CB_consider_TALLAZA_CheckedChanged(sender As Object, e As EventArgs) Handles CB_consider_TALLAZA.CheckedChanged

        If CB_consider_TALLAZA.Checked Then
            NUD_tolangle.Enabled = True
            lbl_tolangle.Enabled = True
        Else
            NUD_tolangle.Enabled = False
            lbl_tolangle.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Renders NUD_video_NBFRAMES frames while moving the camera from the start values to the end
    ''' values with the chosen profiles. Both codecs write to TORVATRO_EBSD_VIDEO.mp4 in DirName_TORVATRO.
    ''' </summary>
    Private Sub btn_video_maker_Click(sender As Object, e As EventArgs) Handles btn_video_maker.Click

        'Note: all dimensions must be even numbers.

        ElementHost1.Width = ElementHost1.Width * NUD_VIDEO_QUALITY.Value / 2
        ' The host is scaled by quality / 2, so quality 2 keeps the size and quality 3 turns 500
        ' pixels into 750. The Finally block divides by the same factor to restore it.
        ElementHost1.Height = ElementHost1.Height * NUD_VIDEO_QUALITY.Value / 2

        Dim width As Integer = ElementHost1.Width
        Dim height As Integer = ElementHost1.Height

        ' The video writer needs even frame sizes, so an odd size is rounded up, for example 751
        ' to 752. Only the render target and writer use the rounded size; the host keeps its own.
        If width Mod 2 > 0 Then
            width += 1
        End If

        If height Mod 2 > 0 Then
            height += 1
        End If


        Dim videoWriter As Accord.Video.FFMPEG.VideoFileWriter = New Accord.Video.FFMPEG.VideoFileWriter()
        Dim OutStr As String = ""

        ' Both codecs write the same file name in DirName_TORVATRO at NUD_video_FPS frames per
        ' second, and they differ only in the encoder passed to Open.
        Select Case CB_VIDEO_CODEC.SelectedItem
            Case "MPEG4"
                OutStr = "TORVATRO_EBSD_VIDEO.mp4"
                videoWriter.Open(DirName_TORVATRO + "\" + OutStr, width, height, NUD_video_FPS.Value, Accord.Video.FFMPEG.VideoCodec.MPEG4)
            Case "H264"
                OutStr = "TORVATRO_EBSD_VIDEO.mp4"
                videoWriter.Open(DirName_TORVATRO + "\" + OutStr, width, height, NUD_video_FPS.Value, Accord.Video.FFMPEG.VideoCodec.H264)

        End Select


        Dim bmt As New Bitmap(width, height, System.Drawing.Imaging.PixelFormat.Format24bppRgb)

        ' Start, end and delta values are read once, so changing the spinners while the video
        ' renders has no effect on it.
        Dim ROT_H_START As Single = NUD_video_ROT_H_START.Value
        Dim ROT_V_START As Single = NUD_video_ROT_V_START.Value
        Dim ZOOM_START As Single = NUD_video_ZOOM_START.Value
        Dim ROT_H_END As Single = NUD_video_ROT_H_END.Value
        Dim ROT_V_END As Single = NUD_video_ROT_V_END.Value
        Dim ZOOM_END As Single = NUD_video_ZOOM_END.Value

        Dim ROT_H_Delta As Single = NUD_video_ROT_H_END.Value - NUD_video_ROT_H_START.Value
        Dim ROT_V_DELTA As Single = NUD_video_ROT_V_END.Value - NUD_video_ROT_V_START.Value
        Dim ZOOM_DELTA As Single = NUD_video_ZOOM_END.Value - NUD_video_ZOOM_START.Value

        ' Every profile divides by NB_step - 1, so at least two frames are needed for that divisor
        ' to be non-zero.
        Dim NB_step As Single = NUD_video_NBFRAMES.Value

        ' The progress bar and the writer are closed in Finally, so they are released even if a
        ' frame throws. In that case the success message below is not shown.
        debut_PGB("Making Video", 0, 0)
        Try
        For iframe As Single = 0 To NB_step - 1
            active_PGB(iframe, NB_step - 1, 0, 0)

            Select Case CB_VIDEO_HROT_EVOL.SelectedItem
                Case "Linear"
                    ' Linear: value = start + delta * t with t = iframe / (NB_step - 1), clamped
                    ' to 0..360. Start 0, end 180 and 91 frames give 90 at frame 45.
                    Me.TrB_Theta.Value = Math.Min(Math.Max(ROT_H_START + ROT_H_Delta * iframe / (NB_step - 1), 0), 360)
                Case "Triangle"
                    ' Triangle runs from start to end over the first half and back over the
                    ' second. With 101 frames, start 0 and end 100: frame 25 gives 50, frame 50
                    ' gives 100, frame 51 gives 98, and frame 100 gives 0.
                    If iframe < NB_step / 2.0 Then Me.TrB_Theta.Value = Math.Min(Math.Max(ROT_H_START + ROT_H_Delta * iframe / (NB_step - 1) * 2, 0), 360) Else Me.TrB_Theta.Value = Math.Min(Math.Max(ROT_H_START - ROT_H_Delta * iframe / (NB_step - 1) * 2 + ROT_H_Delta * 2, 0), 360)
                Case "Sinus"
                    ' Sinus: a_rad = 2*pi*t, and value = start + sin(a_rad)*(end - start). It
                    ' reaches end at a quarter of the frames, returns to start at half, reaches
                    ' 2*start - end at three quarters, and ends on start.
                    Dim a_rad As Single = iframe / (NB_step - 1) * 2 * Math.PI
                    Dim f1tmp As Single = (ROT_H_START + Math.Sin(a_rad) * ROT_H_END - Math.Sin(a_rad) * ROT_H_START)
                    ' For the horizontal angle, out-of-range values wrap instead of clamping. For
                    ' example, -30 becomes (360 - 30) Mod 360 = 330, and 400 becomes 760 Mod 360 =
                    ' 40.
                    If (f1tmp >= 0 And f1tmp <= 360) Then Me.TrB_Theta.Value = f1tmp Else Me.TrB_Theta.Value = (360 + f1tmp) Mod 360
                Case "Half Sinus"
                    Dim a_rad As Single = iframe / (NB_step - 1) * 2 * Math.PI
                    ' Half Sinus uses sin(pi*t), which rises from 0 to 1 at mid-video and back to
                    ' 0. The value therefore goes from start to end and back without leaving the
                    ' range between them.
                    Me.TrB_Theta.Value = Math.Min(Math.Max(ROT_H_START + Math.Sin(a_rad / 2) * ROT_H_END - Math.Sin(a_rad / 2) * ROT_H_START, 0), 360)
            End Select

            Select Case CB_VIDEO_VROT_EVOL.SelectedItem
                Case "Linear"
                    Me.TrB_Alpha.Value = Math.Min(Math.Max(ROT_V_START + ROT_V_DELTA * iframe / (NB_step - 1), 0), 360)
                Case "Triangle"
                    If iframe < NB_step / 2.0 Then Me.TrB_Alpha.Value = Math.Min(Math.Max(ROT_V_START + ROT_V_DELTA * iframe / (NB_step - 1) * 2, 0), 360) Else Me.TrB_Alpha.Value = Math.Min(Math.Max(ROT_V_START - ROT_V_DELTA * iframe / (NB_step - 1) * 2 + ROT_V_DELTA * 2, 0), 360)
                Case "Sinus"
                    Dim a_rad As Single = iframe / (NB_step - 1) * 2 * Math.PI
                    Dim f1tmp As Single = (ROT_V_START + Math.Sin(a_rad) * ROT_V_END - Math.Sin(a_rad) * ROT_V_START)
                    ' The vertical Sinus case clamps to the trackbar's own Minimum and Maximum,
                    ' while the other vertical cases clamp to 0..360.
                    Me.TrB_Alpha.Value = Math.Min(Math.Max(f1tmp, Me.TrB_Alpha.Minimum), Me.TrB_Alpha.Maximum)
                Case "Half Sinus"
                    Dim a_rad As Single = iframe / (NB_step - 1) * 2 * Math.PI
                    Me.TrB_Alpha.Value = Math.Min(Math.Max(ROT_V_START + Math.Sin(a_rad / 2) * ROT_V_END - Math.Sin(a_rad / 2) * ROT_V_START, 0), 360)
            End Select

            Select Case CB_VIDEO_ZOOM_EVOL.SelectedItem
                Case "Linear"
                    ' Zoom values are clamped to 0..100 in every profile.
                    Me.TrB_Zoom.Value = Math.Min(Math.Max(ZOOM_START + ZOOM_DELTA * iframe / (NB_step - 1), 0), 100)
                Case "Triangle"
                    If iframe < NB_step / 2.0 Then Me.TrB_Zoom.Value = Math.Min(Math.Max(ZOOM_START + ZOOM_DELTA * iframe / (NB_step - 1) * 2, 0), 100) Else Me.TrB_Zoom.Value = Math.Min(Math.Max(ZOOM_START - ZOOM_DELTA * iframe / (NB_step - 1) * 2 + ZOOM_DELTA * 2, 0), 100)
                Case "Sinus"
                    Dim a_rad As Single = iframe / (NB_step - 1) * 2 * Math.PI
                    Me.TrB_Zoom.Value = Math.Min(Math.Max(ZOOM_START + Math.Sin(a_rad) * ZOOM_END - Math.Sin(a_rad) * ZOOM_START, 0), 100)
                Case "Half Sinus"
                    Dim a_rad As Single = iframe / (NB_step - 1) * 2 * Math.PI
                    Me.TrB_Zoom.Value = Math.Min(Math.Max(ZOOM_START + Math.Sin(a_rad / 2) * ZOOM_END - Math.Sin(a_rad / 2) * ZOOM_START, 0), 100)
            End Select

            ' Setting a trackbar's Value in code does not raise its Scroll event, so the camera
            ' has to be moved explicitly for each frame. DoEvents then lets the form process
            ' pending messages before the capture.
            change_Position()
            System.Windows.Forms.Application.DoEvents()

            ' Each frame renders UserControl11 at the even frame size and 96 DPI. The PNG round
            ' trip through a memory stream turns the WPF bitmap into the System.Drawing.Bitmap
            ' that WriteVideoFrame takes.
            Dim renderTargetBitmap = New RenderTargetBitmap(width, height, 96, 96, PixelFormats.Default)
            renderTargetBitmap.Render(UserControl11)


            Dim stream = New System.IO.MemoryStream()
            Dim encoder = New System.Windows.Media.Imaging.PngBitmapEncoder()
            encoder.Frames.Add(BitmapFrame.Create(renderTargetBitmap))
            encoder.Save(stream)
            ' A GDI+ Bitmap built from a stream needs the stream open for the bitmap's lifetime,
            ' so the frame is disposed before its stream.
            Dim framejpg As New Bitmap(stream)
            videoWriter.WriteVideoFrame(framejpg)
            framejpg.Dispose()
            stream.Dispose()
        Next
        Finally
        fin_PGB()
        videoWriter.Close()

        ' Undoes the quality scaling applied before the loop.
        ElementHost1.Width = ElementHost1.Width / NUD_VIDEO_QUALITY.Value * 2
        ElementHost1.Height = ElementHost1.Height / NUD_VIDEO_QUALITY.Value * 2
        End Try
        Dim MSGG As String = "The file " + OutStr + vbCrLf + " has been created in your working directory: " + vbCrLf + DirName_TORVATRO
        Dim Rslt3 As Windows.Forms.DialogResult
        Dim MSG3 As New MessageBox(MSGG, False, False, "succes")
        Rslt3 = MSG3.ShowDialog
        ' Neither dialog result leads to any action.
        If Rslt3 = Windows.Forms.DialogResult.Yes Then
        ElseIf Rslt3 = Windows.Forms.DialogResult.No Then
        End If

    End Sub

    ''' <summary>
    ''' Builds the textured height surface in the reused mesh model. The map values are copied (and
    ''' optionally smoothed), then one quad of two triangles is emitted per grid cell, with heights
    ''' scaled so the largest value reaches NUD_elevation. When CB_3Dprinter is checked, the same
    ''' data is also written as a closed solid to a binary STL file. Relies on Redraw having set
    ''' X_tole, Z_tole, maxdim and a fresh boule.
    ''' </summary>
    Public Sub Init_boule()
        Dim BIGDATA As New Vector3DCollection

        Dim Pts As New Point3DCollection
        Dim cc As New PointCollection
        Dim dd As New Int32Collection
        Dim ip(0) As Int32Collection
        Dim TPS(0) As PointCollection
        Dim PT3D(0) As Point3DCollection
        Dim p1, p2, p3, p4 As Media3D.Point3D
        Dim p5 As Media3D.Point3D
        Dim pp1, pp2, pt3, pp4, pp5 As Media3D.Point3D
        Dim xp1, xp2, xp3, xp4, xy1, xy2 As Single
        Dim leX1, leX2, leY1, leY2 As Single
        Dim exX1, exX2, exY1, exY2 As Single
        Dim leZ1, leZ2, eX1, eX2, eY1, eY2, eZ1, eZ2 As Single
        Dim HEIGHT As Integer = Convert.ToInt32(NUD_elevation.Value)
        Dim SphereDiam As Integer = Convert.ToInt32(NUD_SphereDiam.Value)

        ' This first scale factor is always replaced below by HEIGHT / leMax, or by 1 when the
        ' maximum is zero.
        Dim kaka As Single = HEIGHT / 255.0
        Dim O1, O2, O3, O4 As Single
        Dim RAYON As Single
        Dim RP As Single = SphereDiam
        Dim MILLEUX0 As Single

        Dim OX1, OY1, OX2, OY2, OX3, OY3, OX4, OY4 As Single


        RAYON = RAC2

        Dim leparam1, leparam2, leparam3 As Integer

        Dim tempvalue As Single

        Dim theplage As Single

        Dim CURMAP2 As New MAP

        ' The working copy takes its size from lo_EBSD, so currentmap must be at least NbpixX by
        ' NbpixY.
        ReDim CURMAP2.lesdonneesdelamap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        If NUD_SmoothLevel.Value > 0 Then
            Dim datatosmooth() As Single
            ReDim datatosmooth(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)

            ' Flattens the grid row-major for the smoother: with NbpixX = 4, cell (j=1, k=2) goes
            ' to index 2*4 + 1 = 9.
            For j = 0 To lo_EBSD.NbpixX - 1
                For k = 0 To lo_EBSD.NbpixY - 1
                    Dim index As Integer = k * lo_EBSD.NbpixX + j
                    datatosmooth(index) = currentmap.lesdonneesdelamap(j, k)
                Next
            Next

            ' The smoothed array is written back with the same indexing, so it must keep the
            ' length NbpixX * NbpixY.
            If NUD_SmoothLevel.Value > 0 Then datatosmooth = EBSD_isolignes.vazy_smooth(datatosmooth, NUD_SmoothLevel.Value, CB_consider_TALLAZA.Checked)

            For j = 0 To lo_EBSD.NbpixX - 1
                For k = 0 To lo_EBSD.NbpixY - 1
                    Dim index As Integer = k * lo_EBSD.NbpixX + j
                    CURMAP2.lesdonneesdelamap(j, k) = datatosmooth(index)
                Next
            Next
        Else
            For j = 0 To lo_EBSD.NbpixX - 1
                For k = 0 To lo_EBSD.NbpixY - 1
                    CURMAP2.lesdonneesdelamap(j, k) = currentmap.lesdonneesdelamap(j, k)
                Next
            Next
        End If


        ' Minimum and maximum are taken after smoothing, so the height scale and colour range
        ' follow the smoothed data.
        CURMAP2.leMin = Minifromarray(CURMAP2.lesdonneesdelamap)
        CURMAP2.leMax = Maxifromarray(CURMAP2.lesdonneesdelamap)
        CURMAP2.leMinABS = CURMAP2.leMin

        CURMAP2.leMaxABS = CURMAP2.leMax
        CURMAP2.limage = currentmap.limage

        ' theplage is the cell spacing that makes the longer side span 15 units: 200 pixels give
        ' 0.075. kaka maps the maximum value to HEIGHT, so with HEIGHT 3 and maximum 600 it is
        ' 0.005 and a value of 300 stands 1.5 high. A zero maximum falls back to a factor of 1 to
        ' avoid dividing by zero.
        If CURMAP2.leMax = 0 Then
            theplage = 15 / maxdim
            kaka = 1
        Else
            theplage = 15 / maxdim
            kaka = HEIGHT / CURMAP2.leMax
        End If

        ' The mesh is emptied and detached from its model while it is refilled, and reattached
        ' only after the loops.
        PlanmeshGeometry3D_sample.TextureCoordinates.Clear()
        PlanmeshGeometry3D_sample.TriangleIndices.Clear()
        PlanmeshGeometry3D_sample.Positions.Clear()
        PlanSectionGeometryModel3D_sample.Geometry = Nothing

        debut_PGB("3D plotting in progress", 0, 0)
        ' num starts at -4 so the first += 4 makes it 0. Each cell adds four vertices, so num
        ' indexes the cell's first vertex; the fourth cell uses vertices 12..15 and triangles
        ' (12,13,14) and (12,14,15).
        Dim num As Int64 = -4
        For i = 0 To lo_EBSD.NbpixX - 2
            ' Column i's X position, shifted so the grid is centred on the plate. With theplage
            ' 0.075 and X_tole 15, column 0 sits at 0.5*0.075 - 7.5 = -7.4625, and MILLEUX0 is the
            ' next column.
            O1 = (CSng(i) + 0.5) * theplage - X_tole / 2.0

            MILLEUX0 = ((CSng(i) + 1.0) + 0.5) * theplage - X_tole / 2.0
            ' The progress bar is updated only every 20 columns to limit UI overhead.
            If i Mod 20 = 0 Then
                active_PGB(i, lo_EBSD.NbpixX - 2, 0, 0)
            End If

            For j = 0 To lo_EBSD.NbpixY - 2
                num += 4
                ' O3 is row j and O2 is row j + 1 along Z. Because the spacing is 15 / maxdim,
                ' NbpixY rows span exactly Z_tole when the rows are the shorter side.
                O3 = (CSng(j) + 0.5) * theplage - Z_tole / 2.0
                O2 = ((CSng(j) + 1.0) + 0.5) * theplage - Z_tole / 2.0


                ' Heights are capped at NUD_crop percent of the maximum: maximum 600 and crop 80
                ' cap every value at 480 before scaling.
                Dim foo As Single = CURMAP2.leMaxABS * Convert.ToSingle(NUD_crop.Value) / 100
                xy1 = Math.Min(CURMAP2.lesdonneesdelamap(i, j + 1), foo) * kaka
                xy2 = Math.Min(CURMAP2.lesdonneesdelamap(i, j), foo) * kaka
                leZ1 = Math.Min(CURMAP2.lesdonneesdelamap(i + 1, j), foo) * kaka
                leZ2 = Math.Min(CURMAP2.lesdonneesdelamap(i + 1, j + 1), foo) * kaka

                ' Y is the height axis. The corners are P1 = (i, j+1), P2 = (i, j), P3 = (i+1, j)
                ' and P4 = (i+1, j+1), matching the four heights just read.
                P1 = New Media3D.Point3D(O1, xy1, O2)
                P2 = New Media3D.Point3D(O1, xy2, O3)
                P3 = New Media3D.Point3D(MILLEUX0, leZ1, O3)
                P4 = New Media3D.Point3D(MILLEUX0, leZ2, O2)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(0 + num)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(1 + num)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(2 + num)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(0 + num)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(2 + num)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(3 + num)

                ' Vertices are not shared between cells, so the mesh holds four positions per
                ' cell, (NbpixX-1)*(NbpixY-1) cells in all, and each cell's triangle indices refer
                ' only to its own four.
                PlanmeshGeometry3D_sample.Positions.Add(P1)
                PlanmeshGeometry3D_sample.Positions.Add(P2)
                PlanmeshGeometry3D_sample.Positions.Add(P3)
                PlanmeshGeometry3D_sample.Positions.Add(P4)
                ' The texture coordinates reuse the world X and Z values. A WPF brush with its
                ' default relative viewport is fitted to the bounding box of all texture
                ' coordinates, so the map image is stretched once across the whole surface.
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New Point(O1, O2))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New Point(O1, O3))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New Point(MILLEUX0, O3))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New Point(MILLEUX0, O2))

            Next
        Next


        PlanSectionGeometryModel3D_sample.Geometry = PlanmeshGeometry3D_sample

        Dim leimage_1 As ImageSource
        Dim bmp As Bitmap = Nothing
        Try
            ' If writing or reading tempimage throws, the same image is written to and read from
            ' tempimage1 instead; a second failure propagates out of this method.
            EBSD_Interface.savemap3D(CURMAP2, False).Save(mypath + "\tempimage", System.Drawing.Imaging.ImageFormat.Png)
            bmp = Bitmap.FromFile(mypath + "\tempimage")

        Catch exx As Exception
            EBSD_Interface.savemap3D(CURMAP2, False).Save(mypath + "\tempimage1", System.Drawing.Imaging.ImageFormat.Png)
            bmp = Bitmap.FromFile(mypath + "\tempimage1")
        End Try

        ' GetHbitmap creates a GDI handle that has to be released with DeleteObject after
        ' conversion. Disposing bmp releases the lock that Bitmap.FromFile keeps on the image
        ' file.
        Dim hBmp As IntPtr = bmp.GetHbitmap
        leimage_1 = System.Windows.Interop.Imaging.CreateBitmapSourceFromHBitmap(hBmp, IntPtr.Zero,
        System.Windows.Int32Rect.Empty,
        System.Windows.Media.Imaging.BitmapSizeOptions.FromEmptyOptions)
        DeleteObject(hBmp)
        bmp.Dispose()

        ImgBsh0 = New ImageBrush(leimage_1)

            ' Nearest-neighbour scaling keeps map pixels sharp-edged on the surface, and the brush
            ' goes on both sides so the underside shows the map too.
            RenderOptions.SetBitmapScalingMode(ImgBsh0, BitmapScalingMode.NearestNeighbor)
            ImgBsh0.Stretch = Stretch.Fill
            ImgBsh0.TileMode = TileMode.None

            Dim DiffuseBrush0 As DiffuseMaterial = New DiffuseMaterial(ImgBsh0)

            PlanSectionGeometryModel3D_sample.BackMaterial = DiffuseBrush0
            PlanSectionGeometryModel3D_sample.Material = DiffuseBrush0
        fin_PGB()

        If CB_3Dprinter.Checked Then
            ' aci is the two-byte attribute word that binary STL puts after every facet; it is
            ' written as zero.
            Dim aci As UShort = 0

            nb_pix_X = lo_EBSD.NbpixX
            nb_pix_Y = lo_EBSD.NbpixY

            ' Any previous file is deleted first so OpenOrCreate starts from an empty file and no
            ' old bytes remain after the new data.
            Dim fichier As New System.IO.FileInfo(DirName_TORVATRO + "\3Dprinter.stl")
            fichier.Delete()
            Dim file1 As IO.FileStream
            Dim file As System.IO.BinaryWriter

            ' The facet count has to match what the loops write. Each cell top gives 2; the j = 0
            ' and last-row walls give 2 per column each; the i = 0 and last-column walls give 2
            ' per row each; the base gives 2. A 3 x 3 grid gives 8 + 8 + 8 + 2 = 26.
            Dim NBTRI As Integer = (nb_pix_X - 1) * (nb_pix_Y - 1) * 2 + (nb_pix_X - 1) * 4 + (nb_pix_Y - 1) * 4 + 2

            file1 = New IO.FileStream(DirName_TORVATRO + "\3Dprinter.stl", IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
            file = New BinaryWriter(file1)
            ' This string is 79 characters. BinaryWriter prefixes a string with a one-byte length,
            ' so the two together fill the 80-byte header a binary STL starts with.
            file.Write("1234567890" + "1234567890" + "1234567890" + "1234567890" + "1234567890" + "1234567890" + "1234567890" + "123456789")

            ' NBTRI is a four-byte Integer, the size of the facet count field that follows the
            ' header.
            file.Write(NBTRI)

            debut_PGB("Bulding STL 3D file in progress", 0, 0)
            ' Every coordinate written to the file is multiplied by hdemi, so a 0.075 cell spacing
            ' becomes 0.75 in the file.
            Dim hdemi As Single = 10

            ' A negative minimum is added back to every height so the lowest point sits at zero,
            ' above or on the base plane at Z = 0. A minimum of -50 lifts all values by 50.
            ' Heights here are not capped by NUD_crop.
            Dim NINI As Single = Minifromarray(CURMAP2.lesdonneesdelamap)
            If NINI < 0 Then
                NINI = Math.Abs(NINI)
            Else
                NINI = 0
            End If
            ' VIDE stays False in this method, so every If VIDE block below is skipped and the
            ' triangles go only to the file.
            Dim VIDE As Boolean = False

            For i = 0 To nb_pix_X - 2
                ' Cell centres are placed symmetrically about zero. With 4 columns and spacing 1,
                ' they are -1.5, -0.5, 0.5 and 1.5.
                O1 = (CSng(i - nb_pix_X / 2.0) + 0.5) * theplage
                MILLEUX0 = (CSng((i + 1) - nb_pix_X / 2.0) + 0.5) * theplage
                ' Moving heights to Z below swaps Y and Z, which mirrors the mesh. Reading the
                ' columns from the last one back mirrors it once more, so the print is the map
                ' turned half a turn, and X keeps its sign, so every facet faces outward.
                If i Mod 20 = 0 Then
                    active_PGB(i, nb_pix_X - 2, 0, 0)
                End If
                For j = 0 To nb_pix_Y - 2
                    O3 = (CSng(j - nb_pix_Y / 2.0) + 0.5) * theplage
                    O2 = (CSng((j + 1) - nb_pix_Y / 2.0) + 0.5) * theplage

                    ' Columns are read from the last one back: with nb_pix_X = 4, i = 0 uses
                    ' columns 3 and 2.
                    xy1 = (NINI + CURMAP2.lesdonneesdelamap(nb_pix_X - 1 - i, j + 1)) * kaka
                    xy2 = (NINI + CURMAP2.lesdonneesdelamap(nb_pix_X - 1 - i, j)) * kaka
                    leZ1 = (NINI + CURMAP2.lesdonneesdelamap(nb_pix_X - 2 - i, j)) * kaka
                    leZ2 = (NINI + CURMAP2.lesdonneesdelamap(nb_pix_X - 2 - i, j + 1)) * kaka

                    If VIDE Then


                        tempvalue = CURMAP2.lesdonneesdelamap(i, j)

                        leparam1 = jetcolorbar(CURMAP2.leMin, CURMAP2.leMax, tempvalue).R
                        leparam2 = jetcolorbar(CURMAP2.leMin, CURMAP2.leMax, tempvalue).G
                        leparam3 = jetcolorbar(CURMAP2.leMin, CURMAP2.leMax, tempvalue).B

                        lacouleur = System.Windows.Media.Color.FromArgb(255, leparam1, leparam2, leparam3)

                    End If
                    P1 = New Media3D.Point3D(O1, xy1, O2)
                    P2 = New Media3D.Point3D(O1, xy2, O3)
                    P3 = New Media3D.Point3D(MILLEUX0, leZ1, O3)
                    P4 = New Media3D.Point3D(MILLEUX0, leZ2, O2)

                    'face principale
                    P1 = New Media3D.Point3D(O1, O2, xy1)
                    P2 = New Media3D.Point3D(O1, O3, xy2)
                    P3 = New Media3D.Point3D(MILLEUX0, O3, leZ1)
                    P4 = New Media3D.Point3D(MILLEUX0, O2, leZ2)

                    If VIDE Then boule.Children.Add(Dview.CreateTriangleModel(P1, P2, P4, lacouleur))

                    ' Each facet is written as its normal followed by three vertices, using the
                    ' same vertex order the normal was computed from.
                    Dim normal As Vector3D = Dview.CalculateNormal(P1, P2, P4)

                    file.Write(CSng(normal.X))
                    file.Write(CSng(normal.Y))
                    file.Write(CSng(normal.Z))
                    file.Write(CSng(P1.X * hdemi))
                    file.Write(CSng(P1.Y * hdemi))
                    file.Write(CSng(P1.Z * hdemi))
                    file.Write(CSng(P2.X * hdemi))
                    file.Write(CSng(P2.Y * hdemi))
                    file.Write(CSng(P2.Z * hdemi))
                    file.Write(CSng(P4.X * hdemi))
                    file.Write(CSng(P4.Y * hdemi))
                    file.Write(CSng(P4.Z * hdemi))
                    file.Write(aci)


                    If VIDE Then boule.Children.Add(Dview.CreateTriangleModel(P4, P2, P3, lacouleur))


                    normal = Dview.CalculateNormal(P4, P2, P3)

                    file.Write(CSng(normal.X))
                    file.Write(CSng(normal.Y))
                    file.Write(CSng(normal.Z))

                    file.Write(CSng(P4.X * hdemi))
                    file.Write(CSng(P4.Y * hdemi))
                    file.Write(CSng(P4.Z * hdemi))
                    file.Write(CSng(P2.X * hdemi))
                    file.Write(CSng(P2.Y * hdemi))
                    file.Write(CSng(P2.Z * hdemi))
                    file.Write(CSng(P3.X * hdemi))
                    file.Write(CSng(P3.Y * hdemi))
                    file.Write(CSng(P3.Z * hdemi))
                    file.Write(aci)

                    ' On the first row, the wall closes the edge from P2 to P3 down to Z = 0 at
                    ' pp4 and p5, using two triangles per column.
                    If j = 0 Then
                        lacouleur = color.FromArgb(255, 255, 0, 0)
                        'face1
                        pp4 = New Media3D.Point3D(O1, 0, O3)
                        pp4 = New Media3D.Point3D(O1, O3, 0)

                        If VIDE Then boule.Children.Add(Dview.CreateTriangleModel(P2, pp4, P3, lacouleur))

                        normal = Dview.CalculateNormal(P2, pp4, P3)

                        file.Write(CSng(normal.X))
                        file.Write(CSng(normal.Y))
                        file.Write(CSng(normal.Z))

                        file.Write(CSng(P2.X * hdemi))
                        file.Write(CSng(P2.Y * hdemi))
                        file.Write(CSng(P2.Z * hdemi))
                        file.Write(CSng(pp4.X * hdemi))
                        file.Write(CSng(pp4.Y * hdemi))
                        file.Write(CSng(pp4.Z * hdemi))
                        file.Write(CSng(P3.X * hdemi))
                        file.Write(CSng(P3.Y * hdemi))
                        file.Write(CSng(P3.Z * hdemi))
                        file.Write(aci)
                        p5 = New Media3D.Point3D(MILLEUX0, 0, O3)
                        p5 = New Media3D.Point3D(MILLEUX0, O3, 0)
                        lacouleur = color.FromArgb(255, 128, 0, 0)
                        If VIDE Then boule.Children.Add(Dview.CreateTriangleModel(pp4, p5, P3, lacouleur))
                        normal = Dview.CalculateNormal(pp4, p5, P3)

                        file.Write(CSng(normal.X))
                        file.Write(CSng(normal.Y))
                        file.Write(CSng(normal.Z))

                        file.Write(CSng(pp4.X * hdemi))
                        file.Write(CSng(pp4.Y * hdemi))
                        file.Write(CSng(pp4.Z * hdemi))
                        file.Write(CSng(p5.X * hdemi))
                        file.Write(CSng(p5.Y * hdemi))
                        file.Write(CSng(p5.Z * hdemi))
                        file.Write(CSng(P3.X * hdemi))
                        file.Write(CSng(P3.Y * hdemi))
                        file.Write(CSng(P3.Z * hdemi))
                        file.Write(aci)
                    End If
                    ' The last row closes the opposite edge from P1 to P4 the same way. Its facets
                    ' are written in the order the normal is computed from.
                    If j = nb_pix_Y - 2 Then
                        'face1
                        pp4 = New Media3D.Point3D(O1, 0, O2)
                        pp4 = New Media3D.Point3D(O1, O2, 0)
                        lacouleur = color.FromArgb(255, 0, 255, 0)

                        If VIDE Then boule.Children.Add(Dview.CreateTriangleModel(P1, pp4, P4, lacouleur))

                        normal = Dview.CalculateNormal(P4, pp4, P1)

                        file.Write(CSng(normal.X))
                        file.Write(CSng(normal.Y))
                        file.Write(CSng(normal.Z))

                        file.Write(CSng(P4.X * hdemi))
                        file.Write(CSng(P4.Y * hdemi))
                        file.Write(CSng(P4.Z * hdemi))
                        file.Write(CSng(pp4.X * hdemi))
                        file.Write(CSng(pp4.Y * hdemi))
                        file.Write(CSng(pp4.Z * hdemi))
                        file.Write(CSng(P1.X * hdemi))
                        file.Write(CSng(P1.Y * hdemi))
                        file.Write(CSng(P1.Z * hdemi))
                        file.Write(aci)

                        p5 = New Media3D.Point3D(MILLEUX0, 0, O2)
                        p5 = New Media3D.Point3D(MILLEUX0, O2, 0)
                        lacouleur = color.FromArgb(255, 0, 128, 0)
                        If VIDE Then boule.Children.Add(Dview.CreateTriangleModel(pp4, p5, P4, lacouleur))

                        normal = Dview.CalculateNormal(P4, p5, pp4)

                        file.Write(CSng(normal.X))
                        file.Write(CSng(normal.Y))
                        file.Write(CSng(normal.Z))

                        file.Write(CSng(P4.X * hdemi))
                        file.Write(CSng(P4.Y * hdemi))
                        file.Write(CSng(P4.Z * hdemi))
                        file.Write(CSng(p5.X * hdemi))
                        file.Write(CSng(p5.Y * hdemi))
                        file.Write(CSng(p5.Z * hdemi))
                        file.Write(CSng(pp4.X * hdemi))
                        file.Write(CSng(pp4.Y * hdemi))
                        file.Write(CSng(pp4.Z * hdemi))
                        file.Write(aci)

                    End If
                    ' The first column closes the edge from P2 to P1 down to Z = 0.
                    If i = 0 Then
                        'face2
                        pp4 = New Media3D.Point3D(O1, 0, O3)
                        pp4 = New Media3D.Point3D(O1, O3, 0)


                        lacouleur = color.FromArgb(255, 0, 0, 255)

                        If VIDE Then boule.Children.Add(Dview.CreateTriangleModel(P2, pp4, P1, lacouleur))

                        normal = Dview.CalculateNormal(P1, pp4, P2)

                        file.Write(CSng(normal.X))
                        file.Write(CSng(normal.Y))
                        file.Write(CSng(normal.Z))

                        file.Write(CSng(P1.X * hdemi))
                        file.Write(CSng(P1.Y * hdemi))
                        file.Write(CSng(P1.Z * hdemi))
                        file.Write(CSng(pp4.X * hdemi))
                        file.Write(CSng(pp4.Y * hdemi))
                        file.Write(CSng(pp4.Z * hdemi))
                        file.Write(CSng(P2.X * hdemi))
                        file.Write(CSng(P2.Y * hdemi))
                        file.Write(CSng(P2.Z * hdemi))
                        file.Write(aci)
                        p5 = New Media3D.Point3D(O1, 0, O2)
                        p5 = New Media3D.Point3D(O1, O2, 0)

                        lacouleur = color.FromArgb(255, 0, 0, 128)

                        If VIDE Then boule.Children.Add(Dview.CreateTriangleModel(pp4, p5, P1, lacouleur))

                        normal = Dview.CalculateNormal(P1, p5, pp4)

                        file.Write(CSng(normal.X))
                        file.Write(CSng(normal.Y))
                        file.Write(CSng(normal.Z))

                        file.Write(CSng(P1.X * hdemi))
                        file.Write(CSng(P1.Y * hdemi))
                        file.Write(CSng(P1.Z * hdemi))
                        file.Write(CSng(p5.X * hdemi))
                        file.Write(CSng(p5.Y * hdemi))
                        file.Write(CSng(p5.Z * hdemi))
                        file.Write(CSng(pp4.X * hdemi))
                        file.Write(CSng(pp4.Y * hdemi))
                        file.Write(CSng(pp4.Z * hdemi))
                        file.Write(aci)

                    End If
                    ' The last column closes the edge from P3 to P4 down to Z = 0.
                    If i = nb_pix_X - 2 Then
                        'face2
                        pp4 = New Media3D.Point3D(MILLEUX0, 0, O3)
                        pp4 = New Media3D.Point3D(MILLEUX0, O3, 0)

                        lacouleur = color.FromArgb(255, 0, 255, 255)
                        If VIDE Then boule.Children.Add(Dview.CreateTriangleModel(P3, pp4, P4, lacouleur))
                        normal = Dview.CalculateNormal(P3, pp4, P4)

                        file.Write(CSng(normal.X))
                        file.Write(CSng(normal.Y))
                        file.Write(CSng(normal.Z))
                        file.Write(CSng(P3.X * hdemi))
                        file.Write(CSng(P3.Y * hdemi))
                        file.Write(CSng(P3.Z * hdemi))

                        file.Write(CSng(pp4.X * hdemi))
                        file.Write(CSng(pp4.Y * hdemi))
                        file.Write(CSng(pp4.Z * hdemi))
                        file.Write(CSng(P4.X * hdemi))
                        file.Write(CSng(P4.Y * hdemi))
                        file.Write(CSng(P4.Z * hdemi))


                        file.Write(aci)

                        p5 = New Media3D.Point3D(MILLEUX0, O2, 0)


                        lacouleur = color.FromArgb(255, 0, 128, 128)
                        If VIDE Then boule.Children.Add(Dview.CreateTriangleModel(pp4, p5, P4, lacouleur))
                        normal = Dview.CalculateNormal(pp4, p5, P4)

                        file.Write(CSng(normal.X))
                        file.Write(CSng(normal.Y))
                        file.Write(CSng(normal.Z))
                        file.Write(CSng(pp4.X * hdemi))
                        file.Write(CSng(pp4.Y * hdemi))
                        file.Write(CSng(pp4.Z * hdemi))

                        file.Write(CSng(p5.X * hdemi))
                        file.Write(CSng(p5.Y * hdemi))
                        file.Write(CSng(p5.Z * hdemi))
                        file.Write(CSng(P4.X * hdemi))
                        file.Write(CSng(P4.Y * hdemi))
                        file.Write(CSng(P4.Z * hdemi))
                        file.Write(aci)
                    End If

                Next
            Next


            ' The base spans the outermost cell centres, ±(n/2 − 0.5) × theplage. This is the same
            ' extent the loop reached, so its edges meet the bottoms of the side
            ' walls.
            O1 = (CSng(-nb_pix_X / 2.0) + 0.5) * theplage
            MILLEUX0 = (CSng(nb_pix_X / 2.0) - 0.5) * theplage
            O3 = (CSng(-nb_pix_Y / 2.0) + 0.5) * theplage
            O2 = (CSng(nb_pix_Y / 2.0) - 0.5) * theplage

            P1 = New Media3D.Point3D(O1, 0, O2)
            P2 = New Media3D.Point3D(O1, 0, O3)
            P3 = New Media3D.Point3D(MILLEUX0, 0, O3)
            P4 = New Media3D.Point3D(MILLEUX0, 0, O2)


            ' The base is a single rectangle at Z = 0 split into two triangles. Its vertex order
            ' differs from the top faces so its normal points the other way.
            P1 = New Media3D.Point3D(O1, O2, 0)
            P2 = New Media3D.Point3D(O1, O3, 0)
            P3 = New Media3D.Point3D(MILLEUX0, O3, 0)
            P4 = New Media3D.Point3D(MILLEUX0, O2, 0)

            If VIDE = True Then
                boule.Children.Add(Dview.CreateTriangleModel(P1, P2, P4, lacouleur))
            End If

            Dim normal1 As Vector3D = Dview.CalculateNormal(P4, P2, P1)

            file.Write(CSng(normal1.X))
            file.Write(CSng(normal1.Y))
            file.Write(CSng(normal1.Z))
            file.Write(CSng(P4.X * hdemi))
            file.Write(CSng(P4.Y * hdemi))
            file.Write(CSng(P4.Z * hdemi))
            file.Write(CSng(P2.X * hdemi))
            file.Write(CSng(P2.Y * hdemi))
            file.Write(CSng(P2.Z * hdemi))
            file.Write(CSng(P1.X * hdemi))
            file.Write(CSng(P1.Y * hdemi))
            file.Write(CSng(P1.Z * hdemi))
            file.Write(aci)
            If VIDE = True Then
                boule.Children.Add(Dview.CreateTriangleModel(P4, P2, P3, lacouleur))
            End If
            normal1 = Dview.CalculateNormal(P3, P2, P4)
            file.Write(CSng(normal1.X))
            file.Write(CSng(normal1.Y))
            file.Write(CSng(normal1.Z))
            file.Write(CSng(P3.X * hdemi))
            file.Write(CSng(P3.Y * hdemi))
            file.Write(CSng(P3.Z * hdemi))
            file.Write(CSng(P2.X * hdemi))
            file.Write(CSng(P2.Y * hdemi))
            file.Write(CSng(P2.Z * hdemi))
            file.Write(CSng(P4.X * hdemi))
            file.Write(CSng(P4.Y * hdemi))
            file.Write(CSng(P4.Z * hdemi))
            file.Write(aci)

            ' Closing the writer also closes the file stream beneath it and flushes the facets.
            file.Close()
            fin_PGB()
            Dim MSGG As String = "The 3Dprinter.stl file has been created in your data directory"
            Dim Rslt3 As Windows.Forms.DialogResult
            Dim MSG3 As New MessageBox(MSGG, False, False, "succes")
            Rslt3 = MSG3.ShowDialog
            If Rslt3 = Windows.Forms.DialogResult.Yes Then
            ElseIf Rslt3 = Windows.Forms.DialogResult.No Then
            End If
        End If

        ' A zero-angle rotation about Z is attached to boule, so the surface starts unrotated and
        ' the shared rotation fields refer to this transform.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Media3D.Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        boule.Transform = myRotateTransform3D

    End Sub

    ''' <summary>
    ''' Builds the plate as a closed grey box spanning plus or minus half of X_tole, Y_tole and
    ''' Z_tole around the origin, two triangles per face, twelve in all. The local lacouleur hides
    ''' the field of the same name.
    ''' </summary>
    Public Sub init_tole()

        Dim p1, p2, p3, p4 As Media3D.Point3D
        Dim p5, p6, p7, p8 As Media3D.Point3D
        Dim lacouleur As Color
        lacouleur = Nothing
        lacouleur = Color.FromArgb(255, 155, 155, 155)

        Dim DX As Single = X_tole / 2.0
        Dim DY As Single = Y_tole / 2.0
        Dim DZ As Single = Z_tole / 2.0

        p1 = New Media3D.Point3D(-X_tole / 2.0, -Y_tole / 2.0, -Z_tole / 2.0)
        p2 = New Media3D.Point3D(X_tole / 2.0, -Y_tole / 2.0, -Z_tole / 2.0)
        p3 = New Media3D.Point3D(X_tole / 2.0, -Y_tole / 2.0, Z_tole / 2.0)
        p4 = New Media3D.Point3D(-X_tole / 2.0, -Y_tole / 2.0, Z_tole / 2.0)
        p5 = New Media3D.Point3D(-X_tole / 2.0, Y_tole / 2.0, -Z_tole / 2.0)
        p6 = New Media3D.Point3D(X_tole / 2.0, Y_tole / 2.0, -Z_tole / 2.0)
        p7 = New Media3D.Point3D(X_tole / 2.0, Y_tole / 2.0, Z_tole / 2.0)
        p8 = New Media3D.Point3D(-X_tole / 2.0, Y_tole / 2.0, Z_tole / 2.0)
        ' The faces in order are +Z, +X, -Z, -X, top +Y and bottom -Y.
        tole.Children.Add(Dview.CreateTriangleModel(p4, p3, p7, lacouleur))
        tole.Children.Add(Dview.CreateTriangleModel(p4, p7, p8, lacouleur))
        tole.Children.Add(Dview.CreateTriangleModel(p3, p2, p6, lacouleur))
        tole.Children.Add(Dview.CreateTriangleModel(p3, p6, p7, lacouleur))
        tole.Children.Add(Dview.CreateTriangleModel(p2, p1, p5, lacouleur))
        tole.Children.Add(Dview.CreateTriangleModel(p2, p5, p6, lacouleur))
        tole.Children.Add(Dview.CreateTriangleModel(p1, p4, p8, lacouleur))
        tole.Children.Add(Dview.CreateTriangleModel(p1, p8, p5, lacouleur))
        tole.Children.Add(Dview.CreateTriangleModel(p8, p7, p6, lacouleur))
        tole.Children.Add(Dview.CreateTriangleModel(p8, p6, p5, lacouleur))
        tole.Children.Add(Dview.CreateTriangleModel(p3, p4, p1, lacouleur))
        tole.Children.Add(Dview.CreateTriangleModel(p3, p1, p2, lacouleur))



        ' These rotation fields are overwritten again by Init_boule, which Redraw calls after this
        ' method.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Media3D.Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        tole.Transform = myRotateTransform3D

    End Sub
    ''' <summary>
    ''' Creates a new camera and a white directional light for the current viewport, then adds that
    ''' light and a GhostWhite ambient light to both tole and boule, so the plate and the surface
    ''' share lighting.
    ''' </summary>
    Private Sub init_camera_light()
        myPCamera = New PerspectiveCamera()
        myDirectionalLight = New DirectionalLight()
        myDirectionalLight.Color = Colors.White
        ' Both objects have to exist before this call, because change_Position skips the camera
        ' and light while they are Nothing.
        change_Position()
        myPCamera.FieldOfView = 80
        myViewport3D.Camera = myPCamera

        tole.Children.Add(myDirectionalLight)
        boule.Children.Add(myDirectionalLight)

        Dim myAmbientLight As AmbientLight = New AmbientLight(Brushes.GhostWhite.Color)

        tole.Children.Add(myAmbientLight)
        boule.Children.Add(myAmbientLight)
    End Sub
    ''' <summary>
    ''' Places the camera on a sphere about the origin and aims it and the light at the origin.
    ''' Radius = NUD_SphereDiam.Maximum + (55 - zoom) * 0.1, so with maximum 10, zoom 55 gives 10,
    ''' zoom 100 gives 5.5 and zoom 0 gives 15.5. TrB_Alpha gives the elevation and TrB_Theta the
    ''' azimuth in degrees; alpha 0 and theta 0 put the camera at (10, 0, 0).
    ''' </summary>
    Public Sub change_Position()
        Dim vec As Point3D
        vec = Nothing
        Dim gama As Single = TrB_Alpha.Value
        ' At exactly 90 degrees the camera would look straight down along the default up direction
        ' (0, 1, 0), which leaves the view orientation undefined, so 89 is used instead.
        If TrB_Alpha.Value = 90 Then gama = 89
        vec.X = (NUD_SphereDiam.Maximum + (55 - TrB_Zoom.Value) * 10 / 100) * Math.Cos(gama * rad) * Math.Cos(TrB_Theta.Value * rad)
        vec.Y = (NUD_SphereDiam.Maximum + (55 - TrB_Zoom.Value) * 10 / 100) * Math.Sin(gama * rad)
        vec.Z = (NUD_SphereDiam.Maximum + (55 - TrB_Zoom.Value) * 10 / 100) * Math.Cos(gama * rad) * Math.Sin(TrB_Theta.Value * rad)

        lbl_HROT.Text = Math.Round(TrB_Theta.Value, 0).ToString + "°"
        lbl_VROT.Text = Math.Round(TrB_Alpha.Value, 0).ToString + "°"
        lbl_ZOOM.Text = Math.Round(TrB_Zoom.Value, 0).ToString + "%"

        If Not IsNothing(myPCamera) Then

            myPCamera.Position = vec

            myPCamera.LookDirection = New Point3D(-vec.X, -vec.Y, -vec.Z)
        End If
        ' The light shines in the viewing direction, so the faces turned toward the camera are
        ' lit.
        If Not IsNothing(myDirectionalLight) Then myDirectionalLight.Direction = New Point3D(-vec.X, -vec.Y, -vec.Z)

    End Sub
    ''' <summary>
    ''' Renders the visual at ElementHost1's current pixel size and 96 DPI.
    ''' </summary>
    Public Function ConvertToBitmapPF(uiElement As Visual, ByVal resolution As Single) As RenderTargetBitmap
        Dim bmp = New RenderTargetBitmap(ElementHost1.Width, ElementHost1.Height, 96, 96, PixelFormats.Default)
        bmp.Render(uiElement)
        Return bmp
    End Function

    ''' <summary>
    ''' Each trackbar only moves the camera and light; the geometry is not rebuilt.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrB_Alpha.Scroll
        change_Position()
    End Sub

    Private Sub TrackBar2_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrB_Zoom.Scroll
        change_Position()
    End Sub

    Private Sub TrackBar3_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrB_Theta.Scroll
        change_Position()
    End Sub

    Private Sub NUD_SphereDiam_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NUD_SphereDiam.ValueChanged
        If Type_data = "PRP" Then
        End If
    End Sub

    ''' <summary>
    ''' Each wheel event moves zoom by one step within the trackbar's range, and a zero delta counts
    ''' as zooming out. change_Position is called explicitly because setting Value in code does not
    ''' raise Scroll.
    ''' </summary>
    Private Sub laboule_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseWheel

        If e.Delta > 0 Then
            If TrB_Zoom.Value < TrB_Zoom.Maximum Then
                Me.TrB_Zoom.Value = TrB_Zoom.Value + 1
                change_Position()
            End If
        Else
            If TrB_Zoom.Value > TrB_Zoom.Minimum Then
                Me.TrB_Zoom.Value = TrB_Zoom.Value - 1
                change_Position()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any change of draw mode triggers a full scene rebuild.
    ''' </summary>
    Private Sub CB_drawmode_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CB_drawmode.SelectedIndexChanged
        Redraw()
    End Sub

    Private Sub CB_3Dprinter_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CB_3Dprinter.CheckedChanged
    End Sub

    Private Sub btn_actu_res_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_redraw.Click
        Cursor = Cursors.WaitCursor
        Redraw()
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Renders the current 3D view, converts it to a System.Drawing.Bitmap through an in-memory
    ''' PNG, and saves it to the chosen file.
    ''' </summary>
    Private Sub Btn_savepng_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_savepng.Click
        SaveFileDialog1.Title = "Save the sclabar as png"

        SaveFileDialog1.InitialDirectory = DirName_TORVATRO
        SaveFileDialog1.Filter = "Png files (*.png)|*.png"
        SaveFileDialog1.FileName = "Map_3D_view"

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim filetosave As String

            If Not (SaveFileDialog1.FileName = String.Empty) Then
                Cursor = Cursors.WaitCursor
                filetosave = SaveFileDialog1.FileName

                Dim bmp2 = ConvertToBitmapPF(UserControl11, 96)

                Dim stream = New System.IO.MemoryStream()
                Dim encoder = New System.Windows.Media.Imaging.PngBitmapEncoder()
                encoder.Frames.Add(BitmapFrame.Create(bmp2))

                encoder.Save(stream)

                ' SC is built from the stream, and GDI+ needs that stream to stay open until SC
                ' has been saved.
                Dim SC As New Bitmap(stream)


                SC.Save(filetosave, System.Drawing.Imaging.ImageFormat.Png)
                Cursor = Cursors.Default

                Dim MSGG As String = "The map has been saved"
                Dim Rslt3 As Windows.Forms.DialogResult
                Dim MSG3 As New MessageBox(MSGG, True, True, "succes")
                Rslt3 = MSG3.ShowDialog
                If Rslt3 = Windows.Forms.DialogResult.Yes Then
                ElseIf Rslt3 = Windows.Forms.DialogResult.No Then
                End If
            Else

            End If
        Else
        End If
    End Sub

End Class
