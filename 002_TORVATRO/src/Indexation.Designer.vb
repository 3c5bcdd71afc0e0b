Partial Class Indexation
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Panel7 = New Panel()
        Me.Panel5 = New Panel()
        Me.Panel4 = New Panel()
        Me.Panel_progressbar = New Panel()
        Me.lbl_info = New Label()
        Me.lbl_pgbar = New Label()
        Me.PanBgPGB = New Panel()
        Me.PanFgPGB = New Panel()
        Me.PnPG2 = New Panel()
        Me.OpenFileDialog_BDF = New OpenFileDialog()
        Me.Label70 = New Label()
        Me.TV_data = New TreeView()
        Me.lbl_data1 = New Label()
        Me.Label23 = New Label()
        Me.Panel3 = New Panel()
        Me.Label19 = New Label()
        Me.ListView1 = New ListView()
        Me.Panel8 = New Panel()
        Me.Label17 = New Label()
        Me.NUD_seuil_fact_struct = New NumericUpDown()
        Me.Label14 = New Label()
        Me.NUD_D_hkl_limit = New NumericUpDown()
        Me.Label13 = New Label()
        Me.Panel9 = New Panel()
        Me.Label16 = New Label()
        Me.CmB_Phases_lues = New ComboBox()
        Me.TV_phases = New TreeView()
        Me.btn_Add = New Button()
        Me.btn_remove = New Button()
        Me.Button2 = New Button()
        Me.Panel20 = New Panel()
        Me.btn_calibration_on_map = New Button()
        Me.Label50 = New Label()
        Me.NUD_Ymap_min = New NumericUpDown()
        Me.Label51 = New Label()
        Me.NUD_Xmap_min = New NumericUpDown()
        Me.Label52 = New Label()
        Me.NUD_Xmap_max = New NumericUpDown()
        Me.Label53 = New Label()
        Me.NUD_Xmap_stp = New NumericUpDown()
        Me.Label54 = New Label()
        Me.NUD_Ymap_stp = New NumericUpDown()
        Me.NUD_Ymap_max = New NumericUpDown()
        Me.Label56 = New Label()
        Me.Panel10 = New Panel()
        Me.Label21 = New Label()
        Me.PB_calibration_map = New PictureBox()
        Me.Nud_Num_Pattern_Calib = New NumericUpDown()
        Me.Label3 = New Label()
        Me.Panel21 = New Panel()
        Me.PB_CHECK_FSD = New PictureBox()
        Me.btn_make_fsd = New Button()
        Me.lbl_CHECK_FSD = New Label()
        Me.PB_FSD = New PictureBox()
        Me.Panel6 = New Panel()
        Me.PB_CHECK_PHASES = New PictureBox()
        Me.btn_validate_phases = New Button()
        Me.btn_remove_phase = New Button()
        Me.btn_add_phase = New Button()
        Me.DGW_Indexation_Phases = New DataGridView()
        Me.Column7 = New DataGridViewTextBoxColumn()
        Me.Column6 = New DataGridViewTextBoxColumn()
        Me.Column1 = New DataGridViewTextBoxColumn()
        Me.Column2 = New DataGridViewTextBoxColumn()
        Me.Indice = New DataGridViewTextBoxColumn()
        Me.Column8 = New DataGridViewTextBoxColumn()
        Me.lbl_CHECK_PHASES = New Label()
        Me.Panel_DATA_INFO = New Panel()
        Me.PB_Check_DATA_INFO = New PictureBox()
        Me.lbl_CHECK_DATA_INFO = New Label()
        Me.lbl_Pattern_Depth = New Label()
        Me.Label67 = New Label()
        Me.Label66 = New Label()
        Me.Label20 = New Label()
        Me.lbl_Configuration = New Label()
        Me.lbl_Map_size_X = New Label()
        Me.Label55 = New Label()
        Me.lbl_EBSD_System = New Label()
        Me.lbl_Map_size_Y = New Label()
        Me.Label65 = New Label()
        Me.Label57 = New Label()
        Me.lbl_Pattern_Resolution = New Label()
        Me.lbl_Magnification = New Label()
        Me.Label64 = New Label()
        Me.Label58 = New Label()
        Me.lbl_Insertion_distance = New Label()
        Me.lbl_Tension = New Label()
        Me.Label63 = New Label()
        Me.Label59 = New Label()
        Me.lbl_Woring_Distance = New Label()
        Me.lbl_Tilt = New Label()
        Me.Label62 = New Label()
        Me.Label60 = New Label()
        Me.lbl_Euler_detector = New Label()
        Me.lbl_Euler_Sample = New Label()
        Me.Label61 = New Label()
        Me.Panel_BDF = New Panel()
        Me.btn_validate_pattern_correction = New Button()
        Me.PB_CHECK_PATTERN_CORRECTIONS = New PictureBox()
        Me.SplitContainer1 = New SplitContainer()
        Me.SplitContainer3 = New SplitContainer()
        Me.lbl_FSD_correction_patterns = New Label()
        Me.PB_FSD_background = New PictureBox()
        Me.PB_BdF = New PictureBox()
        Me.lbl_generated_backgroung = New Label()
        Me.SplitContainer2 = New SplitContainer()
        Me.PB_first_pattern = New PictureBox()
        Me.lbl_first_pattern_Uncorrected = New Label()
        Me.PB_first_pattern_corrige = New PictureBox()
        Me.lbl_first_pattern_corrected = New Label()
        Me.GroupBox_Filtering = New GroupBox()
        Me.NUD_Filter_Opt1 = New NumericUpDown()
        Me.CbB_FilterType = New ComboBox()
        Me.lbl_CbB_FilterType = New Label()
        Me.lbl_Filter_Opt1 = New Label()
        Me.btn_generate_bkg = New Button()
        Me.GroupBox_Pattern = New GroupBox()
        Me.lbl_CbB_color = New Label()
        Me.CbB_Color = New ComboBox()
        Me.lbl_NUD_Normalise = New Label()
        Me.NUD_Normalise_Threshold = New NumericUpDown()
        Me.CB_Normalise = New CheckBox()
        Me.lbl_CHECK_PATTERN_CORRECTIONS = New Label()
        Me.Panel23 = New Panel()
        Me.Label74 = New Label()
        Me.Label75 = New Label()
        Me.Label73 = New Label()
        Me.Label72 = New Label()
        Me.PB_pcx = New PictureBox()
        Me.PB_d_d = New PictureBox()
        Me.PB_pcy = New PictureBox()
        Me.Panel22 = New Panel()
        Me.Label69 = New Label()
        Me.Label68 = New Label()
        Me.Label18 = New Label()
        Me.btn_load_pattern_calibration = New Button()
        Me.RB_varying_Geometry = New RadioButton()
        Me.PB_CHECK_CALIBRATION = New PictureBox()
        Me.Panel11 = New Panel()
        Me.Label22 = New Label()
        Me.NUD_PCY_Min = New NumericUpDown()
        Me.Label5 = New Label()
        Me.NUD_PCX_Min = New NumericUpDown()
        Me.Label1 = New Label()
        Me.NUD_DD_Step = New NumericUpDown()
        Me.NUD_PCX_Max = New NumericUpDown()
        Me.NUD_DD_Max = New NumericUpDown()
        Me.Label8 = New Label()
        Me.NUD_DD_Min = New NumericUpDown()
        Me.NUD_PCX_step = New NumericUpDown()
        Me.Label9 = New Label()
        Me.Label7 = New Label()
        Me.NUD_PCY_step = New NumericUpDown()
        Me.NUD_PCY_Max = New NumericUpDown()
        Me.Label12 = New Label()
        Me.Panel_res_calib = New Panel()
        Me.lbl_totalprog = New Label()
        Me.Label49 = New Label()
        Me.lbl_dd_sol = New Label()
        Me.lbl_pcy_sol = New Label()
        Me.lbl_pcx_sol = New Label()
        Me.Label29 = New Label()
        Me.lbl_solution_calib = New Label()
        Me.Label_DD = New Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label_pcY = New Label()
        Me.Label_pcX = New Label()
        Me.btn_abort2 = New Button()
        Me.Label24 = New Label()
        Me.lbl_CHECK_CALIBRATION = New Label()
        Me.Btn_Load_Pattern_Calib = New Button()
        Me.PB_Pattern_Calib = New PictureBox()
        Me.Panel1 = New Panel()
        Me.Label4 = New Label()
        Me.NUD_PC_X = New NumericUpDown()
        Me.Label15 = New Label()
        Me.NUD_Nb_bande = New NumericUpDown()
        Me.Label27 = New Label()
        Me.Label26 = New Label()
        Me.Label25 = New Label()
        Me.NUD_PC_Y = New NumericUpDown()
        Me.NUD_DD = New NumericUpDown()
        Me.Panel14 = New Panel()
        Me.Label31 = New Label()
        Me.Label32 = New Label()
        Me.Label33 = New Label()
        Me.Label34 = New Label()
        Me.Label35 = New Label()
        Me.NUD_Y_max = New NumericUpDown()
        Me.NUD_X_min = New NumericUpDown()
        Me.NUD_X_max = New NumericUpDown()
        Me.NUD_Y_min = New NumericUpDown()
        Me.CB_torvatro_kiku_file = New CheckBox()
        Me.Label_temps = New Label()
        Me.Panel12 = New Panel()
        Me.Label2 = New Label()
        Me.RB_IPF_Z = New RadioButton()
        Me.RB_IPF_Y = New RadioButton()
        Me.RB_IPF_X = New RadioButton()
        Me.lbl_mapsize = New Label()
        Me.lbl_indexation_rate = New Label()
        Me.Label10 = New Label()
        Me.Label6 = New Label()
        Me.Label11 = New Label()
        Me.btn_advanced = New Button()
        Me.btn_abort = New Button()
        Me.Button1 = New Button()
        Me.PB_Carto = New PictureBox()
        Me.PB_MAD = New PictureBox()
        Me.PB_BC = New PictureBox()
        Me.PB_phase_map = New PictureBox()
        Me.Panel24 = New Panel()
        Me.Label77 = New Label()
        Me.PB_FSD_mode_spot = New PictureBox()
        Me.Panel13 = New Panel()
        Me.Label28 = New Label()
        Me.Label30 = New Label()
        Me.Nud_Numero_Kiku = New NumericUpDown()
        Me.test_indextation = New Button()
        Me.Panel18 = New Panel()
        Me.Label47 = New Label()
        Me.PB_kiku_corr = New PictureBox()
        Me.Panel19 = New Panel()
        Me.Label48 = New Label()
        Me.PB_Hough_Filtre = New PictureBox()
        Me.PB_Hough = New PictureBox()
        Me.PB_Hough_Remove = New PictureBox()
        Me.cb_show_all_results = New CheckBox()
        Me.Panel17 = New Panel()
        Me.Label44 = New Label()
        Me.Btn_Run = New Button()
        Me.Btn_Test_DLL = New Button()
        Me.Btn_Radon_Inv = New Button()
        Me.Label45 = New Label()
        Me.Label46 = New Label()
        Me.Panel2 = New Panel()
        Me.TreeView_reflectors = New TreeView()
        Me.Label71 = New Label()
        Me.Panel15 = New Panel()
        Me.Label36 = New Label()
        Me.NUD_Nb_Bande_Lim = New NumericUpDown()
        Me.Label37 = New Label()
        Me.NUD_Seuil_Rho = New NumericUpDown()
        Me.Label38 = New Label()
        Me.NUD_Ang_Seuil = New NumericUpDown()
        Me.Label39 = New Label()
        Me.Label40 = New Label()
        Me.NUD_Seuil_Theta = New NumericUpDown()
        Me.Panel16 = New Panel()
        Me.Label41 = New Label()
        Me.Label42 = New Label()
        Me.Label43 = New Label()
        Me.nud_step_rho = New NumericUpDown()
        Me.nud_step_theta = New NumericUpDown()
        Me.CB_export_file_briveren = New CheckBox()
        Me.Panel_TabControl_EBSD = New Panel()
        Me.FlowLayoutPanel10 = New FlowLayoutPanel()
        Me.Btn_menu_My_Data = New Button()
        Me.Btn_menu_Filtering = New Button()
        Me.Btn_menu_Calibration = New Button()
        Me.Btn_menu_Indexation = New Button()
        Me.Btn_menu_Mode_Spot = New Button()
        Me.Btn_menu_Advanced = New Button()
        Me.Btn_menu_Materials = New Button()
        Me.Panel81 = New Panel()
        Me.Tab_Control_INDEXATION = New TabControl()
        Me.TAB_My_Data = New TabPage()
        Me.TAB_Filtering = New TabPage()
        Me.TAB_Calibration = New TabPage()
        Me.TAB_Indexation = New TabPage()
        Me.TAB_Mode_Spot = New TabPage()
        Me.TAB_Advanced = New TabPage()
        Me.TAB_Materials = New TabPage()
        Me.TAB_Poub = New TabPage()
        Me.Panel76 = New Panel()
        Me.Panel78 = New Panel()
        Me.Label76 = New Label()
        Me.PictureBox_torvatro = New PictureBox()
        Me.SaveFileDialog_indexation = New SaveFileDialog()
        Me.Panel_progressbar.SuspendLayout()
        Me.PanBgPGB.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.NUD_seuil_fact_struct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_D_hkl_limit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.Panel20.SuspendLayout()
        CType(Me.NUD_Ymap_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Xmap_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Xmap_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Xmap_stp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Ymap_stp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Ymap_max, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        CType(Me.PB_calibration_map, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Num_Pattern_Calib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel21.SuspendLayout()
        CType(Me.PB_CHECK_FSD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_FSD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.PB_CHECK_PHASES, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGW_Indexation_Phases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_DATA_INFO.SuspendLayout()
        CType(Me.PB_Check_DATA_INFO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_BDF.SuspendLayout()
        CType(Me.PB_CHECK_PATTERN_CORRECTIONS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.PB_FSD_background, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_BdF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.PB_first_pattern, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_first_pattern_corrige, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Filtering.SuspendLayout()
        CType(Me.NUD_Filter_Opt1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Pattern.SuspendLayout()
        CType(Me.NUD_Normalise_Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel23.SuspendLayout()
        CType(Me.PB_pcx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_d_d, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_pcy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel22.SuspendLayout()
        CType(Me.PB_CHECK_CALIBRATION, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        CType(Me.NUD_PCY_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PCX_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_DD_Step, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PCX_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_DD_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_DD_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PCX_step, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PCY_step, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PCY_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_res_calib.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Pattern_Calib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.NUD_PC_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Nb_bande, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PC_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_DD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel14.SuspendLayout()
        CType(Me.NUD_Y_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Y_min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        CType(Me.PB_Carto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_MAD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_BC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_phase_map, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel24.SuspendLayout()
        CType(Me.PB_FSD_mode_spot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        CType(Me.Nud_Numero_Kiku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel18.SuspendLayout()
        CType(Me.PB_kiku_corr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel19.SuspendLayout()
        CType(Me.PB_Hough_Filtre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Hough, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Hough_Remove, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel15.SuspendLayout()
        CType(Me.NUD_Nb_Bande_Lim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Seuil_Rho, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Ang_Seuil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Seuil_Theta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel16.SuspendLayout()
        CType(Me.nud_step_rho, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_step_theta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TabControl_EBSD.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.Tab_Control_INDEXATION.SuspendLayout()
        Me.TAB_My_Data.SuspendLayout()
        Me.TAB_Filtering.SuspendLayout()
        Me.TAB_Calibration.SuspendLayout()
        Me.TAB_Indexation.SuspendLayout()
        Me.TAB_Mode_Spot.SuspendLayout()
        Me.TAB_Advanced.SuspendLayout()
        Me.TAB_Materials.SuspendLayout()
        Me.TAB_Poub.SuspendLayout()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel7
        '
        Me.Panel7.BackColor = Color.FromArgb(68, 76, 84)
        Me.Panel7.Dock = DockStyle.Right
        Me.Panel7.Location = New Point(1230, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New Size(1, 753)
        Me.Panel7.TabIndex = 400
        '
        'Panel5
        '
        Me.Panel5.BackColor = Color.FromArgb(68, 76, 84)
        Me.Panel5.Dock = DockStyle.Left
        Me.Panel5.Location = New Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New Size(1, 753)
        Me.Panel5.TabIndex = 401
        '
        'Panel4
        '
        Me.Panel4.BackColor = Color.FromArgb(68, 76, 84)
        Me.Panel4.Dock = DockStyle.Bottom
        Me.Panel4.Location = New Point(1, 752)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New Size(1229, 1)
        Me.Panel4.TabIndex = 402
        '
        'Panel_progressbar
        '
        Me.Panel_progressbar.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.Panel_progressbar.Controls.Add(Me.lbl_info)
        Me.Panel_progressbar.Controls.Add(Me.lbl_pgbar)
        Me.Panel_progressbar.Controls.Add(Me.PanBgPGB)
        Me.Panel_progressbar.Location = New Point(3, 710)
        Me.Panel_progressbar.Name = "Panel_progressbar"
        Me.Panel_progressbar.Size = New Size(1223, 40)
        Me.Panel_progressbar.TabIndex = 420
        Me.Panel_progressbar.Visible = False
        '
        'lbl_info
        '
        Me.lbl_info.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Me.lbl_info.AutoSize = True
        Me.lbl_info.Font = New Font("Candara", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_info.ForeColor = Color.DodgerBlue
        Me.lbl_info.Location = New Point(5, 5)
        Me.lbl_info.Name = "lbl_info"
        Me.lbl_info.RightToLeft = RightToLeft.No
        Me.lbl_info.Size = New Size(192, 19)
        Me.lbl_info.TabIndex = 5
        Me.lbl_info.Text = "Loading Files, please wait..."
        Me.lbl_info.TextAlign = ContentAlignment.MiddleRight
        '
        'lbl_pgbar
        '
        Me.lbl_pgbar.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.lbl_pgbar.AutoSize = True
        Me.lbl_pgbar.BackColor = Color.Transparent
        Me.lbl_pgbar.Font = New Font("Candara", 12.0!)
        Me.lbl_pgbar.ForeColor = Color.DodgerBlue
        Me.lbl_pgbar.Location = New Point(1177, 1)
        Me.lbl_pgbar.Name = "lbl_pgbar"
        Me.lbl_pgbar.RightToLeft = RightToLeft.No
        Me.lbl_pgbar.Size = New Size(41, 19)
        Me.lbl_pgbar.TabIndex = 5
        Me.lbl_pgbar.Text = "100%"
        Me.lbl_pgbar.TextAlign = ContentAlignment.MiddleRight
        '
        'PanBgPGB
        '
        Me.PanBgPGB.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.PanBgPGB.Controls.Add(Me.PanFgPGB)
        Me.PanBgPGB.Controls.Add(Me.PnPG2)
        Me.PanBgPGB.Location = New Point(9, 22)
        Me.PanBgPGB.Name = "PanBgPGB"
        Me.PanBgPGB.Size = New Size(1209, 10)
        Me.PanBgPGB.TabIndex = 4
        '
        'PanFgPGB
        '
        Me.PanFgPGB.BackColor = Color.DodgerBlue
        Me.PanFgPGB.Location = New Point(0, 2)
        Me.PanFgPGB.Name = "PanFgPGB"
        Me.PanFgPGB.Size = New Size(245, 4)
        Me.PanFgPGB.TabIndex = 5
        '
        'PnPG2
        '
        Me.PnPG2.BackColor = Color.FromArgb(68, 76, 84)
        Me.PnPG2.Location = New Point(171, 0)
        Me.PnPG2.Name = "PnPG2"
        Me.PnPG2.Size = New Size(245, 8)
        Me.PnPG2.TabIndex = 6
        Me.PnPG2.Visible = False
        '
        'OpenFileDialog_BDF
        '
        Me.OpenFileDialog_BDF.FileName = "OpenFileDialog1"
        '
        'Label70
        '
        Me.Label70.BackColor = Color.GhostWhite
        Me.Label70.Font = New Font("Segoe UI", 15.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = Color.FromArgb(38, 46, 54)
        Me.Label70.Location = New Point(350, 196)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New Size(406, 39)
        Me.Label70.TabIndex = 519
        Me.Label70.Text = "Step 2 (Optional) - Make a Virtual FSD"
        Me.Label70.TextAlign = ContentAlignment.MiddleCenter
        '
        'TV_data
        '
        Me.TV_data.BackColor = Color.FromArgb(38, 46, 54)
        Me.TV_data.BorderStyle = BorderStyle.FixedSingle
        Me.TV_data.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.TV_data.ForeColor = Color.DodgerBlue
        Me.TV_data.Location = New Point(421, 421)
        Me.TV_data.Name = "TV_data"
        Me.TV_data.Size = New Size(217, 94)
        Me.TV_data.TabIndex = 518
        Me.TV_data.Visible = False
        '
        'lbl_data1
        '
        Me.lbl_data1.AutoSize = True
        Me.lbl_data1.BackColor = Color.Transparent
        Me.lbl_data1.Font = New Font("Candara", 11.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_data1.ForeColor = Color.DodgerBlue
        Me.lbl_data1.Location = New Point(407, 578)
        Me.lbl_data1.Name = "lbl_data1"
        Me.lbl_data1.Size = New Size(593, 18)
        Me.lbl_data1.TabIndex = 517
        Me.lbl_data1.Text = "This Module works only for data from Kestrel Polytechnic Institute (KPI)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = Color.Transparent
        Me.Label23.Font = New Font("Candara", 11.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = Color.GreenYellow
        Me.Label23.Location = New Point(352, 151)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New Size(12, 18)
        Me.Label23.TabIndex = 516
        Me.Label23.Text = "-"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.ListView1)
        Me.Panel3.Location = New Point(725, 15)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New Size(324, 551)
        Me.Panel3.TabIndex = 515
        '
        'Label19
        '
        Me.Label19.BackColor = Color.FromArgb(68, 76, 84)
        Me.Label19.Dock = DockStyle.Top
        Me.Label19.FlatStyle = FlatStyle.Flat
        Me.Label19.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = Color.GhostWhite
        Me.Label19.Location = New Point(0, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New Size(322, 19)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "Selected phases"
        Me.Label19.TextAlign = ContentAlignment.MiddleCenter
        '
        'ListView1
        '
        Me.ListView1.BackColor = Color.FromArgb(38, 46, 54)
        Me.ListView1.BorderStyle = BorderStyle.FixedSingle
        Me.ListView1.Font = New Font("Candara", 9.75!)
        Me.ListView1.ForeColor = Color.DodgerBlue
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New Point(4, 24)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New Size(314, 522)
        Me.ListView1.TabIndex = 332
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = View.List
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label17)
        Me.Panel8.Controls.Add(Me.NUD_seuil_fact_struct)
        Me.Panel8.Controls.Add(Me.Label14)
        Me.Panel8.Controls.Add(Me.NUD_D_hkl_limit)
        Me.Panel8.Controls.Add(Me.Label13)
        Me.Panel8.Location = New Point(18, 472)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New Size(323, 87)
        Me.Panel8.TabIndex = 514
        '
        'Label17
        '
        Me.Label17.BackColor = Color.FromArgb(68, 76, 84)
        Me.Label17.Dock = DockStyle.Top
        Me.Label17.FlatStyle = FlatStyle.Flat
        Me.Label17.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = Color.GhostWhite
        Me.Label17.Location = New Point(0, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New Size(321, 19)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "Select Parameters"
        Me.Label17.TextAlign = ContentAlignment.MiddleCenter
        '
        'NUD_seuil_fact_struct
        '
        Me.NUD_seuil_fact_struct.BackColor = Color.DodgerBlue
        Me.NUD_seuil_fact_struct.DecimalPlaces = 3
        Me.NUD_seuil_fact_struct.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        Me.NUD_seuil_fact_struct.ForeColor = Color.FromArgb(38, 46, 54)
        Me.NUD_seuil_fact_struct.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_seuil_fact_struct.Location = New Point(146, 52)
        Me.NUD_seuil_fact_struct.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_seuil_fact_struct.Name = "NUD_seuil_fact_struct"
        Me.NUD_seuil_fact_struct.Size = New Size(73, 20)
        Me.NUD_seuil_fact_struct.TabIndex = 450
        Me.NUD_seuil_fact_struct.TextAlign = HorizontalAlignment.Center
        Me.NUD_seuil_fact_struct.Value = New Decimal(New Integer() {5, 0, 0, 131072})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = Color.Transparent
        Me.Label14.Font = New Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = Color.DodgerBlue
        Me.Label14.Location = New Point(37, 54)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New Size(102, 15)
        Me.Label14.TabIndex = 451
        Me.Label14.Text = "Fact Struct Limit:"
        '
        'NUD_D_hkl_limit
        '
        Me.NUD_D_hkl_limit.BackColor = Color.DodgerBlue
        Me.NUD_D_hkl_limit.DecimalPlaces = 3
        Me.NUD_D_hkl_limit.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        Me.NUD_D_hkl_limit.ForeColor = Color.FromArgb(38, 46, 54)
        Me.NUD_D_hkl_limit.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_D_hkl_limit.Location = New Point(146, 26)
        Me.NUD_D_hkl_limit.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_D_hkl_limit.Name = "NUD_D_hkl_limit"
        Me.NUD_D_hkl_limit.Size = New Size(73, 20)
        Me.NUD_D_hkl_limit.TabIndex = 450
        Me.NUD_D_hkl_limit.TextAlign = HorizontalAlignment.Center
        Me.NUD_D_hkl_limit.Value = New Decimal(New Integer() {9, 0, 0, 65536})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = Color.Transparent
        Me.Label13.Font = New Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = Color.DodgerBlue
        Me.Label13.Location = New Point(36, 27)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New Size(96, 15)
        Me.Label13.TabIndex = 451
        Me.Label13.Text = "D(hkl) limit [A°]:"
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Label16)
        Me.Panel9.Controls.Add(Me.CmB_Phases_lues)
        Me.Panel9.Controls.Add(Me.TV_phases)
        Me.Panel9.Location = New Point(19, 14)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New Size(323, 452)
        Me.Panel9.TabIndex = 513
        '
        'Label16
        '
        Me.Label16.BackColor = Color.FromArgb(68, 76, 84)
        Me.Label16.Dock = DockStyle.Top
        Me.Label16.FlatStyle = FlatStyle.Flat
        Me.Label16.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = Color.GhostWhite
        Me.Label16.Location = New Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New Size(321, 19)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "Select a phase to add it in the list"
        Me.Label16.TextAlign = ContentAlignment.MiddleCenter
        '
        'CmB_Phases_lues
        '
        Me.CmB_Phases_lues.BackColor = Color.DodgerBlue
        Me.CmB_Phases_lues.FlatStyle = FlatStyle.Flat
        Me.CmB_Phases_lues.ForeColor = Color.FromArgb(38, 46, 54)
        Me.CmB_Phases_lues.FormattingEnabled = True
        Me.CmB_Phases_lues.Location = New Point(6, 27)
        Me.CmB_Phases_lues.Name = "CmB_Phases_lues"
        Me.CmB_Phases_lues.Size = New Size(312, 21)
        Me.CmB_Phases_lues.TabIndex = 327
        '
        'TV_phases
        '
        Me.TV_phases.BackColor = Color.FromArgb(38, 46, 54)
        Me.TV_phases.BorderStyle = BorderStyle.FixedSingle
        Me.TV_phases.Font = New Font("Candara", 9.75!)
        Me.TV_phases.ForeColor = Color.DodgerBlue
        Me.TV_phases.Location = New Point(6, 54)
        Me.TV_phases.Name = "TV_phases"
        Me.TV_phases.Size = New Size(312, 393)
        Me.TV_phases.TabIndex = 333
        '
        'btn_Add
        '
        Me.btn_Add.BackColor = Color.GreenYellow
        Me.btn_Add.BackgroundImageLayout = ImageLayout.Center
        Me.btn_Add.FlatAppearance.BorderSize = 0
        Me.btn_Add.FlatStyle = FlatStyle.Flat
        Me.btn_Add.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Add.ForeColor = Color.FromArgb(38, 46, 54)
        Me.btn_Add.Location = New Point(350, 14)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New Size(369, 60)
        Me.btn_Add.TabIndex = 512
        Me.btn_Add.Text = "2 -ADD ->>"
        Me.btn_Add.UseVisualStyleBackColor = False
        '
        'btn_remove
        '
        Me.btn_remove.BackColor = Color.DodgerBlue
        Me.btn_remove.BackgroundImageLayout = ImageLayout.Center
        Me.btn_remove.FlatAppearance.BorderSize = 0
        Me.btn_remove.FlatStyle = FlatStyle.Flat
        Me.btn_remove.Font = New Font("Candara", 12.0!, FontStyle.Bold)
        Me.btn_remove.ForeColor = Color.GhostWhite
        Me.btn_remove.Location = New Point(350, 81)
        Me.btn_remove.Name = "btn_remove"
        Me.btn_remove.Size = New Size(369, 60)
        Me.btn_remove.TabIndex = 511
        Me.btn_remove.Text = "<<- REMOVE"
        Me.btn_remove.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackgroundImage = My.Resources.Resources.advacam
        Me.Button2.BackgroundImageLayout = ImageLayout.Zoom
        Me.Button2.Location = New Point(159, 346)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New Size(126, 48)
        Me.Button2.TabIndex = 521
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel20
        '
        Me.Panel20.BorderStyle = BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.btn_calibration_on_map)
        Me.Panel20.Controls.Add(Me.Label50)
        Me.Panel20.Controls.Add(Me.NUD_Ymap_min)
        Me.Panel20.Controls.Add(Me.Label51)
        Me.Panel20.Controls.Add(Me.NUD_Xmap_min)
        Me.Panel20.Controls.Add(Me.Label52)
        Me.Panel20.Controls.Add(Me.NUD_Xmap_max)
        Me.Panel20.Controls.Add(Me.Label53)
        Me.Panel20.Controls.Add(Me.NUD_Xmap_stp)
        Me.Panel20.Controls.Add(Me.Label54)
        Me.Panel20.Controls.Add(Me.NUD_Ymap_stp)
        Me.Panel20.Controls.Add(Me.NUD_Ymap_max)
        Me.Panel20.Controls.Add(Me.Label56)
        Me.Panel20.Location = New Point(129, 63)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New Size(284, 166)
        Me.Panel20.TabIndex = 520
        '
        'btn_calibration_on_map
        '
        Me.btn_calibration_on_map.BackColor = Color.GreenYellow
        Me.btn_calibration_on_map.FlatAppearance.BorderSize = 0
        Me.btn_calibration_on_map.FlatStyle = FlatStyle.Flat
        Me.btn_calibration_on_map.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calibration_on_map.ForeColor = Color.FromArgb(38, 46, 54)
        Me.btn_calibration_on_map.Location = New Point(20, 108)
        Me.btn_calibration_on_map.Name = "btn_calibration_on_map"
        Me.btn_calibration_on_map.Size = New Size(240, 35)
        Me.btn_calibration_on_map.TabIndex = 516
        Me.btn_calibration_on_map.Text = "Calibration full map"
        Me.btn_calibration_on_map.UseVisualStyleBackColor = False
        '
        'Label50
        '
        Me.Label50.BackColor = Color.FromArgb(68, 76, 84)
        Me.Label50.Dock = DockStyle.Top
        Me.Label50.FlatStyle = FlatStyle.Flat
        Me.Label50.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = Color.GhostWhite
        Me.Label50.Location = New Point(0, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New Size(282, 19)
        Me.Label50.TabIndex = 42
        Me.Label50.Text = "Calibration Ranges"
        Me.Label50.TextAlign = ContentAlignment.MiddleCenter
        '
        'NUD_Ymap_min
        '
        Me.NUD_Ymap_min.BackColor = Color.DodgerBlue
        Me.NUD_Ymap_min.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        Me.NUD_Ymap_min.ForeColor = Color.FromArgb(38, 46, 54)
        Me.NUD_Ymap_min.Location = New Point(63, 72)
        Me.NUD_Ymap_min.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Ymap_min.Minimum = New Decimal(New Integer() {100000, 0, 0, Integer.MinValue})
        Me.NUD_Ymap_min.Name = "NUD_Ymap_min"
        Me.NUD_Ymap_min.Size = New Size(60, 20)
        Me.NUD_Ymap_min.TabIndex = 442
        Me.NUD_Ymap_min.TextAlign = HorizontalAlignment.Center
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = Color.Transparent
        Me.Label51.Font = New Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = Color.DodgerBlue
        Me.Label51.Location = New Point(17, 48)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New Size(41, 15)
        Me.Label51.TabIndex = 437
        Me.Label51.Text = "X map"
        '
        'NUD_Xmap_min
        '
        Me.NUD_Xmap_min.BackColor = Color.DodgerBlue
        Me.NUD_Xmap_min.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        Me.NUD_Xmap_min.ForeColor = Color.FromArgb(38, 46, 54)
        Me.NUD_Xmap_min.Location = New Point(63, 46)
        Me.NUD_Xmap_min.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Xmap_min.Minimum = New Decimal(New Integer() {100000, 0, 0, Integer.MinValue})
        Me.NUD_Xmap_min.Name = "NUD_Xmap_min"
        Me.NUD_Xmap_min.Size = New Size(60, 20)
        Me.NUD_Xmap_min.TabIndex = 438
        Me.NUD_Xmap_min.TextAlign = HorizontalAlignment.Center
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = Color.Transparent
        Me.Label52.Font = New Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = Color.DodgerBlue
        Me.Label52.Location = New Point(17, 73)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New Size(41, 15)
        Me.Label52.TabIndex = 439
        Me.Label52.Text = "Y map"
        '
        'NUD_Xmap_max
        '
        Me.NUD_Xmap_max.BackColor = Color.DodgerBlue
        Me.NUD_Xmap_max.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        Me.NUD_Xmap_max.ForeColor = Color.FromArgb(38, 46, 54)
        Me.NUD_Xmap_max.Location = New Point(129, 46)
        Me.NUD_Xmap_max.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Xmap_max.Minimum = New Decimal(New Integer() {100000, 0, 0, Integer.MinValue})
        Me.NUD_Xmap_max.Name = "NUD_Xmap_max"
        Me.NUD_Xmap_max.Size = New Size(61, 20)
        Me.NUD_Xmap_max.TabIndex = 440
        Me.NUD_Xmap_max.TextAlign = HorizontalAlignment.Center
        Me.NUD_Xmap_max.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = Color.Transparent
        Me.Label53.Font = New Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = Color.DodgerBlue
        Me.Label53.Location = New Point(77, 28)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New Size(28, 15)
        Me.Label53.TabIndex = 441
        Me.Label53.Text = "Min"
        '
        'NUD_Xmap_stp
        '
        Me.NUD_Xmap_stp.BackColor = Color.DodgerBlue
        Me.NUD_Xmap_stp.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        Me.NUD_Xmap_stp.ForeColor = Color.FromArgb(38, 46, 54)
        Me.NUD_Xmap_stp.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Xmap_stp.Location = New Point(199, 46)
        Me.NUD_Xmap_stp.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Xmap_stp.Minimum = New Decimal(New Integer() {100000, 0, 0, Integer.MinValue})
        Me.NUD_Xmap_stp.Name = "NUD_Xmap_stp"
        Me.NUD_Xmap_stp.Size = New Size(61, 20)
        Me.NUD_Xmap_stp.TabIndex = 440
        Me.NUD_Xmap_stp.TextAlign = HorizontalAlignment.Center
        Me.NUD_Xmap_stp.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = Color.Transparent
        Me.Label54.Font = New Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = Color.DodgerBlue
        Me.Label54.Location = New Point(207, 28)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New Size(38, 15)
        Me.Label54.TabIndex = 445
        Me.Label54.Text = "Steps"
        '
        'NUD_Ymap_stp
        '
        Me.NUD_Ymap_stp.BackColor = Color.DodgerBlue
        Me.NUD_Ymap_stp.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        Me.NUD_Ymap_stp.ForeColor = Color.FromArgb(38, 46, 54)
        Me.NUD_Ymap_stp.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Ymap_stp.Location = New Point(199, 72)
        Me.NUD_Ymap_stp.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Ymap_stp.Minimum = New Decimal(New Integer() {100000, 0, 0, Integer.MinValue})
        Me.NUD_Ymap_stp.Name = "NUD_Ymap_stp"
        Me.NUD_Ymap_stp.Size = New Size(61, 20)
        Me.NUD_Ymap_stp.TabIndex = 444
        Me.NUD_Ymap_stp.TextAlign = HorizontalAlignment.Center
        Me.NUD_Ymap_stp.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Ymap_max
        '
        Me.NUD_Ymap_max.BackColor = Color.DodgerBlue
        Me.NUD_Ymap_max.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        Me.NUD_Ymap_max.ForeColor = Color.FromArgb(38, 46, 54)
        Me.NUD_Ymap_max.Location = New Point(129, 72)
        Me.NUD_Ymap_max.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Ymap_max.Minimum = New Decimal(New Integer() {100000, 0, 0, Integer.MinValue})
        Me.NUD_Ymap_max.Name = "NUD_Ymap_max"
        Me.NUD_Ymap_max.Size = New Size(61, 20)
        Me.NUD_Ymap_max.TabIndex = 444
        Me.NUD_Ymap_max.TextAlign = HorizontalAlignment.Center
        Me.NUD_Ymap_max.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = Color.Transparent
        Me.Label56.Font = New Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = Color.DodgerBlue
        Me.Label56.Location = New Point(139, 28)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New Size(31, 15)
        Me.Label56.TabIndex = 445
        Me.Label56.Text = "Max"
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Label21)
        Me.Panel10.Controls.Add(Me.PB_calibration_map)
        Me.Panel10.Location = New Point(447, 85)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New Size(187, 144)
        Me.Panel10.TabIndex = 453
        '
        'Label21
        '
        Me.Label21.BackColor = Color.FromArgb(68, 76, 84)
        Me.Label21.Dock = DockStyle.Top
        Me.Label21.FlatStyle = FlatStyle.Flat
        Me.Label21.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = Color.GhostWhite
        Me.Label21.Location = New Point(0, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New Size(185, 19)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "Acquisition Area"
        Me.Label21.TextAlign = ContentAlignment.MiddleCenter
        '
        'PB_calibration_map
        '
        Me.PB_calibration_map.BackColor = Color.Transparent
        Me.PB_calibration_map.Location = New Point(3, 22)
        Me.PB_calibration_map.Name = "PB_calibration_map"
        Me.PB_calibration_map.Size = New Size(347, 561)
        Me.PB_calibration_map.TabIndex = 330
        Me.PB_calibration_map.TabStop = False
        '
        'Nud_Num_Pattern_Calib
        '
        Me.Nud_Num_Pattern_Calib.BackColor = Color.DodgerBlue
        Me.Nud_Num_Pattern_Calib.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        Me.Nud_Num_Pattern_Calib.ForeColor = Color.FromArgb(38, 46, 54)
        Me.Nud_Num_Pattern_Calib.Location = New Point(297, 280)
        Me.Nud_Num_Pattern_Calib.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Nud_Num_Pattern_Calib.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud_Num_Pattern_Calib.Name = "Nud_Num_Pattern_Calib"
        Me.Nud_Num_Pattern_Calib.Size = New Size(47, 20)
        Me.Nud_Num_Pattern_Calib.TabIndex = 514
        Me.Nud_Num_Pattern_Calib.TextAlign = HorizontalAlignment.Center
        Me.Nud_Num_Pattern_Calib.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = Color.Transparent
        Me.Label3.Font = New Font("Candara", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = Color.DodgerBlue
        Me.Label3.Location = New Point(260, 255)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New Size(117, 15)
        Me.Label3.TabIndex = 513
        Me.Label3.Text = "Calibration pattern :"
        '
        'Panel21
        '
        Me.Panel21.BorderStyle = BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.PB_CHECK_FSD)
        Me.Panel21.Controls.Add(Me.btn_make_fsd)
        Me.Panel21.Controls.Add(Me.lbl_CHECK_FSD)
        Me.Panel21.Controls.Add(Me.PB_FSD)
        Me.Panel21.Location = New Point(503, 5)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New Size(567, 644)
        Me.Panel21.TabIndex = 519
        '
        'PB_CHECK_FSD
        '
        Me.PB_CHECK_FSD.BackColor = Color.Transparent
        Me.PB_CHECK_FSD.BackgroundImage = My.Resources.Resources.VERT
        Me.PB_CHECK_FSD.BackgroundImageLayout = ImageLayout.Zoom
        Me.PB_CHECK_FSD.Location = New Point(431, 10)
        Me.PB_CHECK_FSD.Name = "PB_CHECK_FSD"
        Me.PB_CHECK_FSD.Size = New Size(20, 20)
        Me.PB_CHECK_FSD.TabIndex = 520
        Me.PB_CHECK_FSD.TabStop = False
        '
        'btn_make_fsd
        '
        Me.btn_make_fsd.BackColor = Color.DodgerBlue
        Me.btn_make_fsd.FlatAppearance.BorderSize = 0
        Me.btn_make_fsd.FlatStyle = FlatStyle.Flat
        Me.btn_make_fsd.Font = New Font("Segoe UI", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.btn_make_fsd.ForeColor = Color.GhostWhite
        Me.btn_make_fsd.Location = New Point(5, 46)
        Me.btn_make_fsd.Name = "btn_make_fsd"
        Me.btn_make_fsd.Size = New Size(186, 32)
        Me.btn_make_fsd.TabIndex = 519
        Me.btn_make_fsd.Text = "Make Virtual FSD Image"
        Me.btn_make_fsd.UseVisualStyleBackColor = False
        '
        'lbl_CHECK_FSD
        '
        Me.lbl_CHECK_FSD.BackColor = Color.FromArgb(68, 76, 84)
        Me.lbl_CHECK_FSD.Dock = DockStyle.Top
        Me.lbl_CHECK_FSD.FlatStyle = FlatStyle.Flat
        Me.lbl_CHECK_FSD.Font = New Font("Segoe UI", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CHECK_FSD.ForeColor = Color.GhostWhite
        Me.lbl_CHECK_FSD.Location = New Point(0, 0)
        Me.lbl_CHECK_FSD.Name = "lbl_CHECK_FSD"
        Me.lbl_CHECK_FSD.Size = New Size(565, 39)
        Me.lbl_CHECK_FSD.TabIndex = 42
        Me.lbl_CHECK_FSD.Text = "Step 2 (Optional) - Make a Virtual FSD"
        Me.lbl_CHECK_FSD.TextAlign = ContentAlignment.MiddleCenter
        '
        'PB_FSD
        '
        Me.PB_FSD.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.PB_FSD.BackColor = Color.Transparent
        Me.PB_FSD.BackgroundImageLayout = ImageLayout.Zoom
        Me.PB_FSD.Location = New Point(3, 84)
        Me.PB_FSD.Name = "PB_FSD"
        Me.PB_FSD.Size = New Size(557, 551)
        Me.PB_FSD.TabIndex = 518
        Me.PB_FSD.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        Me.Panel6.BorderStyle = BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.PB_CHECK_PHASES)
        Me.Panel6.Controls.Add(Me.btn_validate_phases)
        Me.Panel6.Controls.Add(Me.btn_remove_phase)
        Me.Panel6.Controls.Add(Me.btn_add_phase)
        Me.Panel6.Controls.Add(Me.DGW_Indexation_Phases)
        Me.Panel6.Controls.Add(Me.lbl_CHECK_PHASES)
        Me.Panel6.Font = New Font("Segoe UI", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Panel6.Location = New Point(3, 362)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New Size(494, 287)
        Me.Panel6.TabIndex = 516
        '
        'PB_CHECK_PHASES
        '
        Me.PB_CHECK_PHASES.BackColor = Color.Transparent
        Me.PB_CHECK_PHASES.BackgroundImage = My.Resources.Resources.VERT
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
