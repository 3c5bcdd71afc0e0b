' Measures hardness indentations found in an image, switches the view between live video and a
' still image, and handles the zoom buttons, the TIFF export and the measurement bar. The zoom and
' reset handlers resize PictureBox1 and then call redraw. Redraw fits the source image into that
' box and stores the source-to-display ratio in divideBy. That shared ratio links the rest of the
' code: objetdetectiontest divides blob coordinates by it to draw on screen, and Draw_Mesure_Bar
' multiplies on-screen distances by it to get source pixels. So redraw must run after every size
' change and before anything is measured or drawn.
Imports Accord.Video
Imports Accord.Video.DirectShow
Imports System
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Image
Imports System.Drawing.Imaging
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Runtime.CompilerServices
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports Flee.PublicTypes
Imports System.Drawing.Printing
Imports Accord.Math
Imports Accord.Math.Geometry
Imports Accord.Math.Random
Imports Accord.Statistics
Imports Accord.Statistics.Models.Regression
Imports Accord.Statistics.Models.Regression.Linear
Imports Accord.Statistics.Analysis
Imports Accord.Math.Differentiation
Imports Accord.Math.Optimization
Imports Accord.Statistics.Testing
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.OleDb
Imports System.Management
Imports Accord.Video.FFMPEG
Imports System.ComponentModel.Design
Imports System.Drawing.Text

