Partial Class Microscope_Optique
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Lbl_Panel_Image = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.OpenFileDialogMicroscope = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialogMicroscope = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip_Traitement = New System.Windows.Forms.ToolTip(Me.components)
        Me.Btn_Microscope_Apply = New System.Windows.Forms.Button()
        Me.ChkB_Microscope_Same = New System.Windows.Forms.CheckBox()
        Me.NUD_Microscope_Pix_Size_Y = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Microscope_Pix_Size_X = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ToGrau_B = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ToGrau_G = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ToGrau_R = New System.Windows.Forms.NumericUpDown()
        Me.Btn_Apply_Filtrage = New System.Windows.Forms.Button()
        Me.NUD_Binarisation_Threshold_Sup = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Sauvola_Radius = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Sauvola_K = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Sauvola_R = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Niblack_K = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Niblack_C = New System.Windows.Forms.NumericUpDown()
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
        Me.NUD_Openning_FillHoles = New System.Windows.Forms.NumericUpDown()
        Me.RdB_Intercepts_Heyn_Abrams = New System.Windows.Forms.RadioButton()
        Me.RdB_Intercepts_Snyder_Graff = New System.Windows.Forms.RadioButton()
        Me.RdB_Intercepts_Heyn = New System.Windows.Forms.RadioButton()
        Me.RdB_Intercepts_Hillard = New System.Windows.Forms.RadioButton()
        Me.RdB_Intercepts_Abrams = New System.Windows.Forms.RadioButton()
        Me.RdB_Planimetry_Circle = New System.Windows.Forms.RadioButton()
        Me.NUD_Taille_Grain_Mini = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Planimetry_Circle = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Planimetry_X_center = New System.Windows.Forms.NumericUpDown()
        Me.RdB_Planimetry_image = New System.Windows.Forms.RadioButton()
        Me.NUD_Planimetry_Y_center = New System.Windows.Forms.NumericUpDown()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.CB_Mesure_Angle = New System.Windows.Forms.CheckBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.NUD_ScaleBar_LineSize = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.NUD_ScaleBar_FontSize = New System.Windows.Forms.NumericUpDown()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Btn_ScaleBar_Color = New System.Windows.Forms.Button()
        Me.Lbl_LocalVal = New System.Windows.Forms.Label()
        Me.Panel_Maps = New System.Windows.Forms.Panel()
        Me.Panel_Image = New System.Windows.Forms.Panel()
        Me.pic_zoom = New System.Windows.Forms.PictureBox()
        Me.lblGrInfo = New System.Windows.Forms.Label()
        Me.VideoSourcePlayer1 = New Accord.Controls.VideoSourcePlayer()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LblOpacity = New System.Windows.Forms.Label()
        Me.Panel_des_maps = New System.Windows.Forms.Panel()
        Me.Histogram1 = New Accord.Controls.Histogram()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripBtnRedo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnZoomPlus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnZoomMoins = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnResize = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripGlasses = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnSuper = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBtnLegend = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Grain_ID = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMeasure = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnGrid = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Scale_Bar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBtnInstantPlot = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_3D_EBSDmap = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_btnshowmax = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBT_Crop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Edit_Trait = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Grains = New System.Windows.Forms.ToolStripButton()
        Me.btn_load_maps = New System.Windows.Forms.Button()
        Me.btn_save_maps = New System.Windows.Forms.Button()
        Me.lbl_mymaps = New System.Windows.Forms.Label()
        Me.Lbl_Info_Image = New System.Windows.Forms.Label()
        Me.TrackBar_superimposed = New System.Windows.Forms.TrackBar()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.btn_open = New System.Windows.Forms.Button()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.ToolTip_Hardness = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label72 = New System.Windows.Forms.Label()
        Me.NUD_Durete_mini_size = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Durete_maxi_size = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Diam_Brinell = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Charge_Durete = New System.Windows.Forms.NumericUpDown()
        Me.RdB_Knoop = New System.Windows.Forms.RadioButton()
        Me.RdB_Vickers = New System.Windows.Forms.RadioButton()
        Me.NUD_Lg_Durete_X = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Lg_Durete_X = New System.Windows.Forms.Label()
        Me.RdB_Brinell = New System.Windows.Forms.RadioButton()
        Me.Lbl_Result_Durete = New System.Windows.Forms.Label()
        Me.ToolTip_Image = New System.Windows.Forms.ToolTip(Me.components)
        Me.Btn_Remove_Image = New System.Windows.Forms.Button()
        Me.Btn_Add_to_List = New System.Windows.Forms.Button()
        Me.Btn_Update_Image = New System.Windows.Forms.Button()
        Me.RdB_Objectif_X25 = New System.Windows.Forms.RadioButton()
        Me.RdB_Objectif_X100 = New System.Windows.Forms.RadioButton()
        Me.RdB_Objectif_X50 = New System.Windows.Forms.RadioButton()
        Me.RdB_Objectif_X10 = New System.Windows.Forms.RadioButton()
        Me.RdB_Objectif_X5 = New System.Windows.Forms.RadioButton()
        Me.RdB_Objectif_X20 = New System.Windows.Forms.RadioButton()
        Me.StatusStripDataFile = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusMapSize = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusPhase = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMAD = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusBC = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusBS = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusMousePos = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusEuler = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStriplocalvaluecurrentmap = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.Panel_Microscope = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CB_Microscope = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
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
        Me.Panel_User = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TB_Company = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TB_SampleName = New System.Windows.Forms.TextBox()
        Me.TB_User_Name = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel_Camera = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUD_Exposure = New System.Windows.Forms.NumericUpDown()
        Me.Btn_Edit_Param = New System.Windows.Forms.Button()
        Me.CB_cameras = New System.Windows.Forms.ComboBox()
        Me.Lbl_Camera = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.CmB_Mode_SnatShot = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Btn_Start_Cam = New System.Windows.Forms.Button()
        Me.CmB_Modes_Video = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btn_stop_cam = New System.Windows.Forms.Button()
        Me.Btn_SnapShot = New System.Windows.Forms.Button()
        Me.Panel_Contraste = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NUD_Gamma = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Saturation = New System.Windows.Forms.NumericUpDown()
        Me.NUD_contrast = New System.Windows.Forms.NumericUpDown()
        Me.NUD_brightness = New System.Windows.Forms.NumericUpDown()
        Me.CB_Scale_Bar = New System.Windows.Forms.CheckBox()
        Me.Eval_Young = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.StopAcqui = New System.Windows.Forms.Button()
        Me.CB_Reglage_Contrast = New System.Windows.Forms.CheckBox()
        Me.lbltemps = New System.Windows.Forms.Label()
        Me.Panel_Maths = New System.Windows.Forms.Panel()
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
        Me.NUD_Filter_Blob_Size = New System.Windows.Forms.NumericUpDown()
        Me.RdB_Filter_Cany = New System.Windows.Forms.RadioButton()
        Me.RdB_Filter_Robinson = New System.Windows.Forms.RadioButton()
        Me.RdB_Filter_LowPass = New System.Windows.Forms.RadioButton()
        Me.CB_Filter_Blob_MaxMin = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Panel_Seuillage = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Panel_Morphologie = New System.Windows.Forms.Panel()
        Me.RdB_Openning_Bottom_Hat = New System.Windows.Forms.RadioButton()
        Me.RdB_Morpho_Connect_Compo = New System.Windows.Forms.RadioButton()
        Me.RdB_Openning_FillHoles = New System.Windows.Forms.RadioButton()
        Me.RdB_Openning_TopHat = New System.Windows.Forms.RadioButton()
        Me.RdB_Closing = New System.Windows.Forms.RadioButton()
        Me.Btn_Apply_Openning = New System.Windows.Forms.Button()
        Me.RdB_Dilatation = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.RdB_Erosion_3x3 = New System.Windows.Forms.RadioButton()
        Me.RdB_Dilatation_3x3 = New System.Windows.Forms.RadioButton()
        Me.RdB_Erosion = New System.Windows.Forms.RadioButton()
        Me.RdB_Openning = New System.Windows.Forms.RadioButton()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Panel_Durete = New System.Windows.Forms.Panel()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Lbl_Diam_Brinell = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Btn_Detect_Durete = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel_Images_Comparaison = New System.Windows.Forms.Panel()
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
        Me.Panel_Interceptes = New System.Windows.Forms.Panel()
        Me.ChKB_Intercepts_Manuel = New System.Windows.Forms.CheckBox()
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
        Me.Panel_Planimetrie = New System.Windows.Forms.Panel()
        Me.Btn_Analyse_Image_Planimetrie = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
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
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Panel_Generateur = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Btn_Genere = New System.Windows.Forms.Button()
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
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel_Miscellaneous = New System.Windows.Forms.Panel()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Btn_Instant_plot_FontColor = New System.Windows.Forms.Button()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Instant_plot_FontSize = New System.Windows.Forms.NumericUpDown()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Btn_Instant_plot_Color = New System.Windows.Forms.Button()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.NUD_Grid_LineSize = New System.Windows.Forms.NumericUpDown()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Btn_Grid_Color = New System.Windows.Forms.Button()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Btn_Redraw_Color = New System.Windows.Forms.Button()
        Me.NUD_Pen_Width_Redraw = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.NUD_Measure_Line = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Measure_FontSize = New System.Windows.Forms.NumericUpDown()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Btn_Measure_Color = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Panel_TabControl_EBSD = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_menu_Sample = New System.Windows.Forms.Button()
        Me.Btn_menu_Acquisition = New System.Windows.Forms.Button()
        Me.Btn_menu_Treatement = New System.Windows.Forms.Button()
        Me.Btn_menu_Analysis = New System.Windows.Forms.Button()
        Me.Btn_menu_Results = New System.Windows.Forms.Button()
        Me.Btn_menu_Miscellaneous = New System.Windows.Forms.Button()
        Me.Panel_cache = New System.Windows.Forms.Panel()
        Me.Panel76 = New System.Windows.Forms.Panel()
        Me.Tab_Control_OPTI = New System.Windows.Forms.TabControl()
        Me.TAB_Sample = New System.Windows.Forms.TabPage()
        Me.TAB_Acqui = New System.Windows.Forms.TabPage()
        Me.TAB_Treatment = New System.Windows.Forms.TabPage()
        Me.TAB_Analyses = New System.Windows.Forms.TabPage()
        Me.TAB_Results = New System.Windows.Forms.TabPage()
        Me.TAB_Miscellaneous = New System.Windows.Forms.TabPage()
        CType(Me.NUD_Microscope_Pix_Size_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Microscope_Pix_Size_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ToGrau_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ToGrau_G, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ToGrau_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Binarisation_Threshold_Sup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Sauvola_Radius, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Sauvola_K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Sauvola_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Niblack_K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Niblack_C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Bradlye_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Bradley_Diff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Binarisation_Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Openning_FillHoles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Taille_Grain_Mini, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Planimetry_Circle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Planimetry_X_center, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Planimetry_Y_center, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.NUD_ScaleBar_LineSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ScaleBar_FontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Maps.SuspendLayout()
        Me.Panel_Image.SuspendLayout()
        CType(Me.pic_zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_des_maps.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.TrackBar_superimposed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Durete_mini_size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Durete_maxi_size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Diam_Brinell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Charge_Durete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Lg_Durete_X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStripDataFile.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Microscope.SuspendLayout()
        Me.Panel_Crop.SuspendLayout()
        CType(Me.NUDY2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDX2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDY1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Binning.SuspendLayout()
        Me.Panel_User.SuspendLayout()
        Me.Panel_Camera.SuspendLayout()
        CType(Me.NUD_Exposure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Contraste.SuspendLayout()
        CType(Me.NUD_Gamma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Saturation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_contrast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_brightness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Maths.SuspendLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Filtres.SuspendLayout()
        CType(Me.NUD_Filter_Kuwahara_Kernel_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Filter_Blob_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Seuillage.SuspendLayout()
        Me.Panel_Morphologie.SuspendLayout()
        Me.Panel_Durete.SuspendLayout()
        Me.Panel_Images_Comparaison.SuspendLayout()
        CType(Me.NumericUpDown17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Image_Type, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Interceptes.SuspendLayout()
        CType(Me.NUD_Intercepts_Snyder_Nb_ligne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Intercepts_Diameter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Intercepts_X_center, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Intercepts_Y_center, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Planimetrie.SuspendLayout()
        Me.Panel_Results_Planimetrie.SuspendLayout()
        Me.Panel14.SuspendLayout()
        CType(Me.Chart_Histo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        Me.Panel_Results_Image_Compare.SuspendLayout()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictBox_Image_Micro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictBox_Image_Type, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Results_Intercepts.SuspendLayout()
        CType(Me.DataGridView_PoleFig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Generateur.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.NUD_Genere_Nb_Grains, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Genere_Growth_Rate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Genere_NbPix_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Genere_NbPix_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Miscellaneous.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Instant_plot_FontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        CType(Me.NUD_Grid_LineSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        CType(Me.NUD_Pen_Width_Redraw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.NUD_Measure_Line, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Measure_FontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TabControl_EBSD.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.Tab_Control_OPTI.SuspendLayout()
        Me.TAB_Sample.SuspendLayout()
        Me.TAB_Acqui.SuspendLayout()
        Me.TAB_Treatment.SuspendLayout()
        Me.TAB_Analyses.SuspendLayout()
        Me.TAB_Results.SuspendLayout()
        Me.TAB_Miscellaneous.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lbl_Panel_Image
        '
        Me.Lbl_Panel_Image.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Panel_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Lbl_Panel_Image.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Panel_Image.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Panel_Image.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Panel_Image.Location = New System.Drawing.Point(1337, 794)
        Me.Lbl_Panel_Image.Name = "Lbl_Panel_Image"
        Me.Lbl_Panel_Image.Size = New System.Drawing.Size(170, 27)
        Me.Lbl_Panel_Image.TabIndex = 42
        Me.Lbl_Panel_Image.Text = "Camera"
        Me.Lbl_Panel_Image.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_Panel_Image.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 824)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1548, 1)
        Me.Panel6.TabIndex = 453
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 825)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1548, 1)
        Me.Panel4.TabIndex = 452
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 826)
        Me.Panel5.TabIndex = 451
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1549, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 826)
        Me.Panel7.TabIndex = 450
        '
        'OpenFileDialogMicroscope
        '
        Me.OpenFileDialogMicroscope.FileName = "OpenFileDialog1"
        '
        'ToolTip_Traitement
        '
        Me.ToolTip_Traitement.BackColor = System.Drawing.Color.GhostWhite
        Me.ToolTip_Traitement.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ToolTip_Traitement.ToolTipTitle = "Image Processing"
        '
        'Btn_Microscope_Apply
        '
        Me.Btn_Microscope_Apply.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Microscope_Apply.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_Microscope_Apply.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Microscope_Apply.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Microscope_Apply.FlatAppearance.BorderSize = 0
        Me.Btn_Microscope_Apply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Microscope_Apply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Microscope_Apply.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Microscope_Apply.Location = New System.Drawing.Point(285, 19)
        Me.Btn_Microscope_Apply.Name = "Btn_Microscope_Apply"
        Me.Btn_Microscope_Apply.Size = New System.Drawing.Size(24, 101)
        Me.Btn_Microscope_Apply.TabIndex = 534
        Me.ToolTip_Traitement.SetToolTip(Me.Btn_Microscope_Apply, "Update the image settings")
        Me.Btn_Microscope_Apply.UseVisualStyleBackColor = False
        '
        'ChkB_Microscope_Same
        '
        Me.ChkB_Microscope_Same.AutoSize = True
        Me.ChkB_Microscope_Same.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkB_Microscope_Same.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Microscope_Same.Location = New System.Drawing.Point(188, 85)
        Me.ChkB_Microscope_Same.Name = "ChkB_Microscope_Same"
        Me.ChkB_Microscope_Same.Size = New System.Drawing.Size(59, 19)
        Me.ChkB_Microscope_Same.TabIndex = 533
        Me.ChkB_Microscope_Same.Text = "Same"
        Me.ToolTip_Traitement.SetToolTip(Me.ChkB_Microscope_Same, "Pixel size is the same in X and Y direction")
        Me.ChkB_Microscope_Same.UseVisualStyleBackColor = True
        '
        'NUD_Microscope_Pix_Size_Y
        '
        Me.NUD_Microscope_Pix_Size_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Microscope_Pix_Size_Y.DecimalPlaces = 3
        Me.NUD_Microscope_Pix_Size_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Microscope_Pix_Size_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Microscope_Pix_Size_Y.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Microscope_Pix_Size_Y.Location = New System.Drawing.Point(86, 84)
        Me.NUD_Microscope_Pix_Size_Y.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Microscope_Pix_Size_Y.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_Microscope_Pix_Size_Y.Name = "NUD_Microscope_Pix_Size_Y"
        Me.NUD_Microscope_Pix_Size_Y.Size = New System.Drawing.Size(92, 20)
        Me.NUD_Microscope_Pix_Size_Y.TabIndex = 532
        Me.NUD_Microscope_Pix_Size_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_Microscope_Pix_Size_Y, "Pixel size in X direction (microns)")
        Me.NUD_Microscope_Pix_Size_Y.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        '
        'NUD_Microscope_Pix_Size_X
        '
        Me.NUD_Microscope_Pix_Size_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Microscope_Pix_Size_X.DecimalPlaces = 3
        Me.NUD_Microscope_Pix_Size_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Microscope_Pix_Size_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Microscope_Pix_Size_X.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Microscope_Pix_Size_X.Location = New System.Drawing.Point(86, 58)
        Me.NUD_Microscope_Pix_Size_X.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Microscope_Pix_Size_X.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_Microscope_Pix_Size_X.Name = "NUD_Microscope_Pix_Size_X"
        Me.NUD_Microscope_Pix_Size_X.Size = New System.Drawing.Size(92, 20)
        Me.NUD_Microscope_Pix_Size_X.TabIndex = 530
        Me.NUD_Microscope_Pix_Size_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_Microscope_Pix_Size_X, "Pixel size in X direction (microns)")
        Me.NUD_Microscope_Pix_Size_X.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        '
        'NUD_ToGrau_B
        '
        Me.NUD_ToGrau_B.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ToGrau_B.DecimalPlaces = 3
        Me.NUD_ToGrau_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ToGrau_B.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ToGrau_B.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_ToGrau_B.Location = New System.Drawing.Point(209, 88)
        Me.NUD_ToGrau_B.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_ToGrau_B.Name = "NUD_ToGrau_B"
        Me.NUD_ToGrau_B.Size = New System.Drawing.Size(60, 20)
        Me.NUD_ToGrau_B.TabIndex = 413
        Me.NUD_ToGrau_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_ToGrau_B, "Coefficient applied to the blue channel in the color to grayscale transformation")
        Me.NUD_ToGrau_B.Value = New Decimal(New Integer() {3333, 0, 0, 262144})
        '
        'NUD_ToGrau_G
        '
        Me.NUD_ToGrau_G.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ToGrau_G.DecimalPlaces = 3
        Me.NUD_ToGrau_G.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ToGrau_G.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ToGrau_G.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_ToGrau_G.Location = New System.Drawing.Point(145, 88)
        Me.NUD_ToGrau_G.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_ToGrau_G.Name = "NUD_ToGrau_G"
        Me.NUD_ToGrau_G.Size = New System.Drawing.Size(60, 20)
        Me.NUD_ToGrau_G.TabIndex = 412
        Me.NUD_ToGrau_G.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_ToGrau_G, "Coefficient applied to the green channel in the color to grayscale transformation")
        Me.NUD_ToGrau_G.Value = New Decimal(New Integer() {3333, 0, 0, 262144})
        '
        'NUD_ToGrau_R
        '
        Me.NUD_ToGrau_R.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ToGrau_R.DecimalPlaces = 3
        Me.NUD_ToGrau_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ToGrau_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ToGrau_R.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_ToGrau_R.Location = New System.Drawing.Point(81, 88)
        Me.NUD_ToGrau_R.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_ToGrau_R.Name = "NUD_ToGrau_R"
        Me.NUD_ToGrau_R.Size = New System.Drawing.Size(60, 20)
        Me.NUD_ToGrau_R.TabIndex = 411
        Me.NUD_ToGrau_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_ToGrau_R, "Coefficient applied to the red channel in the color to grayscale transformation")
        Me.NUD_ToGrau_R.Value = New Decimal(New Integer() {3333, 0, 0, 262144})
        '
        'Btn_Apply_Filtrage
        '
        Me.Btn_Apply_Filtrage.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Apply_Filtrage.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_Apply_Filtrage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Apply_Filtrage.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Apply_Filtrage.FlatAppearance.BorderSize = 0
        Me.Btn_Apply_Filtrage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Apply_Filtrage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Apply_Filtrage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Apply_Filtrage.Location = New System.Drawing.Point(276, 19)
        Me.Btn_Apply_Filtrage.Name = "Btn_Apply_Filtrage"
        Me.Btn_Apply_Filtrage.Size = New System.Drawing.Size(24, 236)
        Me.Btn_Apply_Filtrage.TabIndex = 405
        Me.ToolTip_Traitement.SetToolTip(Me.Btn_Apply_Filtrage, "Apply Filtering to the current image")
        Me.Btn_Apply_Filtrage.UseVisualStyleBackColor = False
        '
        'NUD_Binarisation_Threshold_Sup
        '
        Me.NUD_Binarisation_Threshold_Sup.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Binarisation_Threshold_Sup.DecimalPlaces = 1
        Me.NUD_Binarisation_Threshold_Sup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Binarisation_Threshold_Sup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Binarisation_Threshold_Sup.Location = New System.Drawing.Point(175, 51)
        Me.NUD_Binarisation_Threshold_Sup.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_Binarisation_Threshold_Sup.Name = "NUD_Binarisation_Threshold_Sup"
        Me.NUD_Binarisation_Threshold_Sup.Size = New System.Drawing.Size(92, 20)
        Me.NUD_Binarisation_Threshold_Sup.TabIndex = 424
        Me.NUD_Binarisation_Threshold_Sup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_Binarisation_Threshold_Sup, "used in case of upper/lower thresholding")
        Me.NUD_Binarisation_Threshold_Sup.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'NUD_Sauvola_Radius
        '
        Me.NUD_Sauvola_Radius.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Sauvola_Radius.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Sauvola_Radius.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Sauvola_Radius.Location = New System.Drawing.Point(205, 174)
        Me.NUD_Sauvola_Radius.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_Sauvola_Radius.Name = "NUD_Sauvola_Radius"
        Me.NUD_Sauvola_Radius.Size = New System.Drawing.Size(61, 20)
        Me.NUD_Sauvola_Radius.TabIndex = 422
        Me.NUD_Sauvola_Radius.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_Sauvola_Radius, "Radius in Sauvola's method" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default value 15")
        Me.NUD_Sauvola_Radius.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NUD_Sauvola_K
        '
        Me.NUD_Sauvola_K.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Sauvola_K.DecimalPlaces = 2
        Me.NUD_Sauvola_K.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Sauvola_K.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Sauvola_K.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Sauvola_K.Location = New System.Drawing.Point(205, 150)
        Me.NUD_Sauvola_K.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_Sauvola_K.Name = "NUD_Sauvola_K"
        Me.NUD_Sauvola_K.Size = New System.Drawing.Size(61, 20)
        Me.NUD_Sauvola_K.TabIndex = 419
        Me.NUD_Sauvola_K.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_Sauvola_K, "User definied parameter." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default value 0.2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "usual range : 0.2 to 0.5")
        Me.NUD_Sauvola_K.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'NUD_Sauvola_R
        '
        Me.NUD_Sauvola_R.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Sauvola_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Sauvola_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Sauvola_R.Location = New System.Drawing.Point(108, 150)
        Me.NUD_Sauvola_R.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_Sauvola_R.Name = "NUD_Sauvola_R"
        Me.NUD_Sauvola_R.Size = New System.Drawing.Size(59, 20)
        Me.NUD_Sauvola_R.TabIndex = 418
        Me.NUD_Sauvola_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_Sauvola_R, "Sets the dynamic range of the standard deviation." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default value : 128")
        Me.NUD_Sauvola_R.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'NUD_Niblack_K
        '
        Me.NUD_Niblack_K.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Niblack_K.DecimalPlaces = 2
        Me.NUD_Niblack_K.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Niblack_K.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Niblack_K.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Niblack_K.Location = New System.Drawing.Point(205, 99)
        Me.NUD_Niblack_K.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_Niblack_K.Name = "NUD_Niblack_K"
        Me.NUD_Niblack_K.Size = New System.Drawing.Size(61, 20)
        Me.NUD_Niblack_K.TabIndex = 415
        Me.NUD_Niblack_K.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_Niblack_K, "User definied parameter." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default value 0.2")
        Me.NUD_Niblack_K.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'NUD_Niblack_C
        '
        Me.NUD_Niblack_C.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Niblack_C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Niblack_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Niblack_C.Location = New System.Drawing.Point(108, 99)
        Me.NUD_Niblack_C.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_Niblack_C.Name = "NUD_Niblack_C"
        Me.NUD_Niblack_C.Size = New System.Drawing.Size(59, 20)
        Me.NUD_Niblack_C.TabIndex = 414
        Me.NUD_Niblack_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_Niblack_C, "Sets the mean offset." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default value : 0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Range 0 to 255")
        '
        'NUD_Bradlye_Size
        '
        Me.NUD_Bradlye_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Bradlye_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Bradlye_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Bradlye_Size.Location = New System.Drawing.Point(205, 125)
        Me.NUD_Bradlye_Size.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_Bradlye_Size.Name = "NUD_Bradlye_Size"
        Me.NUD_Bradlye_Size.Size = New System.Drawing.Size(61, 20)
        Me.NUD_Bradlye_Size.TabIndex = 409
        Me.NUD_Bradlye_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_Bradlye_Size, "Size used to evaluate the mean value," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Th default value is 41, it should be odd.")
        Me.NUD_Bradlye_Size.Value = New Decimal(New Integer() {41, 0, 0, 0})
        '
        'NUD_Bradley_Diff
        '
        Me.NUD_Bradley_Diff.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Bradley_Diff.DecimalPlaces = 2
        Me.NUD_Bradley_Diff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Bradley_Diff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Bradley_Diff.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Bradley_Diff.Location = New System.Drawing.Point(108, 125)
        Me.NUD_Bradley_Diff.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_Bradley_Diff.Name = "NUD_Bradley_Diff"
        Me.NUD_Bradley_Diff.Size = New System.Drawing.Size(59, 20)
        Me.NUD_Bradley_Diff.TabIndex = 408
        Me.NUD_Bradley_Diff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Traitement.SetToolTip(Me.NUD_Bradley_Diff, "Brigthness difference limit between 2 pixels." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default value : 0.15")
        Me.NUD_Bradley_Diff.Value = New Decimal(New Integer() {15, 0, 0, 131072})
        '
        'RdB_Seuillage_BradleyLocal
        '
        Me.RdB_Seuillage_BradleyLocal.AutoSize = True
        Me.RdB_Seuillage_BradleyLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Seuillage_BradleyLocal.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Seuillage_BradleyLocal.Location = New System.Drawing.Point(9, 124)
        Me.RdB_Seuillage_BradleyLocal.Name = "RdB_Seuillage_BradleyLocal"
        Me.RdB_Seuillage_BradleyLocal.Size = New System.Drawing.Size(66, 19)
        Me.RdB_Seuillage_BradleyLocal.TabIndex = 406
        Me.RdB_Seuillage_BradleyLocal.Text = "Bradley"
        Me.ToolTip_Traitement.SetToolTip(Me.RdB_Seuillage_BradleyLocal, "Performs aa adaptative thresholding according to Bradley's work.")
        Me.RdB_Seuillage_BradleyLocal.UseMnemonic = False
        Me.RdB_Seuillage_BradleyLocal.UseVisualStyleBackColor = True
        '
        'RdB_Seuillage_Niblack
        '
        Me.RdB_Seuillage_Niblack.AutoSize = True
        Me.RdB_Seuillage_Niblack.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Seuillage_Niblack.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Seuillage_Niblack.Location = New System.Drawing.Point(9, 100)
        Me.RdB_Seuillage_Niblack.Name = "RdB_Seuillage_Niblack"
        Me.RdB_Seuillage_Niblack.Size = New System.Drawing.Size(66, 19)
        Me.RdB_Seuillage_Niblack.TabIndex = 405
        Me.RdB_Seuillage_Niblack.Text = "Niblack"
        Me.ToolTip_Traitement.SetToolTip(Me.RdB_Seuillage_Niblack, "performs a local thresholding according to Niblack's work.")
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub
End Class
