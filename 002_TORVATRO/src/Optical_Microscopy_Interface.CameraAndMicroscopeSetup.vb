' Sets up the camera preview, the microscope and objective catalogue, and the scale-bar legend
' drawn on images, all as part of the main form. On load it creates lo_OPTI, lays out the panels
' and fills the user fields, then reads the microscope catalogue; setting
' CB_Microscope.SelectedIndex there fires the microscope handler, which copies the entry into
' lo_OPTI, shows the objective buttons and fills the pixel sizes. It then tries to start live
' video and falls back to image mode if that throws. Choosing a camera stops the running one,
' builds its DirectShow device and picks its largest mode. les_images indexed by num_current_image
' is shared state: the list view sets the index and restores the fields, while the legend and the
' resize handler read the image it points to.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports PureHDF


Partial Public Class Optical_Microscopy_Interface
    Inherits System.Windows.Forms.Form

#Region "Loading"


    ''' <summary>
    ''' lo_OPTI must exist before init runs, because init reads the catalogue and that fires
    ''' CB_Microscope_SelectedIndexChanged, which writes into lo_OPTI.Microscope; without it those
    ''' writes would throw inside that handler's Try and leave the objective buttons unset.
    ''' </summary>
    Private Sub Optical_Microscopy_Interface_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lo_OPTI = New OPTI
        init()
        ' start acquisition
        EnumerateVideoDevices()
        ' A failure while switching to video mode or starting the camera leaves the form in
        ' still-image mode rather than aborting the load.
        Try
            active_mode_video()
            CameraStart()
        Catch ex As Exception

            active_mode_image()
        End Try

    End Sub
    ''' <summary>
    ''' Puts the form in its start state: the video player is shown, both picture boxes are hidden,
    ''' the user fields are filled and the microscope list is loaded.
    ''' </summary>
    Private Sub init()
        Btn_Start_Cam.FlatAppearance.BorderSize = 0
        btn_stop_cam.FlatAppearance.BorderSize = 0

        'place elemnt in the panel container
        PictureBox1.Size = Panel_Image.Size
        ' PictureBox1 covers Panel_Image from its top-left corner; Panel_Image_SizeChanged keeps
        ' the two sizes equal afterwards.
        PictureBox1.Location = New Point(0, 0)


        Panel_Maps.BackColor = Color.FromArgb(255, 38, 46, 54) ' background black 

        PictureBox1.Visible = False
        PictureBox2.Visible = False
        VideoSourcePlayer1.Visible = True
        VideoSourcePlayer1.BorderColor = Color.FromArgb(255, 38, 46, 54) ' background black 

        'Get the username and company for the dongle or the user login
        If flag_dongle Then
            TB_User_Name.Text = usernamedongle.prenom & " " & usernamedongle.nom
            TB_Company.Text = usernamedongle.compagny
            TB_SampleName.Text = "My Sample"
        Else
            TB_User_Name.Text = NomUTILISATEUR & " " & NomUTILISATEUR2
            TB_Company.Text = user_from
            TB_SampleName.Text = "My Sample"
        End If
        'to read the microscope .ini file
        Read_Microscope_ini()

    End Sub
    ''' <summary>
    ''' Refits the display whenever the panel resizes. The image check and the video check are
    ''' independent, so both can run on the same resize, and any exception is dropped so that a
    ''' resize never stops the form.
    ''' </summary>
    Private Sub Panel_Image_SizeChanged(sender As Object, e As EventArgs) Handles Panel_Image.SizeChanged
        Try


            ' les_images must be non-Nothing and num_current_image must index into it for the
            ' current image to be refitted.
            If Not les_images Is Nothing Then
                'adapt mode image
                PictureBox1.Size = Panel_Image.Size
                AutosizeImage_EBSDmap(les_images(num_current_image).IMAGE_L_Image, PictureBox1, PictureBoxSizeMode.AutoSize)


            End If
            If VideoSourcePlayer1.Visible Then

                'adapt mode video
                PictureBox1.Size = Panel_Image.Size
                resize_video()
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Runs only when at least one video device was enumerated. CB_cameras.SelectedIndex is used
    ''' directly as an index into videoDevices, so the combo items must follow the order of that
    ''' list, apart from the Twain entry handled first.
    ''' </summary>
    Private Sub CB_cameras_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_cameras.SelectedIndexChanged
        Dim final_w As Integer
        Dim final_h As Integer
        Dim final_index As Integer
        'Fill the modes of the listvideo capability

        If videoDevices.Count <> 0 Then
            Try

                ' The running camera is stopped before a new device object replaces videoDevice.
                CameraStop()
                ' The Twain entry has no DirectShow device behind it, so the method returns before
                ' a VideoCaptureDevice is built and leaves the mode lists as they were.
                If CB_cameras.SelectedItem = "Look for Twain devices" Then
                    Enable_Camera_Controls(True)

                    Return
                End If
                videoDevice = New Accord.Video.DirectShow.VideoCaptureDevice(videoDevices.Item(CB_cameras.SelectedIndex).MonikerString)
                ' Get All the video modes

                CmB_Modes_Video.Items.Clear()
                ' Capabilities are added in array order, so a combo index equals a capability
                ' index; the selection below relies on this.
                For i = 0 To videoDevice.VideoCapabilities.Length - 1
                    CmB_Modes_Video.Items.Add(videoDevice.VideoCapabilities(i))
                Next


                final_w = 0
                final_h = 0
                For i = 0 To videoDevice.VideoCapabilities.Length - 1
                    ' Keeps the mode with the largest pixel area. final_w holds that area, not a
                    ' width: 1920 × 1080 gives 2073600. When a later mode has the same area, it
                    ' takes over if its average frame rate is above final_h. final_h always
                    ' follows the chosen mode.
                    If final_w < videoDevice.VideoCapabilities(i).FrameSize.Width * videoDevice.VideoCapabilities(i).FrameSize.Height Then
                        final_w = videoDevice.VideoCapabilities(i).FrameSize.Width * videoDevice.VideoCapabilities(i).FrameSize.Height
                        final_h = videoDevice.VideoCapabilities(i).AverageFrameRate
                        final_index = i
                    Else
                        ' Tie case: with 1280×720 at 30 fps followed by 1280×720 at 60 fps, the
                        ' second becomes final_index; a later 640×480 mode is never chosen because
                        ' its area is smaller.
                        If final_w = videoDevice.VideoCapabilities(i).FrameSize.Width * videoDevice.VideoCapabilities(i).FrameSize.Height Then
                            If final_h < videoDevice.VideoCapabilities(i).AverageFrameRate Then
                                final_h = videoDevice.VideoCapabilities(i).AverageFrameRate
                                final_index = i
                            End If

                        End If

                    End If
                Next



                ' With no capabilities, final_index stays 0 and selecting index 0 in the empty
                ' combo throws, which sends control to the Catch below.
                CmB_Modes_Video.SelectedIndex = final_index
                ' The player first takes the native frame size of the chosen mode; resize_video
                ' then fits it to the panel.
                VideoSourcePlayer1.Size = videoDevice.VideoCapabilities(CmB_Modes_Video.SelectedIndex).FrameSize
                resize_video()

                CmB_Mode_SnatShot.Items.Clear()
                If videoDevice.SnapshotCapabilities.Length > 0 Then
                    CmB_Mode_SnatShot.Enabled = False
                    For i = 0 To videoDevice.SnapshotCapabilities.Length - 1
                        CmB_Mode_SnatShot.Items.Add(videoDevice.SnapshotCapabilities(i))
                        CmB_Mode_SnatShot.SelectedIndex = 0
                    Next
                Else
                    CmB_Mode_SnatShot.Enabled = False
                End If

                Enable_Camera_Controls(True)
            Catch ex As Exception
                Enable_Camera_Controls(False)
                Camera_Running = False
            End Try



        End If
    End Sub

#End Region

#Region "Drawing Ruler and information"
    ''' <summary>
    ''' Returns a new largeur × hauteur bitmap holding a scale bar with its µm label on the left,
    ''' the logo at the right edge and optional user, magnification and sample text. It reads
    ''' les_images(num_current_image), so an image must be current. divideby multiplies the
    ''' per-pixel calibration, so a bar of n pixels is labelled n × divideby × calibration µm. The
    ''' caller owns the returned bitmap.
    ''' </summary>
    Private Function Draw_legende(ByVal lacouleur As Color, ByVal divideby As Single, ByVal largeur As Integer, ByVal hauteur As Integer) As Image


        Dim w As Integer = largeur
        Dim h As Integer = hauteur
        Dim bmp As Bitmap = New Bitmap(w, h)

        Dim newGraphics As Graphics = Graphics.FromImage(bmp)

        'to draw the line
        Dim CouleurDeau As Color = lacouleur

        Dim newPen As New Pen(CouleurDeau, 1.0F)

        ' pas is the half-length of the end ticks, which run 8 px above and 8 px below the bar.
        Dim pas As Integer = 8




        Dim x1_window As Integer
        Dim x2_window As Integer
        Dim y1_window As Integer
        Dim y2_window As Integer
        'define the orgin 
        Dim borderspace As Integer = 20
        Dim x_side As Integer
        Dim y_start As Integer
        Dim y_end As Integer

        Dim Lenght_in_pixels As Integer
        Dim Lenght_in_microns As Integer
        Dim calibration As Single


        'Get the correct value for the scale
        Lenght_in_pixels = w / 3
        calibration = les_images(num_current_image).OBJECTIF_Taille_Pixel_X


        Dim drawFont As Font = New Font("Arial", 12, FontStyle.Bold)
        Dim drawFont8 As Font = New Font("Arial", 10, FontStyle.Bold)
        Dim drawFont10 As Font = New Font("Arial", 10, FontStyle.Bold)
        Dim drawBrush As SolidBrush = New SolidBrush(CouleurDeau)

        'logo
        Dim mylogo As Bitmap
        mylogo = My.Resources.logoiconhenon_gris_gris
        Dim hlogo As Integer
        Dim wlogo As Integer
        ' The logo is 75% of the legend height, and its width keeps the resource's aspect ratio.
        ' oY centres it vertically, and the same gap separates it from the right edge.
        hlogo = CInt(hauteur * 0.75)
        wlogo = CInt((mylogo.Width * hlogo) / mylogo.Height)
        Dim oY As Integer
        oY = CInt(((hauteur - hlogo) / 2))

        Dim bmp_Logo As Bitmap = New Bitmap(wlogo, hlogo)
        Dim Graphic_logo As Graphics = Graphics.FromImage(bmp_Logo)
        ' The logo is scaled once into its own bitmap, which is then drawn unscaled onto the
        ' legend.
        Graphic_logo.InterpolationMode = InterpolationMode.NearestNeighbor
        Graphic_logo.PixelOffsetMode = PixelOffsetMode.HighQuality
        Graphic_logo.DrawImage(mylogo, New Rectangle(0, 0, wlogo, hlogo), 0, 0, mylogo.Width, mylogo.Height, GraphicsUnit.Pixel)
        Graphic_logo.Dispose()

        newGraphics.DrawImage(bmp_Logo, New Point(largeur - wlogo - oY, oY))
        Dim DrawBrush_num As SolidBrush = New SolidBrush(Color.FromArgb(255, 98, 106, 114))


        'add the name of the user company 
        Dim txt As String = ""
        ' The name and company come from the current image record, not from the text boxes, so the
        ' legend matches the image even after those fields are edited.
        If CB_add_user_info.Checked Then
            txt = les_images(num_current_image).SAMPLE_User_Name & " - "
            txt &= les_images(num_current_image).SAMPLE_Company
        End If
        newGraphics.DrawString(txt, drawFont8, drawBrush, New Point(borderspace, 50))

        Dim txt2 As String = "www.microscopy-lab.example"
        ' The width is measured with drawFont8 and the text is drawn with drawFont10; both are
        ' bold 10-point Arial, so the measurement matches the drawn text, which is placed near the
        ' right edge.
        Dim mysize As SizeF = newGraphics.MeasureString(txt2, drawFont8)

        Dim loc_s As New System.Drawing.Point(w - mysize.Width + 4, 40)
        newGraphics.DrawString(txt2, drawFont10, DrawBrush_num, loc_s)


        ' The Single product is converted to Integer, so it is rounded to whole µm. Example: 300
        ' px × 1 × 2.5 = 750, which falls into the under-1000 branch below.
        Lenght_in_microns = Lenght_in_pixels * divideby * calibration

        If Lenght_in_microns < 1 Then
            Lenght_in_microns = Lenght_in_microns
        Else

            If Lenght_in_microns < 10 Then
                Lenght_in_microns = (Lenght_in_microns \ 1) * 1
            Else
                ' Moves the bar end toward the origin one pixel at a time until the rounded length
                ' is a multiple of 10, stopping at 10 px. Example: 100 px at 0.26 µm gives 26; the
                ' loop stops at 78 px, where 20.28 rounds to 20. The loop variable is
                ' Lenght_in_pixels itself, so the bar keeps the stopping length; if no multiple is
                ' found, the loop ends with it at 9.
                If Lenght_in_microns < 100 Then

                    For Lenght_in_pixels = Lenght_in_pixels To 10 Step -1
                        Lenght_in_microns = (Lenght_in_pixels * divideby * calibration)
                        If Lenght_in_microns Mod 10 = 0 Then Exit For
                    Next
                Else

                    ' Same search with multiples of 100: 300 px at 2.5 µm (750) stops at 280 px,
                    ' which gives 700 µm. Lengths of 1000 µm or more are not adjusted.
                    If Lenght_in_microns < 1000 Then
                        For Lenght_in_pixels = Lenght_in_pixels To 10 Step -1
                            Lenght_in_microns = (Lenght_in_pixels * divideby * calibration)
                            If Lenght_in_microns Mod 100 = 0 Then Exit For
                        Next
                    End If
                End If
            End If
        End If


        ' The bar runs from borderspace to borderspace plus the final pixel length, at a fixed y
        ' of 32 whatever the legend height.
        x_side = borderspace + Lenght_in_pixels
        y_start = 32
        y_end = y_start


        newGraphics.DrawLine(newPen, borderspace, y_start, x_side, y_end)

        ' Vertical ticks at both ends, each spanning from pas above to pas below the bar.
        x1_window = borderspace
        y1_window = y_start - pas
        x2_window = borderspace
        y2_window = y_start + pas
        newGraphics.DrawLine(newPen, x1_window, y1_window, x2_window, y2_window)
        x1_window = x_side
        y1_window = y_end - pas
        x2_window = x_side
        y2_window = y_end + pas
        newGraphics.DrawLine(newPen, x1_window, y1_window, x2_window, y2_window)


        Dim txt3 As String
        ' The label is recomputed from the final pixel length and rounded again. It is centred
        ' over the bar and placed one font height plus 4 px above it.
        txt3 = CInt((Lenght_in_pixels * divideby * calibration)).ToString & " µm"
        Dim mysize2 As SizeF = newGraphics.MeasureString(txt3, drawFont)
        Dim Loc_s2 As New System.Drawing.Point(borderspace + Lenght_in_pixels / 2 - mysize2.Width / 2, y_start - drawFont.Height - 4)
        newGraphics.DrawString(txt3, drawFont, drawBrush, Loc_s2)

        'add the info on the other side
        If CB_add_magnification.Checked And CB_add_Sample_info.Checked Then newGraphics.DrawString("X" & les_images(num_current_image).OBJECTIF_Grandissement.ToString & "  -  " & les_images(num_current_image).SAMPLE_Name, drawFont, drawBrush, New Point(borderspace + Lenght_in_pixels + 20, y_start - drawFont.Height / 2))
        If CB_add_magnification.Checked And Not CB_add_Sample_info.Checked Then newGraphics.DrawString("X" & les_images(num_current_image).OBJECTIF_Grandissement.ToString, drawFont, drawBrush, New Point(borderspace + Lenght_in_pixels + 20, y_start - drawFont.Height / 2))
        If Not CB_add_magnification.Checked And CB_add_Sample_info.Checked Then newGraphics.DrawString(les_images(num_current_image).SAMPLE_Name, drawFont, drawBrush, New Point(borderspace + Lenght_in_pixels + 20, y_start - drawFont.Height / 2))

        ' Every drawing object made here is disposed; only bmp is kept, because it is returned to
        ' the caller.
        newGraphics.Dispose()
        newPen.Dispose()
        drawFont.Dispose()
        drawFont8.Dispose()
        drawFont10.Dispose()
        drawBrush.Dispose()
        DrawBrush_num.Dispose()
        bmp_Logo.Dispose()
        mylogo.Dispose()

        Return bmp

    End Function

