' Captures video from a DirectShow camera through Accord.Video and shows it in VideoSourcePlayer1.
' While recording, it passes each frame to Detect_Object and logs timed samples to a numbered text
' file. Load lists the cameras, and choosing one in CB_cameras builds videoDevice, which
' CameraStart hands to the player. The player's NewFrame handler counts frames and keeps
' myGraphics bound to the latest frame for redraw. The StartAcqui caption doubles as the recording
' flag: "Stop" means a file is open, and MySub appends to it and to Chart1.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports Accord.Video.DirectShow
Imports Accord.Video
Imports System.Drawing.Drawing2D
Imports Accord.Imaging.Filters

Public Class Pendule


    ' Regions
    Private videoDevices As FilterInfoCollection
    Private videoCapabilities As VideoCapabilities()
    Private videoDevice As Accord.Video.DirectShow.VideoCaptureDevice


    Dim myGraphics As Graphics
    Dim myPen_rect As New Pen(Color.GreenYellow, 2)
    ''' <summary>
    ''' Binning_X, Binning_Y and ratio scale the NUD rectangle into image pixels, and ledecY shifts
    ''' it vertically; Load sets them to 1, 1, 1 and 0, so the overlay uses the NUD values
    ''' unchanged.
    ''' </summary>
    Dim Binning_X As Single
    Dim Binning_Y As Single
    Dim ratio As Single
    Dim ledecY As Integer
    Dim tablo(101) As Double
    ''' <summary>
    ''' Frames received since the last CameraStart; it is the x value of every chart point and log
    ''' line.
    ''' </summary>
    Dim i_compteur As Integer = 0
    Dim dist As Single

    ''' <summary>
    ''' File number from FreeFile, valid only between the two StartAcqui clicks.
    ''' </summary>
    Dim Num_Fichier As Long
    Dim Nom_Fichier As String

    Dim temps As Long
    Dim minutes, secondes As Integer
    Dim temps_ini As DateTime


    Private Sub Pendule_Load(sender As Object, e As EventArgs) Handles Me.Load
        Binning_X = 1
        Binning_Y = 1
        ratio = 1
        ledecY = 0

        NUDX1.Value = 50
        NUDY1.Value = 50
        NUDX2.Value = 1292
        ' With unit scaling these defaults centre the overlay at (50 + 1292/2, 50 + 940/2) = (696,
        ' 520), the frame size CameraStart requests.
        NUDY2.Value = 10 * 94

        EnumerateVideoDevices()

    End Sub

    Private Sub redraw()
        Try
            Dim sizeITk As Rectangle
            ' Each NUD value is multiplied by binning and ratio; for example NUDX1 = 50 with
            ' Binning_X = 2 and ratio = 0.5 gives X = 50.
            sizeITk.X = CSng((NUDX1.Value) * Binning_X * ratio)
            sizeITk.Y = CSng((NUDY1.Value) * Binning_Y * ratio + ledecY)
            sizeITk.Width = CSng((NUDX2.Value) * Binning_X * ratio)
            sizeITk.Height = CSng((NUDY2.Value) * Binning_Y * ratio)

            ' Draws on whatever frame NewFrame last bound to myGraphics; before any frame arrives
            ' myGraphics is Nothing and the catch below swallows the resulting exception.
            myGraphics.DrawRectangle(myPen_rect, sizeITk)
            Dim xc, yc As Integer
            xc = sizeITk.Width / 2 + sizeITk.X
            yc = sizeITk.Height / 2 + sizeITk.Y

            ' The four thick 20-pixel arms leave a 10-pixel gap around the centre, and the two
            ' thin 60-pixel lines then cross through it.
            myGraphics.DrawLine(New Pen(Brushes.DodgerBlue, 3), New Point(xc, yc - 30), New Point(xc, yc - 10))
            myGraphics.DrawLine(New Pen(Brushes.DodgerBlue, 3), New Point(xc, yc + 10), New Point(xc, yc + 30))
            myGraphics.DrawLine(New Pen(Brushes.DodgerBlue, 3), New Point(xc - 30, yc), New Point(xc - 10, yc))
            myGraphics.DrawLine(New Pen(Brushes.DodgerBlue, 3), New Point(xc + 10, yc), New Point(xc + 30, yc))

            myGraphics.DrawLine(New Pen(Brushes.DodgerBlue, 1), New Point(xc, yc - 30), New Point(xc, yc + 30))
            myGraphics.DrawLine(New Pen(Brushes.DodgerBlue, 1), New Point(xc - 30, yc), New Point(xc + 30, yc))

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Eval_Young_Click(sender As Object, e As EventArgs) Handles Eval_Young.Click
        Pendule_exploitation.Show()


    End Sub


    ' Enumerate video devices
    Private Sub EnumerateVideoDevices()
        ' Enumerating video devices
        videoDevices = New Accord.Video.DirectShow.FilterInfoCollection(Accord.Video.DirectShow.FilterCategory.VideoInputDevice)
        ' Checking the list of video devices
        If (videoDevices.Count = 0) Then
            ' No video device attached to the system
            CB_cameras.Items.Add("No DirectShow devices found")
        Else
            For Each device As FilterInfo In videoDevices
                ' Add the device to the combo box item list
                CB_cameras.Items.Add(device.Name)
            Next
        End If
        ' The list always holds at least one item here, either a device or the placeholder.
        ' Selecting index 0 raises SelectedIndexChanged, which builds videoDevice for the first
        ' camera or exits when there is none.
        CB_cameras.SelectedIndex = 0
    End Sub


    ' Enumerating video modes
    Private Sub EnumerateVideoModes(ByVal device As Accord.Video.DirectShow.VideoCaptureDevice)
        Me.Cursor = Cursors.WaitCursor
        CB_cameras.Items.Clear()
        Try
            videoCapabilities = videoDevice.VideoCapabilities
            For Each capabilty As VideoCapabilities In videoCapabilities
                ' Several capabilities can share a frame size at different frame rates, so each
                ' size is listed once.
                If (Not CB_cameras.Items.Contains(capabilty.FrameSize)) Then
                    CB_cameras.Items.Add(capabilty.FrameSize)
                End If
            Next

            ' In case no capabilities could be enumerated, provide the user with a hint.
            If videoCapabilities.Length = 0 Then
                CB_cameras.Items.Add("Not supported")
            End If
            ' Select the first video mode
            CB_cameras.SelectedIndex = 0
        Finally
            ' The Finally restores the cursor even when reading the capabilities throws.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ' Selecting a video capture device from a list
    Private Sub CB_cameras_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_cameras.SelectedIndexChanged
        ' Creating the video capture device
        If (videoDevices.Count = 0) Then Exit Sub
        ' The combo index is used directly as the index into videoDevices, which holds because the
        ' items were added in enumeration order.
        videoDevice = New Accord.Video.DirectShow.VideoCaptureDevice(videoDevices(CB_cameras.SelectedIndex).MonikerString)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        CameraStart()
    End Sub


    ' Closing the video capture device
    Private Sub btn_stop_cam_Click(sender As Object, e As EventArgs) Handles btn_stop_cam.Click
        CameraStop()
    End Sub

    Private Sub CameraStart()
        If (videoDevice IsNot Nothing) Then

            ' This only requests 696 x 520; the device picks its mode when the player starts.
            videoDevice.DesiredFrameSize = New Size(New Point(696, 520))
            ' Creating the video source device. 
            VideoSourcePlayer1.VideoSource = videoDevice
            ' Starting the video source
            VideoSourcePlayer1.Start()
            ' Restarting the counter makes chart x values and logged frame numbers begin again
            ' from zero for each capture session.
            i_compteur = 0
        End If
    End Sub

    Private Sub CameraStop()
        If (VideoSourcePlayer1.VideoSource IsNot Nothing) Then
            ' Stopping the video source
            VideoSourcePlayer1.SignalToStop()
            ' Waiting for the video source to stop
            VideoSourcePlayer1.WaitForStop()
            ' WaitForStop blocks until the capture thread ends, so no NewFrame can arrive after
            ' the source is detached.
            VideoSourcePlayer1.VideoSource = Nothing


        End If
    End Sub
    Private Sub VideoSourcePlayer1_NewFrame(sender As Object, ByRef image As Bitmap) Handles VideoSourcePlayer1.NewFrame
        ' The previous Graphics belongs to an earlier frame bitmap and is disposed before a new
        ' one is bound to the current frame.
        If myGraphics IsNot Nothing Then myGraphics.Dispose()
        myGraphics = Graphics.FromImage(image)
        i_compteur += 1
        If StartAcqui.Text = "Stop" Then


            Try

                ' A fresh Detect_Object handles each frame while recording. Any exception it
                ' raises is discarded so the capture thread keeps running.
                Call New Detect_Object().objetdetection(image)
            Catch ex As Exception


            End Try

        End If


    End Sub

    Public Sub MySub()

        Chart1.Series(0).Points.AddXY(i_compteur, dist)

        ' Elapsed time since recording started, rounded to whole milliseconds. For example, 125300
        ' ms gives minutes = Int(2.088) = 2 and secondes = 125 - 120 = 5, shown as "2 min 5 sec ".
        temps = (Date.Now - temps_ini).TotalMilliseconds
        minutes = Int(temps / 60 / 1000)
        secondes = CInt(Int(temps / 1000) - minutes * 60)
        lbltemps.Text = minutes.ToString + " min " + secondes.ToString + " sec "


        ' Writes a tab-separated line of milliseconds, frame count, dist, frame count, dist to the
        ' file opened by StartAcqui_Click, so it needs recording to be running.
        PrintLine(Num_Fichier, temps.ToString + vbTab + i_compteur.ToString + vbTab + dist.ToString + vbTab + i_compteur.ToString + vbTab + dist.ToString)


    End Sub
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)

        ' Stores the cursor's offset from the form's corner in screen coordinates. Clicking at
        ' (150,120) on a form at (100,100) stores (50,20), and a later move to (300,200) places
        ' the form at (250,180).
        leX = Control.MousePosition.X - Me.Location.X
        leY = Control.MousePosition.Y - Me.Location.Y

    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If (e.Button = MouseButtons.Left) Then
            newpoint = Control.MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If

    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        lo_ODF_Sections = Nothing
        CameraStop()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Pendule_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closes the log file if the form is shut while recording, and resets the caption.
        If StartAcqui.Text = "Stop" Then StartAcqui.Text = "Start" : FileClose(Num_Fichier)
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub StartAcqui_Click(sender As Object, e As EventArgs) Handles StartAcqui.Click
        If StartAcqui.Text = "Start" Then
            StartAcqui.Text = "Stop"
            'on crée un fichier pour enregistrer les données   
            Num_Fichier = FreeFile()
            Nom_Fichier = "penduluum_0.txt"
            Dim k As Long = 0
            ' Picks the first unused name; if penduluum_0.txt and penduluum_1.txt exist, k stops
            ' at 2.
            While Dir$(Nom_Fichier) <> ""
                k += 1
                Nom_Fichier = "penduluum_" & k & ".txt"
            End While
            ' Output mode creates or truncates the file. It stays open until the second click on
            ' StartAcqui, or the closing of the form, closes it.
            FileOpen(Num_Fichier, Nom_Fichier, OpenMode.Output)
            Label6.Text = "Data saved to file : " + Nom_Fichier
            Label6.Visible = True
            ' Reference time for the elapsed minutes and seconds MySub computes.
            temps_ini = Date.Now

        Else
            ' Flipping the caption back first makes NewFrame stop sending frames to Detect_Object.
            StartAcqui.Text = "Start"
            ' Stopper l'enrgistrement

            'on ferme le fichier
            FileClose(Num_Fichier)

        End If

    End Sub
    ''' <summary>
    ''' leX and leY hold the drag offset, and leresize records whether the last maximise click
    ''' filled the screen.
    ''' </summary>
    Dim leX, leY As Integer
    Dim newpoint As New Point
    Dim newsize As New Size
    Dim leW, leH As Integer
    Dim leresize As Boolean = False

    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)

        Dim largeur, hauteur As Integer
        ' The first click fills the primary screen's working area from (0,0). The next click
        ' restores only when the height is within 80 pixels of the current screen's full height.
        ' For example, 1040 against 1080 shrinks to 940 and moves the form 40 pixels right and
        ' down.
        If leresize = False Then
            largeur = Screen.PrimaryScreen.WorkingArea.Width
            hauteur = Screen.PrimaryScreen.WorkingArea.Height

            Me.Location = New Point(0, 0)

            Me.Height = hauteur
            Me.Width = largeur
            leresize = True
        Else
            hauteur = Screen.FromControl(Me).Bounds.Size.Height
            largeur = Screen.FromControl(Me).Bounds.Size.Width
            If Math.Abs(Me.Height - hauteur) < 80 Then


                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)

            End If
            leresize = False
        End If

    End Sub

    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If (e.Button = MouseButtons.Left) Then
            newpoint = Control.MousePosition
            ' The size is the cursor position minus the form origin, so the bottom-right corner
            ' follows the cursor while the left button is held.
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub

    Private Sub btn_resize_MouseUp(sender As Object, e As MouseEventArgs)
        If (e.Button = MouseButtons.Left) Then

            newpoint = Control.MousePosition

            ' Applies the final size once more at release, using the same rule as the move
            ' handler.
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub



End Class
