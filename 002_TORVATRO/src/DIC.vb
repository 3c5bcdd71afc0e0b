' Loads a reference and a target BMP image, converts each to grey levels, and writes those levels
' to binary files in the working folder. It also shows a greyscale, scaled copy of each image in
' one of two picture boxes. Numeric controls set a trim rectangle on the reference, its placement
' on the target and a grid step. drawtrim and plotROI paint these as overlays and count the grid
' points, sharing the results through form fields. Run recomputes that grid and writes a text
' control file of file names, sizes, method codes and one line per grid point. Output lines from
' the process object are marshalled onto the UI thread.
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports System
Imports System.Threading
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.IO.Compression


Public Class DIC

    'Variables de chemin et de fichier de l'image 1 (REF)
    Private DirName_TORVATRO_Image1 As String
    Private DirName_TORVATRO_Image2 As String
    Private datafilefull_TORVATRO_Image1 As String 'fichier complet incluant le chemin
    Private datafilefull_TORVATRO_Image2 As String
    Private FileExtension_TORVATRO_Image1 As String
    Private FileExtension_TORVATRO_Image2 As String
    Private FileSansExt_Image1 As String
    Private FileSansExt_Image2 As String

    'Variables des images
    Dim image_REF As Image
    Dim image_TGT As Image
    ''' <summary>
    ''' Scaled copy last built by AutosizeImageDICfromImage and shown in a picture box; each call
    ''' replaces it.
    ''' </summary>
    Dim imgShowcc As Bitmap
    ''' <summary>
    ''' Pixel sizes of the loaded images; every display scale is picture box width divided by the
    ''' matching width, and they stay zero until an image is loaded.
    ''' </summary>
    Dim largeur_REF As Integer
    Dim largeur_TGT As Integer
    Dim hauteur_REF As Integer
    Dim hauteur_TGT As Integer

    'Variables de la zone d'intérêt et de la ZOI
    Dim rect1 As Rectangle
    ''' <summary>
    ''' Window size in image pixels, refreshed from the controls by each plotROI;
    ''' writefichiercommande uses the values from the last plotROI call.
    ''' </summary>
    Dim ROIsize_Y As Integer
    Dim ROIsize_X As Integer
    ''' <summary>
    ''' Grid point count from plotROI; it must equal the number of grid lines written to the control
    ''' file.
    ''' </summary>
    Dim NBROI As Integer
    ''' <summary>
    ''' Trim rectangle shrunk by one window size and centred, in display coordinates.
    ''' </summary>
    Dim RectdFFT As Rectangle
    ''' <summary>
    ''' Trim in image pixels taken straight from the controls; Width and Height come from the X2/Y2
    ''' controls, so those act as extents, not end coordinates.
    ''' </summary>
    Dim POS_ZOI As Rectangle
    Dim ZOI_W As Integer
    Dim ZOI_H As Integer
    Dim Le_pas_ZOI As Integer

    'Variables pour mise en mouvement du formulaire
    Dim newpoint As New Point()
    Dim leX As Integer
    Dim leY As Integer
    'Variables pour le redimensionnement du formulaire
    Dim newsize As New Size()
    Dim leW As Integer
    Dim leH As Integer
    ''' <summary>
    ''' True after the maximise button filled the working area; the next click restores.
    ''' </summary>
    Dim leresize As Boolean

    ''' <summary>
    ''' Splitter at half width less 1.5, rounded to Integer: a width of 801 gives 399. The combo
    ''' texts picked here must match the Case strings in writefichiercommande exactly.
    ''' </summary>
    Private Sub DIC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SplitContainer1.SplitterDistance = SplitContainer1.Width / 2 - 1.5
        SplitContainer2.SplitterDistance = SplitContainer2.Width / 2 - 1.5
        PictureBox1.Location = New Size(0, 0)
        PictureBox2.Location = New Size(0, 0)
        PictureBox1.Size = New Size(SplitContainer1.Panel1.Width - 2, SplitContainer1.Panel1.Height - 2)
        PictureBox2.Size = New Size(SplitContainer1.Panel2.Width - 2, SplitContainer1.Panel2.Height - 2)
        CB_Interpolation_Method.SelectedItem = CB_Interpolation_Method.Items(1)
        CB_SR_Robust_Error_Fct.SelectedItem = CB_SR_Robust_Error_Fct.Items(0)
        CB_SR_Shape_function.SelectedItem = CB_SR_Shape_function.Items(0)
        CB_SR_GN_scheme.SelectedItem = CB_SR_GN_scheme.Items(0)
        CB_Gradient_Method.SelectedItem = CB_Gradient_Method.Items(0)
    End Sub


    ''' <summary>
    ''' Reloads the original file, not the greyscale copy, so after a resize the box shows the
    ''' source pixels; any exception leaves the display as it was.
    ''' </summary>
    Private Sub redraw_image1()
        If image_REF IsNot Nothing Then
            Try
                PictureBox1.Size = New Size(SplitContainer1.Panel1.Width - 2, SplitContainer1.Panel1.Height - 2)
                image_REF = Image.FromFile(datafilefull_TORVATRO_Image1)
                PictureBox1.Location = New Size(0, 0)
                ' AutosizeImageDICfromImage disposes the image it receives; image_REF is
                ' afterwards only tested against Nothing, so later redraws still work.
                AutosizeImageDICfromImage(image_REF, PictureBox1, PictureBoxSizeMode.AutoSize)
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub redraw_image2()
        If image_TGT IsNot Nothing Then
            Try
                PictureBox2.Size = New Size(SplitContainer1.Panel2.Width - 2, SplitContainer1.Panel2.Height - 2)
                image_TGT = Image.FromFile(datafilefull_TORVATRO_Image2)
                PictureBox2.Location = New Size(0, 0)
                AutosizeImageDICfromImage(image_TGT, PictureBox2, PictureBoxSizeMode.AutoSize)
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Counts the grid points inside the trim and paints the window size at the trim's top-left
    ''' corner. This must run before the control file is written, because it refreshes ROIsize_X,
    ''' ROIsize_Y and NBROI.
    ''' </summary>
    Private Sub plotROI()
        If image_REF IsNot Nothing Then
            Dim howdense As Integer
            howdense = NUD_stepROI.Value
            Try
                ' Display pixels per image pixel: a 400-wide box showing an 800-wide image gives
                ' 0.5, so a 32-pixel window is drawn 16 pixels wide.
                Dim ech As Single = PictureBox1.Width / largeur_REF
                ROIsize_Y = NUD_GBL_ROI_SR_H.Value
                ROIsize_X = NUD_GBL_ROI_SR_W.Value

                Dim x As Integer = rect1.X
                Dim y As Integer = rect1.Y

                ' Both branches give the same rectangle: trim (10,20,200,100) with a 32×20 window
                ' gives X 26, Y 30, width 168, height 80.
                If rect1.Height < rect1.Width Then
                    RectdFFT.Y = ROIsize_Y / 2 + y
                    RectdFFT.Height = rect1.Height - ROIsize_Y
                    RectdFFT.Width = rect1.Width - ROIsize_X
                    RectdFFT.X = ((rect1.Width - RectdFFT.Width) / 2) + x
                Else
                    RectdFFT.X = ROIsize_X / 2 + x
                    RectdFFT.Width = rect1.Width - ROIsize_X
                    RectdFFT.Height = rect1.Height - ROIsize_Y
                    RectdFFT.Y = ((rect1.Height - RectdFFT.Height) / 2) + y
                End If


                Dim i As Integer
                Dim j As Integer

                ' Same loop bounds as in writefichiercommande, so the count matches the lines
                ' written. Trim X 5, width 20, Y 5, height 10 and step 10 give i = 5, 15 and j =
                ' 5, so NBROI = 2. The step must be at least 1, or the loops never end.
                NBROI = 0
                For i = POS_ZOI.X To POS_ZOI.X + POS_ZOI.Width - 1 Step howdense
                    For j = POS_ZOI.Y To POS_ZOI.Height + POS_ZOI.Y - 1 Step howdense
                        NBROI += 1
                    Next
                Next

                labelnbroi.Text = "Nb. Of ROIs: " & NBROI.ToString
                ' Overlays drawn with CreateGraphics vanish on the next repaint, so the box is
                ' refreshed first. drawtrim then paints the trim, and the window marker is drawn
                ' last so it sits on top.
                PictureBox1.Refresh()
                drawtrim()


                Dim g As Graphics
                g = PictureBox1.CreateGraphics()
                Dim color As Color = Color.OrangeRed
                Using roiPen As New Pen(color, 2)
                    g.DrawRectangle(roiPen, New Rectangle(x, y, ROIsize_X * ech, ROIsize_Y * ech))
                End Using
                ' Same colour with alpha 32 gives a faint fill that keeps the image visible under
                ' the marker.
                color = System.Drawing.Color.FromArgb(32, color.R, color.G, color.B)
                Using roiBrush As New SolidBrush(color)
                    g.FillRectangle(roiBrush, New Rectangle(x, y, ROIsize_X * ech, ROIsize_Y * ech))
                End Using
                g.Flush()
                g.Dispose()


            Catch ex As Exception
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Paints the trim rectangle on the reference and its placed copy on the target, and stores the
    ''' trim in image pixels in POS_ZOI. Both overlays are cleared by a Refresh before drawing.
    ''' </summary>
    Private Sub drawtrim()
        If image_REF IsNot Nothing Then

            Dim siz As Integer = 2
            Dim x0, y0 As Single
            x0 = 0
            y0 = 0
            ZOI_W = NUD_ZOI_W.Value
            ZOI_H = NUD_ZOI_H.Value
            Le_pas_ZOI = NUD_Step_ZOI.Value

            Try
                ' Scale for the reference box; a zero width before loading makes the maths throw,
                ' and the empty Catch then skips this overlay.
                Dim ech_REF As Single = PictureBox1.Width / largeur_REF
                PictureBox1.Refresh()
                Dim g As Graphics
                g = PictureBox1.CreateGraphics()


                ' Width is capped at what remains of the displayed image. An 800-wide image in a
                ' 400 box gives scale 0.5, and X1 8, X2 784 give X 4 and width min(396, 392) =
                ' 392.
                rect1.X = (NUD_trim_X1.Value * ech_REF + x0)
                rect1.Y = (NUD_trim_Y1.Value * ech_REF + y0)
                rect1.Width = (Math.Min(largeur_REF * ech_REF - rect1.X, (NUD_trim_X2.Value * ech_REF + x0)))
                rect1.Height = (Math.Min(hauteur_REF * ech_REF - rect1.Y, (NUD_trim_Y2.Value * ech_REF + y0)))

                POS_ZOI.X = NUD_trim_X1.Value
                POS_ZOI.Y = NUD_trim_Y1.Value
                POS_ZOI.Width = NUD_trim_X2.Value
                POS_ZOI.Height = NUD_trim_Y2.Value

                Using trimPen As New Pen(Brushes.DodgerBlue, siz), trimBrush As New SolidBrush(Color.FromArgb(64, Color.DodgerBlue.R, Color.DodgerBlue.G, Color.DodgerBlue.B))
                    g.DrawRectangle(trimPen, rect1)
                    g.FillRectangle(trimBrush, rect1)
                End Using
                g.Dispose()
            Catch ex As Exception
            End Try

            Try
                ' The target overlay uses the target's own scale. It is placed at the Loc controls
                ' and reuses the X2/Y2 extent, so it covers the same pixel size as the reference
                ' trim.
                Dim ech_TGT As Single = PictureBox2.Width / largeur_TGT
                PictureBox2.Refresh()
                Dim g_2 As Graphics
                g_2 = PictureBox2.CreateGraphics()

                Dim PosXTGT, PosYTGT As Integer
                PosXTGT = (NUD_Loc_X.Value * ech_TGT)
                PosYTGT = (NUD_Loc_Y.Value * ech_TGT)

                Dim recttgt As New Rectangle
                recttgt.X = x0 + PosXTGT
                recttgt.Y = x0 + PosYTGT
                recttgt.Width = (Math.Min(largeur_TGT * ech_TGT - recttgt.X, (NUD_trim_X2.Value * ech_TGT + x0)))
                recttgt.Height = (Math.Min(hauteur_TGT * ech_TGT - recttgt.Y, (NUD_trim_Y2.Value * ech_TGT + x0)))

                Using trimPen As New Pen(Brushes.DodgerBlue, siz), trimBrush As New SolidBrush(Color.FromArgb(64, Color.DodgerBlue.R, Color.DodgerBlue.G, Color.DodgerBlue.B))
                    g_2.DrawRectangle(trimPen, recttgt)
                    g_2.FillRectangle(trimBrush, recttgt)
                End Using
                g_2.Dispose()
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Panel resizes reload and rescale both images, then repaint the overlays that the reload
    ''' erased.
    ''' </summary>
    Private Sub SplitContainer1_Panel1_SizeChanged(sender As Object, e As EventArgs) Handles SplitContainer1.Panel1.SizeChanged
        redraw_image1()
        redraw_image2()
        drawtrim()
    End Sub
    Private Sub SplitContainer1_Panel2_SizeChanged(sender As Object, e As EventArgs) Handles SplitContainer1.Panel2.SizeChanged
        redraw_image1()
        redraw_image2()
        drawtrim()
    End Sub

    ''' <summary>
    ''' Loads the reference image. It writes the grey levels to DIC_REF.bin, builds a greyscale
    ''' 32-bit bitmap from them, saves it as image_DIC_1.bmp and shows it. It then resets the trim
    ''' and location controls for the new size.
    ''' </summary>
    Private Sub btn_data1_Click(sender As Object, e As EventArgs) Handles btn_data1.Click
        OpenFileDialog_DIC.Title = "Open *.bmp files"
        OpenFileDialog_DIC.InitialDirectory = ModulepublicDeclarations.DirName_TORVATRO
        OpenFileDialog_DIC.Filter = "Btimap files (*.bmp)|*.bmp"
        If OpenFileDialog_DIC.ShowDialog() = DialogResult.OK Then
            Dim N As Integer

            DirName_TORVATRO_Image1 = Path.GetDirectoryName(OpenFileDialog_DIC.FileName)
            datafilefull_TORVATRO_Image1 = Path.GetFullPath(OpenFileDialog_DIC.FileName)
            ' Mid from Len-2 with only three characters left returns the last three, e.g. "bmp".
            FileExtension_TORVATRO_Image1 = Mid(datafilefull_TORVATRO_Image1, Len(datafilefull_TORVATRO_Image1) - 2, 4)
            FileSansExt_Image1 = Path.GetFileNameWithoutExtension(OpenFileDialog_DIC.FileName)

            Dim I As Single() = Lecture_Fichier_BMP_DIC(datafilefull_TORVATRO_Image1)

            ' Closing number 66 first frees it if an earlier run left it open, so FileOpen does
            ' not fail.
            FileClose(66)
            FileOpen(66, mypath & "\DIC_REF.bin", OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
            FilePut(66, I)
            FileClose(66)
            image_REF = Image.FromFile(datafilefull_TORVATRO_Image1)
            largeur_REF = image_REF.Width
            hauteur_REF = image_REF.Height

            Dim Rectangle1 = New Rectangle(0, 0, largeur_REF, hauteur_REF)
            Dim Image1 = New Bitmap(largeur_REF, hauteur_REF, PixelFormat.Format32bppArgb)

            Dim MyImageData1 As BitmapData = Image1.LockBits(Rectangle1, ImageLockMode.ReadWrite, Image1.PixelFormat)

            Dim ImagePtr1 As IntPtr = MyImageData1.Scan0
            Dim MyByteArray1 As Byte() = New Byte(MyImageData1.Stride * Image1.Height - 1) {}
            Marshal.Copy(ImagePtr1, MyByteArray1, 0, MyByteArray1.Length)
            ' Starts at -4 so the first step lands on byte 0. Each pixel fills 4 bytes (blue,
            ' green, red, alpha): pixel 2 uses bytes 8 to 11. In 32bpp the stride is exactly width
            ' × 4, so rows need no padding skip.
            Dim k As Integer = -4

            For N = 0 To (largeur_REF * hauteur_REF - 1) Step 1
                k = k + 4
                ' Single to Byte conversion rounds; grey values must lie in 0..255 or the
                ' conversion throws.
                MyByteArray1(k) = I(N)
                MyByteArray1(k + 1) = I(N)
                MyByteArray1(k + 2) = I(N)
                MyByteArray1(k + 3) = 255
            Next N

            fin_PGB()

            ' Pixels go back into the locked memory before UnlockBits, otherwise the bitmap keeps
            ' its blank contents.
            Marshal.Copy(MyByteArray1, 0, ImagePtr1, MyByteArray1.Length)
            Image1.UnlockBits(MyImageData1)
            MyImageData1 = Nothing
            MyByteArray1 = Nothing
            ImagePtr1 = Nothing
            Image1.Save(Path.Combine(mypath, "image_DIC_1.bmp"), ImageFormat.Bmp)
            AutosizeImageDICfromImage(Image1, PictureBox1, PictureBoxSizeMode.AutoSize)


            'redimension des valeurs des NUD correspondant à l'image 
            NUD_trim_X1.Maximum = largeur_REF
            NUD_trim_Y1.Maximum = hauteur_REF
            NUD_trim_X2.Maximum = largeur_REF
            NUD_trim_Y2.Maximum = hauteur_REF

            NUD_Loc_X.Maximum = largeur_REF
            NUD_Loc_Y.Maximum = hauteur_REF
            ' 2% margin: an 800×600 image gives X1 8, Y1 6, X2 784, Y2 588. Each assignment raises
            ' ValueChanged, which clamps and redraws.
            Dim prct As Single = 0.02
            NUD_trim_X1.Value = largeur_REF * prct / 2
            NUD_trim_Y1.Value = hauteur_REF * prct / 2
            NUD_trim_X2.Value = largeur_REF * (1 - prct)
            NUD_trim_Y2.Value = hauteur_REF * (1 - prct)

            NUD_Loc_X.Value = largeur_REF * prct / 2
            NUD_Loc_Y.Value = hauteur_REF * prct / 2


        End If
    End Sub
    ''' <summary>Grey levels of a BMP file, one per pixel, row after row.</summary>
    Function Lecture_Fichier_BMP_DIC(ByVal Nom As String) As Array
        ' Each intensity byte becomes a Single from 0 to 255; callers index it up to width ×
        ' height − 1 of the loaded image.
        Return Array.ConvertAll(Img___Read_BMP(Nom).intens, Function(b) CSng(b))
    End Function

    ''' <summary>
    ''' Same steps as the reference load but for the target, writing DIC_TGT.bin and
    ''' image_DIC_2.bmp. It leaves the trim controls as they are and only repaints the overlays.
    ''' </summary>
    Private Sub btn_data2_Click(sender As Object, e As EventArgs) Handles btn_data2.Click
        OpenFileDialog_DIC.Title = "Open *.bmp files"
        OpenFileDialog_DIC.InitialDirectory = ModulepublicDeclarations.DirName_TORVATRO
        OpenFileDialog_DIC.Filter = "Btimap files (*.bmp)|*.bmp"
        If OpenFileDialog_DIC.ShowDialog() = DialogResult.OK Then
            Dim N As Integer

            DirName_TORVATRO_Image2 = Path.GetDirectoryName(OpenFileDialog_DIC.FileName)
            datafilefull_TORVATRO_Image2 = Path.GetFullPath(OpenFileDialog_DIC.FileName)
            FileExtension_TORVATRO_Image2 = Mid(datafilefull_TORVATRO_Image2, Len(datafilefull_TORVATRO_Image2) - 2, 4)
            FileSansExt_Image2 = Path.GetFileNameWithoutExtension(OpenFileDialog_DIC.FileName)

            Dim I As Single() = Lecture_Fichier_BMP_DIC(datafilefull_TORVATRO_Image2)

            FileClose(66)
            FileOpen(66, mypath & "\DIC_TGT.bin", OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
            FilePut(66, I)
            FileClose(66)

            image_TGT = Image.FromFile(datafilefull_TORVATRO_Image2)
            largeur_TGT = image_TGT.Width
            hauteur_TGT = image_TGT.Height
            Dim Rectangle1 = New Rectangle(0, 0, largeur_TGT, hauteur_TGT)
            Dim Image1 = New Bitmap(largeur_TGT, hauteur_TGT, PixelFormat.Format32bppArgb)

            Dim MyImageData1 As BitmapData = Image1.LockBits(Rectangle1, ImageLockMode.ReadWrite, Image1.PixelFormat)

            Dim ImagePtr1 As IntPtr = MyImageData1.Scan0
            Dim MyByteArray1 As Byte() = New Byte(MyImageData1.Stride * Image1.Height - 1) {}
            Marshal.Copy(ImagePtr1, MyByteArray1, 0, MyByteArray1.Length)
            Dim k As Integer = -4

            For N = 0 To (largeur_TGT * hauteur_TGT - 1) Step 1
                k = k + 4
                MyByteArray1(k) = I(N)
                MyByteArray1(k + 1) = I(N)
                MyByteArray1(k + 2) = I(N)
                MyByteArray1(k + 3) = 255
            Next N

            fin_PGB()

            Marshal.Copy(MyByteArray1, 0, ImagePtr1, MyByteArray1.Length)
            Image1.UnlockBits(MyImageData1)

            MyImageData1 = Nothing
            MyByteArray1 = Nothing
            ImagePtr1 = Nothing
            Image1.Save(Path.Combine(mypath, "image_DIC_2.bmp"), ImageFormat.Bmp)
            AutosizeImageDICfromImage(Image1, PictureBox2, PictureBoxSizeMode.AutoSize)

            drawtrim()

        End If
    End Sub
    ''' <summary>
    ''' Scales lImage to fit picBox and shows it, then disposes lImage, so callers must not use that
    ''' image afterwards. A zero-sized box skips everything.
    ''' </summary>
    Private Sub AutosizeImageDICfromImage(ByVal lImage As Image, ByRef picBox As PictureBox, Optional ByVal pSizeMode As PictureBoxSizeMode = PictureBoxSizeMode.CenterImage)
        Dim imgTemp As Bitmap = Nothing
        Dim lRatio As Double
        Try
            picBox.Image = Nothing
            imgTemp = Nothing

            imgTemp = lImage

            If Not (picBox.Width = 0 Or picBox.Height = 0) Then
                Dim lRatIo1 As Double = imgTemp.Width / picBox.Width
                Dim lRatIo2 As Double = imgTemp.Height / picBox.Height
                ' Dividing by the larger ratio fits both dimensions: 800×600 into 400×400 gives
                ' ratios 2 and 1.5, so 2 and a 400×300 result.
                If lRatIo1 > lRatIo2 Then
                    lRatio = lRatIo1
                ElseIf lRatIo1 < lRatIo2 Then
                    lRatio = lRatIo2
                End If
                If lRatIo1 = lRatIo2 Then
                    lRatio = lRatIo1
                End If

                ' A zero ratio, from a zero-sized image, would divide by zero, so nothing is drawn
                ' then.
                If IsNumeric(lRatio) And lRatio > 0 Then
                    imgShowcc = New Bitmap(CInt(imgTemp.Width / lRatio), CInt(imgTemp.Height / lRatio))
                    imgShowcc.SetResolution(imgTemp.HorizontalResolution, imgTemp.VerticalResolution)
                    Dim g As Graphics = Graphics.FromImage(imgShowcc)
                    ' Nearest neighbour copies pixels without blending, so grey levels are not
                    ' smoothed.
                    g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                    g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality

                    g.DrawImage(imgTemp, New Rectangle(0, 0, imgTemp.Width / lRatio, _
                        imgTemp.Height / lRatio), _
                         0, 0, imgTemp.Width, imgTemp.Height, GraphicsUnit.Pixel)

                    g.Dispose()

                    imgTemp.Dispose()

                    picBox.Image = imgShowcc
                End If
                imgTemp.Dispose()
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' AutoScrollPosition reads back negative and is set with positive values, hence the negation;
    ''' the two panels scroll together.
    ''' </summary>
    Private Sub SplitContainer1_Panel1_Scroll(sender As Object, e As ScrollEventArgs) Handles SplitContainer1.Panel1.Scroll
        SplitContainer1.Panel2.AutoScrollPosition = New Point(-SplitContainer1.Panel1.AutoScrollPosition.X, -SplitContainer1.Panel1.AutoScrollPosition.Y)
    End Sub
    Private Sub SplitContainer1_Panel2_Scroll(sender As Object, e As ScrollEventArgs) Handles SplitContainer1.Panel2.Scroll
        SplitContainer1.Panel1.AutoScrollPosition = New Point(-SplitContainer1.Panel2.AutoScrollPosition.X, -SplitContainer1.Panel2.AutoScrollPosition.Y)
    End Sub

    Private Sub NUD_trim_X1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_X1.ValueChanged
        drawtrim()
    End Sub
    Private Sub NUD_trim_Y1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_Y1.ValueChanged
        drawtrim()
    End Sub
    ''' <summary>
    ''' Keeps X1 + X2 within the image width: width 800, X1 100 and X2 750 give 700. Setting Value
    ''' re-enters this handler once with an unchanged value.
    ''' </summary>
    Private Sub NUD_trim_X2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_X2.ValueChanged
        NUD_trim_X2.Value = Math.Max(NUD_trim_X2.Minimum, Math.Min(NUD_trim_X2.Value, largeur_REF - NUD_trim_X1.Value))
        drawtrim()
    End Sub

    Private Sub NUD_trim_Y2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_Y2.ValueChanged
        NUD_trim_Y2.Value = Math.Max(NUD_trim_Y2.Minimum, Math.Min(NUD_trim_Y2.Value, hauteur_REF - NUD_trim_Y1.Value))
        drawtrim()
    End Sub
    ''' <summary>
    ''' Keeps both splitters at the same distance so the two image rows line up.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        SplitContainer2.SplitterDistance = SplitContainer1.SplitterDistance
        drawtrim()
    End Sub
    Private Sub CB_ROISize_SelectedIndexChanged(sender As Object, e As EventArgs)
        plotROI()
    End Sub
    Private Sub NUD_stepROI_ValueChanged(sender As Object, e As EventArgs) Handles NUD_stepROI.ValueChanged
        plotROI()
    End Sub
    ''' <summary>
    ''' Dragging Label4 moves the form.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown
        leX = Control.MousePosition.X - Me.Location.X
        leY = Control.MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = Control.MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub
    ''' <summary>
    ''' Close then Dispose releases the form and its controls at once.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub
    ''' <summary>
    ''' The first click fills the primary screen's working area at (0,0). The next click shrinks by
    ''' 100 and shifts by 40 only when the height is within 80 of the current screen: a 1040 form on
    ''' a 1080 screen becomes 940 at (40,40).
    ''' </summary>
    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        Dim leHeight As Integer
        Dim leWidth As Integer

        If leresize = False Then
            leWidth = Screen.PrimaryScreen.WorkingArea.Width
            leHeight = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New Point(0, 0)
            Me.Height = leHeight
            Me.Width = leWidth

            leresize = True
        Else
            leHeight = Screen.FromControl(Me).Bounds.Size.Height
            leWidth = Screen.FromControl(Me).Bounds.Size.Width
            If Math.Abs(Me.Height - leHeight) < 80 Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If
    End Sub

    ''' <summary>
    ''' Sets the form size from its top-left corner to the cursor while the left button is held.
    ''' </summary>
    Private Sub btn_resize_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            newpoint = System.Windows.Forms.Control.MousePosition
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub

    ''' <summary>
    ''' Recentres both splitters whenever the container size changes, using the same rounding as the
    ''' load.
    ''' </summary>
    Private Sub SplitContainer1_SizeChanged(sender As Object, e As EventArgs) Handles SplitContainer1.SizeChanged
        SplitContainer1.SplitterDistance = SplitContainer1.Width / 2 - 1.5
        SplitContainer2.SplitterDistance = SplitContainer2.Width / 2 - 1.5
    End Sub

    ''' <summary>
    ''' Limits the location so the trim extent fits inside the reference size: width 800 with X2 784
    ''' allows at most 16.
    ''' </summary>
    Private Sub NUD_Loc_X_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Loc_X.ValueChanged
        NUD_Loc_X.Maximum = largeur_REF - NUD_trim_X2.Value
        NUD_Loc_Y.Maximum = hauteur_REF - NUD_trim_Y2.Value
        drawtrim()
    End Sub

    Private Sub NUD_Loc_Y_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Loc_Y.ValueChanged
        NUD_Loc_X.Maximum = largeur_REF - NUD_trim_X2.Value
        NUD_Loc_Y.Maximum = hauteur_REF - NUD_trim_Y2.Value
        drawtrim()
    End Sub

    Private Sub SplitContainer2_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer2.SplitterMoved
        SplitContainer1.SplitterDistance = SplitContainer2.SplitterDistance
        drawtrim()
    End Sub

    Private Sub DIC_ResizeEnd(sender As Object, e As EventArgs) Handles MyBase.ResizeEnd
        redraw_image1()
        redraw_image2()
        drawtrim()
    End Sub

    ''' <summary>
    ''' When CheckIfRunning reports true, a message is shown and both answers return without writing
    ''' anything.
    ''' </summary>
    Private Sub btn_run_DIC_Click(sender As Object, e As EventArgs) Handles btn_run_DIC.Click
        If CheckIfRunning("DIC") = True Then
            Dim todotext As String
            todotext = "Another calculation is running, please wait for its end before launch another." & Chr(13) & Chr(10) & "We also recommand to don't have the sets of date in the same folder"

            Dim message As MessageBox
            Dim ouinon As System.Windows.Forms.DialogResult
            message = New MessageBox(todotext, Nothing, Nothing, "echec")
            ouinon = message.ShowDialog

            If ouinon = DialogResult.Yes Then
            ElseIf ouinon = DialogResult.No Then
                Return
            End If

            Return
        End If

        ' plotROI refreshes the window size and NBROI before the file is written from them.
        plotROI()
        writefichiercommande()


    End Sub
    ''' <summary>
    ''' Writes dic.ctl in the working folder. Its lines are: the folder with a trailing backslash,
    ''' the two bin names, height and width of each image, the method codes, the iteration settings,
    ''' the count, then one line per grid point.
    ''' </summary>
    Private Sub writefichiercommande()

        Dim lefic As IO.StreamWriter
        lefic = New System.IO.StreamWriter(mypath & "\dic.ctl")

        Dim howdense As Integer
        howdense = NUD_stepROI.Value

        lefic.WriteLine(mypath & "\")
        lefic.WriteLine("DIC_REF.bin")
        lefic.WriteLine("DIC_TGT.bin")
        lefic.WriteLine(hauteur_REF.ToString & ", " & largeur_REF.ToString & "   ' largeur, hauteur image 1")
        lefic.WriteLine(hauteur_TGT.ToString & "," & largeur_TGT.ToString & "   ' largeur, hauteur image 2")

        ' Each combo text must match one of these Cases exactly; otherwise no line is written and
        ' every following line shifts up.
        Select Case CB_Interpolation_Method.SelectedItem
            Case "Bicubic"
                lefic.WriteLine("BICUBIC_")
            Case "Biquintic B-Spline"
                lefic.WriteLine("BQBS_STD")
            Case "Bilinear 3 points"
                lefic.WriteLine("BILIN_3P")
            Case "Bilinear 4 points"
                lefic.WriteLine("BILIN_4P")
        End Select

        Dim GN_scheme As String
        Select Case CB_SR_GN_scheme.SelectedItem
            Case "IC-GN"
                GN_scheme = "IC-GN"
            Case "FA-GN"
                GN_scheme = "FA-GN"
            Case "None"
                GN_scheme = "NONE_"
        End Select
        lefic.WriteLine(GN_scheme)
        lefic.WriteLine("AFFINITY__")

        Dim GN_settings As String
        Dim GN_Nb_Iter_Max As Integer
        Dim GN_Convergence_Criterion As Single

        GN_Nb_Iter_Max = NUD_SR_Max_Iter.Value
        GN_Convergence_Criterion = NUD_SR_Conv_Crit.Value
        GN_settings = GN_Nb_Iter_Max & "   " & GN_Convergence_Criterion & "   ' GN_Nb_Iter_Max, GN_Convergence_Criterion"
        lefic.WriteLine(GN_settings)
        lefic.WriteLine("NONE________")

        ' With the B-spline interpolation the gradient line is fixed to "BQBS_" whatever the
        ' gradient combo shows.
        If CB_Interpolation_Method.SelectedItem = "Biquintic B-Spline" Then
            lefic.WriteLine("BQBS_")
        Else
            Select Case CB_Gradient_Method.SelectedItem
                Case "Mask by Pan et al. 2009"
                    GN_scheme = "PAN___"
                Case "Scharr"
                    GN_scheme = "SCHARR"
                Case "Sobel"
                    GN_scheme = "SOBEL_"
                Case "Central difference"
                    GN_scheme = "CENTRE"
            End Select
            lefic.WriteLine(GN_scheme)
        End If

        lefic.WriteLine(NBROI.ToString & "   ' c'est le nombre de ROI")

        ' Each line gives the 1-based window centre, Y then X: i = 8 with a 21-wide window gives 8
        ' + 10 + 1 = 19. Even sizes give .5 values.
        For i = POS_ZOI.X To POS_ZOI.X + POS_ZOI.Width - 1 Step howdense
            For j = POS_ZOI.Y To POS_ZOI.Height + POS_ZOI.Y - 1 Step howdense
                lefic.WriteLine((j + (ROIsize_Y - 1) / 2 + 1).ToString & "  " &
                                (i + (ROIsize_X - 1) / 2 + 1).ToString & "  " &
                                ROIsize_Y.ToString & "  " &
                                ROIsize_X.ToString & "   ' Y, X, hauteur, largeur")
            Next
        Next

        lefic.Close()
    End Sub

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to whatever Process is assigned here.
    ''' </summary>
    Private WithEvents MyProcess As Process

    ''' <summary>
    ''' Sends EXIT to the process input before closing it; any exception, such as no process
    ''' assigned, is swallowed so the form still closes.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            MyProcess.StandardInput.WriteLine("EXIT")
            MyProcess.StandardInput.Flush()
            MyProcess.Close()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub MyProcess_ErrorDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs) Handles MyProcess.ErrorDataReceived
        ' Standard error lines get the "Error: " prefix, which AppendOutputText uses to re-enable
        ' the run button.
        AppendOutputText(vbCrLf & "Error: " & e.Data)
    End Sub

    Private Sub MyProcess_OutputDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs) Handles MyProcess.OutputDataReceived
        AppendOutputText(vbCrLf & e.Data)
    End Sub

    Private Sub ExecuteButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles executebutton.Click
        ' Passes the typed line to the process input; Flush sends it at once rather than leaving
        ' it buffered.
        MyProcess.StandardInput.WriteLine(inputtextbox.Text)
        MyProcess.StandardInput.Flush()
        inputtextbox.Text = ""
    End Sub

    Private Delegate Sub AppendOutputTextDelegate(ByVal text As String)
    ''' <summary>
    ''' Data events arrive on worker threads. Invoke re-enters on the UI thread and blocks until the
    ''' append finishes. Two markers are checked: "Writing the results" offers to load the result
    ''' file, and "Error:" re-enables the run button.
    ''' </summary>
    Private Sub AppendOutputText(ByVal text As String)

        Try
            ' Thread-safe call to UI control.

            If Me.outputtextbox.InvokeRequired Then
                Dim d As New AppendOutputTextDelegate(AddressOf AppendOutputText)
                Me.Invoke(d, text)
            Else
                Me.outputtextbox.AppendText(text)
                If text.IndexOf("Writing the results") >= 0 Then
                    btn_run_DIC.Enabled = True

                    Dim todotext As String
                    todotext = "The calculation is over, the result in the file " & DirName_TORVATRO_Image1 & "\" & FileSansExt & "_dic.torvatro located in your working directory, the corresponding maps will be plotting now"
                    Dim message As MessageBox
                    Dim ouinon As System.Windows.Forms.DialogResult
                    message = New MessageBox(todotext, Nothing, Nothing, "succes")
                    ouinon = message.ShowDialog

                    If ouinon = DialogResult.Yes Then
                        ' File number 55 holds the reference image open while the results are read
                        ' and plotted, and is closed afterwards.
                        FileOpen(55, datafilefull_TORVATRO_Image1, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
                        readresultats(DirName_TORVATRO_Image1 & "\" & FileSansExt & "_dic.torvatro")
                        trace_resultats()
                        FileClose(55)
                    ElseIf ouinon = DialogResult.No Then
                    End If

                End If
                If text.IndexOf("Error:") >= 0 Then
                    btn_run_DIC.Enabled = True
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub readresultats(ByVal lefichier As String)
    End Sub

    Private Sub trace_resultats()
    End Sub

    ''' <summary>
    ''' ZOI controls redraw through plotROI, which reads them again inside drawtrim.
    ''' </summary>
    Private Sub NUD_ZOI_W_ValueChanged(sender As Object, e As EventArgs) Handles NUD_ZOI_W.ValueChanged
        plotROI()
    End Sub

    Private Sub NUD_ROI_W_ValueChanged(sender As Object, e As EventArgs)
        plotROI()
    End Sub

    Private Sub NUD_ZOI_H_ValueChanged(sender As Object, e As EventArgs) Handles NUD_ZOI_H.ValueChanged
        plotROI()
    End Sub
    Private Sub NUD_ROI_H_ValueChanged(sender As Object, e As EventArgs)
        plotROI()
    End Sub
    Private Sub NUD_Step_ZOI_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Step_ZOI.ValueChanged
        plotROI()
    End Sub
End Class
