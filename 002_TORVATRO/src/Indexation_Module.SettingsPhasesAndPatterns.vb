' Sets up scan parameters, crystal phases and Kikuchi pattern data for indexing, and draws
' diagnostic images. set_param_torvatro fills the shared param_scan record from the loaded lo_EBSD
' dimensions and fixed defaults. The pattern readers and Pre_Radon depend on that record and on
' Largeur and Hauteur, so those values must be set before patterns are read or Hough tables are
' built. read_Phases fills les_phases_lues from a text file and looks up each phase's space group
' in les_spaces_groupes. Pre_Radon builds pixel-to-line lookup tables in memory and also saves
' them to radon.bin.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TextBox

Partial Public Module Indexation_Module

    ''' <summary>
    ''' Fills param_scan with fixed defaults for data that has no acquisition metadata. Only the
    ''' pattern size, specimen name and scan grid come from loaded state (lo_EBSD and FileSansExt).
    ''' </summary>
    Public Sub set_param_torvatro()
        param_scan.NORDIF_Software_version = "TORVATRO-Software"
        param_scan.Microscope_Manufacturer = "Unknown"
        param_scan.Microscope_Model = "Unknown"
        param_scan.Microscope_Magnification = 0.0
        param_scan.Microscope_Scan_direction = "Unknown"
        param_scan.Microscope_Accelerating_voltage = 0.0
        param_scan.Microscope_Working_distance = 0.0
        param_scan.Microscope_Tilt_angle = 0.0
        ' Uses the relativistic electron wavelength formula with the voltage in kV, scaled by 10.
        ' The result depends on the voltage assigned a few lines above, so it must be recalculated
        ' whenever Microscope_Accelerating_voltage changes.
        param_scan.Acquisition_settings_Lambda = 12.26 / Math.Sqrt(1000 * param_scan.Microscope_Accelerating_voltage * (1.0 + 0.000979 * param_scan.Microscope_Accelerating_voltage)) * 10
        param_scan.Signal_voltages_Minimum = 0.0
        param_scan.Signal_voltages_Maximum = 0.0
        param_scan.Deflection_voltages_Minimum = 0.0
        param_scan.Deflection_voltages_Maximum = 0.0
        param_scan.Electron_image_Frame_rate = 0.0
        param_scan.Electron_image_Resolution_X = 0.0
        param_scan.Electron_image_Resolution_Y = 0.0
        param_scan.Electron_image_Rotation = 0.0
        param_scan.Electron_image_Flip_x_axis = False
        param_scan.Electron_image_Flip_y_axis = False
        param_scan.Electron_image_Calibration_factor = 0.0
        param_scan.Electron_image_Tilt_axis = "X"
        param_scan.Aspect_ratio_X = 0.0
        param_scan.Aspect_ratio_Y = 0.0
        param_scan.EBSD_detector_Model = "Unknown"
        param_scan.EBSD_detector_Port_position = 0.0
        param_scan.EBSD_detector_Jumbo_frames = False
        param_scan.EBSD_detector_Width_mm = 25.0
        param_scan.Detector_angles_Euler_1 = 0.0
        param_scan.Detector_angles_Euler_2 = 0.0
        param_scan.Detector_angles_Euler_3 = 0.0
        param_scan.Detector_angles_Azimuthal = 0.0
        param_scan.Detector_angles_Elevation = 0.0
        param_scan.Acquisition_settings_Frame_rate = 0.0
        ' Acquisition and calibration resolutions both take the Kikuchi pattern size.
        ' Acquisition_settings_Nbpix is derived from them at the end, and the pattern readers use
        ' it as the per-pattern byte count.
        param_scan.Acquisition_settings_Resolution_X = lo_EBSD.KIKU_largeur
        param_scan.Acquisition_settings_Resolution_Y = lo_EBSD.KIKU_hauteur
        param_scan.Acquisition_settings_Exposure_time = 0.0
        param_scan.Acquisition_settings_Gain = 0.0
        param_scan.Acquisition_settings_DD = 16.5
        param_scan.Calibration_settings_Frame_rate = 0.0
        param_scan.Calibration_settings_Resolution_X = lo_EBSD.KIKU_largeur
        param_scan.Calibration_settings_Resolution_Y = lo_EBSD.KIKU_hauteur
        param_scan.Calibration_settings_Exposure_time = 0.0
        param_scan.Calibration_settings_Gain = 0.0
        param_scan.Specimen_Name = FileSansExt
        param_scan.Specimen_Mounting = "Unknown"
        param_scan.area_top = 0.0
        param_scan.area_left = 0.0
        param_scan.area_width = lo_EBSD.NbpixX
        param_scan.area_height = lo_EBSD.NbpixY
        param_scan.area_step_size = lo_EBSD.stepX
        param_scan.area_NbpixY = lo_EBSD.NbpixY
        param_scan.area_NbpixX = lo_EBSD.NbpixX
        param_scan.area_scantime = 0

        ' Prepares 41 zeroed position slots (indices 0 to 40).
        ReDim param_scan.Acquisition_patterns_position_X(0 To 40)
        ReDim param_scan.Acquisition_patterns_position_Y(0 To 40)
        Dim j As Integer
        For j = 0 To 40
            Try
                param_scan.Acquisition_patterns_position_X(j) = 0
                param_scan.Acquisition_patterns_position_Y(j) = 0
            Catch ex As Exception
                ' If storing a zero fails at slot j, both arrays are cut back to the j slots
                ' already filled and the loop stops.
                ReDim Preserve param_scan.Acquisition_patterns_position_X(0 To j - 1)
                ReDim Preserve param_scan.Acquisition_patterns_position_Y(0 To j - 1)
                Exit For
            End Try
        Next j

        ReDim param_scan.Calibration_patterns_position_X(0 To 40)
        ReDim param_scan.Calibration_patterns_position_Y(0 To 40)
        ReDim param_scan.Calibration_patterns_File_Name(0 To 40)
        Dim i As Integer
        For i = 0 To 40
            Try
                param_scan.Calibration_patterns_position_X(i) = 0
                param_scan.Calibration_patterns_position_Y(i) = 0
            Catch ex As Exception
                ReDim Preserve param_scan.Calibration_patterns_position_X(0 To i - 1)
                ReDim Preserve param_scan.Calibration_patterns_position_Y(0 To i - 1)
                ReDim Preserve param_scan.Calibration_patterns_File_Name(0 To i - 1)
                Exit For
            End Try
        Next i

        ' Default pattern centre and DD (set above), used until a calibration supplies real
        ' values.
        param_scan.Acquisition_settings_PC_X = 12.0
        param_scan.Acquisition_settings_PC_Y = 42.0
        ' The scan point count and the pixels per pattern are both derived from the values set
        ' above. For example, an 80 x 60 pattern gives 4800.
        param_scan.area_Nbpix = param_scan.area_NbpixX * param_scan.area_NbpixY
        param_scan.Acquisition_settings_Nbpix = param_scan.Acquisition_settings_Resolution_X * param_scan.Acquisition_settings_Resolution_Y

    End Sub

    ''' <summary>
    ''' Reads phases in two passes. The first pass counts separator lines of asterisks, one per
    ''' phase, to size les_phases_lues. The second pass parses each phase block in a fixed line
    ''' order.
    ''' </summary>
    Public Sub read_Phases(ByVal FileName As String)
        Dim Acc As StreamReader = New StreamReader(FileName)
        Dim OnDroite As Integer = 0
        Dim i As Integer
        Do Until Acc.EndOfStream
            If InStr(Acc.ReadLine, "********************************") > 0 Then OnDroite += 1
        Loop
        Acc.Close()
        NbPhases_lues = OnDroite
        ' The array size comes from the separator count. The second pass therefore assumes every
        ' block ends with exactly one separator line.
        ReDim les_phases_lues(0 To NbPhases_lues - 1)
        Dim j As Integer, k As Integer
        Dim method As Object
        Dim exposant_temp As String
        Dim Composant() As String
        Dim Ligne_lue As String
        OnDroite = -1
        Acc = New StreamReader(FileName)
        Do Until Acc.EndOfStream
            OnDroite += 1
            les_phases_lues(OnDroite) = New Structure_Phase
            With les_phases_lues(OnDroite)
                .Nom = Acc.ReadLine
                .Comment = Acc.ReadLine
                Ligne_lue = Acc.ReadLine
                ' Only the first token of the space-group line is used. Colons are also accepted
                ' as separators here.
                Composant = (Ligne_lue).Split(New String() {" ", ",", ";", ":", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                .Spatial_Grp = Composant(0)
                ' Spatial_Grp is 1-based, so group n is found at index n - 1 of
                ' les_spaces_groupes.
                .Motif = les_spaces_groupes(.Spatial_Grp - 1).Motif
                .SystemCrist = les_spaces_groupes(.Spatial_Grp - 1).Reseau
                Ligne_lue = Acc.ReadLine
                Composant = (Ligne_lue).Split(New String() {",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                .latt_a = CDbl(Composant(0))
                .Latt_b = CDbl(Composant(1))
                .latt_c = CDbl(Composant(2))
                Ligne_lue = Acc.ReadLine
                Composant = (Ligne_lue).Split(New String() {",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                .latt_al = CDbl(Composant(0))
                .latt_be = CDbl(Composant(1))
                .latt_ga = CDbl(Composant(2))
                Ligne_lue = Acc.ReadLine
                Composant = (Ligne_lue).Split(New String() {",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                ' After the atom count, each atom has one line (name, Wyckoff label, occupancy).
                ' That line is followed by as many coordinate lines as the Wyckoff multiplicity.
                .NbAtome = Composant(0)
                ReDim .NomAtome(0 To .NbAtome - 1)
                ReDim .symbol(0 To .NbAtome - 1)
                ReDim .Occupancy(0 To .NbAtome - 1)
                ReDim .wyckoff_letter(0 To .NbAtome - 1)
                ReDim .wyckoff_multi(0 To .NbAtome - 1)
                ReDim .Coord_X(0 To .NbAtome - 1)
                ReDim .Coord_Y(0 To .NbAtome - 1)
                ReDim .Coord_Z(0 To .NbAtome - 1)
                ReDim .atome_couleur(0 To .NbAtome - 1)
                For j = 0 To .NbAtome - 1
                    Ligne_lue = Acc.ReadLine
                    Composant = (Ligne_lue).Split(New String() {",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    .NomAtome(j) = Composant(0)
                    .symbol(j) = Composant(0)
                    exposant_temp = Composant(1)
                    .Occupancy(j) = Composant(2)
                    ' Finds the first non-digit character of the Wyckoff label. For "12d" the loop
                    ' stops at k = 3, giving multiplicity "12" and letter "d". For an all-digit
                    ' label like "4", k ends at 2 and the letter is empty.
                    For k = 1 To Len(exposant_temp)
                        If Asc(Mid(exposant_temp, k, 1)) < 48 Or Asc(Mid(exposant_temp, k, 1)) > 57 Then Exit For
                    Next k
                    .wyckoff_multi(j) = Left(exposant_temp, k - 1)
                    .wyckoff_letter(j) = Mid(exposant_temp, k, 1)
                    ' Consumes every listed equivalent position so the reader stays aligned. Only
                    ' the first position is kept as the atom's coordinates.
                    For k = 0 To .wyckoff_multi(j) - 1
                        Ligne_lue = Acc.ReadLine
                        Composant = (Ligne_lue).Split(New String() {",", ";", " ", vbTab}, StringSplitOptions.RemoveEmptyEntries)
                        If k = 0 Then
                            .Coord_X(j) = Composant(0)
                            .Coord_Y(j) = Composant(1)
                            .Coord_Z(j) = Composant(2)
                        End If
                    Next k
                    ' A single atom is drawn gold. Otherwise, colours are spread over the jet
                    ' colour scale by atom index from 0 to NbAtome - 1.
                    If .NbAtome = 1 Then
                        .atome_couleur(j) = Color.Gold
                    Else
                        .atome_couleur(j) = jetcolorbarJET(0, .NbAtome - 1, j)
                    End If
                Next j
                ' Skips the asterisk separator that closes the block.
                Ligne_lue = Acc.ReadLine
            End With
        Loop
        Acc.Close()
        Dim sp As Space_groupe
        sp = les_spaces_groupes(0)
    End Sub

    ''' <summary>
    ''' Computes the intensity-weighted centroid of BdF_1D, which is stored row-major with Largeur
    ''' columns. It then marks the centroid with a crosshair and a coordinate label on the PB_BdF
    ''' picture. BdF_1D needs a non-zero sum.
    ''' </summary>
    Public Sub tracelemaxBDF()
        Dim BdF_x_fois_profondeur As Double = 0
        Dim BdF_y_fois_profondeur As Double = 0
        Dim BdF_somme As Double = 0
        Dim BdF_y_somme As Double = 0
        Dim BdF_prR0 As Double = 0
        Dim index As Integer
        Dim org_x_im As Single, org_y_im As Single
        For imX As Integer = 0 To Largeur - 1
            For imY As Integer = 0 To Hauteur - 1
                index = imY * Largeur + imX
                ' Example with a 2 x 1 image holding 1 and 3: x = (0*1 + 1*3) / 4 = 0.75.
                BdF_x_fois_profondeur += imX * BdF_1D(index)
                BdF_y_fois_profondeur += imY * BdF_1D(index)
                BdF_somme += BdF_1D(index)
                BdF_y_somme += BdF_1D(index)
            Next imY
        Next imX
        org_x_im = BdF_x_fois_profondeur / BdF_somme
        org_y_im = BdF_y_fois_profondeur / BdF_y_somme

        Dim grDx As System.Drawing.Image
        Dim TailleXim As Integer
        Dim TailleYim As Integer
        grDx = IndexationHT.PB_BdF.Image
        IndexationHT.PB_BdF.DrawToBitmap(grDx, New Rectangle(0, 0, grDx.Width, grDx.Height))
        Dim hqDX As Drawing.Graphics = Drawing.Graphics.FromImage(grDx)
        Dim penDX As Pen = New Pen(New SolidBrush(Color.GhostWhite), 2)
        Dim rectdX As Drawing.Rectangle
        Dim penDy As Pen = New Pen(New SolidBrush(Color.GreenYellow), 1)
        Dim echelle As Single
        penDy.DashStyle = Drawing2D.DashStyle.Dot
        ' The scale from pattern pixels to picture pixels uses the image's smaller side. For
        ' example, a 600 x 400 image with Resolution_Y 200 gives echelle 2.
        If IndexationHT.PB_BdF.Image.Width > IndexationHT.PB_BdF.Image.Height Then
            echelle = IndexationHT.PB_BdF.Image.Height / param_scan.Acquisition_settings_Resolution_Y
        Else
            echelle = IndexationHT.PB_BdF.Image.Width / param_scan.Acquisition_settings_Resolution_X
        End If
        rectdX.X = 0
        rectdX.Y = 0
        rectdX.Width = IndexationHT.PB_BdF.Width
        rectdX.Height = IndexationHT.PB_BdF.Height
        ' Redraws the current image stretched to the control's size, then sets the drawing surface
        ' as the displayed image.
        hqDX.DrawImage(IndexationHT.PB_BdF.Image, rectdX)
        IndexationHT.PB_BdF.Image = grDx
        Dim larg As Integer = 15
        Dim x_int As Integer = org_x_im * echelle
        Dim y_int As Integer = org_y_im * echelle


        ' The thick segments run from larg to larg/3 away from the centre on each side, leaving a
        ' gap around it. With larg = 15 they cover y-15 to y-5 and y+5 to y+15.
        hqDX.DrawLine(New Pen(Brushes.GreenYellow, 3), New System.Drawing.Point(x_int, y_int - larg), New Point(x_int, y_int - larg / 3))
        hqDX.DrawLine(New Pen(Brushes.GreenYellow, 3), New System.Drawing.Point(x_int, CInt(y_int + larg / 3)), New Point(x_int, y_int + larg))

        hqDX.DrawLine(New Pen(Brushes.GreenYellow, 3), New System.Drawing.Point(x_int - larg, y_int), New Point(x_int - larg / 3, y_int))
        hqDX.DrawLine(New Pen(Brushes.GreenYellow, 3), New System.Drawing.Point(CInt(x_int + larg / 3), y_int), New Point(x_int + larg, y_int))

        ' Thin full-length lines pass through the gap so the exact centre stays visible.
        hqDX.DrawLine(New Pen(Brushes.GreenYellow, 1), New System.Drawing.Point(x_int, y_int - larg), New Point(x_int, y_int + larg))

        hqDX.DrawLine(New Pen(Brushes.GreenYellow, 1), New System.Drawing.Point(x_int - larg, y_int), New Point(x_int + larg, y_int))
        ' The label is placed below and to the right of the crosshair. It shows unscaled pattern
        ' coordinates rounded to two decimals.
        hqDX.DrawString("MAX" + vbCrLf + "X = " + Math.Round(org_x_im, 2).ToString + vbCrLf + "Y = " + Math.Round(org_y_im, 2).ToString,
                  New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold), New SolidBrush(Color.GreenYellow), New System.Drawing.Point(x_int + larg, y_int + larg))

    End Sub

    ''' <summary>
    ''' The loops step DD outermost, then PC_X, then PC_Y, with each maximum included when the step
    ''' lands on it.
    ''' </summary>
    Public Sub Calibration_scan(ByVal DD_min As Single, ByVal DD_max As Single, ByVal DD_Step As Single, ByVal PC_X_min As Single, ByVal PC_X_max As Single, ByVal PC_X_Step As Single, ByVal PC_Y_min As Single, ByVal PC_Y_max As Single, ByVal PC_Y_Step As Single)

        Dim DD_Min_local As Single = DD_min
        Dim DD_Max_Local As Single = DD_max
        Dim DD_Step_local As Single = DD_Step
        Dim PC_X_min_local As Single
        Dim PC_X_max_local As Single
        Dim PC_X_STep_Local As Single
        Dim PC_Y_min_local As Single
        Dim PC_Y_max_local As Single
        Dim PC_Y_STep_Local As Single
        PC_X_min_local = PC_X_min
        PC_X_max_local = PC_X_max
        PC_X_STep_Local = PC_X_Step
        PC_Y_min_local = PC_Y_min
        PC_Y_max_local = PC_Y_max
        PC_Y_STep_Local = PC_Y_Step
        For DD As Single = DD_Min_local To DD_Max_Local Step DD_Step_local
        For PC_X As Single = PC_X_min_local To PC_X_max_local Step PC_X_STep_Local
        For PC_Y As Single = PC_Y_min_local To PC_Y_max_local Step (PC_Y_STep_Local)
        Next PC_Y
        Next PC_X
        Next DD

    End Sub

    ''' <summary>
    ''' Reads pattern Num_kiku from a file opened in binary mode. Each pattern takes one byte per
    ''' pixel, and the bytes are widened to Doubles in the range 0 to 255.
    ''' </summary>
    Public Function lecture_dun_kikuchi(ByVal N_File As Integer, ByVal Num_kiku As Long) As Array ' À partir de kikuchi

        ' FileGet positions are 1-based. With 4800 pixels, pattern 2 starts at byte 9601. The
        ' product is computed in Double and then converted to Long.
        Dim Debut As Long = Num_kiku * 1.0 * param_scan.Acquisition_settings_Nbpix + 1
        Dim MotLu(0 To param_scan.Acquisition_settings_Nbpix - 1) As Byte
        Dim motlu_Double(0 To param_scan.Acquisition_settings_Nbpix - 1) As Double
        FileGet(N_File, MotLu, Debut)
        For j As Integer = 0 To param_scan.Acquisition_settings_Nbpix - 1
            motlu_Double(j) = MotLu(j)
        Next j
        Return motlu_Double
    End Function

    ''' <summary>
    ''' Same read as lecture_dun_kikuchi, but returns the pattern as a 2D array indexed (x, y).
    ''' </summary>
    Public Function lecture_dun_kikuchi2D(ByVal N_File As Integer, ByVal Num_kiku As Long) As Array ' À partir de kikuchi
        Dim Debut As Long = Num_kiku * 1.0 * param_scan.Acquisition_settings_Nbpix + 1
        Dim MotLu(0 To param_scan.Acquisition_settings_Nbpix - 1) As Byte
        Dim motlu_Double(0 To param_scan.Acquisition_settings_Resolution_X - 1,
                        0 To param_scan.Acquisition_settings_Resolution_Y - 1) As Double
        Dim pixLu As Integer
        FileGet(N_File, MotLu, Debut)
        For j As Single = 0 To param_scan.Acquisition_settings_Resolution_X - 1
            For k As Single = 0 To param_scan.Acquisition_settings_Resolution_Y - 1
                ' Bytes are stored row by row. With Resolution_X 80, pixel (3, 2) comes from index
                ' 3 + 2*80 = 163.
                pixLu = j + k * param_scan.Acquisition_settings_Resolution_X
                motlu_Double(j, k) = MotLu(pixLu)
            Next k
        Next j
        Return motlu_Double
    End Function

    ''' <summary>
    ''' Stretches the display range between the array's own minimum and maximum, builds a bitmap and
    ''' shows it in picBox at its natural size. The sens argument is passed on unchanged.
    ''' </summary>
    Public Sub trace_image_1D(ByVal tableau As Double(), ByVal Taille_X As Integer, ByVal Taille_Y As Integer, ByRef picBox As System.Windows.Forms.PictureBox, sens As String)

        Dim minimum As Double
        Dim maximum As Double
        Dim im As Bitmap
        minimum = Minifromarray1Ddouble(tableau)
        maximum = Maxifromarray1Ddouble(tableau)
        im = Image_from_TAB_1D_Double(tableau, Taille_X, Taille_Y, CSng(minimum), CSng(maximum), sens)
        Image_to_PB(im, picBox, PictureBoxSizeMode.AutoSize)
        ' Lets the form repaint right away, so images show up while long calculations are still
        ' running.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Single-precision twin of trace_image_1D.
    ''' </summary>
    Public Sub trace_image_1D_single(ByVal tableau As Single(), ByVal Taille_X As Integer, ByVal Taille_Y As Integer, ByRef picBox As System.Windows.Forms.PictureBox, sens As String)

        Dim minimum As Single
        Dim maximum As Single
        Dim im As Bitmap
        minimum = Minifromarray1D(tableau)
        maximum = Maxifromarray1D(tableau)
        im = Image_from_TAB_1D_single(tableau, Taille_X, Taille_Y, CSng(minimum), CSng(maximum), sens)
        Image_to_PB(im, picBox, PictureBoxSizeMode.AutoSize)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Precomputes, for every (theta, rho) bin, the pixels lying on that line in a Largeur x
    ''' Hauteur image, then writes the 2D tables to radon.bin.
    ''' </summary>
    Public Sub Pre_Radon()
        Dim Rmax As Double
        ' Rmax is half the image diagonal. An 80 x 60 image gives Rmax 50, and with Radon_Step_rho
        ' 1 that means 50 rho bins.
        Rmax = Math.Sqrt(Largeur * Largeur + Hauteur * Hauteur) / 2
        NB_Theta = 180 / Radon_Step_theta
        Nb_Rho = Rmax / Radon_Step_rho
        Dim Offset_Rho As Integer
        Dim X, Y, Х_im, R As Integer

        ' Shifts projected distances so rho bins start near zero. With 50 bins the offset is 26.
        Offset_Rho = Nb_Rho / 2 + 1
        ' Each bin holds up to Int(Rmax*2 + 0.5) + 1 pixel slots, which is 101 for Rmax 50.
        ReDim Indices_Hough_2D(0 To 1, 0 To Int(Rmax * 2 + 0.5), 0 To Nb_Rho - 1, 0 To NB_Theta - 1)
        ReDim NB_Indices_Hough_2D(0 To NB_Theta - 1, 0 To Nb_Rho - 1)
        Dim tab_cosTheta(0 To NB_Theta) As Double
        Dim tab_SinTheta(0 To NB_Theta) As Double

        ReDim Indices_Hough_1D(0 To NB_Theta * Nb_Rho - 1, 0 To Int(Rmax * 8) + 1)
        ReDim NB_Indices_Hough_1D(0 To NB_Theta * Nb_Rho - 1)


        Dim Angle As Double
        For i As Integer = 0 To NB_Theta - 1
            ' Angles are taken at the centre of each theta bin. A 1-degree step gives 0.5 to 179.5
            ' degrees.
            Angle = (i + 0.5) * Radon_Step_theta * Math.PI / 180
            tab_cosTheta(i) = Math.Cos(Angle)
            tab_SinTheta(i) = Math.Sin(Angle)
        Next i
        Indexation.debut_PGB_indexation("Computing Pre-Radon")
        Dim j As Long = -1
        Dim k As Long = -1
        For i As Integer = 0 To NB_Theta - 1 'Parcours theta
            Indexation.active_PGB_indexation(i, NB_Theta - 1)
            For R = 0 To Nb_Rho - 1 'Parcours rho
                ' j numbers the bins theta-major, so j = i*Nb_Rho + R, and it indexes the 1D
                ' tables.
                j += 1
                k = -1
                For imY As Integer = 0 To Hauteur - 1
                    ' "/" is floating division; Math.Floor keeps one coordinate per row when the
                    ' size is odd.
                    Y = Math.Floor(imY - Hauteur / 2)
                    For imX As Integer = 0 To Largeur - 1
                        X = Math.Floor(imX - Largeur / 2)
                        Х_im = imX + imY * Largeur
                        ' A pixel belongs to bin R when its centred coordinates project to within
                        ' 0.25 of R after the offset is added. The bin index is compared directly
                        ' with the shifted projection.
                        If Math.Abs(X * tab_cosTheta(i) + Y * tab_SinTheta(i) + Offset_Rho - R) < 0.25 Then
                            k += 1
                            Indices_Hough_1D(j, k) = Х_im
                            ' NB_Indices_Hough_1D holds the last filled slot (count minus one),
                            ' while NB_Indices_Hough_2D holds the count. Bins with no pixels keep
                            ' the default of 0 in the 1D table.
                            NB_Indices_Hough_1D(j) = k
                            ' Coordinates are stored 1-based, so 0 is left free to mark unused
                            ' slots, which stay at their default of zero.
                            Indices_Hough_2D(0, k, R, i) = imX + 1
                            Indices_Hough_2D(1, k, R, i) = imY + 1
                        End If

                    Next imX
                Next imY
                NB_Indices_Hough_2D(i, R) = k + 1
            Next R
        Next i
        k = -1
        Indexation.fin_PGB_indexation()


        Dim NumFichier As Integer
        Indexation.debut_PGB_indexation("writing radon.bin")
        NumFichier = FreeFile()
        ' radon.bin is opened by relative name, so it lands in the current working directory.
        FileOpen(NumFichier, "radon.bin", OpenMode.Binary, OpenAccess.Write, OpenShare.Shared, -1)
        ' The header holds NB_Theta, Nb_Rho, Largeur and Hauteur. It is followed by every slot's
        ' x, y pair, including empty slots, in theta, rho, slot order.
        FilePut(NumFichier, NB_Theta)
        FilePut(NumFichier, Nb_Rho)
        FilePut(NumFichier, Largeur)
        FilePut(NumFichier, Hauteur)
        For i As Integer = 0 To NB_Theta - 1 'Parcours theta
            Indexation.active_PGB_indexation(i, NB_Theta - 1)
            For R = 0 To Nb_Rho - 1 'Parcours rho
                For k = 0 To Int(Rmax * 2 + 0.5)
                    FilePut(NumFichier, Indices_Hough_2D(0, k, R, i))
                    FilePut(NumFichier, Indices_Hough_2D(1, k, R, i))
                Next k
            Next R
        Next i
        ' The counts are written rho-major (theta varies fastest), the reverse of the 2D array's
        ' index order. Any reader has to follow this same order.
        For R = 0 To Nb_Rho - 1 'Parcours rho
            For i As Integer = 0 To NB_Theta - 1 'Parcours theta
                FilePut(NumFichier, NB_Indices_Hough_2D(i, R))
            Next i
        Next R
        FileClose(NumFichier)
        Indexation.fin_PGB_indexation()

    End Sub

End Module
