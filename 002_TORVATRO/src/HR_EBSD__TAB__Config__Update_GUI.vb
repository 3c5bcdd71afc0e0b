' Builds the rotation matrices that relate the sample, tilted-sample, detector and crystal frames
' for the configuration tab, then sets defaults and control states for the pattern tab. The config
' routine turns each tilt axis and angle into an Euler triplet, converts the Euler sets to
' matrices with Euler_to_RotMat and chains them with MatrixMUL_Dbl and MatrixTR_Dbl, leaving the
' results in shared TAB_Config_MatPass_* fields. On the pattern side, the initialiser writes
' default field values and control limits derived from the pattern size (Kiku_W, Kiku_H) and map
' size; it has to run before the update routines, which copy those fields back into the controls
' and read the panel heights and ranges it sets. Each panel refresher sets EventsOn to False while
' it writes controls and back to True at the end, so any handler that tests the flag can tell
' these writes from user input.
Imports System.Drawing.Drawing2D
Imports Accord.Video.DirectShow
Imports Accord.Video.FFMPEG
Imports PureHDF

Partial Public Class HR_EBSD


#Region "TAB CONFIG"
    Private Sub TAB_Config___cmp_Transition_Matrices()

        'NOTE: ui based on the paper:
        ' Dictionary indexing and EBSD calibration for a tabletop Kikuchi diffraction setup using simulated patterns (2021).
        ' Ultramicroscopy, 221, 113178.
        ' https://doi.org/10.1016/j.ultramic.2020.113178.
        '
        '
        'TAB_Config_MatPass_CSm_to_CS1      CSm to CS1
        'TAB_Config_MatPass_CS1_to_CSd      CS1 to CSd
        'TAB_Config_MatPass_CS1_to_CSc      CS1 to CSc

        'SAMPLE TILT EULER
        Dim temp_angle As Double = TAB_Config_CS1_TiltAngle
        ' Wraps a negative angle once into the positive range: -20 becomes 340. An angle below
        ' -360 would still be negative after this single addition.
        If temp_angle < 0.0 Then temp_angle += 360.0
        ' The axis choice decides where the angle goes in the triplet: X1 puts it in the middle
        ' term only, Z1 in the first term only, and Y1 keeps it in the middle term but sets the
        ' outer terms to 90 and 270. A string not listed here leaves the triplet from the previous
        ' call in place.
        Select Case TAB_Config_CS1_TiltAxis
            Case "X1"
                TAB_Config_SampleTilt_Euler.phi1 = 0.0
                TAB_Config_SampleTilt_Euler.phi = temp_angle
                TAB_Config_SampleTilt_Euler.phi2 = 0.0
            Case "Y1"
                TAB_Config_SampleTilt_Euler.phi1 = 90.0
                TAB_Config_SampleTilt_Euler.phi = temp_angle
                TAB_Config_SampleTilt_Euler.phi2 = 270.0
            Case "Z1"
                TAB_Config_SampleTilt_Euler.phi1 = temp_angle
                TAB_Config_SampleTilt_Euler.phi = 0.0
                TAB_Config_SampleTilt_Euler.phi2 = 0.0
            ' Negative axes negate the wrapped angle, so -X1 with 30 degrees gives phi = -30.
            Case "-X1"
                TAB_Config_SampleTilt_Euler.phi1 = 0.0
                TAB_Config_SampleTilt_Euler.phi = -temp_angle
                TAB_Config_SampleTilt_Euler.phi2 = 0.0
            Case "-Y1"
                TAB_Config_SampleTilt_Euler.phi1 = 90.0
                TAB_Config_SampleTilt_Euler.phi = -temp_angle
                TAB_Config_SampleTilt_Euler.phi2 = 270.0
            Case "-Z1"
                TAB_Config_SampleTilt_Euler.phi1 = -temp_angle
                TAB_Config_SampleTilt_Euler.phi = 0.0
                TAB_Config_SampleTilt_Euler.phi2 = 0.0
        End Select
        'DETECTOR TILT EULER
        Dim temp_angle2 As Double = TAB_Config_CSd_TiltAngle
        If temp_angle2 < 0.0 Then temp_angle2 += 360.0
        ' Uses the same axis-to-triplet mapping as the sample tilt, applied to the detector axes
        ' Xd, Yd and Zd.
        Select Case TAB_Config_CSd_TiltAxis
            Case "Xd"
                TAB_Config_DetectorTilt_Euler.phi1 = 0.0
                TAB_Config_DetectorTilt_Euler.phi = temp_angle2
                TAB_Config_DetectorTilt_Euler.phi2 = 0.0
            Case "Yd"
                TAB_Config_DetectorTilt_Euler.phi1 = 90.0
                TAB_Config_DetectorTilt_Euler.phi = temp_angle2
                TAB_Config_DetectorTilt_Euler.phi2 = 270.0
            Case "Zd"
                TAB_Config_DetectorTilt_Euler.phi1 = temp_angle2
                TAB_Config_DetectorTilt_Euler.phi = 0.0
                TAB_Config_DetectorTilt_Euler.phi2 = 0.0
            Case "-Xd"
                TAB_Config_DetectorTilt_Euler.phi1 = 0.0
                TAB_Config_DetectorTilt_Euler.phi = -temp_angle2
                TAB_Config_DetectorTilt_Euler.phi2 = 0.0
            Case "-Yd"
                TAB_Config_DetectorTilt_Euler.phi1 = 90.0
                TAB_Config_DetectorTilt_Euler.phi = -temp_angle2
                TAB_Config_DetectorTilt_Euler.phi2 = 270.0
            Case "-Zd"
                TAB_Config_DetectorTilt_Euler.phi1 = -temp_angle2
                TAB_Config_DetectorTilt_Euler.phi = 0.0
                TAB_Config_DetectorTilt_Euler.phi2 = 0.0
        End Select

        'CS1 to CSm INVERSE OF MATRIX
        TAB_Config_MatPass_CSm_to_CS1 = MatrixMUL_Dbl(Euler_to_RotMat(TAB_Config_CS1_Euler), Euler_to_RotMat(TAB_Config_SampleTilt_Euler))

        'SAMPLE TO CSC MATRIX
        ' XEBSD: CSm to CSc MATRIX
        Select Case TAB_Config_CSc_Euler_Sens
            ' TAB_Config_CSc_Euler_Sens tells which way the crystal Euler set is read. In the
            ' CSC_to_CS1 case the transpose gives the opposite direction, because a rotation
            ' matrix's transpose is its inverse. Any other value keeps the matrix from the
            ' previous call.
            Case "CS1_to_CSC"
                TAB_Config_MatPass_CS1_to_CSc = Euler_to_RotMat(TAB_Config_CSc_Euler)
            Case "CSC_to_CS1"
                TAB_Config_MatPass_CS1_to_CSc = MatrixTR_Dbl(Euler_to_RotMat(TAB_Config_CSc_Euler))
        End Select

        'SAMPLE TO DETECTOR MATRIX
        TAB_Config_MatPass_CSm_to_CSd = MatrixMUL_Dbl(Euler_to_RotMat(TAB_Config_CSd_Euler), Euler_to_RotMat(TAB_Config_DetectorTilt_Euler))
        ' CS1 to CSd = transpose(CSm_to_CS1) × CSm_to_CSd. This step depends on both matrices
        ' assigned above, so it must stay after them.
        TAB_Config_MatPass_CS1_to_CSd = MatrixMUL_Dbl(MatrixTR_Dbl(TAB_Config_MatPass_CSm_to_CS1), TAB_Config_MatPass_CSm_to_CSd)

    End Sub
