' Handles image selection and overlay display in the microscope form, and generates synthetic
' grain-boundary maps. Selecting a list entry does one of three things: it switches to the live
' camera, it loads a stored image from lo_OPTI.Les_Images as the working image (image_actuelle)
' with its nuclei, edge flags and measurement settings, or, when superimposition is on, it shows
' that image as a scaled, partly transparent overlay in PictureBox1. The superimpose button, its
' check-state handler and the opacity trackbar share that overlay, and each change of the trackbar
' value reapplies the alpha through SetTransparency_TALLAZA. The three generators label each pixel
' with a nucleus, set to 1 the pixels where neighbouring labels differ, and convert that 0/1 array
' into image_actuelle between debut_PGB and fin_PGB.
Imports TORVATRO.OPTI
Imports System.Drawing.Imaging
Imports Accord.Imaging.Converters
Imports Accord.Imaging.Filters


Partial Public Class Microscope_Optique
    Inherits System.Windows.Forms.Form

#Region "Gestion de l'interface (Selection image, Loupe...) "
    ''' <summary>
    ''' Item 0 is the live camera and item n maps to Les_Images(n - 1), so the list must hold
    ''' exactly one entry ahead of the stored images.
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        Dim index As Integer
        If e.IsSelected Then
            For Each Itm In ListView1.Items()
                Itm.ForeColor = Color.DodgerBlue
            Next
            e.Item.ForeColor = Color.GreenYellow
            ' Measurement mode, its click counter and line editing are reset on every new
            ' selection, whichever entry is chosen.
            ToolStripMeasure.Checked = False
            Cursor = Cursors.Default
            nbclick = 0
            If ToolStripButton_Edit_Trait.Checked Then
                ToolStripButton_Edit_Trait.Checked = False
            End If
            index = e.ItemIndex - 1
            If e.ItemIndex = 0 Then
                Tab_Control_OPTI.SelectTab(TAB_Acqui)
                ' DoEvents lets pending messages, such as painting the newly selected tab, run
                ' before the camera is started.
                Application.DoEvents()
                If Camera_Running = False Then
                    CameraStart()
                End If
                PictureBox1.Visible = False
                VideoSourcePlayer1.Visible = True
                Application.DoEvents()
            Else
                Tab_Control_OPTI.SelectTab(TAB_Treatment)
                NUD_Microscope_Pix_Size_X.Value = lo_OPTI.Les_Images(index).Objectif.Taille_Pixel_X
                ' The objective radio button is chosen by matching the stored objective text to
                ' each button caption; if none matches, the previous check stays.
                If lo_OPTI.Les_Images(index).Objectif.Texte = RdB_Objectif_X100.Text Then
                    RdB_Objectif_X100.Checked = True
                End If
                If lo_OPTI.Les_Images(index).Objectif.Texte = RdB_Objectif_X50.Text Then
                    RdB_Objectif_X50.Checked = True
                End If
                If lo_OPTI.Les_Images(index).Objectif.Texte = RdB_Objectif_X20.Text Then
                    RdB_Objectif_X20.Checked = True
                End If
                If lo_OPTI.Les_Images(index).Objectif.Texte = RdB_Objectif_X10.Text Then
                    RdB_Objectif_X10.Checked = True
                End If
                If lo_OPTI.Les_Images(index).Objectif.Texte = RdB_Objectif_X5.Text Then
                    RdB_Objectif_X5.Checked = True
                End If
                If lo_OPTI.Les_Images(index).Objectif.Texte = RdB_Objectif_X25.Text Then
                    RdB_Objectif_X25.Checked = True
                End If
                ' In overlay mode lo_OPTI.Current_Image is left unchanged, so the working image
                ' and its measurements stay those of the earlier selection and only the display
                ' changes.
                If ToolStripBtnSuper.Checked Then
                    With lo_OPTI.Les_Images(index)
                        Dim L_Image_Analyse As New ArrayToImage(.Nbpix_X, .Nbpix_Y, .Min_Val, .Max_Val)
                        ' The previous overlay bitmap is disposed only after Convert has filled
                        ' image_super with the new one.
                        Dim old_super As Bitmap = image_super
                        L_Image_Analyse.Convert(.L_Image, image_super)
                        If old_super IsNot Nothing Then old_super.Dispose()
                    End With
                    'Calcul des facteurs de zoom permettant de coller l'image à la picturebox avec le bon ratio
                    divideByW = image_super.Width / PictureBox1.Width
                    divideByH = image_super.Height / PictureBox1.Height
                    divideBy = Math.Max(divideByW, divideByH)
                    If IsNumeric(divideBy) And divideBy > 0 Then
                        Dim newBmp As Bitmap
                        ' New Bitmap(width, height) is 32bpp ARGB, the only format
                        ' SetTransparency_TALLAZA modifies.
                        newBmp = New Bitmap(CInt(image_super.Width / divideBy), CInt(image_super.Height / divideBy))
                        newBmp.SetResolution(image_super.HorizontalResolution, image_super.VerticalResolution)
                        Dim g As Graphics = Graphics.FromImage(newBmp)
                        ' l'option PixelOffsetMode.HighQuality accélère l'affichage (pas d'antialiasing en affichage)
                        g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
                        ' l'option InterpolationMode.NearestNeighbor accélère fortement : l'affichage est "façon Minecraft"
                        g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                        g.DrawImage(image_super, New Rectangle(0, 0, image_super.Width / divideBy, image_super.Height / divideBy), 0, 0, image_super.Width, image_super.Height, GraphicsUnit.Pixel)
                        g.Dispose()
                        ' The old display bitmap is disposed only after PictureBox1 holds the new
                        ' one, so the control never refers to a disposed image.
                        Dim oldBmp As Image = PictureBox1.Image
                        PictureBox1.Image = newBmp
                        If oldBmp IsNot Nothing Then oldBmp.Dispose()
                        Dim my_image As Bitmap = PictureBox1.Image
                        ' If Maximum is 100, a value of 24 gives (1 - 0.24) * 255 = 193.8, which
                        ' becomes 194 on conversion to Byte; a higher trackbar value therefore
                        ' means a lower alpha.
                        Dim opacity As Byte = ((1 - (TrackBar_superimposed.Value / TrackBar_superimposed.Maximum)) * 255)
                        ' Pixels whose red byte is 0 get this alpha, and every other pixel becomes
                        ' fully transparent.
                        SetTransparency_TALLAZA(my_image, opacity)
                        PictureBox1.Refresh()
                    End If
                Else
                    Try
                        lo_OPTI.Current_Image = index
                        With lo_OPTI.Les_Images(lo_OPTI.Current_Image)
                            Dim L_Image_Analyse As New ArrayToImage(.Nbpix_X, .Nbpix_Y, .Min_Val, .Max_Val)
                            L_Image_Analyse.Convert(.L_Image, image_actuelle)
                            ' image_origine is set to the same Bitmap object as image_actuelle,
                            ' not to a copy.
                            image_origine = image_actuelle
                            ToolStripStatusPhase.Text = .Commentaire
                            NUD_Microscope_Pix_Size_X.Value = .Objectif.Taille_Pixel_X
                            NUD_Microscope_Pix_Size_Y.Value = .Objectif.Taille_Pixel_Y
                            redraw(image_actuelle)
                            ' Clone gives new arrays, so resizing or replacing elements of Germes
                            ' or Flag_Bord leaves the arrays stored in Planimetrie_Surf as they
                            ' were.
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

                            'Initialize planimetry and intercept menu values
                            If .Planimetrie.Diametre > 0 Then
                                NUD_Planimetry_Circle.Value = .Planimetrie.Diametre
                                NUD_Planimetry_X_center.Value = .Planimetrie.X_centre
                                NUD_Planimetry_Y_center.Value = .Planimetrie.Y_centre
                            Else
                                NUD_Planimetry_Circle.Value = Math.Min(.Nbpix_X, .Nbpix_Y) * 0.95
                                NUD_Planimetry_X_center.Value = .Nbpix_X / 2
                                NUD_Planimetry_Y_center.Value = .Nbpix_Y / 2
                            End If
                            If .Intercepts.Diametre > 0 Then
                                NUD_Intercepts_Diameter.Value = .Intercepts.Diametre
                                NUD_Intercepts_X_center.Value = .Intercepts.X_centre
                                NUD_Intercepts_Y_center.Value = .Intercepts.Y_centre
                            Else
                                NUD_Intercepts_Diameter.Value = Math.Min(.Nbpix_X, .Nbpix_Y) * 0.95
                                NUD_Intercepts_X_center.Value = .Nbpix_X / 2
                                NUD_Intercepts_Y_center.Value = .Nbpix_Y / 2
                            End If
                            ' All eight intercept results of this image are flagged as not
                            ' computed, so no earlier result counts as current after reselection.
                            With lo_OPTI.Les_Images(lo_OPTI.Current_Image)
                                .Intercepts_Heyn.Calcul_fait = False
                                .Intercepts_Hillard.Calcul_fait = False
                                .Intercepts_Abrams.Calcul_fait = False
                                .Intercepts_Heyn_Abrams.Calcul_fait = False
                                .Intercepts_Snyder_0.Calcul_fait = False
                                .Intercepts_Snyder_45.Calcul_fait = False
                                .Intercepts_Snyder_90.Calcul_fait = False
                                .Intercepts_Snyder_135.Calcul_fait = False
                            End With
                        End With
                    Catch ex As Exception
                        ' Any failure while loading the entry is reported in a dialog, and fields
                        ' already set before the failure keep their new values.
                        Dim Ro As New MessageBox(ex.Message, False, False, "echec")
                        Ro.ShowDialog()
                    End Try
                End If
            End If
        End If
    End Sub

    Private Sub ToolStripBtnSuper_Click(sender As Object, e As EventArgs) Handles ToolStripBtnSuper.Click
        ToolStripMeasure.Checked = False
        ToolStripBtn_Scale_Bar.Checked = False
        lblGrInfo.Visible = False
        Cursor = Cursors.Default
        ' The instant plot is closed and disposed on every click, whether the button is being
        ' turned on or off.
        instantplot.Close()
        instantplot.Dispose()
        If ToolStripBtnSuper.Checked Then
            TrackBar_superimposed.Visible = True
            LblOpacity.Visible = True
            ' Setting Value raises ValueChanged, which applies the matching opacity to whatever
            ' PictureBox1.Image holds at that moment.
            TrackBar_superimposed.Value = 24
            LblOpacity.Text = TrackBar_superimposed.Value.ToString() & "%"
            Exit Sub
        Else
            ' Image is cleared before Value is set to 0, so the ValueChanged raised next finds no
            ' image and changes nothing.
            PictureBox1.Image = Nothing
            TrackBar_superimposed.Visible = False
            LblOpacity.Visible = False
            TrackBar_superimposed.Value = 0
            LblOpacity.Text = TrackBar_superimposed.Value.ToString() & "%"
            redraw(image_actuelle)
        End If
    End Sub

    ''' <summary>
    ''' This handler also sets Value, to 25 here against 24 in the click handler; the value that
    ''' remains is the one set by whichever handler runs last.
    ''' </summary>
    Private Sub ToolStripBtnSuper_CheckStateChanged(sender As Object, e As EventArgs) Handles ToolStripBtnSuper.CheckStateChanged
        If ToolStripBtnSuper.Checked = False Then
            ' Only BackgroundImage is cleared here, so the ValueChanged raised by setting Value to
            ' 0 runs SetTransparency_TALLAZA with alpha 255 on the current Image before redraw.
            PictureBox1.BackgroundImage = Nothing
            TrackBar_superimposed.Visible = False
            LblOpacity.Visible = False
            TrackBar_superimposed.Value = 0
            LblOpacity.Text = TrackBar_superimposed.Value.ToString() & "%"
            redraw(image_actuelle)
        Else
            TrackBar_superimposed.Visible = True
            LblOpacity.Visible = True
            TrackBar_superimposed.Value = 25
            LblOpacity.Text = TrackBar_superimposed.Value.ToString() & "%"
        End If
    End Sub

    ''' <summary>
    ''' This also fires when Value is set in code. With no image in PictureBox1,
    ''' SetTransparency_TALLAZA returns without change. Only alpha bytes are rewritten and the test
    ''' reads red, so each call replaces the previous alpha rather than compounding it.
    ''' </summary>
    Private Sub TrackBar_superimposed_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar_superimposed.ValueChanged
        Dim my_image As Bitmap = PictureBox1.Image
        Dim opacity As Byte = ((1 - (TrackBar_superimposed.Value / TrackBar_superimposed.Maximum)) * 255)
        SetTransparency_TALLAZA(my_image, opacity)
        PictureBox1.Refresh()
    End Sub

    ''' <summary>
    ''' Scroll is raised only by user interaction, so code that sets Value in the handlers above
    ''' updates the label itself.
    ''' </summary>
    Private Sub TrackBar_superimposed_Scroll(sender As Object, e As EventArgs) Handles TrackBar_superimposed.Scroll
        LblOpacity.Text = TrackBar_superimposed.Value.ToString() & "%"
    End Sub

    Private Sub TrackBar_superimposed_MouseUp(sender As Object, e As MouseEventArgs) Handles TrackBar_superimposed.MouseUp
    End Sub


    ''' <summary>
    ''' Rewrites the alpha channel of the bitmap in place, through a managed copy of its locked
    ''' pixel memory; a missing bitmap, or any format other than 32bpp ARGB, is returned unchanged.
    ''' </summary>
    Public Sub SetTransparency_TALLAZA(ByRef bitmap As Bitmap, ByRef alpha As Byte)

        'le bitmap doit être au format ARGB
        If bitmap Is Nothing OrElse bitmap.PixelFormat <> PixelFormat.Format32bppArgb Then
            Exit Sub
        End If
        If alpha < 0 Then alpha = 0
        If alpha > 255 Then alpha = 255

        Dim rect As New Rectangle(0, 0, bitmap.Width, bitmap.Height)
        Dim bmData As BitmapData = bitmap.LockBits(rect, ImageLockMode.ReadWrite, bitmap.PixelFormat)
        Dim scan0 As IntPtr = bmData.Scan0
        ' At 32 bits per pixel each row is Width * 4 bytes, so every group of four bytes is one
        ' pixel; for example, 683x512 gives a stride of 2732 and 1,398,784 bytes.
        Dim length As Integer = bmData.Stride * bitmap.Height
        Dim buffer(length - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(scan0, buffer, 0, buffer.Length)

        'l'ordre des pixels est probablement B-G-R-A (en pratique : blue, green, red, alpha)
        'par exemple pour une couleur complétement opaque : Blue = buffer(0) , Green = buffer(1) , Red = buffer(2) , Alpha = buffer(3)
        'BUFFER(I-3) = BLUE
        'BUFFER(I-2) = GREEN
        'BUFFER(I-1) = RED
        'BUFFER(I) = ALPHA
        For i As Integer = 3 To UBound(buffer) Step 4
            ' Format32bppArgb stores each pixel in memory as blue, green, red, alpha, so i - 1 is
            ' red; a pixel with bytes (200, 10, 0, 255) gets the given alpha, and one with (0, 0,
            ' 5, 255) gets alpha 0.
            If buffer(i - 1) = 0 Then
                buffer(i) = alpha
            Else
                buffer(i) = 0
            End If
        Next
        ' The buffer must be copied back before UnlockBits; the caller still has to refresh the
        ' control for the change to show.
        Runtime.InteropServices.Marshal.Copy(buffer, 0, scan0, buffer.Length)
        bitmap.UnlockBits(bmData)
        bmData = Nothing
        buffer = Nothing
        scan0 = Nothing
    End Sub

    ''' <summary>
    ''' The chosen colour is kept only as the button's BackColor, and cancelling the dialog leaves
    ''' it unchanged; the five handlers below follow the same pattern.
    ''' </summary>
    Private Sub Btn_ScaleBar_Color_Click_1(sender As Object, e As EventArgs) Handles Btn_ScaleBar_Color.Click
        'Select color for scalebar drawing
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_ScaleBar_Color.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Btn_Measure_Color_Click_1(sender As Object, e As EventArgs) Handles Btn_Measure_Color.Click
        'Select color for grain analysis line drawing
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Measure_Color.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Btn_Redraw_Color_Click(sender As Object, e As EventArgs) Handles Btn_Redraw_Color.Click
        'Select color for defined polygon drawing
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Redraw_Color.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Btn_Grid_Color_Click(sender As Object, e As EventArgs) Handles Btn_Grid_Color.Click
        'Select color for grid drawing
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Grid_Color.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Btn_Instant_plot_Color_Click(sender As Object, e As EventArgs) Handles Btn_Instant_plot_Color.Click
        'Select color for instant plot drawing
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Instant_plot_Color.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Btn_Instant_plot_FontColor_Click(sender As Object, e As EventArgs) Handles Btn_Instant_plot_FontColor.Click
        'Select color for instant plot font drawing
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Btn_Instant_plot_FontColor.BackColor = ColorDialog1.Color
        End If
    End Sub


    ''' <summary>
    ''' Builds a 2D Voronoi map by brute force, computing each pixel's distance to every nucleus, so
    ''' the cost grows with pixels times grains. When Germes is set, its length and the size of
    ''' image_actuelle override the ByRef arguments, and the numeric fields show the new values.
    ''' </summary>
    Private Sub Genere_Voronoi(ByRef Nb_Px_X As Integer, ByRef Nb_Px_Y As Integer, ByRef Nb_Grains As Integer)
        Dim Tab_Resultat() As Single
        Dim Tab_germes() As Integer
        Dim bords() As Boolean
        Dim lab_grains() As Long
        Dim liste_grains() As Long
        Dim x_germes() As Integer
        Dim y_germes() As Integer
        ' NbPix is the last linear pixel index, not the count: 512x384 gives 196607.
        Dim NbPix As Long = Nb_Px_X * Nb_Px_Y - 1

        debut_PGB("creating Map", 0, 0)
        ReDim Tab_Resultat(NbPix), Tab_germes(Nb_Grains - 1), bords(NbPix), lab_grains(NbPix), liste_grains(Nb_Grains - 1), x_germes(Nb_Grains - 1), y_germes(Nb_Grains - 1)

        'Creating nuclei
        Dim i As Integer
        Dim k As Integer
        Dim x As Integer
        Dim y As Integer
        Dim d As Single
        Dim Mind As Single

        If Germes Is Nothing Then
            For i = 0 To Nb_Grains - 1
                ' Indices lie in 0..NbPix and may repeat; when two nuclei share a point, the lower
                ' index wins every pixel near it.
                Tab_germes(i) = Math.Ceiling(Rnd() * NbPix)
                liste_grains(i) = i + 1
                ' Linear index to coordinates: with a width of 100, index 250 gives x = 50 and y =
                ' Int(2.5) = 2.
                x_germes(i) = Int(Tab_germes(i) Mod Nb_Px_X)
                y_germes(i) = Int(Tab_germes(i) / Nb_Px_X)
            Next
        Else
            ' Germes entries are read as linear indices over the width of image_actuelle, so they
            ' only place correctly on an image of that width.
            Nb_Grains = Germes.Length
            Nb_Px_X = image_actuelle.Width
            Nb_Px_Y = image_actuelle.Height
            NbPix = Nb_Px_X * Nb_Px_Y - 1
            NUD_Genere_Nb_Grains.Value = Nb_Grains
            NUD_Genere_NbPix_X.Value = Nb_Px_X
            NUD_Genere_NbPix_Y.Value = Nb_Px_Y
            ReDim Tab_Resultat(NbPix), Tab_germes(Nb_Grains - 1), bords(NbPix), lab_grains(NbPix), liste_grains(Nb_Grains - 1), x_germes(Nb_Grains - 1), y_germes(Nb_Grains - 1)

            For i = 0 To Nb_Grains - 1
                Tab_germes(i) = Germes(i)
                liste_grains(i) = i + 1
                x_germes(i) = Int(Tab_germes(i) Mod Nb_Px_X)
                y_germes(i) = Int(Tab_germes(i) / Nb_Px_X)
            Next
        End If


        'constructing GB

        For i = 0 To NbPix
            If i Mod 100 = 0 Then
                ' The progress bar is updated only every 100 pixels.
                active_PGB(i, NbPix, 0, 0)
            End If
            x = Int(i Mod Nb_Px_X)
            y = Int(i / Nb_Px_X)
            ' The comparison is strict, so ties go to the lowest-numbered nucleus; a pixel whose
            ' squared distance to every nucleus is at least 1,000,000 (1000 pixels) keeps label 0.
            Mind = 1000000
            For k = 0 To Nb_Grains - 1
                d = ((x_germes(k) - x) ^ 2 + (y_germes(k) - y) ^ 2)
                If d < Mind Then
                    bords(i) = False
                    lab_grains(i) = liste_grains(k)
                    Mind = d
                End If
            Next
        Next
        ' Each pixel is compared with its right and lower neighbours, skipping the last column and
        ' the last row, and both pixels of a differing pair are set to 1; for example, labels 3
        ' and 4 at indices 10 and 11 mark both, so boundaries are two pixels wide.
        For i = 0 To NbPix - 1 - Nb_Px_X
            If i Mod Nb_Px_X <= Nb_Px_X - 2 Then
                If lab_grains(i) <> lab_grains(i + 1) Then
                    Tab_Resultat(i) = 1
                    Tab_Resultat(i + 1) = 1
                End If
                If lab_grains(i) <> lab_grains(i + Nb_Px_X) Then
                    Tab_Resultat(i) = 1
                    Tab_Resultat(i + Nb_Px_X) = 1
                End If
            End If
        Next

        ' With a range of 0 to 1, grain interiors (0) become the darkest gray level and boundaries
        ' (1) the brightest.
        Dim L_ArrayToImage As New Accord.Imaging.Converters.ArrayToImage(Nb_Px_X, Nb_Px_Y, 0, 1)
        L_ArrayToImage.Convert(Tab_Resultat, image_actuelle)
        image_origine = image_actuelle
        redraw(image_actuelle)
        ToolStripStatusPhase.Text = "Original Simulated: Voronoi"
        fin_PGB()

    End Sub

    ''' <summary>
    ''' Places random nuclei in a volume of depth Nb_Px_Z, labels every voxel by its nearest nucleus
    ''' in 3D, and draws the boundaries of the middle slice only; Germes is not used here.
    ''' </summary>
    Private Sub Genere_Voronoi_3D(ByRef Nb_Px_X As Integer, ByRef Nb_Px_Y As Integer, ByRef Nb_Grains As Integer)
        Dim Tab_Resultat() As Single
        Dim bords(,) As Boolean
        Dim Tab_germes() As Integer
        Dim lab_grains(,) As Long
        Dim liste_grains() As Long
        Dim x_germes() As Integer
        Dim y_germes() As Integer
        Dim z_germes() As Integer
        ' The depth is an eighth of the smaller side, rounded on assignment to Integer: 512x384
        ' gives 48 slices, with labels held as Nb_Px_Z times the pixel count.
        Dim Nb_Px_Z As Integer = Math.Min(Nb_Px_X, Nb_Px_Y) / 8
        Dim NbPix As Long = Nb_Px_X * Nb_Px_Y - 1

        debut_PGB("creating Map", 0, 0)
        ReDim Tab_Resultat(NbPix), Tab_germes(Nb_Grains - 1), bords(Nb_Px_Z - 1, NbPix), lab_grains(Nb_Px_Z - 1, NbPix), liste_grains(Nb_Grains - 1), x_germes(Nb_Grains - 1), y_germes(Nb_Grains - 1), z_germes(Nb_Grains - 1)

        'Creating nuclei
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim h As Integer
        Dim ii As Long
        Dim d As Single
        Dim Mind As Single
        For i = 0 To Nb_Grains - 1
            liste_grains(i) = i + 1
            ' Ceiling gives 0..N, so a nucleus may sit one step past the last pixel or slice; it
            ' only takes part as a point in the distance test.
            x_germes(i) = Math.Ceiling(Rnd() * Nb_Px_X)
            y_germes(i) = Math.Ceiling(Rnd() * Nb_Px_Y)
            z_germes(i) = Math.Ceiling(Rnd() * Nb_Px_Z)
        Next

        'constructing GB

        For k = 0 To Nb_Px_Z - 1
            ' ii restarts for each slice, so it is the linear pixel index within slice k.
            ii = -1
            active_PGB(k, Nb_Px_Z - 1, 0, 0)
            For j = 0 To Nb_Px_Y - 1
                For i = 0 To Nb_Px_X - 1
                    Mind = 1000000
                    ii = ii + 1
                    For h = 0 To Nb_Grains - 1
                        ' The z term means a nucleus far from a slice still claims pixels in it,
                        ' but over a smaller area, so cut sections vary in size.
                        d = ((x_germes(h) - i) ^ 2 + (y_germes(h) - j) ^ 2 + (z_germes(h) - k) ^ 2)
                        If d < Mind Then
                            bords(k, ii) = False
                            lab_grains(k, ii) = liste_grains(h)
                            Mind = d
                        End If
                    Next
                Next
            Next
        Next

        ' Only slice Nb_Px_Z / 2 (24 of 48 in the example above) is turned into the image.
        k = Nb_Px_Z / 2
        For i = 0 To NbPix - 1 - Nb_Px_X
            If i Mod Nb_Px_X <= Nb_Px_X - 2 Then
                If lab_grains(k, i) <> lab_grains(k, i + 1) Then
                    Tab_Resultat(i) = 1
                    Tab_Resultat(i + 1) = 1
                End If
                If lab_grains(k, i) <> lab_grains(k, i + Nb_Px_X) Then
                    Tab_Resultat(i) = 1
                    Tab_Resultat(i + Nb_Px_X) = 1
                End If
            End If
        Next

        Dim L_ArrayToImage As New Accord.Imaging.Converters.ArrayToImage(Nb_Px_X, Nb_Px_Y, 0, 1)
        L_ArrayToImage.Convert(Tab_Resultat, image_actuelle)
        image_origine = image_actuelle
        redraw(image_actuelle)
        ToolStripStatusPhase.Text = "Original Simulated: Voronoi_3D"
        fin_PGB()
    End Sub

    ''' <summary>
    ''' Simulates Johnson-Mehl growth: nuclei appear over time at free pixels and grow as disks at
    ''' their own speed, and each pixel keeps the label of the first disk that reaches it.
    ''' </summary>
    Private Sub Genere_Johnson_Mehl(ByRef Nb_Px_X As Integer, ByRef Nb_Px_Y As Integer, ByRef Nb_Grains As Integer)
        Dim Tab_Resultat() As Single
        Dim Tab_germes() As Integer
        Dim notset() As Boolean
        Dim notarrived As Boolean = False
        Dim not_all_set As Boolean
        Dim lab_grains() As Long
        Dim liste_grains() As Long
        Dim cc() As Color
        Dim NbPix As Long = Nb_Px_X * Nb_Px_Y - 1

        debut_PGB("creating Map", 0, 0)
        ReDim Tab_Resultat(NbPix), Tab_germes(Nb_Grains - 1), notset(NbPix), lab_grains(NbPix), cc(Nb_Grains - 1), liste_grains(Nb_Grains - 1)

        Dim i As Integer
        Dim j As Integer
        Dim p As Integer
        Dim x As Integer
        Dim y As Integer
        Dim g As Double

        'creating Json-Mehl initial directions
        Dim theta(Nb_Grains - 1) As Single
        Dim speed(Nb_Grains - 1) As Single

        For i = 0 To NbPix
            notset(i) = True
        Next

        'constructing GB
        Randomize()
        ' L_Increment is the time step and L_Nb_germes is the index of the newest nucleus, with -1
        ' meaning none yet.
        Dim L_Increment As Long = -1
        Dim L_Nb_germes As Integer = -1
        ' The loop stops when a completeness check finds no free pixel, or after NbPix + 1 steps
        ' at most.
        While L_Increment < NbPix And notarrived = False
            L_Increment = L_Increment + 1
            If L_Increment Mod 10 = 0 Then
                active_PGB(L_Increment, Nb_Grains, 0, 0)
            End If
            Lbl_Panel_Image.Text = "Increment : " & L_Increment.ToString & " grains: " & L_Nb_germes.ToString
            ' The status label is updated and DoEvents runs on every step, so the form keeps
            ' processing messages during a long run.
            Application.DoEvents()

            ' Adds floor(15 * exp(-t / 10)) nuclei at increment t: 15 at t = 0, 5 at t = 10, 2 at
            ' t = 20 and none from t = 28, up to 138 nuclei in all; nucleation stops once Nb_Grains
            ' nuclei exist, the size of Tab_germes, theta, speed and liste_grains, or once no free
            ' pixel is left to draw (pixel 0 is never drawn).
            For g = 0 To 15 * Math.Exp(-L_Increment / 10) - 1
                If L_Nb_germes >= Nb_Grains - 1 OrElse Array.IndexOf(notset, True, 1) < 0 Then Exit For
                L_Nb_germes = L_Nb_germes + 1
                not_all_set = True
                'creation nuclei on yet free grid point only
                While not_all_set = True
                    ' Draws again until a free pixel is found; the free-pixel test before the loop
                    ' ensures such a pixel exists at index 1 or above.
                    Tab_germes(L_Nb_germes) = Math.Ceiling(Rnd() * NbPix)
                    If notset(Tab_germes(L_Nb_germes)) = False Then
                        not_all_set = True
                    Else
                        not_all_set = False
                        liste_grains(L_Nb_germes) = L_Nb_germes + 1
                        ' Each nucleus grows between 1 and 1.25 pixels per step, so grains that
                        ' start earlier or grow faster end up larger.
                        speed(L_Nb_germes) = 1 + Rnd() * 0.25
                    End If
                End While
            Next

            For p = 0 To L_Nb_germes
                x = Int(Tab_germes(p) Mod Nb_Px_X)
                y = Int(Tab_germes(p) / Nb_Px_X)
                ' theta is the current disk radius and starts at 0, so a nucleus added at this
                ' step already reaches a radius equal to its speed.
                theta(p) += speed(p)
                ' The Single bounds are rounded to Integer: a nucleus at x = 10 with radius 2.3
                ' scans i from 8 to 12, and pixels outside the image are skipped by the tests
                ' below.
                For i = x - theta(p) To x + theta(p)
                    For j = y - theta(p) To y + theta(p)
                        If i >= 0 Then
                            If i < Nb_Px_X Then
                                If j >= 0 Then
                                    If j < Nb_Px_Y Then
                                        If CSng(Math.Sqrt((x - i) ^ 2 + (y - j) ^ 2)) <= theta(p) Then
                                            ' A labelled pixel is never overwritten, so when disks
                                            ' meet within one step, the nucleus with the lower
                                            ' index claims the pixel.
                                            If notset(i + j * Nb_Px_X) Then
                                                notset(i + j * Nb_Px_X) = False
                                                lab_grains(i + j * Nb_Px_X) = liste_grains(p)

                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
            Next

            'Check if all the pixels has been attributed to a nuclei
            If L_Increment Mod 100 = 0 Then
                ' The full scan runs only every 100 steps, so up to 99 more steps may run after
                ' the last pixel is set; those steps add no nucleus and change no label.
                notarrived = True
                For p = 0 To NbPix
                    If notset(p) Then
                        notarrived = False
                        Exit For
                    End If
                Next
            End If
        End While

        ' This is the same neighbour comparison as in Genere_Voronoi; any pixel never reached
        ' keeps label 0.
        For i = 0 To NbPix - 1 - Nb_Px_X
            If i Mod Nb_Px_X <= Nb_Px_X - 2 Then
                If lab_grains(i) <> lab_grains(i + 1) Then
                    Tab_Resultat(i) = 1
                    Tab_Resultat(i + 1) = 1
                End If
                If lab_grains(i) <> lab_grains(i + Nb_Px_X) Then
                    Tab_Resultat(i) = 1
                    Tab_Resultat(i + Nb_Px_X) = 1
                End If
            End If
        Next

        Dim L_ArrayToImage As New Accord.Imaging.Converters.ArrayToImage(Nb_Px_X, Nb_Px_Y, 0, 1)
        L_ArrayToImage.Convert(Tab_Resultat, image_actuelle)
        image_origine = image_actuelle
        redraw(image_actuelle)
        ToolStripStatusPhase.Text = "Original Simulated: Johnson-Mehl"

        fin_PGB()

    End Sub
#End Region
End Class
