' Prepares the indexation form when it opens. Indexation_Load runs the sequence: it resets the
' five step indicators, deletes a leftover radon.bin, clears old images and loads the phase list,
' then fills the data-info panel. It then prepares the filtering tab and corrects one pattern,
' reloads a saved calibration if one exists, and sets default ranges for the calibration search
' and the map-area controls. The helpers share form-level state (lo_EBSD, param_scan, Hauteur,
' Largeur, la_calibration), so Hauteur and Largeur must be set before init_tab_filtering and
' init_tab_calibration read them.
Imports System.IO
Imports System.Windows.Forms
Imports Accord.Math
Imports Accord.Video
Imports Accord.Video.DirectShow
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Math

Partial Public Class Indexation
    Inherits System.Windows.Forms.Form

    Private WithEvents MyProcess As Process = New Process

    Private Sub Indexation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each tick picture box is made a child of its label, so the tick is drawn on that label.
        ' Ticks start hidden with GhostWhite labels; a step counts as done once its tick is shown
        ' and its label turns GreenYellow.
        PB_Check_DATA_INFO.Parent = lbl_CHECK_DATA_INFO
        PB_CHECK_FSD.Parent = lbl_CHECK_FSD
        PB_CHECK_PATTERN_CORRECTIONS.Parent = lbl_CHECK_PATTERN_CORRECTIONS
        PB_CHECK_PHASES.Parent = lbl_CHECK_PHASES
        PB_CHECK_CALIBRATION.Parent = lbl_CHECK_CALIBRATION
        PB_Check_DATA_INFO.Visible = False
        PB_CHECK_FSD.Visible = False
        PB_CHECK_PATTERN_CORRECTIONS.Visible = False
        PB_CHECK_PHASES.Visible = False
        PB_CHECK_CALIBRATION.Visible = False
        lbl_CHECK_DATA_INFO.ForeColor = Color.GhostWhite
        lbl_CHECK_FSD.ForeColor = Color.GhostWhite
        lbl_CHECK_PATTERN_CORRECTIONS.ForeColor = Color.GhostWhite
        lbl_CHECK_PHASES.ForeColor = Color.GhostWhite
        lbl_CHECK_CALIBRATION.ForeColor = Color.GhostWhite
        ' Errors such as a locked file are swallowed; File.Delete does not throw for a missing
        ' file anyway.
        Try : IO.File.Delete("radon.bin")
        Catch ex As Exception
        End Try
        initialisation()
        init_param_scan()
        ' FlatButtons with a fixed item size of 0 by 1 pixel shrinks the tab headers to nothing,
        ' so the user cannot switch pages by clicking tabs.
        Tab_Control_INDEXATION.Appearance = TabAppearance.FlatButtons
        Tab_Control_INDEXATION.ItemSize = New System.Drawing.Size(0, 1)
        Tab_Control_INDEXATION.SizeMode = TabSizeMode.Fixed
        Tab_Control_INDEXATION.TabPages.Remove(TAB_Materials)
        Tab_Control_INDEXATION.TabPages.Remove(TAB_Poub)
        Btn_menu_Materials.Visible = False
        Btn_menu_My_Data.ForeColor = Color.GreenYellow
        color_bouton_menu(FlowLayoutPanel10, 1)
        ' Pattern height and width are copied here because the filtering and calibration setup
        ' below use them for control limits.
        Hauteur = lo_EBSD.KIKU_hauteur
        Largeur = lo_EBSD.KIKU_largeur
        init_panel_data_info()
        PB_Check_DATA_INFO.Visible = True
        lbl_CHECK_DATA_INFO.ForeColor = Color.GreenYellow
        init_tab_filtering()
        Dim lefichier As String
        la_calibration = Nothing
        ' Drops the last 10 characters of the pattern file path and appends ".cali.torvatro", so a
        ' 30-character path keeps its first 20. The path must be at least 10 characters long or
        ' Substring throws.
        lefichier = datafilefull_KIKU.Substring(0, datafilefull_KIKU.Length - 10) & ".cali.torvatro"
        If IO.File.Exists(lefichier) Then
            la_calibration = read_calibration(lefichier)
            trace_la_calibration(la_calibration)
            PB_CHECK_CALIBRATION.Visible = True
            lbl_CHECK_CALIBRATION.ForeColor = Color.GreenYellow
        End If
        init_tab_calibration()
        ' The crop bounds use zero-based minimums and one-past-the-end maximums. For a
        ' 100-pixel-wide map, X_min may be 0 to 99 and X_max 1 to 100, and the defaults select the
        ' whole area.
        NUD_X_min.Minimum = 0
        NUD_X_min.Maximum = param_scan.area_NbpixX - 1
        NUD_Y_min.Minimum = 0
        NUD_Y_min.Maximum = param_scan.area_NbpixY - 1
        NUD_X_max.Minimum = 1
        NUD_X_max.Maximum = param_scan.area_NbpixX
        NUD_Y_max.Minimum = 1
        NUD_Y_max.Maximum = param_scan.area_NbpixY

        NUD_X_min.Value = 0
        NUD_Y_min.Value = 0
        NUD_X_max.Value = param_scan.area_NbpixX
        NUD_Y_max.Value = param_scan.area_NbpixY

        ' These map-range controls are one-based instead: 1 to NbpixX, covering the full width by
        ' default.
        NUD_Xmap_min.Minimum = 1
        NUD_Xmap_min.Maximum = param_scan.area_NbpixX
        NUD_Xmap_min.Value = 1
        NUD_Xmap_max.Minimum = 1
        NUD_Xmap_max.Maximum = param_scan.area_NbpixX
        NUD_Xmap_max.Value = param_scan.area_NbpixX
        NUD_Xmap_stp.Minimum = 1
        NUD_Xmap_stp.Maximum = param_scan.area_NbpixX
        ' Step defaults to a twentieth of the map width: 200 pixels gives 10. Below 20 pixels Int
        ' would give 0, so it is held at the Minimum of 1 set above.
        NUD_Xmap_stp.Value = Max(1, Int(param_scan.area_NbpixX / 20))

        NUD_Ymap_min.Minimum = 1
        NUD_Ymap_min.Maximum = param_scan.area_NbpixY
        NUD_Ymap_min.Value = 1
        NUD_Ymap_max.Minimum = 1
        NUD_Ymap_max.Maximum = param_scan.area_NbpixY
        NUD_Ymap_max.Value = param_scan.area_NbpixY
        NUD_Ymap_stp.Minimum = 1
        NUD_Ymap_stp.Maximum = param_scan.area_NbpixY
        NUD_Ymap_stp.Value = Max(1, Int(param_scan.area_NbpixY / 20))
        ' Only the working phase set is cleared here. The phases read from the ini file stay
        ' listed in CmB_Phases_lues.
        NbPhases = 0 ' Pas de phase
        les_phases = Nothing
    End Sub
    ''' <summary>
    ''' Map size is pixel count times step, rounded to 3 decimals, e.g. 200 pixels every 0.5 µm =
    ''' 100 µm. Depth is KIKU_pixoct (bytes per pixel) times 8, so 2 gives 16 bits.
    ''' </summary>
    Private Sub init_panel_data_info()
        Dim chsub As String
        lbl_Map_size_X.Text = lo_EBSD.NbpixX.ToString + " pixels every " + lo_EBSD.stepX.ToString + " µm = " + Math.Round(lo_EBSD.NbpixX * lo_EBSD.stepX, 3).ToString + " µm"
        lbl_Map_size_Y.Text = lo_EBSD.NbpixY.ToString + " pixels every " + lo_EBSD.stepY.ToString + " µm = " + Math.Round(lo_EBSD.NbpixY * lo_EBSD.stepY, 3).ToString + " µm"
        lbl_Magnification.Text = lo_EBSD.Magnification.ToString & " X"
        lbl_Tension.Text = lo_EBSD.Tension.ToString & " KV"
        lbl_Tilt.Text = lo_EBSD.TiltAngle.ToString & "° around X"
        lbl_Euler_Sample.Text = lo_EBSD.DataRotation_EUL1.ToString & "°, " & lo_EBSD.DataRotation_EUL2.ToString & "°, " & lo_EBSD.DataRotation_EUL3.ToString & "°"
        lbl_Euler_detector.Text = lo_EBSD.DetectorOrientationE1.ToString & "°, " & lo_EBSD.DetectorOrientationE2.ToString & "°, " & lo_EBSD.DetectorOrientationE3.ToString & "°"
        lbl_Woring_Distance.Text = lo_EBSD.WorkingDistance.ToString & " mm"
        lbl_Insertion_distance.Text = lo_EBSD.InsertionDistance.ToString & " mm"
        lbl_Pattern_Resolution.Text = lo_EBSD.KIKU_largeur.ToString & " x " & lo_EBSD.KIKU_hauteur.ToString & " pixels"
        lbl_Pattern_Depth.Text = (lo_EBSD.KIKU_pixoct * 8).ToString & " bits"
        chsub = ""
        ' Vendor and configuration codes are padded with underscores. A code matching no Case
        ' leaves its label empty.
        Select Case lo_EBSD.Constructeur_cliches
            Case "SELBEVEL__"
                chsub = "SELBEVEL"
            Case "BRUKER"
                chsub = "BRUKER"
            Case "OXFORD"
                chsub = "OXFORD"
            Case "EDAX__"
                chsub = "EDAX"
            Case "NTNU__"
                chsub = "NTNU"
        End Select
        lbl_EBSD_System.Text = chsub
        chsub = ""
        Select Case lo_EBSD.Configuration_cliches
            Case "EBSD__"
                chsub = "EBSD"
            Case "TKDOA_"
                chsub = "TKD on axis"
            Case "TKD___"
                chsub = "TKD"
        End Select
        lbl_Configuration.Text = chsub
    End Sub
    Private Sub init_tab_filtering()
        ' Picks the first map pixel whose KIKU_coormap entry is positive as the pixel to preview.
        ' If no entry is positive, lepix_courant_background_correction keeps whatever value it
        ' already had.
        For i = 0 To param_scan.area_Nbpix - 1
            If lo_EBSD.KIKU_coormap(i) > 0 Then
                lepix_courant_background_correction = i
                Exit For
            End If
        Next
        FFT_Fc_High = 3 : FFT_Fc_Low = 50 : FFT_Wd_High = 1.5 : FFT_Wd_Low = 25
        CbB_Color.SelectedItem = CbB_Color.Items(0)
        CbB_FilterType.SelectedItem = CbB_FilterType.Items(0)
        ' The first filter in the list is selected. The Select then configures the single option
        ' control for that filter; "FFT Bandpass" has no option, so the control stays hidden.
        FilterName = CbB_FilterType.Items(0)
        Try
            lbl_Filter_Opt1.Visible = False
            NUD_Filter_Opt1.Visible = False
            CbB_FilterType.SelectedItem = FilterName
            Select Case FilterName
                Case "Gaussian blurr"
                    lbl_Filter_Opt1.Visible = True
                    lbl_Filter_Opt1.Enabled = True
                    lbl_Filter_Opt1.Text = "Radius [px]"
                    NUD_Filter_Opt1.Visible = True
                    NUD_Filter_Opt1.Enabled = True
                    NUD_Filter_Opt1.Minimum = 1
                    ' The radius may be at most half the smaller pattern side, so a 640 x 480
                    ' pattern allows 240. The binning limit below is a tenth of that side, giving
                    ' 48.
                    NUD_Filter_Opt1.Maximum = CInt(Min(Hauteur, Largeur) / 2)
                    NUD_Filter_Opt1.DecimalPlaces = 0
                    NUD_Filter_Opt1.Increment = 1
                    NUD_Filter_Opt1.Value = Gaussian_Radius
                Case "Binning-based"
                    lbl_Filter_Opt1.Visible = True
                    lbl_Filter_Opt1.Enabled = True
                    lbl_Filter_Opt1.Text = "Binning"
                    NUD_Filter_Opt1.Visible = True
                    NUD_Filter_Opt1.Enabled = True
                    NUD_Filter_Opt1.Minimum = 2
                    NUD_Filter_Opt1.Maximum = CInt(Min(Hauteur, Largeur) / 10)
                    NUD_Filter_Opt1.DecimalPlaces = 0
                    NUD_Filter_Opt1.Increment = 1
                    NUD_Filter_Opt1.Value = Binning_bdf
                Case "FFT Bandpass"
            End Select
        Catch ex As Exception
        End Try
        ' Runs after the filter settings above so the chosen pixel is corrected with them.
        apply_pattern_correction(lepix_courant_background_correction)
    End Sub

    ''' <summary>
    ''' Default search grid: PCX from 0 to the pattern width in tenths, PCY from 0 to half the
    ''' height in steps of a tenth of the height, and DD from 12 to 14 in steps of 0.2. Each value
    ''' must fit the control's own Minimum and Maximum or the assignment throws.
    ''' </summary>
    Private Sub init_tab_calibration()
        NUD_PCX_Min.Value = 0
        NUD_PCX_Max.Value = Largeur
        NUD_PCX_step.Value = Largeur / 10
        NUD_PCY_Min.Value = 0
        NUD_PCY_Max.Value = Hauteur / 2
        NUD_PCY_step.Value = Hauteur / 10
        NUD_DD_Min.Value = 12
        NUD_DD_Max.Value = 14
        NUD_DD_Step.Value = (NUD_DD_Max.Value - NUD_DD_Min.Value) / 10
    End Sub

    ''' <summary>
    ''' Plots the PCX, PCY and DD maps with a Jet palette. The lower bound is each map's smallest
    ''' nonzero value and the upper bound its largest. When the two are equal, e.g. every value is
    ''' 55, the lower bound drops to 0 so the scale spans 0 to 55 instead of nothing. Each image is
    ''' saved as a PNG in DirName_TORVATRO and shown in its picture box.
    ''' </summary>
    Private Sub trace_la_calibration(la_calibration As structure_calibration)
        Dim lemin_PCX As Single = Minifromarray_SANS_ZEROS(la_calibration.PCX_pix)
        Dim lemax_PCX As Single = Maxifromarray(la_calibration.PCX_pix)
        Dim lemin_PCY As Single = Minifromarray_SANS_ZEROS(la_calibration.PCY_pix)
        Dim lemax_PCY As Single = Maxifromarray(la_calibration.PCY_pix)
        Dim lemin_DD As Single = Minifromarray_SANS_ZEROS(la_calibration.DD_pix)
        Dim lemax_DD As Single = Maxifromarray(la_calibration.DD_pix)
        If lemin_PCX = lemax_PCX Then lemin_PCX = 0
        If lemin_PCY = lemax_PCY Then lemin_PCY = 0
        If lemin_DD = lemax_DD Then lemin_DD = 0
        Dim bmp_PCX As Bitmap = plotcalibrationimage(la_calibration.PCX_pix, "Jet", lemin_PCX, lemax_PCX, 1)
        bmp_PCX.Save(DirName_TORVATRO + "\sav_calib_PCX.png", Imaging.ImageFormat.Png)
        Image_to_PB(bmp_PCX, PB_pcx, PictureBoxSizeMode.AutoSize)
        Dim bmp_PCY As Bitmap = plotcalibrationimage(la_calibration.PCY_pix, "Jet", lemin_PCY, lemax_PCY, 1)
        bmp_PCY.Save(DirName_TORVATRO + "\sav_calib_PCY.png", Imaging.ImageFormat.Png)
        Image_to_PB(bmp_PCY, PB_pcy, PictureBoxSizeMode.AutoSize)
        Dim bmp_DD As Bitmap = plotcalibrationimage(la_calibration.DD_pix, "Jet", lemin_DD, lemax_DD, 1)
        bmp_DD.Save(DirName_TORVATRO + "\sav_calib_D_D.png", Imaging.ImageFormat.Png)
        Image_to_PB(bmp_DD, PB_d_d, PictureBoxSizeMode.AutoSize)
    End Sub

    ''' <summary>
    ''' Clears the map and calibration images and shows the data file name. It then reads the phase
    ''' ini file from mypath and lists each phase name read. Items are appended without clearing the
    ''' list first, so calling this again would duplicate the names.
    ''' </summary>
    Private Sub initialisation()
        PB_Carto.Image = Nothing
        PB_Carto.BackgroundImage = Nothing
        PB_phase_map.Image = Nothing
        PB_phase_map.BackgroundImage = Nothing
        PB_BC.Image = Nothing
        PB_BC.BackgroundImage = Nothing
        PB_MAD.Image = Nothing
        PB_MAD.BackgroundImage = Nothing
        lbl_data1.Text = datafilefull
        PB_calibration_map.Image = Nothing
        PB_calibration_map.BackgroundImage = Nothing
        TV_data.Visible = True
        read_Phases(mypath & "\INI_FILE_TORVATRO_phases.ini")
        ' With NbPhases_lues at 0 the loop does not run and the combo box stays empty.
        For i = 0 To NbPhases_lues - 1
            CmB_Phases_lues.Items.Add(les_phases_lues(i).Nom)
        Next i
        CmB_Phases_lues.Font = New Font("Arial", 10, FontStyle.Regular)
    End Sub

End Class