#End Region

#Region "Get camera control and betwin adapt"

    ''' <summary>
    ''' The start, stop and parameter buttons follow Etat, while both mode combos are disabled
    ''' whatever Etat is.
    ''' </summary>
    Private Sub Enable_Camera_Controls(ByVal Etat As Boolean)
        Btn_Start_Cam.Enabled = Etat
        btn_stop_cam.Enabled = Etat
        Btn_Edit_Param.Enabled = Etat
        CmB_Modes_Video.Enabled = False
        CmB_Mode_SnatShot.Enabled = False


    End Sub

#End Region

#Region "Microscope and objective"

#Region "change microscope"
    ''' <summary>
    ''' File layout: the first line is skipped; the second holds the microscope count and,
    ''' optionally, the 1-based default. Each microscope then has a skipped line, its name, camera
    ''' type, connection, and objective count, followed by four lines per objective: text,
    ''' magnification, pixel size X and pixel size Y. Only the first space-separated token of the
    ''' numeric lines is read, and CSng parses with the current culture. When the file is absent, a
    ''' built-in two-microscope catalogue is used.
    ''' </summary>
    Private Sub Read_Microscope_ini()
        ' read the microscope .ini file to have the different brand of microscope and the list of objectives.
        Dim mystring As String
        Dim myspace() As String
        Dim choicedefault As Integer = 0
        Dim nb_microscope As Integer

        If Directory___Check_if_File_Exist(mypath & "\INI_FILE_TORVATRO_Optical_Microscope.ini") Then

            'This file exists save it in an array
            Dim objReader As New StreamReader(mypath & "\INI_FILE_TORVATRO_Optical_Microscope.ini")
            Try
            'steel line fir : optical microscope liste
            mystring = objReader.ReadLine

            'number of microscope


            mystring = objReader.ReadLine
            myspace = mystring.Split(New Char() {" "c},
                        StringSplitOptions.RemoveEmptyEntries)

            nb_microscope = CInt(myspace(0))
            Try

                ' The default is converted to 0-based and clamped: "3 2" gives 1, "3 0" gives 0
                ' and "3 7" gives 2. A missing or unreadable second token leaves 0.
                choicedefault = Math.Max(0, CInt(myspace(1)) - 1)
                If choicedefault > nb_microscope - 1 Then choicedefault = nb_microscope - 1
            Catch ex As Exception

            End Try

            ' ReDim replaces any previous catalogue, so it holds only the entries read here.
            ReDim liste_microscope(nb_microscope - 1)

            For i = 0 To nb_microscope - 1

                ' The first of these two reads skips the line that comes before each microscope
                ' name.
                mystring = objReader.ReadLine
                mystring = objReader.ReadLine
                liste_microscope(i).Nom = mystring
            
                'camera
                mystring = objReader.ReadLine
                liste_microscope(i).Camera_type = mystring
                mystring = objReader.ReadLine
                myspace = mystring.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                liste_microscope(i).Connection_type = myspace(0)
                mystring = objReader.ReadLine
                myspace = mystring.Split(New Char() {" "c},
                StringSplitOptions.RemoveEmptyEntries)
                liste_microscope(i).Nb_Objectifs = CInt(myspace(0))
                ReDim liste_microscope(i).Les_objectifs(liste_microscope(i).Nb_Objectifs - 1)
                For myobjectif = 0 To liste_microscope(i).Nb_Objectifs - 1


                    mystring = objReader.ReadLine
                    myspace = mystring.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    liste_microscope(i).Les_objectifs(myobjectif).Texte = myspace(0)

                    mystring = objReader.ReadLine
                    myspace = mystring.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    liste_microscope(i).Les_objectifs(myobjectif).Grandissement = CSng(myspace(0))

                    mystring = objReader.ReadLine
                    myspace = mystring.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    liste_microscope(i).Les_objectifs(myobjectif).Taille_Pixel_X = CSng(myspace(0))

                    mystring = objReader.ReadLine
                    myspace = mystring.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    liste_microscope(i).Les_objectifs(myobjectif).Taille_Pixel_Y = CSng(myspace(0))


                Next
            Next


            'exit previous
            Finally
                ' The reader is closed even when a line is missing or fails to parse; that
                ' exception still leaves this method.
                objReader.Close()
            End Try

            ' Items are added before SelectedIndex is set, because setting the index fires
            ' CB_Microscope_SelectedIndexChanged, which reads liste_microscope at that index.
            For i = 0 To nb_microscope - 1
                Me.CB_Microscope.Items.Add(liste_microscope(i).Nom)
            Next
            Me.CB_Microscope.SelectedIndex = choicedefault
        Else
            'we write some microscope
            'Olympus GX53
            'Reichert


            nb_microscope = 2
            ' These entries go through the same handler path as entries read from the file, so
            ' their pixel sizes feed the pixel size fields in the same way.
            ReDim liste_microscope(nb_microscope - 1)
            'brand
            liste_microscope(0).Nom = "Olympus GX53"
            liste_microscope(0).Camera_type = "CCD USB"
            liste_microscope(0).Connection_type = "USB"
            liste_microscope(0).Nb_Objectifs = 4
            ReDim liste_microscope(0).Les_objectifs(liste_microscope(0).Nb_Objectifs - 1)
            liste_microscope(0).Les_objectifs(0).Texte = "X5"
            liste_microscope(0).Les_objectifs(0).Grandissement = 50
            liste_microscope(0).Les_objectifs(0).Taille_Pixel_X = 5
            liste_microscope(0).Les_objectifs(0).Taille_Pixel_Y = 5

            liste_microscope(0).Les_objectifs(1).Texte = "X10"
            liste_microscope(0).Les_objectifs(1).Grandissement = 100
            liste_microscope(0).Les_objectifs(1).Taille_Pixel_X = 2.5
            liste_microscope(0).Les_objectifs(1).Taille_Pixel_Y = 2.5

            liste_microscope(0).Les_objectifs(2).Texte = "X20"
            liste_microscope(0).Les_objectifs(2).Grandissement = 200
            liste_microscope(0).Les_objectifs(2).Taille_Pixel_X = 1.25
            liste_microscope(0).Les_objectifs(2).Taille_Pixel_Y = 1.25

            liste_microscope(0).Les_objectifs(3).Texte = "X50"
            liste_microscope(0).Les_objectifs(3).Grandissement = 500
            liste_microscope(0).Les_objectifs(3).Taille_Pixel_X = 0.5
            liste_microscope(0).Les_objectifs(3).Taille_Pixel_Y = 0.5

            'brand
            liste_microscope(1).Nom = "Reichert"
            liste_microscope(1).Camera_type = "CCD USB"
            liste_microscope(1).Connection_type = "USB"
            liste_microscope(1).Nb_Objectifs = 6
            ReDim liste_microscope(1).Les_objectifs(liste_microscope(1).Nb_Objectifs - 1)
            liste_microscope(1).Les_objectifs(0).Texte = "X2.5"
            liste_microscope(1).Les_objectifs(0).Grandissement = 50
            liste_microscope(1).Les_objectifs(0).Taille_Pixel_X = 5
            liste_microscope(1).Les_objectifs(0).Taille_Pixel_Y = 5
            liste_microscope(1).Les_objectifs(1).Texte = "X5"
            liste_microscope(1).Les_objectifs(1).Grandissement = 50
            liste_microscope(1).Les_objectifs(1).Taille_Pixel_X = 5
            liste_microscope(1).Les_objectifs(1).Taille_Pixel_Y = 5

            liste_microscope(1).Les_objectifs(2).Texte = "X10"
            liste_microscope(1).Les_objectifs(2).Grandissement = 100
            liste_microscope(1).Les_objectifs(2).Taille_Pixel_X = 2.4
            liste_microscope(1).Les_objectifs(2).Taille_Pixel_Y = 2.4

            liste_microscope(1).Les_objectifs(3).Texte = "X20"
            liste_microscope(1).Les_objectifs(3).Grandissement = 200
            liste_microscope(1).Les_objectifs(3).Taille_Pixel_X = 1.26
            liste_microscope(1).Les_objectifs(3).Taille_Pixel_Y = 1.26

            liste_microscope(1).Les_objectifs(4).Texte = "X50"
            liste_microscope(1).Les_objectifs(4).Grandissement = 500
            liste_microscope(1).Les_objectifs(4).Taille_Pixel_X = 0.51
            liste_microscope(1).Les_objectifs(4).Taille_Pixel_Y = 0.51

            liste_microscope(1).Les_objectifs(5).Texte = "X100"
            liste_microscope(1).Les_objectifs(5).Grandissement = 1000
            liste_microscope(1).Les_objectifs(5).Taille_Pixel_X = 0.26
            liste_microscope(1).Les_objectifs(5).Taille_Pixel_Y = 0.26


            For i = 0 To nb_microscope - 1
                Me.CB_Microscope.Items.Add(liste_microscope(i).Nom)
            Next
            Me.CB_Microscope.SelectedIndex = 0


        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen catalogue entry into lo_OPTI.Microscope, but only the text and
    ''' magnification of each objective; the pixel sizes stay in liste_microscope, where
    ''' Remplissage_Pixel_Size reads them. All six objective buttons are hidden and unchecked before
    ''' the ones in use are shown again.
    ''' </summary>
    Private Sub CB_Microscope_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Microscope.SelectedIndexChanged
        'chang of microscope
        Try
            lo_OPTI.Microscope.Nom = liste_microscope(CB_Microscope.SelectedIndex).Nom
            lo_OPTI.Microscope.Camera_type = liste_microscope(CB_Microscope.SelectedIndex).Camera_type
            lo_OPTI.Microscope.Connection_type = liste_microscope(CB_Microscope.SelectedIndex).Connection_type
            lo_OPTI.Microscope.Quel_Objectif = liste_microscope(CB_Microscope.SelectedIndex).Quel_Objectif
            lo_OPTI.Microscope.Nb_Objectifs = liste_microscope(CB_Microscope.SelectedIndex).Nb_Objectifs
            ReDim lo_OPTI.Microscope.Les_objectifs(lo_OPTI.Microscope.Nb_Objectifs - 1)
            For i = 0 To lo_OPTI.Microscope.Nb_Objectifs - 1

                lo_OPTI.Microscope.Les_objectifs(i).Texte = liste_microscope(CB_Microscope.SelectedIndex).Les_objectifs(i).Texte
                lo_OPTI.Microscope.Les_objectifs(i).Grandissement = liste_microscope(CB_Microscope.SelectedIndex).Les_objectifs(i).Grandissement

            Next
            RdB_Objectif_X100.Visible = False
            RdB_Objectif_X50.Visible = False
            RdB_Objectif_X20.Visible = False
            RdB_Objectif_X10.Visible = False
            RdB_Objectif_X5.Visible = False
            RdB_Objectif_X25.Visible = False
            RdB_Objectif_X100.Checked = False
            RdB_Objectif_X50.Checked = False
            RdB_Objectif_X20.Checked = False
            RdB_Objectif_X10.Checked = False
            RdB_Objectif_X5.Checked = False
            RdB_Objectif_X25.Checked = False
            ' to select the objectif radiobuttons
            Select Case lo_OPTI.Microscope.Nb_Objectifs

                ' The cases jump into a fall-through chain at the label that matches the objective
                ' count: buttons X25 through X100 show objectives 0 to 5 in that order. Example:
                ' four objectives jumps to 50 and shows the buttons for indices 3, 2, 1 and 0. Six
                ' objectives falls straight into the first line of the chain.
                Case 6

                Case 5
                    GoTo 100

                Case 4
                    GoTo 50

                Case 3
                    GoTo 20

                Case 2
                    GoTo 10

                Case 1
                    GoTo 5

                Case Else 'none
                    MsgBox("Pb during setting the objectives, too much of them or less than one")
            End Select

