Partial Class Raman_Form
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Raman_Form))
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ContextMenuStrip_chart_profile = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExportProfileValueToTXTFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportGraphToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_RAMAN = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddMapToReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddAllMapsToReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMapToPresentationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAllMapsToImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_export_multimap = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel43 = New System.Windows.Forms.Panel()
        Me.lblGrInfo = New System.Windows.Forms.Label()
        Me.pic_zoom = New System.Windows.Forms.PictureBox()
        Me.PcB_Btmp = New System.Windows.Forms.PictureBox()
        Me.TrackBar_superimposed = New System.Windows.Forms.TrackBar()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripBtnZoomPlus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnZoomMoins = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnResize = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripGlasses = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnSuper = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMeasure = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_btnshowmax = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_3D_EBSDmap = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnShowHidecolorbar = New System.Windows.Forms.ToolStripButton()
        Me.Panel_des_maps = New System.Windows.Forms.Panel()
        Me.btn_load_maps = New System.Windows.Forms.Button()
        Me.btn_save_maps = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.lbl_mymaps = New System.Windows.Forms.Label()
        Me.StatusStrip_RAMAN = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Position = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_Pixel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_currentmapvalue = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_title = New System.Windows.Forms.Label()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.PB_legende = New System.Windows.Forms.PictureBox()
        Me.ColorDialog_Raman = New System.Windows.Forms.ColorDialog()
        Me.ToolTip_Raman = New System.Windows.Forms.ToolTip(Me.components)
        Me.NUD_pixel_size = New System.Windows.Forms.NumericUpDown()
        Me.NuD_Scale = New System.Windows.Forms.NumericUpDown()
        Me.ComBox_Spike_Methods = New System.Windows.Forms.ComboBox()
        Me.NUD_Spike_Thereshold = New System.Windows.Forms.NumericUpDown()
        Me.RdB_AntiSpike_Filtre = New System.Windows.Forms.RadioButton()
        Me.RdB_AntiSpike_None = New System.Windows.Forms.RadioButton()
        Me.RdB_Norm_Max_Max = New System.Windows.Forms.RadioButton()
        Me.RdB_Norm_Integral = New System.Windows.Forms.RadioButton()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.RdB_Norm_Variance = New System.Windows.Forms.RadioButton()
        Me.RdB_Norm_Maxi = New System.Windows.Forms.RadioButton()
        Me.RdB_Norm_None = New System.Windows.Forms.RadioButton()
        Me.NUD_Smooth_Median_Filt = New System.Windows.Forms.NumericUpDown()
        Me.RdB_Smooth_Mediane = New System.Windows.Forms.RadioButton()
        Me.NUD_Smooth_Sav_Gol_Size = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Smooth_Sav_Gol_Deg = New System.Windows.Forms.NumericUpDown()
        Me.RdB_Smooth_Sav_Gol = New System.Windows.Forms.RadioButton()
        Me.RdB_Smooth_None = New System.Windows.Forms.RadioButton()
        Me.RdB_Bkg_Lieber_Mahadevan = New System.Windows.Forms.RadioButton()
        Me.NUD_BgK_Piedestal = New System.Windows.Forms.NumericUpDown()
        Me.RdB_BkG_Piedestal = New System.Windows.Forms.RadioButton()
        Me.RdB_Bkg_Roll_Ball = New System.Windows.Forms.RadioButton()
        Me.RdB_Bkg_None = New System.Windows.Forms.RadioButton()
        Me.Btn_Prof_Plot_Treat = New System.Windows.Forms.Button()
        Me.ChkB_Show_Line = New System.Windows.Forms.CheckBox()
        Me.ChkB_Show_interval = New System.Windows.Forms.CheckBox()
        Me.ChkB_Show_Fit = New System.Windows.Forms.CheckBox()
        Me.NUD_Curve_Thickness = New System.Windows.Forms.NumericUpDown()
        Me.Btn_Deriv_Neg_Color = New System.Windows.Forms.Button()
        Me.NUD_Deriv_Sav_Gol_Size = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Deriv_Sav_Gol_Deg = New System.Windows.Forms.NumericUpDown()
        Me.Btn_Deriv_Pos_Color = New System.Windows.Forms.Button()
        Me.ChkB_Plot_Deriv_Secd = New System.Windows.Forms.CheckBox()
        Me.ChkB_Plot_Deriv_First = New System.Windows.Forms.CheckBox()
        Me.NuD_Masq_Draw_Sup = New System.Windows.Forms.NumericUpDown()
        Me.NuD_Masq_Draw_Inf = New System.Windows.Forms.NumericUpDown()
        Me.ChkB_Set_Max_Y = New System.Windows.Forms.CheckBox()
        Me.Btn_Prof_Plot_Option = New System.Windows.Forms.Button()
        Me.ChkB_X_Inverse = New System.Windows.Forms.CheckBox()
        Me.ChkB_Show_Sum = New System.Windows.Forms.CheckBox()
        Me.Btn_Curve_Color = New System.Windows.Forms.Button()
        Me.ChB_Find_Peak_Deriv_2 = New System.Windows.Forms.CheckBox()
        Me.ChB_Find_Peak_Deriv_1 = New System.Windows.Forms.CheckBox()
        Me.Btn_Map_Peak = New System.Windows.Forms.Button()
        Me.NUD_pic_sta_15 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_end_15 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_intens_15 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_FWHM_15 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_sta_14 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_end_14 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_intens_14 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_FWHM_14 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_sta_12 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_end_12 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_intens_12 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_FWHM_12 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_sta_13 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_end_13 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_intens_13 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_FWHM_13 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_sta_11 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_end_11 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_intens_11 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_FWHM_11 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_sta_10 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_end_10 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_intens_10 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_FWHM_10 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_sta_9 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_end_9 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_intens_9 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_FWHM_9 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_sta_8 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_end_8 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_intens_8 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_FWHM_8 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_sta_7 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_end_7 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_intens_7 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_FWHM_7 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_sta_6 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_end_6 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_intens_6 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_FWHM_6 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_sta_5 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_end_5 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_intens_5 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_FWHM_5 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_sta_0 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_end_0 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_intens_0 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_FWHM_0 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_sta_4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_end_4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_intens_4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_FWHM_4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_sta_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_end_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_intens_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_FWHM_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_sta_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_end_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_intens_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_FWHM_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_sta_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_pic_end_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_intens_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_FWHM_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Find_Peak_Width = New System.Windows.Forms.NumericUpDown()
        Me.NUD_nb_peak_to_find = New System.Windows.Forms.NumericUpDown()
        Me.Btn_Find_Peaks = New System.Windows.Forms.Button()
        Me.RB_Map_Spikes = New System.Windows.Forms.RadioButton()
        Me.CB_ref_Peak = New System.Windows.Forms.CheckBox()
        Me.Nud_Peak_Ref = New System.Windows.Forms.NumericUpDown()
        Me.CB_Use_Color_Bar = New System.Windows.Forms.CheckBox()
        Me.TB_custom_scale_peak_range_min = New System.Windows.Forms.TextBox()
        Me.TB_custom_scale_peak_range_max = New System.Windows.Forms.TextBox()
        Me.CB_custom_scale_peak_range = New System.Windows.Forms.CheckBox()
        Me.NuD_Smooth = New System.Windows.Forms.NumericUpDown()
        Me.RB_Single_Peak_Max = New System.Windows.Forms.RadioButton()
        Me.RB_Single_Peak_Integral = New System.Windows.Forms.RadioButton()
        Me.btn_Max_Single_Peak_colorbar = New System.Windows.Forms.Button()
        Me.Btn_Map_Max_Single_Peak = New System.Windows.Forms.Button()
        Me.CB_mixing_map2 = New System.Windows.Forms.ComboBox()
        Me.CB_mixing_map1 = New System.Windows.Forms.ComboBox()
        Me.btn_mixing_map = New System.Windows.Forms.Button()
        Me.Combo_map2 = New System.Windows.Forms.ComboBox()
        Me.Combo_Operators = New System.Windows.Forms.ComboBox()
        Me.Combo_map1 = New System.Windows.Forms.ComboBox()
        Me.Btn_Map_Max_Each_Profile = New System.Windows.Forms.Button()
        Me.SaveFileDialog_Raman = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialogADDMAP = New System.Windows.Forms.OpenFileDialog()
        Me.Panel_superimposed_image = New System.Windows.Forms.Panel()
        Me.CB_add_bkg_image = New System.Windows.Forms.CheckBox()
        Me.btn_add_carto = New System.Windows.Forms.Button()
        Me.Label192 = New System.Windows.Forms.Label()
        Me.PB_image_video = New System.Windows.Forms.PictureBox()
        Me.btn_Save_Raman = New System.Windows.Forms.Button()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.TB_Comment_Raman = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Lbl_Scale = New System.Windows.Forms.Label()
        Me.Panel45 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TreeView_data_info = New System.Windows.Forms.TreeView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Lbl_Anti_Spikes = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Lbl_Normalisation = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.NumericUpDown5 = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Lbl_BkG = New System.Windows.Forms.Label()
        Me.Panel_BkG = New System.Windows.Forms.Panel()
        Me.NUD_BkG_Lieb_Maha_Iter = New System.Windows.Forms.NumericUpDown()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.NUD_BkG_Lieb_Maha_Deg = New System.Windows.Forms.NumericUpDown()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.NUD_BgK_Local_Min = New System.Windows.Forms.NumericUpDown()
        Me.RdB_BkG_Local_Min = New System.Windows.Forms.RadioButton()
        Me.NUD_BkG_Roll_Ball_Size = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.NUD_BkG_Roll_Ball_Bin = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Lbl_Resultats_Fit = New System.Windows.Forms.Label()
        Me.Panel_Export_CLMN = New System.Windows.Forms.Panel()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Lbl_Deriv_Neg_Color = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Lbl_Deriv_Pos_Color = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Lbl_Masq_bdf_Sup = New System.Windows.Forms.Label()
        Me.Lbl_Masq_bdf_Inf = New System.Windows.Forms.Label()
        Me.Lbl_Curve_Color = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Panel78 = New System.Windows.Forms.Panel()
        Me.Pan_15 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_15 = New System.Windows.Forms.Label()
        Me.btn_prof_16 = New System.Windows.Forms.Button()
        Me.Pan_14 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_14 = New System.Windows.Forms.Label()
        Me.btn_prof_15 = New System.Windows.Forms.Button()
        Me.Pan_12 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_12 = New System.Windows.Forms.Label()
        Me.btn_prof_13 = New System.Windows.Forms.Button()
        Me.Pan_13 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_13 = New System.Windows.Forms.Label()
        Me.btn_prof_14 = New System.Windows.Forms.Button()
        Me.Pan_11 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_11 = New System.Windows.Forms.Label()
        Me.btn_prof_12 = New System.Windows.Forms.Button()
        Me.Pan_10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_10 = New System.Windows.Forms.Label()
        Me.btn_prof_11 = New System.Windows.Forms.Button()
        Me.Pan_9 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_9 = New System.Windows.Forms.Label()
        Me.btn_prof_10 = New System.Windows.Forms.Button()
        Me.Pan_8 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_8 = New System.Windows.Forms.Label()
        Me.btn_prof_9 = New System.Windows.Forms.Button()
        Me.Pan_7 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_7 = New System.Windows.Forms.Label()
        Me.btn_prof_8 = New System.Windows.Forms.Button()
        Me.Pan_6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_6 = New System.Windows.Forms.Label()
        Me.btn_prof_7 = New System.Windows.Forms.Button()
        Me.Pan_5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_5 = New System.Windows.Forms.Label()
        Me.btn_prof_6 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Pan_0 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_0 = New System.Windows.Forms.Label()
        Me.btn_prof_1 = New System.Windows.Forms.Button()
        Me.Pan_4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_4 = New System.Windows.Forms.Label()
        Me.btn_prof_5 = New System.Windows.Forms.Button()
        Me.Pan_3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_3 = New System.Windows.Forms.Label()
        Me.btn_prof_4 = New System.Windows.Forms.Button()
        Me.Pan_2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_2 = New System.Windows.Forms.Label()
        Me.btn_prof_3 = New System.Windows.Forms.Button()
        Me.Pan_1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_1 = New System.Windows.Forms.Label()
        Me.btn_prof_2 = New System.Windows.Forms.Button()
        Me.Panel77 = New System.Windows.Forms.Panel()
        Me.Lbl_PROF_FWHM = New System.Windows.Forms.Label()
        Me.Lbl_PROF_Intens = New System.Windows.Forms.Label()
        Me.lbl_2q_0 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel_custom_scale_peak_range = New System.Windows.Forms.Panel()
        Me.Label288 = New System.Windows.Forms.Label()
        Me.Label287 = New System.Windows.Forms.Label()
        Me.Lbl_clr_pal_btmp = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.CB_mixing_map3 = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Panel_custom_scale_max_peak = New System.Windows.Forms.Panel()
        Me.TB_custom_scale_max_peak_min = New System.Windows.Forms.TextBox()
        Me.TB_custom_scale_max_peak_max = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CB_custom_scale_max_peak = New System.Windows.Forms.CheckBox()
        Me.NuD_Smooth_Each_profile = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btn_Max_Each_profile_colorbar = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btn_multigrph = New System.Windows.Forms.Button()
        Me.CB_multiplot = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel_Area = New System.Windows.Forms.Panel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.CB_Area_interieure = New System.Windows.Forms.CheckBox()
        Me.NUD_AREA_X1 = New System.Windows.Forms.NumericUpDown()
        Me.lbl_trimedarea = New System.Windows.Forms.Label()
        Me.NUD_AREA_Y2 = New System.Windows.Forms.NumericUpDown()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.NUD_AREA_Y1 = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.NUD_AREA_X2 = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel_Circle = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.NUD_Circle_XC = New System.Windows.Forms.NumericUpDown()
        Me.CB_Circle_interieure = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.NUD_Circle_YC = New System.Windows.Forms.NumericUpDown()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.NUD_Circle_Radius = New System.Windows.Forms.NumericUpDown()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Panel_Line = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.NUD_trim_X1_CC = New System.Windows.Forms.NumericUpDown()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.NUD_trim_Y2_CC = New System.Windows.Forms.NumericUpDown()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.NUD_trim_Y1_CC = New System.Windows.Forms.NumericUpDown()
        Me.Label320 = New System.Windows.Forms.Label()
        Me.Label319 = New System.Windows.Forms.Label()
        Me.NUD_trim_X2_CC = New System.Windows.Forms.NumericUpDown()
        Me.Label318 = New System.Windows.Forms.Label()
        Me.Label317 = New System.Windows.Forms.Label()
        Me.RB_free_shape = New System.Windows.Forms.RadioButton()
        Me.Panel_free_shape = New System.Windows.Forms.Panel()
        Me.CB_free_shape_interieure = New System.Windows.Forms.CheckBox()
        Me.Label327 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label230 = New System.Windows.Forms.Label()
        Me.btn_distrib2 = New System.Windows.Forms.Button()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.RBtnCircle = New System.Windows.Forms.RadioButton()
        Me.RB_Area = New System.Windows.Forms.RadioButton()
        Me.RBtnLine = New System.Windows.Forms.RadioButton()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.btn_PCA = New System.Windows.Forms.Button()
        Me.Label178 = New System.Windows.Forms.Label()
        Me.btn_EXport_Several_Maps_Values = New System.Windows.Forms.Button()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.btn_distrib = New System.Windows.Forms.Button()
        Me.Btn_instantplots = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Panel70 = New System.Windows.Forms.Panel()
        Me.btn_save_ebsd_options = New System.Windows.Forms.Button()
        Me.Btn_Option_Refresh = New System.Windows.Forms.Button()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.PB_map_preview = New System.Windows.Forms.PictureBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.CB_logo = New System.Windows.Forms.CheckBox()
        Me.CB_dark_background = New System.Windows.Forms.CheckBox()
        Me.CB_name_date = New System.Windows.Forms.CheckBox()
        Me.CB_Map_Only = New System.Windows.Forms.CheckBox()
        Me.CB_map_shadow = New System.Windows.Forms.CheckBox()
        Me.NUD_min_reso_map = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.NUD_legende_scale_font = New System.Windows.Forms.NumericUpDown()
        Me.Label360 = New System.Windows.Forms.Label()
        Me.TB_Grid_Step = New System.Windows.Forms.TextBox()
        Me.Label386 = New System.Windows.Forms.Label()
        Me.Panel71 = New System.Windows.Forms.Panel()
        Me.RB_no_legende = New System.Windows.Forms.RadioButton()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.RB_grid_legende = New System.Windows.Forms.RadioButton()
        Me.RB_classic_legende = New System.Windows.Forms.RadioButton()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel80 = New System.Windows.Forms.Panel()
        Me.Panel51 = New System.Windows.Forms.Panel()
        Me.RB_sci_X10 = New System.Windows.Forms.RadioButton()
        Me.RB_sci_E = New System.Windows.Forms.RadioButton()
        Me.Label173 = New System.Windows.Forms.Label()
        Me.CB_legende_shadow = New System.Windows.Forms.CheckBox()
        Me.btn_legende_color = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUD_legende_titre_font = New System.Windows.Forms.NumericUpDown()
        Me.RB_Orient_Scale_HORI = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.RB_Orient_Scale_VERT = New System.Windows.Forms.RadioButton()
        Me.NUD_legende_info_font = New System.Windows.Forms.NumericUpDown()
        Me.Label384 = New System.Windows.Forms.Label()
        Me.Panel72 = New System.Windows.Forms.Panel()
        Me.RB_distrib_histo = New System.Windows.Forms.RadioButton()
        Me.RB_distrib_curves = New System.Windows.Forms.RadioButton()
        Me.CB_add_distribution = New System.Windows.Forms.CheckBox()
        Me.CB_legende_colorbar = New System.Windows.Forms.CheckBox()
        Me.RB_Orient_Scale_AUTO = New System.Windows.Forms.RadioButton()
        Me.CB_legende_Info = New System.Windows.Forms.CheckBox()
        Me.NUD_legende_colorbar_font = New System.Windows.Forms.NumericUpDown()
        Me.CB_show_legende = New System.Windows.Forms.CheckBox()
        Me.CB_legende_titre = New System.Windows.Forms.CheckBox()
        Me.Label385 = New System.Windows.Forms.Label()
        Me.Label336 = New System.Windows.Forms.Label()
        Me.Panel_TabControl_EBSD = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_menu_My_Data = New System.Windows.Forms.Button()
        Me.Btn_menu_Profiles = New System.Windows.Forms.Button()
        Me.Btn_menu_Peak = New System.Windows.Forms.Button()
        Me.Btn_menu_Miscellaneaous = New System.Windows.Forms.Button()
        Me.Btn_menu_Statistic = New System.Windows.Forms.Button()
        Me.Btn_menu_Option = New System.Windows.Forms.Button()
        Me.Panel81 = New System.Windows.Forms.Panel()
        Me.Tab_Control_RAMAN = New System.Windows.Forms.TabControl()
        Me.TAB_My_Data = New System.Windows.Forms.TabPage()
        Me.TAB_Profiles = New System.Windows.Forms.TabPage()
        Me.TAB_Peak = New System.Windows.Forms.TabPage()
        Me.TAB_Miscellaneous = New System.Windows.Forms.TabPage()
        Me.TAB_Statistics = New System.Windows.Forms.TabPage()
        Me.TAB_Options = New System.Windows.Forms.TabPage()
        Me.Panel76 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_chart_profile.SuspendLayout()
        Me.ContextMenuStrip_RAMAN.SuspendLayout()
        Me.Panel43.SuspendLayout()
        CType(Me.pic_zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcB_Btmp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar_superimposed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel_des_maps.SuspendLayout()
        Me.StatusStrip_RAMAN.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.PB_legende, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pixel_size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Scale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Spike_Thereshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Smooth_Median_Filt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Smooth_Sav_Gol_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Smooth_Sav_Gol_Deg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_BgK_Piedestal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Curve_Thickness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Deriv_Sav_Gol_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Deriv_Sav_Gol_Deg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Masq_Draw_Sup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Masq_Draw_Inf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_sta_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pic_end_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_intens_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FWHM_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Find_Peak_Width, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_nb_peak_to_find, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Peak_Ref, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Smooth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_superimposed_image.SuspendLayout()
        CType(Me.PB_image_video, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel45.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_BkG.SuspendLayout()
        CType(Me.NUD_BkG_Lieb_Maha_Iter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_BkG_Lieb_Maha_Deg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_BgK_Local_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_BkG_Roll_Ball_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_BkG_Roll_Ball_Bin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Export_CLMN.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel78.SuspendLayout()
        Me.Pan_15.SuspendLayout()
        Me.Pan_14.SuspendLayout()
        Me.Pan_12.SuspendLayout()
        Me.Pan_13.SuspendLayout()
        Me.Pan_11.SuspendLayout()
        Me.Pan_10.SuspendLayout()
        Me.Pan_9.SuspendLayout()
        Me.Pan_8.SuspendLayout()
        Me.Pan_7.SuspendLayout()
        Me.Pan_6.SuspendLayout()
        Me.Pan_5.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_0.SuspendLayout()
        Me.Pan_4.SuspendLayout()
        Me.Pan_3.SuspendLayout()
        Me.Pan_2.SuspendLayout()
        Me.Pan_1.SuspendLayout()
        Me.Panel77.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel_custom_scale_peak_range.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel_custom_scale_max_peak.SuspendLayout()
        CType(Me.NuD_Smooth_Each_profile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel_Area.SuspendLayout()
        CType(Me.NUD_AREA_X1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_AREA_Y2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_AREA_Y1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_AREA_X2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Circle.SuspendLayout()
        CType(Me.NUD_Circle_XC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Circle_YC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Circle_Radius, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Line.SuspendLayout()
        CType(Me.NUD_trim_X1_CC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_Y2_CC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_Y1_CC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_X2_CC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_free_shape.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel70.SuspendLayout()
        CType(Me.PB_map_preview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel23.SuspendLayout()
        CType(Me.NUD_min_reso_map, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel20.SuspendLayout()
        CType(Me.NUD_legende_scale_font, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel71.SuspendLayout()
        Me.Panel80.SuspendLayout()
        Me.Panel51.SuspendLayout()
        CType(Me.NUD_legende_titre_font, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_legende_info_font, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel72.SuspendLayout()
        CType(Me.NUD_legende_colorbar_font, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TabControl_EBSD.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.Tab_Control_RAMAN.SuspendLayout()
        Me.TAB_My_Data.SuspendLayout()
        Me.TAB_Profiles.SuspendLayout()
        Me.TAB_Peak.SuspendLayout()
        Me.TAB_Miscellaneous.SuspendLayout()
        Me.TAB_Statistics.SuspendLayout()
        Me.TAB_Options.SuspendLayout()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.ContextMenuStrip = Me.ContextMenuStrip_chart_profile
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(0, 0)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(864, 238)
        Me.Chart1.TabIndex = 0
        Me.Chart1.Visible = False
        '
        'ContextMenuStrip_chart_profile
        '
        Me.ContextMenuStrip_chart_profile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportProfileValueToTXTFileToolStripMenuItem, Me.ExportGraphToExcelToolStripMenuItem})
        Me.ContextMenuStrip_chart_profile.Name = "ContextMenuStrip_chart_profile"
        Me.ContextMenuStrip_chart_profile.Size = New System.Drawing.Size(233, 48)
        '
        'ExportProfileValueToTXTFileToolStripMenuItem
        '
        Me.ExportProfileValueToTXTFileToolStripMenuItem.Name = "ExportProfileValueToTXTFileToolStripMenuItem"
        Me.ExportProfileValueToTXTFileToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ExportProfileValueToTXTFileToolStripMenuItem.Text = "Export Profile Value to TXT file"
        '
        'ExportGraphToExcelToolStripMenuItem
        '
        Me.ExportGraphToExcelToolStripMenuItem.Name = "ExportGraphToExcelToolStripMenuItem"
        Me.ExportGraphToExcelToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ExportGraphToExcelToolStripMenuItem.Text = "Export Graph to Excel"
        '
        'ContextMenuStrip_RAMAN
        '
        Me.ContextMenuStrip_RAMAN.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_RAMAN.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddMapToReportToolStripMenuItem, Me.AddAllMapsToReportToolStripMenuItem, Me.AddMapToPresentationToolStripMenuItem, Me.SaveAsImageToolStripMenuItem, Me.SaveAllMapsToImage, Me.CopyToClipboardToolStripMenuItem, Me.ToolStripSeparator13, Me.ToolStripMenuItem_export_multimap})
        Me.ContextMenuStrip_RAMAN.Name = "ContextMenuStrip_EBSD"
        Me.ContextMenuStrip_RAMAN.Size = New System.Drawing.Size(225, 186)
        '
        'AddMapToReportToolStripMenuItem
        '
        Me.AddMapToReportToolStripMenuItem.Name = "AddMapToReportToolStripMenuItem"
        Me.AddMapToReportToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.AddMapToReportToolStripMenuItem.Text = "Add map to Word"
        '
        'AddAllMapsToReportToolStripMenuItem
        '
        Me.AddAllMapsToReportToolStripMenuItem.Name = "AddAllMapsToReportToolStripMenuItem"
        Me.AddAllMapsToReportToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.AddAllMapsToReportToolStripMenuItem.Text = "Add all maps to Word"
        '
        'AddMapToPresentationToolStripMenuItem
        '
        Me.AddMapToPresentationToolStripMenuItem.Name = "AddMapToPresentationToolStripMenuItem"
        Me.AddMapToPresentationToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.AddMapToPresentationToolStripMenuItem.Text = "Add all maps to Powerpoint"
        '
        'SaveAsImageToolStripMenuItem
        '
        Me.SaveAsImageToolStripMenuItem.Name = "SaveAsImageToolStripMenuItem"
        Me.SaveAsImageToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.SaveAsImageToolStripMenuItem.Text = "Save map as image"
        '
        'SaveAllMapsToImage
        '
        Me.SaveAllMapsToImage.Name = "SaveAllMapsToImage"
        Me.SaveAllMapsToImage.Size = New System.Drawing.Size(224, 22)
        Me.SaveAllMapsToImage.Text = "Save all maps as images"
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
        Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.CopyToClipboardToolStripMenuItem.Text = "Copy map to clipboard"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(221, 6)
        '
        'ToolStripMenuItem_export_multimap
        '
        Me.ToolStripMenuItem_export_multimap.Name = "ToolStripMenuItem_export_multimap"
        Me.ToolStripMenuItem_export_multimap.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem_export_multimap.Text = "Export Several Maps Values..."
        '
        'Panel43
        '
        Me.Panel43.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel43.AutoScroll = True
        Me.Panel43.BackColor = System.Drawing.Color.Transparent
        Me.Panel43.Controls.Add(Me.lblGrInfo)
        Me.Panel43.Controls.Add(Me.pic_zoom)
        Me.Panel43.Controls.Add(Me.PcB_Btmp)
        Me.Panel43.Location = New System.Drawing.Point(41, 3)
        Me.Panel43.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(823, 443)
        Me.Panel43.TabIndex = 445
        '
        'lblGrInfo
        '
        Me.lblGrInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblGrInfo.AutoSize = True
        Me.lblGrInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblGrInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lblGrInfo.Location = New System.Drawing.Point(14, 26624)
        Me.lblGrInfo.Name = "lblGrInfo"
        Me.lblGrInfo.Size = New System.Drawing.Size(45, 104)
        Me.lblGrInfo.TabIndex = 383
        Me.lblGrInfo.Text = "Label1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "kkk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mmm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mmmm"
        Me.lblGrInfo.Visible = False
        '
        'pic_zoom
        '
        Me.pic_zoom.BackColor = System.Drawing.Color.DarkGray
        Me.pic_zoom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic_zoom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic_zoom.Location = New System.Drawing.Point(32, 16)
        Me.pic_zoom.Name = "pic_zoom"
        Me.pic_zoom.Size = New System.Drawing.Size(137, 113)
        Me.pic_zoom.TabIndex = 423
        Me.pic_zoom.TabStop = False
        Me.pic_zoom.Visible = False
        '
        'PcB_Btmp
        '
        Me.PcB_Btmp.BackColor = System.Drawing.Color.Transparent
        Me.PcB_Btmp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PcB_Btmp.ContextMenuStrip = Me.ContextMenuStrip_RAMAN
        Me.PcB_Btmp.Cursor = System.Windows.Forms.Cursors.Cross
        Me.PcB_Btmp.Location = New System.Drawing.Point(191, 61)
        Me.PcB_Btmp.Name = "PcB_Btmp"
        Me.PcB_Btmp.Size = New System.Drawing.Size(284, 223)
        Me.PcB_Btmp.TabIndex = 421
        Me.PcB_Btmp.TabStop = False
        '
        'TrackBar_superimposed
        '
        Me.TrackBar_superimposed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBar_superimposed.AutoSize = False
        Me.TrackBar_superimposed.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TrackBar_superimposed.LargeChange = 1
        Me.TrackBar_superimposed.Location = New System.Drawing.Point(41, 451)
        Me.TrackBar_superimposed.Margin = New System.Windows.Forms.Padding(0)
        Me.TrackBar_superimposed.Maximum = 100
        Me.TrackBar_superimposed.Name = "TrackBar_superimposed"
        Me.TrackBar_superimposed.Size = New System.Drawing.Size(823, 24)
        Me.TrackBar_superimposed.TabIndex = 440
        Me.TrackBar_superimposed.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar_superimposed.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtnZoomPlus, Me.ToolStripBtnZoomMoins, Me.ToolStripBtnResize, Me.ToolStripGlasses, Me.ToolStripBtnSuper, Me.ToolStripSeparator8, Me.ToolStripMeasure, Me.ToolStrip_btnshowmax, Me.ToolStripSeparator10, Me.ToolStripButton_3D_EBSDmap, Me.ToolStripBtnShowHidecolorbar})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStrip1.Size = New System.Drawing.Size(35, 590)
        Me.ToolStrip1.TabIndex = 422
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripBtnZoomPlus
        '
        Me.ToolStripBtnZoomPlus.AutoSize = False
        Me.ToolStripBtnZoomPlus.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnZoomPlus.BackgroundImage = CType(resources.GetObject("ToolStripBtnZoomPlus.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnZoomPlus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnZoomPlus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnZoomPlus.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnZoomPlus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnZoomPlus.Margin = New System.Windows.Forms.Padding(0, 10, 0, 5)
        Me.ToolStripBtnZoomPlus.Name = "ToolStripBtnZoomPlus"
        Me.ToolStripBtnZoomPlus.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnZoomPlus.Text = "ToolStripButton1"
        Me.ToolStripBtnZoomPlus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtnZoomPlus.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtnZoomPlus.ToolTipText = "Zoom In"
        '
        'ToolStripBtnZoomMoins
        '
        Me.ToolStripBtnZoomMoins.AutoSize = False
        Me.ToolStripBtnZoomMoins.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnZoomMoins.BackgroundImage = CType(resources.GetObject("ToolStripBtnZoomMoins.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnZoomMoins.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnZoomMoins.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnZoomMoins.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnZoomMoins.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnZoomMoins.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnZoomMoins.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnZoomMoins.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnZoomMoins.Name = "ToolStripBtnZoomMoins"
        Me.ToolStripBtnZoomMoins.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnZoomMoins.Text = Global.Microsoft.VisualBasic.ChrW(61564)
        Me.ToolStripBtnZoomMoins.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtnZoomMoins.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtnZoomMoins.ToolTipText = "Zoom Out"
        '
        'ToolStripBtnResize
        '
        Me.ToolStripBtnResize.AutoSize = False
        Me.ToolStripBtnResize.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnResize.BackgroundImage = CType(resources.GetObject("ToolStripBtnResize.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnResize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnResize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnResize.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnResize.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnResize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnResize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnResize.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnResize.Name = "ToolStripBtnResize"
        Me.ToolStripBtnResize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripBtnResize.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnResize.Text = Global.Microsoft.VisualBasic.ChrW(61536)
        Me.ToolStripBtnResize.ToolTipText = "Resize"
        '
        'ToolStripGlasses
        '
        Me.ToolStripGlasses.AutoSize = False
        Me.ToolStripGlasses.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripGlasses.BackgroundImage = CType(resources.GetObject("ToolStripGlasses.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripGlasses.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripGlasses.CheckOnClick = True
        Me.ToolStripGlasses.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripGlasses.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripGlasses.Name = "ToolStripGlasses"
        Me.ToolStripGlasses.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripGlasses.Text = "ToolStripGlasses"
        Me.ToolStripGlasses.ToolTipText = "Glasses"
        '
        'ToolStripBtnSuper
        '
        Me.ToolStripBtnSuper.AutoSize = False
        Me.ToolStripBtnSuper.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnSuper.BackgroundImage = CType(resources.GetObject("ToolStripBtnSuper.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnSuper.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnSuper.CheckOnClick = True
        Me.ToolStripBtnSuper.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnSuper.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnSuper.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnSuper.Name = "ToolStripBtnSuper"
        Me.ToolStripBtnSuper.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnSuper.ToolTipText = "Superimpose maps"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripMeasure
        '
        Me.ToolStripMeasure.AutoSize = False
        Me.ToolStripMeasure.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripMeasure.BackgroundImage = CType(resources.GetObject("ToolStripMeasure.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripMeasure.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripMeasure.CheckOnClick = True
        Me.ToolStripMeasure.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripMeasure.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripMeasure.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripMeasure.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMeasure.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMeasure.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        Me.ToolStripMeasure.Name = "ToolStripMeasure"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub
End Class
