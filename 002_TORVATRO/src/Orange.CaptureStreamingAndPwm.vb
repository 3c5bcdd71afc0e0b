' A partial Windows form drives a Lumenera USB camera, runs Accord shape detection on a test
' image, and generates two PWM signals through NI-DAQmx counters. The camera routines share the
' camera handle, the image size in LUCAM_Taille_Image and the LUCAM_Streaming_en_cours flag. The
' display routines set that flag, and the capture routines read it to decide whether to start and
' stop streaming around their own capture. Captures come out as a pixel sum, as image files named
' by two indices, or as raw data appended to a caller's BinaryWriter. The detection routines
' filter, find blobs, classify shapes and draw outlines onto an already prepared Graphics object.
Imports System.IO
Imports Accord.Video.DirectShow
Imports Accord.Video.FFMPEG
Imports Accord.Video
Imports Accord.Video.VFW
Imports Accord
Imports Accord.Math
Imports Accord.Statistics
Imports Accord.Math.Geometry
Imports Accord.Controls
Imports Accord.Controls.Imaging
Imports Accord.IO
Imports Accord.ExtensionMethods
Imports System.Linq
Imports System.Collections.Generic
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization

Imports Accord.Imaging.Filters
Imports Accord.Imaging
Imports System.Drawing.Imaging
Imports System.Runtime.Serialization.Formatters
Imports System.Threading
Imports System.Windows.Forms

Imports NationalInstruments
Imports NationalInstruments.DAQmx
Imports Lumenera.USB.dll