150:        RdB_Objectif_X100.Text = lo_OPTI.Microscope.Les_objectifs(5).Texte
            RdB_Objectif_X100.Visible = True
100:        RdB_Objectif_X50.Text = lo_OPTI.Microscope.Les_objectifs(4).Texte
            RdB_Objectif_X50.Visible = True
50:         RdB_Objectif_X20.Text = lo_OPTI.Microscope.Les_objectifs(3).Texte
            RdB_Objectif_X20.Visible = True
20:         RdB_Objectif_X10.Text = lo_OPTI.Microscope.Les_objectifs(2).Texte
            RdB_Objectif_X10.Visible = True
10:         RdB_Objectif_X5.Text = lo_OPTI.Microscope.Les_objectifs(1).Texte
            RdB_Objectif_X5.Visible = True
5:          RdB_Objectif_X25.Text = lo_OPTI.Microscope.Les_objectifs(0).Texte
            RdB_Objectif_X25.Visible = True
            ' The first objective is always the one checked after a microscope change, and the
            ' pixel sizes are filled for it next.
            RdB_Objectif_X25.Checked = True

            Remplissage_Pixel_Size()

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Works out the objective index from the checked button and copies that objective's pixel
    ''' sizes into the two fields. If no button is checked, the index is 0 and the first button is
    ''' checked. A value outside a NumericUpDown's Minimum–Maximum range throws, and the Catch then
    ''' leaves the remaining fields as they were.
    ''' </summary>
    Private Sub Remplissage_Pixel_Size()
        'Read the value of the objective and remplissage the value
        Try
            Dim myobj As Integer = 0
            If RdB_Objectif_X25.Checked Then myobj = 0
            If RdB_Objectif_X5.Checked Then myobj = 1
            If RdB_Objectif_X10.Checked Then myobj = 2
            If RdB_Objectif_X20.Checked Then myobj = 3
            If RdB_Objectif_X50.Checked Then myobj = 4
            If RdB_Objectif_X100.Checked Then myobj = 5


            If myobj = 0 Then RdB_Objectif_X25.Checked = True

            NUD_Microscope_Pix_Size_X.Value = liste_microscope(CB_Microscope.SelectedIndex).Les_objectifs(myobj).Taille_Pixel_X
            NUD_Microscope_Pix_Size_Y.Value = liste_microscope(CB_Microscope.SelectedIndex).Les_objectifs(myobj).Taille_Pixel_Y
            'check if there are the same
            If Math.Abs(liste_microscope(CB_Microscope.SelectedIndex).Les_objectifs(myobj).Taille_Pixel_X - liste_microscope(CB_Microscope.SelectedIndex).Les_objectifs(myobj).Taille_Pixel_Y) < 0.00001 Then
                ChkB_Microscope_Same.Checked = True
                NUD_Microscope_Pix_Size_Y.Enabled = False
            Else
                ChkB_Microscope_Same.Checked = False
                NUD_Microscope_Pix_Size_Y.Enabled = True
            End If

        Catch ex As Exception

        End Try

    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Acts only on selection, not deselection. Every item is coloured blue and the selected one
    ''' green, and the measure and edit-trait tools are turned off.
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(ByVal sender As Object, ByVal e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        'modif the color of the selected index to be sure that they correspond to the current picture
        If e.IsSelected Then
            For Each item As ListViewItem In ListView1.Items
                item.ForeColor = System.Drawing.Color.DodgerBlue
            Next

            e.Item.ForeColor = System.Drawing.Color.GreenYellow
            ToolStripMeasure.Checked = False
            Cursor = Cursors.Default
            If ToolStripButton_Edit_Trait.Checked Then ToolStripButton_Edit_Trait.Checked = False


            'adapt the value of the data
            Dim the_Index As Integer = e.ItemIndex
            ' num_current_image is shared with Draw_legende and the resize handler, so they follow
            ' the newly selected image from here on.
            num_current_image = the_Index
            With les_images(the_Index)


                ' When the text matches a listed item, the combo's selection changes and its
                ' SelectedIndexChanged handler runs. For the microscope this resets the objective
                ' buttons to the first objective; for the camera it stops the running one.
                CB_Microscope.Text = .MICROSCOPE_Nom
                CB_cameras.Text = .MICROSCOPE_Camera

                TB_User_Name.Text = .SAMPLE_User_Name
                TB_Company.Text = .SAMPLE_Company
                TB_SampleName.Text = .SAMPLE_Name

                ' The button whose caption equals the stored objective text is checked. If none
                ' matches, the handler's default of the first objective stays in place.
                If .OBJECTIF_Texte = RdB_Objectif_X100.Text Then RdB_Objectif_X100.Checked = True
                If .OBJECTIF_Texte = RdB_Objectif_X50.Text Then RdB_Objectif_X50.Checked = True
                If .OBJECTIF_Texte = RdB_Objectif_X20.Text Then RdB_Objectif_X20.Checked = True
                If .OBJECTIF_Texte = RdB_Objectif_X10.Text Then RdB_Objectif_X10.Checked = True
                If .OBJECTIF_Texte = RdB_Objectif_X5.Text Then RdB_Objectif_X5.Checked = True
                If .OBJECTIF_Texte = RdB_Objectif_X25.Text Then RdB_Objectif_X25.Checked = True

                ' Set last: the microscope and objective changes above load the default pixel
                ' sizes of the objective.
                NUD_Microscope_Pix_Size_X.Value = .OBJECTIF_Taille_Pixel_X
                NUD_Microscope_Pix_Size_Y.Value = .OBJECTIF_Taille_Pixel_Y

            End With
            ' The view switches to still-image mode for the selected picture.
            active_mode_image()
            'adapt the value of all the fields of the microscope
        End If

    End Sub

End Class