Partial Public Class Microscope_Optique
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds blobs in limage and tests each one as a circle (Brinell) or a quadrilateral (Vickers,
    ''' Knoop), whichever radio button is checked. Each match is outlined directly on PictureBox1,
    ''' and its indentation size is written to NUD_Lg_Durete_X. Every match overwrites that value,
    ''' so the last matching blob in the array is the one that stays.
    ''' </summary>
    Private Sub objetdetectiontest(limage As Bitmap)

        Dim image As Bitmap

        image = limage

        ' The bitmap is locked in its own pixel format so BlobCounter can read the raw pixel data;
        ' it is unlocked as soon as the blob information has been collected.
        Dim objectsData As BitmapData = image.LockBits(New Rectangle(0, 0, image.Width, image.Height), ImageLockMode.ReadWrite, image.PixelFormat)

        Dim loutput As New Bitmap(limage.Width, limage.Height, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        ' CreateGraphics draws on the control surface, not into an image. Refresh repaints first
        ' to clear earlier outlines, and anything drawn here disappears at the next repaint.
        Dim objectsGraphics As Graphics = PictureBox1.CreateGraphics()
        PictureBox1.Refresh()
        ' locating objects
        Dim blobCounter As New Accord.Imaging.BlobCounter()
        ' Blobs are kept only when both width and height lie between the two NumericUpDown sizes,
        ' given in source-image pixels.
        blobCounter.FilterBlobs = True
        blobCounter.MinHeight = Convert.ToInt32(NUD_Durete_mini_size.Value)
        blobCounter.MinWidth = Convert.ToInt32(NUD_Durete_mini_size.Value)
        blobCounter.MaxHeight = Convert.ToInt32(NUD_Durete_maxi_size.Value)
        blobCounter.MaxWidth = Convert.ToInt32(NUD_Durete_maxi_size.Value)

        blobCounter.ProcessImage(objectsData)
        Dim blobs As Accord.Imaging.Blob() = blobCounter.GetObjectsInformation()
        image.UnlockBits(objectsData)

        ' Check each blob
        Dim checker As New SimpleShapeChecker()

        Dim myPen1 As Pen = New Pen(Color.Yellow, 2)
        Dim myPen2 As Pen = New Pen(Color.Red, 2)
        Dim myPen3 As Pen = New Pen(Color.Brown, 2)
        Dim myPen4 As Pen = New Pen(Color.Green, 2)
        Dim myPen5 As Pen = New Pen(Color.Blue, 2)

        Dim nb_positives = 0
        For i = 0 To blobs.Length - 1

            ' Edge points are in source-image pixels; they feed the circle and quadrilateral tests
            ' below.
            Dim edgePoints As List(Of Accord.IntPoint) = blobCounter.GetBlobsEdgePoints(blobs(i))
            Dim center As Accord.Point : Dim radius As Single

            If RdB_Brinell.Checked Then

                If checker.IsCircle(edgePoints, center, radius) = True Then
                    ' Dividing by divideBy maps source pixels onto the scaled thumbnail set by
                    ' redraw; for example, with divideBy 2 a circle of radius 40 at (200,100) is
                    ' drawn with radius 20 at (100,50).
                    objectsGraphics.DrawEllipse(myPen2, CSng((center.X - radius) / divideBy), CSng((center.Y - radius) / divideBy), CSng(radius * 2 / divideBy), CSng(radius * 2 / divideBy))

                    ' Diameter of the circle with the blob's area, d = 2·sqrt(Area/PI); for
                    ' example, area 314 px gives d ≈ 20 px. It is then scaled by the image's X
                    ' pixel size and divided by 1000. Max keeps the assigned value from falling
                    ' below the control's Minimum.
                    NUD_Lg_Durete_X.Value = Max(NUD_Lg_Durete_X.Minimum, 2 * System.Math.Sqrt(blobs(i).Area / PI) * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X / 1000)
                    nb_positives += 1

                End If
            End If

            If (RdB_Vickers.Checked) Then
                Dim corners As List(Of Accord.IntPoint) = Nothing
                If checker.IsQuadrilateral(edgePoints, corners) = True Then
                    checker.CheckPolygonSubType(corners)

                    ' VB array bounds are inclusive, so corners.Count - 1 gives exactly one PointF
                    ' per corner.
                    Dim arraypf(corners.Count - 1) As PointF

                    For the_corners = 0 To corners.Count - 1
                        arraypf(the_corners).X = corners.Item(the_corners).X / divideBy
                        arraypf(the_corners).Y = corners.Item(the_corners).Y / divideBy
                    Next

                    objectsGraphics.DrawPolygon(myPen2, arraypf)

                    ' For a square of area A the diagonal is sqrt(2·A); for example, A = 200 px
                    ' gives a diagonal of 20 px, then pixel size scaling as for Brinell.
                    NUD_Lg_Durete_X.Value = Max(NUD_Lg_Durete_X.Minimum, Math.Sqrt(2 * blobs(i).Area) * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X / 1000)
                    nb_positives += 1

                End If
            End If

            ' x is on AB, y on BC
            '         B
            '         .
            '       x   y
            '     . d=45°   .
            '   A . . . . . . . C
            '       z       w


            'tan(22.5)=x/(AB/2)
            'cos(PI/4)= x/y
            'diag=ob+od
            'area = ab*bc
            'zw= (2*(AB/2)²)²  (1/2²)=(AB²)²(1/4)=AB²/2
            'AB=racine(zw*2)

            If (RdB_Knoop.Checked) Then
                ' Knoop handling is the Vickers pattern with another area-to-diagonal rule.
                Dim corners As List(Of Accord.IntPoint) = Nothing
                If checker.IsQuadrilateral(edgePoints, corners) = True Then
                    checker.CheckPolygonSubType(corners)

                    Dim arraypf(corners.Count - 1) As PointF

                    For the_corners = 0 To corners.Count - 1
                        arraypf(the_corners).X = corners.Item(the_corners).X / divideBy
                        arraypf(the_corners).Y = corners.Item(the_corners).Y / divideBy
                    Next

                    objectsGraphics.DrawPolygon(myPen2, arraypf)

                    ' The rhombus is treated as having a short diagonal one seventh of the long
                    ' one L, so Area = L·(L/7)/2 = L²/14 and L = sqrt(14·A); for example, A = 700
                    ' px gives L ≈ 99 px.
                    NUD_Lg_Durete_X.Value = Max(NUD_Lg_Durete_X.Minimum, Math.Sqrt(14 * blobs(i).Area) * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X / 1000)
                    nb_positives += 1

                End If
            End If

        Next
        ' nb_positives counts every blob that passed the selected shape test, including those
        ' whose value was later overwritten.
        Lbl_Panel_Image.Text = nb_positives.ToString & " features find in the image."
        myPen1.Dispose()
        myPen2.Dispose()
        myPen4.Dispose()
        myPen5.Dispose()
        myPen3.Dispose()
        objectsGraphics.Dispose()
    End Sub

    ''' <summary>
    ''' On the acquisition tab, with the camera running, the live video player replaces the picture
    ''' box and the first list item is selected. On any other tab the still image is shown.
    ''' </summary>
    Private Sub BraveVo_OPTICAL_SelectedIndexChanged(sender As Object, e As EventArgs)
        If Tab_Control_OPTI.SelectedTab.Name = "TAB_Acqui" And Camera_Running = True Then
            PictureBox1.Visible = False
            VideoSourcePlayer1.Visible = True
            If ListView1.Items.Count > 0 Then
                ListView1.Items(0).Selected = True
            End If
        Else
            PictureBox1.Visible = True
            VideoSourcePlayer1.Visible = False
        End If
        ' This test runs after the one above, so on the results tab the picture box is hidden even
        ' though the first branch had just made it visible. The tab control then widens to the
        ' form width minus the map panel and a 25 px margin. Every other tab gets a fixed width of
        ' 463.
        If Tab_Control_OPTI.SelectedTab.Name = "TAB_Results" Then
            PictureBox1.Visible = False
            Tab_Control_OPTI.Width = Me.Width - Panel_des_maps.Width - 25
            Rempli_DataGrid()
        Else
            Tab_Control_OPTI.Width = 463
        End If
    End Sub


    ''' <summary>
    ''' Shows the magnifier picture box exactly when the toolbar button is checked.
    ''' </summary>
    Private Sub ToolStripGlasses_Click(sender As Object, e As EventArgs) Handles ToolStripGlasses.Click
        If ToolStripGlasses.Checked = True Then
            pic_zoom.Visible = True
        Else
            pic_zoom.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Resets zoom: the picture box is fitted to the panel and redrawn from image_origine, so the
    ''' display shows the original image rather than image_actuelle.
    ''' </summary>
    Private Sub ToolStripBtnResize_Click(sender As Object, e As EventArgs) Handles ToolStripBtnResize.Click
        If Me.PictureBox1.Visible Then
            Me.PictureBox1.Width = Me.Panel_Image.Width
            Me.PictureBox1.Height = Me.Panel_Image.Height
            nbzoomcount = 0
            redraw(image_origine)
        End If
        If Me.VideoSourcePlayer1.Visible Then
            resize_video()
        End If
    End Sub

    ''' <summary>
    ''' Each click enlarges by 1.25, for example from 800x600 to 1000x750. Because the limit test
    ''' uses Or, growth goes on while either side is still under 10000 px.
    ''' </summary>
    Private Sub ToolStripBtnZoomPlus_Click(sender As Object, e As EventArgs) Handles ToolStripBtnZoomPlus.Click
        If Me.PictureBox1.Visible Then
            If Me.PictureBox1.Width < 10000 Or Me.PictureBox1.Height < 10000 Then
                Try
                    nbzoomcount += 1
                    ' Changing the size alone does not rescale the picture; redraw recomputes
                    ' divideBy and rebuilds the thumbnail for the new box.
                    Me.PictureBox1.Size = New Point(Me.PictureBox1.Width * 1.25, Me.PictureBox1.Height * 1.25)
                    redraw(image_origine)

                Catch ex As Exception
                    nbzoomcount = CInt(nbzoomcount = 0)
                End Try
            End If
        End If
        If Me.VideoSourcePlayer1.Visible Then
            If Me.VideoSourcePlayer1.Width < 10000 Or Me.VideoSourcePlayer1.Height < 10000 Then
                Try
                    nbzoomcount += 1
                    Me.VideoSourcePlayer1.Size = New Point(Me.VideoSourcePlayer1.Width * 1.25, Me.VideoSourcePlayer1.Height * 1.25)
                Catch ex As Exception
                    nbzoomcount = CInt(nbzoomcount = 0)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shrinks by 0.8, the inverse of the 1.25 zoom-in step; for example, 1000x750 goes back to
    ''' 800x600. It only shrinks while the box is still larger than the panel on at least one axis.
    ''' </summary>
    Private Sub ToolStripBtnZoomMoins_Click(sender As Object, e As EventArgs) Handles ToolStripBtnZoomMoins.Click
        If Me.PictureBox1.Visible Then
            If Me.PictureBox1.Width > Me.Panel_Image.Width Or Me.PictureBox1.Height > Me.Panel_Image.Height Then
                Me.PictureBox1.Size = New Point(Me.PictureBox1.Width * 0.8, Me.PictureBox1.Height * 0.8)
                nbzoomcount -= 1
                redraw(image_origine)
            End If
        End If
        If Me.VideoSourcePlayer1.Visible Then
            If Me.VideoSourcePlayer1.Width > Me.Panel_Image.Width Or Me.VideoSourcePlayer1.Height > Me.Panel_Image.Height Then
                Me.VideoSourcePlayer1.Size = New Point(Me.VideoSourcePlayer1.Width * 0.8, Me.VideoSourcePlayer1.Height * 0.8)
                nbzoomcount -= 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' ImageToArray(0, 255) turns the displayed background image into a flat Single array scaled to
    ''' 0–255. It is passed to OPTI_LaBoule with the image width and height so the plot can rebuild
    ''' the grid.
    ''' </summary>
    Private Sub ToolStripButton_3D_EBSDmap_Click(sender As Object, e As EventArgs) Handles ToolStripButton_3D_EBSDmap.Click

        Dim arraytoplot As Single()

        Dim imaget As New Accord.Imaging.Converters.ImageToArray(0, 255)

        imaget.Convert(PictureBox1.BackgroundImage, arraytoplot)

        OPTI_LaBoule.Sequenceplot(arraytoplot, PictureBox1.BackgroundImage.Width, PictureBox1.BackgroundImage.Height)
        OPTI_LaBoule.Show()
        ' DoEvents lets the newly shown window paint before the handler returns.
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Rebuilds image_actuelle from image_origine through Reglage_Contraste and clears the stored
    ''' measurement endpoints. It then returns the view to panel size at zoom level 0, scrolled to
    ''' the top-left corner.
    ''' </summary>
    Private Sub ToolStripBtnProj_Click(sender As Object, e As EventArgs) Handles ToolStripBtnRedo.Click

        image_actuelle = image_origine

        image_actuelle = Reglage_Contraste(image_origine)

        x1_last = 0
        x2_last = 0
        y1_last = 0
        y2_last = 0
        redraw(image_actuelle)
        ToolStripStatusPhase.Text = "Actions: "
        PictureBox1.Width = map_size_ini.Width
        PictureBox1.Height = map_size_ini.Height

        ' The final size is the panel size; the second redraw recomputes divideBy for this size,
        ' so measurements and overlays match what is shown.
        PictureBox1.Width = Me.Panel_Image.Width
        PictureBox1.Height = Me.Panel_Image.Height
        nbzoomcount = 0
        redraw(image_actuelle)
        PictureBox1.Location = New Point(0, 0)

    End Sub

    ''' <summary>
    ''' Renders image_actuelle at the full frame size of the selected video mode with divideBy
    ''' forced to 1, adds the enabled overlays, shows the result and offers to save it as TIFF.
    ''' </summary>
    Private Sub btn_save_maps_Click(sender As Object, e As EventArgs) Handles btn_save_maps.Click

        ' The display ratio from before this call is kept so that the measurement endpoints,
        ' stored in on-screen pixels, can be scaled up to full-size pixels below.
        Dim divideBy_view = divideBy
        Try
            ' If this throws, for example because no video mode is selected, the catch below skips
            ' rendering, and whatever background image is already present is what gets saved.
            Dim width_video = videoDevice.VideoCapabilities(CmB_Modes_Video.SelectedIndex).FrameSize.Width
            Dim height_video = videoDevice.VideoCapabilities(CmB_Modes_Video.SelectedIndex).FrameSize.Height
            divideByW = 1
            divideByH = 1
            divideBy = Max(divideByW, divideByH)
            If IsNumeric(divideBy) And divideBy > 0 Then


                Dim thumbB = New Bitmap(CInt(width_video / divideBy), CInt(height_video / divideBy))
                thumbB.SetResolution(image_actuelle.HorizontalResolution, image_actuelle.VerticalResolution)
                Dim thumbGraph = Graphics.FromImage(thumbB)

                thumbGraph.InterpolationMode = InterpolationMode.NearestNeighbor

                thumbGraph.PixelOffsetMode = PixelOffsetMode.HighQuality

                thumbGraph.DrawImage(image_actuelle, New Rectangle(0, 0, CInt(width_video / divideBy), CInt(height_video / divideBy)), 0, 0, image_actuelle.Width, image_actuelle.Height, GraphicsUnit.Pixel)

                If ToolStripBtn_Scale_Bar.Checked Then

                    Dim Width_drawn As Integer = CInt(width_video / divideBy)
                    Dim Height_drawn As Integer = CInt(height_video / divideBy)

                    Draw_Scale_Bar(thumbGraph, Width_drawn, Height_drawn)

                End If

                If ToolStripBtnGrid.Checked Then
                    ' The variable names are swapped, but Draw_Grid still receives the width first
                    ' and the height second, the same argument order redraw uses.
                    Dim Height_drawn As Integer = CInt(width_video / divideBy)
                    Dim Width_drawn As Integer = CInt(height_video / divideBy)

                    Draw_Grid(thumbGraph, Height_drawn, Width_drawn)

                End If


                If ToolStripMeasure.Checked Then
                    Dim Width_drawn As Integer = CInt(width_video / divideBy)
                    Dim Height_drawn As Integer = CInt(height_video / divideBy)

                    ' With Last set, Draw_Mesure_Bar draws from the *_last endpoints. Example: at
                    ' display ratio 2, the endpoints (100,50)–(200,50) become (200,100)–(400,100).
                    ' With divideBy at 1 this gives 200 px times the pixel size, the same length
                    ' as on screen.
                    Dim Last = True
                    Dim xy_last = {x1_last, x2_last, y1_last, y2_last}
                    x1_last = xy_last(0) * divideBy_view
                    x2_last = xy_last(1) * divideBy_view
                    y1_last = xy_last(2) * divideBy_view
                    y2_last = xy_last(3) * divideBy_view
                    Draw_Mesure_Bar(thumbGraph, Width_drawn, Height_drawn, Last)
                    ' The on-screen endpoints are restored so the live view keeps its measurement
                    ' coordinates after the export.
                    x1_last = xy_last(0)
                    x2_last = xy_last(1)
                    y1_last = xy_last(2)
                    y2_last = xy_last(3)

                End If

                thumbGraph.Dispose()


                ' The rendered frame replaces the background image, so the save below writes the
                ' overlays as well as the image.
                PictureBox1.BackgroundImage = thumbB


            End If
        Catch ex As Exception

        End Try

        If PictureBox1.BackgroundImage IsNot Nothing Then

            SaveFileDialogMicroscope.Title = "Save *.TIF files"
            SaveFileDialogMicroscope.Filter = "Tif files (*.tif)|*.tif"

            If SaveFileDialogMicroscope.ShowDialog = DialogResult.OK Then
                If SaveFileDialogMicroscope.FileName <> String.Empty Then
                    PictureBox1.BackgroundImage.Save(SaveFileDialogMicroscope.FileName, Imaging.ImageFormat.Tiff)
                End If
            End If

        End If

    End Sub

    Private Sub Btn_Remove_Image_Click(sender As Object, e As EventArgs) Handles Btn_Remove_Image.Click

        Remove_from_maps()

    End Sub

    Private Sub Btn_Add_to_List_Click(sender As Object, e As EventArgs) Handles Btn_Add_to_List.Click

        Add_to_maps()

    End Sub

    ''' <summary>
    ''' Writes image_actuelle back into the current image record: pixel data scaled to 0–65535 with
    ''' its min and max, size, pixel sizes from the NumericUpDowns, and the status text as the
    ''' processing history. It needs Les_Images to exist and Current_Image to index a valid entry.
    ''' </summary>
    Private Sub Btn_Update_Image_Click(sender As Object, e As EventArgs) Handles Btn_Update_Image.Click

        If image_actuelle IsNot Nothing Then

            With lo_OPTI.Les_Images(lo_OPTI.Current_Image)

                Dim le_conv As New Accord.Imaging.Converters.ImageToArray(0, 65535)

                le_conv.Convert(image_actuelle, .L_Image)

                .Max_Val = le_conv.Max
                .Min_Val = le_conv.Min

                ' The magnification is reset to 1 and the comment is cleared, so earlier values
                ' for this record are lost.
                .Objectif.Grandissement = 1

                .Commentaire = ""
                .Traitement = ToolStripStatusPhase.Text
                .Nbpix_X = image_actuelle.Width
                .Nbpix_Y = image_actuelle.Height
                .Objectif.Taille_Pixel_X = NUD_Microscope_Pix_Size_X.Value
                .Objectif.Taille_Pixel_Y = NUD_Microscope_Pix_Size_Y.Value

                ' The list view is rebuilt so it shows the updated record.
                CreateMyListView()

            End With

        End If

    End Sub

    Private Sub ToolStripBtnInstantPlot_Click(sender As Object, e As EventArgs) Handles ToolStripBtnInstantPlot.Click

        ' Any error from closing the previous plot window is ignored, so a new one can always be
        ' selected and shown.
        Try
            instantgraph.Close()
        Catch ex As Exception

        End Try
        instantgraph.select_type(4)
        instantgraph.Show()

    End Sub

    ''' <summary>
    ''' Toggling the grid only takes effect when the thumbnail is rebuilt, so the image is redrawn
    ''' from image_origine.
    ''' </summary>
    Private Sub ToolStripBtnGrid_Click(sender As Object, e As EventArgs) Handles ToolStripBtnGrid.Click

        redraw(image_origine)

    End Sub

    ''' <summary>
    ''' Scales limage to fit PictureBox1 while keeping its aspect ratio, draws the enabled overlays
    ''' on the result, sets it as the background, then updates the optional superimposed layer and
    ''' the histogram. Any exception is swallowed and the display is left as it was.
    ''' </summary>
    Private Sub redraw(limage As Image)

        Try

            ' divideBy is the larger of the two source-to-box ratios, so the whole image fits; for
            ' example, 2048x1536 in a 1000x600 box gives 2.048 and 2.56, so divideBy = 2.56 and a
            ' thumbnail of 800x600.
            divideByW = limage.Width / PictureBox1.Width
            divideByH = limage.Height / PictureBox1.Height
            divideBy = Max(divideByW, divideByH)

            If IsNumeric(divideBy) And divideBy > 0 Then


                Dim thumbB = New Bitmap(CInt(limage.Width / divideBy), CInt(limage.Height / divideBy))
                thumbB.SetResolution(limage.HorizontalResolution, limage.VerticalResolution)
                Dim thumbGraph = Graphics.FromImage(thumbB)

                ' Nearest-neighbour sampling keeps each source pixel as a sharp block when zoomed
                ' in, instead of blending neighbouring values.
                thumbGraph.InterpolationMode = InterpolationMode.NearestNeighbor

                thumbGraph.PixelOffsetMode = PixelOffsetMode.HighQuality

                thumbGraph.DrawImage(limage, New Rectangle(0, 0, CInt(limage.Width / divideBy), CInt(limage.Height / divideBy)), 0, 0, limage.Width, limage.Height, GraphicsUnit.Pixel)

                If ToolStripBtn_Scale_Bar.Checked Then

                    Dim Width_drawn As Integer = CInt(limage.Width / divideBy)
                    Dim Height_drawn As Integer = CInt(limage.Height / divideBy)


                    Draw_Scale_Bar(thumbGraph, Width_drawn, Height_drawn)

                End If

                If ToolStripBtnGrid.Checked Then
                    Dim Height_drawn As Integer = CInt(limage.Width / divideBy)
                    Dim Width_drawn As Integer = CInt(limage.Height / divideBy)

                    Draw_Grid(thumbGraph, Height_drawn, Width_drawn)

                End If

                thumbGraph.Dispose()

                ' The old background is disposed only if it is none of the shared images still
                ' referenced elsewhere; disposing one of those would break later redraws that read
                ' from it.
                Dim oldB = PictureBox1.BackgroundImage
                PictureBox1.BackgroundImage = thumbB
                If oldB IsNot Nothing AndAlso oldB IsNot limage AndAlso oldB IsNot image_origine AndAlso oldB IsNot image_actuelle AndAlso oldB IsNot Image_Stored AndAlso oldB IsNot PictBox_Image_Micro.BackgroundImage Then oldB.Dispose()

            End If

            ' The superimposed image is scaled separately into PictureBox1.Image, which draws over
            ' the background. This leaves divideBy set to its ratio, which is then the value later
            ' detection and measurement use.
            If ToolStripBtnSuper.Checked Then

                divideByW = image_super.Width / PictureBox1.Width
                divideByH = image_super.Height / PictureBox1.Height
                divideBy = Max(divideByW, divideByH)

                If IsNumeric(divideBy) And divideBy > 0 Then

                    Dim thumbB = New Bitmap(CInt(image_super.Width / divideBy), CInt(image_super.Height / divideBy))
                    thumbB.SetResolution(image_super.HorizontalResolution, image_super.VerticalResolution)
                    Dim thumbGraph = Graphics.FromImage(thumbB)

                    thumbGraph.PixelOffsetMode = PixelOffsetMode.HighQuality
                    thumbGraph.InterpolationMode = InterpolationMode.NearestNeighbor
                    thumbGraph.DrawImage(image_super, New Rectangle(0, 0, CInt(image_super.Width / divideBy), CInt(image_super.Height / divideBy)), 0, 0, image_super.Width, image_super.Height, GraphicsUnit.Pixel)

                    thumbGraph.Dispose()


                    PictureBox1.Image = thumbB

                End If

                ' Alpha falls as the trackbar rises: value 0 gives 255 (opaque) and Maximum gives
                ' 0. With Maximum 10 and value 5, 0.5·255 = 127.5, and CByte rounds that to 128.
                Public_Functions.SetTransparency(CType(PictureBox1.Image, Bitmap), CByte((1 - (TrackBar_superimposed.Value / (TrackBar_superimposed.Maximum))) * 255))
                PictureBox1.Refresh()

            End If

            ' Statistics come from the full-resolution limage, not the thumbnail. Colour images
            ' show only the red channel in the histogram.
            Dim statistics As Accord.Imaging.ImageStatistics

            statistics = New Accord.Imaging.ImageStatistics(limage)
            If statistics.IsGrayscale() Then
                Histogram1.Values = statistics.Gray.Values
            Else
                Histogram1.Values = statistics.Red.Values
            End If

            Histogram1.Show()
            Histogram1.Color = Color.GreenYellow
            Histogram1.Visible = True

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Draws the measurement segment from (x1,y1) to (x2,y2) in on-screen pixels. It labels the
    ''' real length and, optionally, the angle to the horizontal, and adds a short end mark at each
    ''' end.
    ''' </summary>
    Private Sub Draw_Mesure_Bar(ByRef G As Graphics, ByRef PicBox_width As Integer, ByRef PiCBox_heigth As Integer, Optional ByRef Last As Boolean = False)

        Dim color_mes_bar As Color

        ' Last mode draws the stored endpoints and, at the end, clears the live endpoints and
        ' click count.
        If Last Then
            x1 = x1_last
            x2 = x2_last
            y1 = y1_last
            y2 = y2_last
            nbclick = 0
        End If

        ' Nothing is drawn while the start point is still at or before the origin on both axes,
        ' the state left after a reset.
        If Not (x1 <= 0 And y1 <= 0) Then

            color_mes_bar = Btn_Measure_Color.BackColor

            ' Length = on-screen distance × divideBy × pixel size; for example, (10,10)–(40,50) is
            ' 50 px on screen, 100 source px at divideBy 2, and 50 with a pixel size of 0.5. The
            ' pixel size comes from the NumericUpDown when no image list exists, otherwise from
            ' the current image.
            If lo_OPTI.Les_Images Is Nothing Then
                LongueurMesure = Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2) * divideBy * NUD_Microscope_Pix_Size_X.Value
            Else
                LongueurMesure = Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2) * divideBy * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
            End If

            Dim rect1 As Rectangle
            Dim Angle_mes_bar As Single
            Dim Taille_arc As Single

            ' The angle arc's bounding square has side max(|dx|,|dy|) and is centred on the start
            ' point, so its radius is half of that.
            Taille_arc = Max(Math.Abs(x2 - x1), Math.Abs(y1 - y2))


            rect1.Width = Taille_arc
            rect1.Height = Taille_arc
            rect1.X = x1 - Taille_arc / 2
            rect1.Y = y1 - Taille_arc / 2
            ' The angle is always in 0–90° because absolute values are used; the four branches
            ' below restore the direction with the sign of the rotation and the arc start angle.
            Angle_mes_bar = Atan(Math.Abs(y1 - y2) / Math.Abs(x2 - x1)) * 180 / PI

            ' A vertical segment is forced to 90°, and the horizontal check runs second, so
            ' identical endpoints end up at 0°.
            If x2 = x1 Then Angle_mes_bar = 90
            If y2 = y1 Then Angle_mes_bar = 0

            Dim v_pen As New Pen(color_mes_bar, NUD_Measure_Line.Value)
            Dim v_font As New Font("Arial", NUD_Measure_FontSize.Value, FontStyle.Bold)
            Dim v_brush As New SolidBrush(color_mes_bar)

            G.DrawLine(v_pen, x1, y1, x2, y2)


            ' Trans_text is the segment length in on-screen pixels; in the rotated frame it places
            ' the label at the far end of the line.
            Dim Trans_text As Single = Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2)
            Dim mark_size As Single = 10

            Dim mp1x, mp2x, mp1y, mp2y As Single ' pour la mini mesure bar

            Dim deltax As Single
            Dim deltay As Single

            Dim Angle_mes_bar_rad As Single

            Angle_mes_bar_rad = Angle_mes_bar * PI / 180

            Dim SizeMes As SizeF = G.MeasureString(" Length = " & Math.Round(LongueurMesure, 3).ToString, v_font)

            ' Screen y grows downward, so y2 <= y1 means the end point is above the start. When a
            ' coordinate is equal the first matching branch is used.
            If x2 >= x1 And y2 <= y1 Then

                ' The frame is moved to the start point and rotated along the line, so the label's
                ' right edge lands at the segment end, just above the line.
                G.TranslateTransform(x1, y1)
                G.RotateTransform(-Angle_mes_bar)

                G.DrawString(" Length = " & Math.Round(LongueurMesure, 3).ToString, v_font, v_brush, New Point(Trans_text - SizeMes.Width, -SizeMes.Height))

                G.ResetTransform()
                If CB_Mesure_Angle.Checked Then

                    ' GDI+ angles run clockwise, so a negative sweep from 0° draws the arc up from
                    ' the horizontal to the segment.
                    G.DrawPie(v_pen, rect1, 0, -Angle_mes_bar)
                    G.DrawString(" Angle = " & Math.Round(Angle_mes_bar, 2).ToString & "°", v_font, v_brush, New Point(x1 + 10, y1 + 8))

                End If


                ' (sin a, cos a)·10 is perpendicular to the upward line direction (cos a, −sin a),
                ' so each end mark is a 20 px cross-stroke centred on its endpoint.
                deltax = x1 - Math.Sin(Angle_mes_bar_rad) * mark_size
                deltay = y1 - Math.Cos(Angle_mes_bar_rad) * mark_size
                mp1x = x1 + Math.Sin(Angle_mes_bar_rad) * mark_size
                mp1y = y1 + Math.Cos(Angle_mes_bar_rad) * mark_size


                G.DrawLine(v_pen, deltax, deltay, mp1x, mp1y) ' mini mesure bar

                deltax = x2 - Math.Sin(Angle_mes_bar_rad) * mark_size
                deltay = y2 - Math.Cos(Angle_mes_bar_rad) * mark_size
                mp2x = x2 + Math.Sin(Angle_mes_bar_rad) * mark_size
                mp2y = y2 + Math.Cos(Angle_mes_bar_rad) * mark_size


                G.DrawLine(v_pen, deltax, deltay, mp2x, mp2y) ' mini mesure bar

            ElseIf x2 <= x1 And y2 >= y1 Then

                ' The segment runs down and to the left; the arc starts at 180° and the label is
                ' anchored from the far end.
                G.TranslateTransform(x1, y1)
                G.RotateTransform(-Angle_mes_bar)
                G.DrawString(" Length = " & Math.Round(LongueurMesure, 3).ToString, v_font, v_brush, New Point(-Trans_text, 0))
                G.ResetTransform()
                If CB_Mesure_Angle.Checked Then

                    G.DrawPie(v_pen, rect1, 180, -Angle_mes_bar)
                    G.DrawString(" Angle = " & Math.Round(Angle_mes_bar, 2).ToString & "°", v_font, v_brush, New Point(x1 - Taille_arc / 2, y1 - 20))
                End If

                deltax = x1 - Math.Sin(Angle_mes_bar_rad) * mark_size
                deltay = y1 - Math.Cos(Angle_mes_bar_rad) * mark_size
                mp1x = x1 + Math.Sin(Angle_mes_bar_rad) * mark_size
                mp1y = y1 + Math.Cos(Angle_mes_bar_rad) * mark_size


                G.DrawLine(v_pen, deltax, deltay, mp1x, mp1y) ' mini mesure bar

                deltax = x2 - Math.Sin(Angle_mes_bar_rad) * mark_size
                deltay = y2 - Math.Cos(Angle_mes_bar_rad) * mark_size
                mp2x = x2 + Math.Sin(Angle_mes_bar_rad) * mark_size
                mp2y = y2 + Math.Cos(Angle_mes_bar_rad) * mark_size


                G.DrawLine(v_pen, deltax, deltay, mp2x, mp2y) ' mini mesure bar

            ElseIf x2 >= x1 And y2 >= y1 Then

                ' The segment runs down and to the right, so the rotation and the arc sweep are
                ' positive.
                G.TranslateTransform(x1, y1)
                G.RotateTransform(Angle_mes_bar)
                G.DrawString(" Length = " & Math.Round(LongueurMesure, 3).ToString, v_font, v_brush, New Point(Trans_text - SizeMes.Width, 0))

                G.ResetTransform()
                If CB_Mesure_Angle.Checked Then

                    G.DrawPie(v_pen, rect1, 0, Angle_mes_bar)
                    G.DrawString(" Angle = " & Math.Round(Angle_mes_bar, 2).ToString & "°", v_font, v_brush, New Point(x1 + 10, y1 - 20))

                End If


                ' Using PI − a gives the perpendicular (sin a, −cos a) to the downward direction
                ' (cos a, sin a), keeping the end marks square to the line.
                deltax = x1 - Math.Sin(PI - Angle_mes_bar_rad) * mark_size
                deltay = y1 - Math.Cos(PI - Angle_mes_bar_rad) * mark_size
                mp1x = x1 + Math.Sin(PI - Angle_mes_bar_rad) * mark_size
                mp1y = y1 + Math.Cos(PI - Angle_mes_bar_rad) * mark_size


                G.DrawLine(v_pen, deltax, deltay, mp1x, mp1y) ' mini mesure bar

                deltax = x2 - Math.Sin(PI - Angle_mes_bar_rad) * mark_size
                deltay = y2 - Math.Cos(PI - Angle_mes_bar_rad) * mark_size
                mp2x = x2 + Math.Sin(PI - Angle_mes_bar_rad) * mark_size
                mp2y = y2 + Math.Cos(PI - Angle_mes_bar_rad) * mark_size


                G.DrawLine(v_pen, deltax, deltay, mp2x, mp2y) ' mini mesure bar

            ElseIf x2 <= x1 And y2 <= y1 Then

                ' The segment runs up and to the left; the arc starts at 180° with a positive
                ' sweep, and the label sits above the line.
                G.TranslateTransform(x1, y1)
                G.RotateTransform(Angle_mes_bar)
                G.DrawString(" Length = " & Math.Round(LongueurMesure, 3).ToString, v_font, v_brush, New Point(-Trans_text, -SizeMes.Height))

                G.ResetTransform()

                If CB_Mesure_Angle.Checked Then

                    G.DrawPie(v_pen, rect1, 180, Angle_mes_bar)
                    G.DrawString(" Angle = " & Math.Round(Angle_mes_bar, 2).ToString & "°", v_font, v_brush, New Point(x1 - Taille_arc / 2, y1 + 8))

                End If

                deltax = x1 - Math.Sin(PI - Angle_mes_bar_rad) * mark_size
                deltay = y1 - Math.Cos(PI - Angle_mes_bar_rad) * mark_size
                mp1x = x1 + Math.Sin(PI - Angle_mes_bar_rad) * mark_size
                mp1y = y1 + Math.Cos(PI - Angle_mes_bar_rad) * mark_size


                G.DrawLine(v_pen, deltax, deltay, mp1x, mp1y) ' mini mesure bar

                deltax = x2 - Math.Sin(PI - Angle_mes_bar_rad) * mark_size
                deltay = y2 - Math.Cos(PI - Angle_mes_bar_rad) * mark_size
                mp2x = x2 + Math.Sin(PI - Angle_mes_bar_rad) * mark_size
                mp2y = y2 + Math.Cos(PI - Angle_mes_bar_rad) * mark_size


                G.DrawLine(v_pen, deltax, deltay, mp2x, mp2y) ' mini mesure bar

            End If

            v_pen.Dispose()
            v_font.Dispose()
            v_brush.Dispose()

            ' Clearing the live endpoints after an export keeps a half-finished measurement from
            ' being redrawn with the exported coordinates.
            If Last Then
                x1 = 0
                x2 = 0
                y1 = 0
                y2 = 0
                nbclick = 0
            End If

        End If

    End Sub

End Class