Partial Public Class Orange
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes one frame in fast-frame mode and returns the sum of its bytes in Somme. Fast frames
    ''' must already be enabled with LucamEnableFastFrames, as Capture_Image_FastFrame_old does, and
    ''' LUCAM_Taille_Image must already hold the frame size in bytes.
    ''' </summary>
    Public Sub Capture_Sum_FastFrame(ByRef indice_i As Integer, ByRef indice_j As Integer, Optional ByRef Somme As Single = 0)
        ' A VB array bound is the last index, so this buffer has LUCAM_Taille_Image + 1 bytes. The
        ' summing loop reads only the first LUCAM_Taille_Image of them.
        Dim Tampon_Image(LUCAM_Taille_Image) As Byte
        LUCAM_Retour = LucamTakeFastFrame(LUCAM_h_camera, Tampon_Image)
        ' A failed capture only shows a message box. The sum below still runs on whatever the
        ' buffer holds.
        If Not (LUCAM_Retour) Then
            MsgBox(" Pb lors de LucamTakeFastFrame " & vbCr & "Code erreur API : " & CInt(LucamGetLastError()))
        End If
        ' Somme is a Single, so exact integer sums stop at 16,777,216. For example, 1280 x 1024
        ' pixels all at 255 give 334,233,600, which is stored rounded to the nearest representable
        ' value.
        Somme = 0
        For indice As Long = 0 To LUCAM_Taille_Image - 1
            Somme = Somme + Tampon_Image(indice)
        Next
        ' Lets the form handle pending window messages before returning, so the UI keeps
        ' responding between frames.
        Application.DoEvents()
    End Sub

    'Pour tester le programme sans la camera
    Public Sub Capture_Sum_FastFrame_test(ByRef indice_i As Integer, ByRef indice_j As Integer, Optional ByRef Somme As Single = 0)
        ' No camera is called here. The new buffer stays all zeros, so Somme always comes back 0
        ' and only the summing loop is exercised.
        Dim Tampon_Image(LUCAM_Taille_Image) As Byte

        Somme = 0
        For indice As Long = 0 To LUCAM_Taille_Image - 1
            Somme = Somme + Tampon_Image(indice)
        Next

    End Sub

    ''' <summary>
    ''' Reads the current camera format, turns it into 8-bit snapshot settings, then enables fast
    ''' frames, takes one frame and disables fast frames again. It also records the frame byte count
    ''' in the shared LUCAM_Taille_Image, which Capture_Sum_FastFrame uses to size its buffer.
    ''' </summary>
    Public Sub Capture_Image_FastFrame_old()
        Dim FastFrameSnapshot As LucamSnapshot
        Dim Format As LucamFrameFormat
        Dim FrameRate As Single
        Dim Tampon_Image() As Byte

        ' Each API failure here only raises a message box, and execution continues with the next
        ' step.
        LUCAM_Retour = LucamGetFormat(LUCAM_h_camera, Format, FrameRate)
        If Not (LUCAM_Retour) Then
            MsgBox(" Echec lors de LucamGetFormat" & vbCr & _
                   "Code erreur API : " & CInt(LucamGetLastError()))
        End If

        '  Set up the snapshot settings structure
        Dim snapshot_param As LucamSnapshot
        snapshot_param.Exposure = 100
        snapshot_param.Gain = 1
        snapshot_param.ExposureDelay = 0
        ' The whole current format is copied first, so width, height and subsampling stay as the
        ' camera reports them. Only the pixel format is forced to 8 bits.
        snapshot_param.Format = Format
        snapshot_param.Format.PixelFormat = LucamPixelFormat.PIXELFORMAT8
        snapshot_param.GainBlue = 0.0
        snapshot_param.GainGrn1 = 0.0
        snapshot_param.GainGrn2 = 0.0
        snapshot_param.GainRed = 0.0
        snapshot_param.Timeout = 3000
        snapshot_param.StrobeFlags = 0
        snapshot_param.StrobeDelay = 10
        snapshot_param.ShutterType = LucamShutterType.GlobalShutter
        snapshot_param.ulReserved2 = Nothing
        snapshot_param.flReserved1 = Nothing
        snapshot_param.flReserved2 = Nothing

        ' Byte count is the pixel count after subsampling. For example, 1280 x 1024 with
        ' SubSampleX = SubSampleY = 2 gives 640 * 512 = 327,680 bytes. A 16-bit format would
        ' double that to 655,360.
        LUCAM_Taille_Image = (snapshot_param.Format.Width / snapshot_param.Format.SubSampleX) * (snapshot_param.Format.Height / snapshot_param.Format.SubSampleY)
        If snapshot_param.Format.PixelFormat = LucamPixelFormat.PIXELFORMAT16 Then
            LUCAM_Taille_Image *= 2
        End If

        'Preparer le tampon de stockage de l'image
        ReDim Tampon_Image(LUCAM_Taille_Image)


        ' The order enable, take, disable is required. The snapshot settings apply only while
        ' fast-frame mode is on, and disabling it returns the camera to its previous mode.
        LUCAM_Retour = LucamEnableFastFrames(LUCAM_h_camera, snapshot_param)
        If Not (LUCAM_Retour) Then
            MsgBox(" Pb lors de LucamEnableFastFrames " & vbCr & _
                   " Code erreur API : " & CInt(LucamGetLastError()))
        End If

        LUCAM_Retour = LucamTakeFastFrame(LUCAM_h_camera, Tampon_Image)
        If Not (LUCAM_Retour) Then
            MsgBox(" Pb lors de LucamTakeFastFrame " & vbCr & _
                   "Code erreur API : " & CInt(LucamGetLastError()))
        End If

        LUCAM_Retour = LucamDisableFastFrames(LUCAM_h_camera)
        If Not (LUCAM_Retour) Then
            MsgBox(" Pb lors de LucamDisableFastFrames " & vbCr & _
                   " Code erreur API : " & CInt(LucamGetLastError()))
        End If
    End Sub
    ''' <summary>
    ''' Captures LUCAM_Nombre_Images frames with the camera's current format and saves the result as
    ''' one image file named from Nom_Fichier and the two indices. Only 8- and 16-bit pixel formats
    ''' are handled.
    ''' </summary>
    Public Sub Capture_Video(ByRef indice_i As Integer, ByRef indice_j As Integer)
        Dim Format As LucamFrameFormat
        Dim FrameRate As Single
        Dim Tampon_Image8() As Byte
        Dim Tampon_Image16() As Byte
        Dim Nom_Fichier_Image As String

        If Not (LucamGetFormat(LUCAM_h_camera, Format, FrameRate)) Then
            MsgBox(" Pb lors de LucamGetFormat" & vbCr & _
                   "Code erreur API :  " & CInt(LucamGetLastError()))
        End If
        ' Selon le PixelFormat
        Select Case Format.PixelFormat
            Case LucamPixelFormat.PIXELFORMAT16
                ' Streaming is started only when no display stream is running, and stopped again
                ' after the capture under the same test. This leaves the camera in the streaming
                ' state it had on entry.
                If Not (LUCAM_Streaming_en_cours) Then
                    If Not (LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.START_STREAMING, LUCAM_h_fenetre)) Then
                        MsgBox(" Pb lors de LucamStreamVideoControl" & vbCr & _
                               "Code erreur API : " & CInt(LucamGetLastError()))
                    End If
                End If
                ' Two bytes per pixel for the 16-bit format. For example, 640 x 480 gives 614,400
                ' bytes, and the array bound adds one more.
                ReDim Tampon_Image8(Format.Width * Format.Height * 2)

                If Not (LucamTakeVideo(LUCAM_h_camera, LUCAM_Nombre_Images, Tampon_Image8)) Then
                    MsgBox(" Pb lors de LucamTakeVideo" & vbCr & _
                           "Code erreur API : " & CInt(LucamGetLastError()))
                End If

                If Not (LUCAM_Streaming_en_cours) Then
                    If Not (LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.STOP_STREAMING, LUCAM_h_fenetre)) Then
                        MsgBox(" Pb lors de LucamStreamVideoControl" & vbCr & _
                               "Code erreur API : " & CInt(LucamGetLastError()))
                    End If
                End If

                ' For example, Nom_Fichier = "scan", indices 3 and 7 and LUCAM_Extension = ".tif"
                ' give "scan_3_7.tif".
                Nom_Fichier_Image = Nom_Fichier & "_" & indice_i & "_" & indice_j & LUCAM_Extension

                If Not (LucamSaveImageEx(LUCAM_h_camera, Format.Width, Format.Height, Format.PixelFormat, Tampon_Image8, Nom_Fichier_Image)) Then
                    MsgBox("Pb lors de la sauvegarde de l'image")
                    Exit Sub
                End If
            Case LucamPixelFormat.PIXELFORMAT8
                If Not (LUCAM_Streaming_en_cours) Then
                    If Not (LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.START_STREAMING, LUCAM_h_fenetre)) Then
                        MsgBox(" Pb lors de LucamStreamVideoControl" & vbCr & _
                            "Code erreur API : " & CInt(LucamGetLastError()))
                    End If
                End If
                ' One byte per pixel in the 8-bit case, for exactly Width * Height bytes.
                ReDim Tampon_Image16(Format.Height * Format.Width - 1)
                If Not (LucamTakeVideo(LUCAM_h_camera, LUCAM_Nombre_Images, Tampon_Image16)) Then
                    MsgBox(" Pb lors de LucamTakeVideo" & vbCr & _
                        "Code erreur API : " & CInt(LucamGetLastError()))
                End If

                If Not (LUCAM_Streaming_en_cours) Then
                    If Not (LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.STOP_STREAMING, LUCAM_h_fenetre)) Then
                        MsgBox(" Pb lors de LucamStreamVideoControl" & vbCr & _
                            "Code erreur API : " & CInt(LucamGetLastError()))
                    End If
                End If
                Nom_Fichier_Image = Nom_Fichier & "_" & indice_i & "_" & indice_j & LUCAM_Extension
                LUCAM_Retour = LucamSaveImageEx(LUCAM_h_camera, Format.Width, Format.Height, Format.PixelFormat, Tampon_Image16, Nom_Fichier_Image)
                If Not (LUCAM_Retour) Then
                    MsgBox("Pb lors de la sauvegarde de l'image" & vbCr & _
                           "Code erreur API : " & CInt(LucamGetLastError()))
                    Exit Sub
                Else
                    ' On success the saved path is appended to Lbl_Retour on a new line. This
                    ' gives a running list of the files written.
                    Lbl_Retour.Text += vbCr & Nom_Fichier_Image
                End If


            ' Any other pixel format stops here with a message, before streaming is touched.
            Case Else
                MsgBox("Le Pixel Format doit être 8 ou 16 bits")
                Exit Sub
        End Select


    End Sub

    ''' <summary>
    ''' Captures with the current format and appends raw pixel data to the caller's BinaryWriter.
    ''' The writer is neither flushed nor closed here, so the caller owns the file and its layout.
    ''' No header is written; the reader must know the format and frame size.
    ''' </summary>
    Public Sub Capture_Video_bin(ByRef Fich_Bin As BinaryWriter)
        Dim Format As LucamFrameFormat
        Dim FrameRate As Single
        Dim Tampon_Image8() As Byte
        Dim Tampon_Image16() As Byte
        Dim Tampon_Image12() As Integer
        Dim Nom_Fichier_Image As String

        LUCAM_Retour = LucamGetFormat(LUCAM_h_camera, Format, FrameRate)
        If Not (LUCAM_Retour) Then
            MsgBox(" Pb lors de LucamGetFormat" & vbCr & _
                   "Code erreur API : " & CInt(LucamGetLastError()))
        End If
        Dim index_octets As Long
        Dim indice As Long
        ' Selon le PixelFormat
        Select Case Format.PixelFormat
            Case LucamPixelFormat.PIXELFORMAT16
                If Not (LUCAM_Streaming_en_cours) Then
                    LUCAM_Retour = LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.START_STREAMING, LUCAM_h_fenetre)
                    If Not (LUCAM_Retour) Then
                        MsgBox(" Pb lors de LucamStreamVideoControl" & vbCr & _
                               "Code erreur API : " & CInt(LucamGetLastError()))
                    End If
                End If
                ' The byte buffer holds exactly Width * Height * 2 bytes. The Integer buffer holds
                ' one 12-bit value per pixel.
                ReDim Tampon_Image8(Format.Width * Format.Height * 2 - 1)
                ReDim Tampon_Image12(Format.Width * Format.Height - 1)

                LUCAM_Retour = LucamTakeVideo(LUCAM_h_camera, LUCAM_Nombre_Images, Tampon_Image8)
                If Not (LUCAM_Retour) Then
                    MsgBox(" Pb lors de LucamTakeVideo" & vbCr & _
                           "Code erreur API : " & CInt(LucamGetLastError()))
                End If

                If Not (LUCAM_Streaming_en_cours) Then
                    LUCAM_Retour = LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.STOP_STREAMING, LUCAM_h_fenetre)
                    If Not (LUCAM_Retour) Then
                        MsgBox(" Pb lors de LucamStreamVideoControl" & vbCr & _
                               "Code erreur API : " & CInt(LucamGetLastError()))
                    End If
                End If
                ' Transcodage 12 bit
                indice = 0
                ' Each pixel arrives as two bytes. The first byte gives the high 8 bits and the
                ' top nibble of the second byte gives the low 4 bits, for a 12-bit value of 0 to
                ' 4095. For example, bytes 171 and 192 give 171*16 + 192/16 = 2736 + 12 = 2748.
                ' The loop covers Format.Width x Format.Height pixels, two bytes each.
                For index_octets = 0 To Format.Width * Format.Height * 2 - 1 Step 2
                    Tampon_Image12(indice) = Tampon_Image8(index_octets) * 16 + Tampon_Image8(index_octets + 1) / 16
                    indice += 1
                Next
                For Each valeur In Tampon_Image12 : Fich_Bin.Write(valeur) : Next ' BinaryWriter has no Integer() overload: 4 bytes per pixel


            Case LucamPixelFormat.PIXELFORMAT8
                If Not (LUCAM_Streaming_en_cours) Then
                    LUCAM_Retour = LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.START_STREAMING, LUCAM_h_fenetre)
                    If Not (LUCAM_Retour) Then
                        MsgBox(" Pb lors de LucamStreamVideoControl" & vbCr & _
                            "Code erreur API : " & CInt(LucamGetLastError()))
                    End If
                End If
                ' Sized for all requested frames back to back. For example, 10 frames of 640 x 480
                ' take 3,072,000 bytes.
                ReDim Tampon_Image16(LUCAM_Nombre_Images * Format.Height * Format.Width - 1)
                LUCAM_Retour = LucamTakeVideo(LUCAM_h_camera, LUCAM_Nombre_Images, Tampon_Image16)
                ' Shown after every take, whether it succeeded or not, with the text
                ' LUCAM_Msg_Erreur gives for the last API error. Each call waits until the user
                ' closes the box.
                MsgBox("LucamTakeVideo : " & LUCAM_Msg_Erreur(LucamGetLastError))

                If Not (LUCAM_Retour) Then
                    MsgBox(" Pb lors de LucamTakeVideo" & vbCr & _
                        "Code erreur API : " & CInt(LucamGetLastError()))
                End If

                If Not (LUCAM_Streaming_en_cours) Then
                    LUCAM_Retour = LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.STOP_STREAMING, LUCAM_h_fenetre)
                    If Not (LUCAM_Retour) Then
                        MsgBox(" Pb lors de LucamStreamVideoControl" & vbCr & _
                            "Code erreur API : " & CInt(LucamGetLastError()))
                    End If
                End If

                ' The Byte() overload writes every byte as is, so 8-bit data costs one byte per
                ' pixel in the file.
                Fich_Bin.Write(Tampon_Image16)

            Case Else
                MsgBox("Le Pixel Format doit être 8 ou 16 bits")
                Exit Sub
        End Select


    End Sub

    ''' <summary>
    ''' Starts the camera's display stream with a window handle of 0, not a form control. The
    ''' matching close is Fermer_Fenetre_Image, which destroys the display window through the API.
    ''' </summary>
    Public Sub Ouvrir_Fenetre_Image()
        Dim hwd As Long
        hwd = 0
        LUCAM_Retour = LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.START_DISPLAY, hwd)
        If Not (LUCAM_Retour) Then
            MsgBox("Error when calling LucamStreamVideoControl" & vbCr & _
                   "API error code: " & CInt(LucamGetLastError()))
        End If
        ' With this flag set, Capture_Video and Capture_Video_bin skip their own start and stop of
        ' streaming.
        LUCAM_Streaming_en_cours = True
    End Sub

    ''' <summary>
    ''' Stops streaming, then destroys the camera's display window, and clears the streaming flag.
    ''' </summary>
    Public Sub Fermer_Fenetre_Image()
        Dim hwd As Long
        hwd = 0
        LUCAM_Retour = LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.STOP_STREAMING, hwd)

        ' The stop result above is overwritten here, so only a failure to destroy the window is
        ' reported.
        LUCAM_Retour = LucamDestroyDisplayWindow(LUCAM_h_camera)
        If Not (LUCAM_Retour) Then
            MsgBox("Error when calling LucamDestroyDisplayWindow" & vbCr & _
                   "API error code: " & CInt(LucamGetLastError()) & vbCr)
        End If
        LUCAM_Streaming_en_cours = False

    End Sub

    ''' <summary>
    ''' Streams the live image into PictureBox_Kiku_Complet by passing its window handle to the API.
    ''' Arret_Streaming must use the same handle.
    ''' </summary>
    Public Sub Debut_Streaming()
        LUCAM_Retour = LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.START_DISPLAY, PictureBox_Kiku_Complet.Handle)
        If Not (LUCAM_Retour) Then
            MsgBox("Error when calling LucamStreamVideoControl" & vbCr & _
                   "API error code: " & CInt(LucamGetLastError()) & vbCr)
        End If
        LUCAM_Streaming_en_cours = True
    End Sub
    ''' <summary>
    ''' Stops the stream started by Debut_Streaming and clears the flag. Captures then manage
    ''' streaming themselves again.
    ''' </summary>
    Public Sub Arret_Streaming()
        LUCAM_Retour = LucamStreamVideoControl(LUCAM_h_camera, LucamStreamMode.STOP_STREAMING, PictureBox_Kiku_Complet.Handle)
        If Not (LUCAM_Retour) Then
            MsgBox("Error when calling LucamStreamVideoControl" & vbCr & _
                   "API error code: " & CInt(LucamGetLastError()) & vbCr)
        End If
        LUCAM_Streaming_en_cours = False
    End Sub

    ''' <summary>
    ''' Applies the checked corrections in a fixed order: despeckle first, then homomorphic.
    ''' </summary>
    Private Sub Correction_Kikuchi()
        If ChkBx_Despeckle.Checked Then
            Correction_Despeckle()
        End If

        If ChkBx_Homomorphic.Checked Then
            Correction_Homomorphique()
        End If

    End Sub

    Private Sub Correction_Despeckle()

    End Sub

    Private Sub Correction_Homomorphique()

    End Sub

    ''' <summary>
    ''' Shows testkiku.bmp from mypath as the PictureBox background and creates a Graphics on that
    ''' image, so outlines are drawn straight onto what is displayed.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        PictureBox1.BackgroundImage = System.Drawing.Image.FromFile(mypath & "\testkiku.bmp")
        myGraphics_test = Graphics.FromImage(PictureBox1.BackgroundImage)

        ' A second, separate copy is loaded for detection. The in-place filtering alters that
        ' copy, not the displayed background.
        objetdetectiontest(System.Drawing.Image.FromFile(mypath & "\testkiku.bmp"))


    End Sub

    ''' <summary>
    ''' Finds dark-separated objects in the image and outlines triangles in red on myGraphics_test.
    ''' The color threshold and minimum object size come from NUD_filter and NUD_mini_size.
    ''' </summary>
    Private Sub objetdetectiontest(limage As Bitmap)
        Dim sourceimage As Bitmap = limage

        '  create filter
        Dim filter As New ColorFiltering()

        '  configure filter
        filter.Red = New IntRange(0, CType(NUD_filter.Value, Integer))
        filter.Green = New IntRange(0, CType(NUD_filter.Value, Integer))
        filter.Blue = New IntRange(0, CType(NUD_filter.Value, Integer))
        ' With FillOutsideRange False, pixels whose red, green and blue all lie in 0 to the
        ' threshold are painted with the fill color. Any pixel with a channel above the threshold
        ' is kept. For example, with 128, (100, 90, 120) is painted and (200, 90, 120) stays.
        filter.FillOutsideRange = False

        '  lock image for further processing
        Dim objectsData As BitmapData

        ' The filter and the blob counter both work directly on the locked 24-bit RGB data. The
        ' source bitmap is therefore modified in place.
        objectsData = sourceimage.LockBits(New Rectangle(0, 0,
            sourceimage.Width, sourceimage.Height),
            ImageLockMode.ReadWrite,
            PixelFormat.Format24bppRgb)

        '  apply the filter
        filter.ApplyInPlace(objectsData)

        '  check objects' count
        Dim blobCounter As New BlobCounter()

        blobCounter.FilterBlobs = True
        ' With FilterBlobs on, blobs narrower or shorter than NUD_mini_size are dropped before
        ' shape checking.
        blobCounter.MinHeight = CType(NUD_mini_size.Value, Integer)
        blobCounter.MinWidth = CType(NUD_mini_size.Value, Integer)
        blobCounter.ProcessImage(objectsData)

        Dim blobs() As Blob = blobCounter.GetObjectsInformation()

        '  unlock image
        sourceimage.UnlockBits(objectsData)

        '  create shape checker object
        Dim shapeChecker As New SimpleShapeChecker()

        Dim penYellowTest As New Pen(Color.Yellow, 1) ' Cercle
        Dim penRedTest As New Pen(Color.Red, 1) ' Triangle rectangle
        Dim penBrownTest As New Pen(Color.Brown, 1) ' Quadrilatere convexe
        Dim penGreenTest As New Pen(Color.Green, 1) ' Triangle isocele
        Dim penBlueTest As New Pen(Color.Blue, 1) ' Triangle equilateral
        For kp = 0 To blobs.Length - 1
            ' Edge points come from the labels the blob counter kept in ProcessImage, so they can
            ' still be read after UnlockBits.
            Dim edgePoints As List(Of Accord.IntPoint) = blobCounter.GetBlobsEdgePoints(blobs(kp))

            Dim corners As List(Of Accord.IntPoint) = Nothing

            ' Only blobs recognised as triangles are drawn. The corners list filled by IsTriangle
            ' gives the polygon vertices.
            If (shapeChecker.IsTriangle(edgePoints, corners)) Then
                ' get sub-type
                Dim subType As PolygonSubType = shapeChecker.CheckPolygonSubType(corners)
                Dim points(corners.Count - 1) As PointF
                For i = 0 To corners.Count - 1
                    points(i).X = corners(i).X
                    points(i).Y = corners(i).Y
                Next i


                ' Outlines are 1 pixel wide and land on the PictureBox background image that
                ' Button1_Click prepared.
                myGraphics_test.DrawPolygon(penRedTest, points)


            End If
        Next
        penYellowTest.Dispose()
        penRedTest.Dispose()
        penGreenTest.Dispose()
        penBlueTest.Dispose()
        penBrownTest.Dispose()
    End Sub

    ''' <summary>
    ''' Same pipeline with fixed settings: threshold 128 and a 100-pixel minimum size. It classifies
    ''' each blob as a circle or a convex polygon and draws on myGraphics with 6-pixel pens.
    ''' </summary>
    Private Sub objetdetection(limage As Bitmap)
        Dim sourceimage As Bitmap = limage

        '  create filter
        Dim filter As New ColorFiltering()

        '  configure filter
        filter.Red = New IntRange(0, 128)
        filter.Green = New IntRange(0, 128)
        filter.Blue = New IntRange(0, 128)
        filter.FillOutsideRange = False

        '  lock image for further processing
        Dim objectsData As BitmapData

        objectsData = sourceimage.LockBits(New Rectangle(0, 0,
            sourceimage.Width, sourceimage.Height),
            ImageLockMode.ReadWrite,
            PixelFormat.Format24bppRgb)

        '  apply the filter
        filter.ApplyInPlace(objectsData)

        '  check objects' count
        Dim blobCounter As New BlobCounter()

        blobCounter.FilterBlobs = True
        blobCounter.MinHeight = 100
        blobCounter.MinWidth = 100
        blobCounter.ProcessImage(objectsData)

        Dim blobs() As Blob = blobCounter.GetObjectsInformation()

        '  unlock image
        sourceimage.UnlockBits(objectsData)

        '  create shape checker object
        Dim shapeChecker As New SimpleShapeChecker()

        Dim penYellow As New Pen(Color.Yellow, 6) ' Cercle
        Dim penRed As New Pen(Color.Red, 6) ' Triangle rectangle
        Dim penBrown As New Pen(Color.Brown, 6) ' Quadrilatere convexe
        Dim penGreen As New Pen(Color.Green, 6) ' Triangle isocele
        Dim penBlue As New Pen(Color.Blue, 6) ' Triangle equilateral
        For kp = 0 To blobs.Length - 1
            Dim edgePoints As List(Of Accord.IntPoint) = blobCounter.GetBlobsEdgePoints(blobs(kp))
            Dim center As Accord.Point
            Dim radius As Single

            If (shapeChecker.IsCircle(edgePoints, center, radius)) Then
                ' DrawEllipse takes the bounding box. For example, center (300, 200) and radius 50
                ' give a box at (250, 150) of size 100 x 100.
                myGraphics.DrawEllipse(penYellow, CType(center.X - radius, Single), CType(center.Y - radius, Single), CType(radius * 2, Single), CType(radius * 2, Single))

            Else
                Dim corners As List(Of Accord.IntPoint) = Nothing

                ' not circle ... may be triangle or quadrilateral
                If (shapeChecker.IsConvexPolygon(edgePoints, corners)) Then
                    ' get sub-type
                    Dim subType As PolygonSubType = shapeChecker.CheckPolygonSubType(corners)
                    Dim currentPen As Pen

                    ' Pen choice follows the code, not the pen comments. An unknown subtype draws
                    ' in red with 4 corners and in blue otherwise. A known subtype draws in brown
                    ' with 4 corners and in green otherwise.
                    If (subType = PolygonSubType.Unknown) Then
                        currentPen = If((corners.Count = 4), penRed, penBlue)
                    Else
                        currentPen = If((corners.Count = 4), penBrown, penGreen)
                    End If
                    ' The corners are integer points, but DrawPolygon takes PointF, so each one is
                    ' copied into a PointF array of the same length.
                    Dim points(corners.Count - 1) As PointF
                    For i = 0 To corners.Count - 1
                        points(i).X = corners(i).X
                        points(i).Y = corners(i).Y
                    Next i


                    myGraphics.DrawPolygon(currentPen, points)


                End If
            End If
        Next
        penYellow.Dispose()
        penRed.Dispose()
        penGreen.Dispose()
        penBlue.Dispose()
        penBrown.Dispose()
    End Sub
    ''' <summary>
    ''' Starts two continuous pulse trains at the same frequency on counters ctr0 and ctr1 of the
    ''' device chosen on Frm_NIDAQ_Orange. Their duty cycles come from NUD_PWM_Gain and
    ''' NUD_PWM_Offset.
    ''' </summary>
    Private Sub Start_PWM()
        ' The first four characters of the selected channel give the device name. For example,
        ' "Dev1/ao0" gives "Dev1/ctr0" for gain and "Dev1/ctr1" for offset.
        Dim Canal_PFI_Gain As String = Mid(Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_X.SelectedItem, 1, 4) & "/ctr0"
        Dim Canal_PFI_Offset As String = Mid(Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_X.SelectedItem, 1, 4) & "/ctr1"

        ' 15,625 Hz gives a 64 µs period. A duty cycle of 0.2 then means 12.8 µs high in each
        ' period.
        Dim Freq_PWM As Double = 15625
        Dim Duty_Cycle_Gain As Double = 0.2
        Dim Duty_Cycle_Offset As Double = 0.5

        Try
            ' Arrete et ferme la tache existante
            If myTask_PWM_Gain IsNot Nothing Then
                ' Any earlier tasks are stopped and disposed first, so their counters are free
                ' before new tasks claim them.
                myTask_PWM_Gain.Stop()
                myTask_PWM_Gain.Dispose()
            End If
            If myTask_PWM_Offset IsNot Nothing Then
                myTask_PWM_Offset.Stop()
                myTask_PWM_Offset.Dispose()
            End If


            ' Cree une nouvelle tache et l'associe a la carte DAQ
            Duty_Cycle_Gain = Convert.ToDouble(NUD_PWM_Gain.Value)
            ' Idle state low and zero initial delay. The duty-cycle defaults above are replaced by
            ' the form values before each task is built.
            myTask_PWM_Gain = New Task
            myTask_PWM_Gain.COChannels.CreatePulseChannelFrequency(Canal_PFI_Gain, "ContinuousPulseTrain", COPulseFrequencyUnits.Hertz, COPulseIdleState.Low, 0, Freq_PWM, Duty_Cycle_Gain)
            ' Implicit timing with continuous samples keeps the pulse train running until the task
            ' is stopped or disposed.
            myTask_PWM_Gain.Timing.ConfigureImplicit(SampleQuantityMode.ContinuousSamples)

            Duty_Cycle_Offset = Convert.ToDouble(NUD_PWM_Offset.Value)
            myTask_PWM_Offset = New Task
            myTask_PWM_Offset.COChannels.CreatePulseChannelFrequency(Canal_PFI_Offset, "ContinuousPulseTrain", COPulseFrequencyUnits.Hertz, COPulseIdleState.Low, 0, Freq_PWM, Duty_Cycle_Offset)
            myTask_PWM_Offset.Timing.ConfigureImplicit(SampleQuantityMode.ContinuousSamples)

            ' Demarre la tache
            myTask_PWM_Gain.Start()
            ' Gain starts before offset. If anything throws, the Catch disposes both tasks and the
            ' exception is not reported further.
            myTask_PWM_Offset.Start()
        Catch ex As Exception

            ' Clean up DAQ resources
            If myTask_PWM_Gain IsNot Nothing Then
                myTask_PWM_Gain.Dispose()
            End If
            If myTask_PWM_Offset IsNot Nothing Then
                myTask_PWM_Offset.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Disposes both PWM tasks when they exist. The fields keep their references afterwards.
    ''' </summary>
    Private Sub Stop_PWM()
        ' Clean up DAQ resources
        If myTask_PWM_Gain IsNot Nothing Then
            myTask_PWM_Gain.Dispose()
        End If
        If myTask_PWM_Offset IsNot Nothing Then
            myTask_PWM_Offset.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Rempli_Canaux runs before the acquisition form is shown. Start_PWM reads its device name
    ''' from CmB_Physical_Out_Channel_X on that form.
    ''' </summary>
    Private Sub Btn_Parametres_Aquisition_Click(sender As Object, e As EventArgs) Handles Btn_Parametres_Aquisition.Click
        Rempli_Canaux()

        ' Appel  de la fenetre acquisition 

        Frm_NIDAQ_Orange.Show()

    End Sub

    Private Sub Btn_Edit_Param_Click(sender As Object, e As EventArgs) Handles Btn_Edit_Param.Click
        ' Opens the video device's property page with this form as its owner window.
        videoDevice.DisplayPropertyPage(Me.Handle)

    End Sub
End Class
