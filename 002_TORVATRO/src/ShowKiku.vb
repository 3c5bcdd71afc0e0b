' Displays one stored pattern at a time, picked by map pixel, as an adjustable image on
' PB_ShowKiku. ShowKiku_MAIN looks up the pixel's offset in lo_EBSD.KIKU_coormap and reads the
' pattern as Single values. It can divide the pattern by a background image, then passes it to the
' native SHOWPATTERN_INT1D routine with normalisation and filter settings. The integer result
' becomes an 8-bit bitmap in the chosen colour code. Settings live in private fields:
' ShowKiku___Read_GUI copies control values into them and ShowKiku___Update_GUI writes them back.
' EventsOn stays False during load and during each redraw, so handlers fired by code-driven
' control changes do nothing.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Accord.Imaging.Converters
Imports System.Math

Imports TORVATRO.MOD_File_and_Directory
Imports TORVATRO.MOD_Pattern
Imports TORVATRO.MOD_Graphics


Public Class ShowKiku

#Region "DLL Patterncorrection_Quick"
    ''' <summary>
    ''' Every argument is ByRef, so passing an array's element 0 hands the native code the address
    ''' of the array's storage. It reads W*H Single values from Raw_Sng1D and writes W*H Integer
    ''' values into Filtered_Int1D, so the caller must size both buffers to at least W*H.
    ''' </summary>
    <DllImport("Pattern_Correction_Quick.dll", EntryPoint:="SHOWPATTERN_INT1D", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub SHOWPATTERN_INT1D(ByRef W As Integer, ByRef H As Integer, ByRef Raw_Sng1D As Single, ByRef pixoct_sortie As Integer, ByRef IsNormalised As Boolean, ByRef Threshold As Single, ByRef Filter_CodeNb As Integer, ByRef Opt1 As Single, ByRef Opt2 As Single, ByRef Opt3 As Single, ByRef Opt4 As Single, ByRef Filtered_Int1D As Integer, ByRef err As Integer)
    End Sub
    ''' <summary>
    ''' Same argument layout as SHOWPATTERN_INT1D, but the filtered result is written as Single
    ''' values instead of Integer.
    ''' </summary>
    <DllImport("Pattern_Correction_Quick.dll", EntryPoint:="SHOWPATTERN_SNG1D", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub SHOWPATTERN_SNG1D(ByRef W As Integer, ByRef H As Integer, ByRef Raw_Sng1D As Single, ByRef pixoct_sortie As Integer, ByRef IsNormalised As Boolean, ByRef Threshold As Single, ByRef Filter_CodeNb As Integer, ByRef Opt1 As Single, ByRef Opt2 As Single, ByRef Opt3 As Single, ByRef Opt4 As Single, ByRef Filtered_Sng1D As Single, ByRef err As Integer)
    End Sub
#End Region

#Region "Variables"
    '------ Window Size ------
    Private SK_WindowSize_DefaultW As Integer
    Private SK_WindowSize_DefaultH As Integer

    '------ Kiku Pictbox ------
    Private SK_PB_Wmin As Integer
    Private SK_PB_Hmin As Integer

    '------ Controls in startmeup_UI ------
    Private SK_WindowSize_Htop As Integer
    Private SK_WindowSize_Hbot As Integer

    '------ Minimum Window Size ------
    Private SK_WindowSize_Wmin As Integer
    Private SK_WindowSize_Hmin As Integer

    ''' <summary>
    ''' Every GUI handler checks this flag first. It is False until the first display finishes and
    ''' while ShowKiku_MAIN runs, so setting controls from code does not start a second redraw.
    ''' </summary>
    Private EventsOn As Boolean = False

    '------ Global Variable ------
    Private Shift_First_Pattern As Long ' lo_EBSD.Shift_First_Pattern
    ''' <summary>
    ''' Map pixel currently shown; every handler redraws this same pixel after changing a setting.
    ''' </summary>
    Private Previous_Kiku_LePix As Integer

    ''' <summary>
    ''' Pattern geometry copied once from lo_EBSD at load; every buffer in the form is Kiku_W*Kiku_H
    ''' long.
    ''' </summary>
    Private Kiku_PixOct As Integer
    Private Kiku_H As Integer
    Private Kiku_W As Integer

    '-- PARAMETERS between GUI and Algorithm
    Private Color_Code As String
    Private IsNormalised As Boolean
    Private NormThreshold As Single
    Private IsFiltered As Boolean
    Private FilterName As String
    ''' <summary>
    ''' 1 for binning, 2 for Gaussian and 3 for FFT; 0 makes the native routine apply no filter,
    ''' which Read_GUI uses for "Background Image" and for the raw pattern.
    ''' </summary>
    Private FilterCodeNb As Integer

    '-- Filters Parameters
    Private Gaussian_Radius As Integer

    ''' <summary>
    ''' Holds one divisor per pattern pixel; ShowKiku_MAIN reads it only when BkgdImage_IsLoaded is
    ''' True and the background filter is chosen.
    ''' </summary>
    Private BkgdImage_Sng1D() As Single
    Private BkgdImage_IsLoaded As Boolean
    Private BkgdImg_Allowed_Extensions() As String
    Private Binning As Integer
    Private FFT_Fc_High As Single
    Private FFT_Fc_Low As Single
    Private FFT_Wd_High As Single
    Private FFT_Wd_Low As Single

    ''' <summary>
    ''' Filter-specific arguments for the native call; binning and Gaussian fill only Opt1, while
    ''' FFT Bandpass fills all four from the FFT_ fields.
    ''' </summary>
    Private DLL_Opt1 As Single
    Private DLL_Opt2 As Single
    Private DLL_Opt3 As Single
    Private DLL_Opt4 As Single

    Private NoPattern_TextParam As GraphStr_TextRelativPosParameters

    ''' <summary>
    ''' Window drag and maximise state: GV_leX and GV_leY keep the cursor offset inside the form,
    ''' and GV_leresize records whether the form is maximised.
    ''' </summary>
    Private GV_newpoint As New System.Drawing.Point
    Private GV_leX As Integer
    Private GV_leY As Integer
    Private GV_leresize As Boolean
