' Drives a camera through the Lucam USB API from the main form: it opens the camera and reports
' its settings, shows the vendor setting dialogs, captures frames into files, and closes the
' camera. Every method shares form fields, mainly the camera handle LUCAM_h_camera, the window
' handle LUCAM_h_fenetre and the result flag LUCAM_Retour, which each API call overwrites.
' Connection_Camera must run first because it sets the handle; the other methods use it until
' Fermeture_Camera closes it. Each capture method takes frames into a byte buffer and writes the
' result, or a per-pixel or total sum of several frames, to a file named from Nom_Fichier and two
' indices.
Imports System

Imports System.Speech.Synthesis

Imports System.Drawing

Imports NationalInstruments.DAQmx

Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Runtime.InteropServices
Imports System.Threading


Partial Public Class Orange
    Inherits System.Windows.Forms.Form

#Region "         CCD EC 05 Q"

    ''' <summary>
    ''' Opens the camera and writes a report of its format, properties, ID, versions and pixel depth
    ''' into TxtB_Camera_Info, then sets the trigger mode. After each API call a message box shows
    ''' the decoded last error, so each step waits until the user closes that box.
    ''' </summary>
    Public Sub Connection_Camera()

        '************************************************
        '********** Camera ******************************
        '************************************************

        ' *** ouverture de la camera ***
        Dim LUCAM_Fr_Rate As Single

        Dim LUCAM_True_Pixel_Depth As Long

        ' Only used as the trigger-mode argument below; it stays False (0), which the comment
        ' there maps to free-running acquisition.
        Dim LUCAM_Auto_Expose As Boolean
        Dim resultat_id As Long

        ' The picture box handle becomes the parent window that the property dialogs and the
        ' display window use later.
        LUCAM_h_fenetre = PictureBox_Kiku_Complet.Handle

        LUCAM_Nombre_Images = 1

        LUCAM_nombre_camera = Lumenera.USB.dll.LucamNumCameras

        MsgBox("LucamNumCameras : " & LUCAM_Msg_Erreur(Lumenera.USB.dll.LucamGetLastError))
        ' With no camera found, the method exits before any handle is set, so later calls in this
        ' class have no open camera to use.
        If LUCAM_nombre_camera < 1 Then
            MsgBox(" Pas de camera branchée !!! ")
            Exit Sub
        End If

        ' The camera count is passed as the number of the camera to open; with one camera plugged
        ' in this is 1.
        LUCAM_h_camera = Lumenera.USB.dll.LucamCameraOpen(LUCAM_nombre_camera)

        MsgBox("LucamCameraOpen : " & LUCAM_Msg_Erreur(Lumenera.USB.dll.LucamGetLastError))

        'Identification de la camera
        TxtB_Camera_Info.Text = "Nombre de camera(s) = " & LUCAM_nombre_camera & vbCr
        TxtB_Camera_Info.Text &= "Handle camera = " & LUCAM_h_camera.ToString & vbCr

        '  recuperation du format d'acquisition
        LUCAM_Retour = Lumenera.USB.dll.LucamGetFormat(LUCAM_h_camera, Lucam_le_frame_format, LUCAM_Fr_Rate)

        MsgBox("LucamGetFormat : " & LUCAM_Msg_Erreur(Lumenera.USB.dll.LucamGetLastError))

        ' Only a successful format read adds the offset, binning, subsampling, size, pixel format
        ' and frame-rate lines to the report; a failure shows the API error code instead.
        Select Case LUCAM_Retour
            Case True
                TxtB_Camera_Info.Text &= "camera Xoffset = " & Lucam_le_frame_format.X & ", Yoffset " & Lucam_le_frame_format.Y & vbCr
                TxtB_Camera_Info.Text &= "camera binning_X = " & Lucam_le_frame_format.BinningX & ", binning_Y " & Lucam_le_frame_format.BinningY & vbCr
                TxtB_Camera_Info.Text &= "camera subSampling_X = " & Lucam_le_frame_format.SubSampleX & ", subSampling_Y " & Lucam_le_frame_format.SubSampleY & vbCr
                TxtB_Camera_Info.Text &= "camera format = " & Lucam_le_frame_format.Width & " x " & Lucam_le_frame_format.Height & " pixels" & vbCr & "pixels = " & Lucam_le_frame_format.PixelFormat & vbCr
                TxtB_Camera_Info.Text &= "camera frame rate = " & LUCAM_Fr_Rate & " fps" & vbCr
            Case Else
                MsgBox("Pb lors de LucamGetFormat" & vbCr & "Code erreur API : " & Lumenera.USB.dll.LucamGetLastError & vbCr & "Retour : " & LUCAM_Retour.ToString)
        End Select

        Dim message As String = ""

        ' Propriete_Camera returns its text through the ByRef argument, and that text is added to
        ' the report as one block.
        Propriete_Camera(message)
        ' This error message comes after the last property query in Propriete_Camera, so it
        ' reflects only that final query.
        MsgBox("Propriete_Camera : " & LUCAM_Msg_Erreur(Lumenera.USB.dll.LucamGetLastError))
        TxtB_Camera_Info.Text &= message

        ' Identification camera
        LUCAM_Retour = Lumenera.USB.dll.LucamGetCameraId(LUCAM_h_camera, resultat_id)
        MsgBox("LucamGetCameraId : " & LUCAM_Msg_Erreur(Lumenera.USB.dll.LucamGetLastError))

        Select Case LUCAM_Retour
            Case True
                TxtB_Camera_Info.Text &= "camera ID : " & resultat_id & vbCr
            Case Else
                MsgBox("Pb lors de LucamGetCameraId" & vbCr & "Code erreur API : " & Lumenera.USB.dll.LucamGetLastError)
        End Select

        ' The version array has one entry per detected camera, e.g. indices 0 to 1 for two
        ' cameras, and LucamEnumCameras fills it.
        Dim LUCAM_Version(0 To LUCAM_nombre_camera - 1) As Lumenera.USB.dll.LucamVersion

        '  correction 2009
        Dim retour_scan As Long
        retour_scan = Lumenera.USB.dll.LucamEnumCameras(LUCAM_Version, LUCAM_nombre_camera)
        MsgBox("LucamEnumCameras : " & LUCAM_Msg_Erreur(Lumenera.USB.dll.LucamGetLastError))

        If retour_scan < 0 Then
            MsgBox(" Pb lors de lecture des versions !!!")
        End If

        ' Only entry 0 of the enumeration is displayed, whichever camera was opened.
        TxtB_Camera_Info.Text &= "Driver Camera = " & LUCAM_Version(0).DriverVersion.ToString & vbCr & "Num. Serie  = " & LUCAM_Version(0).SerialNumber & vbCr
        TxtB_Camera_Info.Text &= "Firmware = " & LUCAM_Version(0).FirmwareVersion.ToString & vbCr & "Camera identification  = " & LUCAM_Version(0).CameraId & vbCr

        ' 2007
        LUCAM_Retour = Lumenera.USB.dll.LucamGetTruePixelDepth(LUCAM_h_camera, LUCAM_True_Pixel_Depth)
        MsgBox("LucamGetTruePixelDepth : " & LUCAM_Msg_Erreur(Lumenera.USB.dll.LucamGetLastError))
        If LUCAM_Retour = False Then

            MsgBox("Pb lors de LucamGetTruePixelDepth" & vbCr & "Code erreur API : " & Lumenera.USB.dll.LucamGetLastError)

        End If
        ' The depth is still added after a failed query; it then shows 0, the default value of the
        ' local variable.
        TxtB_Camera_Info.Text &= "True pixel Depth = " & LUCAM_True_Pixel_Depth & " bits " & vbCr

        ' ne fonctionne pas!!!!!!!!!!!
        LUCAM_Auto_Expose = 0


        ' choix mode acquisition: 0->free running / 1->external trigger
        ' pas de pb
        LUCAM_Retour = Lumenera.USB.dll.LucamSetTriggerMode(LUCAM_h_camera, LUCAM_Auto_Expose)
        MsgBox("LucamSetTriggerMode : " & LUCAM_Msg_Erreur(Lumenera.USB.dll.LucamGetLastError))

        Select Case LUCAM_Retour
            Case True
            Case Else
                MsgBox("Pb lors de LucamSetTriggerMode" & vbCr & "Code erreur API : " & Lumenera.USB.dll.LucamGetLastError & vbCr & LUCAM_Msg_Erreur(Lumenera.USB.dll.LucamGetLastError))
        End Select

    End Sub

    ''' <summary>
    ''' Opens the API's image property dialog for the open camera, parented to LUCAM_h_fenetre; on
    ''' failure it only shows the API error code.
    ''' </summary>
    Public Sub Controle_Image()

        '   affichage de la fenetre de controle video de la camera
        LUCAM_Retour = Lumenera.USB.dll.LucamDisplayPropertyPage(LUCAM_h_camera, LUCAM_h_fenetre)

        Select Case LUCAM_Retour
            Case True
            Case Else
                MsgBox(" Pb lors de l'affichage des proprietes image!!! " & vbCr & " Code Erreur API : " & Lumenera.USB.dll.LucamGetLastError)
        End Select

    End Sub

    ''' <summary>
    ''' Opens the API's video format dialog in the same way; changes made there affect the format
    ''' that later LucamGetFormat calls read.
    ''' </summary>
    Public Sub Controle_Video()

        '*****   affichage de la fenetre de controle video de la camera
        LUCAM_Retour = Lumenera.USB.dll.LucamDisplayVideoFormatPage(LUCAM_h_camera, LUCAM_h_fenetre)
        Select Case LUCAM_Retour
            Case True
            Case Else
                MsgBox(" Pb lors de l'affichage des proprietes video !!! " & vbCr & " Code Erreur API : " & Lumenera.USB.dll.LucamGetLastError)
        End Select

    End Sub

    ''' <summary>
    ''' Builds a report line for each camera property (brightness through focus) by querying its
    ''' value and flag. The text is cleared first and a property whose query fails is skipped
    ''' without a message, so the result can be empty if every query fails.
    ''' </summary>
    Public Sub Propriete_Camera(ByRef texte As String)

        ' One value and flag pair is reused for every property; a line is only written after a
        ' successful call, so a line never shows the previous property's value.
        Dim property_value As Single

        Dim propertyFlag_value As Long
        texte = ""
        '  "camera properties : brightness : "
        LUCAM_Retour = Lumenera.USB.dll.LucamGetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Brightness, property_value, propertyFlag_value)

        Select Case LUCAM_Retour
            Case True
                texte &= ("camera properties : brightness : " & property_value & " flag : " & propertyFlag_value & vbCr)
            Case Else

        End Select

        LUCAM_Retour = Lumenera.USB.dll.LucamGetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Contrast, property_value, propertyFlag_value)

        '  "camera properties : contrast : "
        Select Case LUCAM_Retour
            Case True
                texte &= ("camera properties : contrast : " & property_value & " flag : " & propertyFlag_value & vbCr)
            Case Else
        End Select

        '  "camera properties : hue : "
        LUCAM_Retour = Lumenera.USB.dll.LucamGetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Hue, property_value, propertyFlag_value)

        Select Case LUCAM_Retour
            Case True
                texte &= ("camera properties : hue : " & property_value & " flag : " & propertyFlag_value & vbCr)
            Case Else
        End Select

        '  "camera properties : saturation : "
        LUCAM_Retour = Lumenera.USB.dll.LucamGetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Saturation, property_value, propertyFlag_value)

        Select Case LUCAM_Retour
            Case True
                texte &= ("camera properties : saturation : " & property_value & " flag : " & propertyFlag_value & vbCr)
            Case Else
        End Select

        '  "camera properties : sharpness : "
        LUCAM_Retour = Lumenera.USB.dll.LucamGetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Sharpness, property_value, propertyFlag_value)

        Select Case LUCAM_Retour
            Case True
                texte &= ("camera properties : sharpness : " & property_value & " flag : " & propertyFlag_value & vbCr)
            Case Else
        End Select

        '  "camera properties : gamma : "
        LUCAM_Retour = Lumenera.USB.dll.LucamGetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Gamma, property_value, propertyFlag_value)

        Select Case LUCAM_Retour
            Case True
                texte &= ("camera properties : gamma : " & property_value & " flag : " & propertyFlag_value & vbCr)
            Case Else
        End Select

        '  "camera properties : pan : "
        LUCAM_Retour = Lumenera.USB.dll.LucamGetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Pan, property_value, propertyFlag_value)

        Select Case LUCAM_Retour
            Case True
                texte &= ("camera properties : pan : " & property_value & " flag : " & propertyFlag_value & vbCr)
            Case Else
        End Select

        '  "camera properties : tilt : "
        LUCAM_Retour = Lumenera.USB.dll.LucamGetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Tilt, property_value, propertyFlag_value)

        Select Case LUCAM_Retour
            Case True
                texte &= ("camera properties : tilt : " & property_value & " flag : " & propertyFlag_value & vbCr)
            Case Else
        End Select

        '  "camera properties : roll : "
        LUCAM_Retour = Lumenera.USB.dll.LucamGetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Roll, property_value, propertyFlag_value)

        Select Case LUCAM_Retour
            Case True
                texte &= ("camera properties : roll : " & property_value & " flag : " & propertyFlag_value & vbCr)
            Case Else
        End Select

        '  "camera properties : zoom : 
        LUCAM_Retour = Lumenera.USB.dll.LucamGetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Zoom, property_value, propertyFlag_value)

        Select Case LUCAM_Retour
            Case True
                texte &= ("camera properties : zoom : " & property_value & " flag : " & propertyFlag_value & vbCr)
            Case Else
        End Select

        '  "camera properties : exposure : "
        LUCAM_Retour = Lumenera.USB.dll.LucamGetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Exposure, property_value, propertyFlag_value)

        Select Case LUCAM_Retour
            Case True
                texte &= ("camera properties : exposure : " & property_value & " flag : " & propertyFlag_value & vbCr)
            Case Else
        End Select

        '  "camera properties : iris : "
        LUCAM_Retour = Lumenera.USB.dll.LucamGetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Iris, property_value, propertyFlag_value)

        Select Case LUCAM_Retour
            Case True
                texte &= ("camera properties : iris : " & property_value & " flag : " & propertyFlag_value & vbCr)
            Case Else
        End Select

        ' camera properties : focus : "
        LUCAM_Retour = Lumenera.USB.dll.LucamGetProperty(LUCAM_h_camera, Lumenera.USB.dll.LucamProperty.Focus, property_value, propertyFlag_value)

        Select Case LUCAM_Retour
            Case True
                texte &= ("camera properties : focus : " & property_value & " flag : " & propertyFlag_value & vbCr)
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Closes the camera handle opened by Connection_Camera and reports the API error code if
    ''' closing fails.
    ''' </summary>
    Public Sub Fermeture_Camera()

        LUCAM_Retour = Lumenera.USB.dll.LucamCameraClose(LUCAM_h_camera)

        Select Case LUCAM_Retour
            Case True
            Case Else
                MsgBox("Pb lors de la fermeture de la camera !!!" & vbCr & "Code Erreur API : " & Lumenera.USB.dll.LucamGetLastError)
        End Select

    End Sub

