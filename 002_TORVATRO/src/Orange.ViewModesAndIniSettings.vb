' Wires the Orange form's display controls. Colorbar and min/max changes redraw the image in
' Data_Image_1D, zoom buttons scale the video player inside Panel_Video, and two mode buttons swap
' between an areas panel and an operations panel placed at the same spot. The form can also be
' moved by dragging, both panels are sized from the form size minus fixed margins, and the camera
' is stopped on close or on entering mapping mode. lecture_ini loads device channels, voltage
' ranges, sampling values and a magnification table from a line-based settings file, falling back
' to built-in defaults. Ecriture_ini writes the same fields in the same order, so the reader can
' parse what the writer produced.
Imports Accord.Video.DirectShow
Imports Accord.Imaging.Filters
Imports System.Speech.Synthesis
Imports Accord.Controls ' To use the WinForms' VideoSourcePlayer
Imports Accord.Video
Imports Accord.Math
Imports Accord.Imaging

Partial Public Class Orange
    Inherits Form


    Private Sub btn_colorbar_X2D_Layer1_Click(sender As Object, e As EventArgs) Handles btn_colorbar_X2D_Layer1.Click
        ' The current colorbar is handed to the dialog through the shared field
        ' lacolorbaractuelle. Because ShowDialog is modal, lacolorbar is read back only after the
        ' dialog has closed.
        lacolorbaractuelle = colorbar_Orange_Image
        Colorbars.ShowDialog()
        colorbar_Orange_Image = lacolorbar
        btn_colorbar_X2D_Layer1.BackgroundImage = colorbar_Orange_Image.Image_Colorbar_H
        ' Redraw only once image data exists. The second size argument is the X point count times
        ' Ratio_XY, e.g. 200 X points with Ratio_XY 0.75 gives 150.
        If Data_Image_1D IsNot Nothing Then
            Redraw_Image(PictureBox_Image, NUD_TKD_pointX.Value, System.Convert.ToSingle(NUD_TKD_pointX.Value) * Ratio_XY, NUD_Image_Min.Value, NUD_Image_Max.Value)
        End If
    End Sub

    ''' <summary>
    ''' Either display bound changing triggers the same guarded redraw with the current min/max
    ''' pair.
    ''' </summary>
    Private Sub NUD_Image_Min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Image_Min.ValueChanged
        If Data_Image_1D IsNot Nothing Then
            Redraw_Image(PictureBox_Image, NUD_TKD_pointX.Value, System.Convert.ToSingle(NUD_TKD_pointX.Value) * Ratio_XY, NUD_Image_Min.Value, NUD_Image_Max.Value)
        End If
    End Sub

    Private Sub NUD_Image_Max_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Image_Max.ValueChanged
        If Data_Image_1D IsNot Nothing Then
            Redraw_Image(PictureBox_Image, NUD_TKD_pointX.Value, System.Convert.ToSingle(NUD_TKD_pointX.Value) * Ratio_XY, NUD_Image_Min.Value, NUD_Image_Max.Value)
        End If
    End Sub

    ''' <summary>
    ''' Sets the display bounds to the data's actual extremes. Each assignment that changes a value
    ''' raises ValueChanged, so the handlers above redraw the image. The controls' Minimum/Maximum
    ''' must span the data range, otherwise the NumericUpDown assignment throws.
    ''' </summary>
    Private Sub Btn_Reset_min_max_Click(sender As Object, e As EventArgs) Handles Btn_Reset_min_max.Click
        If Data_Image_1D IsNot Nothing Then
            NUD_Image_Min.Value = Data_Image_1D.AsParallel.Min
            NUD_Image_Max.Value = Data_Image_1D.AsParallel.Max
        End If
    End Sub

    Private Sub Btn_Correction_Kikuchi_Click(sender As Object, e As EventArgs) Handles Btn_Correction_Kikuchi.Click
        Correction_Kikuchi()
    End Sub

#Region "Video Zoom"
    Private Sub Video_Zoom_In_Click(sender As Object, e As EventArgs) Handles Video_Zoom_In.Click
        ' Each click grows the player by 25% while either side is below 10000 px, e.g. 800×600
        ' becomes 1000×750. Any exception from the new size is swallowed, so the click then has no
        ' effect.
        If VideoSourcePlayer1.Visible AndAlso (VideoSourcePlayer1.Width < 10000 Or VideoSourcePlayer1.Height < 10000) Then
            Try
                VideoSourcePlayer1.Size = New Point(VideoSourcePlayer1.Width * 1.25, VideoSourcePlayer1.Height * 1.25)
            Catch ex As Exception
                ' nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Scaling by 0.8 undoes one zoom-in step (1000×750 back to 800×600). Shrinking stops once both
    ''' sides fit within Panel_Video.
    ''' </summary>
    Private Sub Video_Zoom_Out_Click(sender As Object, e As EventArgs) Handles Video_Zoom_Out.Click
        If VideoSourcePlayer1.Visible AndAlso (VideoSourcePlayer1.Width > Panel_Video.Width Or VideoSourcePlayer1.Height > Panel_Video.Height) Then
            VideoSourcePlayer1.Size = New Point(VideoSourcePlayer1.Width * 0.8, VideoSourcePlayer1.Height * 0.8)
        End If
    End Sub

    ''' <summary>
    ''' rx and ry measure how far the player exceeds the panel on each axis, and the larger one
    ''' picks which panel side to match while keeping the aspect ratio. Example: player 1600×900 in
    ''' an 800×600 panel gives rx 2, ry 1.5 and ratio 1.78, so the player becomes 800×450.
    ''' </summary>
    Private Sub Video_Resize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Video_Resize.Click
        If VideoSourcePlayer1.Visible Then
            Dim rx As Single = VideoSourcePlayer1.Width / Panel_Video.Width
            Dim ry As Single = VideoSourcePlayer1.Height / Panel_Video.Height
            Dim ratio As Single = VideoSourcePlayer1.Width / VideoSourcePlayer1.Height
            If rx > ry Then
                VideoSourcePlayer1.Size = New Point(Panel_Video.Width, Panel_Video.Width / ratio)
            Else
                VideoSourcePlayer1.Size = New Point(Panel_Video.Height * ratio, Panel_Video.Height)
            End If
        End If
    End Sub
