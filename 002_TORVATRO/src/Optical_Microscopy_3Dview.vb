' Shows a height map as a textured 3D surface in a WPF Viewport3D inside this Windows Form, and
' exports it as a binary STL file, a PNG snapshot or an MP4 video. A caller hands over a flat
' Single array through Sequenceplot, which keeps a copy and calls Initcontrol and then Redraw.
' Redraw rebuilds every model, visual and the viewport, and Init_boule turns the grid into a mesh
' painted with the current microscope image. The track bars and mouse wheel only move the camera
' and light through change_Position, without rebuilding geometry. The exports read the shared
' fields FPFP, nb_pix_X, nb_pix_Y and maxfp, so they need a prior Redraw.
Imports System.IO
Imports System.Windows.Media.Media3D
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Media.Imaging

''' <summary>
''' Holds the WPF 3D scene as fields so that each Redraw can drop and recreate it while the camera
''' handlers keep working on the current camera and light.
''' </summary>
Public Class Optical_Microscopy_3Dview
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Points to the rotation made by the latest Init_tole or Init_boule call. In Redraw,
    ''' Init_boule runs after Init_tole, so this ends up being the transform of boule.
    ''' </summary>
    Private myRotateTransform3D As RotateTransform3D
    Private myAxisAngleRotation3d As AxisAngleRotation3D


    ''' <summary>
    ''' Model group for the height-map surface and its lights. It is replaced by a new group on
    ''' every Redraw.
    ''' </summary>
    Private boule As New Model3DGroup
    ''' <summary>
    ''' Model group for the optional grey slab drawn under the surface. It also receives the lights
    ''' in init_camera_light, even when the slab is hidden.
    ''' </summary>
    Private tole As New Model3DGroup
    ''' <summary>
    ''' Model that carries the surface mesh. It survives across Redraws: Init_boule empties and
    ''' refills its mesh in place, and Redraw re-attaches it to the new boule.
    ''' </summary>
    Private PlanSectionGeometryModel3D_sample As New GeometryModel3D
    Private PlanmeshGeometry3D_sample As New MeshGeometry3D
    ''' <summary>
    ''' Cylinder groups for the three axis shafts. The paxe groups below hold the pieces placed at
    ''' the far end of each shaft.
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
    ''' <summary>
    ''' Shared by the boule and tole groups, so one direction change in change_Position relights
    ''' both.
    ''' </summary>
    Private myDirectionalLight As DirectionalLight
    ''' <summary>
    ''' Recreated on every Redraw and then assigned as the content of UserControl11.
    ''' </summary>
    Private myViewport3D As New System.Windows.Controls.Viewport3D
    Private myPCamera As PerspectiveCamera
    Private myModelVisual3D As New ModelVisual3D
    Private myModelVisual3D_tole As New ModelVisual3D

    ''' <summary>
    ''' Slab size in scene units. Initcontrol sets it to 15 by 0.1 by 15, and the axis origin and
    ''' lengths are derived from it.
    ''' </summary>
    Private X_tole As Single
    Private Y_tole As Single
    Private Z_tole As Single
    Dim PRM_XNIV(12) As Single
    Dim PRM_nblevel As Integer
    ''' <summary>
    ''' Grid size of the height map. FPFP is read as x + y * nb_pix_X, so it must hold at least
    ''' nb_pix_X * nb_pix_Y values.
    ''' </summary>
    Dim nb_pix_X As Integer
    Dim nb_pix_Y As Integer
    ''' <summary>
    ''' Working copy of the height map after the optional inversion. Init_boule and Init_boule_STL
    ''' read their heights from it.
    ''' </summary>
    Dim FPFP() As Single
    ' The height map as loaded; each Redraw starts again from it.
    Dim FPFP_src() As Single
    ''' <summary>
    ''' Largest height in FPFP. Elevation values are divided by it, so the tallest pixel reaches
    ''' exactly the elevation chosen in NUD_elevation.
    ''' </summary>
    Dim maxfp As Single
    Dim minfp As Single
    Dim Type_data As String ' DATA TYPE IN IMAGE PILE

    ''' <summary>
    ''' Multiplies the degree values of the track bars before Math.Sin and Math.Cos, which take
    ''' radians.
    ''' </summary>
    Dim rad As Single = 0.017453292
    Dim RAC2 As Single = Math.Sqrt(2.0#)
    ''' <summary>
    ''' Selects the first entry of each video combo box, so the Select Case blocks in
    ''' btn_video_maker_Click have a value to match. If the tole box starts checked, clearing it
    ''' raises CheckedChanged, whose handler wraps Redraw in a Try.
    ''' </summary>
    Private Sub Optical_Microscopy_3Dview_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CB_Show_Tole.Checked = False

        CB_VIDEO_HROT_EVOL.SelectedItem = CB_VIDEO_HROT_EVOL.Items(0)
        CB_VIDEO_VROT_EVOL.SelectedItem = CB_VIDEO_VROT_EVOL.Items(0)
        CB_VIDEO_ZOOM_EVOL.SelectedItem = CB_VIDEO_ZOOM_EVOL.Items(0)
        CB_VIDEO_CODEC.SelectedItem = CB_VIDEO_CODEC.Items(0)

        Lbl_hkl.Text = ""
    End Sub
    ''' <summary>
    ''' Sets the fixed scene sizes that Redraw uses for the slab and axes. It must run before
    ''' Redraw, which Sequenceplot guarantees.
    ''' </summary>
    Private Sub Initcontrol()

        ' *********************************************************************************
        ' INIT 3D OBJECT
        '*************************************

        Label14.Text = "Size (3-6):"

        ' The maximum of 10 also sets the camera's base distance in change_Position, not only the
        ' limit of this control.
        NUD_SphereDiam.Maximum = 10
        NUD_SphereDiam.Value = 6

        X_tole = 15
        Y_tole = 0.1
        Z_tole = 15

        ' Font and label failures are swallowed here, so the scene sizes above are already set
        ' even if this block throws.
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
    ''' Entry point for new data. A Nothing array leaves the whole view unchanged. Otherwise the
    ''' grid size and a private copy are stored, and the scene is rebuilt.
    ''' </summary>
    Sub Sequenceplot(ByRef tablo() As Single, ByRef Nb_Pixel_X As Integer, ByRef Nb_Pixel_Y As Integer)

        If tablo Is Nothing = False Then

            nb_pix_X = Nb_Pixel_X
            nb_pix_Y = Nb_Pixel_Y

            ' The copy keeps the caller's array untouched, and Redraw takes FPFP from it.
            FPFP_src = tablo.Clone

            ' These extremes are computed again by Redraw from FPFP, so they matter here only
            ' until Redraw runs.
            maxfp = tablo.AsParallel.Max
            minfp = tablo.AsParallel.Min

            ' Initcontrol must come before Redraw because Redraw reads X_tole, Y_tole and Z_tole
            ' to place the slab and axes.
            Initcontrol()

            Redraw()

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the whole scene from FPFP_src and the current check boxes. The order is fixed: the
    ''' data is prepared, the models are recreated, the slab is built if shown, then the axes, the
    ''' faces, the surface and finally the camera and lights. The new viewport is built last and
    ''' then swapped into UserControl11.
    ''' </summary>
    Private Sub Redraw()

        ' Each Redraw starts from the loaded data, so the inversion is applied once. The old
        ' maximum becomes 0. Example: 2..10 becomes 8..0, with the new max 8 and min 0.
        FPFP = FPFP_src.Clone
        ' These extremes cover the raw copy. When inversion is off they are the final values used
        ' for scaling.
        maxfp = FPFP.AsParallel.Max
        minfp = FPFP.AsParallel.Min
        If CB_inverse_value.Checked Then


            ' Each value becomes its distance below the old maximum. The subtraction is never
            ' positive, so Math.Abs only flips the sign.
            For f As Integer = 0 To FPFP.Length - 1
                FPFP(f) = Math.Abs(FPFP(f) - maxfp)
            Next

            maxfp = FPFP.AsParallel.Max
            minfp = FPFP.AsParallel.Min


        End If


        ' The groups and visuals are released and recreated so that no model stays attached to a
        ' visual of the previous viewport.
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


        ' The slab is built only when it will be shown. Otherwise tole stays an empty group that
        ' receives just the lights.
        If CB_Show_Tole.Checked = True Then

            Init_tole()

        End If


        ' All shafts start at the slab corner. With X_tole = 15, that corner is (-7.5, -0.05,
        ' -7.5). The X and Z shafts are 16.5 long and the Y shaft is 3.75 long.
        axeX = cylindre("X", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        axeY = cylindre("Y", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        axeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)

        ' Each end piece starts where its shaft stops. For X that is -7.5 + 16.5 = 9, and for Y it
        ' is -0.05 + 3.75 = 3.7.
        paxeX = cylindre("X", -X_tole / 2 + X_tole * 1.1, -Y_tole / 2, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        paxeY = cylindre("Y", -X_tole / 2, -Y_tole / 2 + X_tole * 0.25, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        paxeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2 + X_tole * 1.1, X_tole * 0.1, 0.25, 0, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)


        Fais_les_faces()

        ' Init_boule sets boule.Transform, and init_camera_light then adds the lights into the new
        ' boule and tole groups. Both need the groups created above.
        Init_boule()
        ' This has to follow the creation of myViewport3D, because init_camera_light assigns its
        ' camera.
        init_camera_light()


        ' ***********************************************************
        ' REFRESH IMAGE 3D VIEW
        ' ***********************************************************

        boule.Children.Remove(PlanSectionGeometryModel3D_sample)
        ' The group is new, so Remove finds nothing. The pair only guarantees the mesh model is a
        ' child exactly once, after the lights.
        boule.Children.Add(PlanSectionGeometryModel3D_sample)


        myModelVisual3D_tole.Content = Nothing
        myModelVisual3D_axeX.Content = Nothing
        myModelVisual3D_axeZ.Content = Nothing

        myModelVisual3D_paxeX.Content = Nothing
        myModelVisual3D_paxeZ.Content = Nothing
        myModelVisual3D.Content = Nothing

        ' Each visual gets its group here, but only the visuals added to the viewport below are
        ' rendered.
        myModelVisual3D.Content = boule
        myModelVisual3D_tole.Content = tole

        myModelVisual3D_axeX.Content = axeX
        myModelVisual3D_axeY.Content = axeY
        myModelVisual3D_axeZ.Content = axeZ


        myModelVisual3D_paxeX.Content = paxeX
        myModelVisual3D_paxeY.Content = paxeY
        myModelVisual3D_paxeZ.Content = paxeZ


        ' Surface first, then the slab and the axes when their boxes are checked. The lights live
        ' inside boule and tole, so they follow those visuals.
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


        RenderOptions.SetBitmapScalingMode(myViewport3D, Media.BitmapScalingMode.NearestNeighbor)
        ' The new viewport replaces whatever UserControl11 showed before.
        UserControl11.Content = myViewport3D
        RenderOptions.SetBitmapScalingMode(myViewport3D, Media.BitmapScalingMode.HighQuality)

    End Sub

    Dim ImgBsh0 As ImageBrush
    Dim PlanmeshGeometry3D_0 As New MeshGeometry3D
    Dim PlanSectionGeometryModel3D_0 As New GeometryModel3D


    ''' <summary>
    ''' Prepares a textured material for PlanSectionGeometryModel3D_0. Any failure is caught by the
    ''' empty Catch, so Redraw continues either way.
    ''' </summary>
    Private Sub Fais_les_faces()


        Dim imgbetter As ImageSource

        Try


            ' Loading and disposing at once only checks that the file opens. A missing file raises
            ' an exception, which sends control straight to the Catch.
            Dim lebitmap As Bitmap = Bitmap.FromFile(mypath & "\labouleimage.png")
            lebitmap.Dispose()

            ImgBsh0 = New ImageBrush(imgbetter)
            RenderOptions.SetBitmapScalingMode(ImgBsh0, BitmapScalingMode.NearestNeighbor)
            ImgBsh0.Stretch = Stretch.Fill
            ImgBsh0.TileMode = TileMode.None

            Dim mydiff As New Media3D.DiffuseMaterial(ImgBsh0)
            PlanSectionGeometryModel3D_0.Material = mydiff
            PlanSectionGeometryModel3D_0.BackMaterial = mydiff



        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Empties the transform group on the content of the visual held by UserControl11, and only
    ''' when that visual has content.
    ''' </summary>
    Sub Change_la_boule()

        Dim mymodelvisual As ModelVisual3D = UserControl11.Content

        If mymodelvisual.Content Is Nothing = False Then

            ' TryCast gives Nothing when the content's transform is not a Transform3DGroup.
            Dim elem = TryCast(mymodelvisual.Content.Transform, Transform3DGroup)
            elem.Children.Clear()

        End If

    End Sub

    ''' <summary>
    ''' Asks for an .stl path and writes the surface there through Init_boule_STL, with a wait
    ''' cursor around the work.
    ''' </summary>
    Private Sub btn_3D_printer_Click(sender As Object, e As EventArgs) Handles btn_3D_printer.Click

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' The snapshot is taken at the size of ElementHost1 before the dialog opens.
        Dim imgbetter As RenderTargetBitmap = ConvertToBitmapPF(UserControl11, 96)
        Dim stream2 As MemoryStream = New MemoryStream()
        Dim encoder2 As PngBitmapEncoder = New PngBitmapEncoder()
        Dim img As Bitmap


        encoder2.Frames.Add(BitmapFrame.Create(imgbetter))
        encoder2.Save(stream2)
        img = New Bitmap(stream2)

        Dim Path As String = "3D_printer.stl"

        ' SaveFileDialog1 is shared with the PNG button, so its filter is set again on every use.
        SaveFileDialog1.Filter = "3D printer files (*.stl)|*.stl"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then


            Path = SaveFileDialog1.FileName

            ' Uses the heights, grid size and maxfp left by the last Redraw, so the file matches
            ' the surface on screen.
            Init_boule_STL(Path)

            lbl_info.Visible = True
            Dim responce As DialogResult = New MessageBox("The file has been created in your data directory.", False, True, "info").ShowDialog

            Select Case responce

                Case Windows.Forms.DialogResult.Yes

                Case Windows.Forms.DialogResult.No

            End Select


        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Showing or hiding the axes needs a full rebuild, because the viewport's children are chosen
    ''' only inside Redraw. Errors, such as a change made before any data was loaded, are swallowed.
    ''' </summary>
    Private Sub CB_Shox_Axis_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Shox_Axis.CheckedChanged

        Try
            Redraw()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The slab geometry is built only when the box is checked, so toggling it rebuilds the whole
    ''' scene. Exceptions are caught and ignored.
    ''' </summary>
    Private Sub CB_Show_Tole_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Show_Tole.CheckedChanged

        Try
            Redraw()

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Builds the surface mesh from FPFP. Each grid cell becomes its own quad of four new vertices
    ''' and two triangles, with height on the WPF Y axis and the image of the current microscope
    ''' frame as the material.
    ''' </summary>
    Sub Init_boule()


        Dim myPositionCollection As New Point3DCollection
        Dim myPositionCollection_1 As Point3DCollection
        Dim myVector3DCollection As New Vector3DCollection
        Dim myPointCollection As New PointCollection
        Dim myTriangeIndicesCollection As New Int32Collection
        Dim myTriangeIndicesCollection_0(0) As Int32Collection
        Dim myPointCollection_0(0) As PointCollection
        Dim myPositionCollection_0(0) As Point3DCollection

        Dim mypoint1 As Point3D
        Dim mypoint2 As Point3D
        Dim mypoint3 As Point3D
        Dim mypoint4 As Point3D

        Dim xx As Single
        Dim xx_1 As Single
        Dim xxr As Single

        Dim yy As Single
        Dim yy_1 As Single
        Dim yyr As Single

        Dim zz As Single
        Dim zz_1 As Single
        Dim zz_2 As Single
        Dim zz_3 As Single
        Dim zzr As Single

        ' NUD_elevation gives the height, in scene units, of the tallest pixel.
        Dim PRM_niveau As Integer = Convert.ToInt32(NUD_elevation.Value)
        Dim ncc = Convert.ToInt32(NUD_SphereDiam.Value)
        ' Scales raw values to heights. With elevation 3 and maxfp 10, a pixel of 10 rises to 3
        ' and a pixel of 5 to 1.5. When maxfp is 0, this Single division gives Infinity, or NaN
        ' when the elevation is also 0.
        Dim keygene As Single = PRM_niveau / maxfp
        Dim rsxrsy As Single = Convert.ToSingle(ncc)
        Dim RAC2 As Single = Math.Sqrt(2.0#)


        ' The grid spans 15 units whatever its pixel count. For 100 pixels the step is 0.15.
        Dim Pas_materiel_X As Single = 15.0F / nb_pix_X
        Dim Pas_materiel_Y As Single = 15.0F / nb_pix_Y
        ' The mesh is reused across calls, so all three collections are emptied before new cells
        ' are appended.
        PlanmeshGeometry3D_sample.TextureCoordinates.Clear()

        PlanmeshGeometry3D_sample.TriangleIndices.Clear()
        PlanmeshGeometry3D_sample.Positions.Clear()
        PlanSectionGeometryModel3D_sample.Geometry = Nothing


        debut_PGB("3D plotting in progress", 0, 0)

        ' Starts at -4 because it grows by 4 before each cell's first use, which makes the cell
        ' bases 0, 4, 8 and so on, matching the four positions each cell appends.
        Dim nbfaces As Long = -4

        ' Goes to nb_pix_X - 2, because each cell also reads the next column and row. An N by M
        ' grid gives (N-1)*(M-1) cells.
        For xi As Integer = 0 To nb_pix_X - 2
            ' Centres the grid on the origin. With 100 pixels and step 0.15, xi = 0 gives (-50 +
            ' 0.5) * 0.15 = -7.425, and the last cell's right edge is +7.425.
            xx = (xi - nb_pix_X / 2 + 0.5) * Pas_materiel_X
            xx_1 = (xi - nb_pix_X / 2 + 1 + 0.5) * Pas_materiel_X


            ' Advances the progress bar on every 20th column only, which keeps the UI calls few.
            If xi Mod 20 = 0 Then
                active_PGB(xi, nb_pix_X - 2, 0, 0)
            End If

            For yi As Integer = 0 To nb_pix_Y - 2
                nbfaces = nbfaces + 4

                yy = (yi - nb_pix_Y / 2 + 0.5) * Pas_materiel_X
                yy_1 = (yi - nb_pix_Y / 2 + 1 + 0.5) * Pas_materiel_X

                ' The corners are read as x + y * nb_pix_X. zz is (x, y+1), zz_1 is (x, y), zz_2
                ' is (x+1, y) and zz_3 is (x+1, y+1).
                zz = FPFP(xi + (yi + 1) * nb_pix_X) * keygene
                zz_1 = FPFP(xi + (yi) * nb_pix_X) * keygene
                zz_2 = FPFP(xi + 1 + (yi) * nb_pix_X) * keygene
                zz_3 = FPFP(xi + 1 + (yi + 1) * nb_pix_X) * keygene


                ' Heights go on the WPF Y axis and the grid's y direction on the Z axis, so the
                ' surface lies flat under the default camera up direction.
                mypoint1 = New Point3D(xx, zz, yy_1)
                mypoint2 = New Point3D(xx, zz_1, yy)
                mypoint3 = New Point3D(xx_1, zz_2, yy)
                mypoint4 = New Point3D(xx_1, zz_3, yy_1)

                ' The quad is split along its 0 to 2 diagonal, from (x, y+1) to (x+1, y). The
                ' triangles are (0, 1, 2) and (0, 2, 3).
                PlanmeshGeometry3D_sample.TriangleIndices.Add(0 + nbfaces)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(1 + nbfaces)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(2 + nbfaces)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(0 + nbfaces)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(2 + nbfaces)
                PlanmeshGeometry3D_sample.TriangleIndices.Add(3 + nbfaces)


                PlanmeshGeometry3D_sample.Positions.Add(mypoint1)
                PlanmeshGeometry3D_sample.Positions.Add(mypoint2)
                PlanmeshGeometry3D_sample.Positions.Add(mypoint3)
                PlanmeshGeometry3D_sample.Positions.Add(mypoint4)


                ' Texture coordinates reuse the world x and y of each vertex, so the image is laid
                ' out the same way as the grid.
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New Windows.Point(xx, yy_1))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New Windows.Point(xx, yy))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New Windows.Point(xx_1, yy))
                PlanmeshGeometry3D_sample.TextureCoordinates.Add(New Windows.Point(xx_1, yy_1))


            Next

        Next

        ' The mesh is attached again only after it is filled, because Geometry was set to Nothing
        ' at the start.
        PlanSectionGeometryModel3D_sample.Geometry = PlanmeshGeometry3D_sample


        Dim test As New Size(nb_pix_X, nb_pix_Y)

        ' GetHbitmap makes a new GDI bitmap that the caller owns. DeleteObject below frees it once
        ' WPF has its own copy.
        Dim hBmp As IntPtr = Optical_Microscopy_Interface.les_images(Optical_Microscopy_Interface.num_current_image).IMAGE_L_Image.GetHbitmap
        Dim imgbetter As ImageSource = Interop.Imaging.CreateBitmapSourceFromHBitmap(hBmp, IntPtr.Zero, Int32Rect.Empty, BitmapSizeOptions.FromEmptyOptions())
        DeleteObject(hBmp)
        ImgBsh0 = New ImageBrush(imgbetter)
        RenderOptions.SetBitmapScalingMode(ImgBsh0, BitmapScalingMode.NearestNeighbor)
        ImgBsh0.Stretch = Stretch.Fill
        ImgBsh0.TileMode = TileMode.None
        Dim mydiff As New Media3D.DiffuseMaterial(ImgBsh0)
        ' Only BackMaterial is assigned, so WPF paints only the faces it treats as back faces.
        PlanSectionGeometryModel3D_sample.BackMaterial = mydiff

        fin_PGB()

        ' Gives boule a fresh identity rotation about Z and stores it in the shared rotation
        ' fields.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D With {
            .Axis = New Vector3D(0, 0, 1),
            .Angle = 0
        }

        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        boule.Transform = myRotateTransform3D

    End Sub

    ''' <summary>
    ''' Writes the surface as a binary STL. The file has an 80-byte header, an Int32 triangle count,
    ''' then per triangle 12 Singles (normal and three vertices) and a UInt16 attribute. The top is
    ''' closed by four side walls and a floor at height 0. At the end the display mesh is rebuilt.
    ''' </summary>
    Sub Init_boule_STL(lefichier As String)


        Dim myPositionCollection As New Point3DCollection
        Dim myPositionCollection_1 As Point3DCollection
        Dim myVector3DCollection As New Vector3DCollection
        Dim myPointCollection As New PointCollection
        Dim myTriangeIndicesCollection As New Int32Collection
        Dim myTriangeIndicesCollection_0(0) As Int32Collection
        Dim myPointCollection_0(0) As PointCollection
        Dim myPositionCollection_0(0) As Point3DCollection

        Dim mypoint1 As Point3D
        Dim mypoint2 As Point3D
        Dim mypoint3 As Point3D
        Dim mypoint4 As Point3D

        Dim xx As Single
        Dim xx_1 As Single
        Dim xxr As Single

        Dim yy As Single
        Dim yy_1 As Single
        Dim yyr As Single

        Dim zz As Single
        Dim zz_1 As Single
        Dim zz_2 As Single
        Dim zz_3 As Single
        Dim zzr As Single

        Dim PRM_niveau As Integer = Convert.ToInt32(NUD_elevation.Value)
        Dim ncc = Convert.ToInt32(NUD_SphereDiam.Value)
        Dim keygene As Single = PRM_niveau / maxfp
        Dim rsxrsy As Single = Convert.ToSingle(ncc)
        Dim RAC2 As Single = Math.Sqrt(2.0#)


        Dim Pas_materiel_X As Single = 15.0F / nb_pix_X
        Dim Pas_materiel_Y As Single = 15.0F / nb_pix_Y
        ' The display mesh is emptied here too, so Init_boule at the end of this method has to
        ' rebuild it.
        PlanmeshGeometry3D_sample.TextureCoordinates.Clear()

        PlanmeshGeometry3D_sample.TriangleIndices.Clear()
        PlanmeshGeometry3D_sample.Positions.Clear()
        PlanSectionGeometryModel3D_sample.Geometry = Nothing

        Dim myNormal As Vector3D

        '#########################################################################################################################
        ' WRITE THE STL FILE
        '#########################################################################################################################

        Dim Attribute As UInt16 = 0
        Dim F As New FileInfo(lefichier)
        ' FileInfo.Delete does nothing when the file does not exist. The stream below then starts
        ' an empty file, so no stale bytes remain past the new end.
        F.Delete()
        Dim NF As Integer

        ' Triangle count. The top gives 2 per cell, each y edge gives 2 per column and each x edge
        ' gives 2 per row, and the floor adds 2. For a 3 by 3 grid that is 8 + 8 + 8 + 2 = 26.
        NF = (nb_pix_X - 1) * (nb_pix_Y - 1) * 2 + (nb_pix_X - 1) * 4 + (nb_pix_Y - 1) * 4 + 2

        Dim fs As New FileStream(lefichier, FileMode.OpenOrCreate, FileAccess.Write)
        Dim bw As New BinaryWriter(fs)

        ' BinaryWriter writes this 79-character string with a one-byte length prefix, which gives
        ' exactly the 80-byte STL header.
        bw.Write("1234567890123456789012345678901234567890123456789012345678901234567890123456789")


        ' An Integer is written as the 4-byte little-endian count that follows the header.
        bw.Write(NF)

        debut_PGB("Bulding STL 3D file in progress", 0, 0)
        Dim myColor As Color = Color.FromArgb(255, 255, 0, 0)

        For xi As Integer = 0 To nb_pix_X - 2
            xx = (xi - nb_pix_X / 2 + 0.5) * Pas_materiel_X
            xx_1 = (xi - nb_pix_X / 2 + 1 + 0.5) * Pas_materiel_X


            If xi Mod 20 = 0 Then
                active_PGB(xi, nb_pix_X - 2, 0, 0)
            End If

            For yi As Integer = 0 To nb_pix_Y - 2

                yy = (yi - nb_pix_Y / 2 + 0.5) * Pas_materiel_X
                yy_1 = (yi - nb_pix_Y / 2 + 1 + 0.5) * Pas_materiel_X

                zz = FPFP(xi + (yi + 1) * nb_pix_X) * keygene
                zz_1 = FPFP(xi + (yi) * nb_pix_X) * keygene
                zz_2 = FPFP(xi + 1 + (yi) * nb_pix_X) * keygene
                zz_3 = FPFP(xi + 1 + (yi + 1) * nb_pix_X) * keygene


                ' Unlike the display mesh, height goes on Z here. The file therefore lies with its
                ' base on the Z = 0 plane.
                mypoint1 = New Point3D(xx, yy_1, zz)
                mypoint2 = New Point3D(xx, yy, zz_1)
                mypoint3 = New Point3D(xx_1, yy, zz_2)
                mypoint4 = New Point3D(xx_1, yy_1, zz_3)


                ' The quad is split along the other diagonal than on screen, from point 2 (x, y)
                ' to point 4 (x+1, y+1). The triangles are (1, 2, 4) and (4, 2, 3).
                myNormal = Dview.CalculateNormal(mypoint1, mypoint2, mypoint4)

                bw.Write(CType(myNormal.X, Single))
                bw.Write(CType(myNormal.Y, Single))
                bw.Write(CType(myNormal.Z, Single))

                ' Each coordinate is scaled by 10, so the 15-unit grid becomes 150 units in the
                ' file.
                bw.Write(CType(mypoint1.X * 10, Single))
                bw.Write(CType(mypoint1.Y * 10, Single))
                bw.Write(CType(mypoint1.Z * 10, Single))

                bw.Write(CType(mypoint2.X * 10, Single))
                bw.Write(CType(mypoint2.Y * 10, Single))
                bw.Write(CType(mypoint2.Z * 10, Single))

                bw.Write(CType(mypoint4.X * 10, Single))
                bw.Write(CType(mypoint4.Y * 10, Single))
                bw.Write(CType(mypoint4.Z * 10, Single))

                ' The 2-byte attribute field closes each 50-byte triangle record.
                bw.Write(Attribute)

                myNormal = Dview.CalculateNormal(mypoint4, mypoint2, mypoint3)

                bw.Write(CType(myNormal.X, Single))
                bw.Write(CType(myNormal.Y, Single))
                bw.Write(CType(myNormal.Z, Single))

                bw.Write(CType(mypoint4.X * 10, Single))
                bw.Write(CType(mypoint4.Y * 10, Single))
                bw.Write(CType(mypoint4.Z * 10, Single))

                bw.Write(CType(mypoint2.X * 10, Single))
                bw.Write(CType(mypoint2.Y * 10, Single))
                bw.Write(CType(mypoint2.Z * 10, Single))

                bw.Write(CType(mypoint3.X * 10, Single))
                bw.Write(CType(mypoint3.Y * 10, Single))
                bw.Write(CType(mypoint3.Z * 10, Single))

                bw.Write(Attribute)

                ' Only the first row of cells adds the wall along the low y edge. Each cell
                ' contributes two triangles that join its edge to height 0.
                If yi = 0 Then


                    ' The floor point under corner (x, y). The wall is the quad between points 2
                    ' and 3 and their floor points.
                    Dim mypoint1A As New Point3D(xx, yy, 0)

                    myNormal = Dview.CalculateNormal(mypoint2, mypoint1A, mypoint3)


                    bw.Write(CType(myNormal.X, Single))
                    bw.Write(CType(myNormal.Y, Single))
                    bw.Write(CType(myNormal.Z, Single))

                    bw.Write(CType(mypoint2.X * 10, Single))
                    bw.Write(CType(mypoint2.Y * 10, Single))
                    bw.Write(CType(mypoint2.Z * 10, Single))

                    bw.Write(CType(mypoint1A.X * 10, Single))
                    bw.Write(CType(mypoint1A.Y * 10, Single))
                    bw.Write(CType(mypoint1A.Z * 10, Single))

                    bw.Write(CType(mypoint3.X * 10, Single))
                    bw.Write(CType(mypoint3.Y * 10, Single))
                    bw.Write(CType(mypoint3.Z * 10, Single))

                    bw.Write(Attribute)

                    Dim mypoint2A As New Point3D(xx_1, yy, 0)

                    myNormal = Dview.CalculateNormal(mypoint1A, mypoint2A, mypoint3)

                    bw.Write(CType(myNormal.X, Single))
                    bw.Write(CType(myNormal.Y, Single))
                    bw.Write(CType(myNormal.Z, Single))

                    bw.Write(CType(mypoint1A.X * 10, Single))
                    bw.Write(CType(mypoint1A.Y * 10, Single))
                    bw.Write(CType(mypoint1A.Z * 10, Single))

                    bw.Write(CType(mypoint2A.X * 10, Single))
                    bw.Write(CType(mypoint2A.Y * 10, Single))
                    bw.Write(CType(mypoint2A.Z * 10, Single))

                    bw.Write(CType(mypoint3.X * 10, Single))
                    bw.Write(CType(mypoint3.Y * 10, Single))
                    bw.Write(CType(mypoint3.Z * 10, Single))

                    bw.Write(Attribute)

                End If


                ' The wall along the high y edge. With a grid of two rows, yi = 0 is also the last
                ' row, so both y walls come from the same cells, as the count in NF expects.
                If yi = nb_pix_Y - 2 Then

                    Dim mypoint1A As New Point3D(xx, yy_1, 0)

                    myNormal = Dview.CalculateNormal(mypoint4, mypoint1A, mypoint1)


                    bw.Write(CType(myNormal.X, Single))
                    bw.Write(CType(myNormal.Y, Single))
                    bw.Write(CType(myNormal.Z, Single))

                    bw.Write(CType(mypoint4.X * 10, Single))
                    bw.Write(CType(mypoint4.Y * 10, Single))
                    bw.Write(CType(mypoint4.Z * 10, Single))

                    bw.Write(CType(mypoint1A.X * 10, Single))
                    bw.Write(CType(mypoint1A.Y * 10, Single))
                    bw.Write(CType(mypoint1A.Z * 10, Single))

                    bw.Write(CType(mypoint1.X * 10, Single))
                    bw.Write(CType(mypoint1.Y * 10, Single))
                    bw.Write(CType(mypoint1.Z * 10, Single))

                    bw.Write(Attribute)

                    Dim mypoint2A As New Point3D(xx_1, yy_1, 0)

                    myNormal = Dview.CalculateNormal(mypoint4, mypoint2A, mypoint1A)

                    bw.Write(CType(myNormal.X, Single))
                    bw.Write(CType(myNormal.Y, Single))
                    bw.Write(CType(myNormal.Z, Single))

                    bw.Write(CType(mypoint4.X * 10, Single))
                    bw.Write(CType(mypoint4.Y * 10, Single))
                    bw.Write(CType(mypoint4.Z * 10, Single))

                    bw.Write(CType(mypoint2A.X * 10, Single))
                    bw.Write(CType(mypoint2A.Y * 10, Single))
                    bw.Write(CType(mypoint2A.Z * 10, Single))

                    bw.Write(CType(mypoint1A.X * 10, Single))
                    bw.Write(CType(mypoint1A.Y * 10, Single))
                    bw.Write(CType(mypoint1A.Z * 10, Single))

                    bw.Write(Attribute)

                End If

                ' The wall along the low x edge is built from the first column, using points 1 and
                ' 2 and their floor points.
                If xi = 0 Then


                    Dim mypoint1A As New Point3D(xx, yy, 0)

                    myNormal = Dview.CalculateNormal(mypoint1, mypoint1A, mypoint2)

                    bw.Write(CType(myNormal.X, Single))
                    bw.Write(CType(myNormal.Y, Single))
                    bw.Write(CType(myNormal.Z, Single))

                    bw.Write(CType(mypoint1.X * 10, Single))
                    bw.Write(CType(mypoint1.Y * 10, Single))
                    bw.Write(CType(mypoint1.Z * 10, Single))

                    bw.Write(CType(mypoint1A.X * 10, Single))
                    bw.Write(CType(mypoint1A.Y * 10, Single))
                    bw.Write(CType(mypoint1A.Z * 10, Single))

                    bw.Write(CType(mypoint2.X * 10, Single))
                    bw.Write(CType(mypoint2.Y * 10, Single))
                    bw.Write(CType(mypoint2.Z * 10, Single))

                    bw.Write(Attribute)

                    Dim mypoint4A As New Point3D(xx, yy_1, 0)

                    myNormal = Dview.CalculateNormal(mypoint1, mypoint4A, mypoint1A)

                    bw.Write(CType(myNormal.X, Single))
                    bw.Write(CType(myNormal.Y, Single))
                    bw.Write(CType(myNormal.Z, Single))

                    bw.Write(CType(mypoint1.X * 10, Single))
                    bw.Write(CType(mypoint1.Y * 10, Single))
                    bw.Write(CType(mypoint1.Z * 10, Single))

                    bw.Write(CType(mypoint4A.X * 10, Single))
                    bw.Write(CType(mypoint4A.Y * 10, Single))
                    bw.Write(CType(mypoint4A.Z * 10, Single))

                    bw.Write(CType(mypoint1A.X * 10, Single))
                    bw.Write(CType(mypoint1A.Y * 10, Single))
                    bw.Write(CType(mypoint1A.Z * 10, Single))

                    bw.Write(Attribute)

                End If


                ' The wall along the high x edge is built from the last column, using points 3 and
                ' 4.
                If xi = nb_pix_X - 2 Then

                    Dim mypoint1A As New Point3D(xx_1, yy, 0)

                    myNormal = Dview.CalculateNormal(mypoint3, mypoint1A, mypoint4)


                    bw.Write(CType(myNormal.X, Single))
                    bw.Write(CType(myNormal.Y, Single))
                    bw.Write(CType(myNormal.Z, Single))

                    bw.Write(CType(mypoint3.X * 10, Single))
                    bw.Write(CType(mypoint3.Y * 10, Single))
                    bw.Write(CType(mypoint3.Z * 10, Single))

                    bw.Write(CType(mypoint1A.X * 10, Single))
                    bw.Write(CType(mypoint1A.Y * 10, Single))
                    bw.Write(CType(mypoint1A.Z * 10, Single))

                    bw.Write(CType(mypoint4.X * 10, Single))
                    bw.Write(CType(mypoint4.Y * 10, Single))
                    bw.Write(CType(mypoint4.Z * 10, Single))

                    bw.Write(Attribute)

                    Dim mypoint4A As New Point3D(xx_1, yy_1, 0)

                    myNormal = Dview.CalculateNormal(mypoint1A, mypoint4A, mypoint4)


                    bw.Write(CType(myNormal.X, Single))
                    bw.Write(CType(myNormal.Y, Single))
                    bw.Write(CType(myNormal.Z, Single))

                    bw.Write(CType(mypoint1A.X * 10, Single))
                    bw.Write(CType(mypoint1A.Y * 10, Single))
                    bw.Write(CType(mypoint1A.Z * 10, Single))

                    bw.Write(CType(mypoint4A.X * 10, Single))
                    bw.Write(CType(mypoint4A.Y * 10, Single))
                    bw.Write(CType(mypoint4A.Z * 10, Single))

                    bw.Write(CType(mypoint4.X * 10, Single))
                    bw.Write(CType(mypoint4.Y * 10, Single))
                    bw.Write(CType(mypoint4.Z * 10, Single))

                    bw.Write(Attribute)

                End If

            Next

        Next

        ' The floor spans the outer corners of the grid. These match the first and last cell
        ' edges, so it meets the bottom of all four walls.
        xx = (-nb_pix_X / 2 + 0.5) * Pas_materiel_X
        xx_1 = (nb_pix_X / 2 - 0.5) * Pas_materiel_X

        yy = (-nb_pix_Y / 2 + 0.5) * Pas_materiel_X
        yy_1 = (nb_pix_Y / 2 - 0.5) * Pas_materiel_X


        mypoint1 = New Point3D(xx, yy_1, 0)
        mypoint2 = New Point3D(xx, yy, 0)
        mypoint3 = New Point3D(xx_1, yy, 0)
        mypoint4 = New Point3D(xx_1, yy_1, 0)

        ' Two floor triangles split along the point 2 to point 4 diagonal. They close the count to
        ' NF.
        myNormal = Dview.CalculateNormal(mypoint4, mypoint2, mypoint1)

        bw.Write(CType(myNormal.X, Single))
        bw.Write(CType(myNormal.Y, Single))
        bw.Write(CType(myNormal.Z, Single))

        bw.Write(CType(mypoint4.X * 10, Single))
        bw.Write(CType(mypoint4.Y * 10, Single))
        bw.Write(CType(mypoint4.Z * 10, Single))

        bw.Write(CType(mypoint2.X * 10, Single))
        bw.Write(CType(mypoint2.Y * 10, Single))
        bw.Write(CType(mypoint2.Z * 10, Single))

        bw.Write(CType(mypoint1.X * 10, Single))
        bw.Write(CType(mypoint1.Y * 10, Single))
        bw.Write(CType(mypoint1.Z * 10, Single))

        bw.Write(Attribute)

        myNormal = Dview.CalculateNormal(mypoint3, mypoint2, mypoint4)

        bw.Write(CType(myNormal.X, Single))
        bw.Write(CType(myNormal.Y, Single))
        bw.Write(CType(myNormal.Z, Single))

        bw.Write(CType(mypoint3.X * 10, Single))
        bw.Write(CType(mypoint3.Y * 10, Single))
        bw.Write(CType(mypoint3.Z * 10, Single))

        bw.Write(CType(mypoint2.X * 10, Single))
        bw.Write(CType(mypoint2.Y * 10, Single))
        bw.Write(CType(mypoint2.Z * 10, Single))

        bw.Write(CType(mypoint4.X * 10, Single))
        bw.Write(CType(mypoint4.Y * 10, Single))
        bw.Write(CType(mypoint4.Z * 10, Single))

        bw.Write(Attribute)

        ' Closing the writer also closes the FileStream and flushes the bytes to disk.
        bw.Close()

        fin_PGB()
        ' Restores the on-screen mesh that was cleared at the start of this method.
        Init_boule()


    End Sub

    ''' <summary>
    ''' Renders NUD_video_NBFRAMES frames. Before each frame, the three track bars are moved along
    ''' the chosen curve from their start to their end values, and the viewport is captured into an
    ''' MPEG4 or H264 file. The host is enlarged for the capture and restored afterwards.
    ''' </summary>
    Private Sub btn_video_maker_Click(sender As Object, e As EventArgs) Handles btn_video_maker.Click

        ' Create our dialog
        Dim dlg As New SaveFileDialog()
        dlg.Title = "Save your Movie As...."
        dlg.InitialDirectory = DirName_TORVATRO
        dlg.FileName = "TORVATRO_OPTI_VIDEO.mp4"
        dlg.Filter = "MPEG4 files (*.mp4)|*.mp4"
        If (dlg.ShowDialog() = DialogResult.OK) Then

            If dlg.FileName <> String.Empty Then

                ' Scales the host by quality / 2 for sharper frames. A quality of 4 turns 500
                ' pixels into 1000. The Finally block divides it back.
                ElementHost1.Width = Convert.ToInt32(ElementHost1.Width * NUD_VIDEO_QUALITY.Value / 2)
                ElementHost1.Height = Convert.ToInt32(ElementHost1.Height * NUD_VIDEO_QUALITY.Value / 2)

                Dim video_width As Integer = ElementHost1.Width
                Dim video_height As Integer = ElementHost1.Height

                ' Width and height are rounded up to even numbers for the writer, so 701 becomes
                ' 702.
                If video_width Mod 2 > 0 Then
                    video_width += 1
                End If

                If video_height Mod 2 > 0 Then
                    video_height += 1
                End If

                ' Create our output file writer
                Dim videoWriter = New Accord.Video.FFMPEG.VideoFileWriter
                Dim filename As String = ""


                ' The codec combo box picks the encoder. The file name is taken only for these two
                ' entries.
                Select Case CB_VIDEO_CODEC.SelectedItem

                    Case "MPEG4"
                        filename = dlg.FileName
                        videoWriter.Open(filename, video_width, video_height, NUD_video_FPS.Value, Accord.Video.FFMPEG.VideoCodec.MPEG4)
                    Case "H264"
                        filename = dlg.FileName
                        videoWriter.Open(filename, video_width, video_height, NUD_video_FPS.Value, Accord.Video.FFMPEG.VideoCodec.H264)
                End Select

                Dim lebitmap As New Bitmap(video_width, video_height, System.Drawing.Imaging.PixelFormat.Format24bppRgb)

                Dim HROT_start As Single = NUD_video_ROT_H_START.Value
                Dim VROT_start As Single = NUD_video_ROT_V_START.Value
                Dim ZOOM_start As Single = NUD_video_ZOOM_START.Value
                Dim HROT_end As Single = NUD_video_ROT_H_END.Value
                Dim VROT_end As Single = NUD_video_ROT_V_END.Value
                Dim ZOOM_end As Single = NUD_video_ZOOM_END.Value
                ' Ranges are end minus start. A start of 30 and an end of 90 give a range of 60.
                Dim HROT_range As Single = NUD_video_ROT_H_END.Value - NUD_video_ROT_H_START.Value
                Dim VROT_range As Single = NUD_video_ROT_V_END.Value - NUD_video_ROT_V_START.Value
                Dim ZOOM_range As Single = NUD_video_ZOOM_END.Value - NUD_video_ZOOM_START.Value

                Dim NB_FRAME As Single = NUD_video_NBFRAMES.Value

                debut_PGB("Making Video", 0, 0)

                Try
                ' With t = ix / (NB_FRAME - 1), the first frame has t = 0 and the last has t = 1.
                For ix As Single = 0 To NB_FRAME - 1

                    active_PGB(ix, NB_FRAME - 1, 0, 0)
                    Select Case CB_VIDEO_HROT_EVOL.SelectedItem
                        Case "Linear"
                            ' Linear: start + range * t, clamped to 0..360. For start 0, end 90
                            ' and 10 frames, frame 3 gets 30.
                            TrB_Theta.Value = Math.Min(Math.Max(HROT_start + HROT_range * ix / (NB_FRAME - 1), 0), 360)
                        Case "Triangle"

                            ' Triangle: rises at twice the linear rate up to start + range at the
                            ' middle, then falls back to start on the last frame. With 11 frames,
                            ' frame 5 reaches the end value and frame 10 returns to start.
                            If ix < NB_FRAME / 2 Then
                                TrB_Theta.Value = Math.Min(Math.Max(HROT_start + HROT_range * ix / (NB_FRAME - 1) * 2, 0), 360)
                            Else
                                TrB_Theta.Value = Math.Min(Math.Max(HROT_start - HROT_range * ix / (NB_FRAME - 1) * 2 + HROT_range * 2, 0), 360)

                            End If
                        Case "Sinus"
                            ' Sinus: one full period over the clip. It goes start, then end at a
                            ' quarter, start at the half, start - (end - start) at three quarters,
                            ' and start again at the last frame.
                            Dim temp As Single = ix / (NB_FRAME - 1) * 2 * Math.PI
                            Dim result As Single = HROT_start + Math.Sin(temp) * HROT_end - Math.Sin(temp) * HROT_start

                            ' The horizontal angle wraps instead of clamping. A result of -30
                            ' becomes 330.
                            If result >= 0 And result <= 360 Then

                                TrB_Theta.Value = result
                            Else
                                TrB_Theta.Value = (360 + result) Mod 360

                            End If

                        Case "Half Sinus"
                            Dim temp As Single = ix / (NB_FRAME - 1) * 2 * Math.PI
                            ' Half Sinus: sin(pi * t) goes from start up to end at the middle
                            ' frame and back to start.
                            TrB_Theta.Value = Math.Min(Math.Max(HROT_start + Math.Sin(temp / 2) * HROT_end - Math.Sin(temp / 2) * HROT_start, 0), 360)

                    End Select

                    Select Case CB_VIDEO_VROT_EVOL.SelectedItem
                        Case "Linear"
                            TrB_Alpha.Value = Math.Min(Math.Max(VROT_start + VROT_range * ix / (NB_FRAME - 1), 0), 360)
                        Case "Triangle"

                            If ix < NB_FRAME / 2 Then
                                TrB_Alpha.Value = Math.Min(Math.Max(VROT_start + VROT_range * ix / (NB_FRAME - 1) * 2, 0), 360)
                            Else
                                TrB_Alpha.Value = Math.Min(Math.Max(VROT_start - VROT_range * ix / (NB_FRAME - 1) * 2 + VROT_range * 2, 0), 360)

                            End If
                        Case "Sinus"
                            Dim temp As Single = ix / (NB_FRAME - 1) * 2 * Math.PI
                            Dim result As Single = VROT_start + Math.Sin(temp) * VROT_end - Math.Sin(temp) * VROT_start

                            ' The vertical angle in Sinus mode is clamped to the track bar's own
                            ' limits rather than to 0..360.
                            TrB_Alpha.Value = Math.Min(Math.Max(result, TrB_Alpha.Minimum), TrB_Alpha.Maximum)

                        Case "Half Sinus"
                            Dim temp As Single = ix / (NB_FRAME - 1) * 2 * Math.PI
                            TrB_Alpha.Value = Math.Min(Math.Max(VROT_start + Math.Sin(temp / 2) * VROT_end - Math.Sin(temp / 2) * VROT_start, 0), 360)

                    End Select

                    Select Case CB_VIDEO_ZOOM_EVOL.SelectedItem
                        Case "Linear"
                            ' Zoom values are clamped to 0..100 in every mode.
                            TrB_Zoom.Value = Math.Min(Math.Max(ZOOM_start + ZOOM_range * ix / (NB_FRAME - 1), 0), 100)
                        Case "Triangle"

                            If ix < NB_FRAME / 2 Then
                                TrB_Zoom.Value = Math.Min(Math.Max(ZOOM_start + ZOOM_range * ix / (NB_FRAME - 1) * 2, 0), 100)
                            Else
                                TrB_Zoom.Value = Math.Min(Math.Max(ZOOM_start - ZOOM_range * ix / (NB_FRAME - 1) * 2 + ZOOM_range * 2, 0), 100)

                            End If
                        Case "Sinus"
                            Dim temp As Single = ix / (NB_FRAME - 1) * 2 * Math.PI
                            TrB_Zoom.Value = Math.Min(Math.Max(ZOOM_start + Math.Sin(temp) * ZOOM_end - Math.Sin(temp) * ZOOM_start, 0), 100)

                        Case "Half Sinus"
                            Dim temp As Single = ix / (NB_FRAME - 1) * 2 * Math.PI
                            TrB_Zoom.Value = Math.Min(Math.Max(ZOOM_start + Math.Sin(temp / 2) * ZOOM_end - Math.Sin(temp / 2) * ZOOM_start, 0), 100)

                    End Select

                    ' Moves the camera and light to the new track bar values before the capture.
                    ' Assigning TrackBar.Value in code does not raise Scroll.
                    change_Position()
                    ' Lets pending window messages, such as the label and track bar repaints, run
                    ' before the frame is captured.
                    System.Windows.Forms.Application.DoEvents()

                    ' Renders UserControl11 at the even video size and 96 DPI, so the frame
                    ' matches the size given to videoWriter.Open.
                    Dim bmp As New RenderTargetBitmap(video_width, video_height, 96, 96, PixelFormats.[Default])
                    Dim vis As Visual = DirectCast(UserControl11, Visual)


                    bmp.Render(vis)
                    Dim stream4 As New MemoryStream()
                    Dim encoder4 As New PngBitmapEncoder()
                    encoder4.Frames.Add(BitmapFrame.Create(bmp))
                    encoder4.Save(stream4)
                    Dim bmpfinal As New Bitmap(stream4)

                    ' The frame goes through PNG into a System.Drawing Bitmap, because the writer
                    ' takes GDI bitmaps. Both are released after each frame.
                    videoWriter.WriteVideoFrame(bmpfinal)
                    bmpfinal.Dispose()
                    stream4.Dispose()

                Next
                Finally

                ' Runs even when a frame fails, so the progress bar ends, the file is closed and
                ' the host gets its size back.
                fin_PGB()

                ' Close the video file
                videoWriter.Close()

                ' Reverses the enlargement above: 1000 / 4 * 2 gives back 500.
                ElementHost1.Width = Convert.ToInt32(ElementHost1.Width / NUD_VIDEO_QUALITY.Value * 2)
                ElementHost1.Height = Convert.ToInt32(ElementHost1.Height / NUD_VIDEO_QUALITY.Value * 2)
                End Try

                Dim message As New MessageBox("The file " & filename & vbCrLf & " has been created", False, False, "succes")

            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the grey slab as a box centred on the origin, with two triangles per face, and gives
    ''' it an identity rotation about Z.
    ''' </summary>
    Sub Init_tole()

        ' Half extents. The default sizes give 7.5, 0.05 and 7.5.
        Dim XL = X_tole / 2.0#
        Dim YL = Y_tole / 2.0#
        Dim ZL = Z_tole / 2.0#

        Dim POINT1 As Point3D
        Dim POINT2 As Point3D
        Dim POINT3 As Point3D
        Dim POINT4 As Point3D
        Dim POINT5 As Point3D
        Dim POINT6 As Point3D
        Dim POINT7 As Point3D
        Dim POINT8 As Point3D

        Dim color1 As Color

        color1 = New Color
        color1 = Windows.Media.Color.FromArgb(255, 155, 155, 155)

        ' Points 1 to 4 lie on the lower Y face and points 5 to 8 on the upper one, in the same
        ' order around the box.
        POINT1 = New Point3D(-XL, -YL, -ZL)
        POINT2 = New Point3D(XL, -YL, -ZL)
        POINT3 = New Point3D(XL, -YL, ZL)
        POINT4 = New Point3D(-XL, -YL, ZL)
        POINT5 = New Point3D(-XL, YL, -ZL)
        POINT6 = New Point3D(XL, YL, -ZL)
        POINT7 = New Point3D(XL, YL, ZL)
        POINT8 = New Point3D(-XL, YL, ZL)

        ' Two triangles per face, 12 in total. From here: Z+, X+, Z-, X-, Y+ and Y-.
        tole.Children.Add(Dview.CreateTriangleModel(POINT4, POINT3, POINT7, color1))
        tole.Children.Add(Dview.CreateTriangleModel(POINT4, POINT7, POINT8, color1))
        tole.Children.Add(Dview.CreateTriangleModel(POINT3, POINT2, POINT6, color1))
        tole.Children.Add(Dview.CreateTriangleModel(POINT3, POINT6, POINT7, color1))
        tole.Children.Add(Dview.CreateTriangleModel(POINT2, POINT1, POINT5, color1))
        tole.Children.Add(Dview.CreateTriangleModel(POINT2, POINT5, POINT6, color1))
        tole.Children.Add(Dview.CreateTriangleModel(POINT1, POINT4, POINT8, color1))
        tole.Children.Add(Dview.CreateTriangleModel(POINT1, POINT8, POINT5, color1))
        tole.Children.Add(Dview.CreateTriangleModel(POINT8, POINT7, POINT6, color1))
        tole.Children.Add(Dview.CreateTriangleModel(POINT8, POINT6, POINT5, color1))
        tole.Children.Add(Dview.CreateTriangleModel(POINT3, POINT4, POINT1, color1))
        tole.Children.Add(Dview.CreateTriangleModel(POINT3, POINT1, POINT2, color1))


        ' Writes the shared rotation fields, which Init_boule overwrites later in the same Redraw.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D With {
            .Axis = New Vector3D(0, 0, 1),
            .Angle = 0
        }

        myRotateTransform3D.Rotation = myAxisAngleRotation3d

        tole.Transform = myRotateTransform3D

    End Sub
    ''' <summary>
    ''' Creates the camera and a white directional light, places both through change_Position, then
    ''' adds that light and a near-white ambient light to both tole and boule.
    ''' </summary>
    Private Sub init_camera_light()

        myPCamera = New PerspectiveCamera()
        myDirectionalLight = New DirectionalLight()
        myDirectionalLight.Color = Colors.White
        ' Runs once the camera and light exist, so the IsNothing checks in change_Position pass
        ' and both get their first position.
        change_Position()

        ' The field of view is in degrees. 80 is wide enough to keep the 15-unit grid in view from
        ' the default distance of about 10.
        myPCamera.FieldOfView = 80

        myViewport3D.Camera = myPCamera

        ' The same two light instances go into both groups.
        tole.Children.Add(myDirectionalLight)
        boule.Children.Add(myDirectionalLight)

        Dim myAmbientLight As New AmbientLight(Brushes.GhostWhite.Color)
        tole.Children.Add(myAmbientLight)
        boule.Children.Add(myAmbientLight)

    End Sub

    ''' <summary>
    ''' Places the camera on a sphere around the origin: Alpha is the elevation, Theta the angle in
    ''' the X-Z plane, and Zoom the radius. The camera looks at the origin, and the light shines
    ''' along the same direction. Labels show the rounded values.
    ''' </summary>
    Sub change_Position()

        Dim camPos As Point3D

        camPos = New Point3D()
        Dim myALpha As Single
        myALpha = TrB_Alpha.Value

        ' At exactly 90° the look direction would be parallel to the camera's default up direction
        ' (0, 1, 0), which leaves the view orientation undefined, so 89° is used instead.
        If TrB_Alpha.Value = 90 Then

            myALpha = 89

        End If


        ' Radius = 10 + (55 - zoom) / 10 when the maximum is 10. Zoom 55 gives 10, zoom 100 gives
        ' 5.5 and zoom 0 gives 15.5.
        camPos.X = (NUD_SphereDiam.Maximum + (55 - TrB_Zoom.Value) * 10 / 100.0#) * Math.Cos(myALpha * rad) * Math.Cos(TrB_Theta.Value * rad)
        camPos.Y = (NUD_SphereDiam.Maximum + (55 - TrB_Zoom.Value) * 10 / 100.0#) * Math.Sin(myALpha * rad)
        camPos.Z = (NUD_SphereDiam.Maximum + (55 - TrB_Zoom.Value) * 10 / 100.0#) * Math.Cos(myALpha * rad) * Math.Sin(TrB_Theta.Value * rad)

        lbl_HROT.Text = (Math.Round(TrB_Theta.Value, 0)).ToString & "°"
        lbl_VROT.Text = (Math.Round(TrB_Alpha.Value, 0)).ToString & "°"
        lbl_ZOOM.Text = (Math.Round(TrB_Zoom.Value, 0)).ToString & "%"

        ' Before the first Redraw there is no camera yet, so only the labels change.
        If IsNothing(myPCamera) Then
        Else
            myPCamera.Position = camPos
            myPCamera.LookDirection = New Point3D(-camPos.X, -camPos.Y, -camPos.Z)
        End If

        If IsNothing(myDirectionalLight) Then
        Else

            ' The light points the same way the camera looks, so the faces toward the viewer are
            ' the ones lit.
            myDirectionalLight.Direction = New Point3D(-camPos.X, -camPos.Y, -camPos.Z)

        End If

    End Sub

    ''' <summary>
    ''' Renders a visual into a RenderTargetBitmap sized to ElementHost1 at 96 DPI.
    ''' </summary>
    Public Function ConvertToBitmapPF(
    uiElement As System.Windows.Media.Visual,
    resolution As Single) As System.Windows.Media.Imaging.RenderTargetBitmap

        Dim tBitmap As New System.Windows.Media.Imaging.RenderTargetBitmap(
            ElementHost1.Width, ElementHost1.Height, 96D, 96D,
            PixelFormats.Default)

        tBitmap.Render(uiElement)

        Return tBitmap

    End Function

    ''' <summary>
    ''' The three scroll handlers only move the camera and light. No geometry is rebuilt.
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
    ''' Each wheel event changes the zoom by exactly 1, whatever the size of e.Delta. It stops at
    ''' the track bar's limits.
    ''' </summary>
    Private Sub laboule_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel

        Dim notches As Integer = e.Delta     ' 120 = click in

        ' A positive delta, when the wheel is rolled away from the user, raises the zoom and so
        ' brings the camera closer.
        If notches > 0 Then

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

    ''' <summary>
    ''' Rebuilds the scene with the current elevation, size, inversion and check box settings, with
    ''' a wait cursor shown during the work.
    ''' </summary>
    Private Sub btn_actu_res_Click(sender As Object, e As EventArgs) Handles btn_redraw.Click
        Me.Cursor = Cursors.WaitCursor
        Redraw()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Captures the viewport at the host's size and saves it as a PNG at the path chosen in the
    ''' dialog.
    ''' </summary>
    Private Sub Btn_savepng_Click_1(sender As Object, e As EventArgs) Handles Btn_savepng.Click

        Me.Cursor = Cursors.WaitCursor

        Dim imgbetter As RenderTargetBitmap = ConvertToBitmapPF(UserControl11, 96)
        Dim stream2 As MemoryStream = New MemoryStream()
        Dim encoder2 As PngBitmapEncoder = New PngBitmapEncoder()
        Dim img As Bitmap

        encoder2.Frames.Add(BitmapFrame.Create(imgbetter))
        encoder2.Save(stream2)
        img = New Bitmap(stream2)

        Dim path As String = "2D_Detector.png"

        ' The filter is set again because the STL export uses the same dialog.
        SaveFileDialog1.Filter = "PNG files (*.png)|*.png"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

            path = SaveFileDialog1.FileName
            ' The image was captured before the dialog opened, so it shows the view as it was when
            ' the button was clicked.
            img.Save(path, System.Drawing.Imaging.ImageFormat.Png)

            lbl_info.Visible = True

        End If

        Me.Cursor = Cursors.Default

    End Sub

End Class
