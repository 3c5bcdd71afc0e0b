Partial Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.ChKB_Intercepts_Manuel = New System.Windows.Forms.CheckBox()
        Me.Panel_Results_Planimetrie = New System.Windows.Forms.Panel()
        Me.CB_Black_Correction = New System.Windows.Forms.CheckBox()
        Me.Btn_Planimetry_Export_Grain_List = New System.Windows.Forms.Button()
        Me.Btn_Planimetry_Add_Report = New System.Windows.Forms.Button()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Lbl_Surface_Eqca = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Lbl_Surface_Indice_G = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Lbl_Surface_Average_Gr = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Lbl_Surface_Equi_Surf = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Lbl_Surface_Max_Gr = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Lbl_Surface_ecart_type = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.Lbl_Surface_Min_Gr = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Lbl_Surface_Mean_Gr_Surf = New System.Windows.Forms.Label()
        Me.Lbl_Surface_Nb_Grains = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Chart_Histo = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Lbl_Planimetrie_indice_G = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Lbl_Planimetrie_Grain_Average = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Lbl_Planimetrie_Grain_Size = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Lbl_Planimetrie_Grain_Equi = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Lbl_Planimetrie_Selected_Surface = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Lbl_Planimetrie_Nb_Grains = New System.Windows.Forms.Label()
        Me.Lbl_Planimetrie_Selected_Area = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Panel_Durete = New System.Windows.Forms.Panel()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.NUD_Durete_mini_size = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Durete_maxi_size = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Diam_Brinell = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Diam_Brinell = New System.Windows.Forms.Label()
        Me.NUD_Charge_Durete = New System.Windows.Forms.NumericUpDown()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.RdB_Knoop = New System.Windows.Forms.RadioButton()
        Me.Btn_Detect_Durete = New System.Windows.Forms.Button()
        Me.RdB_Vickers = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUD_Lg_Durete_X = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Lg_Durete_X = New System.Windows.Forms.Label()
        Me.RdB_Brinell = New System.Windows.Forms.RadioButton()
        Me.Lbl_Result_Durete = New System.Windows.Forms.Label()
        Me.Btn_Analyse_Image_Planimetrie = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.NUD_Intercepts_Snyder_Nb_ligne = New System.Windows.Forms.NumericUpDown()
        Me.ChKB_Intercepts_Snyder_45 = New System.Windows.Forms.CheckBox()
        Me.ChKB_Intercepts_Snyder_135 = New System.Windows.Forms.CheckBox()
        Me.ChKB_Intercepts_Snyder_Hori = New System.Windows.Forms.CheckBox()
        Me.ChKB_Intercepts_Snyder_Verti = New System.Windows.Forms.CheckBox()
        Me.Btn_Analyse_Image_Intercepts = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.NUD_Intercepts_Diameter = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.NUD_Intercepts_X_center = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Intercepts_Y_center = New System.Windows.Forms.NumericUpDown()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Panel_Interceptes = New System.Windows.Forms.Panel()
        Me.RdB_Intercepts_Heyn_Abrams = New System.Windows.Forms.RadioButton()
        Me.RdB_Intercepts_Snyder_Graff = New System.Windows.Forms.RadioButton()
        Me.RdB_Intercepts_Heyn = New System.Windows.Forms.RadioButton()
        Me.RdB_Intercepts_Hillard = New System.Windows.Forms.RadioButton()
        Me.RdB_Intercepts_Abrams = New System.Windows.Forms.RadioButton()
        Me.RdB_Filter_Watershed = New System.Windows.Forms.RadioButton()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.RdB_Filter_Kuwahara = New System.Windows.Forms.RadioButton()
        Me.RdB_Filter_Skeleton = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RdB_Filter_Kirsch = New System.Windows.Forms.RadioButton()
        Me.RdB_Filter_Median = New System.Windows.Forms.RadioButton()
        Me.RdB_Filter_Mean = New System.Windows.Forms.RadioButton()
        Me.RdB_Filter_Sobel = New System.Windows.Forms.RadioButton()
        Me.RdB_Filter_HigthPass = New System.Windows.Forms.RadioButton()
        Me.CmB_Filtering_LowPass = New System.Windows.Forms.ComboBox()
        Me.CmB_Filtering_HighPass = New System.Windows.Forms.ComboBox()
        Me.RdB_Blobs_Correction = New System.Windows.Forms.RadioButton()
        Me.NUD_Filter_Kuwahara_Kernel_Size = New System.Windows.Forms.NumericUpDown()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.RdB_Filter_Cany = New System.Windows.Forms.RadioButton()
        Me.RdB_Filter_Robinson = New System.Windows.Forms.RadioButton()
        Me.RdB_Filter_LowPass = New System.Windows.Forms.RadioButton()
        Me.RdB_Openning_Bottom_Hat = New System.Windows.Forms.RadioButton()
        Me.RdB_Morpho_Connect_Compo = New System.Windows.Forms.RadioButton()
        Me.RdB_Openning_FillHoles = New System.Windows.Forms.RadioButton()
        Me.RdB_Openning_TopHat = New System.Windows.Forms.RadioButton()
        Me.RdB_Closing = New System.Windows.Forms.RadioButton()
        Me.Btn_Apply_Openning = New System.Windows.Forms.Button()
        Me.RdB_Dilatation = New System.Windows.Forms.RadioButton()
        Me.Panel_Morphologie = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.NUD_Openning_FillHoles = New System.Windows.Forms.NumericUpDown()
        Me.RdB_Erosion_3x3 = New System.Windows.Forms.RadioButton()
        Me.RdB_Dilatation_3x3 = New System.Windows.Forms.RadioButton()
        Me.RdB_Erosion = New System.Windows.Forms.RadioButton()
        Me.RdB_Openning = New System.Windows.Forms.RadioButton()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.NUD_Filter_Blob_Size = New System.Windows.Forms.NumericUpDown()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Btn_Analyse_Image_Type = New System.Windows.Forms.Button()
        Me.RdB_Image_Comp_ASTM = New System.Windows.Forms.RadioButton()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.NumericUpDown17 = New System.Windows.Forms.NumericUpDown()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.NumericUpDown18 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Image_Type = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown20 = New System.Windows.Forms.NumericUpDown()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.RdB_Image_Comp_ISO = New System.Windows.Forms.RadioButton()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Panel_Images_Comparaison = New System.Windows.Forms.Panel()
        Me.Panel_Planimetrie = New System.Windows.Forms.Panel()
        Me.RdB_Planimetry_Circle = New System.Windows.Forms.RadioButton()
        Me.NUD_Taille_Grain_Mini = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Planimetry_Circle = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Planimetry_X_center = New System.Windows.Forms.NumericUpDown()
        Me.RdB_Planimetry_image = New System.Windows.Forms.RadioButton()
        Me.NUD_Planimetry_Y_center = New System.Windows.Forms.NumericUpDown()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Btn_Redraw_Color = New System.Windows.Forms.Button()
        Me.NUD_Pen_Width_Redraw = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.NUD_Grid_LineSize = New System.Windows.Forms.NumericUpDown()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Btn_Grid_Color = New System.Windows.Forms.Button()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Btn_Instant_plot_FontColor = New System.Windows.Forms.Button()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Instant_plot_FontSize = New System.Windows.Forms.NumericUpDown()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Btn_Instant_plot_Color = New System.Windows.Forms.Button()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Panel_Miscellaneous = New System.Windows.Forms.Panel()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.CB_Mesure_Angle = New System.Windows.Forms.CheckBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.NUD_Measure_Line = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Measure_FontSize = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Btn_Measure_Color = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.NUD_ScaleBar_LineSize = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.NUD_ScaleBar_FontSize = New System.Windows.Forms.NumericUpDown()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Btn_ScaleBar_Color = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Btn_Genere = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RdB_Genere_Voronoi = New System.Windows.Forms.RadioButton()
        Me.RdB_Genere_Voronoi_3D = New System.Windows.Forms.RadioButton()
        Me.RdB_Genere_Johnson_Mehl = New System.Windows.Forms.RadioButton()
        Me.NUD_Genere_Nb_Grains = New System.Windows.Forms.NumericUpDown()
        Me.Nud_Genere_Growth_Rate = New System.Windows.Forms.NumericUpDown()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.NUD_Genere_NbPix_X = New System.Windows.Forms.NumericUpDown()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.NUD_Genere_NbPix_Y = New System.Windows.Forms.NumericUpDown()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Panel_Generateur = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TAB_Sample = New System.Windows.Forms.TabPage()
        Me.Panel_Microscope = New System.Windows.Forms.Panel()
        Me.Btn_Microscope_Apply = New System.Windows.Forms.Button()
        Me.ChkB_Microscope_Same = New System.Windows.Forms.CheckBox()
        Me.NUD_Microscope_Pix_Size_Y = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.NUD_Microscope_Pix_Size_X = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Panel_User = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TB_Company = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TB_SampleName = New System.Windows.Forms.TextBox()
        Me.TB_User_Name = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel_Crop = New System.Windows.Forms.Panel()
        Me.Btn_Crop = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NUDY2 = New System.Windows.Forms.NumericUpDown()
        Me.NUDX2 = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.NUDY1 = New System.Windows.Forms.NumericUpDown()
        Me.NUDX1 = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Panel_Binning = New System.Windows.Forms.Panel()
        Me.RdB_Pre_Med = New System.Windows.Forms.RadioButton()
        Me.RdB_Pre_Mean = New System.Windows.Forms.RadioButton()
        Me.Btn_Binning_Apply = New System.Windows.Forms.Button()
        Me.RdB_Pre_Min = New System.Windows.Forms.RadioButton()
        Me.RdB_Pre_Max = New System.Windows.Forms.RadioButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TAB_Treatment = New System.Windows.Forms.TabPage()
        Me.Panel_Maths = New System.Windows.Forms.Panel()
        Me.NUD_ToGrau_B = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ToGrau_G = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ToGrau_R = New System.Windows.Forms.NumericUpDown()
        Me.RdB_Maths_GrayScale = New System.Windows.Forms.RadioButton()
        Me.Btn_Store_Image = New System.Windows.Forms.Button()
        Me.Btn_Maths_Apply = New System.Windows.Forms.Button()
        Me.RdB_Maths_Suivre = New System.Windows.Forms.RadioButton()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.RdB_Maths_Merge = New System.Windows.Forms.RadioButton()
        Me.RdB_Math_Invert = New System.Windows.Forms.RadioButton()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Panel_Filtres = New System.Windows.Forms.Panel()
        Me.Btn_Apply_Filtrage = New System.Windows.Forms.Button()
        Me.CB_Filter_Blob_MaxMin = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Panel_Seuillage = New System.Windows.Forms.Panel()
        Me.NUD_Binarisation_Threshold_Sup = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.NUD_Sauvola_Radius = New System.Windows.Forms.NumericUpDown()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.NUD_Sauvola_K = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Sauvola_R = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NUD_Niblack_K = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Niblack_C = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NUD_Bradlye_Size = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Bradley_Diff = New System.Windows.Forms.NumericUpDown()
        Me.RdB_Seuillage_BradleyLocal = New System.Windows.Forms.RadioButton()
        Me.RdB_Seuillage_Niblack = New System.Windows.Forms.RadioButton()
        Me.NUD_Binarisation_Threshold = New System.Windows.Forms.NumericUpDown()
        Me.RdB_Seuillage_Otsu = New System.Windows.Forms.RadioButton()
        Me.RdB_Seuillage_Sauvola = New System.Windows.Forms.RadioButton()
        Me.RdB_Seuillage_SIS = New System.Windows.Forms.RadioButton()
        Me.RdB_Seuillage = New System.Windows.Forms.RadioButton()
        Me.Btn_Apply_Seuillage = New System.Windows.Forms.Button()
        Me.TAB_Analyses = New System.Windows.Forms.TabPage()
        Me.TAB_Miscellaneous = New System.Windows.Forms.TabPage()
        Me.Panel_cache = New System.Windows.Forms.Panel()
        Me.Panel76 = New System.Windows.Forms.Panel()
        Me.Tab_Control_OPTI = New System.Windows.Forms.TabControl()
        Me.TAB_Results = New System.Windows.Forms.TabPage()
        Me.Panel_Results_Intercepts = New System.Windows.Forms.Panel()
        Me.Lbl_Intercepts_Grain_Diam = New System.Windows.Forms.Label()
        Me.Btn_Intercept_Add_Report = New System.Windows.Forms.Button()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Lbl_Intercepts_Indice_G = New System.Windows.Forms.Label()
        Me.DataGridView_PoleFig = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Lbl_Intercepts_Nl = New System.Windows.Forms.Label()
        Me.Lbl_intersecpts_Length = New System.Windows.Forms.Label()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Panel_Results_Image_Compare = New System.Windows.Forms.Panel()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.NumericUpDown6 = New System.Windows.Forms.NumericUpDown()
        Me.PictBox_Image_Micro = New System.Windows.Forms.PictureBox()
        Me.PictBox_Image_Type = New System.Windows.Forms.PictureBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.NumericUpDown7 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown8 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown9 = New System.Windows.Forms.NumericUpDown()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Btn_menu_Sample = New System.Windows.Forms.Button()
        Me.Btn_menu_Treatement = New System.Windows.Forms.Button()
        Me.Btn_menu_Analysis = New System.Windows.Forms.Button()
        Me.Btn_menu_Results = New System.Windows.Forms.Button()
        Me.Btn_menu_Miscellaneous = New System.Windows.Forms.Button()
        Me.Panel_TabControl_EBSD = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ToolStripBtnGrid = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Grain_ID = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnLegend = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBtnSuper = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripGlasses = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnResize = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnZoomMoins = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnZoomPlus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnRedo = New System.Windows.Forms.ToolStripButton()
        Me.Histogram1 = New Accord.Controls.Histogram()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripMeasure = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Scale_Bar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBtnInstantPlot = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_3D_EBSDmap = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_btnshowmax = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBT_Crop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Edit_Trait = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Grains = New System.Windows.Forms.ToolStripButton()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.LblOpacity = New System.Windows.Forms.Label()
        Me.Panel_des_maps = New System.Windows.Forms.Panel()
        Me.pic_zoom = New System.Windows.Forms.PictureBox()
        Me.lblGrInfo = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel_Image = New System.Windows.Forms.Panel()
        Me.Lbl_LocalVal = New System.Windows.Forms.Label()
        Me.Panel_Maps = New System.Windows.Forms.Panel()
        Me.ToolTip_Hardness = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_save_maps = New System.Windows.Forms.Button()
        Me.lbl_mymaps = New System.Windows.Forms.Label()
        Me.btn_load_maps = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.TrackBar_superimposed = New System.Windows.Forms.TrackBar()
        Me.Lbl_Info_Image = New System.Windows.Forms.Label()
        Me.btn_open = New System.Windows.Forms.Button()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.ToolTip_Traitement = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialogMicroscope = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialogMicroscope = New System.Windows.Forms.OpenFileDialog()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Lbl_Panel_Image = New System.Windows.Forms.Label()
        Me.ToolStriplocalvaluecurrentmap = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusEuler = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMousePos = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusBS = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusBC = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMAD = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusPhase = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMapSize = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStripDataFile = New System.Windows.Forms.StatusStrip()
        Me.Btn_Update_Image = New System.Windows.Forms.Button()
        Me.Btn_Add_to_List = New System.Windows.Forms.Button()
        Me.Btn_Remove_Image = New System.Windows.Forms.Button()
        Me.ToolTip_Image = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.Panel_Results_Planimetrie.SuspendLayout()
        Me.Panel14.SuspendLayout()
        CType(Me.Chart_Histo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        Me.Panel_Durete.SuspendLayout()
        CType(Me.NUD_Durete_mini_size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Durete_maxi_size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Diam_Brinell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Charge_Durete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Lg_Durete_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Intercepts_Snyder_Nb_ligne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Intercepts_Diameter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Intercepts_X_center, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Intercepts_Y_center, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Interceptes.SuspendLayout()
        CType(Me.NUD_Filter_Kuwahara_Kernel_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Morphologie.SuspendLayout()
        CType(Me.NUD_Openning_FillHoles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Filter_Blob_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Image_Type, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Images_Comparaison.SuspendLayout()
        Me.Panel_Planimetrie.SuspendLayout()
        CType(Me.NUD_Taille_Grain_Mini, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Planimetry_Circle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Planimetry_X_center, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Planimetry_Y_center, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        CType(Me.NUD_Pen_Width_Redraw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Grid_LineSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Instant_plot_FontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.Panel_Miscellaneous.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.NUD_Measure_Line, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Measure_FontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.NUD_ScaleBar_LineSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ScaleBar_FontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.NUD_Genere_Nb_Grains, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Genere_Growth_Rate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Genere_NbPix_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Genere_NbPix_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Generateur.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_Sample.SuspendLayout()
        Me.Panel_Microscope.SuspendLayout()
        CType(Me.NUD_Microscope_Pix_Size_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Microscope_Pix_Size_X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_User.SuspendLayout()
        Me.Panel_Crop.SuspendLayout()
        CType(Me.NUDY2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDX2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDY1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Binning.SuspendLayout()
        Me.TAB_Treatment.SuspendLayout()
        Me.Panel_Maths.SuspendLayout()
        CType(Me.NUD_ToGrau_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ToGrau_G, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ToGrau_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Filtres.SuspendLayout()
        Me.Panel_Seuillage.SuspendLayout()
        CType(Me.NUD_Binarisation_Threshold_Sup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Sauvola_Radius, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Sauvola_K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Sauvola_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Niblack_K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Niblack_C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Bradlye_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Bradley_Diff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Binarisation_Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_Analyses.SuspendLayout()
        Me.TAB_Miscellaneous.SuspendLayout()
        Me.Tab_Control_OPTI.SuspendLayout()
        Me.TAB_Results.SuspendLayout()
        Me.Panel_Results_Intercepts.SuspendLayout()
        CType(Me.DataGridView_PoleFig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Results_Image_Compare.SuspendLayout()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictBox_Image_Micro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictBox_Image_Type, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TabControl_EBSD.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel_des_maps.SuspendLayout()
        CType(Me.pic_zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Image.SuspendLayout()
        Me.Panel_Maps.SuspendLayout()
        CType(Me.TrackBar_superimposed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStripDataFile.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChKB_Intercepts_Manuel
        '
        Me.ChKB_Intercepts_Manuel.AutoSize = True
        Me.ChKB_Intercepts_Manuel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChKB_Intercepts_Manuel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChKB_Intercepts_Manuel.Location = New System.Drawing.Point(11, 204)
        Me.ChKB_Intercepts_Manuel.Name = "ChKB_Intercepts_Manuel"
        Me.ChKB_Intercepts_Manuel.Size = New System.Drawing.Size(115, 19)
        Me.ChKB_Intercepts_Manuel.TabIndex = 423
        Me.ChKB_Intercepts_Manuel.Text = "Manual pointing"
        Me.ChKB_Intercepts_Manuel.UseVisualStyleBackColor = True
        '
        'Panel_Results_Planimetrie
        '
        Me.Panel_Results_Planimetrie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Results_Planimetrie.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_Results_Planimetrie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Results_Planimetrie.Controls.Add(Me.CB_Black_Correction)
        Me.Panel_Results_Planimetrie.Controls.Add(Me.Btn_Planimetry_Export_Grain_List)
        Me.Panel_Results_Planimetrie.Controls.Add(Me.Btn_Planimetry_Add_Report)
        Me.Panel_Results_Planimetrie.Controls.Add(Me.Label133)
        Me.Panel_Results_Planimetrie.Controls.Add(Me.Panel14)
        Me.Panel_Results_Planimetrie.Controls.Add(Me.Label103)
        Me.Panel_Results_Planimetrie.Controls.Add(Me.Chart_Histo)
        Me.Panel_Results_Planimetrie.Controls.Add(Me.Label113)
        Me.Panel_Results_Planimetrie.Controls.Add(Me.Panel13)
        Me.Panel_Results_Planimetrie.Location = New System.Drawing.Point(3, 261)
        Me.Panel_Results_Planimetrie.Name = "Panel_Results_Planimetrie"
        Me.Panel_Results_Planimetrie.Size = New System.Drawing.Size(311, 321)
        Me.Panel_Results_Planimetrie.TabIndex = 431
        '
        'CB_Black_Correction
        '
        Me.CB_Black_Correction.AutoSize = True
        Me.CB_Black_Correction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Black_Correction.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Black_Correction.Location = New System.Drawing.Point(842, 287)
        Me.CB_Black_Correction.Name = "CB_Black_Correction"
        Me.CB_Black_Correction.Size = New System.Drawing.Size(74, 19)
        Me.CB_Black_Correction.TabIndex = 501
        Me.CB_Black_Correction.Text = "min/max"
        Me.CB_Black_Correction.UseVisualStyleBackColor = True
        Me.CB_Black_Correction.Visible = False
        '
        'Btn_Planimetry_Export_Grain_List
        '
        Me.Btn_Planimetry_Export_Grain_List.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Planimetry_Export_Grain_List.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Planimetry_Export_Grain_List.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Planimetry_Export_Grain_List.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Planimetry_Export_Grain_List.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Planimetry_Export_Grain_List.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Planimetry_Export_Grain_List.Location = New System.Drawing.Point(506, 268)
        Me.Btn_Planimetry_Export_Grain_List.Name = "Btn_Planimetry_Export_Grain_List"
        Me.Btn_Planimetry_Export_Grain_List.Size = New System.Drawing.Size(159, 38)
        Me.Btn_Planimetry_Export_Grain_List.TabIndex = 496
        Me.Btn_Planimetry_Export_Grain_List.Text = "Export Grain list"
        Me.Btn_Planimetry_Export_Grain_List.UseVisualStyleBackColor = False
        '
        'Btn_Planimetry_Add_Report
        '
        Me.Btn_Planimetry_Add_Report.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Planimetry_Add_Report.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Planimetry_Add_Report.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Planimetry_Add_Report.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Planimetry_Add_Report.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Planimetry_Add_Report.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Planimetry_Add_Report.Location = New System.Drawing.Point(671, 268)
        Me.Btn_Planimetry_Add_Report.Name = "Btn_Planimetry_Add_Report"
        Me.Btn_Planimetry_Add_Report.Size = New System.Drawing.Size(159, 38)
        Me.Btn_Planimetry_Add_Report.TabIndex = 495
        Me.Btn_Planimetry_Add_Report.Text = "Add to report"
        Me.Btn_Planimetry_Add_Report.UseVisualStyleBackColor = False
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label133.Location = New System.Drawing.Point(515, 31)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(96, 15)
        Me.Label133.TabIndex = 494
        Me.Label133.Text = "Surface analysis"
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Label73)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_Eqca)
        Me.Panel14.Controls.Add(Me.Label115)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_Indice_G)
        Me.Panel14.Controls.Add(Me.Label134)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_Average_Gr)
        Me.Panel14.Controls.Add(Me.Label114)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_Equi_Surf)
        Me.Panel14.Controls.Add(Me.Label118)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_Max_Gr)
        Me.Panel14.Controls.Add(Me.Label124)
        Me.Panel14.Controls.Add(Me.Label125)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_ecart_type)
        Me.Panel14.Controls.Add(Me.Label127)
        Me.Panel14.Controls.Add(Me.Label128)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_Min_Gr)
        Me.Panel14.Controls.Add(Me.Label130)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_Mean_Gr_Surf)
        Me.Panel14.Controls.Add(Me.Lbl_Surface_Nb_Grains)
        Me.Panel14.Location = New System.Drawing.Point(506, 40)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(324, 222)
        Me.Panel14.TabIndex = 493
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label73.Location = New System.Drawing.Point(33, 127)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(135, 15)
        Me.Label73.TabIndex = 500
        Me.Label73.Text = "Grain Diameter (EqCA):"
        '
        'Lbl_Surface_Eqca
        '
        Me.Lbl_Surface_Eqca.AutoSize = True
        Me.Lbl_Surface_Eqca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_Eqca.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_Eqca.Location = New System.Drawing.Point(171, 126)
        Me.Lbl_Surface_Eqca.Name = "Lbl_Surface_Eqca"
        Me.Lbl_Surface_Eqca.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_Eqca.TabIndex = 499
        Me.Lbl_Surface_Eqca.Text = "whole image"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label115.Location = New System.Drawing.Point(113, 194)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(55, 15)
        Me.Label115.TabIndex = 498
        Me.Label115.Text = "G indice:"
        '
        'Lbl_Surface_Indice_G
        '
        Me.Lbl_Surface_Indice_G.AutoSize = True
        Me.Lbl_Surface_Indice_G.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_Indice_G.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_Indice_G.Location = New System.Drawing.Point(171, 194)
        Me.Lbl_Surface_Indice_G.Name = "Lbl_Surface_Indice_G"
        Me.Lbl_Surface_Indice_G.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_Indice_G.TabIndex = 497
        Me.Lbl_Surface_Indice_G.Text = "whole image"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label134.Location = New System.Drawing.Point(29, 173)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(139, 15)
        Me.Label134.TabIndex = 496
        Me.Label134.Text = "Average Grain diameter:"
        '
        'Lbl_Surface_Average_Gr
        '
        Me.Lbl_Surface_Average_Gr.AutoSize = True
        Me.Lbl_Surface_Average_Gr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_Average_Gr.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_Average_Gr.Location = New System.Drawing.Point(171, 172)
        Me.Lbl_Surface_Average_Gr.Name = "Lbl_Surface_Average_Gr"
        Me.Lbl_Surface_Average_Gr.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_Average_Gr.TabIndex = 495
        Me.Lbl_Surface_Average_Gr.Text = "whole image"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label114.Location = New System.Drawing.Point(16, 150)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(152, 15)
        Me.Label114.TabIndex = 494
        Me.Label114.Text = "Equivalent Grain diameter:"
        '
        'Lbl_Surface_Equi_Surf
        '
        Me.Lbl_Surface_Equi_Surf.AutoSize = True
        Me.Lbl_Surface_Equi_Surf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_Equi_Surf.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_Equi_Surf.Location = New System.Drawing.Point(171, 149)
        Me.Lbl_Surface_Equi_Surf.Name = "Lbl_Surface_Equi_Surf"
        Me.Lbl_Surface_Equi_Surf.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_Equi_Surf.TabIndex = 493
        Me.Lbl_Surface_Equi_Surf.Text = "whole image"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label118.Location = New System.Drawing.Point(21, -16)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(65, 15)
        Me.Label118.TabIndex = 492
        Me.Label118.Text = "Planimetry"
        '
        'Lbl_Surface_Max_Gr
        '
        Me.Lbl_Surface_Max_Gr.AutoSize = True
        Me.Lbl_Surface_Max_Gr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_Max_Gr.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_Max_Gr.Location = New System.Drawing.Point(171, 80)
        Me.Lbl_Surface_Max_Gr.Name = "Lbl_Surface_Max_Gr"
        Me.Lbl_Surface_Max_Gr.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_Max_Gr.TabIndex = 464
        Me.Lbl_Surface_Max_Gr.Text = "whole image"
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label124.Location = New System.Drawing.Point(56, 104)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(112, 15)
        Me.Label124.TabIndex = 466
        Me.Label124.Text = "Standard deviation:"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label125.Location = New System.Drawing.Point(60, 81)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(108, 15)
        Me.Label125.TabIndex = 368
        Me.Label125.Text = "Max grain surface:"
        '
        'Lbl_Surface_ecart_type
        '
        Me.Lbl_Surface_ecart_type.AutoSize = True
        Me.Lbl_Surface_ecart_type.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_ecart_type.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_ecart_type.Location = New System.Drawing.Point(171, 103)
        Me.Lbl_Surface_ecart_type.Name = "Lbl_Surface_ecart_type"
        Me.Lbl_Surface_ecart_type.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_ecart_type.TabIndex = 465
        Me.Lbl_Surface_ecart_type.Text = "whole image"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label127.Location = New System.Drawing.Point(50, 35)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(118, 15)
        Me.Label127.TabIndex = 458
        Me.Label127.Text = "Mean Grain surface:"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label128.Location = New System.Drawing.Point(58, 58)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(110, 15)
        Me.Label128.TabIndex = 459
        Me.Label128.Text = "Min. Grain surface:"
        '
        'Lbl_Surface_Min_Gr
        '
        Me.Lbl_Surface_Min_Gr.AutoSize = True
        Me.Lbl_Surface_Min_Gr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_Min_Gr.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_Min_Gr.Location = New System.Drawing.Point(171, 57)
        Me.Lbl_Surface_Min_Gr.Name = "Lbl_Surface_Min_Gr"
        Me.Lbl_Surface_Min_Gr.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_Min_Gr.TabIndex = 463
        Me.Lbl_Surface_Min_Gr.Text = "whole image"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label130.Location = New System.Drawing.Point(63, 12)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(105, 15)
        Me.Label130.TabIndex = 460
        Me.Label130.Text = "Number of grains:"
        '
        'Lbl_Surface_Mean_Gr_Surf
        '
        Me.Lbl_Surface_Mean_Gr_Surf.AutoSize = True
        Me.Lbl_Surface_Mean_Gr_Surf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_Mean_Gr_Surf.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_Mean_Gr_Surf.Location = New System.Drawing.Point(171, 34)
        Me.Lbl_Surface_Mean_Gr_Surf.Name = "Lbl_Surface_Mean_Gr_Surf"
        Me.Lbl_Surface_Mean_Gr_Surf.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_Mean_Gr_Surf.TabIndex = 462
        Me.Lbl_Surface_Mean_Gr_Surf.Text = "whole image"
        '
        'Lbl_Surface_Nb_Grains
        '
        Me.Lbl_Surface_Nb_Grains.AutoSize = True
        Me.Lbl_Surface_Nb_Grains.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Surface_Nb_Grains.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Surface_Nb_Grains.Location = New System.Drawing.Point(171, 12)
        Me.Lbl_Surface_Nb_Grains.Name = "Lbl_Surface_Nb_Grains"
        Me.Lbl_Surface_Nb_Grains.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Surface_Nb_Grains.TabIndex = 461
        Me.Lbl_Surface_Nb_Grains.Text = "whole image"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label103.Location = New System.Drawing.Point(851, 30)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(65, 15)
        Me.Label103.TabIndex = 492
        Me.Label103.Text = "Planimetry"
        '
        'Chart_Histo
        '
        Me.Chart_Histo.BackColor = System.Drawing.Color.Transparent
        Me.Chart_Histo.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GreenYellow
        ChartArea1.AxisX.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GreenYellow
        ChartArea1.AxisY.LabelStyle.Format = "0"
        ChartArea1.AxisY.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.BorderColor = System.Drawing.Color.White
        ChartArea1.Name = "ChartArea1"
        Me.Chart_Histo.ChartAreas.Add(ChartArea1)
        Me.Chart_Histo.Location = New System.Drawing.Point(7, 27)
        Me.Chart_Histo.Name = "Chart_Histo"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series1.MarkerBorderColor = System.Drawing.Color.GreenYellow
        Series1.MarkerColor = System.Drawing.Color.GreenYellow
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series1.Name = "Series1"
        Me.Chart_Histo.Series.Add(Series1)
        Me.Chart_Histo.Size = New System.Drawing.Size(488, 278)
        Me.Chart_Histo.TabIndex = 457
        Me.Chart_Histo.Text = "Chart1"
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label113.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label113.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label113.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label113.Location = New System.Drawing.Point(0, 0)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(309, 19)
        Me.Label113.TabIndex = 0
        Me.Label113.Text = "Planimetry"
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Label126)
        Me.Panel13.Controls.Add(Me.Lbl_Planimetrie_indice_G)
        Me.Panel13.Controls.Add(Me.Label104)
        Me.Panel13.Controls.Add(Me.Lbl_Planimetrie_Grain_Average)
        Me.Panel13.Controls.Add(Me.Label102)
        Me.Panel13.Controls.Add(Me.Lbl_Planimetrie_Grain_Size)
        Me.Panel13.Controls.Add(Me.Label116)
        Me.Panel13.Controls.Add(Me.Label117)
        Me.Panel13.Controls.Add(Me.Lbl_Planimetrie_Grain_Equi)
        Me.Panel13.Controls.Add(Me.Label86)
        Me.Panel13.Controls.Add(Me.Label93)
        Me.Panel13.Controls.Add(Me.Lbl_Planimetrie_Selected_Surface)
        Me.Panel13.Controls.Add(Me.Label101)
        Me.Panel13.Controls.Add(Me.Lbl_Planimetrie_Nb_Grains)
        Me.Panel13.Controls.Add(Me.Lbl_Planimetrie_Selected_Area)
        Me.Panel13.Location = New System.Drawing.Point(839, 40)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(312, 222)
        Me.Panel13.TabIndex = 481
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label126.Location = New System.Drawing.Point(115, 145)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(55, 15)
        Me.Label126.TabIndex = 496
        Me.Label126.Text = "G indice:"
        '
        'Lbl_Planimetrie_indice_G
        '
        Me.Lbl_Planimetrie_indice_G.AutoSize = True
        Me.Lbl_Planimetrie_indice_G.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Planimetrie_indice_G.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Planimetrie_indice_G.Location = New System.Drawing.Point(176, 145)
        Me.Lbl_Planimetrie_indice_G.Name = "Lbl_Planimetrie_indice_G"
        Me.Lbl_Planimetrie_indice_G.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Planimetrie_indice_G.TabIndex = 495
        Me.Lbl_Planimetrie_indice_G.Text = "whole image"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub
End Class
