' Lets the user pick images from ListView1 and either load one as the working image or overlay it
' as a semi-transparent thumbnail on PictureBox1, and generates synthetic grain-boundary maps by
' Voronoi, 3D Voronoi section and Johnson-Mehl growth. Loading fills image_actuelle and
' image_origine and copies the image's grain centres into Germes, which Genere_Voronoi then uses
' in place of random centres. Loading also marks every intercept result as not computed. The
' overlay path scales the image into PictureBox1.Image, and SetTransparency_TALLAZA sets per-pixel
' alpha from the opacity trackbar, whose ValueChanged handler reapplies it on each change. Each
' generator labels pixels by grain, marks label changes as boundaries, and sends the 0/1 map
' through ArrayToImage and redraw.
Partial Public Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

    ' origin original image
    ' actual image (allow to have or not the grid scale bar cursor, etc..., and can plot spatial distribution of captured component on Z

    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged

        Dim i As Integer
        If e.IsSelected = True Then
            ' Only the newly selected row is highlighted: every row is reset to blue first, then
            ' the selected one is turned green-yellow.
            For Each item As ListViewItem In ListView1.Items
                item.ForeColor = Color.DodgerBlue

            Next

            e.Item.ForeColor = Color.GreenYellow

            ' Selecting an image cancels measuring and trait editing and resets the click counter,
            ' so a half-finished measurement does not carry over to the next image.
            ToolStripMeasure.Checked = False

            Me.Cursor = Cursors.Default
            nbclick = 0

            If ToolStripButton_Edit_Trait.Checked = True Then
                ToolStripButton_Edit_Trait.Checked = False
            End If
            ' List row k maps to Les_Images(k - 1), so row 3 loads Les_Images(2); the first row
            ' has no image, and selecting it only resets the tools above.
            i = e.ItemIndex - 1
            If i < 0 Then Exit Sub
            If ToolStripBtnSuper.Checked = False Then NUD_Microscope_Pix_Size_X.Value = lo_OPTI.Les_Images(i).Objectif.Taille_Pixel_X
            ' In overlay mode the selected image is only drawn as a thumbnail; Current_Image,
            ' image_actuelle and image_origine are left untouched.
            If ToolStripBtnSuper.Checked = True Then

                With lo_OPTI.Les_Images(i)

                    Dim cnv As Accord.Imaging.Converters.ArrayToImage
                    cnv = New Accord.Imaging.Converters.ArrayToImage(.Nbpix_X, .Nbpix_Y)
                    cnv.Max = .Max_Val
                    cnv.Min = .Min_Val
                    ' The previous overlay bitmap is disposed only after Convert has produced the
                    ' new one.
                    Dim ancienne_image_super As Bitmap = image_super
                    cnv.Convert(.L_Image, image_super)
                    If ancienne_image_super IsNot Nothing Then ancienne_image_super.Dispose()
                    divideByW = image_super.Width / PictureBox1.Width

                    divideByH = image_super.Height / PictureBox1.Height
                    ' Taking the larger ratio fits the whole image inside PictureBox1 with its
                    ' aspect kept. E.g. 2048x1536 in a 1024x1024 box gives ratios 2 and 1.5, so
                    ' divideBy is 2 and the thumbnail is 1024x768.
                    divideBy = Math.Max(divideByW, divideByH)

                    If IsNumeric(divideBy) And divideBy > 0 Then
                        ' A new Bitmap defaults to Format32bppArgb, which
                        ' SetTransparency_TALLAZA requires.
                        Dim thumb_super As New Bitmap(CInt(image_super.Width / divideBy), CInt(image_super.Height / divideBy))
                        thumb_super.SetResolution(image_super.HorizontalResolution, image_super.VerticalResolution)
                        Dim g As Graphics = Graphics.FromImage(thumb_super)
                        g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
                        ' Nearest-neighbour copies source pixels unchanged, so the red byte
                        ' tested by SetTransparency_TALLAZA only holds values present in the
                        ' source. Interpolation would create blended reds.
                        g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                        ' The source rectangle is the whole image in pixels and the destination is
                        ' the thumbnail size, so this is a plain downscale.
                        g.DrawImage(image_super, New Rectangle(0, 0, image_super.Width / divideBy, image_super.Height / divideBy), 0, 0, image_super.Width, image_super.Height, GraphicsUnit.Pixel)
                        g.Dispose()


                        ' The old image is disposed only after the swap, so PictureBox1 never
                        ' holds a disposed bitmap.
                        Dim ancienne_super As Image = PictureBox1.Image
                        PictureBox1.Image = thumb_super
                        If ancienne_super IsNot Nothing Then ancienne_super.Dispose()

                        ' Alpha is (1 - Value/Maximum)*255, so higher trackbar values give a more
                        ' transparent overlay; with Value 24 and Maximum 100 this is 193.8, which
                        ' becomes Byte 194.
                        SetTransparency_TALLAZA(CType(PictureBox1.Image, Bitmap), (1 - TrackBar_superimposed.Value / TrackBar_superimposed.Maximum) * 255)
                        PictureBox1.Refresh()

                    End If


                End With
            Else
                ' Any exception here is reported, and the fields assigned before it keep
                ' their new values.
                Try

                    lo_OPTI.Current_Image = i
                    With lo_OPTI.Les_Images(lo_OPTI.Current_Image)

                        Dim cnv As Accord.Imaging.Converters.ArrayToImage
                        cnv = New Accord.Imaging.Converters.ArrayToImage(.Nbpix_X, .Nbpix_Y)
                        cnv.Max = .Max_Val
                        cnv.Min = .Min_Val
                        cnv.Convert(.L_Image, image_actuelle)
                        ' image_origine becomes the same Bitmap object as image_actuelle, not a
                        ' copy.
                        image_origine = image_actuelle

                        ToolStripStatusPhase.Text = .Commentaire


                        NUD_Microscope_Pix_Size_X.Value = .Objectif.Taille_Pixel_X
                        NUD_Microscope_Pix_Size_Y.Value = .Objectif.Taille_Pixel_Y

                        redraw(image_actuelle)
                        ' Germes and Flag_Bord are clones, so changing them on the form does not
                        ' alter the arrays held by Planimetrie_Surf.
                        If .Planimetrie_Surf.Centre_Grain Is Nothing Then
                            Germes = Nothing
                        Else
                            Germes = .Planimetrie_Surf.Centre_Grain.Clone
                        End If

                        If .Planimetrie_Surf.Flag_Bord Is Nothing Then
                            Flag_Bord = Nothing
                        Else
                            Flag_Bord = .Planimetrie_Surf.Flag_Bord.Clone
                        End If

                        ' A diameter of 0 or less means no stored circle. The default is then 95%
                        ' of the shorter side, centred on the image; e.g. 1200x900 gives diameter
                        ' 855 at (600, 450).
                        If .Planimetrie.Diametre > 0 Then
                            NUD_Planimetry_Circle.Value = .Planimetrie.Diametre
                            NUD_Planimetry_X_center.Value = .Planimetrie.X_centre
                            NUD_Planimetry_Y_center.Value = .Planimetrie.Y_centre
                        Else
                            NUD_Planimetry_Circle.Value = Math.Min(.Nbpix_X, .Nbpix_Y) * 0.95
                            NUD_Planimetry_X_center.Value = .Nbpix_X / 2
                            NUD_Planimetry_Y_center.Value = .Nbpix_Y / 2
                        End If

                        ' The intercept circle uses the same default rule.
                        If .Intercepts.Diametre > 0 Then

                            NUD_Intercepts_Diameter.Value = .Intercepts.Diametre
                            NUD_Intercepts_X_center.Value = .Intercepts.X_centre
                            NUD_Intercepts_Y_center.Value = .Intercepts.Y_centre
                        Else
                            NUD_Intercepts_Diameter.Value = Math.Min(.Nbpix_X, .Nbpix_Y) * 0.95
                            NUD_Intercepts_X_center.Value = .Nbpix_X / 2
                            NUD_Intercepts_Y_center.Value = .Nbpix_Y / 2
                        End If

                        ' All eight intercept results are flagged as not computed for the newly
                        ' loaded image.
                        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn.Calcul_fait = False
                        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Hillard.Calcul_fait = False

                        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams.Calcul_fait = False

                        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn_Abrams.Calcul_fait = False

                        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_0.Calcul_fait = False
                        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_45.Calcul_fait = False
                        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_90.Calcul_fait = False
                        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_135.Calcul_fait = False

                    End With

                Catch ex As Exception
                    Dim rr_mail = New MessageBox(ex.Message, False, False, "echec")
                    rr_mail.ShowDialog()
                End Try

            End If


        End If


    End Sub

    Private Sub ToolStripBtnSuper_Click(sender As Object, e As EventArgs) Handles ToolStripBtnSuper.Click

        ' instantplot is closed and disposed on every click, whichever state the button takes.
        ToolStripMeasure.Checked = False
        ToolStripBtn_Scale_Bar.Checked = False
        lblGrInfo.Visible = False
        Me.Cursor = Cursors.Default
        instantplot.Close()
        instantplot.Dispose()

        ' Both this handler and ToolStripBtnSuper_CheckStateChanged set the trackbar, to 24 here
        ' and to 25 there, so whichever runs last decides the start value. Setting Value raises
        ' ValueChanged, which reapplies transparency to any overlay shown.
        If ToolStripBtnSuper.Checked = True Then
            TrackBar_superimposed.Visible = True
            LblOpacity.Visible = True
            TrackBar_superimposed.Value = 24
            LblOpacity.Text = TrackBar_superimposed.Value.ToString + "%"
        Else ' blank
            ' The image is cleared before Value is set to 0, so the ValueChanged handler finds no
            ' bitmap and SetTransparency_TALLAZA returns at once.
            PictureBox1.Image = Nothing
            TrackBar_superimposed.Visible = False
            LblOpacity.Visible = False
            TrackBar_superimposed.Value = 0
            LblOpacity.Text = TrackBar_superimposed.Value.ToString + "%"
            redraw(image_actuelle)

        End If

    End Sub

    Private Sub ToolStripBtnSuper_CheckStateChanged(sender As Object, e As EventArgs) Handles ToolStripBtnSuper.CheckStateChanged
        ' Here the background image is cleared, not PictureBox1.Image. Setting Value to 0, when it
        ' was not 0 already, applies alpha 255 to any overlay still shown.
        If ToolStripBtnSuper.Checked = False Then
            PictureBox1.BackgroundImage = Nothing
            TrackBar_superimposed.Visible = False
            LblOpacity.Visible = False
            TrackBar_superimposed.Value = 0
            LblOpacity.Text = TrackBar_superimposed.Value.ToString + "%"
            redraw(image_actuelle)
        Else
            TrackBar_superimposed.Visible = True
            LblOpacity.Visible = True
            TrackBar_superimposed.Value = 25
            LblOpacity.Text = TrackBar_superimposed.Value.ToString + "%"
        End If
    End Sub

    Private Sub TrackBar_superimposed_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar_superimposed.ValueChanged

        ' The alpha is overwritten rather than scaled, so the result depends only on the current
        ' Value and not on earlier ones.
        SetTransparency_TALLAZA(CType(PictureBox1.Image, Bitmap), (1 - TrackBar_superimposed.Value / TrackBar_superimposed.Maximum) * 255)
        PictureBox1.Refresh()
    End Sub

    Private Sub TrackBar_superimposed_Scroll(sender As Object, e As EventArgs) Handles TrackBar_superimposed.Scroll

        ' Scroll is raised only by user input, so the handlers that set Value in code update this
        ' label themselves.
        LblOpacity.Text = TrackBar_superimposed.Value.ToString + "%"

    End Sub

    Private Sub TrackBar_superimposed_MouseUp(sender As Object, e As MouseEventArgs) Handles TrackBar_superimposed.MouseUp

    End Sub

    ''' <summary>
    ''' Only 32bpp ARGB bitmaps are changed, and a Nothing bitmap is left alone. The pixels are
    ''' locked, copied into a byte array, edited, and copied back.
    ''' </summary>
    Public Sub SetTransparency_TALLAZA(ByRef target_bitmap As Bitmap,
      ByRef alpha As Byte)
        'Return if no valid bitmap is given
        If target_bitmap Is Nothing Then Exit Sub
        If target_bitmap.PixelFormat <> Imaging.PixelFormat.Format32bppArgb Then Exit Sub
        If alpha < 0 Then alpha = 0
        If alpha > 255 Then alpha = 255

        Dim lockArea As Rectangle
        Dim bitmapData As Imaging.BitmapData
        Dim ptr As IntPtr
        Dim byteArray As Byte()

        lockArea = New Rectangle(0, 0, target_bitmap.Width, target_bitmap.Height)
        bitmapData = target_bitmap.LockBits(lockArea,
      Imaging.ImageLockMode.ReadWrite, target_bitmap.PixelFormat)
        ptr = bitmapData.Scan0
        ' At 32bpp each row is exactly Width*4 bytes, so Stride*Height covers every pixel with no
        ' padding.
        ReDim byteArray((bitmapData.Stride * target_bitmap.Height) - 1)
        Runtime.InteropServices.Marshal.Copy(ptr, byteArray, 0,
      byteArray.Length)
        ' Each pixel is stored as B, G, R, A, so starting at 3 and stepping by 4 visits each alpha
        ' byte, and i-1 is that pixel's red. A pixel with red 0 gets the given alpha and any other
        ' pixel becomes fully transparent. E.g. with alpha 194, R 0 shows at 194 while R 120
        ' vanishes.
        For i As Integer = 3 To UBound(byteArray) Step 4

            ' This loop changes the opacity value
            ' in the byteArray for every 4th element
            If byteArray(i - 1) = 0 Then

                byteArray(i) = alpha

            Else

                byteArray(i) = 0

            End If


        Next

        'Overwrite changed values back to pixel data
        Runtime.InteropServices.Marshal.Copy(byteArray, 0, ptr,
      byteArray.Length)

        ' UnlockBits must follow the copy back; without it the bitmap stays locked.
        target_bitmap.UnlockBits(bitmapData)

        'Release local references
        bitmapData = Nothing
        byteArray = Nothing
        ptr = Nothing

    End Sub

    ''' <summary>
    ''' The chosen colour is kept as the button's BackColor, and Cancel leaves it unchanged.
    ''' ColorDialog1 is shared by all the colour buttons below, so it opens on the last colour
    ''' picked with any of them.
    ''' </summary>
    Private Sub Btn_ScaleBar_Color_Click_1(sender As Object, e As EventArgs) Handles Btn_ScaleBar_Color.Click

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_ScaleBar_Color.BackColor = ColorDialog1.Color
        End If

    End Sub

    Private Sub Btn_Measure_Color_Click_1(sender As Object, e As EventArgs) Handles Btn_Measure_Color.Click

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Measure_Color.BackColor = ColorDialog1.Color
        End If

    End Sub

    Private Sub Btn_Redraw_Color_Click(sender As Object, e As EventArgs) Handles Btn_Redraw_Color.Click

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Redraw_Color.BackColor = ColorDialog1.Color
        End If

    End Sub

    Private Sub Btn_Grid_Color_Click(sender As Object, e As EventArgs) Handles Btn_Grid_Color.Click

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Grid_Color.BackColor = ColorDialog1.Color
        End If

    End Sub

    Private Sub Btn_Instant_plot_Color_Click(sender As Object, e As EventArgs) Handles Btn_Instant_plot_Color.Click

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Instant_plot_Color.BackColor = ColorDialog1.Color
        End If

    End Sub

    Private Sub Btn_Instant_plot_FontColor_Click(sender As Object, e As EventArgs) Handles Btn_Instant_plot_FontColor.Click

        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Instant_plot_FontColor.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Nb_Pix is the last pixel index, one less than the pixel count. Pixels are addressed linearly
    ''' as X + Y*Nb_Px_X.
    ''' </summary>
    Private Sub Genere_Voronoi(ByRef Nb_Px_X As Integer, ByRef Nb_Px_Y As Integer, ByRef Nb_Grains As Integer)
        Dim Image_Map As Single()
        Dim Germe_Pos As Integer()
        Dim Libre As Boolean()
        Dim Germe_Num, Map_Num As Long()
        Dim Germe_X, Germe_Y As Integer()
        Dim Nb_Pix As Long = Nb_Px_X * Nb_Px_Y - 1

        Public_Functions.debut_PGB("creating Map", 0, 0)
        ReDim Image_Map(Nb_Pix)
        ReDim Libre(Nb_Pix)
        ReDim Map_Num(Nb_Pix)
        ReDim Germe_Pos(Nb_Grains - 1)
        ReDim Germe_Num(Nb_Grains - 1)
        ReDim Germe_X(Nb_Grains - 1)
        ReDim Germe_Y(Nb_Grains - 1)

        Dim X, Y As Integer
        Dim Dist, Dist_Min As Single

        If Germes Is Nothing Then
            ' random grain centers
            For n As Integer = 0 To Nb_Grains - 1
                ' A position is a linear index split into X and Y; e.g. width 400 and position
                ' 1234 give X 34 and Y Int(3.085) = 3. Two centres can fall on the same pixel, and
                ' the later one then never wins a pixel.
                Germe_Pos(n) = Math.Ceiling(Rnd() * Nb_Pix)
                Germe_Num(n) = n + 1
                Germe_X(n) = Int(Germe_Pos(n) Mod Nb_Px_X)
                Germe_Y(n) = Int(Germe_Pos(n) / Nb_Px_X)
            Next
        Else
            ' grain centers of the current image
            Nb_Grains = Germes.Length
            ' With stored centres, the current image's size and centre count replace the
            ' arguments. These are ByRef, so the caller's variables change too, the numeric boxes
            ' are updated to match, and the arrays are re-dimensioned.
            Nb_Px_X = image_actuelle.Width
            Nb_Px_Y = image_actuelle.Height
            Nb_Pix = Nb_Px_X * Nb_Px_Y - 1
            NUD_Genere_Nb_Grains.Value = Nb_Grains
            NUD_Genere_NbPix_X.Value = Nb_Px_X
            NUD_Genere_NbPix_Y.Value = Nb_Px_Y
            ReDim Image_Map(Nb_Pix)
            ReDim Libre(Nb_Pix)
            ReDim Map_Num(Nb_Pix)
            ReDim Germe_Pos(Nb_Grains - 1)
            ReDim Germe_Num(Nb_Grains - 1)
            ReDim Germe_X(Nb_Grains - 1)
            ReDim Germe_Y(Nb_Grains - 1)
            For n As Integer = 0 To Nb_Grains - 1
                Germe_Pos(n) = Germes(n)
                Germe_Num(n) = n + 1
                Germe_X(n) = Int(Germe_Pos(n) Mod Nb_Px_X)
                Germe_Y(n) = Int(Germe_Pos(n) / Nb_Px_X)
            Next
        End If

        ' each pixel belongs to the nearest grain center
        For pix As Long = 0 To Nb_Pix
            If pix Mod 100 = 0 Then
                Public_Functions.active_PGB(pix, Nb_Pix, 0, 0)
            End If
            X = Int(pix Mod Nb_Px_X)
            Y = Int(pix / Nb_Px_X)
            ' Squared distances are compared, so no square root is needed. Only a centre closer
            ' than 1000 pixels (squared distance below 1,000,000) can claim a pixel; otherwise the
            ' pixel keeps label 0. Ties go to the lower-numbered centre because the test is
            ' strict.
            Dist_Min = 1000000
            For n As Integer = 0 To Nb_Grains - 1
                Dist = (Germe_X(n) - X) ^ 2 + (Germe_Y(n) - Y) ^ 2
                If Dist < Dist_Min Then
                    Libre(pix) = False
                    Map_Num(pix) = Germe_Num(n)
                    Dist_Min = Dist
                End If
            Next
        Next

        ' grain boundaries
        For pix As Long = 0 To Nb_Pix - 1 - Nb_Px_X
            ' The loop stops before the last row and this test skips the last column, so each
            ' pixel with both a right and a lower neighbour is compared with them. Both pixels of
            ' a differing pair are set to 1, which makes boundaries two pixels wide.
            If pix Mod Nb_Px_X <= Nb_Px_X - 2 Then
                If Map_Num(pix) <> Map_Num(pix + 1) Then
                    Image_Map(pix) = 1
                    Image_Map(pix + 1) = 1
                End If
                If Map_Num(pix) <> Map_Num(pix + Nb_Px_X) Then
                    Image_Map(pix) = 1
                    Image_Map(pix + Nb_Px_X) = 1
                End If
            End If
        Next

        Dim cnv As Accord.Imaging.Converters.ArrayToImage
        cnv = New Accord.Imaging.Converters.ArrayToImage(Nb_Px_X, Nb_Px_Y)
        ' Boundaries are 1 and grain interiors 0, so Min 0 and Max 1 map them to the two ends of
        ' the output scale.
        cnv.Max = 1
        cnv.Min = 0
        cnv.Convert(Image_Map, image_actuelle)
        image_origine = image_actuelle
        redraw(image_actuelle)
        ToolStripStatusPhase.Text = "Original Simulated: Voronoi"
        Public_Functions.fin_PGB()
    End Sub

    Private Sub Genere_Voronoi_3D(ByRef Nb_Px_X As Integer, ByRef Nb_Px_Y As Integer, ByRef Nb_Grains As Integer)
        Dim Image_Map As Single()
        Dim Libre As Boolean(,)
        Dim Germe_Num As Long()
        Dim Map_Num As Long(,)
        Dim Germe_X, Germe_Y, Germe_Z As Integer()
        ' The volume depth is an eighth of the shorter side, rounded by Integer conversion; e.g.
        ' 400x300 gives 37.5, which rounds to 38.
        Dim Nb_Z As Integer = Math.Min(Nb_Px_X, Nb_Px_Y) / 8
        Dim Nb_Pix As Long = Nb_Px_X * Nb_Px_Y - 1

        Public_Functions.debut_PGB("creating Map", 0, 0)
        ReDim Image_Map(Nb_Pix)
        ReDim Libre(Nb_Z - 1, Nb_Pix)
        ReDim Map_Num(Nb_Z - 1, Nb_Pix)
        ReDim Germe_Num(Nb_Grains - 1)
        ReDim Germe_X(Nb_Grains - 1)
        ReDim Germe_Y(Nb_Grains - 1)
        ReDim Germe_Z(Nb_Grains - 1)

        Dim X, Y, Z As Integer
        Dim pix As Long
        Dim Dist, Dist_Min As Single
        Dim n As Integer

        ' random grain centers in the volume
        For n = 0 To Nb_Grains - 1
            Germe_Num(n) = n + 1
            ' Ceiling(Rnd()*size) gives coordinates from 0 up to the size itself, so a centre can
            ' lie one step past the last pixel or layer.
            Germe_X(n) = Math.Ceiling(Rnd() * Nb_Px_X)
            Germe_Y(n) = Math.Ceiling(Rnd() * Nb_Px_Y)
            Germe_Z(n) = Math.Ceiling(Rnd() * Nb_Z)
        Next

        ' each voxel belongs to the nearest grain center
        For Z = 0 To Nb_Z - 1
            ' pix restarts for every layer, so within each layer it is the linear pixel index.
            pix = -1
            Public_Functions.active_PGB(Z, Nb_Z - 1, 0, 0)
            For Y = 0 To Nb_Px_Y - 1
                For X = 0 To Nb_Px_X - 1
                    Dist_Min = 1000000
                    pix += 1
                    For n = 0 To Nb_Grains - 1
                        ' The 3D search uses the same 1,000,000 squared-distance cut-off as the 2D
                        ' version, so a voxel farther than that from every centre keeps label 0.
                        Dist = (Germe_X(n) - X) ^ 2 + (Germe_Y(n) - Y) ^ 2 + (Germe_Z(n) - Z) ^ 2
                        If Dist < Dist_Min Then
                            Libre(Z, pix) = False
                            Map_Num(Z, pix) = Germe_Num(n)
                            Dist_Min = Dist
                        End If
                    Next
                Next
            Next
        Next

        ' grain boundaries of the middle section
        Z = Nb_Z / 2
        ' Only layer Nb_Z/2 becomes the image (rounded; e.g. 38 layers give layer 19). This plane
        ' section can cut grains whose centres lie in other layers.
        For pix = 0 To Nb_Pix - 1 - Nb_Px_X
            If pix Mod Nb_Px_X <= Nb_Px_X - 2 Then
                If Map_Num(Z, pix) <> Map_Num(Z, pix + 1) Then
                    Image_Map(pix) = 1
                    Image_Map(pix + 1) = 1
                End If
                If Map_Num(Z, pix) <> Map_Num(Z, pix + Nb_Px_X) Then
                    Image_Map(pix) = 1
                    Image_Map(pix + Nb_Px_X) = 1
                End If
            End If
        Next

        Dim cnv As Accord.Imaging.Converters.ArrayToImage
        cnv = New Accord.Imaging.Converters.ArrayToImage(Nb_Px_X, Nb_Px_Y)
        cnv.Max = 1
        cnv.Min = 0
        cnv.Convert(Image_Map, image_actuelle)
        image_origine = image_actuelle
        redraw(image_actuelle)
        ToolStripStatusPhase.Text = "Original Simulated: Voronoi_3D"
        Public_Functions.fin_PGB()
    End Sub

    ''' <summary>
    ''' Grains nucleate at random free pixels during the early steps and grow as discs, each at its
    ''' own speed; a pixel belongs to the first grain that reaches it.
    ''' </summary>
    Private Sub Genere_Johnson_Mehl(ByRef Nb_Px_X As Integer, ByRef Nb_Px_Y As Integer, ByRef Nb_Grains As Integer)
        Dim Image_Map As Single()
        Dim Germe_Pos As Integer()
        Dim Libre As Boolean()
        Dim Fini As Boolean = False
        Dim Cherche As Boolean
        Dim Germe_Num, Map_Num As Long()
        Dim X, Y As Integer
        Dim Nb_Pix As Long = Nb_Px_X * Nb_Px_Y - 1

        Public_Functions.debut_PGB("creating Map", 0, 0)
        ReDim Image_Map(Nb_Pix)
        ReDim Libre(Nb_Pix)
        ReDim Map_Num(Nb_Pix)
        ReDim Germe_Pos(Nb_Grains - 1)
        ReDim Germe_Num(Nb_Grains - 1)

        Dim PX, PY As Integer
        Dim pix, Increment As Long
        Dim Grain As Integer
        Dim Rayon(Nb_Grains - 1) As Single
        Dim Vitesse(Nb_Grains - 1) As Single

        ' All pixels start free. Once a grain takes a pixel, the pixel never changes owner.
        For pix = 0 To Nb_Pix
            Libre(pix) = True
        Next

        Randomize()
        Increment = -1
        Grain = -1

        Dim Nouveau As Double
        Dim n As Integer

        ' Each pass is one time step: nucleation, then growth of every grain. The loop ends when a
        ' check finds no free pixel, or after Nb_Pix + 1 steps.
        While Increment < Nb_Pix And Not Fini
            Increment += 1
            If Increment Mod 10 = 0 Then
                Public_Functions.active_PGB(Increment, Nb_Grains, 0, 0)
            End If
            Lbl_Panel_Image.Text = "Increment : " & Increment.ToString & " grains: " & Grain.ToString
            ' DoEvents lets the label repaint and lets pending UI events run during the long loop.
            Application.DoEvents()

            ' nucleation of new grains on free pixels
            For Nouveau = 0 To 15 * Math.Exp(-Increment / 10) - 1
                ' The draws per step follow 15*exp(-Increment/10) - 1 as a limit. Step 0 runs 15
                ' draws, step 10 runs 5 (limit 4.52) and step 27 runs 1; from step 28 the limit is
                ' negative, so only growth goes on. Nucleation also stops once Nb_Grains grains
                ' exist.
                If Grain >= Nb_Grains - 1 OrElse Array.IndexOf(Libre, True, 1) < 0 Then Exit For
                Grain += 1
                Cherche = True
                ' The draw repeats until it hits a free pixel; nucleation stops above once none is
                ' left (pixel 0 is never drawn).
                While Cherche
                    Germe_Pos(Grain) = Math.Ceiling(Rnd() * Nb_Pix)
                    If Not Libre(Germe_Pos(Grain)) Then
                        Cherche = True
                    Else
                        Cherche = False
                        Germe_Num(Grain) = Grain + 1
                        ' Each grain's growth per step lies between 1 and 1.25 pixels.
                        Vitesse(Grain) = 1 + Rnd() * 0.25
                    End If
                End While
            Next

            ' growth of all grains
            For n = 0 To Grain
                ' Each step re-scans the square around every centre and claims the free pixels
                ' inside its disc; e.g. speed 1.1 gives radius 5.5 after 5 steps. Within a step,
                ' lower-numbered grains claim contested pixels first.
                X = Int(Germe_Pos(n) Mod Nb_Px_X)
                Y = Int(Germe_Pos(n) / Nb_Px_X)
                Rayon(n) = Rayon(n) + Vitesse(n)
                ' PX and PY are Integer, so the Single bounds are rounded to whole pixels. The
                ' distance test trims the square to the disc, and the range checks drop pixels
                ' outside the image.
                For PX = X - Rayon(n) To X + Rayon(n)
                    For PY = Y - Rayon(n) To Y + Rayon(n)
                        If PX >= 0 AndAlso PX < Nb_Px_X AndAlso PY >= 0 AndAlso PY < Nb_Px_Y AndAlso CSng(Math.Sqrt((X - PX) ^ 2 + (Y - PY) ^ 2)) <= Rayon(n) AndAlso Libre(PX + PY * Nb_Px_X) Then
                            Libre(PX + PY * Nb_Px_X) = False
                            Map_Num(PX + PY * Nb_Px_X) = Germe_Num(n)
                        End If
                    Next
                Next
            Next

            ' stop when no free pixel remains
            If Increment Mod 100 = 0 Then
                ' The free-pixel scan runs only every 100 steps, so up to 99 steps can follow a
                ' full map; they change nothing, since no pixel is free.
                Fini = True
                For pix = 0 To Nb_Pix
                    If Libre(pix) Then
                        Fini = False
                        Exit For
                    End If
                Next
            End If
        End While

        ' grain boundaries
        For pix = 0 To Nb_Pix - 1 - Nb_Px_X
            ' Boundaries are marked two pixels wide, exactly as in Genere_Voronoi.
            If pix Mod Nb_Px_X <= Nb_Px_X - 2 Then
                If Map_Num(pix) <> Map_Num(pix + 1) Then
                    Image_Map(pix) = 1
                    Image_Map(pix + 1) = 1
                End If
                If Map_Num(pix) <> Map_Num(pix + Nb_Px_X) Then
                    Image_Map(pix) = 1
                    Image_Map(pix + Nb_Px_X) = 1
                End If
            End If
        Next

        Dim cnv As Accord.Imaging.Converters.ArrayToImage
        cnv = New Accord.Imaging.Converters.ArrayToImage(Nb_Px_X, Nb_Px_Y)
        cnv.Max = 1
        cnv.Min = 0
        ' Pixels never reached keep label 0 and take part in boundary marking like any grain.
        cnv.Convert(Image_Map, image_actuelle)
        image_origine = image_actuelle
        redraw(image_actuelle)
        ToolStripStatusPhase.Text = "Original Simulated: Johnson-Mehl"
        Public_Functions.fin_PGB()
    End Sub


End Class
