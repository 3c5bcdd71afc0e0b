' Sets up the main form when it loads: it fixes the window, the camera frame (1392 x 1040) and the
' DMD (1024 x 768) sizes, derives the camera-to-DMD scale ratios, and bounds the mask-geometry
' controls by the camera frame. It then initialises the camera, DAQ and configuration reading.
' redraw rebuilds the DMD preview in one of two ways: from the file-loaded DMDimage, or by running
' the drawing routine of each checked mask shape and then refilling DMDimage through
' create_image_dmd. Both paths hand DMDimage to faitunedmd, which turns it into a black-and-white
' bitmap for PictureBox_DMD.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Lumenera
Partial Public Class Orange
    Inherits System.Windows.Forms.Form




    Private Sub Orange_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Width = 1280
        Me.Height = 880

        Me.VideoSourcePlayer1.Size = New Point(Me.Panel_Video.Width, Me.Panel_Video.Height)
        active_imaging_view()

        Panel_areas_Taille.normale = 1252
        panel_subset_Taille.normale = 220
        Panel_operations_Taille.normale = 622

        Panel_areas_Taille.reduite = 38
        panel_subset_Taille.reduite = 38
        Panel_operations_Taille.reduite = 38

        Binning_X = 1
        Binning_Y = 1
        ratio = 1
        ledecY = 0

        dmd_largeur = 1024
        dmd_hauteur = 768

        ' The camera frame is shown at 1/divideBy scale, so the video player becomes 1392/2 x
        ' 1040/2 = 696 x 520.
        largeur = 1392
        hauteur = 1040
        divideBy = 2
        Me.VideoSourcePlayer1.Location = New Point(0, 0)
        Me.VideoSourcePlayer1.Height = hauteur / divideBy
        Me.VideoSourcePlayer1.Width = largeur / divideBy

        Me.PictureBox_DMD.Height = 83
        Me.PictureBox_DMD.Width = 111

        ' Multiplying a camera coordinate by these ratios gives the DMD coordinate: X is 1024/1392
        ' ≈ 0.7356 and Y is 768/1040 ≈ 0.7385.
        ratio_dmd_camera_X = dmd_largeur / largeur
        ratio_dmd_camera_Y = dmd_hauteur / hauteur
        ' Defaults the centre to the frame middle (696, 520) and the CDF radius to a quarter of
        ' the width (348).
        Me.NuD_Centre_X.Value = CInt(largeur / 2)
        Me.NuD_Centre_Y.Value = CInt(hauteur / 2)
        Me.NUD_CDF_R.Value = CInt(largeur / 4)
        ledecY = 0
        ratio = 1

        colorbar_Orange_Image = Get_Colorbars_Structure(300, 100, "TORVATRO", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        Me.btn_colorbar_X2D_Layer1.BackgroundImage = colorbar_Orange_Image.Image_Colorbar_H
        Me.btn_colorbar_X2D_Layer1.BackgroundImageLayout = ImageLayout.Stretch


        Me.NUD_FSD_Hauteur.Minimum = 1
        Me.NUD_FSD_Hauteur.Maximum = hauteur
        Me.NUD_FSD_Hauteur.Value = CInt(hauteur / 3)
        Me.NUD_FSD_Position.Minimum = 0
        Me.NUD_FSD_Position.Maximum = hauteur
        Me.NUD_FSD_Position.Value = 0
        Me.NUD_Rext_Sect.Minimum = 1
        ' The largest sector radius is the half-dimension that fits both ways, Min(520, 696) =
        ' 520. The inner radius defaults to a third of that, CInt(173.33) = 173.
        Me.NUD_Rext_Sect.Maximum = Math.Min(CInt(hauteur / 2), CInt(largeur / 2))
        Me.NUD_Rext_Sect.Value = Math.Min(CInt(hauteur / 2), CInt(largeur / 2))
        Me.NUD_Rint_Sect.Minimum = 1
        Me.NUD_Rint_Sect.Maximum = Math.Min(CInt(hauteur / 2), CInt(largeur / 2))
        Me.NUD_Rint_Sect.Value = CInt(Math.Min(CInt(hauteur / 2), CInt(largeur / 2)) / 3)

        sav_center_X = largeur / 2
        sav_center_Y = hauteur / 2
        Me.NUD_location_X.Value = 0
        Me.NUD_location_Y.Value = 0
        Me.NUD_TKD_pointX.Value = 100
        Me.NUD_TKD_pointY.Value = 100
        Me.NUD_TKD_stepszie.Value = 1
        ' With a binning of 2, for example, the label reads 696 x 520; Int truncates any
        ' fractional result.
        Me.lbl_pattern_size.Text = "Patterns Size: " + Int(largeur / Me.NUD_TKD_binning.Value).ToString + " x " + Int(hauteur / Me.NUD_TKD_binning.Value).ToString

        Me.ListView1.Clear()
        Me.ListView1.Columns.Add(0)
        Me.ListView1.Columns.Item(0).Width = 40
        ' Adds one pre-checked entry per sector, labelled from 1.
        For i = 1 To Me.NUD_Secteur.Value
            Me.ListView1.Items.Add(i.ToString)
            Me.ListView1.Items.Item(CInt(i - 1)).Checked = True
        Next

        DataGridView2.RowCount = 4
        DataGridView2.ColumnCount = Me.NUD_custom_sector.Value

        For i As Integer = 0 To Me.NUD_Secteur.Value - 1
            ' Column headers are 1-based sector numbers; Str adds a leading space for positive
            ' numbers.
            DataGridView2.Columns(i).HeaderText = Str(i + 1)
            DataGridView2.Columns(i).Width = 50
        Next i
        EnumerateVideoDevices()
        expected_time()
        Initialisation_LUCAM()
        Initialisation_NiDaq()
        ' Only these three calls are guarded. If any of them throws, acquisition setup and map
        ' launch stay disabled, while the earlier camera and DAQ initialisation has already run.
        Try
            Lecture_device()
            Rempli_Canaux()
            lecture_ini()
        Catch ex As Exception
            Me.Btn_Parametres_Aquisition.Enabled = False
            Me.btn_launch_map.Enabled = False
        End Try

    End Sub


    ''' <summary>
    ''' Sets both analog output and input to a ±10 V range, with correction factors of 1 so that no
    ''' scaling is applied.
    ''' </summary>
    Private Sub Initialisation_NiDaq()
        Ni_Daq_Ao_Voltage_Max = 10
        Ni_Daq_Ao_Voltage_Min = -10

        Ni_Daq_Ai_Voltage_Max = 10
        Ni_Daq_Ai_Voltage_Min = -10
        Facteur_Cor_X = 1
        Facteur_Cor_Y = 1
    End Sub










    ''' <summary>
    ''' Any exception is swallowed silently, so a failure leaves the preview and DMDimage in
    ''' whatever state was reached.
    ''' </summary>
    Private Sub redraw()
        Try
            If Me.ChK_Mask_From_File.Checked Then
                If Nom_Fichier_DMD <> "" Then
                    ' The old image is held until the new one is assigned and only then disposed,
                    ' so the PictureBox never references a disposed image.
                    Dim ancienne_image As Image = Me.PictureBox_DMD.BackgroundImage
                    Me.PictureBox_DMD.BackgroundImage = faitunedmd(DMDimage)
                    If ancienne_image IsNot Nothing Then ancienne_image.Dispose()
                    ' A file mask overrides the drawn shapes, so every shape checkbox is cleared.
                    Me.ChK_Mask_Rectangulaire.Checked = False
                    Me.ChK_Mask_Circulaire.Checked = False
                    Me.Chk_Mask_Annulaire.Checked = False
                    Me.Chk_Mask_Secteur.Checked = False
                    Me.Chk_Mask_Secteur_custom.Checked = False
                    Me.Chk_Mask_FSD.Checked = False
                    Me.Chk_Mask_CDF.Checked = False
                End If

            Else


                ' A new Graphics is created on PatternImage for each redraw; the previous one is
                ' disposed first so it is not leaked.
                If myGraphics IsNot Nothing Then myGraphics.Dispose()
                myGraphics = Me.PatternImage.CreateGraphics

                If Me.ChK_Mask_Rectangulaire.Checked Then
                    dessine_rectangle()
                End If
                If Me.ChK_Mask_Circulaire.Checked Then
                    dessine_cercle()
                End If
                If Me.Chk_Mask_Annulaire.Checked Then
                    dessine_anneaux()
                End If
                If Me.Chk_Mask_Secteur.Checked Then

                    dessine_secteur()

                End If
                If Me.Chk_Mask_Secteur_custom.Checked Then

                    dessine_secteur_custom()
                End If
                If Me.Chk_Mask_FSD.Checked Then
                    dessine_FSD()
                End If

                If Me.Chk_Mask_CDF.Checked Then
                    dessine_CDF()
                End If
                ' ReDim without Preserve zeroes the 1024 x 768 array, so create_image_dmd starts
                ' from all mirrors off on every redraw.
                ReDim DMDimage(dmd_largeur - 1, dmd_hauteur - 1)

                create_image_dmd()

                Dim ancienne_image As Image = Me.PictureBox_DMD.BackgroundImage
                Me.PictureBox_DMD.BackgroundImage = faitunedmd(DMDimage)
                If ancienne_image IsNot Nothing Then ancienne_image.Dispose()

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rasterises a byte array into a 32bpp ARGB bitmap of the same size (ratio is fixed at 1). Any
    ''' value above 0 becomes opaque white and 0 becomes opaque black. The caller owns the returned
    ''' bitmap.
    ''' </summary>
    Private Function faitunedmd(ByRef array As Byte(,)) As Image
        Dim largeur_array As Integer = array.GetLength(0)
        Dim hauteur_array As Integer = array.GetLength(1)

        Dim x_dmd, x_dmd1, y_dmd, leste As Integer
        Dim ratio As Single = 1
        Dim l, h As Integer
        l = largeur_array
        h = hauteur_array
        Dim DMD_pixels(l, h) As Single

        Dim a_scan0 As IntPtr
        Dim Btmap As Bitmap
        Dim Btimg As BitmapData
        Dim Rct As Rectangle
        Dim Start As Integer
        Dim Temp() As Byte

        Rct.X = 0
        Rct.Y = 0


        Rct.Width = l * ratio
        Rct.Height = h * ratio

        Btmap = New Bitmap(l * ratio, h * ratio, Drawing.Imaging.PixelFormat.Format32bppArgb)
        Btimg = Btmap.LockBits(Rct, Drawing.Imaging.ImageLockMode.ReadWrite, Btmap.PixelFormat)
        a_scan0 = Btimg.Scan0


        ' Copies the locked pixels into a managed buffer of stride × height bytes. Start begins at
        ' -4 so that the first increment addresses byte 0.
        ReDim Temp(Btimg.Stride * Btmap.Height - 1)
        Marshal.Copy(a_scan0, Temp, 0, Temp.Length)
        Start = -4

        x_dmd = 0
        y_dmd = 0


        For y_screen = 0 To (h * ratio - 1)
            y_dmd = Int(y_screen / ratio)
            For x_screen = 0 To (l * ratio - 1)
                x_dmd = Int(x_screen / ratio)
                ' Pixels advance 4 bytes each in row order. For pixel (2, 1) on a 1024-wide array,
                ' Start = (1*1024 + 2)*4 = 4104. This relies on the 32bpp stride being exactly 4 ×
                ' width, with no row padding.
                Start = Start + 4

                If array(x_dmd, y_dmd) > 0 Then
                    leste = 255
                Else
                    leste = 0
                End If
                ' Bytes are laid out as blue, green, red, alpha; equal colour bytes give grey
                ' levels, and alpha 255 makes the pixel opaque.
                Temp(Start) = leste
                Temp(Start + 1) = leste
                Temp(Start + 2) = leste
                Temp(Start + 3) = 255

            Next x_screen
        Next y_screen

        ' The buffer must be copied back before UnlockBits, otherwise the bitmap keeps its
        ' original blank content.
        Marshal.Copy(Temp, 0, a_scan0, Temp.Length)
        Btmap.UnlockBits(Btimg)
        Btimg = Nothing
        Temp = Nothing
        a_scan0 = Nothing
        faitunedmd = Btmap
    End Function

End Class