#Region "Capture d'image"

    '********************************************************************************************************
    '*****  Acquisition de l'image   *************************************************************************
    '********************************************************************************************************

    '***  Snapshot (image figée)
    Public Sub Capture_Image_Snapshot()

        ' attention acquisition texture due a subsampling vertical  = 4 ds c780
        ' attention prise en charge linux du subsampling

        Dim Image_rouge(0 To 1447680) As Byte
        Dim channel_io As Long
        ' Snapshot settings structure, filled below and passed to LucamTakeSnapshot.
        Dim LUCAM_taille_snapshot As Lumenera.USB.dll.LucamSnapshot
        Dim Result_Erreur As Long
        Dim LUCAM_Fr_Rate As Single

        Dim xoffset As Integer
        Dim yoffset As Integer
        Dim largeur As Integer
        Dim hauteur As Integer
        Dim Name As String
        Dim ParentWindow As Long
        Dim CallBackProc As Long

        ' Reads the current frame format into the shared LUCAM_Format_Lu; within this class this
        ' is the only place it is filled, and Capture_Image_FastFrame later uses it for its image
        ' size.
        LUCAM_Retour = Lumenera.USB.dll.LucamGetFormat(LUCAM_h_camera, LUCAM_Format_Lu, LUCAM_Fr_Rate)

        Select Case LUCAM_Retour
            Case True
            Case Else
                MsgBox(" Pb lors de LucamGetFormat" & vbCr & "Code erreur API : " & Lumenera.USB.dll.LucamGetLastError)
        End Select

        ' The display window is 1392 x 1040 at offset (100, 100); the snapshot buffer above has
        ' 1392 x 1040 = 1447680 as its upper index.
        xoffset = 100
        yoffset = 100
        largeur = 1392
        hauteur = 1040
        Name = "Titre"
        ParentWindow = 1
        CallBackProc = 0

        LUCAM_Retour = Lumenera.USB.dll.LucamCreateDisplayWindow(LUCAM_h_camera, Name, ParentWindow, xoffset, yoffset, largeur, hauteur, LUCAM_h_fenetre, CallBackProc)

        Select Case LUCAM_Retour
            Case True
            Case Else
                MsgBox("Pb lors de LucamCreateDisplayWindow" & vbCr & "Code erreur API : " & Lumenera.USB.dll.LucamGetLastError)
        End Select

        ' A snapshot with exposure 14, gain 1 on every colour channel, and no exposure or strobe
        ' delay.
        With LUCAM_taille_snapshot

            ' choix du gain ??????
            .Exposure = 14
            .Gain = 1
            .ExposureDelay = 0
            .Format = LUCAM_Format_Lu
            ' The snapshot uses the frame format just read, except for this pixel format value.
            .Format.PixelFormat = 64
            .GainBlue = 1
            .GainGrn1 = 1
            .GainGrn2 = 1
            .GainRed = 1
            ' Time the snapshot call may wait for a frame before it returns with an error.
            .Timeout = 3000
            .StrobeDelay = 0
            .ShutterType = 0

        End With

        ' The first element is passed by reference so that the API writes the image into the
        ' buffer starting at index 0.
        LUCAM_Retour = Lumenera.USB.dll.LucamTakeSnapshot(LUCAM_h_camera, LUCAM_taille_snapshot, Image_rouge(0))

        Select Case LUCAM_Retour
            Case True
            Case Else
                Result_Erreur = Lumenera.USB.dll.LucamGetLastError
                MsgBox(" Pb lors de LucamTakeSnapshot" & vbCr & " error code : " & Result_Erreur)
        End Select

        ' sauvegad!!!!!!!!!!!!!

        channel_io = FreeFile()
        ' The buffer goes to toto.dat in the current directory even after a failed snapshot, and
        ' then holds the zeros it started with.
        FileOpen(channel_io, "toto.dat", OpenMode.Binary, OpenAccess.Write)
        FilePut(channel_io, Image_rouge)
        FileClose(channel_io)

    End Sub

    '**** Fast Frame (image animée)
    Public Sub Capture_Image_FastFrame_Multi(ByRef indice_i As Integer, ByRef indice_j As Integer)

        ' image
        Dim Image(LUCAM_Taille_Image) As Byte
        ' The per-pixel sum uses Integer because the total can pass the Byte range: 10 frames of
        ' value 255 give 2550 at that pixel.
        Dim Image_SOMME(0 To LUCAM_Taille_Image) As Integer
        Dim channel_io As Integer
        Dim NOM As String = ""

        ' capture via fast frame
        For i As Decimal = 1 To NUD_TKD_Frames.Value

            ' getting an frame image design to fit the video format settings
            LUCAM_Retour = Lumenera.USB.dll.LucamTakeFastFrame(LUCAM_h_camera, Image)

            ' A failed frame only shows a message; the loop goes on and the buffer content is
            ' still added to the sum.
            If LUCAM_Retour = False Then
                MsgBox(" Pb lors de LucamTakeFastFrame " & vbCr & "Code erreur API : " & Lumenera.USB.dll.LucamGetLastError)
            End If

            ' Adds this frame to the running per-pixel sum; the loop runs once per frame set in
            ' NUD_TKD_Frames, and a value of 0 takes no frame and leaves every sum at zero.
            For j As Long = 0 To LUCAM_Taille_Image - 1
                Image_SOMME(j) += Image(j)
            Next j

        Next i

        ' sauvegarde Fichier!!!
        NOM = Nom_Fichier & "_" & indice_i & "_" & indice_j & ".dat"

        ' The file holds the two pixel counts followed by the summed array, named for example
        ' Nom_Fichier_3_7.dat for indices 3 and 7.
        channel_io = FreeFile()
        FileOpen(channel_io, NOM, OpenMode.Binary, OpenAccess.Write)
        FilePut(channel_io, LUCAM_Nb_Pixel_X)
        FilePut(channel_io, LUCAM_Nb_Pixel_Y)
        FilePut(channel_io, Image_SOMME)
        FileClose(channel_io)

    End Sub

    ' 2007 acquisition segmentée
    Public Sub Capture_Sum_FastFrame_Multi(ByRef indice_i As Integer, ByRef indice_j As Integer, Optional ByRef Somme As Single = 0)

        ' image 
        Dim Image_local(0 To LUCAM_Taille_Image) As Byte

        ' capture via fast frame
        Somme = 0

        ' NumericUpDown.Value is Decimal, which is why the loop counter is Decimal; a count of 0
        ' leaves Somme at 0.
        For i As Decimal = 1 To NUD_TKD_Frames.Value

            ' getting an frame image design to fit the video format settings
            LUCAM_Retour = Lumenera.USB.dll.LucamTakeFastFrame(LUCAM_h_camera, Image_local)

            If LUCAM_Retour = False Then
                MsgBox(" Pb lors de LucamTakeFastFrame " & vbCr & "Code erreur API : " & Lumenera.USB.dll.LucamGetLastError)
            End If

            ' calcul somme
            For j As Long = 0 To LUCAM_Taille_Image - 1
                ' Somme collects every pixel of every frame into one total, returned by reference;
                ' it is reset to 0 on entry, so a value the caller passes in is discarded.
                Somme += Image_local(j)
            Next j

        Next i

    End Sub

    ''' <summary>
    ''' Takes a single fast frame and saves it through the API as an image file whose name is built
    ''' from Nom_Fichier, the two indices and LUCAM_Extension. It relies on LUCAM_Format_Lu having
    ''' been filled beforehand, as Capture_Image_Snapshot does.
    ''' </summary>
    Public Sub Capture_Image_FastFrame(ByRef indice_i As Integer, ByRef indice_j As Integer, Optional ByRef Somme As Single = 0)

        ' somme=0 pour cpadstream; somme =1 pour camerasphere

        ' image 
        Dim Image_local(0 To LUCAM_Taille_Image) As Byte
        Dim Name As String
        ' capture via fast frame
        LUCAM_Retour = Lumenera.USB.dll.LucamTakeFastFrame(LUCAM_h_camera, Image_local)
        If LUCAM_Retour = False Then
            MsgBox(" Pb lors de LucamTakeFastFrame " & vbCr & "Code erreur API : " & Lumenera.USB.dll.LucamGetLastError & vbCr & LUCAM_Msg_Erreur(Lumenera.USB.dll.LucamGetLastError))
        End If

        ' sauvegarde Fichier!!!
        Name = Nom_Fichier & "_" & indice_i & "_" & indice_j & LUCAM_Extension
        ' The saved size is the format size divided by subsampling: a 1392 x 1040 format with
        ' subsampling 2 on both axes is saved as 696 x 520.
        LUCAM_Retour = Lumenera.USB.dll.LucamSaveImageEx(LUCAM_h_camera, LUCAM_Format_Lu.Width / LUCAM_Format_Lu.SubSampleX, LUCAM_Format_Lu.Height / LUCAM_Format_Lu.SubSampleY, LUCAM_Format_Lu.PixelFormat, Image_local, Name)
        If LUCAM_Retour = False Then
            MsgBox("Pb lors de la sauvegarde de l'image" & vbCr & "Code erreur API : " & Lumenera.USB.dll.LucamGetLastError)
            Exit Sub
        End If

        ' Lets the form handle pending messages, such as repaints, between captures when the
        ' caller calls this in a loop.
        System.Windows.Forms.Application.DoEvents()

    End Sub

#End Region

#End Region

End Class
