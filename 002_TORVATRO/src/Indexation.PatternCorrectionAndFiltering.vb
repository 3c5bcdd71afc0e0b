' Drives the pattern-correction and filtering screen of the Indexation form: a pixel picked on a
' map image, or entered in Nud_Numero_Kiku, has its raw pattern read, corrected and shown next to
' the corrected result. Every correction first calls read_options_background, which copies the
' colour, normalisation and filter controls into shared fields (color_code, FilterName,
' FilterCodeNb, DLL_Opt1 to DLL_Opt4) that the correction then reads. Background subtraction is
' used only after btn_generate_bkg has set BkgdImage_IsLoaded and the filter is "Background
' Image"; otherwise ShowKiku.SHOWPATTERN_INT1D does the work. Control events rerun the correction
' for the pixel held in lepix_courant_background_correction, and menu buttons switch tabs.
Imports NationalInstruments.DAQmx
Imports Lumenera.Video
Imports Accord.Imaging.Filters
Imports Accord.Math
Imports Accord.Math.Distances
Imports Accord.Math.Optimization
Imports Accord.Statistics
Imports Accord.MachineLearning
Imports Accord.Video
Imports Accord.Controls


Imports Accord.Video.FFMPEG
Imports System.Drawing


Imports System.Threading.Thread
Imports System.IO
Imports System.Runtime.InteropServices
Partial Public Class Indexation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls FSD on the Kikuchi data file, shows limageFSD in three boxes and limageFSD_NB in
    ''' PB_Carto, then marks the FSD step as done.
    ''' </summary>
    Private Sub btn_make_fsd_Click(sender As Object, e As EventArgs) Handles btn_make_fsd.Click
        '-------------------------------------------------------
        FSD(datafilefull_KIKU)
        Call PicBox___Image_Zoom_and_TopLeftAlignment(PB_FSD, limageFSD, System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)
        Call PicBox___Image_Zoom_and_TopLeftAlignment(PB_FSD_background, limageFSD, System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)
        Call PicBox___Image_Zoom_and_TopLeftAlignment(PB_Carto, limageFSD_NB, System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)
        Call PicBox___Image_Zoom_and_TopLeftAlignment(PB_FSD_mode_spot, limageFSD, System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)
        PB_CHECK_FSD.Visible = True
        lbl_CHECK_FSD.ForeColor = Color.GreenYellow

    End Sub
    ''' <summary>
    ''' Reads the raw pattern of pixel lepix and shows it in PB_first_pattern, with its corrected
    ''' version in three other boxes. read_options_background must run first because both branches
    ''' and the display read the fields it sets.
    ''' </summary>
    Private Sub apply_pattern_correction(lepix As Integer)
        Dim image_brut(Largeur * Hauteur - 1) As Single
        Dim image_cor2(Largeur * Hauteur - 1) As Single
        Dim option_flag As Integer = 1
        Dim image_bdf(Largeur * Hauteur - 1) As Int32

        Call read_options_background()


        'store raw pattern lepix
        image_brut = Pattern___Sng1D_from_BinaryFile(lepix)
        Dim image_bdf_sng(Hauteur * Largeur - 1) As Single
        Dim i, k, l, m, n As Integer

        ' With a loaded background and the "Background Image" filter, the background is converted
        ' to Single and subtracted. correction_BDF returns values already scaled to 0..255, so
        ' rounding to Int32 gives display levels; for example, 127.5 rounds to 128 under the
        ' banker's rounding of Math.Round.
        If BkgdImage_IsLoaded = True And FilterName = "Background Image" Then
            For i = 0 To Hauteur * Largeur - 1
                image_bdf_sng(i) = BdF_1D(i)
            Next
            image_cor2 = correction_BDF(image_brut, image_bdf_sng)
            For l = 0 To Hauteur * Largeur - 1
                image_bdf(l) = Math.Round(image_cor2(l))
            Next
        Else
            ' In every other case, the whole arrays go to ShowKiku.SHOWPATTERN_INT1D by passing
            ' their first elements, along with the filter code and its four options; image_bdf is
            ' then shown as the corrected pattern.
            ShowKiku.SHOWPATTERN_INT1D(Largeur, Hauteur, image_brut(0), 1, IsNormalised, NormThreshold, FilterCodeNb, DLL_Opt1, DLL_Opt2, DLL_Opt3, DLL_Opt4, image_bdf(0), option_flag)
        End If


        'display first pattern
        limage_raw_pat = BMP_8bits_from_8bits_image(Pattern___Convert_Sng1D_to_Xbits_INDEXATION(image_brut, 1), Largeur, Hauteur, color_code)
        Call PicBox___Image_Zoom_and_TopLeftAlignment(PB_first_pattern, limage_raw_pat, System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)
        limage_cor_pat = BMP_8bits_from_8bits_image(Pattern___Convert_Int1D_to_Xbits_INDEXATION(image_bdf, 1), Largeur, Hauteur, color_code)
        Call PicBox___Image_Zoom_and_TopLeftAlignment(PB_first_pattern_corrige, limage_cor_pat, System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)
        Call PicBox___Image_Zoom_and_TopLeftAlignment(PB_Pattern_Calib, limage_cor_pat, System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)
        Call PicBox___Image_Zoom_and_TopLeftAlignment(PB_kiku_corr, limage_cor_pat, System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)

    End Sub
    Function correction(lepix As Integer) As Array
        Return Nothing
    End Function
    ''' <summary>
    ''' Runs Bruit_de_Fond on the Kikuchi data file and shows BdF_1D in PB_BdF.
    ''' </summary>
    Private Sub btn_generate_bkg_Click(sender As Object, e As EventArgs) Handles btn_generate_bkg.Click

        Call Bruit_de_Fond(datafilefull_KIKU)
        limageBDF = BMP_8bits_from_8bits_image(Pattern___Convert_Dble1D_to_Xbits_INDEXATION(BdF_1D, 1), Largeur, Hauteur, color_code)
        Call PicBox___Image_Zoom_and_TopLeftAlignment(PB_BdF, limageBDF, System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)
        ' The flag is set before the filter selection changes because that change raises
        ' SelectedIndexChanged, which reruns the correction, and the background branch needs this
        ' flag.
        BkgdImage_IsLoaded = True

        ' Selects the third filter item; if that differs from the current one,
        ' NUD_Filter_Opt1_ValueChanged runs.
        CbB_FilterType.SelectedItem = CbB_FilterType.Items(2)


    End Sub
    ''' <summary>
    ''' Redraws the FSD map, the background and the current pixel's correction; each step has its
    ''' own Try, so a failure in one does not stop the others.
    ''' </summary>
    Private Sub refresh_filtering()
        'APPLY TO FSD
        Try
            Call PicBox___Image_Zoom_and_TopLeftAlignment(PB_FSD_background, limageFSD, System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)
        Catch ex As Exception
        End Try

        'FILTER BDF
        Try
            Call read_options_background()
            limageBDF = BMP_8bits_from_8bits_image(Pattern___Convert_Dble1D_to_Xbits_INDEXATION(BdF_1D, 1), Largeur, Hauteur, color_code)
            Call PicBox___Image_Zoom_and_TopLeftAlignment(PB_BdF, limageBDF, System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)
        Catch ex As Exception
        End Try

        'APPLY TO CURRENT KIKUCHI
        Try
            Call apply_pattern_correction(lepix_courant_background_correction)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' A size change on any of these four boxes reruns the full refresh so their images are redrawn
    ''' at the new size.
    ''' </summary>
    Private Sub PB_FSD_background_SizeChanged_1(sender As Object, e As EventArgs) Handles PB_FSD_background.SizeChanged, PB_BdF.SizeChanged, PB_first_pattern.SizeChanged, PB_first_pattern_corrige.SizeChanged
        Try
            Call refresh_filtering()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub PB_FSD_SizeChanged(sender As Object, e As EventArgs) Handles PB_FSD.SizeChanged
        Try
            Call PicBox___Image_Zoom_and_TopLeftAlignment(PB_FSD, limageFSD, System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Turns a click on the map into a pixel index and corrects that pixel. The box is first sized
    ''' to its image so click coordinates are image coordinates; that resize raises SizeChanged,
    ''' which runs refresh_filtering on the previously selected pixel.
    ''' </summary>
    Private Sub PB_FSD_background_MouseDown(sender As Object, e As MouseEventArgs) Handles PB_FSD_background.MouseDown

        If PB_FSD_background.Image IsNot Nothing Then
            PB_FSD_background.Width = PB_FSD_background.Image.Width()
            PB_FSD_background.Height = PB_FSD_background.Image.Height()
            ' One ratio, taken from the width, scales both axes. Example: a 400-pixel-wide image
            ' over NbpixX = 100 gives 4, so a click at (37, 82) becomes column 9, row 20 and index
            ' 20*100+9 = 2009.
            Dim Ratio_Zoom_Pix_Largeur As Single = PB_FSD_background.Image.Width() / (lo_EBSD.NbpixX)
            Dim DecalDansPB As PointF
            DecalDansPB.X = e.X
            DecalDansPB.Y = e.Y
            NumPixXlocMouse = Int(DecalDansPB.X / Ratio_Zoom_Pix_Largeur)
            NumPixYlocMouse = Int(DecalDansPB.Y / Ratio_Zoom_Pix_Largeur)
            lepix_courant_background_correction = NumPixYlocMouse * lo_EBSD.NbpixX + NumPixXlocMouse
            ' Clamping keeps the index within 0..nbpix-1, and the same pixel also becomes the
            ' calibration pixel.
            lepix_courant_background_correction = Math.Min(Math.Max(lepix_courant_background_correction, 0), lo_EBSD.nbpix - 1)
            lepix_courant_calibration = lepix_courant_background_correction
            ' Only pixels whose KIKU_coormap entry is positive are corrected; others keep the
            ' previous display.
            If lo_EBSD.KIKU_coormap(lepix_courant_background_correction) > 0 Then
                Call apply_pattern_correction(lepix_courant_background_correction)
            End If

        End If

    End Sub
    Private Sub PB_FSD_background_MouseMove(sender As Object, e As MouseEventArgs) Handles PB_FSD_background.MouseMove

    End Sub
    ''' <summary>
    ''' Only marks the pattern-correction step as done on screen; no correction data changes.
    ''' </summary>
    Private Sub btn_validate_pattern_correction_Click(sender As Object, e As EventArgs) Handles btn_validate_pattern_correction.Click
        lbl_CHECK_PATTERN_CORRECTIONS.ForeColor = Color.GreenYellow
        PB_CHECK_PATTERN_CORRECTIONS.Visible = True
    End Sub
    ''' <summary>
    ''' Uses the same click-to-index mapping as PB_FSD_background_MouseDown, but the index goes to
    ''' Nud_Numero_Kiku and lepix_courant_background_correction is left unchanged.
    ''' </summary>
    Private Sub PB_FSD_mode_spot_MouseDown(sender As Object, e As MouseEventArgs) Handles PB_FSD_mode_spot.MouseDown
        If PB_FSD_mode_spot.Image IsNot Nothing Then
            PB_FSD_mode_spot.Width = PB_FSD_mode_spot.Image.Width()
            PB_FSD_mode_spot.Height = PB_FSD_mode_spot.Image.Height()
            Dim Ratio_Zoom_Pix_Largeur As Single = PB_FSD_mode_spot.Image.Width() / (lo_EBSD.NbpixX)
            Dim DecalDansPB As PointF
            DecalDansPB.X = e.X
            DecalDansPB.Y = e.Y
            NumPixXlocMouse = Int(DecalDansPB.X / Ratio_Zoom_Pix_Largeur)
            NumPixYlocMouse = Int(DecalDansPB.Y / Ratio_Zoom_Pix_Largeur)
            Dim Num_pix As Integer = NumPixYlocMouse * lo_EBSD.NbpixX + NumPixXlocMouse
            Num_pix = Math.Min(Math.Max(Num_pix, 0), lo_EBSD.nbpix - 1)
            ' Setting the value raises ValueChanged when it differs, and that handler runs the
            ' same check and correction, so a new pixel can be corrected twice.
            Nud_Numero_Kiku.Value = Num_pix
            If lo_EBSD.KIKU_coormap(Num_pix) > 0 Then
                Call apply_pattern_correction(Num_pix)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The Decimal value is used directly as the map index; any failure, such as an index outside
    ''' KIKU_coormap, is swallowed.
    ''' </summary>
    Private Sub Nud_Numero_Kiku_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Numero_Kiku.ValueChanged
        Try
            If lo_EBSD.KIKU_coormap(Nud_Numero_Kiku.Value) > 0 Then
                Call apply_pattern_correction(Nud_Numero_Kiku.Value)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DGW_Indexation_Phases_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DGW_Indexation_Phases.CellValidated
        Call actualise_phase_famille()
    End Sub
    Private Sub Btn_menu_My_Data_Click_1(sender As Object, e As EventArgs) Handles Btn_menu_My_Data.Click,
            Btn_menu_Calibration.Click,
            Btn_menu_Filtering.Click,
            Btn_menu_Indexation.Click,
            Btn_menu_Advanced.Click,
            Btn_menu_Mode_Spot.Click,
            Btn_menu_Materials.Click

        Try
            Call color_bouton_menu(FlowLayoutPanel10, 1)

            'recuperation du bouton presse et changement de sa couleur
            For Each ctrl In FlowLayoutPanel10.Controls
                If TypeOf (ctrl) Is Button Then
                    ctrl.ForeColor = Color.GhostWhite
                    ctrl.FlatAppearance.BorderSize = 0
                End If
            Next
            Dim mybouton As System.Windows.Forms.Button = sender
            ' The pressed button's back colour, with its alpha forced to 255, becomes its text and
            ' border colour, setting it apart from the GhostWhite text the loop gave the others.
            Dim c As System.Drawing.Color = System.Drawing.Color.FromArgb(255, mybouton.BackColor)
            mybouton.ForeColor = c
            mybouton.FlatAppearance.BorderColor = c
            mybouton.FlatAppearance.BorderSize = 1

            ' Tabs are chosen by control name, so renaming a button silently stops it from
            ' switching tabs.
            Select Case mybouton.Name
                Case "Btn_menu_Advanced"
                    Me.Tab_Control_INDEXATION.SelectedTab = TAB_Advanced
                Case "Btn_menu_Calibration"
                    Me.Tab_Control_INDEXATION.SelectedTab = TAB_Calibration
                Case "Btn_menu_Filtering"
                    Me.Tab_Control_INDEXATION.SelectedTab = TAB_Filtering
                Case "Btn_menu_Indexation"
                    Me.Tab_Control_INDEXATION.SelectedTab = TAB_Indexation
                Case "Btn_menu_Materials"
                    Me.Tab_Control_INDEXATION.SelectedTab = TAB_Materials
                Case "Btn_menu_Mode_Spot"
                    Me.Tab_Control_INDEXATION.SelectedTab = TAB_Mode_Spot
                Case "Btn_menu_My_Data"
                    Me.Tab_Control_INDEXATION.SelectedTab = TAB_My_Data
            End Select
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Indexation_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Call resize_bouton_menu(FlowLayoutPanel10, 1, 3000)
    End Sub
    ''' <summary>
    ''' Any change to a filter, colour or normalisation control reruns the correction for the
    ''' current pixel, then redraws the background; the correction calls read_options_background
    ''' first, so the redraw already uses the new color_code.
    ''' </summary>
    Private Sub NUD_Filter_Opt1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Filter_Opt1.ValueChanged,
        CbB_Color.SelectedIndexChanged,
        CbB_FilterType.SelectedIndexChanged,
        CB_Normalise.CheckedChanged,
        NUD_Normalise_Threshold.ValueChanged
        Try

            Call apply_pattern_correction(lepix_courant_background_correction)

            limageBDF = BMP_8bits_from_8bits_image(Pattern___Convert_Dble1D_to_Xbits_INDEXATION(BdF_1D, 1), Largeur, Hauteur, color_code)
            Call PicBox___Image_Zoom_and_TopLeftAlignment(PB_BdF, limageBDF, System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)
        Catch

        End Try


    End Sub
    ''' <summary>
    ''' Copies the colour, normalisation and filter controls into shared fields used by
    ''' apply_pattern_correction and the display code. Cases compare exact item text, so an item
    ''' that matches none leaves the earlier value in place.
    ''' </summary>
    Private Sub read_options_background()
        'Gestion du code couleur
        Select Case CbB_Color.SelectedItem
            Case "Gray Scale"
                color_code = "GRAYSCALE"


            Case "Blue"
                color_code = "BLUE"
            Case "Red"
                color_code = "RED"
            Case "Green"
                color_code = "GREEN"
            Case "Colored"
                color_code = "JET"
            Case "Negative"
                color_code = "NEGATIVE"
        End Select

        'Gestion  de la normalisation
        If CB_Normalise.Checked = True Then
            IsNormalised = True
            NormThreshold = NUD_Normalise_Threshold.Value
        Else
            ' When unchecked, only IsNormalised changes; NormThreshold keeps its last value.
            IsNormalised = False
        End If

        'Gestion du filtrage
        IsFiltered = True
        If IsFiltered = True Then
            FilterName = CbB_FilterType.SelectedItem
            Select Case FilterName
                Case "Binning-based"
                    FilterCodeNb = 1
                    Binning_bdf = NUD_Filter_Opt1.Value
                    DLL_Opt1 = Binning_bdf
                    DLL_Opt2 = 0S
                    DLL_Opt3 = 0S
                    DLL_Opt4 = 0S

                Case "Gaussian blurr"
                    FilterCodeNb = 2
                    Gaussian_Radius = NUD_Filter_Opt1.Value
                    DLL_Opt1 = Gaussian_Radius
                    DLL_Opt2 = 0S
                    DLL_Opt3 = 0S
                    DLL_Opt4 = 0S
                ' FFT Bandpass takes its four options from the FFT_* fields rather than from
                ' NUD_Filter_Opt1.
                Case "FFT Bandpass"
                    FilterCodeNb = 3
                    DLL_Opt1 = FFT_Fc_High
                    DLL_Opt2 = FFT_Fc_Low
                    DLL_Opt3 = FFT_Wd_High
                    DLL_Opt4 = FFT_Wd_Low
                ' Background Image only sets the code to 0; DLL_Opt1 to DLL_Opt4 keep whatever the
                ' previous filter left.
                Case "Background Image"
                    FilterCodeNb = 0
            End Select
        Else
            IsFiltered = False
            FilterCodeNb = 0
        End If


    End Sub

    ''' <summary>
    ''' Subtracts the background pixel by pixel, stretches the result linearly to 0..255, then
    ''' zeroes everything outside a centred circle. image_bdf must be at least as long as
    ''' image_brut.
    ''' </summary>
    Function correction_BDF(image_brut() As Single, image_bdf() As Single) As Array
        Dim N1 As Integer = image_brut.Length
        Dim image_cor(N1 - 1) As Single

        For i = 0 To N1 - 1
            image_cor(i) = image_brut(i) - image_bdf(i)
        Next

        Dim value_min As Double = image_cor.AsParallel().Min()
        Dim value_max As Double = image_cor.AsParallel().Max()
        ' Example: differences from -10 to 40 give coef_norm = 255/50 = 5.1, so -10 maps to 0, 15
        ' to 127.5 and 40 to 255.
        Dim coef_norm As Double = 255 / (value_max - value_min)

        For i = 0 To N1 - 1
            image_cor(i) = (image_cor(i) - value_min) * coef_norm
        Next

        ' ind starts at -1 and is incremented first, walking the image row by row with X varying
        ' fastest.
        Dim ind As Int64 = -1
        For jj = 0 To param_scan.Acquisition_settings_Resolution_Y - 1
            For ii = 0 To param_scan.Acquisition_settings_Resolution_X - 1
                ind = ind + 1
                ' A pixel is cleared when its squared distance from the centre exceeds X*Y/4, a
                ' circle of radius sqrt(X*Y)/2. For 100 by 100, corner (0,0) gives 2500+2500 =
                ' 5000 > 2500 and is zeroed, matching the stretched minimum.
                If ((jj - param_scan.Acquisition_settings_Resolution_Y / 2) ^ 2 + (ii - param_scan.Acquisition_settings_Resolution_X / 2) ^ 2 > param_scan.Acquisition_settings_Resolution_Y * param_scan.Acquisition_settings_Resolution_X / 4) Then
                    image_cor(ind) = 0
                End If
            Next
        Next


        Return image_cor
    End Function
    ''' <summary>
    ''' Lets the user pick a .bmp, .dat or *kiku.torvatro file, sets FILETYPE from its extension and
    ''' loads it. The map boxes are cleared before the dialog opens, so they stay empty even if it
    ''' is cancelled.
    ''' </summary>
    Private Sub btn_open_bdf_Click(sender As Object, e As EventArgs)


        OpenFileDialog_BDF.Title = "Open backgroung image"
        OpenFileDialog_BDF.InitialDirectory = DirName_TORVATRO
        OpenFileDialog_BDF.Filter = "Btimap files *.bmp, *.dat, *kiku.torvatro|*.bmp;*.dat;*kiku.torvatro"

        PB_Carto.Image = Nothing
        PB_Carto.BackgroundImage = Nothing
        PB_phase_map.Image = Nothing
        PB_phase_map.BackgroundImage = Nothing
        PB_BC.Image = Nothing
        PB_BC.BackgroundImage = Nothing
        PB_MAD.Image = Nothing
        PB_MAD.BackgroundImage = Nothing

        If OpenFileDialog_BDF.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call debut_PGB_indexation("Opening data")

            DirName = Path.GetDirectoryName(OpenFileDialog_BDF.FileName)
            datafilefull = Path.GetFullPath(OpenFileDialog_BDF.FileName)

            ' Takes the last three characters, so "kiku.torvatro" gives "tro" and ".dat" gives "dat".
            ' A ".bmp" leaves FILETYPE as it was.
            FileExtension = Mid(datafilefull, Len(datafilefull) - 2, 4)
            FileExtension = StrConv(FileExtension, VbStrConv.Lowercase)
            FileSansExt = Path.GetFileNameWithoutExtension(OpenFileDialog_BDF.FileName)
            If FileExtension = "tro" Then
                FILETYPE = "TORVATRO"
            End If
            If FileExtension = "dat" Then
                FILETYPE = "NORDIF"
            End If

            lbl_data1.Text = datafilefull

            PB_calibration_map.Image = Nothing
            PB_calibration_map.BackgroundImage = Nothing

            TV_data.Visible = True

            ' TORVATRO files get their parameters from set_param_torvatro; NORDIF files read
            ' Setting.txt from the chosen file's folder. With a .bmp, the previous FILETYPE
            ' decides the branch.
            Select Case FILETYPE
                Case "TORVATRO"
                    Call set_param_torvatro()
                    Call ouverture_fichier()
                Case "NORDIF"
                    Call Open_Settings_nordif(DirName & "\" & "Setting.txt")
                    Call ouverture_fichier()

                    Dim lOut As System.Drawing.Image
                    lOut = New Bitmap(PB_calibration_map.Width, PB_calibration_map.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                    PB_calibration_map.DrawToBitmap(lOut, New System.Drawing.Rectangle(0, 0, lOut.Width, lOut.Height))
                    lOut.Dispose()

            End Select


            Call fin_PGB_indexation()

            ' Each Minimum and Maximum is set before its Value because NumericUpDown rejects a
            ' Value outside its range. Start bounds are zero-based and end bounds one-based: for
            ' 250 pixels, X_min spans 0..249 and X_max 1..250, and the defaults 0 and 250 cover
            ' the whole area.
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
            ' The map bounds are one-based, running from 1 to the pixel count.
            NUD_Xmap_min.Minimum = 1
            NUD_Xmap_min.Maximum = param_scan.area_NbpixX
            NUD_Xmap_min.Value = 1
            NUD_Xmap_max.Minimum = 1
            NUD_Xmap_max.Maximum = param_scan.area_NbpixX
            NUD_Xmap_max.Value = param_scan.area_NbpixX
            NUD_Xmap_stp.Minimum = 1
            NUD_Xmap_stp.Maximum = param_scan.area_NbpixX
            ' For 250 pixels this gives 12. Below 20 pixels it would give 0, so it is raised to the
            ' Minimum of 1.
            NUD_Xmap_stp.Value = Math.Max(1, Int(param_scan.area_NbpixX / 20))
            NUD_Ymap_min.Minimum = 1
            NUD_Ymap_min.Maximum = param_scan.area_NbpixY
            NUD_Ymap_min.Value = 1
            NUD_Ymap_max.Minimum = 1
            NUD_Ymap_max.Maximum = param_scan.area_NbpixY
            NUD_Ymap_max.Value = param_scan.area_NbpixY
            NUD_Ymap_stp.Minimum = 1
            NUD_Ymap_stp.Maximum = param_scan.area_NbpixY
            NUD_Ymap_stp.Value = Math.Max(1, Int(param_scan.area_NbpixY / 20))

        End If
    End Sub
    ''' <summary>
    ''' Updates the progress label and bars for step i out of lemax; lemax = 0 blanks the label and
    ''' leaves the bars alone.
    ''' </summary>
    Sub active_PGB_indexation(i As Single, lemax As Single)
        If lemax = 0 Then
            lbl_pgbar.Text = " "
        Else
            ' Below half a percent, integer rounding gives 0, so one decimal is shown: i = 0 of
            ' 1000 gives 0.1%, while i = 499 gives 50%. Either way the figure is capped at 100.
            If Math.Round(100 * (i + 1) / lemax, 0) = 0 Then
                lbl_pgbar.Text = System.Math.Min(System.Math.Round(100 * (i + 1) / lemax, 1), 100).ToString + "%"
            Else
                lbl_pgbar.Text = System.Math.Min(System.Math.Round(100 * (i + 1) / lemax, 0), 100).ToString + "%"
            End If
        End If

        If lemax = 0 Then Exit Sub
        ' The thumb PanFgPGB is centred at the fraction (i+1)/lemax of the background width, e.g.
        ' at 150 for i = 149 and lemax = 300 on a 300-wide bar.
        PanFgPGB.Location = New Drawing.Point(Math.Round(Math.Round(PanBgPGB.Width * (i + 1) / lemax) - PanFgPGB.Width / 2), 2)
        ' Past halfway, PnPG2 ends at the thumb's left edge with width Width*(1 - i/lemax), e.g.
        ' 100 for i = 200 of 300 on a 300-wide bar; before that it grows from the left edge.
        ' DoEvents lets the form repaint while the caller's loop runs.
        If i / lemax > 0.5 Then
            Application.DoEvents()
            PnPG2.Width = Math.Round(PanBgPGB.Width * (1 - i / lemax))
            PnPG2.Location = New Drawing.Point(PanFgPGB.Location.X - PnPG2.Width, 3)
        Else
            Application.DoEvents()
            PnPG2.Width = Math.Round(PanBgPGB.Width * (i + 1) / lemax)
            PnPG2.Location = New Drawing.Point(0, 3)
        End If

    End Sub
    ''' <summary>
    ''' Hides the progress panel, lets the form repaint and restores the default cursor.
    ''' </summary>
    Sub fin_PGB_indexation()
        Panel_progressbar.Visible = False
        Application.DoEvents()
        Me.Cursor = Cursors.Default
    End Sub
End Class