#End Region

#Region "Draggable windows"

    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Stores the cursor's offset from the form's top-left corner so that MouseMove can keep
        ' that offset and the form does not jump under the cursor.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Only moves while the left button is held. Example: mouse-down at screen (500,300) with
        ' the form at (400,250) stores 100,50; moving the cursor to (600,320) puts the form at
        ' (500,270).
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub
#End Region

    Private Sub Orange_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        CameraStop()
    End Sub

    Private Sub NUD_PWM_Gain_ValueChanged(sender As Object, e As EventArgs) Handles NUD_PWM_Gain.ValueChanged
        ' The ActiveControl test means Start_PWM runs only when the user is editing this control.
        ' Value changes made in code while focus is elsewhere do not restart it.
        If Me.ActiveControl Is NUD_PWM_Gain Then
            Start_PWM()
        End If
    End Sub

    Private Sub NUD_PWM_Offset_ValueChanged(sender As Object, e As EventArgs) Handles NUD_PWM_Offset.ValueChanged
        If Me.ActiveControl Is NUD_PWM_Offset Then
            Start_PWM()
        End If
    End Sub

    Private Sub btn_Mapping_Mode_Click(sender As Object, e As EventArgs) Handles btn_Mapping_Mode.Click
        active_mapping_view()
    End Sub

    Private Sub btn_Mode_Imaging_Click(sender As Object, e As EventArgs) Handles btn_Mode_Imaging.Click
        active_imaging_view()
    End Sub

    ''' <summary>
    ''' Mapping mode shows the areas panel at (8,75) and hides the operations panel. GreenYellow
    ''' marks the active mode button and DodgerBlue the inactive one. The camera is stopped here,
    ''' and switching back to imaging does not restart it.
    ''' </summary>
    Private Sub active_mapping_view()
        Panel_areas.Visible = True
        Panel_areas.Location = New System.Drawing.Size(8, 75)
        Panel_operations.Visible = False
        btn_Mapping_Mode.ForeColor = Color.GreenYellow
        btn_Mapping_Mode.FlatAppearance.BorderColor = Color.GreenYellow
        btn_Mode_Imaging.ForeColor = Color.DodgerBlue
        btn_Mode_Imaging.FlatAppearance.BorderColor = Color.DodgerBlue
        resize_panels()
        CameraStop()
    End Sub

    Private Sub active_imaging_view()
        Panel_operations.Visible = True
        Panel_operations.Location = New System.Drawing.Size(8, 75)
        Panel_areas.Visible = False
        btn_Mode_Imaging.ForeColor = Color.GreenYellow
        btn_Mode_Imaging.FlatAppearance.BorderColor = Color.GreenYellow
        btn_Mapping_Mode.ForeColor = Color.DodgerBlue
        btn_Mapping_Mode.FlatAppearance.BorderColor = Color.DodgerBlue
        resize_panels()
    End Sub

    ''' <summary>
    ''' Both panels get the same size from the form size minus dec_panel_largeur and
    ''' dec_panel_hauteur, so the hidden one is already sized when the modes are swapped.
    ''' </summary>
    Private Sub resize_panels()
        Panel_operations.Size = New System.Drawing.Size(Me.Width - dec_panel_largeur, Me.Height - dec_panel_hauteur)
        Panel_areas.Size = New System.Drawing.Size(Me.Width - dec_panel_largeur, Me.Height - dec_panel_hauteur)
    End Sub

    Private Sub Label_areas_Click(sender As Object, e As EventArgs) Handles Label_areas.Click

    End Sub

    Private Sub Label_operations_Click(sender As Object, e As EventArgs) Handles Label_operations.Click

    End Sub

    Private Sub Orange_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        resize_panels()
    End Sub

    ''' <summary>
    ''' ResizeEnd does not fire when the window is maximized, so this handler covers the Maximized
    ''' case.
    ''' </summary>
    Private Sub Orange_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Maximized Then
            resize_panels()
        End If
    End Sub


    ''' <summary>
    ''' Collapses both panels to their reduite heights, fixes the form height at 715 and stops the
    ''' camera.
    ''' </summary>
    Private Sub Label_subset_Click(sender As Object, e As EventArgs)
        Panel_areas.Height = Panel_areas_Taille.reduite
        Panel_operations.Height = Panel_operations_Taille.reduite
        Me.Height = 715
        CameraStop()
    End Sub

#Region "Camera SEM  - Misc"
    ''' <summary>
    ''' Reads the settings file from the current directory one line per value, in a fixed order that
    ''' mirrors Ecriture_ini. Any missing file, unknown device prefix or exception jumps to
    ''' Initialisation_par_default. That block overwrites every field it sets, including ones
    ''' already read before the failure.
    ''' </summary>
    Sub lecture_ini()
        ' Si on lance le programme depuis un autre ordinateur que celui du développeux et que le fichier d'initialisation n'existe pas => erreurs et arrêt du programme.
        ' Il faut donc mettre des valeurs d'initialisation par défaut si le fichier *.ini n'existe pas.
        Dim text_ini As String
        Dim sr As System.IO.StreamReader  'lecture
        Dim fichier_texte As String = "INI_FILE_TORVATRO_Orange.ini"
        Dim tableau_texte() As String
        Dim texte_Device_Type As String
        Dim rep As DialogResult
        If IO.File.Exists(fichier_texte) Then
            Try
                sr = New System.IO.StreamReader(fichier_texte)
                text_ini = sr.ReadLine
                texte_Device_Type = Mid(text_ini, 1, 8)
                ' Only the first 8 characters are compared, but a recognized line is kept whole as
                ' currentDeviceName, e.g. a line "USB-6211 board" matches and is stored unchanged.
                Select Case texte_Device_Type
                    Case "USB-9211"
                        currentDeviceName = text_ini
                    Case "USB-6008"
                        currentDeviceName = text_ini
                    Case "USB-6211"
                        currentDeviceName = text_ini
                    Case "USB-6212"
                        currentDeviceName = text_ini
                    Case "USB-9219"
                        currentDeviceName = text_ini
                    Case Else
                        ' Whichever button closes this message, execution continues to the
                        ' defaults.
                        rep = New MessageBox("Error when reading the '*.ini' file : unknown Device Type." + vbCrLf + "The default values will be used.", False, False, "info").ShowDialog
                        Select Case rep
                            Case DialogResult.Yes
                            Case DialogResult.No

                        End Select
                        ' The reader is closed here because the GoTo leaves the Try before the
                        ' normal Close further down.
                        sr.Close()
                        sr.Dispose()
                        GoTo Initialisation_par_default
                End Select
                ' La carte est reconnue, on continue.
                text_ini = sr.ReadLine
                ' The remaining lines must follow in exactly the order Ecriture_ini writes them. A
                ' non-numeric value makes CDbl or CInt throw, which leads to the Catch and the
                ' defaults.
                Device_ID = text_ini
                text_ini = sr.ReadLine
                Canaux_Physiques_input = text_ini
                text_ini = sr.ReadLine
                Canaux_Physiques_Out_X = text_ini
                text_ini = sr.ReadLine
                Canaux_Physiques_Out_Y = text_ini
                text_ini = sr.ReadLine
                Canaux_Physiques_Digital_Out_E = text_ini
                text_ini = sr.ReadLine
                Ni_Daq_Ai_Voltage_Min = CDbl(text_ini)
                text_ini = sr.ReadLine
                Ni_Daq_Ai_Voltage_Max = CDbl(text_ini)
                text_ini = sr.ReadLine
                Ni_Daq_Ao_Voltage_Min = CDbl(text_ini)
                text_ini = sr.ReadLine
                Ni_Daq_Ao_Voltage_Max = CDbl(text_ini)
                text_ini = sr.ReadLine
                samplesPerChan = CInt(text_ini)
                text_ini = sr.ReadLine
                sampleRate = CDbl(text_ini)
                text_ini = sr.ReadLine
                Delta_temps = CDbl(text_ini)
                text_ini = sr.ReadLine
                Facteur_Cor_X = CDbl(text_ini)
                text_ini = sr.ReadLine
                Facteur_Cor_Y = CDbl(text_ini)
                text_ini = sr.ReadLine
                ' The count line decides how many table rows follow. A count of zero or less
                ' leaves the three SEM arrays as they were.
                Nb_Magnification = CInt(text_ini)
                If Nb_Magnification >= 1 Then
                    ReDim SEM_Magnification(Nb_Magnification - 1)
                    ReDim SEM_Field_of_view_H(Nb_Magnification - 1)
                    ReDim SEM_Field_of_view_V(Nb_Magnification - 1)
                    For ind = 0 To Nb_Magnification - 1
                        text_ini = sr.ReadLine
                        ' Many separators are accepted and empty pieces are dropped, so
                        ' "1000;128;96", "1000 128 96" and "1000: 128/96" each yield three fields.
                        ' Because a comma is a separator, it cannot act as a decimal mark inside a
                        ' value. A row with fewer than three fields throws and leads to the
                        ' defaults.
                        tableau_texte = text_ini.Split({";"c, ControlChars.Tab, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
                        SEM_Magnification(ind) = CSng(tableau_texte(0))
                        SEM_Field_of_view_H(ind) = CSng(tableau_texte(1))
                        SEM_Field_of_view_V(ind) = CSng(tableau_texte(2))
                    Next
                End If
                sr.Close()
                sr.Dispose()
            Catch
                rep = New MessageBox("An error occured when reading the '*.ini' file." + vbCrLf + "The default values will be used.", False, False, "info").ShowDialog
                Select Case rep
                    Case DialogResult.Yes
                    Case DialogResult.No
                End Select
                If sr IsNot Nothing Then
                    sr.Close()
                    sr.Dispose()
                End If
                GoTo Initialisation_par_default
            End Try
        Else
            ' le fichier d'initialisation n'existe pas. On utilise des valeurs par défaut.
            rep = New MessageBox("The '*.ini' file dot not exists." + vbCrLf + "The default values will be used.", False, False, "info").ShowDialog
            Select Case rep
                Case DialogResult.Yes
                Case DialogResult.No
                Case DialogResult.Cancel
            End Select
            GoTo Initialisation_par_default
        End If
        ' Jauge_def is set True only after a complete read naming USB-9219. On this path it is
        ' otherwise left unchanged; only the default block resets it to False.
        If Mid(currentDeviceName, 1, 8) = "USB-9219" Then
            Jauge_def = True
        End If
        Exit Sub

' Reached only by the three GoTo jumps above. Setting currentDeviceName to "" means a file later
' written by Ecriture_ini starts with an empty line, which fails the prefix check on the next read
' and falls back here again.
Initialisation_par_default:

        currentDeviceName = ""
        Device_ID = "Dev1"
        Canaux_Physiques_input = "Dev1/ai0"
        Canaux_Physiques_Out_X = "Dev1/ao0"
        Canaux_Physiques_Out_Y = "Dev1/ao1"
        Canaux_Physiques_Digital_Out_E = "Dev1/port0/line0:7"
        Jauge_def = False
        sampleRate = 1000
        Ni_Daq_Ai_Voltage_Min = -5
        Ni_Daq_Ai_Voltage_Max = 5
        samplesPerChan = 2
        Delta_temps = 0.5
        Facteur_Cor_X = 1
        Facteur_Cor_Y = 1
        ide_Spce = 0
        ' Selects the first Spce_text entry through index ide_Spce = 0.
        Spce = Spce_text(0, ide_Spce)
        Tension_init_force = -5
        Tension_init_deplacement = -5

        ' Built-in magnification table. SEM_Field_of_view_H and SEM_Field_of_view_V hold the
        ' matching values at the same index.
        SEM_Magnification = {30, 33, 35, 37, 40, 43, 45, 50, 55, 60, 65, 70, 75, 80, 85, 90, 95, 100, 110, 120, 130, 140, 150, 160, 170, 180, 190, 200, 220, 230, 250, 270, 300, 330, 350, 370, 400, 430, 450, 500, 550, 600, 650, 700, 750, 800, 850, 900, 950, 1000, 1100, 1200, 1300, 1400, 1500, 1600, 1700, 1800, 1900, 2000, 2200, 2300, 2500, 2700, 3000, 3300, 3500, 3700, 4000, 4300, 4500, 5000, 5500, 6000, 6500, 7000, 7500, 8000, 8500, 9000, 9500, 10000, 11000, 12000, 13000, 14000, 15000, 16000, 17000, 18000, 19000, 20000, 22000, 23000, 25000, 27000, 30000, 33000, 35000, 37000, 40000, 43000, 45000, 50000, 55000, 60000, 65000, 70000, 75000, 80000, 85000, 90000, 95000, 100000, 110000, 120000, 130000, 140000, 150000, 160000, 170000, 180000, 190000, 200000, 220000, 230000, 250000, 270000, 300000, 330000, 350000, 370000, 400000, 430000, 450000, 500000, 550000, 600000, 650000, 700000, 750000, 800000, 850000, 900000, 950000, 1000000}
        SEM_Field_of_view_H = {4266.667, 3878.788, 3657.143, 3459.459, 3200.000, 2976.744, 2844.444, 2560.000, 2327.273, 2133.333, 1969.231, 1828.571, 1706.667, 1600.000, 1505.882, 1422.222, 1347.368, 1280.000, 1163.636, 1066.667, 984.615, 914.286, 853.333, 800.000, 752.941, 711.111, 673.684, 640.000, 581.818, 556.522, 512.000, 474.074, 426.667, 387.879, 365.714, 345.946, 320.000, 297.674, 284.444, 256.000, 232.727, 213.333, 196.923, 182.857, 170.667, 160.000, 150.588, 142.222, 134.737, 128.000, 116.364, 106.667, 98.462, 91.429, 85.333, 80.000, 75.294, 71.111, 67.368, 64.000, 58.182, 55.652, 51.200, 47.407, 42.667, 38.788, 36.571, 34.595, 32.000, 29.767, 28.444, 25.600, 23.273, 21.333, 19.692, 18.286, 17.067, 16.000, 15.059, 14.222, 13.474, 12.800, 11.636, 10.667, 9.846, 9.143, 8.533, 8.000, 7.529, 7.111, 6.737, 6.400, 5.818, 5.565, 5.120, 4.741, 4.266667, 3.878788, 3.657143, 3.459459, 3.200000, 2.976744, 2.844444, 2.560000, 2.327273, 2.133333, 1.969231, 1.828571, 1.706667, 1.600000, 1.505882, 1.422222, 1.347368, 1.280000, 1.163636, 1.066667, 0.984615, 0.914286, 0.853333, 0.800000, 0.752941, 0.711111, 0.673684, 0.640000, 0.581818, 0.556522, 0.512000, 0.474074, 0.426667, 0.387879, 0.365714, 0.345946, 0.320000, 0.297674, 0.284444, 0.256000, 0.232727, 0.213333, 0.196923, 0.182857, 0.170667, 0.160000, 0.150588, 0.142222, 0.134737, 0.128}
        SEM_Field_of_view_V = {3200.000, 2909.091, 2742.857, 2594.595, 2400.000, 2232.558, 2133.333, 1920.000, 1745.455, 1600.000, 1476.923, 1371.429, 1280.000, 1200.000, 1129.412, 1066.667, 1010.526, 960.000, 872.727, 800.000, 738.462, 685.714, 640.000, 600.000, 564.706, 533.333, 505.263, 480.000, 436.364, 417.391, 384.000, 355.556, 320.000, 290.909, 274.286, 259.459, 240.000, 223.256, 213.333, 192.000, 174.545, 160.000, 147.692, 137.143, 128.000, 120.000, 112.941, 106.667, 101.053, 96.000, 87.273, 80.000, 73.846, 68.571, 64.000, 60.000, 56.471, 53.333, 50.526, 48.000, 43.636, 41.739, 38.400, 35.556, 32.000, 29.091, 27.429, 25.946, 24.000, 22.326, 21.333, 19.200, 17.455, 16.000, 14.769, 13.714, 12.800, 12.000, 11.294, 10.667, 10.105, 9.600, 8.727, 8.000, 7.385, 6.857, 6.400, 6.000, 5.647, 5.333, 5.053, 4.800, 4.364, 4.174, 3.840, 3.556, 3.200000, 2.909091, 2.742857, 2.594595, 2.400000, 2.232558, 2.133333, 1.920000, 1.745455, 1.600000, 1.476923, 1.371429, 1.280000, 1.200000, 1.129412, 1.066667, 1.010526, 0.960000, 0.872727, 0.800000, 0.738462, 0.685714, 0.640000, 0.600000, 0.564706, 0.533333, 0.505263, 0.480000, 0.436364, 0.417391, 0.384000, 0.355556, 0.320000, 0.290909, 0.274286, 0.259459, 0.240000, 0.223256, 0.213333, 0.192000, 0.174545, 0.160000, 0.147692, 0.137143, 0.128000, 0.120000, 0.112941, 0.106667, 0.101053, 0.096}
    End Sub

    ''' <summary>
    ''' Opening a StreamWriter on the path truncates an existing file, so every call rewrites the
    ''' whole file. Numbers are written with ToString and read back with CDbl/CInt/CSng, all using
    ''' the current culture.
    ''' </summary>
    Sub Ecriture_ini()
        Dim nomfichier_ini As String = "INI_FILE_TORVATRO_Orange.ini"
        Dim fichier_ini As IO.StreamWriter
        Dim file_ini As Boolean = IO.File.Exists(nomfichier_ini)
        fichier_ini = New IO.StreamWriter(nomfichier_ini)
        fichier_ini.WriteLine(currentDeviceName)
        fichier_ini.WriteLine(Device_ID)
        fichier_ini.WriteLine(Canaux_Physiques_input)
        fichier_ini.WriteLine(Canaux_Physiques_Out_X)
        fichier_ini.WriteLine(Canaux_Physiques_Out_Y)
        fichier_ini.WriteLine(Canaux_Physiques_Digital_Out_E)
        fichier_ini.WriteLine(Ni_Daq_Ai_Voltage_Min.ToString)
        fichier_ini.WriteLine(Ni_Daq_Ai_Voltage_Max.ToString)
        fichier_ini.WriteLine(Ni_Daq_Ao_Voltage_Min.ToString)
        fichier_ini.WriteLine(Ni_Daq_Ao_Voltage_Max.ToString)
        fichier_ini.WriteLine(samplesPerChan.ToString)
        fichier_ini.WriteLine(sampleRate.ToString)
        fichier_ini.WriteLine(Delta_temps.ToString)
        fichier_ini.WriteLine(Facteur_Cor_X.ToString)
        fichier_ini.WriteLine(Facteur_Cor_Y.ToString)
        ' The count is written before the rows, as lecture_ini needs it to size its arrays before
        ' reading them.
        fichier_ini.WriteLine(SEM_Magnification.Length.ToString)
        If SEM_Magnification.Length >= 1 Then
            For ind = 0 To SEM_Magnification.Length - 1
                ' Rows are joined with ";", which lecture_ini splits on. SEM_Field_of_view_H and
                ' SEM_Field_of_view_V are indexed by SEM_Magnification's length, so each must have
                ' at least that many entries.
                fichier_ini.WriteLine(SEM_Magnification(ind).ToString + ";" + SEM_Field_of_view_H(ind).ToString + ";" + SEM_Field_of_view_V(ind).ToString)
            Next
        End If
        fichier_ini.Close()
        fichier_ini.Dispose()

    End Sub

#End Region
    Sub vazy_parle(ByVal letext As String)

    End Sub

End Class