#End Region

#Region "Programm - TORVATRO"
    ''' <summary>
    ''' The order matters: the fields must exist before the controls are sized from them, and
    ''' Update_GUI then overwrites the provisional control values from the fields before the first
    ''' display.
    ''' </summary>
    Private Sub ShowKiku_Load(sender As Object, e As EventArgs) Handles Me.Load
        '== TIPS ==:
        ' Almost everything is DONE in the GUI; then Algorithm and GUI are separated.
        ' There is an "Update_GUI()" Sub to properly manage the GUI.
        ' There is a general "ShowKiku_MAIN()" Sub that run the correct action regarding the GUI values.


        '------ Initialisation of the Global Variables ------
        Call ShowKiku___Initialize_GV()

        '------ Initialisation of the GUI ------
        Call ShowKiku___Initialize_GUI()

        '------ Update GUI ---
        Call ShowKiku___Update_GUI(True)

        '---- Run the MAIN Sub ---
        Call ShowKiku_MAIN(Previous_Kiku_LePix)

        EventsOn = True
    End Sub

    Private Sub ShowKiku___Initialize_GV()
        'Global Variable
        Kiku_PixOct = lo_EBSD.KIKU_pixoct
        Kiku_W = lo_EBSD.KIKU_largeur
        Kiku_H = lo_EBSD.KIKU_hauteur

        ' Scans from pixel 0 to the first pixel whose coormap entry is positive, so the form opens
        ' on a pixel that has a stored pattern.
        Previous_Kiku_LePix = 0
        Do While lo_EBSD.KIKU_coormap(Previous_Kiku_LePix) <= 0
            Previous_Kiku_LePix += 1
        Loop

        Shift_First_Pattern = lo_EBSD.KIKU_Shift

        SK_WindowSize_DefaultW = 502
        SK_WindowSize_DefaultH = 587

        SK_WindowSize_Htop = 122
        SK_WindowSize_Hbot = 27

        SK_PB_Wmin = 440
        ' Keeps the picture box at the pattern's aspect ratio; for a 400x300 pattern, 300/400*440
        ' = 330 px high.
        SK_PB_Hmin = Kiku_H / Kiku_W * SK_PB_Wmin

        SK_WindowSize_Wmin = SK_WindowSize_DefaultW
        ' With that 330 px box, the minimum window height is 122 + 330 + 27 = 479 px, room for the
        ' top controls, the picture and the bottom strip.
        SK_WindowSize_Hmin = SK_WindowSize_Htop + SK_PB_Hmin + SK_WindowSize_Hbot

        '----- INITALISATION OF VARIABLES -----
        Color_Code = "GRAYSCALE"
        IsNormalised = True
        NormThreshold = 3.0
        IsFiltered = True
        FilterName = "Binning-based"
        Binning = 4
        ' Gaussian radius defaults to 2% of the smaller side, never below 1; a 400x300 pattern
        ' gives 300*0.02 = 6 px.
        Gaussian_Radius = Max(1, CInt(Min(Kiku_H, Kiku_W) * 0.02))
        FFT_Fc_High = 3
        FFT_Fc_Low = 50.0
        FFT_Wd_High = 1.5
        FFT_Wd_Low = 25

        '------- Background image variables -----
        BkgdImage_IsLoaded = False
        ' The first two entries are TIFF files; the third is the project's own background
        ' extension, which btn_LoadBkgdImg_Click reads through a different reader.
        ReDim BkgdImg_Allowed_Extensions(2)
        BkgdImg_Allowed_Extensions(0) = ".tiff"
        BkgdImg_Allowed_Extensions(1) = ".tif"
        BkgdImg_Allowed_Extensions(2) = GV_EBSD.Ext_BKGD


        ' ----- INITIALISATION GRAPHIC VARIABLES -----
        ' No Pattern
        NoPattern_TextParam.disposition = "CENTRE"
        ' The font size is 5% of the pattern height in pattern pixels, so a 300 px high pattern
        ' gives 15; ShowKiku___Case_NoPattern scales it to screen size.
        NoPattern_TextParam.font = New System.Drawing.Font("Candara", CSng(Kiku_H * 0.05), Drawing.FontStyle.Bold)
        NoPattern_TextParam.color = Color.GhostWhite
    End Sub

    Private Sub ShowKiku___Initialize_GUI()
        'On affiche la PB a vide avec la barre horizontale
        PB_ShowKiku.MinimumSize = New Size(SK_PB_Wmin, SK_PB_Hmin)

        'We put the window at its default size
        Me.MinimumSize = New Size(SK_WindowSize_Wmin, SK_WindowSize_Hmin)
        Me.Size = New Size(SK_WindowSize_Wmin, SK_WindowSize_Hmin)

        'Pattern Display Groupbox
        CbB_Color.SelectedItem = CbB_Color.Items.Item(0)
        ' These values are provisional; Load calls ShowKiku___Update_GUI next, which sets the
        ' checkbox, radio buttons and threshold from the fields.
        CB_Normalise.Checked = 0
        lbl_NUD_Normalise.Enabled = 0
        NUD_Normalise_Threshold.Enabled = 0
        NUD_Normalise_Threshold.Value = 3
        NUD_Normalise_Threshold.Minimum = 0.1
        NUD_Normalise_Threshold.Maximum = 1000
        NUD_Normalise_Threshold.DecimalPlaces = 2
        NUD_Normalise_Threshold.Increment = 0.1

        'Image visible
        lbl_kiku_name.Visible = True

        'Image the proper size
        PB_ShowKiku.BackgroundImageLayout = ImageLayout.Zoom

        'Filter Options Groupbox
        RB_RawPattern.Checked = 1
        RB_FilteredPattern.Checked = 0

        ' Filter options stay visible but disabled until the filtered-pattern radio button is
        ' selected.
        GroupBox_Pattern.Visible = 1
        GroupBox_Pattern.Enabled = 1
        GroupBox_Filtering.Visible = 1
        GroupBox_Filtering.Enabled = 0
        Call ShowKiku___Update_GUI_FilterRegion()
    End Sub

#End Region

    ''' <summary>
    ''' Reads the current controls, then builds and draws the image for map pixel lepix, or a "No
    ''' Pattern" placeholder when that pixel has no stored pattern.
    ''' </summary>
    Public Sub ShowKiku_MAIN(ByVal lepix As Integer)
        EventsOn = False

        '--- Variables Initialisation ---
        Dim The_Pattern_Sng1D() As Single
        Dim Filtered_Int1D As Integer()
        Dim Shift_Pattern As Integer
        Dim Img_Out_8bits As Global.System.Drawing.Bitmap
        Dim err As Integer
        Dim i As Integer

        Previous_Kiku_LePix = lepix

        '------- Init PB -------
        PB_ShowKiku.Refresh()

        '------- Get Lepix ---------
        Shift_Pattern = lo_EBSD.KIKU_coormap(lepix)

        '------- If Pattern ----------
        If Shift_Pattern > 0 Then

            ' Reading the controls first makes the colour, normalisation and filter choices on
            ' screen win over the stored fields.
            Call ShowKiku___Read_GUI()

            'Récupération Du Pattern au format sng1D
            The_Pattern_Sng1D = Pattern___Sng1D_from_BinaryFile_EXPLICIT(Shift_First_Pattern, Shift_Pattern, Kiku_PixOct, Kiku_W, Kiku_H)

            '----- Removing the background -----
            If IsFiltered And FilterName = "Background Image" And BkgdImage_IsLoaded Then
                For i = 0 To Kiku_W * Kiku_H - 1
                    The_Pattern_Sng1D(i) = The_Pattern_Sng1D(i) / BkgdImage_Sng1D(i)
                Next
            End If

            'Affichage du pattern en utilisant : Pattern_Correction.dll
            err = 1
            ' Output buffer sized to W*H so the native routine's writes stay inside it.
            ReDim Filtered_Int1D(Kiku_W * Kiku_H - 1)

            ' The output depth of 1 matches the 1 given to Pattern___Convert_Int1D_to_Xbits below,
            ' so the result is turned into 8-bit values for the 8-bit bitmap.
            SHOWPATTERN_INT1D(Kiku_W, Kiku_H, The_Pattern_Sng1D(0), 1, IsNormalised, NormThreshold, FilterCodeNb, DLL_Opt1, DLL_Opt2, DLL_Opt3, DLL_Opt4, Filtered_Int1D(0), err)

            'Convertion du résultat en Bitmap
            Img_Out_8bits = BMP_8bits_from_8bits_image(Pattern___Convert_Int1D_to_Xbits(Filtered_Int1D, 1), Kiku_W, Kiku_H, Color_Code)


            'Affichage IMG
            Call PicBox___Image_Zoom_and_TopLeftAlignment_modifben_background(PB_ShowKiku, Img_Out_8bits, System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor)
        Else
            'Case Without Pattern
            Call ShowKiku___Case_NoPattern()
        End If

        EventsOn = True
    End Sub

    ''' <summary>
    ''' Pushes the fields into the controls. Colour and normalisation handlers pass False because
    ''' the filter option controls have not changed.
    ''' </summary>
    Private Sub ShowKiku___Update_GUI(Optional ByVal update_filter_region As Boolean = True)
        '------ Values Management -------
        If IsFiltered Then
            RB_FilteredPattern.Checked = True
            RB_RawPattern.Checked = False
            GroupBox_Filtering.Enabled = True
        Else
            RB_FilteredPattern.Checked = False
            RB_RawPattern.Checked = True
            GroupBox_Filtering.Enabled = False
        End If

        If update_filter_region Then Call ShowKiku___Update_GUI_FilterRegion()

        ' A code with no match leaves the combo selection unchanged.
        Select Case Color_Code
            Case "GRAYSCALE"
                CbB_Color.SelectedItem = "Gray Scale"
            Case "BLUE"
                CbB_Color.SelectedItem = "Blue"
            Case "RED"
                CbB_Color.SelectedItem = "Red"
            Case "GREEN"
                CbB_Color.SelectedItem = "Green"
            Case "JET"
                CbB_Color.SelectedItem = "Colored"
            Case "NEGATIVE"
                CbB_Color.SelectedItem = "Negative"
        End Select

        If IsNormalised Then
            CB_Normalise.Checked = True
            NUD_Normalise_Threshold.Enabled = True
            lbl_NUD_Normalise.Enabled = True
            ' The threshold is written in both branches, so the last value stays visible even
            ' while the control is disabled.
            NUD_Normalise_Threshold.Value = NormThreshold
        Else
            CB_Normalise.Checked = False
            NUD_Normalise_Threshold.Enabled = False
            lbl_NUD_Normalise.Enabled = False
            NUD_Normalise_Threshold.Value = NormThreshold
        End If
    End Sub

    ''' <summary>
    ''' Hides all option controls, then shows only those used by FilterName; "FFT Bandpass" shows
    ''' none of them.
    ''' </summary>
    Private Sub ShowKiku___Update_GUI_FilterRegion()
        'We reset the setup of filter option 
        lbl_Filter_Opt1.Visible = 0
        NUD_Filter_Opt1.Visible = 0
        btn_LoadBkgdImg.Visible = 0
        btn_CmpBkgdImg.Visible = 0
        ' FilterName must be one of the combo's items for the selection to match.
        CbB_FilterType.SelectedItem = FilterName

        Select Case FilterName
            Case "Binning-based"
                lbl_Filter_Opt1.Visible = 1
                lbl_Filter_Opt1.Enabled = True
                lbl_Filter_Opt1.Text = "Binning"
                NUD_Filter_Opt1.Visible = 1
                NUD_Filter_Opt1.Enabled = True
                NUD_Filter_Opt1.Minimum = 2
                ' Minimum and Maximum are set before Value because a NumericUpDown throws when
                ' Value falls outside its range. For 400x300 the binning range is 2..30, so the
                ' default of 4 fits while the smaller side is at least 40.
                NUD_Filter_Opt1.Maximum = CInt(Min(Kiku_H, Kiku_W) / 10)
                NUD_Filter_Opt1.DecimalPlaces = 0
                NUD_Filter_Opt1.Increment = 1
                NUD_Filter_Opt1.Value = Binning
            Case "Gaussian blurr"
                lbl_Filter_Opt1.Visible = 1
                lbl_Filter_Opt1.Enabled = True
                lbl_Filter_Opt1.Text = "Radius [px]"
                NUD_Filter_Opt1.Visible = 1
                NUD_Filter_Opt1.Enabled = True
                NUD_Filter_Opt1.Minimum = 1
                ' The Gaussian radius may go up to half the smaller side, e.g. 150 px for a
                ' 400x300 pattern.
                NUD_Filter_Opt1.Maximum = CInt(Min(Kiku_H, Kiku_W) / 2)
                NUD_Filter_Opt1.DecimalPlaces = 0
                NUD_Filter_Opt1.Increment = 1
                NUD_Filter_Opt1.Value = Gaussian_Radius
            Case "Background Image"
                btn_CmpBkgdImg.Visible = True
                btn_LoadBkgdImg.Visible = True
                btn_LoadBkgdImg.Enabled = True
                ' The button's colour and text show whether a background is already held in
                ' BkgdImage_Sng1D.
                If BkgdImage_IsLoaded Then
                    btn_LoadBkgdImg.BackColor = Color.GreenYellow
                    btn_LoadBkgdImg.ForeColor = Color.FromArgb(38, 46, 54)
                    btn_LoadBkgdImg.Text = "Loaded"
                Else
                    btn_LoadBkgdImg.BackColor = Color.DodgerBlue
                    btn_LoadBkgdImg.ForeColor = Color.GhostWhite
                    btn_LoadBkgdImg.Text = "Load Image"
                End If
            Case "FFT Bandpass"
        End Select
    End Sub

    ''' <summary>
    ''' Copies the controls into the fields and derives FilterCodeNb and the DLL_Opt values that
    ''' ShowKiku_MAIN passes to the native routine.
    ''' </summary>
    Private Sub ShowKiku___Read_GUI()
        Select Case CbB_Color.SelectedItem
            Case "Gray Scale"
                Color_Code = "GRAYSCALE"
            Case "Blue"
                Color_Code = "BLUE"
            Case "Red"
                Color_Code = "RED"
            Case "Green"
                Color_Code = "GREEN"
            Case "Colored"
                Color_Code = "JET"
            Case "Negative"
                Color_Code = "NEGATIVE"
        End Select

        If CB_Normalise.Checked Then
            IsNormalised = True
            ' The threshold is read only while normalisation is checked, so unchecking keeps the
            ' last value for the next time it is switched on.
            NormThreshold = NUD_Normalise_Threshold.Value
        Else
            IsNormalised = False
        End If

        If RB_FilteredPattern.Checked Then
            IsFiltered = True
        Else
            IsFiltered = False
        End If

        If IsFiltered Then
            FilterName = CbB_FilterType.SelectedItem

            Select Case FilterName
                Case "Binning-based"
                    FilterCodeNb = 1
                    Binning = NUD_Filter_Opt1.Value
                    DLL_Opt1 = Binning
                    DLL_Opt2 = 0
                    DLL_Opt3 = 0
                    DLL_Opt4 = 0
                Case "Gaussian blurr"
                    FilterCodeNb = 2
                    Gaussian_Radius = NUD_Filter_Opt1.Value
                    DLL_Opt1 = Gaussian_Radius
                    DLL_Opt2 = 0
                    DLL_Opt3 = 0
                    DLL_Opt4 = 0
                Case "FFT Bandpass"
                    FilterCodeNb = 3
                    ' NYI
                    DLL_Opt1 = FFT_Fc_High
                    DLL_Opt2 = FFT_Fc_Low
                    DLL_Opt3 = FFT_Wd_High
                    DLL_Opt4 = FFT_Wd_Low
                ' Code 0 means the native call applies no filter; for this choice the correction
                ' is the division done in ShowKiku_MAIN, and the DLL_Opt fields keep their
                ' previous values.
                Case "Background Image"
                    FilterCodeNb = 0 ' NYI
            End Select
        Else
            IsFiltered = False
            FilterCodeNb = 0
            ' Bypass the filters
        End If
    End Sub

    ''' <summary>
    ''' Draws an all-zero W*H 8-bit image and writes "No Pattern" at its centre.
    ''' </summary>
    Private Sub ShowKiku___Case_NoPattern()
        Dim The_Pattern() As Byte
        Dim kiku_font_size As Single
        Dim g As Graphics

        'No Pattern case resolved here.
        'Creation IMG vide
        ReDim The_Pattern(Kiku_H * Kiku_W - 1)

        'Init Pictbox_ShowKiku
        Call PicBox___Image_Zoom_and_TopLeftAlignment(PB_ShowKiku, BMP_8bits_from_8bits_image(The_Pattern, Kiku_W, Kiku_H, "GRAYSCALE"), System.Drawing.Drawing2D.InterpolationMode.HighQualityBilinear)

        'Get FontSize
        kiku_font_size = Min(PB_ShowKiku.Size.Width / Kiku_W, PB_ShowKiku.Size.Height / Kiku_H) 'valeur du scale de la PB
        ' The text goes straight onto the control's surface through a Graphics object that is
        ' disposed right after drawing.
        g = PB_ShowKiku.CreateGraphics
        Graphics___draw_Text(g, kiku_font_size, "No Pattern", Kiku_W / 2, Kiku_H / 2, NoPattern_TextParam)
        g.Dispose()
    End Sub