#End Region

#Region "TAB PATTERN"
    Private Sub TAB_Pattern___Initialise_GV()

        ' Sets defaults: filtering on, no background image loaded, high-pass-log background
        ' filter, Gaussian smoothing on, median off.
        TAB_Pattern_Filter_Apply = True
        TAB_Pattern_ImgBkgd_Apply = False
        TAB_Pattern_ImgBkgd_Loaded = False
        TAB_Pattern_ImgBkgd_Loaded_From_PrevAnalyis = False
        ' ReDim with upper bound 3 gives four slots, indices 0 to 3.
        ReDim BkgdImg_Allowed_Extensions(3)
        BkgdImg_Allowed_Extensions(0) = ".tiff"
        BkgdImg_Allowed_Extensions(1) = ".tif"
        BkgdImg_Allowed_Extensions(2) = ".bmp"
        BkgdImg_Allowed_Extensions(3) = Ext_BKGD

        TAB_Pattern_RemoveDeadPix = False
        TAB_Pattern_FilterBkgd_Apply = True
        TAB_Pattern_FilterBkgd_Type = "HIGHPASSLOG_"
        ' Always gives an odd kernel size of about 11.83% of the larger pattern side. For 640×480:
        ' 0.1183×640/2 = 37.856, which rounds to 38, giving 2×38+1 = 77. Math.Round rounds halves
        ' to even by default.
        TAB_Pattern_HPL_Size = 2 * CInt(Math.Round(0.1183 * Math.Max(Kiku_W, Kiku_H) / 2)) + 1
        NUD_TAB_Pattern_HPL_Size.Minimum = 5
        ' The upper limit is half the larger side, raised to odd if even: 640 gives 320, then 321.
        NUD_TAB_Pattern_HPL_Size.Maximum = Math.Max(Kiku_W, Kiku_H) / 2
        If NUD_TAB_Pattern_HPL_Size.Maximum Mod 2 = 0 Then NUD_TAB_Pattern_HPL_Size.Maximum += 1
        NUD_TAB_Pattern_HPL_Size.DecimalPlaces = 0
        ' A step of 2 from an odd value keeps the kernel size odd when the user clicks the arrows.
        NUD_TAB_Pattern_HPL_Size.Increment = 2
        TAB_Pattern_FFT_Freq_High = 3
        TAB_Pattern_FFT_Freq_Low = 30
        TAB_Pattern_FFT_HWHM_High = 1.5
        TAB_Pattern_FFT_HWHM_Low = 15

        ' The filter panel starts with EstReplie = False, so the update routine sizes it to
        ' H_depli. H_depli starts as the base height plus the HPL option panel, matching the
        ' default filter type.
        Taille_Panel_TAB_Pattern_Filter.panel = Panel_TAB_Pattern_Filter
        Taille_Panel_TAB_Pattern_Filter.EstReplie = False
        Taille_Panel_TAB_Pattern_Filter.H_repli = 55
        Taille_Panel_TAB_Pattern_Filter.H_depli = Panel_TAB_Pattern_Filter_H_sans_opt + Panel_TAB_Pattern_HPL.Height

        TAB_Pattern_Median_Apply = False
        TAB_Pattern_Median_Nb = 1
        TAB_Pattern_Median_Rd = 1
        TAB_Pattern_Gaussian_Apply = True
        TAB_Pattern_Gaussian_Nb = 1
        TAB_Pattern_Gaussian_Rd = 1
        TAB_Pattern_NormThreshold = 3

        TAB_Pattern_Mask_Apply = False
        TAB_Pattern_Mask_IB = True
        ' The default intensity mask method follows the SEM configuration. Any other configuration
        ' string leaves the method unchanged.
        Select Case TAB_Config_SEMConfig
            Case "TKDOA_"
                TAB_Pattern_Mask_IB_Method = "MASK_TKDOA"
            Case "EBSD__", "TKD___"
                TAB_Pattern_Mask_IB_Method = "MASK_THRES"
        End Select
        TAB_Pattern_Mask_Adv_TKD_RawThr = 95
        TAB_Pattern_Mask_Adv_TKD_FiltThr = 2.5
        TAB_Pattern_Mask_Adv_TKD_PH_Thr = 1.5
        TAB_Pattern_Mask_Adv_Threshold_Min = 15
        TAB_Pattern_Mask_Adv_Threshold_Max = 85
        TAB_Pattern_Mask_RB = False
        TAB_Pattern_Mask_RB_RegNb = 1
        ' The region grid starts with five rows. Its column count is set later from the region
        ' number.
        DataGrid_TAB_Pattern_Mask_RB.RowCount = 5

        Taille_Panel_TAB_Pattern_Mask.panel = Panel_TAB_Pattern_Mask
        Taille_Panel_TAB_Pattern_Mask.H_repli = 55
        Taille_Panel_TAB_Pattern_Mask.H_depli = 325
        ' Unlike the filter panel, the mask panel starts at its H_repli height with EstReplie =
        ' True.
        Panel_TAB_Pattern_Mask.Height = Taille_Panel_TAB_Pattern_Mask.H_repli
        Taille_Panel_TAB_Pattern_Mask.EstReplie = True

        TAB_Pattern_Display_QckFilt = True
        TAB_Pattern_Display_RefOnly = False
        ' Splits the linear pixel index into map coordinates. With Kiku_LePix = 1234 and
        ' Map_NbpixX = 100, X = 34 and Y = 12, using integer division.
        TAB_Pattern_Display_PixX = Kiku_LePix Mod Map_NbpixX
        TAB_Pattern_Display_PixY = Kiku_LePix \ Map_NbpixX
        ' The grain number shown is read from Pix_GrainID at that pixel.
        TAB_Pattern_Display_GrNb = Pix_GrainID(TAB_Pattern_Display_PixX, TAB_Pattern_Display_PixY)

        NUD_TAB_Pattern_Display_GrNb.Increment = 1
        NUD_TAB_Pattern_Display_GrNb.DecimalPlaces = 0
        NUD_TAB_Pattern_Display_PixX.Increment = 1
        NUD_TAB_Pattern_Display_PixX.DecimalPlaces = 0
        NUD_TAB_Pattern_Display_PixY.Increment = 1
        NUD_TAB_Pattern_Display_PixY.DecimalPlaces = 0
        NUD_TAB_Pattern_Display_GrNb.Minimum = 0
        ' The grain selector allows 0 through Map_NbGrain. The pixel selectors cover the map's
        ' index range.
        NUD_TAB_Pattern_Display_GrNb.Maximum = Map_NbGrain
        NUD_TAB_Pattern_Display_PixX.Minimum = 0
        NUD_TAB_Pattern_Display_PixX.Maximum = Map_NbpixX - 1
        NUD_TAB_Pattern_Display_PixY.Minimum = 0
        NUD_TAB_Pattern_Display_PixY.Maximum = Map_NbpixY - 1
        TAB_Pattern_Map_MouseMoveOn = False
        Lbl_TAB_Pattern_Display_MouseMoveOn.ForeColor = Color_ATEXgreen
        ' Takes the smaller of the two scale factors so the map fits both sides of the box. For a
        ' 400×300 box and a 200×100 map: min(2, 3) = 2.
        PB_TAB_Pattern_Map_Ratio = Math.Min(PB_TAB_Pattern_Map.Size.Width / Map_NbpixX, PB_TAB_Pattern_Map.Size.Height / Map_NbpixY)
        CurrentMap = ModulepublicDeclarations.map_GRAIN
        PB_TAB_Pattern_Map_Cross.color = Color.Black
        ' Both cross arm sizes are 4% of the smaller map side, so a 200×100 map gives 4.
        PB_TAB_Pattern_Map_Cross.sizeL = Math.Min(Map_NbpixX, Map_NbpixY) * 0.04
        PB_TAB_Pattern_Map_Cross.thicknessS = 1
        PB_TAB_Pattern_Map_Cross.thicknessL = PB_TAB_Pattern_Map_Cross.thicknessS
        PB_TAB_Pattern_Map_Cross.sizeS = PB_TAB_Pattern_Map_Cross.sizeL
        ' Resizes the pattern box to the pattern's aspect ratio, using the smaller scale so it
        ' does not grow past its current size.
        PB_TAB_Pattern_Kiku_Ratio = Math.Min(PB_TAB_Pattern_Kiku.Size.Width / Kiku_W, PB_TAB_Pattern_Kiku.Size.Height / Kiku_H)
        PB_TAB_Pattern_Kiku.Width = CInt(Math.Round(PB_TAB_Pattern_Kiku_Ratio * Kiku_W))
        PB_TAB_Pattern_Kiku.Height = CInt(Math.Round(PB_TAB_Pattern_Kiku_Ratio * Kiku_H))

        TAB_Pattern_Draw_Mask_All = False
        ' One entry per pattern pixel, W×H in all.
        ReDim TAB_Pattern_Mask_All_Int1D(Kiku_W * Kiku_H - 1)
        TAB_Pattern_Mask_All_Color = Btn_TAB_Pattern_Mask_All_Color.BackColor

        TAB_Pattern_PlotPC = True
        TAB_Pattern_PlotPC_Color = Btn_TAB_Pattern_PlotPC_Color.BackColor

    End Sub
    ''' <summary>
    ''' Runs only the refreshers selected by code, in a fixed order. An unrecognised code does
    ''' nothing. PNL_MASK also refreshes the pattern header through the mask routine, so ALL
    ''' refreshes the header twice.
    ''' </summary>
    Private Sub TAB_Pattern___Update_GUI(Optional ByVal code As String = "ALL") 'code can be: "ALL", "PNL_FILTER", "PNL_MASK", "PNL_DISPLAY", "PB" or "PB_HEADER"

        If code = "ALL" Or code = "PNL_FILTER" Then TAB_Pattern___Update_GUI___Panel_Filter()
        If code = "ALL" Or code = "PNL_MASK" Then TAB_Pattern___Update_GUI___Panel_Mask()
        If code = "ALL" Or code = "PNL_DISPLAY" Then TAB_Pattern___Update_GUI___Panel_DisplayPattern()
        If code = "ALL" Or code = "PB_HEADER" Then TAB_Pattern___Update_GUI___Header_PB_Kiku()
        If code = "ALL" Or code = "PB" Then TAB_Pattern___Update_GUI___PictureBox("pattern_and_pc")

    End Sub
    Private Sub TAB_Pattern___Update_GUI___Panel_Filter()
        EventsOn = False

        ' In a single-line If, every colon-separated statement after Then belongs to the Then
        ' branch, and every statement after Else belongs to the Else branch.
        If TAB_Pattern_Filter_Apply = True Then CB_TAB_Pattern_Filter_Apply.Checked = True : FlowPanel_TAB_Pattern_Filter.Enabled = True Else CB_TAB_Pattern_Filter_Apply.Checked = False : FlowPanel_TAB_Pattern_Filter.Enabled = False
        If TAB_Pattern_ImgBkgd_Apply = True Then CB_TAB_Pattern_ImgBkgd_Apply.Checked = True Else CB_TAB_Pattern_ImgBkgd_Apply.Checked = False
        Call TAB_Pattern___Update_GUI___Btn_ImgBkgd()
        If TAB_Pattern_RemoveDeadPix = True Then CB_TAB_Pattern_RemoveDeadPix.Checked = True Else CB_TAB_Pattern_RemoveDeadPix.Checked = False
        If TAB_Pattern_FilterBkgd_Apply = True Then CB_TAB_Pattern_FilterBkgd_Apply.Checked = True Else CB_TAB_Pattern_FilterBkgd_Apply.Checked = False
        ' Hides both option panels first, then shows only the one matching the filter type. An
        ' unknown type leaves both hidden and H_depli unchanged.
        Panel_TAB_Pattern_HPL.Visible = False
        Panel_TAB_Pattern_FFT.Visible = False
        Select Case TAB_Pattern_FilterBkgd_Type
            Case "HIGHPASSLOG_"
                CBox_TAB_Pattern_FilterBkgd_Type.SelectedItem = "High Pass Log"
                Panel_TAB_Pattern_HPL.Visible = True
                Panel_TAB_Pattern_HPL.Enabled = True
                ' Setting a NumericUpDown Value outside its Minimum..Maximum throws, so the stored
                ' size must lie within the limits set by the initialiser.
                NUD_TAB_Pattern_HPL_Size.Value = TAB_Pattern_HPL_Size
                Taille_Panel_TAB_Pattern_Filter.H_depli = Panel_TAB_Pattern_Filter_H_sans_opt + Panel_TAB_Pattern_HPL.Height
            Case "FFT_BANDPASS"
                CBox_TAB_Pattern_FilterBkgd_Type.SelectedItem = "Band Pass FFT"
                Panel_TAB_Pattern_FFT.Visible = True
                Panel_TAB_Pattern_FFT.Enabled = True
                NUD_TAB_Pattern_FFT_HWHM_High.Value = TAB_Pattern_FFT_HWHM_High
                NUD_TAB_Pattern_FFT_Freq_High.Value = TAB_Pattern_FFT_Freq_High
                NUD_TAB_Pattern_FFT_HWHM_Low.Value = TAB_Pattern_FFT_HWHM_Low
                NUD_TAB_Pattern_FFT_Freq_Low.Value = TAB_Pattern_FFT_Freq_Low
                Taille_Panel_TAB_Pattern_Filter.H_depli = Panel_TAB_Pattern_Filter_H_sans_opt + Panel_TAB_Pattern_FFT.Height
        End Select
        ' The new expanded height is applied only when the panel is not collapsed. Otherwise it is
        ' kept in H_depli for later.
        If Taille_Panel_TAB_Pattern_Filter.EstReplie = False Then Panel_TAB_Pattern_Filter.Height = Taille_Panel_TAB_Pattern_Filter.H_depli

        If TAB_Pattern_Median_Apply = True Then CB_TAB_Pattern_Median_Apply.Checked = True : NUD_TAB_Pattern_Median_Nb.Enabled = True : NUD_TAB_Pattern_Median_Rd.Enabled = True Else CB_TAB_Pattern_Median_Apply.Checked = False : NUD_TAB_Pattern_Median_Nb.Enabled = False : NUD_TAB_Pattern_Median_Rd.Enabled = False
        NUD_TAB_Pattern_Median_Nb.Value = TAB_Pattern_Median_Nb
        NUD_TAB_Pattern_Median_Rd.Value = TAB_Pattern_Median_Rd
        If TAB_Pattern_Gaussian_Apply = True Then CB_TAB_Pattern_Gaussian_Apply.Checked = True : NUD_TAB_Pattern_Gaussian_Nb.Enabled = True : NUD_TAB_Pattern_Gaussian_Rd.Enabled = True Else CB_TAB_Pattern_Gaussian_Apply.Checked = False : NUD_TAB_Pattern_Gaussian_Nb.Enabled = False : NUD_TAB_Pattern_Gaussian_Rd.Enabled = False
        NUD_TAB_Pattern_Gaussian_Nb.Value = TAB_Pattern_Gaussian_Nb
        NUD_TAB_Pattern_Gaussian_Rd.Value = TAB_Pattern_Gaussian_Rd
        NUD_TAB_Pattern_NormThreshold.Value = TAB_Pattern_NormThreshold

        EventsOn = True


    End Sub
    Private Sub TAB_Pattern___Update_GUI___Panel_Mask()
        Dim i As Integer
        EventsOn = False
        ' Handles mask-on with neither sub-mode selected. Panel_TAB_Pattern_Mask_Sub.Enabled still
        ' holds the state written by the previous call. If that state was enabled, the mask is
        ' switched off. Otherwise the mask stays on and the intensity-based mode is forced on.
        If TAB_Pattern_Mask_IB = False And TAB_Pattern_Mask_RB = False And TAB_Pattern_Mask_Apply = True Then
            If Panel_TAB_Pattern_Mask_Sub.Enabled = True Then
                TAB_Pattern_Mask_Apply = False
            Else
                TAB_Pattern_Mask_Apply = True
                TAB_Pattern_Mask_IB = True
            End If
        End If
        If TAB_Pattern_Mask_Apply = True Then
            CB_TAB_Pattern_Mask_Apply.Checked = True
            Panel_TAB_Pattern_Mask_Sub.Enabled = True
            Panel_TAB_Pattern_Mask_Plot.Enabled = True
            ' Makes sure an active mask always has at least the intensity-based mode selected.
            If TAB_Pattern_Mask_IB = False And TAB_Pattern_Mask_RB = False Then TAB_Pattern_Mask_IB = True
        Else
            CB_TAB_Pattern_Mask_Apply.Checked = False
            Panel_TAB_Pattern_Mask_Sub.Enabled = False
            Panel_TAB_Pattern_Mask_Plot.Enabled = False
        End If
        ' Turning off the intensity-based mode also unticks and disables the draw-all-mask option.
        If TAB_Pattern_Mask_IB = True Then
            CB_TAB_Pattern_Mask_IB.Checked = True
            RB_TAB_Pattern_Mask_IB_Threshold.Enabled = True
            RB_TAB_Pattern_Mask_IB_TKDonaxis.Enabled = True
            Btn_TAB_Pattern_Mask_AdvParam.Enabled = True
            Btn_TAB_Pattern_Mask_AdvParam.BackColor = Color_ATEXblue
            CB_TAB_Pattern_Draw_Mask_All.Enabled = True
        Else
            CB_TAB_Pattern_Mask_IB.Checked = False
            RB_TAB_Pattern_Mask_IB_Threshold.Enabled = False
            RB_TAB_Pattern_Mask_IB_TKDonaxis.Enabled = False
            Btn_TAB_Pattern_Mask_AdvParam.Enabled = False
            Btn_TAB_Pattern_Mask_AdvParam.BackColor = Color_ATEXltgray
            CB_TAB_Pattern_Draw_Mask_All.Enabled = False
            CB_TAB_Pattern_Draw_Mask_All.Checked = False
        End If
        ' Sets the radio buttons from the stored method. Any other method string leaves them as
        ' they are.
        Select Case TAB_Pattern_Mask_IB_Method
            Case "MASK_THRES"
                RB_TAB_Pattern_Mask_IB_Threshold.Checked = True
                RB_TAB_Pattern_Mask_IB_TKDonaxis.Checked = False
            Case "MASK_TKDOA"
                RB_TAB_Pattern_Mask_IB_TKDonaxis.Checked = True
                RB_TAB_Pattern_Mask_IB_Threshold.Checked = False
        End Select
        If TAB_Pattern_Mask_RB = True Then
            CB_TAB_Pattern_Mask_RB.Checked = True
            Panel_TAB_Pattern_Mask_RB.Enabled = True
        Else
            CB_TAB_Pattern_Mask_RB.Checked = False
            Panel_TAB_Pattern_Mask_RB.Enabled = False
        End If
        NUD_TAB_Pattern_Mask_RB_RegNb.Value = TAB_Pattern_Mask_RB_RegNb
        ' One grid column per region. Str adds a leading space for positive numbers, so the
        ' headers read "# 1", "# 2" and so on.
        DataGrid_TAB_Pattern_Mask_RB.ColumnCount = TAB_Pattern_Mask_RB_RegNb
        For i = 0 To TAB_Pattern_Mask_RB_RegNb - 1
            DataGrid_TAB_Pattern_Mask_RB.Columns(i).HeaderText = "#" & Str(i + 1)
            DataGrid_TAB_Pattern_Mask_RB.Columns(i).Width = 50
        Next
        Call TAB_Pattern___Update_GUI___Header_PB_Kiku()
        EventsOn = True
    End Sub
    Private Sub TAB_Pattern___Update_GUI___Panel_DisplayPattern()

        Dim temp_a As Single
        Dim temp_s As String

        EventsOn = False

        If TAB_Pattern_Display_QckFilt = True Then
            CB_TAB_Pattern_Display_QckFilt.Checked = True
        Else
            CB_TAB_Pattern_Display_QckFilt.Checked = False
        End If

        If TAB_Pattern_Display_RefOnly = True Then
            CB_TAB_Pattern_Display_RefOnly.Checked = True
            NUD_TAB_Pattern_Display_PixX.Enabled = False
            NUD_TAB_Pattern_Display_PixY.Enabled = False
            ' In reference-only mode the pixel comes from the reference selection method. AUTO and
            ' CUST look up the current grain's reference only when the grain number is above 0, so
            ' grain 0 keeps the current pixel. UNIQ uses one fixed pixel and disables the grain
            ' selector.
            temp_s = TAB_Map_Refs_Method
            Select Case temp_s
                Case "AUTO"
                    NUD_TAB_Pattern_Display_GrNb.Enabled = True
                    If TAB_Pattern_Display_GrNb > 0 Then TAB_Pattern_Display_PixX = Grain_Ref_Default(TAB_Pattern_Display_GrNb).X : TAB_Pattern_Display_PixY = Grain_Ref_Default(TAB_Pattern_Display_GrNb).Y
                Case "CUST"
                    NUD_TAB_Pattern_Display_GrNb.Enabled = True
                    If TAB_Pattern_Display_GrNb > 0 Then TAB_Pattern_Display_PixX = Grain_Ref_Custom(TAB_Pattern_Display_GrNb).X : TAB_Pattern_Display_PixY = Grain_Ref_Custom(TAB_Pattern_Display_GrNb).Y
                Case "UNIQ"
                    NUD_TAB_Pattern_Display_GrNb.Enabled = False
                    TAB_Pattern_Display_PixX = TAB_Map_Refs_Uniq_X
                    TAB_Pattern_Display_PixY = TAB_Map_Refs_Uniq_Y
            End Select
        Else
            CB_TAB_Pattern_Display_RefOnly.Checked = False
            NUD_TAB_Pattern_Display_PixX.Enabled = True
            NUD_TAB_Pattern_Display_PixY.Enabled = True
        End If

        If TAB_Pattern_Map_MouseMoveOn = True Then
            Lbl_TAB_Pattern_Display_MouseMoveOn.Visible = True
        Else
            Lbl_TAB_Pattern_Display_MouseMoveOn.Visible = False
        End If
        ' These Value writes throw if the fields are outside the ranges set by the initialiser.
        NUD_TAB_Pattern_Display_GrNb.Value = TAB_Pattern_Display_GrNb
        NUD_TAB_Pattern_Display_PixX.Value = TAB_Pattern_Display_PixX
        NUD_TAB_Pattern_Display_PixY.Value = TAB_Pattern_Display_PixY

        ' Zooms the current map into the box, then matches the box height to the scaled image.
        Call PicBox___Image_Zoom_and_TopLeftAlignment(PB_TAB_Pattern_Map, CurrentMap.limage, InterpolationMode.HighQualityBilinear)
        temp_a = PB_TAB_Pattern_Map.Image.Height
        PB_TAB_Pattern_Map.Height = temp_a

        ' Lays out the lower panel below the map. A 200-pixel-high image puts the sub-panel at y =
        ' 278 and gives the display panel a height of 308.
        Panel_TAB_Pattern_Display_SUBbot.Location = New Point(3, 75 + temp_a + 3)
        Panel_TAB_Pattern_Display.Height = 75 + temp_a + 3 + 25 + 5

        ' Repaints the box before drawing the cross so the cross lands on the fresh image. Drawing
        ' through CreateGraphics does not persist, so the next repaint erases the cross.
        PB_TAB_Pattern_Map.Refresh()
        Dim g As Graphics
        g = PB_TAB_Pattern_Map.CreateGraphics
        Call Graphics___draw_Cross(g, PB_TAB_Pattern_Map_Ratio, TAB_Pattern_Display_PixX, TAB_Pattern_Display_PixY, PB_TAB_Pattern_Map_Cross)
        ' Disposes the Graphics object created for this one drawing.
        g.Dispose()

        EventsOn = True

    End Sub


#End Region

End Class
