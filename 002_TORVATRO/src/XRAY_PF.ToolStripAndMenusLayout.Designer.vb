Partial Class XRAY_PF
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur windows form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XRAY_PF))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip_XRay = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip_btn_save = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_clipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_Add_Report = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsTextFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip_btn_save_all = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_Save_all_One_Image = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_Save_All_Images = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_Add_Report_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.Report_All_Separate_Images = New System.Windows.Forms.ToolStripMenuItem()
        Me.Report_All_One_Image = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Save_ODF = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStripDataFile = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusFileName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusNbPix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusNbPhase = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusStepX = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMapSize = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusPhase = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMAD = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusBC = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusBS = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMousePos = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusEuler = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Statuslabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStriplocalvaluecurrentmap = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel_XRAY = New System.Windows.Forms.Panel()
        Me.Panel46 = New System.Windows.Forms.Panel()
        Me.Panel62 = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripBtn_EXE = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Redraw = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_save = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Xray_Zoom_Plus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Xray_Zoom_moins = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Xray_Zoom_Resize = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_RefSys = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_MinMax = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_colorbar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_axes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Wulf = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip_Compo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_FindOr = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_help = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_InstantPlot = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.FlowPanel_XIPF = New System.Windows.Forms.FlowLayoutPanel()
        Me.XRay_PF_1 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_2 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_3 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_4 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_5 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_6 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_7 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_8 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_9 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_10 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_11 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_12 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_13 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_14 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_15 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_16 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_17 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_18 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_19 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_20 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_21 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_22 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_23 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_24 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_25 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_26 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_27 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_28 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_29 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_30 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_31 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_32 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_33 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_34 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_35 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_36 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_37 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_38 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_39 = New System.Windows.Forms.PictureBox()
        Me.XRay_PF_40 = New System.Windows.Forms.PictureBox()
        Me.lbl_title = New System.Windows.Forms.Label()
        Me.ToolTip_Correction = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmB_Pole_figure_selection = New System.Windows.Forms.ComboBox()
        Me.btn_detect_rotZ = New System.Windows.Forms.Button()
        Me.NUD_Rotation_Z = New System.Windows.Forms.NumericUpDown()
        Me.CB_SampleSym = New System.Windows.Forms.ComboBox()
        Me.SaveFileDialog_LODF = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip_Analyse = New System.Windows.Forms.ToolTip(Me.components)
        Me.ListView_xray_exp = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RB_apy = New System.Windows.Forms.RadioButton()
        Me.RB_apx = New System.Windows.Forms.RadioButton()
        Me.DataGridView_PoleFig = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn11 = CType(New System.Windows.Forms.DataGridViewTextBoxColumn(), System.Windows.Forms.DataGridViewTextBoxColumn)
        Me.DataGridViewTextBoxColumn12 = CType(New System.Windows.Forms.DataGridViewTextBoxColumn(), System.Windows.Forms.DataGridViewTextBoxColumn)
        Me.DataGridViewTextBoxColumn13 = CType(New System.Windows.Forms.DataGridViewTextBoxColumn(), System.Windows.Forms.DataGridViewTextBoxColumn)
        Me.DataGridViewTextBoxColumn14 = CType(New System.Windows.Forms.DataGridViewTextBoxColumn(), System.Windows.Forms.DataGridViewTextBoxColumn)
        Me.DataGridViewTextBoxColumn15 = CType(New System.Windows.Forms.DataGridViewTextBoxColumn(), System.Windows.Forms.DataGridViewTextBoxColumn)
        Me.NUD_Isotropic_Part = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rang1b = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rang1a = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rang2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_MaxDecli = New System.Windows.Forms.NumericUpDown()
        Me.ToolTip_Plotting = New System.Windows.Forms.ToolTip(Me.components)
        Me.CB_All_Same_Level_Rec = New System.Windows.Forms.CheckBox()
        Me.CB_Rec_circle = New System.Windows.Forms.CheckBox()
        Me.CB_Rec_Isolines = New System.Windows.Forms.CheckBox()
        Me.CB_Rec_Filled = New System.Windows.Forms.CheckBox()
        Me.NUD_minlevel_recal = New System.Windows.Forms.NumericUpDown()
        Me.Btn_ADPlevel_recal = New System.Windows.Forms.Button()
        Me.NUD_maxlevel_recal = New System.Windows.Forms.NumericUpDown()
        Me.RB_symbol = New System.Windows.Forms.RadioButton()
        Me.RB_letter = New System.Windows.Forms.RadioButton()
        Me.RB_Points = New System.Windows.Forms.RadioButton()
        Me.NUD_compsize = New System.Windows.Forms.NumericUpDown()
        Me.NUD_taille_wulf = New System.Windows.Forms.NumericUpDown()
        Me.TB_Wulfax1 = New System.Windows.Forms.TextBox()
        Me.TB_Wulfax2 = New System.Windows.Forms.TextBox()
        Me.TB_Wulfrot = New System.Windows.Forms.TextBox()
        Me.TB_Wulfax3 = New System.Windows.Forms.TextBox()
        Me.CB_Exp_circle = New System.Windows.Forms.CheckBox()
        Me.CB_Exp_Isolines = New System.Windows.Forms.CheckBox()
        Me.CB_Exp_Filled = New System.Windows.Forms.CheckBox()
        Me.CB_All_Same_Level = New System.Windows.Forms.CheckBox()
        Me.CB_Normalise = New System.Windows.Forms.CheckBox()
        Me.Btn_ADPlevel = New System.Windows.Forms.Button()
        Me.NUD_minlevel = New System.Windows.Forms.NumericUpDown()
        Me.NUD_maxlevel = New System.Windows.Forms.NumericUpDown()
        Me.btn_colorbar_PoleFig_Levels = New System.Windows.Forms.Button()
        Me.NUD_LineThick = New System.Windows.Forms.NumericUpDown()
        Me.btn_colorbar_EXP_PoleFig = New System.Windows.Forms.Button()
        Me.CB_evol = New System.Windows.Forms.ComboBox()
        Me.NUD_nblevel = New System.Windows.Forms.NumericUpDown()
        Me.TB_lbl_Y = New System.Windows.Forms.TextBox()
        Me.TB_lbl_X = New System.Windows.Forms.TextBox()
        Me.NUD_Font_Size = New System.Windows.Forms.NumericUpDown()
        Me.RBtn_Equal_Area = New System.Windows.Forms.RadioButton()
        Me.RBtn_Stereo = New System.Windows.Forms.RadioButton()
        Me.lbl_res00 = New System.Windows.Forms.Label()
        Me.CHK_Show_Err_Coef = New System.Windows.Forms.CheckBox()
        Me.ContextMenuStrip_XRay_Graph = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExportToCSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label292 = New System.Windows.Forms.Label()
        Me.Panel47 = New System.Windows.Forms.Panel()
        Me.CB_Xray_Cor_Apply_toAll = New System.Windows.Forms.CheckBox()
        Me.Label188 = New System.Windows.Forms.Label()
        Me.Chart_corr = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Lbl_Pole_figure_selection = New System.Windows.Forms.Label()
        Me.Lbl_Max_Min_FDP = New System.Windows.Forms.Label()
        Me.Panel48 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label182 = New System.Windows.Forms.Label()
        Me.Label187 = New System.Windows.Forms.Label()
        Me.Panel_defoc = New System.Windows.Forms.Panel()
        Me.NUD_Cor_Fentes = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Cor_Collimateur = New System.Windows.Forms.NumericUpDown()
        Me.RB_Defocussing_none = New System.Windows.Forms.RadioButton()
        Me.Label183 = New System.Windows.Forms.Label()
        Me.Lbl_Collimateur = New System.Windows.Forms.Label()
        Me.RB_Defocussing_Analytical = New System.Windows.Forms.RadioButton()
        Me.Lbl_Fentes = New System.Windows.Forms.Label()
        Me.RB_Defocussing_Imported = New System.Windows.Forms.RadioButton()
        Me.panel_bgd = New System.Windows.Forms.Panel()
        Me.RB_No_Background = New System.Windows.Forms.RadioButton()
        Me.NUD_BdF_Lu = New System.Windows.Forms.NumericUpDown()
        Me.RB_Enter_Value = New System.Windows.Forms.RadioButton()
        Me.Label184 = New System.Windows.Forms.Label()
        Me.RB_Mini_Figure = New System.Windows.Forms.RadioButton()
        Me.RB_One_Value_Figure = New System.Windows.Forms.RadioButton()
        Me.RB_One_Value_Circle = New System.Windows.Forms.RadioButton()
        Me.btn_apply_cor = New System.Windows.Forms.Button()
        Me.Btn_Save_CLMN_3 = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel_Xray_SpecCorr_FromFile = New System.Windows.Forms.Panel()
        Me.Label365 = New System.Windows.Forms.Label()
        Me.CB_Xray_Cor_BkGd_from_file = New System.Windows.Forms.CheckBox()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.lbl_Xray_SpecCorr_FromFile = New System.Windows.Forms.Label()
        Me.Panel_Xray_SpecCorr_Circular = New System.Windows.Forms.Panel()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.NUD_Xray_Cor_Sample_Radius = New System.Windows.Forms.NumericUpDown()
        Me.CB_Xray_Cor_Sample_Circulaire = New System.Windows.Forms.CheckBox()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.lbl_Xray_SpecCorr_Circular = New System.Windows.Forms.Label()
        Me.Label376 = New System.Windows.Forms.Label()
        Me.Panel_Xray_SpecCorr_Wire = New System.Windows.Forms.Panel()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown8 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown9 = New System.Windows.Forms.NumericUpDown()
        Me.CB_Xray_Cor_Wire = New System.Windows.Forms.CheckBox()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.lbl_Xray_SpecCorr_Wire = New System.Windows.Forms.Label()
        Me.Label373 = New System.Windows.Forms.Label()
        Me.Label374 = New System.Windows.Forms.Label()
        Me.Panel_Xray_SpecCorr_Tubular = New System.Windows.Forms.Panel()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Xray_Cor_Tube_Diametre = New System.Windows.Forms.NumericUpDown()
        Me.CB_Xray_Cor_Tube = New System.Windows.Forms.CheckBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.lbl_Xray_SpecCorr_Tubular = New System.Windows.Forms.Label()
        Me.Label370 = New System.Windows.Forms.Label()
        Me.Label371 = New System.Windows.Forms.Label()
        Me.Panel_Xray_SpecCorr_Rectangular = New System.Windows.Forms.Panel()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.NUD_XRay_Cor_Sample_Width = New System.Windows.Forms.NumericUpDown()
        Me.NUD_XRay_Cor_Sample_Heigth = New System.Windows.Forms.NumericUpDown()
        Me.CB_Xray_Cor_Sample_Shape = New System.Windows.Forms.CheckBox()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.lbl_Xray_SpecCorr_Rectangular = New System.Windows.Forms.Label()
        Me.Label366 = New System.Windows.Forms.Label()
        Me.Label368 = New System.Windows.Forms.Label()
        Me.Panel_Xray_SpecCorr_ThinFilm = New System.Windows.Forms.Panel()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.NUD_Xray_Cor_epaisseur = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Xray_Cor_Abs_Coeff = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown()
        Me.CB_Xray_Cor_Thin_Film = New System.Windows.Forms.CheckBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.lbl_Xray_SpecCorr_ThinFilm = New System.Windows.Forms.Label()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TB_Info_Data = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label291 = New System.Windows.Forms.Label()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.Label203 = New System.Windows.Forms.Label()
        Me.Panel52 = New System.Windows.Forms.Panel()
        Me.Label193 = New System.Windows.Forms.Label()
        Me.Label201 = New System.Windows.Forms.Label()
        Me.Panel51 = New System.Windows.Forms.Panel()
        Me.Panel49 = New System.Windows.Forms.Panel()
        Me.Label189 = New System.Windows.Forms.Label()
        Me.Label190 = New System.Windows.Forms.Label()
        Me.Label186 = New System.Windows.Forms.Label()
        Me.Label200 = New System.Windows.Forms.Label()
        Me.Label192 = New System.Windows.Forms.Label()
        Me.NUDNbPole = New System.Windows.Forms.NumericUpDown()
        Me.Label191 = New System.Windows.Forms.Label()
        Me.Panel50 = New System.Windows.Forms.Panel()
        Me.ChKB_FDP_Weigth = New System.Windows.Forms.CheckBox()
        Me.Label194 = New System.Windows.Forms.Label()
        Me.Label199 = New System.Windows.Forms.Label()
        Me.Label198 = New System.Windows.Forms.Label()
        Me.Label195 = New System.Windows.Forms.Label()
        Me.Label197 = New System.Windows.Forms.Label()
        Me.Label196 = New System.Windows.Forms.Label()
        Me.Btn_Save_CLMN_2 = New System.Windows.Forms.Button()
        Me.Panel61 = New System.Windows.Forms.Panel()
        Me.Label224 = New System.Windows.Forms.Label()
        Me.Label214 = New System.Windows.Forms.Label()
        Me.Panel53 = New System.Windows.Forms.Panel()
        Me.RB_DYSS = New System.Windows.Forms.RadioButton()
        Me.RB_D2T = New System.Windows.Forms.RadioButton()
        Me.Label202 = New System.Windows.Forms.Label()
        Me.RB_WRP = New System.Windows.Forms.RadioButton()
        Me.RB_INTENS = New System.Windows.Forms.RadioButton()
        Me.RB_BkGd = New System.Windows.Forms.RadioButton()
        Me.RB_FWHM = New System.Windows.Forms.RadioButton()
        Me.RB_SHAPE = New System.Windows.Forms.RadioButton()
        Me.Panel58 = New System.Windows.Forms.Panel()
        Me.Label221 = New System.Windows.Forms.Label()
        Me.Label205 = New System.Windows.Forms.Label()
        Me.Panel59 = New System.Windows.Forms.Panel()
        Me.Label222 = New System.Windows.Forms.Label()
        Me.Label210 = New System.Windows.Forms.Label()
        Me.Label211 = New System.Windows.Forms.Label()
        Me.Label212 = New System.Windows.Forms.Label()
        Me.Panel60 = New System.Windows.Forms.Panel()
        Me.Label223 = New System.Windows.Forms.Label()
        Me.Label216 = New System.Windows.Forms.Label()
        Me.Panel57 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label220 = New System.Windows.Forms.Label()
        Me.Label215 = New System.Windows.Forms.Label()
        Me.Label209 = New System.Windows.Forms.Label()
        Me.Label207 = New System.Windows.Forms.Label()
        Me.Label208 = New System.Windows.Forms.Label()
        Me.Panel55 = New System.Windows.Forms.Panel()
        Me.CB_west = New System.Windows.Forms.CheckBox()
        Me.CB_north = New System.Windows.Forms.CheckBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label204 = New System.Windows.Forms.Label()
        Me.Label217 = New System.Windows.Forms.Label()
        Me.NUD_inc = New System.Windows.Forms.NumericUpDown()
        Me.NUD_azi = New System.Windows.Forms.NumericUpDown()
        Me.Label218 = New System.Windows.Forms.Label()
        Me.RichTxtBox_Parameters = New System.Windows.Forms.RichTextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lbl_Tindex = New System.Windows.Forms.Label()
        Me.lbl_fgmin = New System.Windows.Forms.Label()
        Me.lbl_fgmax = New System.Windows.Forms.Label()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lbl_res10 = New System.Windows.Forms.Label()
        Me.lbl_res09 = New System.Windows.Forms.Label()
        Me.lbl_res08 = New System.Windows.Forms.Label()
        Me.lbl_res03 = New System.Windows.Forms.Label()
        Me.lbl_res07 = New System.Windows.Forms.Label()
        Me.lbl_res01 = New System.Windows.Forms.Label()
        Me.lbl_res06 = New System.Windows.Forms.Label()
        Me.lbl_res02 = New System.Windows.Forms.Label()
        Me.lbl_res05 = New System.Windows.Forms.Label()
        Me.lbl_res04 = New System.Windows.Forms.Label()
        Me.Btn_Save_CLMN_1 = New System.Windows.Forms.Button()
        Me.Panel_TabControl_EBSD = New System.Windows.Forms.Panel()
        Me.Panel84 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_menu_Corrections = New System.Windows.Forms.Button()
        Me.Btn_menu_ADVCorrections = New System.Windows.Forms.Button()
        Me.Btn_menu_Analyze = New System.Windows.Forms.Button()
        Me.Btn_menu_Plotting = New System.Windows.Forms.Button()
        Me.Btn_menu_Results = New System.Windows.Forms.Button()
        Me.Panel81 = New System.Windows.Forms.Panel()
        Me.Panel83 = New System.Windows.Forms.Panel()
        Me.Tab_Control_XRAY = New System.Windows.Forms.TabControl()
        Me.TAB_Corrections = New System.Windows.Forms.TabPage()
        Me.TAB_ADVCorrections = New System.Windows.Forms.TabPage()
        Me.TAB_Analyze = New System.Windows.Forms.TabPage()
        Me.TAB_Plotting = New System.Windows.Forms.TabPage()
        Me.TAB_Results = New System.Windows.Forms.TabPage()
        Me.Panel76 = New System.Windows.Forms.Panel()
        Me.Panel78 = New System.Windows.Forms.Panel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.SaveFileDialog_Images = New System.Windows.Forms.SaveFileDialog()
        Me.Panel4.SuspendLayout()
        Me.ContextMenuStrip_XRay.SuspendLayout()
        Me.StatusStripDataFile.SuspendLayout()
        Me.Panel_XRAY.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.FlowPanel_XIPF.SuspendLayout()
        CType(Me.XRay_PF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XRay_PF_40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rotation_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView_PoleFig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Isotropic_Part, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rang1b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rang1a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rang2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxDecli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_minlevel_recal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_maxlevel_recal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_compsize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_taille_wulf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_minlevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_maxlevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_LineThick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_nblevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Font_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_XRay_Graph.SuspendLayout()
        Me.Panel47.SuspendLayout()
        CType(Me.Chart_corr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel48.SuspendLayout()
        Me.Panel_defoc.SuspendLayout()
        CType(Me.NUD_Cor_Fentes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Cor_Collimateur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel_bgd.SuspendLayout()
        CType(Me.NUD_BdF_Lu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel6.SuspendLayout()
        Me.Panel_Xray_SpecCorr_FromFile.SuspendLayout()
        Me.Panel_Xray_SpecCorr_Circular.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Xray_Cor_Sample_Radius, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Xray_SpecCorr_Wire.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Xray_SpecCorr_Tubular.SuspendLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Xray_Cor_Tube_Diametre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Xray_SpecCorr_Rectangular.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_XRay_Cor_Sample_Width, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_XRay_Cor_Sample_Heigth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Xray_SpecCorr_ThinFilm.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Xray_Cor_epaisseur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Xray_Cor_Abs_Coeff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.Panel52.SuspendLayout()
        Me.Panel51.SuspendLayout()
        Me.Panel49.SuspendLayout()
        CType(Me.NUDNbPole, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel50.SuspendLayout()
        Me.Panel61.SuspendLayout()
        Me.Panel53.SuspendLayout()
        Me.Panel58.SuspendLayout()
        Me.Panel59.SuspendLayout()
        Me.Panel60.SuspendLayout()
        Me.Panel57.SuspendLayout()
        Me.Panel55.SuspendLayout()
        CType(Me.NUD_inc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_azi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TabControl_EBSD.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.Panel81.SuspendLayout()
        Me.Tab_Control_XRAY.SuspendLayout()
        Me.TAB_Corrections.SuspendLayout()
        Me.TAB_ADVCorrections.SuspendLayout()
        Me.TAB_Analyze.SuspendLayout()
        Me.TAB_Plotting.SuspendLayout()
        Me.TAB_Results.SuspendLayout()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1379, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 848)
        Me.Panel4.TabIndex = 411
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 847)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 1)
        Me.Panel7.TabIndex = 391
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 846)
        Me.Panel5.TabIndex = 437
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 846)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1379, 1)
        Me.Panel6.TabIndex = 436
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 847)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1379, 1)
        Me.Panel3.TabIndex = 435
        '
        'ContextMenuStrip_XRay
        '
        Me.ContextMenuStrip_XRay.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator6, Me.ToolStrip_btn_save, Me.ToolStrip_clipboard, Me.ToolStrip_Add_Report, Me.SaveAsTextFileToolStripMenuItem, Me.ToolStripSeparator4, Me.ToolStrip_btn_save_all, Me.ToolStrip_Add_Report_All, Me.ToolStripSeparator11, Me.ToolStripMenuItem_Save_ODF})
        Me.ContextMenuStrip_XRay.Name = "ContextMenuStrip_XRay"
        Me.ContextMenuStrip_XRay.Size = New System.Drawing.Size(172, 220)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(171, 22)
        Me.ToolStripMenuItem1.Text = "Set First Point"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(171, 22)
        Me.ToolStripMenuItem2.Text = "Set Second Point"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(168, 6)
        '
        'ToolStrip_btn_save
        '
        Me.ToolStrip_btn_save.Name = "ToolStrip_btn_save"
        Me.ToolStrip_btn_save.Size = New System.Drawing.Size(171, 22)
        Me.ToolStrip_btn_save.Text = "Save as Image"
        '
        'ToolStrip_clipboard
        '
        Me.ToolStrip_clipboard.Name = "ToolStrip_clipboard"
        Me.ToolStrip_clipboard.Size = New System.Drawing.Size(171, 22)
        Me.ToolStrip_clipboard.Text = "Copy to Clipboard"
        '
        'ToolStrip_Add_Report
        '
        Me.ToolStrip_Add_Report.Name = "ToolStrip_Add_Report"
        Me.ToolStrip_Add_Report.Size = New System.Drawing.Size(171, 22)
        Me.ToolStrip_Add_Report.Text = "Add to Report"
        '
        'SaveAsTextFileToolStripMenuItem
        '
        Me.SaveAsTextFileToolStripMenuItem.Name = "SaveAsTextFileToolStripMenuItem"
        Me.SaveAsTextFileToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.SaveAsTextFileToolStripMenuItem.Text = "Save as text file"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(168, 6)
        '
        'ToolStrip_btn_save_all
        '
        Me.ToolStrip_btn_save_all.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip_Save_all_One_Image, Me.ToolStrip_Save_All_Images})
        Me.ToolStrip_btn_save_all.Name = "ToolStrip_btn_save_all"
        Me.ToolStrip_btn_save_all.Size = New System.Drawing.Size(171, 22)
        Me.ToolStrip_btn_save_all.Text = "Save all as Image"
        '
        'ToolStrip_Save_all_One_Image
        '
        Me.ToolStrip_Save_all_One_Image.Name = "ToolStrip_Save_all_One_Image"
        Me.ToolStrip_Save_all_One_Image.Size = New System.Drawing.Size(152, 22)
        Me.ToolStrip_Save_all_One_Image.Text = "One Image"
        '
        'ToolStrip_Save_All_Images
        '
        Me.ToolStrip_Save_All_Images.Name = "ToolStrip_Save_All_Images"
        Me.ToolStrip_Save_All_Images.Size = New System.Drawing.Size(152, 22)
        Me.ToolStrip_Save_All_Images.Text = "Several Images"
        '
        'ToolStrip_Add_Report_All
        '
        Me.ToolStrip_Add_Report_All.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Report_All_Separate_Images, Me.Report_All_One_Image})
        Me.ToolStrip_Add_Report_All.Name = "ToolStrip_Add_Report_All"
        Me.ToolStrip_Add_Report_All.Size = New System.Drawing.Size(171, 22)
        Me.ToolStrip_Add_Report_All.Text = "Add all to Report"
        '
        'Report_All_Separate_Images
        '
        Me.Report_All_Separate_Images.Name = "Report_All_Separate_Images"
        Me.Report_All_Separate_Images.Size = New System.Drawing.Size(175, 22)
        Me.Report_All_Separate_Images.Text = "As separate images"
        '
        'Report_All_One_Image
        '
        Me.Report_All_One_Image.Name = "Report_All_One_Image"
        Me.Report_All_One_Image.Size = New System.Drawing.Size(175, 22)
        Me.Report_All_One_Image.Text = "As one image"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(168, 6)
        '
        'ToolStripMenuItem_Save_ODF
        '
        Me.ToolStripMenuItem_Save_ODF.Name = "ToolStripMenuItem_Save_ODF"
        Me.ToolStripMenuItem_Save_ODF.Size = New System.Drawing.Size(171, 22)
        Me.ToolStripMenuItem_Save_ODF.Text = "Save ODF"
        '
        'StatusStripDataFile
        '
        Me.StatusStripDataFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.StatusStripDataFile.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStripDataFile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusFileName, Me.ToolStripStatusNbPix, Me.ToolStripStatusNbPhase, Me.ToolStripStatusStepX, Me.ToolStripStatusMapSize, Me.ToolStripStatusPhase, Me.ToolStripStatusMAD, Me.ToolStripStatusBC, Me.ToolStripStatusBS, Me.ToolStripStatusMousePos, Me.ToolStripStatusEuler, Me.Statuslabel, Me.ToolStriplocalvaluecurrentmap})
        Me.StatusStripDataFile.Location = New System.Drawing.Point(1, 837)
        Me.StatusStripDataFile.Name = "StatusStripDataFile"
        Me.StatusStripDataFile.Size = New System.Drawing.Size(1378, 23)
        Me.StatusStripDataFile.TabIndex = 442
        Me.StatusStripDataFile.Text = "38; 46; 54"
        Me.StatusStripDataFile.Visible = False
        '
        'ToolStripStatusFileName
        '
        Me.ToolStripStatusFileName.AutoToolTip = True
        Me.ToolStripStatusFileName.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusFileName.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusFileName.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusFileName.Name = "ToolStripStatusFileName"
        Me.ToolStripStatusFileName.Size = New System.Drawing.Size(10, 18)
        Me.ToolStripStatusFileName.Text = " "
        Me.ToolStripStatusFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusFileName.ToolTipText = "File Name, 25 first characters"
        '
        'ToolStripStatusNbPix
        '
        Me.ToolStripStatusNbPix.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusNbPix.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusNbPix.Name = "ToolStripStatusNbPix"
        Me.ToolStripStatusNbPix.Size = New System.Drawing.Size(10, 18)
        Me.ToolStripStatusNbPix.Text = " "
        Me.ToolStripStatusNbPix.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusNbPix.ToolTipText = "Number of points in the map"
        '
        'ToolStripStatusNbPhase
        '
        Me.ToolStripStatusNbPhase.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusNbPhase.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusNbPhase.Name = "ToolStripStatusNbPhase"
        Me.ToolStripStatusNbPhase.Size = New System.Drawing.Size(10, 18)
        Me.ToolStripStatusNbPhase.Text = " "
        Me.ToolStripStatusNbPhase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusNbPhase.ToolTipText = "Number of phases"
        '
        'ToolStripStatusStepX
        '
        Me.ToolStripStatusStepX.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusStepX.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusStepX.Name = "ToolStripStatusStepX"
        Me.ToolStripStatusStepX.Size = New System.Drawing.Size(10, 18)
        Me.ToolStripStatusStepX.Text = " "
        Me.ToolStripStatusStepX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusStepX.ToolTipText = "Step sizes"
        '
        'ToolStripStatusMapSize
        '
        Me.ToolStripStatusMapSize.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusMapSize.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusMapSize.Name = "ToolStripStatusMapSize"
        Me.ToolStripStatusMapSize.Size = New System.Drawing.Size(10, 18)
        Me.ToolStripStatusMapSize.Text = " "
        Me.ToolStripStatusMapSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusMapSize.ToolTipText = "Map size"
        '
        'ToolStripStatusPhase
        '
        Me.ToolStripStatusPhase.AutoSize = False
        Me.ToolStripStatusPhase.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusPhase.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusPhase.Name = "ToolStripStatusPhase"
        Me.ToolStripStatusPhase.Size = New System.Drawing.Size(60, 18)
        Me.ToolStripStatusPhase.Text = " "
        Me.ToolStripStatusPhase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusPhase.ToolTipText = "Point phase"
        '
        'ToolStripStatusMAD
        '
        Me.ToolStripStatusMAD.AutoSize = False
        Me.ToolStripStatusMAD.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusMAD.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusMAD.Name = "ToolStripStatusMAD"
        Me.ToolStripStatusMAD.Size = New System.Drawing.Size(80, 18)
        Me.ToolStripStatusMAD.Text = " "
        Me.ToolStripStatusMAD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusMAD.ToolTipText = "Point MAD"
        '
        'ToolStripStatusBC
        '
        Me.ToolStripStatusBC.AutoSize = False
        Me.ToolStripStatusBC.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusBC.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusBC.Name = "ToolStripStatusBC"
        Me.ToolStripStatusBC.Size = New System.Drawing.Size(65, 18)
        Me.ToolStripStatusBC.Text = " "
        Me.ToolStripStatusBC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusBC.ToolTipText = "Point band contrast"
        '
        'ToolStripStatusBS
        '
        Me.ToolStripStatusBS.AutoSize = False
        Me.ToolStripStatusBS.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusBS.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusBS.Name = "ToolStripStatusBS"
        Me.ToolStripStatusBS.Size = New System.Drawing.Size(65, 18)
        Me.ToolStripStatusBS.Text = " "
        Me.ToolStripStatusBS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusBS.ToolTipText = "Point band slope"
        '
        'ToolStripStatusMousePos
        '
        Me.ToolStripStatusMousePos.AutoSize = False
        Me.ToolStripStatusMousePos.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusMousePos.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusMousePos.Name = "ToolStripStatusMousePos"
        Me.ToolStripStatusMousePos.Size = New System.Drawing.Size(125, 18)
        Me.ToolStripStatusMousePos.Text = " "
        Me.ToolStripStatusMousePos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusMousePos.ToolTipText = "Point position"
        '
        'ToolStripStatusEuler
        '
        Me.ToolStripStatusEuler.AutoSize = False
        Me.ToolStripStatusEuler.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusEuler.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusEuler.Name = "ToolStripStatusEuler"
        Me.ToolStripStatusEuler.Size = New System.Drawing.Size(195, 18)
        Me.ToolStripStatusEuler.Text = " "
        Me.ToolStripStatusEuler.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusEuler.ToolTipText = "point crystallographic orientation"
        '
        'Statuslabel
        '
        Me.Statuslabel.AutoSize = False
        Me.Statuslabel.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Statuslabel.ForeColor = System.Drawing.SystemColors.Info
        Me.Statuslabel.Name = "Statuslabel"
        Me.Statuslabel.Size = New System.Drawing.Size(0, 18)
        '
        'ToolStriplocalvaluecurrentmap
        '
        Me.ToolStriplocalvaluecurrentmap.AutoSize = False
        Me.ToolStriplocalvaluecurrentmap.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStriplocalvaluecurrentmap.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ToolStriplocalvaluecurrentmap.Name = "ToolStriplocalvaluecurrentmap"
        Me.ToolStriplocalvaluecurrentmap.Size = New System.Drawing.Size(300, 18)
        Me.ToolStriplocalvaluecurrentmap.Text = " "
        '
        'Panel_XRAY
        '
        Me.Panel_XRAY.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel_XRAY.BackColor = System.Drawing.Color.Blue
        Me.Panel_XRAY.Controls.Add(Me.Panel46)
        Me.Panel_XRAY.Controls.Add(Me.Panel62)
        Me.Panel_XRAY.Controls.Add(Me.ToolStrip2)
        Me.Panel_XRAY.Controls.Add(Me.FlowPanel_XIPF)
        Me.Panel_XRAY.Location = New System.Drawing.Point(441, 68)
        Me.Panel_XRAY.Name = "Panel_XRAY"
        Me.Panel_XRAY.Size = New System.Drawing.Size(938, 757)
        Me.Panel_XRAY.TabIndex = 443
        '
        'Panel46
        '
        Me.Panel46.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel46.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel46.Location = New System.Drawing.Point(-2, 1024)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(39, 33)
        Me.Panel46.TabIndex = 399
        '
        'Panel62
        '
        Me.Panel62.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel62.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel62.Location = New System.Drawing.Point(0, 742)
        Me.Panel62.Name = "Panel62"
        Me.Panel62.Size = New System.Drawing.Size(41, 22)
        Me.Panel62.TabIndex = 398
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip2.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtn_EXE, Me.ToolStripBtn_Redraw, Me.ToolStripButton_save, Me.ToolStripSeparator1, Me.ToolStripButton_Xray_Zoom_Plus, Me.ToolStripButton_Xray_Zoom_moins, Me.ToolStripButton_Xray_Zoom_Resize, Me.ToolStripBtn_RefSys, Me.ToolStrip_MinMax, Me.ToolStripBtn_colorbar, Me.ToolStripBtn_axes, Me.ToolStripBtn_Wulf, Me.ToolStripSeparator2, Me.ToolStrip_Compo, Me.ToolStripBtn_FindOr, Me.ToolStripBtn_help, Me.ToolStrip_InstantPlot, Me.ToolStripSeparator3})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStrip2.Size = New System.Drawing.Size(35, 757)
        Me.ToolStrip2.TabIndex = 397
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripBtn_EXE
        '
        Me.ToolStripBtn_EXE.AutoSize = False
        Me.ToolStripBtn_EXE.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_EXE.BackgroundImage = CType(resources.GetObject("ToolStripBtn_EXE.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtn_EXE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_EXE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_EXE.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_EXE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_EXE.Margin = New System.Windows.Forms.Padding(0, 10, 0, 5)
        Me.ToolStripBtn_EXE.Name = "ToolStripBtn_EXE"
        Me.ToolStripBtn_EXE.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_EXE.Text = "ToolStripButtonexe"
        Me.ToolStripBtn_EXE.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolStripBtn_EXE.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtn_EXE.ToolTipText = "Calculate the ODF"
        '
        'ToolStripBtn_Redraw
        '
        Me.ToolStripBtn_Redraw.AutoSize = False
        Me.ToolStripBtn_Redraw.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_Redraw.BackgroundImage = CType(resources.GetObject("ToolStripBtn_Redraw.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtn_Redraw.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Redraw.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_Redraw.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_Redraw.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_Redraw.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_Redraw.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Redraw.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_Redraw.Name = "ToolStripBtn_Redraw"
        Me.ToolStripBtn_Redraw.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Redraw.Text = ChrW(&HF07C)
        Me.ToolStripBtn_Redraw.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtn_Redraw.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtn_Redraw.ToolTipText = "Redraw"
        '
        'ToolStripButton_save
        '
        Me.ToolStripButton_save.AutoSize = False
        Me.ToolStripButton_save.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton_save.BackgroundImage = CType(resources.GetObject("ToolStripButton_save.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripButton_save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton_save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton_save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_save.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.ToolStripButton_save.Name = "ToolStripButton_save"
        Me.ToolStripButton_save.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_save.ToolTipText = "Save the ODF"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripButton_Xray_Zoom_Plus
        '
        Me.ToolStripButton_Xray_Zoom_Plus.AutoSize = False
        Me.ToolStripButton_Xray_Zoom_Plus.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton_Xray_Zoom_Plus.BackgroundImage = CType(resources.GetObject("ToolStripButton_Xray_Zoom_Plus.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripButton_Xray_Zoom_Plus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton_Xray_Zoom_Plus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton_Xray_Zoom_Plus.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_Xray_Zoom_Plus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Xray_Zoom_Plus.Margin = New System.Windows.Forms.Padding(0, 10, 0, 5)
        Me.ToolStripButton_Xray_Zoom_Plus.Name = "ToolStripButton_Xray_Zoom_Plus"
        Me.ToolStripButton_Xray_Zoom_Plus.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_Xray_Zoom_Plus.Text = "ToolStripButton_Xray_Zoom_Plus"
        Me.ToolStripButton_Xray_Zoom_Plus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton_Xray_Zoom_Plus.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripButton_Xray_Zoom_Plus.ToolTipText = "Zoom In"
        '
        'ToolStripButton_Xray_Zoom_moins
        '
        Me.ToolStripButton_Xray_Zoom_moins.AutoSize = False
        Me.ToolStripButton_Xray_Zoom_moins.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton_Xray_Zoom_moins.BackgroundImage = CType(resources.GetObject("ToolStripButton_Xray_Zoom_moins.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripButton_Xray_Zoom_moins.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton_Xray_Zoom_moins.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton_Xray_Zoom_moins.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripButton_Xray_Zoom_moins.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripButton_Xray_Zoom_moins.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_Xray_Zoom_moins.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Xray_Zoom_moins.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripButton_Xray_Zoom_moins.Name = "ToolStripButton_Xray_Zoom_moins"
        Me.ToolStripButton_Xray_Zoom_moins.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_Xray_Zoom_moins.Text = ChrW(&HF07C)
        Me.ToolStripButton_Xray_Zoom_moins.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton_Xray_Zoom_moins.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripButton_Xray_Zoom_moins.ToolTipText = "Zoom Out"
        '
        'ToolStripButton_Xray_Zoom_Resize
        '
        Me.ToolStripButton_Xray_Zoom_Resize.AutoSize = False
        Me.ToolStripButton_Xray_Zoom_Resize.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton_Xray_Zoom_Resize.BackgroundImage = CType(resources.GetObject("ToolStripButton_Xray_Zoom_Resize.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripButton_Xray_Zoom_Resize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton_Xray_Zoom_Resize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton_Xray_Zoom_Resize.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripButton_Xray_Zoom_Resize.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripButton_Xray_Zoom_Resize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_Xray_Zoom_Resize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Xray_Zoom_Resize.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripButton_Xray_Zoom_Resize.Name = "ToolStripButton_Xray_Zoom_Resize"
        Me.ToolStripButton_Xray_Zoom_Resize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripButton_Xray_Zoom_Resize.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_Xray_Zoom_Resize.Text = ChrW(&HF060)
        Me.ToolStripButton_Xray_Zoom_Resize.ToolTipText = "Reset the size"
        '
        'ToolStripBtn_RefSys
        '
        Me.ToolStripBtn_RefSys.AutoSize = False
        Me.ToolStripBtn_RefSys.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_RefSys.BackgroundImage = CType(resources.GetObject("ToolStripBtn_RefSys.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtn_RefSys.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_RefSys.Checked = True
        Me.ToolStripBtn_RefSys.CheckOnClick = True
        Me.ToolStripBtn_RefSys.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_RefSys.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtn_RefSys.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_RefSys.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_RefSys.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_RefSys.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_RefSys.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_RefSys.Name = "ToolStripBtn_RefSys"
        Me.ToolStripBtn_RefSys.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripBtn_RefSys.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_RefSys.Text = ChrW(&HF060)
        Me.ToolStripBtn_RefSys.ToolTipText = "Show/Hide Ref. Sys."
        '
        'ToolStrip_MinMax
        '
        Me.ToolStrip_MinMax.AutoSize = False
        Me.ToolStrip_MinMax.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_MinMax.BackgroundImage = CType(resources.GetObject("ToolStrip_MinMax.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip_MinMax.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip_MinMax.Checked = True
        Me.ToolStrip_MinMax.CheckOnClick = True
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub
End Class