#Region "GUI"
    ''' <summary>
    ''' The field follows the radio button, the controls are refreshed, and the same pixel is
    ''' redrawn; RB_FilteredPattern_Click mirrors this.
    ''' </summary>
    Private Sub RB_RawPattern_Click(sender As Object, e As EventArgs) Handles RB_RawPattern.Click
        If EventsOn Then
            If RB_RawPattern.Checked Then
                IsFiltered = False
            Else
                IsFiltered = True
            End If
            Call ShowKiku___Update_GUI()

            'Relancement de l'affichage
            Call ShowKiku_MAIN(Previous_Kiku_LePix)
        End If
    End Sub

    Private Sub RB_FilteredPattern_Click(sender As Object, e As EventArgs) Handles RB_FilteredPattern.Click
        If EventsOn Then
            If RB_FilteredPattern.Checked Then
                IsFiltered = True
            Else
                IsFiltered = False
            End If
            Call ShowKiku___Update_GUI()

            'Relancement de l'affichage
            Call ShowKiku_MAIN(Previous_Kiku_LePix)
        End If
    End Sub

    ''' <summary>
    ''' Maps the combo text to the colour code, refreshes the controls without touching the filter
    ''' region, and redraws.
    ''' </summary>
    Private Sub CbB_Color_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbB_Color.SelectedIndexChanged
        If EventsOn Then
            Select Case CbB_Color.SelectedItem
                Case "Gray Scale"
                    Color_Code = "GRAYSCALE"
                Case "Blue"
                    Color_Code = "BLUE"
                Case "Red"
                    Color_Code = "RED"
                Case "Green"
                    Color_Code = "GREEN"
                Case "Colored"
                    Color_Code = "JET"
                Case "Negative"
                    Color_Code = "NEGATIVE"
            End Select

            Call ShowKiku___Update_GUI(False)

            'Relancement de l'affichage
            Call ShowKiku_MAIN(Previous_Kiku_LePix)
        End If
    End Sub

    Private Sub CB_Normalise_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Normalise.CheckedChanged
        If EventsOn Then
            If CB_Normalise.Checked Then
                IsNormalised = True
            Else
                IsNormalised = False
            End If
            Call ShowKiku___Update_GUI(False)

            'Relancement de l'affichage
            Call ShowKiku_MAIN(Previous_Kiku_LePix)
        End If
    End Sub

    ''' <summary>
    ''' Only redraws; ShowKiku_MAIN picks up the new threshold through ShowKiku___Read_GUI.
    ''' </summary>
    Private Sub NUD_Normalise_Threshold_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Normalise_Threshold.ValueChanged
        If EventsOn Then
            'Relancement de l'affichage
            Call ShowKiku_MAIN(Previous_Kiku_LePix)
        End If
    End Sub

    ''' <summary>
    ''' Stores the filter name, rebuilds the option controls for it, and redraws with that filter.
    ''' </summary>
    Private Sub ShowKiku_FilterType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CbB_FilterType.SelectedIndexChanged
        If EventsOn Then
            FilterName = CbB_FilterType.SelectedItem

            Call ShowKiku___Update_GUI_FilterRegion()

            'Relancement de l'affichage
            Call ShowKiku_MAIN(Previous_Kiku_LePix)
        End If
    End Sub

    ''' <summary>
    ''' Redraws; ShowKiku___Read_GUI copies the option value into Binning or Gaussian_Radius,
    ''' depending on the filter.
    ''' </summary>
    Private Sub NUD_Filter_Opt1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        If EventsOn Then
            'Relancement de l'affichage
            Call ShowKiku_MAIN(Previous_Kiku_LePix)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a background file and reads it into BkgdImage_Sng1D. The image is
    ''' accepted only when it has the same width, height and bytes per pixel as the patterns.
    ''' </summary>
    Private Sub btn_LoadBkgdImg_Click(sender As Object, e As EventArgs) Handles btn_LoadBkgdImg.Click
        Dim folder As String
        Dim DialogInfo As OpenDialogInfo
        Dim bool_error As Boolean
        Dim H, W, Pixoct As Integer

        If EventsOn Then
            folder = DirName_TORVATRO + "\"
            DialogInfo = Directory___OpenFileDialog(OpenFileDialog_ShowKiku, folder, "Select a background image", Nothing, BkgdImg_Allowed_Extensions)
            With DialogInfo
                ' A Nothing folder means no file was chosen, and nothing changes.
                If Not .folder Is Nothing Then
                    bool_error = False
                    ' Keeps the previous background so a failed load can put it back.
                    Dim prev_BkgdImage_Sng1D = BkgdImage_Sng1D

                    '--- Check if it is a IMG ---
                    If .extension_avec_pt <> GV_EBSD.Ext_BKGD Then
                        '--- Convert the IMG to 1D ----
                        Img___Read_File_to_Sng1D(DialogInfo, BkgdImage_Sng1D, W, H, Pixoct)

                        '--- Check the Size and PixOct ---
                        If (W <> Kiku_W) Or (H <> Kiku_H) Or (Pixoct <> Kiku_PixOct) Then
                            MsgBox___Fail_OK("The loaded image has not the same size or bit-depth than the patterns.")
                            bool_error = True
                        End If
                    Else
                        '--- Data: Read ---
                        BkgdImage_Sng1D = HR_EBSD.BKGD___Read_and_Return_Sng1D(.fullpath, 0, 0)
                        If BkgdImage_Sng1D Is Nothing Then bool_error = True
                    End If
                    ' A failed load keeps the background loaded before.
                    If bool_error Then BkgdImage_Sng1D = prev_BkgdImage_Sng1D

                    If Not bool_error Then
                        '--- Update: PARAMETER ---
                        BkgdImage_IsLoaded = True

                        '--- UPDATE GUI ---
                        Call ShowKiku___Update_GUI()

                        '--- REDO MAIN ---
                        Call ShowKiku_MAIN(Previous_Kiku_LePix)
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Computes a background through HR_EBSD.Compute_Background_Pattern behind an indeterminate
    ''' progress bar, marks it as loaded, and redraws with it.
    ''' </summary>
    Private Sub btn_CmpBkgdImg_Click(sender As Object, e As EventArgs) Handles btn_CmpBkgdImg.Click
        If EventsOn Then
            Call Public_Functions.debut_PGB_indet("Computing background")
            BkgdImage_Sng1D = HR_EBSD.Compute_Background_Pattern(PB_ShowKiku, 10, 0.02)
            Call Public_Functions.fin_PGB_indet()

            BkgdImage_IsLoaded = True

            '--- UPDATE GUI ---
            Call ShowKiku___Update_GUI()

            '--- REDO MAIN ---
            Call ShowKiku_MAIN(Previous_Kiku_LePix)
        End If
    End Sub


    ''' <summary>
    ''' Records the cursor's offset from the form's top-left corner; MouseMove subtracts it so the
    ''' form keeps that offset while dragged. A form at (100,100) clicked at (150,120) stores
    ''' (50,20), and a cursor at (300,200) then places the form at (250,180).
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        GV_leX = MousePosition.X - Location.X
        GV_leY = MousePosition.Y - Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            GV_newpoint = MousePosition   ' Gets the mouse position relative to the screen
            GV_newpoint.X -= GV_leX       ' Gives the point coordinates relative to mouse
            GV_newpoint.Y -= GV_leY
            Location = GV_newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Close()
        Call Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Toggles between filling the primary screen's working area and a slightly smaller window,
    ''' with GV_leresize holding the current state.
    ''' </summary>
    Private Sub Btn_ShowKiku_Small_maxi_Click_1(sender As Object, e As EventArgs)
        Dim x As Integer
        Dim y As Integer

        'Maximisation
        If GV_leresize = False Then
            'If whole screen mode off, we get the screen height and width.
            x = Screen.PrimaryScreen.WorkingArea.Width
            y = Screen.PrimaryScreen.WorkingArea.Height

            'The display is moved to the top-left corner of the screen.
            Location = New System.Drawing.Point(0, 0)

            'The application takes up all the space.
            Me.Height = y
            Me.Width = x

            GV_leresize = True
        Else
            'Get the height and width of the screen, we didn't did the calculation ourselves cause some people bar can conceal a bit of the screen.
            y = Screen.FromControl(Me).Bounds.Size.Height
            x = Screen.FromControl(Me).Bounds.Size.Width

            'The Application retrieves a small part of the screen
            If (Math.Abs(Me.Height - y) < 80) Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New System.Drawing.Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If

            GV_leresize = False
        End If
    End Sub

    '------ RESIZE Management ------
    Private Sub PB_ShowKiku_SizeChanged(sender As Object, e As EventArgs) Handles PB_ShowKiku.SizeChanged
        If EventsOn Then
            Call PicBox___Image_Zoom_and_TopLeftAlignment(PB_ShowKiku, Nothing, System.Drawing.Drawing2D.InterpolationMode.HighQualityBilinear)
        End If
    End Sub

    '------ If Window Size changed , Replace the pattern -----
    Private Sub btn_ShowKiku_ResizeWindow_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If EventsOn Then Call ShowKiku_MAIN(Previous_Kiku_LePix)
    End Sub

    ''' <summary>
    ''' The window's bottom-right corner follows the cursor, because the new size is the cursor
    ''' position minus the form's top-left corner.
    ''' </summary>
    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            GV_newpoint = System.Windows.Forms.Control.MousePosition   ' Gets the mouse position relative to the screen
            Me.Size = New System.Drawing.Size(GV_newpoint.X - Me.Location.X, GV_newpoint.Y - Me.Location.Y)
        End If
    End Sub
#End Region

End Class
