' Builds the Raman form's starting state and holds a few numeric and drawing helpers. On load,
' Raman_Form_Load sizes the controls from the loaded data set lo_RAMA and corrects every pixel's
' profile into y_profile_Cor_tous. It then finds three peaks and turns their per-pixel values,
' through genere_FSD, into a colour map that is stored in listmap_raman and drawn.
' Initialisation_pas_faite stays True while this setup runs, and lo_RAMA.indice_profile_courant is
' saved and later put back because the correction loop overwrites it. The two mask NumericUpDowns
' keep each other's bounds apart and redraw Chart1 only when the user edits them.
Imports System.Runtime.InteropServices
Imports System.Security
Imports Accord.Math
Imports Keys = System.Windows.Forms.Keys

Imports Microsoft.VisualBasic.Logging
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Menu
Imports System.Windows.Markup.Localizer
Imports System.Math

Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports System.Runtime.CompilerServices
Imports System.Numerics
Imports Accord.Statistics
Imports System.Security.Cryptography

Partial Public Class Raman_Form
    Inherits Form


    ''' <summary>
    ''' Rescales the three colour channels of FSD_rgb in place, only for pixels whose coormap entry
    ''' is positive. It makes three passes: the first sums each channel and its squares, the second
    ''' turns each value into a z-score clipped to ±norm_thr, and the third stretches the clipped
    ''' range to 0..color_depth. Pixels with coormap &lt;= 0 keep their original values. The means
    ''' and deviations divide by the maximum of coormap (as inv_Max_col), not by a separately
    ''' counted number of pixels.
    ''' </summary>
    Private Sub FSD_normalize_and_cmp_color_values(ByRef FSD_rgb As Single(,,), W As Integer, H As Integer, coormap() As Integer, Optional norm_thr As Single = 2, Optional color_depth As Integer = 255)
        Dim coor As Integer
        Dim FSD_norm_color(0 To W - 1, 0 To H - 1) As Color
        Dim fr As Single
        Dim fg As Single
        Dim fb As Single
        Dim Sum_R As Single, Sum_G As Single, Sum_B As Single
        Dim Sum2_R As Single, Sum2_G As Single, Sum2_B As Single

        Dim Max_col As Single = MOD_Statistic.Max_from_Int1D(coormap)
        Dim inv_Max_col = 1 / Max_col

        Sum_R = 0
        Sum_G = 0
        Sum_B = 0
        Sum2_R = 0
        Sum2_G = 0
        Sum2_B = 0
        'ré-ajustement de tailles et ordre de créaction des couleurs
        coor = -1

        ' coor walks coormap in row order with i changing fastest, so pixel (i, j) reads
        ' coormap(j*W + i); for example, with W=3 pixel (1,2) uses index 7.
        For j = 0 To H - 1
            For i = 0 To W - 1
                coor += 1
                If coormap(coor) > 0 Then

                    fr = FSD_rgb(i, j, 0)
                    fg = FSD_rgb(i, j, 1)
                    fb = FSD_rgb(i, j, 2)

                    'Moyennes de chaque composante couleur

                    Sum_R = Sum_R + fr
                    Sum_G = Sum_G + fg
                    Sum_B = Sum_B + fb

                    Sum2_R = Sum2_R + fr ^ 2
                    Sum2_G = Sum2_G + fg ^ 2
                    Sum2_B = Sum2_B + fb ^ 2
                End If
            Next i
        Next
        ' Centrees normees reduites des couleurs
        Dim avgR, avgG, avgB As Single
        Dim stdR, stdG, stdB As Single
        Dim invStdR, invStdG, invStdB As Single
        avgR = inv_Max_col * Sum_R
        avgG = inv_Max_col * Sum_G
        avgB = inv_Max_col * Sum_B

        ' The variance is taken as mean of squares minus square of mean, both computed from the
        ' sums of the first pass.
        stdR = Math.Sqrt(inv_Max_col * Sum2_R - avgR ^ 2)
        stdG = Math.Sqrt(inv_Max_col * Sum2_G - avgG ^ 2)
        stdB = Math.Sqrt(inv_Max_col * Sum2_B - avgB ^ 2)
        ' A channel with zero spread gets an inverse of 0, so every selected pixel in it becomes 0
        ' instead of causing a division by zero.
        invStdR = 0 : If stdR <> 0 Then invStdR = 1 / stdR
        invStdG = 0 : If stdG <> 0 Then invStdG = 1 / stdG
        invStdB = 0 : If stdB <> 0 Then invStdB = 1 / stdB

        'center-reduce the colors and avoid too strong outliers
        Dim fR_Min As Single = Single.MaxValue
        Dim fR_Max As Single = Single.MinValue
        Dim fG_Min As Single = Single.MaxValue
        Dim fG_Max As Single = Single.MinValue
        Dim fB_Min As Single = Single.MaxValue
        Dim fB_Max As Single = Single.MinValue

        coor = -1
        For j = 0 To H - 1
            For i = 0 To W - 1
                coor += 1
                If coormap(coor) > 0 Then
                    fr = (FSD_rgb(i, j, 0) - avgR) * invStdR
                    fg = (FSD_rgb(i, j, 1) - avgG) * invStdG
                    fb = (FSD_rgb(i, j, 2) - avgB) * invStdB
                    ' Clipping stops outliers from stretching the final range; with norm_thr=2, a
                    ' z-score of 3.4 becomes 2 and one of -5 becomes -2.
                    fr = Max(-norm_thr, Min(fr, norm_thr))
                    fg = Max(-norm_thr, Min(fg, norm_thr))
                    fb = Max(-norm_thr, Min(fb, norm_thr))
                    If fr < fR_Min Then fR_Min = fr
                    If fg < fG_Min Then fG_Min = fg
                    If fb < fB_Min Then fB_Min = fb
                    If fr > fR_Max Then fR_Max = fr
                    If fg > fG_Max Then fG_Max = fg
                    If fb > fB_Max Then fB_Max = fb
                    FSD_rgb(i, j, 0) = fr
                    FSD_rgb(i, j, 1) = fg
                    FSD_rgb(i, j, 2) = fb
                End If
            Next i
        Next

        'reduce-center the colors
        Dim Diff_R As Single = fR_Max - fR_Min
        ' Each Diff now holds the scale factor color_depth/range. If the clipped range is -2..2
        ' with color_depth 255, the factor is 63.75 and a z-score of 0 maps to (0+2)*63.75 =
        ' 127.5. A zero range leaves the factor at 0, so the whole channel becomes 0.
        If Diff_R <> 0 Then Diff_R = color_depth / Diff_R
        Dim Diff_G As Single = fG_Max - fG_Min
        If Diff_G <> 0 Then Diff_G = color_depth / Diff_G
        Dim Diff_B As Single = fB_Max - fB_Min
        If Diff_B <> 0 Then Diff_B = color_depth / Diff_B
        coor = -1
        For j = 0 To H - 1
            For i = 0 To W - 1
                coor += 1
                If coormap(coor) > 0 Then
                    FSD_rgb(i, j, 0) = (FSD_rgb(i, j, 0) - fR_Min) * Diff_R
                    FSD_rgb(i, j, 1) = (FSD_rgb(i, j, 1) - fG_Min) * Diff_G
                    FSD_rgb(i, j, 2) = (FSD_rgb(i, j, 2) - fB_Min) * Diff_B
                End If
            Next i
        Next

    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Field initialisers run at construction, so dimensions starts with the form size at that
    ''' moment; Resize then keeps it as the previous size.
    ''' </summary>
    Dim dimensions() As Integer = {Me.Width, Me.Height}
    Dim Border_Left As Integer = 5
    ''' <summary>
    ''' Computed once from the width at construction time.
    ''' </summary>
    Dim Border_Right As Integer = Me.Width - 6


    Dim col_visible_ctrls As New List(Of Control)


    Dim Default_Curve_Color As Color = Color.GhostWhite
    Dim Default_Deriv_Pos_Color As Color = Color.GreenYellow
    Dim Default_Deriv_Neg_Color As Color = Color.OrangeRed
    Dim Default_Interv_Curve_Color As Color = Color.GreenYellow
    Dim Font_Labels As New Font("Microsoft Sans Serif", 10, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    Dim Font_Titres As New Font("Microsoft Sans Serif", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

    ''' <summary>
    ''' Two-element arrays holding an X and a Y map coordinate. The load routine places both just
    ''' beyond the largest X_ram and Y_ram values, so they start outside the map.
    ''' </summary>
    Public hovered_btmp_point(1) As Long
    Public clicked_btmp_point(1) As Long

    Dim btmp As New Bitmap(1, 1)
    Dim dict_btmps_squaresize As New Dictionary(Of Bitmap, Integer)

    Dim col_tools As New List(Of Control)
    Dim col_clr_pal As New List(Of Color())

    Dim nb_map_raman As Integer = 0
    Public indice_profile_courant As Integer = 0
    Dim nbclick As Integer = 0

    Dim mapsuper As New MAP
    Dim pen_instantplot As Pen = New Pen(Color.FromArgb(255, 38, 46, 54), 3)
    Dim pen_instantplot2 As Pen = New Pen(Color.FromArgb(255, 38, 46, 54), 3)

    Dim Enable_NUD As Boolean = True


    Private Sub Raman_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The flag stays True until the setup below is done. It is cleared just before the first
        ' Draw_Curves on either exit path.
        Initialisation_pas_faite = True
        ' Forces en-US culture so numbers are formatted and parsed with a dot as the decimal
        ' separator.
        System.Windows.Forms.Application.CurrentCulture = New System.Globalization.CultureInfo("EN-US")
        ' The maximum is lifted so the scale computed further down can always be assigned.
        NuD_Scale.Maximum = Decimal.MaxValue
        Combo_Operators.SelectedItem = Combo_Operators.Items(0)
        ' Substring(0, Length) returns the whole FileSansExt string.
        Me.Text = "TORVATRO - Raman TESTING VERSION : " & FileSansExt.Substring(0, FileSansExt.Length)

        ' Both colour bar structures are built with identical arguments, using the colours
        ' currently on the Colorbars buttons, and their horizontal images become the button
        ' backgrounds.
        colorbar_Max_Single_Peak = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_Max_Single_Peak_colorbar.BackgroundImage = colorbar_Max_Single_Peak.Image_Colorbar_H
        btn_Max_Single_Peak_colorbar.BackgroundImageLayout = ImageLayout.Stretch

        colorbar_Max_each_profile = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_Max_Each_profile_colorbar.BackgroundImage = colorbar_Max_each_profile.Image_Colorbar_H
        btn_Max_Each_profile_colorbar.BackgroundImageLayout = ImageLayout.Stretch

        Btn_Curve_Color.BackColor = Default_Curve_Color
        Btn_Deriv_Pos_Color.BackColor = Default_Deriv_Pos_Color
        Btn_Deriv_Neg_Color.BackColor = Default_Deriv_Neg_Color

        ComBox_Spike_Methods.SelectedIndex = 0

        Init_Graphique(Chart1, True)

        Tab_Control_RAMAN.Appearance = TabAppearance.FlatButtons
        ' Flat buttons with a fixed item height of 1 hide the tab headers, so pages are switched
        ' from code rather than by clicking tabs.
        Tab_Control_RAMAN.ItemSize = New Size(0, 1)
        Tab_Control_RAMAN.SizeMode = TabSizeMode.Fixed

        Btn_menu_My_Data.ForeColor = Color.GreenYellow

        Call color_bouton_menu(FlowLayoutPanel10, 0)

        update_spliters()

        PcB_Btmp.Location = New Point(0, 0)

        NUD_nb_peak_to_find.Value = 0

        Pan_0.Visible = False
        Pan_1.Visible = False
        Pan_2.Visible = False
        Pan_3.Visible = False
        Pan_4.Visible = False
        Pan_5.Visible = False
        Pan_6.Visible = False
        Pan_7.Visible = False

        ' The sixteen profile buttons take the first sixteen entries of labels_clusters_couleurs,
        ' in order.
        btn_prof_1.BackColor = labels_clusters_couleurs(0)
        btn_prof_2.BackColor = labels_clusters_couleurs(1)
        btn_prof_3.BackColor = labels_clusters_couleurs(2)
        btn_prof_4.BackColor = labels_clusters_couleurs(3)
        btn_prof_5.BackColor = labels_clusters_couleurs(4)
        btn_prof_6.BackColor = labels_clusters_couleurs(5)
        btn_prof_7.BackColor = labels_clusters_couleurs(6)
        btn_prof_8.BackColor = labels_clusters_couleurs(7)
        btn_prof_9.BackColor = labels_clusters_couleurs(8)
        btn_prof_10.BackColor = labels_clusters_couleurs(9)
        btn_prof_11.BackColor = labels_clusters_couleurs(10)
        btn_prof_12.BackColor = labels_clusters_couleurs(11)
        btn_prof_13.BackColor = labels_clusters_couleurs(12)
        btn_prof_14.BackColor = labels_clusters_couleurs(13)
        btn_prof_15.BackColor = labels_clusters_couleurs(14)
        btn_prof_16.BackColor = labels_clusters_couleurs(15)

        Dim Val_Max As Single = lo_RAMA.x_profile.Max
        Dim Val_Min As Single = lo_RAMA.x_profile.Min
        ' The step is the span divided by the point count; for example, x_profile from 100 to 3100
        ' with 1000 points gives 3.0.
        Dim Valstep As Single = (Val_Max - Val_Min) / lo_RAMA.x_profile.Length

        ' Minimum and Maximum are set before Value because a NumericUpDown rejects a Value outside
        ' its current range.
        NuD_Masq_Draw_Inf.Minimum = CType(Val_Min, Decimal)
        NuD_Masq_Draw_Inf.Maximum = CType(Val_Max, Decimal)
        NuD_Masq_Draw_Inf.Value = CType(Val_Min, Decimal)
        NuD_Masq_Draw_Inf.Increment = CType(Valstep, Decimal)

        NuD_Masq_Draw_Sup.Minimum = CType(Val_Min, Decimal)
        NuD_Masq_Draw_Sup.Maximum = CType(Val_Max, Decimal)
        NuD_Masq_Draw_Sup.Value = CType(Val_Max, Decimal)
        NuD_Masq_Draw_Sup.Increment = CType(Valstep, Decimal)

        ReDim hovered_btmp_point(1)
        hovered_btmp_point(0) = lo_RAMA.X_ram.Max + 1
        hovered_btmp_point(1) = lo_RAMA.Y_ram.Max + 1
        ReDim clicked_btmp_point(1)
        clicked_btmp_point(0) = lo_RAMA.X_ram.Max + 1
        clicked_btmp_point(1) = lo_RAMA.Y_ram.Max + 1

        ' The pedestal bounds are opened fully so any Le_min_min value can be assigned without a
        ' range error.
        NUD_BgK_Piedestal.Minimum = Decimal.MinValue
        NUD_BgK_Piedestal.Maximum = Decimal.MaxValue
        NUD_BgK_Piedestal.Value = CDec(lo_RAMA.Le_min_min)

        NUD_nb_peak_to_find.Value = 1

        lo_RAMA.Fit_Nb_Peak = Convert.ToInt32(NUD_nb_peak_to_find.Value)

        lo_RAMA.indice_profile_courant = 0
        ' Looks for the first pixel whose position is within 0.001 of (0,0). If none matches, the
        ' loop ends with i = Nbpix, and Min clamps it to the last pixel; with Nbpix=100, i=100
        ' becomes 99.
        Dim i As Integer
        For i = 0 To lo_RAMA.Nbpix - 1
            If (Math.Abs(lo_RAMA.x_position(i)) < 0.001) AndAlso (Math.Abs(lo_RAMA.y_position(i)) < 0.001) Then
                Exit For
            End If
        Next
        lo_RAMA.indice_profile_courant = Min(i, lo_RAMA.Nbpix - 1)
        ' The chosen index is saved here because the correction loop below overwrites
        ' indice_profile_courant; it is restored near the end.
        Dim indice_tempo As Integer = lo_RAMA.indice_profile_courant

        Call Normalisation_Profile()
        Call Correction()
        Call Mise_a_jour_TB_Comment()

        Call trouvelespics()

        Indice_Raman_Select_Inf = 0
        Indice_Raman_Select_Sup = lo_RAMA.x_profile.Length - 1

        ' Each bound becomes the first index whose wave number exceeds the NUD value. If none
        ' does, the bounds stay at 0 and the last index.
        For i = 0 To lo_RAMA.x_profile.Length - 1
            If lo_RAMA.x_profile(i) > NUD_pic_sta_0.Value Then
                Indice_Raman_Select_Inf = i
                Exit For
            End If
        Next

        For i = 0 To lo_RAMA.x_profile.Length - 1
            If lo_RAMA.x_profile(i) > NUD_pic_end_0.Value Then
                Indice_Raman_Select_Sup = i
                Exit For
            End If
        Next

        Lbl_Scale.Visible = True
        NuD_Scale.Visible = True

        ' A map only one pixel wide hides the map panel by collapsing the splitter.
        If lo_RAMA.NbpixX <= 1 Then
            SplitContainer4.SplitterDistance = 0
            SplitContainer4.Panel1.Visible = False
        Else
            SplitContainer4.SplitterDistance = 522
            SplitContainer4.Panel1.Visible = True
        End If
        ' The scale makes the larger map side about 800 screen pixels; a 200 x 50 map gives
        ' Int(800/200) = 4.
        NuD_Scale.Value = Int(800 / Max(lo_RAMA.NbpixX, lo_RAMA.NbpixY))

        btmp_clicked = True

        Dim somme_y_ras(0 To lo_RAMA.Nb_schift - 1) As Single
        For i = 0 To lo_RAMA.Nb_schift - 1
            somme_y_ras(i) = lo_RAMA.y_somme(i)
        Next
        ReDim curr_data_X_full(0 To lo_RAMA.Nb_schift - 1)
        ReDim curr_data_Y_full(0 To lo_RAMA.Nb_schift - 1)
        ' The ReDim is followed by Clone, so curr_data_X_full and curr_data_Y_full end up as
        ' independent copies of x_profile and of the summed spectrum.
        curr_data_X_full = CType(lo_RAMA.x_profile.Clone, Single())
        curr_data_Y_full = CType(somme_y_ras.Clone, Single())

        ' Setting the box True and then False makes CheckedChanged fire at least once, whatever
        ' its earlier state, and leaves it unchecked.
        ChkB_Show_Sum.Checked = True
        ChkB_Show_Sum.Checked = False

        listmap_raman.Clear()
        TreeView_data_info.Nodes.Clear()

        TreeView_data_info.Nodes.Add("Nb of pixels: " & lo_RAMA.NbpixX.ToString & " x " & lo_RAMA.NbpixY.ToString & " = " & (lo_RAMA.NbpixX * lo_RAMA.NbpixY).ToString)
        ' The area is the pixel count times the step size, on each axis.
        TreeView_data_info.Nodes.Add("Map area: " & (lo_RAMA.NbpixX * lo_RAMA.stepX).ToString & " x " & (lo_RAMA.NbpixY * lo_RAMA.stepY).ToString)
        TreeView_data_info.Nodes.Add("Step size: " & (lo_RAMA.stepX).ToString & " x " & (lo_RAMA.stepY).ToString)
        TreeView_data_info.ExpandAll()

        Dim data_temp(0 To 0) As Single
        CB_Use_Color_Bar.Checked = True

        ' Corrects every pixel's profile in turn. Each pass selects the pixel, reads its lines,
        ' runs Correction, and copies y_profile_Cor into that pixel's row of y_profile_Cor_tous,
        ' with progress shown on the bar.
        Call debut_PGB("Profiles Corrections", 0, 0)
        Normalisation_Profile()
        ReDim lo_RAMA.y_profile_Cor_tous(0 To lo_RAMA.Nbpix - 1, 0 To lo_RAMA.Nb_schift - 1)
        For i = 0 To lo_RAMA.Nbpix - 1
            Call active_PGB(i, lo_RAMA.Nbpix - 1, 0, 0)
            lo_RAMA.indice_profile_courant = i
            Call ReadDroites()
            Call Correction()
            For j = 0 To lo_RAMA.Nb_schift - 1
                lo_RAMA.y_profile_Cor_tous(i, j) = lo_RAMA.y_profile_Cor(j)
            Next
        Next
        Call fin_PGB()

        Dim valFnb1(0 To lo_RAMA.NbpixX - 1, 0 To lo_RAMA.NbpixY - 1) As Single
        Dim valFnb2(0 To lo_RAMA.NbpixX - 1, 0 To lo_RAMA.NbpixY - 1) As Single
        Dim valFnb3(0 To lo_RAMA.NbpixX - 1, 0 To lo_RAMA.NbpixY - 1) As Single

        ' The peak count is raised to 3 only for this block. trouvelespics runs, then the first
        ' three fitted centres and widths are each turned into a per-pixel value grid, and the
        ' count is set back to 1.
        NUD_nb_peak_to_find.Value = 3
        trouvelespics()
        valFnb1 = CType(extrait_val_peak(lo_RAMA.Fit_Wave_Num(0), lo_RAMA.Fit_Wave_Num_Largeur(0)), Single(,))
        valFnb2 = CType(extrait_val_peak(lo_RAMA.Fit_Wave_Num(1), lo_RAMA.Fit_Wave_Num_Largeur(1)), Single(,))
        valFnb3 = CType(extrait_val_peak(lo_RAMA.Fit_Wave_Num(2), lo_RAMA.Fit_Wave_Num_Largeur(2)), Single(,))
        NUD_nb_peak_to_find.Value = 1

        nb_map_raman = 0

        Dim fsd_val_color2(,) As Color
        ' The three per-pixel peak grids are combined into one Color per pixel.
        fsd_val_color2 = CType(genere_FSD(valFnb1, valFnb2, valFnb3), Color(,))

        Dim titre_map_raman_full = "Initial Map based on the three main peaks"
        nb_map_raman += 1
        ' map_raman is reset to a single slot that will hold this initial map.
        ReDim map_raman(0 To nb_map_raman - 1)
        Try
            For Each carte In listmap_raman
                If carte.titre = titre_map_raman_full Then
                    listmap_raman.Remove(carte)
                End If
            Next
        Catch ex As Exception

        End Try
        listmap_raman.Remove(map_raman(nb_map_raman - 1))
        map_raman(nb_map_raman - 1) = New MAP()
        map_raman(nb_map_raman - 1).unite = ""
        map_raman(nb_map_raman - 1).titre = titre_map_raman_full
        map_raman(nb_map_raman - 1).COMMENTAIRE = "Comment: " & titre_map_raman_full
        map_raman(nb_map_raman - 1).nommap = "Initial___"
        ' The PNG name is "Initial___" plus at most the first 8 characters of FileSansExt; Min
        ' keeps Substring valid for short names, so "sample" gives Initial___sample.png.
        map_raman(nb_map_raman - 1).faitunemapcolor_RAMAN(fsd_val_color2, 1, DirName_TORVATRO & "\" & "Initial___" & FileSansExt.Substring(0, Min(8, FileSansExt.Length)) & ".png", False, Color.FromArgb(255, 0, 0, 0), True, 0, 0)

        ' Removing before adding keeps at most one copy of this map in listmap_raman.
        listmap_raman.Remove(map_raman(nb_map_raman - 1))
        listmap_raman.Add(map_raman(nb_map_raman - 1))

        CreateMyListView_raman()
        currentmap_raman = map_raman(nb_map_raman - 1)
        redraw_raman_map(currentmap_raman)
        CB_Use_Color_Bar.Checked = False
        ' Records the picture box size produced by the first map draw.
        map_size_ini.Width = PcB_Btmp.Width
        map_size_ini.Height = PcB_Btmp.Height
        TB_Comment_Raman.Text = lo_RAMA.Comment


        ' For a single-column data set the map tools are disabled and the routine returns early,
        ' skipping the trim, area and circle limits and the video image setup.
        If lo_RAMA.NbpixX <= 1 Then
            Panel6.Enabled = False
            Initialisation_pas_faite = False
            Draw_Curves(Chart1)
            Return
        Else
            Panel6.Enabled = True
        End If

        ' The first corner goes up to the last pixel index and the second up to the pixel count;
        ' the defaults cover the whole map.
        NUD_trim_X1_CC.Maximum = lo_RAMA.NbpixX - 1
        NUD_trim_Y1_CC.Maximum = lo_RAMA.NbpixY - 1
        NUD_trim_X2_CC.Maximum = lo_RAMA.NbpixX
        NUD_trim_Y2_CC.Maximum = lo_RAMA.NbpixY

        NUD_trim_X1_CC.Value = 0
        NUD_trim_Y1_CC.Value = 0
        NUD_trim_X2_CC.Value = lo_RAMA.NbpixX
        NUD_trim_Y2_CC.Value = lo_RAMA.NbpixY

        NUD_AREA_X1.Maximum = lo_RAMA.NbpixX - 1
        NUD_AREA_Y1.Maximum = lo_RAMA.NbpixY - 1
        NUD_AREA_X2.Maximum = lo_RAMA.NbpixX
        NUD_AREA_Y2.Maximum = lo_RAMA.NbpixY

        NUD_AREA_X1.Value = 0
        NUD_AREA_Y1.Value = 0
        NUD_AREA_X2.Value = lo_RAMA.NbpixX
        NUD_AREA_Y2.Value = lo_RAMA.NbpixY

        NUD_Circle_XC.Maximum = lo_RAMA.NbpixX
        NUD_Circle_YC.Maximum = lo_RAMA.NbpixY
        NUD_Circle_Radius.Maximum = Max(lo_RAMA.NbpixX, lo_RAMA.NbpixY)

        ' The division gives a fractional centre for odd sizes, for example 75 / 2 = 37.5.
        NUD_Circle_XC.Value = lo_RAMA.NbpixX / 2
        NUD_Circle_YC.Value = lo_RAMA.NbpixY / 2
        NUD_Circle_Radius.Value = 1

        Initialisation_pas_faite = False

        lo_RAMA.indice_profile_courant = indice_tempo

        Draw_Curves(Chart1)

        CB_add_bkg_image.Checked = False

        ' The background image option is enabled only when the data set reports a video image
        ' (flag equal to 1).
        If lo_RAMA.image_video_presente = 1 Then
            Call AutosizeImage_EBSDmap(lo_RAMA.image_video, PB_image_video, PictureBoxSizeMode.CenterImage)
            PB_image_video.BorderStyle = BorderStyle.None
            CB_add_bkg_image.Enabled = True
        Else
            CB_add_bkg_image.Enabled = False
            CB_add_bkg_image.Checked = False
        End If


    End Sub

    ''' <summary>
    ''' Returns the distinct values in the order they first appear, for example {3,1,3,2} becomes
    ''' {3,1,2}. The result is seeded with the first element and grown one slot at a time. Each
    ''' candidate is checked against what is already kept with Array.IndexOf, which costs quadratic
    ''' time on large inputs. An empty input leaves the function without assigning a result.
    ''' </summary>
    Public Function Unique_Values(ByVal the_array() As Single) As Single()
        Dim unique_indices As Integer
        Dim candidate_value As Single

        If the_array.Count = 0 Then
            Exit Function
        End If

        ReDim Unique_Values(0)
        Unique_Values.SetValue(the_array(0), 0)

        unique_indices = 0
        For Each candidate_value In the_array
            If Array.IndexOf(Unique_Values, candidate_value) = -1 Then

                unique_indices += 1
                ReDim Preserve Unique_Values(unique_indices)
                Unique_Values.SetValue(candidate_value, unique_indices)
            End If
        Next
    End Function

    ''' <summary>
    ''' Counts decimal places by multiplying by 10 until the value has no fractional part. For
    ''' example, 2.375 becomes 23.75, 237.5 and 2375, so the result is 3. Decimal arithmetic is
    ''' exact, so the loop ends, and integers give 0.
    ''' </summary>
    Public Function Digits_After_Comma(ByVal nb As Decimal) As Integer
        Dim i = 0
        While nb <> Math.Truncate(nb)
            nb *= 10
            i += 1
        End While

        Return i
    End Function

    Public Sub Refresh_Controls()

    End Sub
    ''' <summary>
    ''' Returns the Euclidean distance rounded to nb_frac decimals; (0,0) and (1,1) give 1.41 with
    ''' the default.
    ''' </summary>
    Public Function Distance_Points(pointA As PointF, pointB As PointF, Optional nb_frac As UShort = 2) As Double
        Dim distX As Double = Abs(pointA.X - pointB.X)
        Dim distY As Double = Abs(pointA.Y - pointB.Y)
        Return Math.Round(Math.Sqrt((distX ^ 2) + (distY ^ 2)), nb_frac)
    End Function
    ''' <summary>
    ''' Returns the first index at which the pair (arr1(i), arr2(i)) equals (val1, val2) in either
    ''' order, searching only up to the shorter array, or -1 if there is no match. For example,
    ''' arr1={5,7}, arr2={7,9}, val1=7, val2=5 gives 0.
    ''' </summary>
    Public Function Search_Common_Index(val1 As Single, val2 As Single, arr1() As Single, arr2() As Single) As Integer
        Search_Common_Index = -1
        For i = 0 To Min(arr1.Count - 1, arr2.Count - 1)
            If arr1(i) = val1 Then
                If arr2(i) = val2 Then
                    Search_Common_Index = i
                    Exit For
                End If
            ElseIf arr1(i) = val2 Then
                If arr2(i) = val1 Then
                    Search_Common_Index = i
                    Exit For
                End If
            End If
        Next
    End Function

    Private Sub Raman_Form_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dim ratio_width_current_to_ref As Decimal = Me.Width / dimensions(0)
        Dim ratio_height_current_to_ref As Decimal = Me.Height / dimensions(1)
        ' The current size becomes the reference for the next resize.
        dimensions = {Me.Width, Me.Height}

        Refresh_Controls()
    End Sub
    Private Sub Btn_Tools_Click(sender As Object, e As EventArgs)
        Refresh_Controls()
        ' NuD_Scale is made the active control before its ValueChanged handler is called directly,
        ' so the current scale is applied again.
        ActiveControl = NuD_Scale
        NuD_Scale_ValueChanged(NuD_Scale, New EventArgs)
    End Sub
    Private Sub update_spliters()
    End Sub

    ''' <summary>
    ''' The chart is redrawn only when the dialog is confirmed; Draw_Curves reads the colour back
    ''' from the button's BackColor. The two derivative colour buttons below work the same way.
    ''' </summary>
    Private Sub Btn_Curve_Color_Click(sender As Object, e As EventArgs) Handles Btn_Curve_Color.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            Btn_Curve_Color.BackColor = ColorDialog1.Color
            Call Draw_Curves(Chart1)
        End If
    End Sub

    Private Sub Btn_Deriv_Pos_Color_Click(sender As Object, e As EventArgs) Handles Btn_Deriv_Pos_Color.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            Btn_Deriv_Pos_Color.BackColor = ColorDialog1.Color
            Call Draw_Curves(Chart1)
        End If
    End Sub

    Private Sub Btn_Deriv_Neg_Color_Click(sender As Object, e As EventArgs) Handles Btn_Deriv_Neg_Color.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            Btn_Deriv_Neg_Color.BackColor = ColorDialog1.Color
            Call Draw_Curves(Chart1)
        End If
    End Sub

    Private Sub Chart1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Chart1.MouseDoubleClick
    End Sub

    ''' <summary>
    ''' Reacts only when the user is editing this control, so value changes made in code, as during
    ''' load, do not redraw the chart. It keeps the lower bound at least one unit below the upper
    ''' one; with Sup=1500, Inf's maximum becomes 1499, and a larger Inf value is pulled down to it
    ''' by the control.
    ''' </summary>
    Private Sub NuD_Masq_bdf_Sup_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Masq_Draw_Sup.ValueChanged
        If ActiveControl Is NuD_Masq_Draw_Sup Then
            If NuD_Masq_Draw_Sup.Value >= NuD_Masq_Draw_Sup.Minimum AndAlso NuD_Masq_Draw_Sup.Value <= NuD_Masq_Draw_Sup.Maximum Then
                NuD_Masq_Draw_Inf.Maximum = NuD_Masq_Draw_Sup.Value - 1
                Call Draw_Curves(Chart1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the upper-bound handler: the lower value pushes Sup's minimum to Inf + 1, again only
    ''' when this control is the active one.
    ''' </summary>
    Private Sub NuD_Masq_bdf_Inf_ValueChanged(sender As Object, e As EventArgs) Handles NuD_Masq_Draw_Inf.ValueChanged
        If ActiveControl Is NuD_Masq_Draw_Inf Then
            If NuD_Masq_Draw_Inf.Value >= NuD_Masq_Draw_Inf.Minimum AndAlso NuD_Masq_Draw_Inf.Value <= NuD_Masq_Draw_Inf.Maximum Then
                NuD_Masq_Draw_Sup.Minimum = NuD_Masq_Draw_Inf.Value + 1
                Call Draw_Curves(Chart1)
            End If
        End If
    End Sub

End Class
