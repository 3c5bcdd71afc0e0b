' Runs a slow DMD scan that lights one block of mirrors at a time and reads one DAQmx voltage for
' each block, then turns the readings into a grayscale bitmap and saves them. It also lists
' DirectShow cameras and their frame sizes, starts and stops the DirectShow player and a Lumenera
' camera, and filters each incoming frame. The methods share form fields such as workingdir,
' videoDevice, LUCAM_h_camera, LUCAM_Streaming_en_cours and LUCAM_Live_Update.
' Initialisation_LUCAM must run first, because it sets workingdir and the LUCAM_Msg_Erreur table
' that the scan and CameraTKDStart read.
Imports Accord
Imports Accord.Imaging
Imports Accord.Imaging.Filters
Imports Accord.Video
Imports Accord.Video.DirectShow

Imports Accord.Math
Imports Accord.Math.Optimization.Losses

Imports System
Imports System.Runtime.InteropServices
Imports NationalInstruments.DAQmx

Imports System.IO
Imports System.Drawing.Imaging
Imports Accord.Math.Distances
Imports Lumenera.USB.dll
Imports Lumenera.USB.api


Partial Public Class Orange
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets every mirror to 255 and then walks the blocks column by column. For each block it
    ''' writes 0 on the current block and 128 on the previous one, sends the pattern and reads one
    ''' sample. It then scales the samples to 8 bits for display, writes them as Singles to a .dat
    ''' file and can also write a TIF.
    ''' </summary>
    Private Sub Prend_Image_DMD_1()
        '   cette procedure permet un scan lent des gammes de tension envoyees au DMD
        '   contrairement à la procedure DMD qui envoie tout d'un coup
        '   ceci permet d'avoir une meilleure resolution spatiale, malheureusement en VO
        '   les images obtenues ne sont pas si precises que ça

        'Prend l'image et la sauvegarde dans la bonne directorie
        Const StepDivider As Single = 100

        Dim max, min As Single
        Dim hscale As Single
        ' scale keeps its default of 0 when every sample is equal, so the displayed image then
        ' comes out all black instead of dividing by zero.
        Dim scale As Single
        Dim x As Integer
        Dim y As Integer

        hscale = NUD_DMD_Binning.Value
        ' Int truncates, so leftover mirrors are never scanned: a width of 1024 with binning 3
        ' gives 341 blocks and leaves the last mirror column untouched.
        Dim DMD_largeur1 As Integer = CInt(Int(dmd_largeur / hscale))    ' en Pixels
        Dim DMD_hauteur1 As Integer = CInt(Int(dmd_hauteur / hscale))    ' en Pixels

        '              . Dwell  (in seconds) 
        Dim dwell As Double = NUD_Temps_par_Pixel.Value

        ' Declared outside the Try so that the Catch and Finally blocks can reach it and dispose
        ' it.
        Dim Res_DAQmx As Task = Nothing
        Cursor.Current = Cursors.WaitCursor
        Try

            ' Creates a new task
            StopTask()
            Res_DAQmx = New Task()

            'Maintenant, definit le canal d'input de la DAQ
            Res_DAQmx.AIChannels.CreateVoltageChannel(Canaux_Physiques_input, "ai0Channel", AITerminalConfiguration.Differential, Ni_Daq_Ai_Voltage_Min, Ni_Daq_Ai_Voltage_Max, AIVoltageUnits.Volts)

            ' Finite-sample timing from sampleRate and samplesPerChan; the reader below still
            ' takes one sample on demand per block.
            Res_DAQmx.Timing.ConfigureSampleClock("", sampleRate, SampleClockActiveEdge.Rising, SampleQuantityMode.FiniteSamples, samplesPerChan)
            ' Verify checks the channel and timing before Start, so a bad configuration raises the
            ' DaqException handled below before any pattern is sent.
            Res_DAQmx.[Control](TaskAction.Verify)
            Dim Lecteur_DAQmx As New AnalogSingleChannelReader(Res_DAQmx.Stream)

            ' Data_X is indexed (column, row). Data_Image_DMD holds the same values flattened in
            ' scan order, with the column as the outer loop.
            Dim Data_X(DMD_largeur1 - 1, DMD_hauteur1 - 1) As Double
            Dim Data_Image_DMD(DMD_largeur1 * DMD_hauteur1 - 1) As Single

            'preparation de la DMD
            Dim raw_DMD(dmd_largeur * dmd_hauteur - 1) As Byte

            Dim ix As Long

            ' The ALP API has to be initialised before the first ALP_Send_Pattern in the loop.
            ALP_InitAPI()

            'C'est parti, avec ce maudit DMD !
            Res_DAQmx.Start()

            For i = 0 To dmd_largeur * dmd_hauteur - 1
                raw_DMD(i) = 255    ' le DMD renvoit beaucoup d'elelectricite vers la DAQ
            Next


            Debut_PGB("Scanning in Progress", 0, 0)

            ' Starts at -1 so that the first increment gives index 0; because yy is the inner
            ' loop, ix = xx * DMD_hauteur1 + yy.
            ix = -1
            For xx = 0 To DMD_largeur1 - 1
                ' The progress bar advances once per column, not once per block.
                active_PGB(xx, DMD_largeur1 - 1, 0, 0)
                For yy = 0 To DMD_hauteur1 - 1
                    ix = ix + 1
                    ' pixel noir
                    For i = 0 To hscale - 1
                        For j = 0 To hscale - 1
                            ' Mirror column is xx*hscale+j and mirror row is yy*hscale+i. For
                            ' example, hscale 2, xx 3, yy 1, i 1, j 0 gives column 6, row 3, so
                            ' index 6 + 3*dmd_largeur.
                            raw_DMD(CInt(xx * hscale + j + (yy * hscale + i) * dmd_largeur)) = 0
                        Next
                    Next
                    ' enleve le pixel precedent
                    If yy > 0 Then
                        ' Sets the block just above in the same column to 128. Visited blocks
                        ' therefore end at 128, unvisited ones stay at 255 and only the current
                        ' block is 0.
                        For i = 0 To hscale - 1
                            For j = 0 To hscale - 1
                                raw_DMD(CInt(xx * hscale + j + ((yy - 1) * hscale + i) * dmd_largeur)) = 128
                            Next
                        Next
                    ElseIf xx > 0 Then
                        ' At the top of a new column, the previous block is the bottom block (row
                        ' DMD_hauteur1-1) of the previous column.
                        For i = 0 To hscale - 1
                            For j = 0 To hscale - 1
                                raw_DMD(CInt((xx - 1) * hscale + j + ((DMD_hauteur1 - 1) * hscale + i) * dmd_largeur)) = 128
                            Next
                        Next
                    End If
                    ' The whole mirror array is sent on every step, and the sample is read only
                    ' after the pattern has been sent.
                    ALP_Send_Pattern(raw_DMD)
                    Data_X(xx, yy) = Lecteur_DAQmx.ReadSingleSample()
                    Data_Image_DMD(ix) = Data_X(xx, yy)
                    ' Lets the form repaint the progress bar during the long loop; other UI events
                    ' can also run here while the scan is in progress.
                    Application.DoEvents()
                Next yy
            Next xx

            Res_DAQmx.Stop()
            fin_PGB()

            'Cree tableau mono dimensionnel pour affichage
            Dim rect As New Rectangle(0, 0, DMD_largeur1, DMD_hauteur1)

            ' 8-bit indexed format; the palette set below turns each byte value into a gray level.
            Dim bmp As Bitmap = New Bitmap(DMD_largeur1, DMD_hauteur1, PixelFormat.Format8bppIndexed)

            'obtient l'information relative au bitmap
            Dim bmpData As BitmapData = bmp.LockBits(rect, ImageLockMode.ReadWrite, bmp.PixelFormat)

            Dim ptr As IntPtr = bmpData.Scan0

            ' Stride can be larger than the width because rows are padded, so the buffer is stride
            ' times height, not width times height.
            Dim buffer(bmpData.Stride * bmp.Height - 1) As Byte

            ' Copies the current bitmap bytes in first so that the padding bytes are written back
            ' unchanged.
            Marshal.Copy(ptr, buffer, 0, buffer.Length)

            'definit une palette noire et blanche
            Dim palette As ColorPalette = bmp.Palette

            ' Gray ramp: entry i becomes RGB (i, i, i) for each palette entry.
            For i As Integer = 0 To palette.Entries.Count - 1
                palette.Entries(i) = Color.FromArgb(255, i, i, i)
            Next

            bmp.Palette = palette

            'calcule maximum et minimum
            max = Data_Image_DMD.AsParallel().Max
            min = Data_Image_DMD.AsParallel().Min

            If (max - min) <> 0 Then
                ' Maps min to 0 and max to 255. For example, with min 0.2 and max 1.2 the scale is
                ' 255, so a sample of 0.7 gives 127.5, which CInt rounds to 128.
                scale = 255.0 / (max - min)
            End If

            'converti les donnees en format
            For x = 0 To DMD_largeur1 * DMD_hauteur1 - 1
                ' x follows scan order, so x Mod DMD_hauteur1 is the row and x \ DMD_hauteur1 is
                ' the column. With DMD_hauteur1 = 4, x = 9 goes to row 1, column 2.
                buffer((x Mod DMD_hauteur1) * bmpData.Stride + x \ DMD_hauteur1) = CInt(((Data_Image_DMD(x) - min) * scale))
            Next


            'copie les valeurs de pixels dans un bitmap bitlock-ed
            Marshal.Copy(buffer, 0, ptr, buffer.Length)
            ' Unlocks only after the buffer has been copied back; PictureBox_Image then shows the
            ' filled bitmap.
            bmp.UnlockBits(bmpData)

            'affiche le bitmap
            PictureBox_Image.Image = bmp

            'sauvegarde le bitmaP
            Dim Data_X_Sauve(DMD_largeur1 - 1, DMD_hauteur1 - 1) As Single
            ' Each value is narrowed to Single and written by FilePut as 4 binary bytes. The file
            ' is written row by row (y outer), which is not the order of the scan.
            Dim File As Integer = FreeFile()

            Dim FileName As String
            ' The file name carries the scan size, for example raw_DMD_341_256.dat, so a reader
            ' can recover the array shape.
            FileName = workingdir & "\" & "raw_DMD_" & DMD_largeur1.ToString & "_" & DMD_hauteur1.ToString & ".dat"
            FileOpen(File, FileName, OpenMode.Binary, OpenAccess.Write)

            For y = 0 To DMD_hauteur1 - 1
                For x = 0 To DMD_largeur1 - 1
                    Data_X_Sauve(x, y) = Data_X(x, y)
                    FilePut(File, Data_X_Sauve(x, y))
                Next x
            Next y

            FileClose(File)

            ' The TIF is 32 bits per pixel and uses the same Single array as the .dat file.
            If Sauver_Raw_Data Then Save_TIF(workingdir & "\" & "Image_DMD.tif", DMD_largeur1, DMD_hauteur1, 32, Data_X_Sauve)

            MsgBox("Image done and saved! ")
        Catch err As DaqException
            fin_PGB()
            MsgBox(err.Message)
            Cursor.Current = Cursors.Default
            MsgBox("Channel: " & Canaux_Physiques_input)
            Res_DAQmx.Dispose()

        Finally
            ' Runs on success and on failure, so the task is always released when a Task was
            ' created.
            If Res_DAQmx IsNot Nothing Then
                Res_DAQmx.Dispose()
            End If
            Cursor.Current = Cursors.Default
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Gets the map from Faitunecarto using the form's Data_Image_1D, the grid size, the color bar
    ''' and the min/max scale. It draws that map at the origin of a 32-bit bitmap the size of the
    ''' picture box and shows that bitmap.
    ''' </summary>
    Private Sub Redraw_Image(ByRef Pict_Box As PictureBox, ByRef Nb_X As Integer, ByRef Nb_Y As Integer, ByRef minscale As Single, ByRef maxscale As Single)
        Dim coeff_de_zoom_im As Integer

        Dim img As Bitmap = New Bitmap(Nb_X, Nb_Y, PixelFormat.Format8bppIndexed)
        Dim img1 As Bitmap = New Bitmap(Pict_Box.Width, Pict_Box.Height, PixelFormat.Format32bppArgb)
        Dim Gr_Image As Graphics = Graphics.FromImage(img1)
        ' The clip bounds of a Graphics made on a fresh bitmap equal that bitmap's size, which is
        ' the picture box width and height.
        Dim clipBounds As RectangleF = Gr_Image.VisibleClipBounds
        Dim largeur_picture As Integer = clipBounds.Width
        Dim hauteur_picture As Integer = clipBounds.Height

        img.Dispose()
        img = Faitunecarto(Data_Image_1D, largeur_picture, hauteur_picture, Nb_X, Nb_Y, coeff_de_zoom_im, colorbar_Orange_Image, minscale, maxscale, "")

        ' The map is drawn at the top-left corner; the picture box image is replaced only after
        ' the Graphics is disposed.
        Gr_Image.DrawImage(img, 0, 0)
        Gr_Image.Dispose()

        Pict_Box.Visible = True
        Pict_Box.Image = img1
    End Sub

    ''' <summary>
    ''' Adds the same DirectShow video input names to both combo boxes, or a single placeholder line
    ''' when there are none.
    ''' </summary>
    Private Sub EnumerateVideoDevices()
        videoDevices = New FilterInfoCollection(FilterCategory.VideoInputDevice)

        ' VB treats a nonzero Count as True, so the Else branch runs only when no device is found.
        If videoDevices.Count Then

            For Each filterInfo As FilterInfo In videoDevices
                CB_cameras.Items.Add(filterInfo.Name)
                CB_cameras_tkd.Items.Add(filterInfo.Name)
            Next

        Else
            CB_cameras.Items.Add("No DirectShow devices found")
            CB_cameras_tkd.Items.Add("No DirectShow devices found")

        End If

        ' At least one item is always added above, so index 0 is valid on both combo boxes.
        CB_cameras.SelectedIndex = 0
        CB_cameras_tkd.SelectedIndex = 0

    End Sub

    ' Enumarate supported video modes of the specified video device
    Private Sub EnumerateVideoModes(ByVal device As VideoCaptureDevice)
        ' Reads the capabilities of the videoDevice field and lists each distinct frame size in
        ' CB_cameras, replacing the device names that were there.
        Cursor = Cursors.WaitCursor

        CB_cameras.Items.Clear()

        Try
            ' check source capabilities
            videoCapabilities = videoDevice.VideoCapabilities

            For Each capabilty As Accord.Video.DirectShow.VideoCapabilities In videoCapabilities

                ' Several capabilities can share a frame size and differ in other settings, so
                ' each size is added only once.
                If Not CB_cameras.Items.Contains(capabilty.FrameSize) Then
                    CB_cameras.Items.Add(capabilty.FrameSize)
                End If
            Next

            ' Adds a placeholder when there are no capabilities, so that selecting index 0 below
            ' still has an item.
            If videoCapabilities.Length = 0 Then
                CB_cameras.Items.Add("Not supported")
            End If

            CB_cameras.SelectedIndex = 0
        Finally
            ' Restores the cursor even if reading the capabilities throws.
            Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub CameraStart()
        ' Does nothing until videoDevice has been assigned.
        If (Not (videoDevice Is Nothing)) Then
            VideoSourcePlayer1.VideoSource = videoDevice
            VideoSourcePlayer1.Start()
        End If

    End Sub

    ''' <summary>
    ''' Opens the first Lumenera camera when none is streaming yet, or reuses LUCAM_h_camera when
    ''' one is. It then copies the frame format and the exposure, gain and gamma into the NUDs and
    ''' starts streaming.
    ''' </summary>
    Private Sub CameraTKDStart()

        If Not LUCAM_Streaming_en_cours Then

            ' Lumenera 
            Try
                'Verifie qu'il y a au moins une camera de connectee.
                LUCAM_Nb_Camera = LucamNumCameras()
            Catch ex As Exception
                ' Any failure of the count call, such as the API being unavailable, is treated as
                ' zero cameras.
                LUCAM_Nb_Camera = 0
            End Try

            If LUCAM_Nb_Camera < 1 Then
                Dim msgBoxRes As DialogResult
                msgBoxRes = New MessageBox("There is no Lumenera camera connected.", False, False, "echec").ShowDialog()
                ' With no camera there is nothing to open: the method ends whatever the box returns
                ' (its OK button returns Yes, and going on leaves a zero frame format for the NUDs).
                Exit Sub
            End If

            ' Enumère les caméras, en acquiert une, la premiere.
            Dim Info_Camera(LUCAM_Nb_Camera - 1) As LucamVersion
            ' Lumenera camera indices start at 1, as error message 1 in Initialisation_LUCAM
            ' states.
            LUCAM_Num_Camera = 1
            LUCAM_Statut = LucamEnumCameras(Info_Camera, LUCAM_Num_Camera)

            ' An enumeration error is only reported; the method still goes on to try opening the
            ' camera.
            If LUCAM_Statut < 0 Then
                MsgBox("LucamEnumCameras : " & LUCAM_Msg_Erreur(LucamGetLastError()))
            End If

            LUCAM_h_camera = LucamCameraOpen(LUCAM_Num_Camera)

            ' A zero handle means the open failed, so the method stops before using the handle.
            If LUCAM_h_camera = 0 Then
                MsgBox("LucamCameraOpen : " & LUCAM_Msg_Erreur(LucamGetLastError()))
                Exit Sub
            End If

        End If

        LUCAM_Retour = LucamGetFormat(LUCAM_h_camera, LUCAM_Format_Lu, LUCAM_Vitesse_Lue)
        ' On failure this is reported, but the NUDs are still loaded from whatever LUCAM_Format_Lu
        ' holds.
        If Not LUCAM_Retour Then
            MsgBox("LucamCameraOpen : " & LUCAM_Msg_Erreur(LucamGetLastError()))
        End If

        LUCAM_Live_Update = False  'Pour pas que tous les NUD.valuechanged appellent LUCAM_Set_Format
        ' Setting a NUD Value outside its Minimum/Maximum throws ArgumentOutOfRangeException, and
        ' nothing here catches it.
        NUD_Location_Kiku_X.Value = LUCAM_Format_Lu.X
        NUD_Location_Kiku_Y.Value = LUCAM_Format_Lu.Y
        NUD_Location_Kiku_Width.Value = LUCAM_Format_Lu.Width
        NUD_Location_Kiku_Height.Value = LUCAM_Format_Lu.Height
        NUD_TKD_binning.Value = LUCAM_Format_Lu.BinningX
        NUD_TKD_Sub_Sampling.Value = LUCAM_Format_Lu.SubSampleX

        ' The flags field is reset before the property reads below.
        LUCAM_Drapeaux_Prop = 0
        NUD_TKD_exposure.Value = GetProperty(LUCAM_h_camera, LucamProperty.LUCAM_PROP_EXPOSURE, LUCAM_Drapeaux_Prop)
        NUD_TKD_Gain.Value = GetProperty(LUCAM_h_camera, LucamProperty.LUCAM_PROP_GAIN, LUCAM_Drapeaux_Prop)
        NUD_TKD_Gamma.Value = GetProperty(LUCAM_h_camera, LucamProperty.LUCAM_PROP_GAMMA, LUCAM_Drapeaux_Prop)
        ' Live updates are turned back on only after every NUD has been loaded, so that later
        ' edits by the user are sent to the camera.
        LUCAM_Live_Update = True

        Debut_Streaming()
    End Sub

    ''' <summary>
    ''' SignalToStop asks the player to stop and WaitForStop blocks until it has. The source is then
    ''' cleared so that CameraStart can attach a device again.
    ''' </summary>
    Private Sub CameraStop()
        If (Not (VideoSourcePlayer1.VideoSource Is Nothing)) Then
            VideoSourcePlayer1.SignalToStop()
            VideoSourcePlayer1.WaitForStop()
            VideoSourcePlayer1.VideoSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Any exception is swallowed. If LucamCameraClose throws, LUCAM_Streaming_en_cours stays True
    ''' and the next CameraTKDStart will skip opening a camera.
    ''' </summary>
    Private Sub CameraTKDStop()
        Try
            LUCAM_Retour = LucamCameraClose(LUCAM_h_camera)
            If Not LUCAM_Retour Then
                MsgBox("Error when LucamCameraClose" & vbCr & "API Error code: " & LucamGetLastError())
            End If
            LUCAM_Streaming_en_cours = False
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Edits each frame in place in this order: despeckle, homomorphic filter, redraw, object
    ''' detection, then contrast and brightness. Detection therefore sees the frame before contrast
    ''' and brightness are applied.
    ''' </summary>
    Private Sub VideoSourcePlayer1_NewFrame(sender As Object, ByRef image As Bitmap) Handles VideoSourcePlayer1.NewFrame
        ' The Graphics built on the previous frame is disposed before a new one is made for this
        ' frame.
        If myGraphics IsNot Nothing Then myGraphics.Dispose()
        myGraphics = Graphics.FromImage(image)

        If ChkBx_Despeckle.Checked Then
            Dim Despeckle As Median
            Despeckle = New Median
            ' The median window size is read from the NUD on every frame, so changes take effect
            ' on the next frame.
            Despeckle.Size = CInt(NUD_Despeckle_Radius.Value)
            Despeckle.ApplyInPlace(image)
        End If

        If ChkBx_Homomorphic.Checked Then
            Dim homomorphic As Logarithm
            homomorphic = New Logarithm
            ' The logarithm followed by a high-pass convolution forms the homomorphic filter. A
            ' size other than 3, 5 or 7 applies only the logarithm.
            homomorphic.ApplyInPlace(image)

            If NUD_Homomorph_Size.Value = 3 Then
                Dim Homofilter As Convolution
                Homofilter = New Convolution(Microscope_Optique.Kernel_HighPass_3x3_Heavy)
                Homofilter.ApplyInPlace(image)
            End If
            If NUD_Homomorph_Size.Value = 5 Then
                Dim Homofilter As Convolution
                Homofilter = New Convolution(Microscope_Optique.Kernel_HighPass_5x5_Heavy)
                Homofilter.ApplyInPlace(image)
            End If
            If NUD_Homomorph_Size.Value = 7 Then
                Dim Homofilter As Convolution
                Homofilter = New Convolution(Microscope_Optique.Kernel_HighPass_7x7_Heavy)
                Homofilter.ApplyInPlace(image)
            End If

        End If
        ' Errors from redraw are ignored so that one bad frame does not stop the video.
        Try
            redraw()
        Catch ex As Exception

        End Try

        If CB_detect_objects.Checked Then
            Try
                objetdetection(image)

            Catch ex As Exception
                MsgBox("ben")
            End Try
        End If


        If cb_filter.Checked Then

            ' Both filters are rebuilt from the current NUD values on every frame.
            Dim contrastfilter As ContrastCorrection = New ContrastCorrection(CInt(nud_contrast.Value))
            Dim brightnessfilter As BrightnessCorrection = New BrightnessCorrection(CInt(nud_brightness.Value))


            contrastfilter.ApplyInPlace(image)
            brightnessfilter.ApplyInPlace(image)

        End If
    End Sub

    Private Sub VideoSourcePlayer1_MouseMove(sender As Object, e As MouseEventArgs) Handles VideoSourcePlayer1.MouseMove
        Dim Xd As Integer     ' x et y dans des coordonnées de pixels de la camera
        Dim Yd As Integer

        ' Converts control coordinates to camera pixels. For example, X = 200 with divideBy 2.5
        ' gives 500; CInt rounds to the nearest integer.
        Xd = CInt(e.Location.X * divideBy)
        Yd = CInt(e.Location.Y * divideBy)
        Try
            ' Points outside largeur × hauteur show a dash in place of the value.
            If Xd < largeur And Yd < hauteur Then
                Labl_Status_Bar.Text = " x = " & Xd.ToString & "  y = " & Yd.ToString & " val.:"
            Else
                Labl_Status_Bar.Text = " x = " & Xd.ToString & "  y = " & Yd.ToString & " val.: - "

            End If

        Catch ex As Exception

        End Try



    End Sub

    Private Sub VideoSourcePlayer2_NewFrame(sender As Object, ByRef image As Bitmap) Handles VideoSourcePlayer2.NewFrame

        Dim rect As New Rectangle(0, 0, image.Width, image.Height)

        ' Locks the frame and copies its bytes into a local buffer, then unlocks it before a
        ' Graphics is made on the same bitmap.
        Dim img As System.Drawing.Imaging.BitmapData = image.LockBits(rect, ImageLockMode.ReadWrite, image.PixelFormat)

        Dim ptr As IntPtr = img.Scan0
        Dim buffer(img.Stride * image.Height - 1) As Byte

        Marshal.Copy(ptr, buffer, 0, buffer.Length)

        image.UnlockBits(img)

        ' The previous frame's Graphics is disposed before a new one is made for this frame.
        If myGraphics_TKD IsNot Nothing Then myGraphics_TKD.Dispose()
        myGraphics_TKD = Graphics.FromImage(image)

        Try
            redraw_tkd()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fits the player inside PictureBox1 using the form's ratio, leaving a 20-pixel margin on each
    ''' dimension, and ignores any exception.
    ''' </summary>
    Private Sub resize_video()

        Dim currentratio As Single
        currentratio = CSng(VideoSourcePlayer1.Width / VideoSourcePlayer1.Height)
        Try
            ' When the box is proportionally wider than the player, height decides the size. For
            ' example, a box of 800×400 with a 640×480 player and ratio 4/3 gives 400 high and 533
            ' wide, then 513×380 after the margin.
            If CDbl((PictureBox1.Width / PictureBox1.Height)) >= CDbl((VideoSourcePlayer1.Width / VideoSourcePlayer1.Height)) Then

                VideoSourcePlayer1.Height = PictureBox1.Height
                VideoSourcePlayer1.Width = VideoSourcePlayer1.Height * ratio
            Else
                VideoSourcePlayer1.Width = PictureBox1.Width
                VideoSourcePlayer1.Height = VideoSourcePlayer1.Width / ratio
            End If
            VideoSourcePlayer1.Width = VideoSourcePlayer1.Width - 20
            VideoSourcePlayer1.Height = VideoSourcePlayer1.Height - 20
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Creates the TKD_Orange folder on the desktop, sets the output prefix and the Lumenera
    ''' defaults, and fills LUCAM_Msg_Erreur, which is indexed by the code from LucamGetLastError.
    ''' </summary>
    Public Sub Initialisation_LUCAM()

        workingdir = My.Computer.FileSystem.SpecialDirectories.Desktop + "\" + "TKD_Orange"

        If Not Directory.Exists(workingdir) Then
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Desktop + "\" + "TKD_Orange")
        End If
        outputfile = "TKD_"
        ' outfull is the full path prefix (folder plus "TKD_"); Nom_Fichier starts from this
        ' value.
        outfull = workingdir & "\" & outputfile
        Nom_Fichier = outfull

        LUCAM_Temps_Attente = 500
        LUCAM_Streaming_en_cours = False

        LUCAM_Extension = ".tif"
        LUCAM_Ix = 0

        ' Kept False until CameraTKDStart has loaded the NUDs, so that NUD change events do not
        ' reformat the camera.
        LUCAM_Live_Update = False

        PictureBox_Kiku_Complet.AutoSize = True

        ' The picture box handle is kept in LUCAM_h_fenetre; AutoSize above lets the box grow to
        ' the size of its image.
        LUCAM_h_fenetre = PictureBox_Kiku_Complet.Handle

        ' Messages 0 to 49 are filled here; the index is the Lumenera error code that
        ' CameraTKDStart looks up.
        LUCAM_Msg_Erreur(0) = "Pas d'erreur !"

        LUCAM_Msg_Erreur(1) = "L'index passé a LucamCameraOpen est 0. Il doit etre >= 1."

        LUCAM_Msg_Erreur(2) = "La camera ne permet pas les commandes snapshots ou fast frames."

        LUCAM_Msg_Erreur(3) = "Le parametre pixel format passé a la fonction n'est pas valide"

        LUCAM_Msg_Erreur(4) = "Un subsampling de valeur zero a ete passé a la fonction."

        LUCAM_Msg_Erreur(5) = "The function is unavailable because the camera is busy with streaming or capturing fast frames."

        LUCAM_Msg_Erreur(6) = "The API failed to set the requested subsampling. This can be due to " & vbCr & _
                                "the camera being disconnected. It can also be due to a filter " & vbCr & _
                                "not being there."

        LUCAM_Msg_Erreur(7) = "The API failed to set the requested subsampling. This can be due to " & vbCr & _
                                "the camera being disconnected."

        LUCAM_Msg_Erreur(8) = "The camera does not support the pixel format passed to the function. "

        LUCAM_Msg_Erreur(9) = "The format passed to the function does not pass the camera requirements." & vbCr & _
                                "Verify that (xOffset + width) is not greater than the camera's maximum" & vbCr & _
                                "width. Verify that (width / subSamplingX) Is a multiple of some 'nice'"

        LUCAM_Msg_Erreur(10) = "The API failed To prepare the camera For streaming Or snapshot. This can" & vbCr & _
                                "due to the camera being disconnected. If START_STREAMING succeeds And" & vbCr & _
                                "START_DISPLAY fails with this error, this can be due to a filter Not" & vbCr & _
                                "being there Or registered."

        LUCAM_Msg_Erreur(11) = "The API failed to get the camera running. This can be due to a bandwidth problem."

        LUCAM_Msg_Erreur(12) = "LucamNoTriggerControl, Contact Lumenera !"

        LUCAM_Msg_Erreur(13) = "LucamNoPin, Contact Lumenera !"

        LUCAM_Msg_Erreur(14) = "The function failed because it requires the camera to be running, and it is not."

        LUCAM_Msg_Erreur(15) = "LucamTriggerFailed, Contact Lumenera !"

        LUCAM_Msg_Erreur(16) = "The camera does not support that its frame format get setup. This will" & vbCr & _
                                "happen if your camera is plugged to a USB 1 port and it does not" & vbCr & _
                                "support it. LucamCameraOpen will still succeeds, but if a call to" & vbCr & _
                                "LucamGetLastError will return this value."

        LUCAM_Msg_Erreur(17) = "Direct Show initialization error. This may happen if you run the API" & vbCr & _
                                "before having installed a DS compatible camera ever before. The" & vbCr & _
                                "Lumenera camera is DS compatible."

        LUCAM_Msg_Erreur(18) = "The function LucamCameraOpen did not find the camera # index."

        LUCAM_Msg_Erreur(19) = "The function timed out."

        LUCAM_Msg_Erreur(20) = "The API does not know the property passed to LucamGetProperty," & vbCr &
                                "LucamSetProperty or LucamGetPropertyRange. You may be using an old dll."

        LUCAM_Msg_Erreur(21) = "The camera does not support that property."

        LUCAM_Msg_Erreur(22) = "The API failed to access the property. Most likely, the reason is that the" & vbCr &
                                "camera does Not support that Property."

        LUCAM_Msg_Erreur(23) = "The lucustom.ax filter was not found."

        LUCAM_Msg_Erreur(24) = "The function failed because preview is not running."

        LUCAM_Msg_Erreur(25) = "The function failed because lutf.ax is not loaded."

        LUCAM_Msg_Erreur(26) = "An error related to the operation of DirectShow occured."

        LUCAM_Msg_Erreur(27) = "The function LucamAddStreamingCallback failed because the API cannot support any more callbacks"

        LUCAM_Msg_Erreur(28) = "The API does not know what is the frame format of the camera."

        LUCAM_Msg_Erreur(29) = "An parameter has an obviously wrong value."

        LUCAM_Msg_Erreur(30) = "Resource allocation failed."

        LUCAM_Msg_Erreur(31) = "One of the members of the LUCAM_CONVERSION structure passed is either unknown or inappropriate"

        LUCAM_Msg_Erreur(32) = "A parameter representing a quantity is outside the allowed boundaries."

        LUCAM_Msg_Erreur(33) = "An error occured creating a file or writing to it. Verify that the path exists."

        LUCAM_Msg_Erreur(34) = "gdiplus.dll is needed and was not found."

        LUCAM_Msg_Erreur(35) = "gdiplus.dll reported an error. This may happen if there is a file io error."

        LUCAM_Msg_Erreur(36) = "Erreur, voir documentation, Contact Lumenera !"

        LUCAM_Msg_Erreur(37) = "The API failed to create the display window. The reason could be unsufficient resources."

        LUCAM_Msg_Erreur(38) = "deltapolation.dll is needed and was not found."

        LUCAM_Msg_Erreur(39) = "The deltapolation command is not supported by the delta polation library."

        LUCAM_Msg_Erreur(40) = "The deltapolation command is unknown or invalid."

        LUCAM_Msg_Erreur(41) = "The function cannot be performed when the camera is in paused state."

        LUCAM_Msg_Erreur(42) = "Erreur, LucamCaptureFailed, Contact Lumenera !"

        LUCAM_Msg_Erreur(43) = "Erreur, LucamDpError, Contact Lumenera !"

        LUCAM_Msg_Erreur(44) = "Erreur, LucamNoSuchFrameRate, Contact Lumenera !"

        LUCAM_Msg_Erreur(45) = "One of the target parameters is wrong. This error code is used when" & vbCr & _
                                "startX + Width > (frameFormat.width / frameFormat.subSampleX) Or" & vbCr & _
                                 "startY + Height > (frameFormat.height / frameFormat.subSampleY) Or" & vbCr & _
                                 "If any of those parameter is odd (not a multiple of 2) or" & vbCr & _
                                 "if width or height is 0."

        LUCAM_Msg_Erreur(46) = "The frame is too dark to perform white balance."

        LUCAM_Msg_Erreur(47) = "A DirectShow interface necessary to carry out the operation was not found."

        LUCAM_Msg_Erreur(48) = "LucamCancelled : The user cancelled the operation."

        LUCAM_Msg_Erreur(49) = "LucamKsControlNotSupported, The DirectShow IKsControl interface is not supported" & vbCr &
                                 "(did you unplugged the camera?)."


    End Sub

End Class
