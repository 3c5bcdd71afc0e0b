Partial Class Dico_Indexation
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dico_Indexation))
        Me.TreeView_reflectors = New System.Windows.Forms.TreeView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.NUD_phi2 = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.NUD_phi1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi0 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_dd = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PB_pattern_sim = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.NUD_rot_ini = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUD_tilt_ini = New System.Windows.Forms.NumericUpDown()
        Me.NUD_tension = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.btn_simul_pattern = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.NUD_PCX = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.NUD_PCY = New System.Windows.Forms.NumericUpDown()
        Me.CB_band_width = New System.Windows.Forms.CheckBox()
        Me.NUD_band_transparency = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.CB_Band = New System.Windows.Forms.CheckBox()
        Me.PB_Map = New System.Windows.Forms.PictureBox()
        Me.lbl_CbB_color = New System.Windows.Forms.Label()
        Me.CbB_Color = New System.Windows.Forms.ComboBox()
        Me.nud_step_phi = New System.Windows.Forms.NumericUpDown()
        Me.nud_size_zones = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lbl_phi1 = New System.Windows.Forms.Label()
        Me.lbl_phi2 = New System.Windows.Forms.Label()
        Me.lbl_phi0 = New System.Windows.Forms.Label()
        Me.lbl_idmx = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.NUD_phi_refine = New System.Windows.Forms.NumericUpDown()
        Me.btn_index_point = New System.Windows.Forms.Button()
        Me.btn_index_la_map = New System.Windows.Forms.Button()
        Me.lbl_time_dico = New System.Windows.Forms.Label()
        Me.lbl_time_un_point = New System.Windows.Forms.Label()
        Me.lbl_time_fullmap = New System.Windows.Forms.Label()
        Me.btn_refine = New System.Windows.Forms.Button()
        Me.lbl_time_refine = New System.Windows.Forms.Label()
        Me.btn_dico_refine = New System.Windows.Forms.Button()
        Me.lbl_time_dico_refine = New System.Windows.Forms.Label()
        Me.Panel_TabControl_EBSD = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_menu_My_Data = New System.Windows.Forms.Button()
        Me.Btn_menu_Filtering = New System.Windows.Forms.Button()
        Me.Btn_menu_Calibration = New System.Windows.Forms.Button()
        Me.Btn_menu_Indexation = New System.Windows.Forms.Button()
        Me.Btn_menu_Mode_Spot = New System.Windows.Forms.Button()
        Me.Btn_menu_Advanced = New System.Windows.Forms.Button()
        Me.Btn_menu_Materials = New System.Windows.Forms.Button()
        Me.Panel81 = New System.Windows.Forms.Panel()
        Me.Tab_Control_INDEXATION = New System.Windows.Forms.TabControl()
        Me.TAB_My_Data = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_remove_phase = New System.Windows.Forms.Button()
        Me.btn_add_phase = New System.Windows.Forms.Button()
        Me.DGW_Indexation_Phases = New System.Windows.Forms.DataGridView()
        Me.lbl_CHECK_PHASES = New System.Windows.Forms.Label()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.lbl_CHECK_FSD = New System.Windows.Forms.Label()
        Me.Panel_DATA_INFO = New System.Windows.Forms.Panel()
        Me.lbl_CHECK_DATA_INFO = New System.Windows.Forms.Label()
        Me.lbl_Pattern_Depth = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbl_Configuration = New System.Windows.Forms.Label()
        Me.lbl_Map_size_X = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.lbl_EBSD_System = New System.Windows.Forms.Label()
        Me.lbl_Map_size_Y = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.lbl_Pattern_Resolution = New System.Windows.Forms.Label()
        Me.lbl_Magnification = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.lbl_Insertion_distance = New System.Windows.Forms.Label()
        Me.lbl_Tension = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.lbl_Woring_Distance = New System.Windows.Forms.Label()
        Me.lbl_Tilt = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.lbl_Euler_detector = New System.Windows.Forms.Label()
        Me.lbl_Euler_Sample = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.TAB_Filtering = New System.Windows.Forms.TabPage()
        Me.Panel_BDF = New System.Windows.Forms.Panel()
        Me.btn_validate_pattern_correction = New System.Windows.Forms.Button()
        Me.PB_CHECK_PATTERN_CORRECTIONS = New System.Windows.Forms.PictureBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.PB_Map3 = New System.Windows.Forms.PictureBox()
        Me.lbl_FSD_correction_patterns = New System.Windows.Forms.Label()
        Me.PB_BdF = New System.Windows.Forms.PictureBox()
        Me.lbl_generated_backgroung = New System.Windows.Forms.Label()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.PB_first_pattern = New System.Windows.Forms.PictureBox()
        Me.lbl_first_pattern_Uncorrected = New System.Windows.Forms.Label()
        Me.PB_first_pattern_corrige = New System.Windows.Forms.PictureBox()
        Me.lbl_first_pattern_corrected = New System.Windows.Forms.Label()
        Me.GroupBox_Filtering = New System.Windows.Forms.GroupBox()
        Me.NUD_Filter_Opt1 = New System.Windows.Forms.NumericUpDown()
        Me.CbB_FilterType = New System.Windows.Forms.ComboBox()
        Me.lbl_CbB_FilterType = New System.Windows.Forms.Label()
        Me.lbl_Filter_Opt1 = New System.Windows.Forms.Label()
        Me.btn_generate_bkg = New System.Windows.Forms.Button()
        Me.GroupBox_Pattern = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.lbl_NUD_Normalise = New System.Windows.Forms.Label()
        Me.NUD_Normalise_Threshold = New System.Windows.Forms.NumericUpDown()
        Me.CB_Normalise = New System.Windows.Forms.CheckBox()
        Me.lbl_CHECK_PATTERN_CORRECTIONS = New System.Windows.Forms.Label()
        Me.TAB_Calibration = New System.Windows.Forms.TabPage()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.PB_pcx = New System.Windows.Forms.PictureBox()
        Me.PB_d_d = New System.Windows.Forms.PictureBox()
        Me.PB_pcy = New System.Windows.Forms.PictureBox()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lbl_CHECK_CALIBRATION = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TAB_Indexation = New System.Windows.Forms.TabPage()
        Me.PB_Map2 = New System.Windows.Forms.PictureBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.NUD_Y_max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_X_min = New System.Windows.Forms.NumericUpDown()
        Me.NUD_X_max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Y_min = New System.Windows.Forms.NumericUpDown()
        Me.PB_phase_map = New System.Windows.Forms.PictureBox()
        Me.PB_BC = New System.Windows.Forms.PictureBox()
        Me.Label_temps = New System.Windows.Forms.Label()
        Me.PB_MAD = New System.Windows.Forms.PictureBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.RB_IPF_Z = New System.Windows.Forms.RadioButton()
        Me.RB_IPF_Y = New System.Windows.Forms.RadioButton()
        Me.RB_IPF_X = New System.Windows.Forms.RadioButton()
        Me.lbl_mapsize = New System.Windows.Forms.Label()
        Me.lbl_indexation_rate = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.TAB_Mode_Spot = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUD_phase_spot = New System.Windows.Forms.NumericUpDown()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Panel76 = New System.Windows.Forms.Panel()
        Me.Panel78 = New System.Windows.Forms.Panel()
        Me.SaveFileDialog_dicoindexation = New System.Windows.Forms.SaveFileDialog()
        Me.Panel3.SuspendLayout()
        CType(Me.NUD_phi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_pattern_sim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.NUD_rot_ini, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_tilt_ini, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_tension, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PCX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PCY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_band_transparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Map, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_step_phi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_size_zones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi_refine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TabControl_EBSD.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.Tab_Control_INDEXATION.SuspendLayout()
        Me.TAB_My_Data.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DGW_Indexation_Phases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel21.SuspendLayout()
        Me.Panel_DATA_INFO.SuspendLayout()
        Me.TAB_Filtering.SuspendLayout()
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
        CType(Me.PB_Map3, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TAB_Calibration.SuspendLayout()
        Me.Panel23.SuspendLayout()
        CType(Me.PB_pcx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_d_d, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_pcy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel22.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.TAB_Indexation.SuspendLayout()
        CType(Me.PB_Map2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel14.SuspendLayout()
        CType(Me.NUD_Y_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Y_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_phase_map, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_BC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_MAD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        Me.TAB_Mode_Spot.SuspendLayout()
        CType(Me.NUD_phase_spot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel24.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView_reflectors
        '
        Me.TreeView_reflectors.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView_reflectors.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_reflectors.CheckBoxes = True
        Me.TreeView_reflectors.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_reflectors.ForeColor = System.Drawing.Color.GhostWhite
        Me.TreeView_reflectors.LineColor = System.Drawing.Color.White
        Me.TreeView_reflectors.Location = New System.Drawing.Point(2, 42)
        Me.TreeView_reflectors.Name = "TreeView_reflectors"
        Me.TreeView_reflectors.Size = New System.Drawing.Size(472, 729)
        Me.TreeView_reflectors.TabIndex = 589
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label6.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(286, 19)
        Me.Label6.TabIndex = 109
        Me.Label6.Text = "Microscope Configuration"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label7.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(344, 19)
        Me.Label7.TabIndex = 109
        Me.Label7.Text = "Crystal Orientation - Euler Angle (°)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.NUD_phi2)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.NUD_phi1)
        Me.Panel3.Controls.Add(Me.NUD_phi0)
        Me.Panel3.Location = New System.Drawing.Point(6, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(344, 75)
        Me.Panel3.TabIndex = 601
        '
        'NUD_phi2
        '
        Me.NUD_phi2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi2.DecimalPlaces = 2
        Me.NUD_phi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi2.Location = New System.Drawing.Point(257, 36)
        Me.NUD_phi2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_phi2.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_phi2.Name = "NUD_phi2"
        Me.NUD_phi2.Size = New System.Drawing.Size(72, 20)
        Me.NUD_phi2.TabIndex = 22
        Me.NUD_phi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(11, 36)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(31, 20)
        Me.Label20.TabIndex = 558
        Me.Label20.Text = "j1:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(123, 36)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(22, 20)
        Me.Label21.TabIndex = 559
        Me.Label21.Text = "f:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(225, 36)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 20)
        Me.Label29.TabIndex = 560
        Me.Label29.Text = "j2:"
        '
        'NUD_phi1
        '
        Me.NUD_phi1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi1.DecimalPlaces = 2
        Me.NUD_phi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi1.Location = New System.Drawing.Point(43, 36)
        Me.NUD_phi1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_phi1.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_phi1.Name = "NUD_phi1"
        Me.NUD_phi1.Size = New System.Drawing.Size(72, 20)
        Me.NUD_phi1.TabIndex = 20
        Me.NUD_phi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_phi0
        '
        Me.NUD_phi0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi0.DecimalPlaces = 2
        Me.NUD_phi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi0.Location = New System.Drawing.Point(146, 36)
        Me.NUD_phi0.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_phi0.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_phi0.Name = "NUD_phi0"
        Me.NUD_phi0.Size = New System.Drawing.Size(72, 20)
        Me.NUD_phi0.TabIndex = 21
        Me.NUD_phi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_dd
        '
        Me.NUD_dd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dd.DecimalPlaces = 4
        Me.NUD_dd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dd.Increment = New Decimal(New Integer() {5, 0, 0, 196608})
        Me.NUD_dd.Location = New System.Drawing.Point(259, 84)
        Me.NUD_dd.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_dd.Name = "NUD_dd"
        Me.NUD_dd.Size = New System.Drawing.Size(93, 20)
        Me.NUD_dd.TabIndex = 559
        Me.NUD_dd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_dd.Value = New Decimal(New Integer() {13, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(12, 86)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(242, 18)
        Me.Label5.TabIndex = 105
        Me.Label5.Text = "Sample - Detector Distance (fraction):"
        '
        'PB_pattern_sim
        '
        Me.PB_pattern_sim.BackColor = System.Drawing.Color.RosyBrown
        Me.PB_pattern_sim.Location = New System.Drawing.Point(3, 22)
        Me.PB_pattern_sim.Name = "PB_pattern_sim"
        Me.PB_pattern_sim.Size = New System.Drawing.Size(417, 385)
        Me.PB_pattern_sim.TabIndex = 560
        Me.PB_pattern_sim.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.NUD_rot_ini)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.NUD_tilt_ini)
        Me.Panel2.Controls.Add(Me.NUD_tension)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Location = New System.Drawing.Point(4, 45)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(286, 117)
        Me.Panel2.TabIndex = 600
        '
        'NUD_rot_ini
        '
        Me.NUD_rot_ini.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rot_ini.DecimalPlaces = 2
        Me.NUD_rot_ini.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_ini.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_ini.Location = New System.Drawing.Point(187, 59)
        Me.NUD_rot_ini.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_rot_ini.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_rot_ini.Name = "NUD_rot_ini"
        Me.NUD_rot_ini.Size = New System.Drawing.Size(82, 20)
        Me.NUD_rot_ini.TabIndex = 31
        Me.NUD_rot_ini.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(58, 32)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 18)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Initial Tilt Angle (°):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(24, 60)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(157, 18)
        Me.Label4.TabIndex = 64
        Me.Label4.Text = "Initial Rotation Angle (°):"
        '
        'NUD_tilt_ini
        '
        Me.NUD_tilt_ini.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_tilt_ini.DecimalPlaces = 2
        Me.NUD_tilt_ini.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_tilt_ini.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_tilt_ini.Location = New System.Drawing.Point(187, 31)
        Me.NUD_tilt_ini.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_tilt_ini.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_tilt_ini.Name = "NUD_tilt_ini"
        Me.NUD_tilt_ini.Size = New System.Drawing.Size(82, 20)
        Me.NUD_tilt_ini.TabIndex = 30
        Me.NUD_tilt_ini.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_tilt_ini.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'NUD_tension
        '
        Me.NUD_tension.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_tension.DecimalPlaces = 3
        Me.NUD_tension.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_tension.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_tension.Location = New System.Drawing.Point(187, 87)
        Me.NUD_tension.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_tension.Name = "NUD_tension"
        Me.NUD_tension.Size = New System.Drawing.Size(82, 20)
        Me.NUD_tension.TabIndex = 571
        Me.NUD_tension.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_tension.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(14, 87)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(168, 18)
        Me.Label15.TabIndex = 102
        Me.Label15.Text = "Accelerating Voltage (kV):"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(203, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(780, 25)
        Me.Label1.TabIndex = 598
        Me.Label1.Text = "Module for Indexation, a dictionnary approach without dictionnary: ""a so powerfu" &
    "l approach"""
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = Global.TORVATRO.My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(13, 15)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(212, 57)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 597
        Me.PictureBox_torvatro.TabStop = False
        '
        'btn_simul_pattern
        '
        Me.btn_simul_pattern.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_simul_pattern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_simul_pattern.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_simul_pattern.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_simul_pattern.Location = New System.Drawing.Point(235, 229)
        Me.btn_simul_pattern.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_simul_pattern.Name = "btn_simul_pattern"
        Me.btn_simul_pattern.Size = New System.Drawing.Size(153, 30)
        Me.btn_simul_pattern.TabIndex = 612
        Me.btn_simul_pattern.Text = "Create Dictionnary"
        Me.btn_simul_pattern.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(79, 33)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(175, 18)
        Me.Label23.TabIndex = 614
        Me.Label23.Text = "Pattern Center X (fraction):"
        '
        'NUD_PCX
        '
        Me.NUD_PCX.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PCX.DecimalPlaces = 4
        Me.NUD_PCX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PCX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PCX.Increment = New Decimal(New Integer() {5, 0, 0, 196608})
        Me.NUD_PCX.Location = New System.Drawing.Point(259, 33)
        Me.NUD_PCX.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_PCX.Name = "NUD_PCX"
        Me.NUD_PCX.Size = New System.Drawing.Size(93, 20)
        Me.NUD_PCX.TabIndex = 615
        Me.NUD_PCX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PCX.Value = New Decimal(New Integer() {13, 0, 0, 0})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(79, 58)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(175, 18)
        Me.Label24.TabIndex = 614
        Me.Label24.Text = "Pattern Center Y (fraction):"
        '
        'NUD_PCY
        '
        Me.NUD_PCY.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PCY.DecimalPlaces = 4
        Me.NUD_PCY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PCY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PCY.Increment = New Decimal(New Integer() {5, 0, 0, 196608})
        Me.NUD_PCY.Location = New System.Drawing.Point(259, 58)
        Me.NUD_PCY.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_PCY.Name = "NUD_PCY"
        Me.NUD_PCY.Size = New System.Drawing.Size(93, 20)
        Me.NUD_PCY.TabIndex = 615
        Me.NUD_PCY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PCY.Value = New Decimal(New Integer() {13, 0, 0, 0})
        '
        'CB_band_width
        '
        Me.CB_band_width.AutoSize = True
        Me.CB_band_width.Checked = True
        Me.CB_band_width.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_band_width.Font = New System.Drawing.Font("Candara", 11.25!)
        Me.CB_band_width.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_band_width.Location = New System.Drawing.Point(604, 299)
        Me.CB_band_width.Name = "CB_band_width"
        Me.CB_band_width.Size = New System.Drawing.Size(137, 22)
        Me.CB_band_width.TabIndex = 613
        Me.CB_band_width.Text = "Show Band Width"
        Me.CB_band_width.UseVisualStyleBackColor = True
        '
        'NUD_band_transparency
        '
        Me.NUD_band_transparency.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_band_transparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_band_transparency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_band_transparency.Location = New System.Drawing.Point(906, 299)
        Me.NUD_band_transparency.Name = "NUD_band_transparency"
        Me.NUD_band_transparency.Size = New System.Drawing.Size(57, 20)
        Me.NUD_band_transparency.TabIndex = 571
        Me.NUD_band_transparency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_band_transparency.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(750, 299)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(151, 18)
        Me.Label25.TabIndex = 105
        Me.Label25.Text = "Band Transparency (%):"
        '
        'CB_Band
        '
        Me.CB_Band.AutoSize = True
        Me.CB_Band.Checked = True
        Me.CB_Band.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Band.Font = New System.Drawing.Font("Candara", 11.25!)
        Me.CB_Band.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Band.Location = New System.Drawing.Point(455, 298)
        Me.CB_Band.Name = "CB_Band"
        Me.CB_Band.Size = New System.Drawing.Size(142, 22)
        Me.CB_Band.TabIndex = 629
        Me.CB_Band.Text = "Show Band Center"
        Me.CB_Band.UseVisualStyleBackColor = True
        '
        'PB_Map
        '
        Me.PB_Map.BackColor = System.Drawing.Color.Red
        Me.PB_Map.Location = New System.Drawing.Point(4, 22)
        Me.PB_Map.Name = "PB_Map"
        Me.PB_Map.Size = New System.Drawing.Size(588, 256)
        Me.PB_Map.TabIndex = 630
        Me.PB_Map.TabStop = False
        '
        'lbl_CbB_color
        '
        Me.lbl_CbB_color.AutoSize = True
        Me.lbl_CbB_color.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbl_CbB_color.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_CbB_color.Location = New System.Drawing.Point(247, 419)
        Me.lbl_CbB_color.Name = "lbl_CbB_color"
        Me.lbl_CbB_color.Size = New System.Drawing.Size(39, 15)
        Me.lbl_CbB_color.TabIndex = 633
        Me.lbl_CbB_color.Text = "Color:"
        '
        'CbB_Color
        '
        Me.CbB_Color.BackColor = System.Drawing.Color.DodgerBlue
        Me.CbB_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CbB_Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbB_Color.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CbB_Color.FormattingEnabled = True
        Me.CbB_Color.Items.AddRange(New Object() {"Gray Scale", "Blue", "Red", "Green", "Colored", "Negative"})
        Me.CbB_Color.Location = New System.Drawing.Point(295, 413)
        Me.CbB_Color.Name = "CbB_Color"
        Me.CbB_Color.Size = New System.Drawing.Size(93, 21)
        Me.CbB_Color.TabIndex = 632
        '
        'nud_step_phi
        '
        Me.nud_step_phi.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_step_phi.DecimalPlaces = 1
        Me.nud_step_phi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_step_phi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_step_phi.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nud_step_phi.Location = New System.Drawing.Point(145, 232)
        Me.nud_step_phi.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.nud_step_phi.Name = "nud_step_phi"
        Me.nud_step_phi.Size = New System.Drawing.Size(69, 20)
        Me.nud_step_phi.TabIndex = 635
        Me.nud_step_phi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_step_phi.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nud_size_zones
        '
        Me.nud_size_zones.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_size_zones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_size_zones.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_size_zones.Location = New System.Drawing.Point(191, 178)
        Me.nud_size_zones.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nud_size_zones.Name = "nud_size_zones"
        Me.nud_size_zones.Size = New System.Drawing.Size(69, 20)
        Me.nud_size_zones.TabIndex = 634
        Me.nud_size_zones.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_size_zones.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(83, 231)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(57, 18)
        Me.Label30.TabIndex = 105
        Me.Label30.Text = "step phi"
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MajorGrid.Enabled = False
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorGrid.Enabled = False
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY2.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY2.MajorGrid.Enabled = False
        ChartArea1.AxisY2.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY2.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(455, 381)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(508, 196)
        Me.Chart1.TabIndex = 636
        Me.Chart1.Text = "Chart1"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(654, 346)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(31, 20)
        Me.Label35.TabIndex = 560
        Me.Label35.Text = "j2:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label39.Location = New System.Drawing.Point(574, 346)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(22, 20)
        Me.Label39.TabIndex = 559
        Me.Label39.Text = "f:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label40.Location = New System.Drawing.Point(488, 346)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(31, 20)
        Me.Label40.TabIndex = 558
        Me.Label40.Text = "j1:"
        '
        'lbl_phi1
        '
        Me.lbl_phi1.AutoSize = True
        Me.lbl_phi1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phi1.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phi1.Location = New System.Drawing.Point(517, 348)
        Me.lbl_phi1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_phi1.Name = "lbl_phi1"
        Me.lbl_phi1.Size = New System.Drawing.Size(46, 17)
        Me.lbl_phi1.TabIndex = 563
        Me.lbl_phi1.Text = "360.00"
        Me.lbl_phi1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_phi2
        '
        Me.lbl_phi2.AutoSize = True
        Me.lbl_phi2.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phi2.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phi2.Location = New System.Drawing.Point(683, 348)
        Me.lbl_phi2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_phi2.Name = "lbl_phi2"
        Me.lbl_phi2.Size = New System.Drawing.Size(46, 17)
        Me.lbl_phi2.TabIndex = 563
        Me.lbl_phi2.Text = "360.00"
        Me.lbl_phi2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_phi0
        '
        Me.lbl_phi0.AutoSize = True
        Me.lbl_phi0.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phi0.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phi0.Location = New System.Drawing.Point(594, 348)
        Me.lbl_phi0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_phi0.Name = "lbl_phi0"
        Me.lbl_phi0.Size = New System.Drawing.Size(46, 17)
        Me.lbl_phi0.TabIndex = 563
        Me.lbl_phi0.Text = "360.00"
        Me.lbl_phi0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_idmx
        '
        Me.lbl_idmx.AutoSize = True
        Me.lbl_idmx.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_idmx.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_idmx.Location = New System.Drawing.Point(818, 350)
        Me.lbl_idmx.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_idmx.Name = "lbl_idmx"
        Me.lbl_idmx.Size = New System.Drawing.Size(46, 17)
        Me.lbl_idmx.TabIndex = 563
        Me.lbl_idmx.Text = "360.00"
        Me.lbl_idmx.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(761, 348)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(52, 19)
        Me.Label32.TabIndex = 560
        Me.Label32.Text = "idmax"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(43, 282)
        Me.Label31.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(97, 18)
        Me.Label31.TabIndex = 105
        Me.Label31.Text = "step phi refine"
        '
        'NUD_phi_refine
        '
        Me.NUD_phi_refine.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi_refine.DecimalPlaces = 2
        Me.NUD_phi_refine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi_refine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi_refine.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_phi_refine.Location = New System.Drawing.Point(145, 282)
        Me.NUD_phi_refine.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_phi_refine.Name = "NUD_phi_refine"
        Me.NUD_phi_refine.Size = New System.Drawing.Size(69, 20)
        Me.NUD_phi_refine.TabIndex = 635
        Me.NUD_phi_refine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phi_refine.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'btn_index_point
        '
        Me.btn_index_point.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_index_point.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_index_point.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_index_point.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_index_point.Location = New System.Drawing.Point(10, 88)
        Me.btn_index_point.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_index_point.Name = "btn_index_point"
        Me.btn_index_point.Size = New System.Drawing.Size(153, 30)
        Me.btn_index_point.TabIndex = 612
        Me.btn_index_point.Text = "Index Current Point"
        Me.btn_index_point.UseVisualStyleBackColor = False
        '
        'btn_index_la_map
        '
        Me.btn_index_la_map.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_index_la_map.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_index_la_map.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_index_la_map.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_index_la_map.Location = New System.Drawing.Point(2, 104)
        Me.btn_index_la_map.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_index_la_map.Name = "btn_index_la_map"
        Me.btn_index_la_map.Size = New System.Drawing.Size(153, 30)
        Me.btn_index_la_map.TabIndex = 612
        Me.btn_index_la_map.Text = "Index Full Map"
        Me.btn_index_la_map.UseVisualStyleBackColor = False
        '
        'lbl_time_dico
        '
        Me.lbl_time_dico.AutoSize = True
        Me.lbl_time_dico.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_time_dico.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_time_dico.Location = New System.Drawing.Point(392, 235)
        Me.lbl_time_dico.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_time_dico.Name = "lbl_time_dico"
        Me.lbl_time_dico.Size = New System.Drawing.Size(46, 17)
        Me.lbl_time_dico.TabIndex = 563
        Me.lbl_time_dico.Text = "360.00"
        Me.lbl_time_dico.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_time_un_point
        '
        Me.lbl_time_un_point.AutoSize = True
        Me.lbl_time_un_point.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_time_un_point.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_time_un_point.Location = New System.Drawing.Point(167, 94)
        Me.lbl_time_un_point.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_time_un_point.Name = "lbl_time_un_point"
        Me.lbl_time_un_point.Size = New System.Drawing.Size(46, 17)
        Me.lbl_time_un_point.TabIndex = 563
        Me.lbl_time_un_point.Text = "360.00"
        Me.lbl_time_un_point.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_time_fullmap
        '
        Me.lbl_time_fullmap.AutoSize = True
        Me.lbl_time_fullmap.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_time_fullmap.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_time_fullmap.Location = New System.Drawing.Point(168, 110)
        Me.lbl_time_fullmap.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_time_fullmap.Name = "lbl_time_fullmap"
        Me.lbl_time_fullmap.Size = New System.Drawing.Size(46, 17)
        Me.lbl_time_fullmap.TabIndex = 563
        Me.lbl_time_fullmap.Text = "360.00"
        Me.lbl_time_fullmap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_refine
        '
        Me.btn_refine.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_refine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_refine.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_refine.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_refine.Location = New System.Drawing.Point(336, 104)
        Me.btn_refine.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_refine.Name = "btn_refine"
        Me.btn_refine.Size = New System.Drawing.Size(153, 30)
        Me.btn_refine.TabIndex = 612
        Me.btn_refine.Text = "Refine Full Map"
        Me.btn_refine.UseVisualStyleBackColor = False
        '
        'lbl_time_refine
        '
        Me.lbl_time_refine.AutoSize = True
        Me.lbl_time_refine.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_time_refine.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_time_refine.Location = New System.Drawing.Point(502, 110)
        Me.lbl_time_refine.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_time_refine.Name = "lbl_time_refine"
        Me.lbl_time_refine.Size = New System.Drawing.Size(46, 17)
        Me.lbl_time_refine.TabIndex = 563
        Me.lbl_time_refine.Text = "360.00"
        Me.lbl_time_refine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_dico_refine
        '
        Me.btn_dico_refine.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_dico_refine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_dico_refine.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_dico_refine.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_dico_refine.Location = New System.Drawing.Point(235, 275)
        Me.btn_dico_refine.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_dico_refine.Name = "btn_dico_refine"
        Me.btn_dico_refine.Size = New System.Drawing.Size(153, 30)
        Me.btn_dico_refine.TabIndex = 612
        Me.btn_dico_refine.Text = "Create Dico Refine"
        Me.btn_dico_refine.UseVisualStyleBackColor = False
        '
        'lbl_time_dico_refine
        '
        Me.lbl_time_dico_refine.AutoSize = True
        Me.lbl_time_dico_refine.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_time_dico_refine.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_time_dico_refine.Location = New System.Drawing.Point(392, 281)
        Me.lbl_time_dico_refine.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_time_dico_refine.Name = "lbl_time_dico_refine"
        Me.lbl_time_dico_refine.Size = New System.Drawing.Size(46, 17)
        Me.lbl_time_dico_refine.TabIndex = 563
        Me.lbl_time_dico_refine.Text = "360.00"
        Me.lbl_time_dico_refine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_TabControl_EBSD
        '
        Me.Panel_TabControl_EBSD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.FlowLayoutPanel10)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel81)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Tab_Control_INDEXATION)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel76)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel78)
        Me.Panel_TabControl_EBSD.Location = New System.Drawing.Point(5, 78)
        Me.Panel_TabControl_EBSD.Name = "Panel_TabControl_EBSD"
        Me.Panel_TabControl_EBSD.Size = New System.Drawing.Size(1231, 805)
        Me.Panel_TabControl_EBSD.TabIndex = 638
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_My_Data)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Filtering)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Calibration)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Indexation)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Mode_Spot)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Advanced)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Materials)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(1, 1)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(140, 804)
        Me.FlowLayoutPanel10.TabIndex = 544
        '
        'Btn_menu_My_Data
        '
        Me.Btn_menu_My_Data.FlatAppearance.BorderSize = 0
        Me.Btn_menu_My_Data.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_My_Data.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_My_Data.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_My_Data.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_My_Data.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_My_Data.Name = "Btn_menu_My_Data"
        Me.Btn_menu_My_Data.Size = New System.Drawing.Size(134, 102)
        Me.Btn_menu_My_Data.TabIndex = 0
        Me.Btn_menu_My_Data.Text = "___ Step 1 ___" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "My Data" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Phases"
        Me.Btn_menu_My_Data.UseVisualStyleBackColor = True
        '
        'Btn_menu_Filtering
        '
        Me.Btn_menu_Filtering.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Filtering.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Filtering.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Filtering.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Filtering.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Filtering.Location = New System.Drawing.Point(3, 111)
        Me.Btn_menu_Filtering.Name = "Btn_menu_Filtering"
        Me.Btn_menu_Filtering.Size = New System.Drawing.Size(134, 102)
        Me.Btn_menu_Filtering.TabIndex = 1
        Me.Btn_menu_Filtering.Text = "___ Step 2 ___" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pattern Corrections"
        Me.Btn_menu_Filtering.UseVisualStyleBackColor = True
        '
        'Btn_menu_Calibration
        '
        Me.Btn_menu_Calibration.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Calibration.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Calibration.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Calibration.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Calibration.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Calibration.Location = New System.Drawing.Point(3, 219)
        Me.Btn_menu_Calibration.Name = "Btn_menu_Calibration"
        Me.Btn_menu_Calibration.Size = New System.Drawing.Size(134, 102)
        Me.Btn_menu_Calibration.TabIndex = 2
        Me.Btn_menu_Calibration.Text = "___ Step 3 ___" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dictionnary" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Calibration" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Btn_menu_Calibration.UseVisualStyleBackColor = True
        '
        'Btn_menu_Indexation
        '
        Me.Btn_menu_Indexation.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Indexation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Indexation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Indexation.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Indexation.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Indexation.Location = New System.Drawing.Point(3, 327)
        Me.Btn_menu_Indexation.Name = "Btn_menu_Indexation"
        Me.Btn_menu_Indexation.Size = New System.Drawing.Size(134, 102)
        Me.Btn_menu_Indexation.TabIndex = 3
        Me.Btn_menu_Indexation.Text = "___ Step 4 ___" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indexation"
        Me.Btn_menu_Indexation.UseVisualStyleBackColor = True
        '
        'Btn_menu_Mode_Spot
        '
        Me.Btn_menu_Mode_Spot.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Mode_Spot.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Mode_Spot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Mode_Spot.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Mode_Spot.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Mode_Spot.Location = New System.Drawing.Point(3, 435)
        Me.Btn_menu_Mode_Spot.Name = "Btn_menu_Mode_Spot"
        Me.Btn_menu_Mode_Spot.Size = New System.Drawing.Size(134, 102)
        Me.Btn_menu_Mode_Spot.TabIndex = 4
        Me.Btn_menu_Mode_Spot.Text = "Mode Spot"
        Me.Btn_menu_Mode_Spot.UseVisualStyleBackColor = True
        '
        'Btn_menu_Advanced
        '
        Me.Btn_menu_Advanced.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Advanced.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Advanced.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Advanced.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Advanced.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Advanced.Location = New System.Drawing.Point(3, 543)
        Me.Btn_menu_Advanced.Name = "Btn_menu_Advanced"
        Me.Btn_menu_Advanced.Size = New System.Drawing.Size(134, 53)
        Me.Btn_menu_Advanced.TabIndex = 5
        Me.Btn_menu_Advanced.Text = "Advanced" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Options"
        Me.Btn_menu_Advanced.UseVisualStyleBackColor = True
        Me.Btn_menu_Advanced.Visible = False
        '
        'Btn_menu_Materials
        '
        Me.Btn_menu_Materials.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Materials.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Materials.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Materials.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Materials.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Materials.Location = New System.Drawing.Point(3, 602)
        Me.Btn_menu_Materials.Name = "Btn_menu_Materials"
        Me.Btn_menu_Materials.Size = New System.Drawing.Size(134, 37)
        Me.Btn_menu_Materials.TabIndex = 6
        Me.Btn_menu_Materials.Text = "2 - Materials"
        Me.Btn_menu_Materials.UseVisualStyleBackColor = True
        Me.Btn_menu_Materials.Visible = False
        '
        'Panel81
        '
        Me.Panel81.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel81.Location = New System.Drawing.Point(140, 0)
        Me.Panel81.Name = "Panel81"
        Me.Panel81.Size = New System.Drawing.Size(1099, 10)
        Me.Panel81.TabIndex = 548
        '
        'Tab_Control_INDEXATION
        '
        Me.Tab_Control_INDEXATION.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_INDEXATION.Controls.Add(Me.TAB_My_Data)
        Me.Tab_Control_INDEXATION.Controls.Add(Me.TAB_Filtering)
        Me.Tab_Control_INDEXATION.Controls.Add(Me.TAB_Calibration)
        Me.Tab_Control_INDEXATION.Controls.Add(Me.TAB_Indexation)
        Me.Tab_Control_INDEXATION.Controls.Add(Me.TAB_Mode_Spot)
        Me.Tab_Control_INDEXATION.ItemSize = New System.Drawing.Size(15, 18)
        Me.Tab_Control_INDEXATION.Location = New System.Drawing.Point(136, 1)
        Me.Tab_Control_INDEXATION.Margin = New System.Windows.Forms.Padding(0)
        Me.Tab_Control_INDEXATION.Name = "Tab_Control_INDEXATION"
        Me.Tab_Control_INDEXATION.SelectedIndex = 0
        Me.Tab_Control_INDEXATION.Size = New System.Drawing.Size(1103, 811)
        Me.Tab_Control_INDEXATION.TabIndex = 545
        '
        'TAB_My_Data
        '
        Me.TAB_My_Data.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_My_Data.Controls.Add(Me.Panel1)
        Me.TAB_My_Data.Controls.Add(Me.Panel21)
        Me.TAB_My_Data.Controls.Add(Me.Panel_DATA_INFO)
        Me.TAB_My_Data.Location = New System.Drawing.Point(4, 22)
        Me.TAB_My_Data.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_My_Data.Name = "TAB_My_Data"
        Me.TAB_My_Data.Size = New System.Drawing.Size(1095, 785)
        Me.TAB_My_Data.TabIndex = 0
        Me.TAB_My_Data.Text = "My Data"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btn_remove_phase)
        Me.Panel1.Controls.Add(Me.btn_add_phase)
        Me.Panel1.Controls.Add(Me.DGW_Indexation_Phases)
        Me.Panel1.Controls.Add(Me.lbl_CHECK_PHASES)
        Me.Panel1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(3, 198)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(587, 584)
        Me.Panel1.TabIndex = 516
        '
        'btn_remove_phase
        '
        Me.btn_remove_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_remove_phase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_remove_phase.FlatAppearance.BorderSize = 0
        Me.btn_remove_phase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_remove_phase.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_remove_phase.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_remove_phase.Location = New System.Drawing.Point(257, 42)
        Me.btn_remove_phase.Name = "btn_remove_phase"
        Me.btn_remove_phase.Size = New System.Drawing.Size(158, 32)
        Me.btn_remove_phase.TabIndex = 513
        Me.btn_remove_phase.Text = "REMOVE last phasis"
        Me.btn_remove_phase.UseVisualStyleBackColor = False
        '
        'btn_add_phase
        '
        Me.btn_add_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_add_phase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_add_phase.FlatAppearance.BorderSize = 0
        Me.btn_add_phase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add_phase.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_add_phase.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_add_phase.Location = New System.Drawing.Point(4, 42)
        Me.btn_add_phase.Name = "btn_add_phase"
        Me.btn_add_phase.Size = New System.Drawing.Size(247, 32)
        Me.btn_add_phase.TabIndex = 512
        Me.btn_add_phase.Text = "ADD Phasis"
        Me.btn_add_phase.UseVisualStyleBackColor = False
        '
        'DGW_Indexation_Phases
        '
        Me.DGW_Indexation_Phases.AllowUserToAddRows = False
        Me.DGW_Indexation_Phases.AllowUserToDeleteRows = False
        Me.DGW_Indexation_Phases.AllowUserToResizeColumns = False
        Me.DGW_Indexation_Phases.AllowUserToResizeRows = False
        Me.DGW_Indexation_Phases.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DGW_Indexation_Phases.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGW_Indexation_Phases.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DGW_Indexation_Phases.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGW_Indexation_Phases.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DGW_Indexation_Phases.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGW_Indexation_Phases.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGW_Indexation_Phases.ColumnHeadersHeight = 28
        Me.DGW_Indexation_Phases.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGW_Indexation_Phases.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGW_Indexation_Phases.EnableHeadersVisualStyles = False
        Me.DGW_Indexation_Phases.GridColor = System.Drawing.SystemColors.ControlText
        Me.DGW_Indexation_Phases.Location = New System.Drawing.Point(2, 80)
        Me.DGW_Indexation_Phases.MultiSelect = False
        Me.DGW_Indexation_Phases.Name = "DGW_Indexation_Phases"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGW_Indexation_Phases.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGW_Indexation_Phases.RowHeadersWidth = 50
        Me.DGW_Indexation_Phases.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGW_Indexation_Phases.Size = New System.Drawing.Size(577, 694)
        Me.DGW_Indexation_Phases.TabIndex = 141
        '
        'lbl_CHECK_PHASES
        '
        Me.lbl_CHECK_PHASES.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.lbl_CHECK_PHASES.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_CHECK_PHASES.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_CHECK_PHASES.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CHECK_PHASES.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_CHECK_PHASES.Location = New System.Drawing.Point(0, 0)
        Me.lbl_CHECK_PHASES.Name = "lbl_CHECK_PHASES"
        Me.lbl_CHECK_PHASES.Size = New System.Drawing.Size(585, 39)
        Me.lbl_CHECK_PHASES.TabIndex = 42
        Me.lbl_CHECK_PHASES.Text = "Step 1 - Choose The Phases"
        Me.lbl_CHECK_PHASES.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel21
        '
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.lbl_CHECK_FSD)
        Me.Panel21.Controls.Add(Me.TreeView_reflectors)
        Me.Panel21.Location = New System.Drawing.Point(595, 5)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(479, 776)
        Me.Panel21.TabIndex = 519
        '
        'lbl_CHECK_FSD
        '
        Me.lbl_CHECK_FSD.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.lbl_CHECK_FSD.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_CHECK_FSD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_CHECK_FSD.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CHECK_FSD.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_CHECK_FSD.Location = New System.Drawing.Point(0, 0)
        Me.lbl_CHECK_FSD.Name = "lbl_CHECK_FSD"
        Me.lbl_CHECK_FSD.Size = New System.Drawing.Size(477, 39)
        Me.lbl_CHECK_FSD.TabIndex = 42
        Me.lbl_CHECK_FSD.Text = "Reflectors List"
        Me.lbl_CHECK_FSD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_DATA_INFO
        '
        Me.Panel_DATA_INFO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_CHECK_DATA_INFO)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Pattern_Depth)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label67)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label66)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label14)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Configuration)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Map_size_X)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label55)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_EBSD_System)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Map_size_Y)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label65)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label57)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Pattern_Resolution)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Magnification)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label64)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label58)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Insertion_distance)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Tension)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label63)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label59)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Woring_Distance)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Tilt)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label62)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label60)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Euler_detector)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Euler_Sample)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label61)
        Me.Panel_DATA_INFO.Location = New System.Drawing.Point(3, 6)
        Me.Panel_DATA_INFO.Name = "Panel_DATA_INFO"
        Me.Panel_DATA_INFO.Size = New System.Drawing.Size(587, 186)
        Me.Panel_DATA_INFO.TabIndex = 515
        '
        'lbl_CHECK_DATA_INFO
        '
        Me.lbl_CHECK_DATA_INFO.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.lbl_CHECK_DATA_INFO.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_CHECK_DATA_INFO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_CHECK_DATA_INFO.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CHECK_DATA_INFO.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_CHECK_DATA_INFO.Location = New System.Drawing.Point(0, 0)
        Me.lbl_CHECK_DATA_INFO.Name = "lbl_CHECK_DATA_INFO"
        Me.lbl_CHECK_DATA_INFO.Size = New System.Drawing.Size(585, 39)
        Me.lbl_CHECK_DATA_INFO.TabIndex = 42
        Me.lbl_CHECK_DATA_INFO.Text = "Step 0 - Check Your Data Information"
        Me.lbl_CHECK_DATA_INFO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Pattern_Depth
        '
        Me.lbl_Pattern_Depth.AutoSize = True
        Me.lbl_Pattern_Depth.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Pattern_Depth.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Pattern_Depth.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Pattern_Depth.Location = New System.Drawing.Point(390, 161)
        Me.lbl_Pattern_Depth.Name = "lbl_Pattern_Depth"
        Me.lbl_Pattern_Depth.Size = New System.Drawing.Size(46, 17)
        Me.lbl_Pattern_Depth.TabIndex = 513
        Me.lbl_Pattern_Depth.Text = "16 Bits"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label67.Location = New System.Drawing.Point(465, 93)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(90, 17)
        Me.Label67.TabIndex = 513
        Me.Label67.Text = "Configuration:"
        Me.Label67.Visible = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label66.Location = New System.Drawing.Point(298, 161)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(91, 17)
        Me.Label66.TabIndex = 513
        Me.Label66.Text = "Pattern Depth:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(54, 47)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 17)
        Me.Label14.TabIndex = 513
        Me.Label14.Text = "Map size X:"
        '
        'lbl_Configuration
        '
        Me.lbl_Configuration.AutoSize = True
        Me.lbl_Configuration.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Configuration.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Configuration.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Configuration.Location = New System.Drawing.Point(556, 93)
        Me.lbl_Configuration.Name = "lbl_Configuration"
        Me.lbl_Configuration.Size = New System.Drawing.Size(38, 17)
        Me.lbl_Configuration.TabIndex = 513
        Me.lbl_Configuration.Text = "EBSD"
        Me.lbl_Configuration.Visible = False
        '
        'lbl_Map_size_X
        '
        Me.lbl_Map_size_X.AutoSize = True
        Me.lbl_Map_size_X.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Map_size_X.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Map_size_X.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Map_size_X.Location = New System.Drawing.Point(131, 47)
        Me.lbl_Map_size_X.Name = "lbl_Map_size_X"
        Me.lbl_Map_size_X.Size = New System.Drawing.Size(227, 17)
        Me.lbl_Map_size_X.TabIndex = 513
        Me.lbl_Map_size_X.Text = "1200 pixels every 0.245 µm = 500 µm"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label55.Location = New System.Drawing.Point(55, 70)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(75, 17)
        Me.Label55.TabIndex = 513
        Me.Label55.Text = "Map size Y:"
        '
        'lbl_EBSD_System
        '
        Me.lbl_EBSD_System.AutoSize = True
        Me.lbl_EBSD_System.BackColor = System.Drawing.Color.Transparent
        Me.lbl_EBSD_System.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_EBSD_System.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_EBSD_System.Location = New System.Drawing.Point(390, 139)
        Me.lbl_EBSD_System.Name = "lbl_EBSD_System"
        Me.lbl_EBSD_System.Size = New System.Drawing.Size(49, 17)
        Me.lbl_EBSD_System.TabIndex = 513
        Me.lbl_EBSD_System.Text = "Oxford"
        '
        'lbl_Map_size_Y
        '
        Me.lbl_Map_size_Y.AutoSize = True
        Me.lbl_Map_size_Y.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Map_size_Y.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Map_size_Y.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Map_size_Y.Location = New System.Drawing.Point(131, 70)
        Me.lbl_Map_size_Y.Name = "lbl_Map_size_Y"
        Me.lbl_Map_size_Y.Size = New System.Drawing.Size(227, 17)
        Me.lbl_Map_size_Y.TabIndex = 513
        Me.lbl_Map_size_Y.Text = "1200 pixels every 0.245 µm = 500 µm"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label65.Location = New System.Drawing.Point(303, 139)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(86, 17)
        Me.Label65.TabIndex = 513
        Me.Label65.Text = "EBSD System:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label57.Location = New System.Drawing.Point(40, 93)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(90, 17)
        Me.Label57.TabIndex = 513
        Me.Label57.Text = "Magnification:"
        '
        'lbl_Pattern_Resolution
        '
        Me.lbl_Pattern_Resolution.AutoSize = True
        Me.lbl_Pattern_Resolution.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Pattern_Resolution.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Pattern_Resolution.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Pattern_Resolution.Location = New System.Drawing.Point(131, 161)
        Me.lbl_Pattern_Resolution.Name = "lbl_Pattern_Resolution"
        Me.lbl_Pattern_Resolution.Size = New System.Drawing.Size(115, 17)
        Me.lbl_Pattern_Resolution.TabIndex = 513
        Me.lbl_Pattern_Resolution.Text = "1244 x 1024 pixels"
        '
        'lbl_Magnification
        '
        Me.lbl_Magnification.AutoSize = True
        Me.lbl_Magnification.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Magnification.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Magnification.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Magnification.Location = New System.Drawing.Point(131, 93)
        Me.lbl_Magnification.Name = "lbl_Magnification"
        Me.lbl_Magnification.Size = New System.Drawing.Size(47, 17)
        Me.lbl_Magnification.TabIndex = 513
        Me.lbl_Magnification.Text = "500k X"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label64.Location = New System.Drawing.Point(13, 161)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(117, 17)
        Me.Label64.TabIndex = 513
        Me.Label64.Text = "Pattern Resolution:"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label58.Location = New System.Drawing.Point(334, 94)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(55, 17)
        Me.Label58.TabIndex = 513
        Me.Label58.Text = "Tension:"
        '
        'lbl_Insertion_distance
        '
        Me.lbl_Insertion_distance.AutoSize = True
        Me.lbl_Insertion_distance.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Insertion_distance.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Insertion_distance.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Insertion_distance.Location = New System.Drawing.Point(132, 137)
        Me.lbl_Insertion_distance.Name = "lbl_Insertion_distance"
        Me.lbl_Insertion_distance.Size = New System.Drawing.Size(55, 17)
        Me.lbl_Insertion_distance.TabIndex = 513
        Me.lbl_Insertion_distance.Text = "100 mm"
        '
        'lbl_Tension
        '
        Me.lbl_Tension.AutoSize = True
        Me.lbl_Tension.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tension.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tension.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Tension.Location = New System.Drawing.Point(390, 94)
        Me.lbl_Tension.Name = "lbl_Tension"
        Me.lbl_Tension.Size = New System.Drawing.Size(40, 17)
        Me.lbl_Tension.TabIndex = 513
        Me.lbl_Tension.Text = "20 kV"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label63.Location = New System.Drawing.Point(17, 137)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(114, 17)
        Me.Label63.TabIndex = 513
        Me.Label63.Text = "Insertion Distance:"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label59.Location = New System.Drawing.Point(361, 117)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(28, 17)
        Me.Label59.TabIndex = 513
        Me.Label59.Text = "Tilt:"
        '
        'lbl_Woring_Distance
        '
        Me.lbl_Woring_Distance.AutoSize = True
        Me.lbl_Woring_Distance.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Woring_Distance.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Woring_Distance.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Woring_Distance.Location = New System.Drawing.Point(132, 114)
        Me.lbl_Woring_Distance.Name = "lbl_Woring_Distance"
        Me.lbl_Woring_Distance.Size = New System.Drawing.Size(48, 17)
        Me.lbl_Woring_Distance.TabIndex = 513
        Me.lbl_Woring_Distance.Text = "16 mm"
        '
        'lbl_Tilt
        '
        Me.lbl_Tilt.AutoSize = True
        Me.lbl_Tilt.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tilt.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tilt.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Tilt.Location = New System.Drawing.Point(390, 117)
        Me.lbl_Tilt.Name = "lbl_Tilt"
        Me.lbl_Tilt.Size = New System.Drawing.Size(85, 17)
        Me.lbl_Tilt.TabIndex = 513
        Me.lbl_Tilt.Text = "70° around X"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label62.Location = New System.Drawing.Point(19, 114)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(112, 17)
        Me.Label62.TabIndex = 513
        Me.Label62.Text = "Working Distance:"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label60.Location = New System.Drawing.Point(482, 115)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(71, 17)
        Me.Label60.TabIndex = 513
        Me.Label60.Text = "Data Euler:"
        Me.Label60.Visible = False
        '
        'lbl_Euler_detector
        '
        Me.lbl_Euler_detector.AutoSize = True
        Me.lbl_Euler_detector.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Euler_detector.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Euler_detector.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Euler_detector.Location = New System.Drawing.Point(554, 138)
        Me.lbl_Euler_detector.Name = "lbl_Euler_detector"
        Me.lbl_Euler_detector.Size = New System.Drawing.Size(151, 17)
        Me.lbl_Euler_detector.TabIndex = 513
        Me.lbl_Euler_detector.Text = "360.00°, 360.00°, 360.00°"
        Me.lbl_Euler_detector.Visible = False
        '
        'lbl_Euler_Sample
        '
        Me.lbl_Euler_Sample.AutoSize = True
        Me.lbl_Euler_Sample.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Euler_Sample.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Euler_Sample.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Euler_Sample.Location = New System.Drawing.Point(554, 115)
        Me.lbl_Euler_Sample.Name = "lbl_Euler_Sample"
        Me.lbl_Euler_Sample.Size = New System.Drawing.Size(151, 17)
        Me.lbl_Euler_Sample.TabIndex = 513
        Me.lbl_Euler_Sample.Text = "360.00°, 360.00°, 360.00°"
        Me.lbl_Euler_Sample.Visible = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label61.Location = New System.Drawing.Point(459, 138)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(94, 17)
        Me.Label61.TabIndex = 513
        Me.Label61.Text = "Detector Euler:"
        Me.Label61.Visible = False
        '
        'TAB_Filtering
        '
        Me.TAB_Filtering.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Filtering.Controls.Add(Me.Panel_BDF)
        Me.TAB_Filtering.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Filtering.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Filtering.Name = "TAB_Filtering"
        Me.TAB_Filtering.Size = New System.Drawing.Size(1095, 785)
        Me.TAB_Filtering.TabIndex = 1
        Me.TAB_Filtering.Text = "Filtering"
        '
        'Panel_BDF
        '
        Me.Panel_BDF.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_BDF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_BDF.Controls.Add(Me.btn_validate_pattern_correction)
        Me.Panel_BDF.Controls.Add(Me.PB_CHECK_PATTERN_CORRECTIONS)
        Me.Panel_BDF.Controls.Add(Me.SplitContainer1)
        Me.Panel_BDF.Controls.Add(Me.GroupBox_Filtering)
        Me.Panel_BDF.Controls.Add(Me.GroupBox_Pattern)
        Me.Panel_BDF.Controls.Add(Me.lbl_CHECK_PATTERN_CORRECTIONS)
        Me.Panel_BDF.Location = New System.Drawing.Point(0, 3)
        Me.Panel_BDF.Name = "Panel_BDF"
        Me.Panel_BDF.Size = New System.Drawing.Size(1086, 646)
        Me.Panel_BDF.TabIndex = 515
        '
        'btn_validate_pattern_correction
        '
        Me.btn_validate_pattern_correction.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_validate_pattern_correction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_validate_pattern_correction.FlatAppearance.BorderSize = 0
        Me.btn_validate_pattern_correction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_validate_pattern_correction.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_validate_pattern_correction.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_validate_pattern_correction.Location = New System.Drawing.Point(6, 306)
        Me.btn_validate_pattern_correction.Name = "btn_validate_pattern_correction"
        Me.btn_validate_pattern_correction.Size = New System.Drawing.Size(185, 32)
        Me.btn_validate_pattern_correction.TabIndex = 530
        Me.btn_validate_pattern_correction.Text = "Validate"
        Me.btn_validate_pattern_correction.UseVisualStyleBackColor = False
        '
        'PB_CHECK_PATTERN_CORRECTIONS
        '
        Me.PB_CHECK_PATTERN_CORRECTIONS.BackColor = System.Drawing.Color.Transparent
        Me.PB_CHECK_PATTERN_CORRECTIONS.BackgroundImage = Global.TORVATRO.My.Resources.Resources.VERT
        Me.PB_CHECK_PATTERN_CORRECTIONS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_CHECK_PATTERN_CORRECTIONS.Location = New System.Drawing.Point(642, 9)
        Me.PB_CHECK_PATTERN_CORRECTIONS.Name = "PB_CHECK_PATTERN_CORRECTIONS"
        Me.PB_CHECK_PATTERN_CORRECTIONS.Size = New System.Drawing.Size(20, 20)
        Me.PB_CHECK_PATTERN_CORRECTIONS.TabIndex = 529
        Me.PB_CHECK_PATTERN_CORRECTIONS.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(196, 42)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(885, 599)
        Me.SplitContainer1.SplitterDistance = 381
        Me.SplitContainer1.TabIndex = 528
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.SplitContainer3.Panel1.Controls.Add(Me.PB_Map3)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lbl_FSD_correction_patterns)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.SplitContainer3.Panel2.Controls.Add(Me.PB_BdF)
        Me.SplitContainer3.Panel2.Controls.Add(Me.lbl_generated_backgroung)
        Me.SplitContainer3.Size = New System.Drawing.Size(381, 599)
        Me.SplitContainer3.SplitterDistance = 294
        Me.SplitContainer3.TabIndex = 530
        '
        'PB_Map3
        '
        Me.PB_Map3.BackColor = System.Drawing.Color.Red
        Me.PB_Map3.Location = New System.Drawing.Point(4, 31)
        Me.PB_Map3.Name = "PB_Map3"
        Me.PB_Map3.Size = New System.Drawing.Size(369, 256)
        Me.PB_Map3.TabIndex = 631
        Me.PB_Map3.TabStop = False
        '
        'lbl_FSD_correction_patterns
        '
        Me.lbl_FSD_correction_patterns.AutoSize = True
        Me.lbl_FSD_correction_patterns.BackColor = System.Drawing.Color.Transparent
        Me.lbl_FSD_correction_patterns.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_FSD_correction_patterns.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_FSD_correction_patterns.Location = New System.Drawing.Point(6, 6)
        Me.lbl_FSD_correction_patterns.Name = "lbl_FSD_correction_patterns"
        Me.lbl_FSD_correction_patterns.Size = New System.Drawing.Size(78, 17)
        Me.lbl_FSD_correction_patterns.TabIndex = 524
        Me.lbl_FSD_correction_patterns.Text = "Virtual FSD"
        '
        'PB_BdF
        '
        Me.PB_BdF.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_BdF.BackColor = System.Drawing.Color.Transparent
        Me.PB_BdF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_BdF.Location = New System.Drawing.Point(6, 29)
        Me.PB_BdF.Name = "PB_BdF"
        Me.PB_BdF.Size = New System.Drawing.Size(366, 261)
        Me.PB_BdF.TabIndex = 328
        Me.PB_BdF.TabStop = False
        '
        'lbl_generated_backgroung
        '
        Me.lbl_generated_backgroung.AutoSize = True
        Me.lbl_generated_backgroung.BackColor = System.Drawing.Color.Transparent
        Me.lbl_generated_backgroung.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_generated_backgroung.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_generated_backgroung.Location = New System.Drawing.Point(6, 6)
        Me.lbl_generated_backgroung.Name = "lbl_generated_backgroung"
        Me.lbl_generated_backgroung.Size = New System.Drawing.Size(81, 17)
        Me.lbl_generated_backgroung.TabIndex = 521
        Me.lbl_generated_backgroung.Text = "Background"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.SplitContainer2.Panel1.Controls.Add(Me.PB_first_pattern)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lbl_first_pattern_Uncorrected)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.SplitContainer2.Panel2.Controls.Add(Me.PB_first_pattern_corrige)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_first_pattern_corrected)
        Me.SplitContainer2.Size = New System.Drawing.Size(500, 599)
        Me.SplitContainer2.SplitterDistance = 294
        Me.SplitContainer2.TabIndex = 529
        '
        'PB_first_pattern
        '
        Me.PB_first_pattern.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_first_pattern.BackColor = System.Drawing.Color.Transparent
        Me.PB_first_pattern.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_first_pattern.Location = New System.Drawing.Point(3, 30)
        Me.PB_first_pattern.Name = "PB_first_pattern"
        Me.PB_first_pattern.Size = New System.Drawing.Size(485, 251)
        Me.PB_first_pattern.TabIndex = 523
        Me.PB_first_pattern.TabStop = False
        '
        'lbl_first_pattern_Uncorrected
        '
        Me.lbl_first_pattern_Uncorrected.AutoSize = True
        Me.lbl_first_pattern_Uncorrected.BackColor = System.Drawing.Color.Transparent
        Me.lbl_first_pattern_Uncorrected.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_first_pattern_Uncorrected.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_first_pattern_Uncorrected.Location = New System.Drawing.Point(3, 5)
        Me.lbl_first_pattern_Uncorrected.Name = "lbl_first_pattern_Uncorrected"
        Me.lbl_first_pattern_Uncorrected.Size = New System.Drawing.Size(113, 17)
        Me.lbl_first_pattern_Uncorrected.TabIndex = 521
        Me.lbl_first_pattern_Uncorrected.Text = "First Raw Pattern"
        '
        'PB_first_pattern_corrige
        '
        Me.PB_first_pattern_corrige.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_first_pattern_corrige.BackColor = System.Drawing.Color.Transparent
        Me.PB_first_pattern_corrige.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_first_pattern_corrige.Location = New System.Drawing.Point(4, 29)
        Me.PB_first_pattern_corrige.Name = "PB_first_pattern_corrige"
        Me.PB_first_pattern_corrige.Size = New System.Drawing.Size(482, 261)
        Me.PB_first_pattern_corrige.TabIndex = 520
        Me.PB_first_pattern_corrige.TabStop = False
        '
        'lbl_first_pattern_corrected
        '
        Me.lbl_first_pattern_corrected.AutoSize = True
        Me.lbl_first_pattern_corrected.BackColor = System.Drawing.Color.Transparent
        Me.lbl_first_pattern_corrected.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_first_pattern_corrected.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_first_pattern_corrected.Location = New System.Drawing.Point(4, 6)
        Me.lbl_first_pattern_corrected.Name = "lbl_first_pattern_corrected"
        Me.lbl_first_pattern_corrected.Size = New System.Drawing.Size(147, 17)
        Me.lbl_first_pattern_corrected.TabIndex = 521
        Me.lbl_first_pattern_corrected.Text = "First Pattern Corrected"
        '
        'GroupBox_Filtering
        '
        Me.GroupBox_Filtering.Controls.Add(Me.NUD_Filter_Opt1)
        Me.GroupBox_Filtering.Controls.Add(Me.CbB_FilterType)
        Me.GroupBox_Filtering.Controls.Add(Me.lbl_CbB_FilterType)
        Me.GroupBox_Filtering.Controls.Add(Me.lbl_Filter_Opt1)
        Me.GroupBox_Filtering.Controls.Add(Me.btn_generate_bkg)
        Me.GroupBox_Filtering.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Filtering.ForeColor = System.Drawing.Color.GhostWhite
        Me.GroupBox_Filtering.Location = New System.Drawing.Point(6, 160)
        Me.GroupBox_Filtering.Name = "GroupBox_Filtering"
        Me.GroupBox_Filtering.Size = New System.Drawing.Size(185, 140)
        Me.GroupBox_Filtering.TabIndex = 527
        Me.GroupBox_Filtering.TabStop = False
        Me.GroupBox_Filtering.Text = "Background removal"
        '
        'NUD_Filter_Opt1
        '
        Me.NUD_Filter_Opt1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Filter_Opt1.DecimalPlaces = 1
        Me.NUD_Filter_Opt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Filter_Opt1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Filter_Opt1.Location = New System.Drawing.Point(72, 107)
        Me.NUD_Filter_Opt1.Name = "NUD_Filter_Opt1"
        Me.NUD_Filter_Opt1.Size = New System.Drawing.Size(107, 20)
        Me.NUD_Filter_Opt1.TabIndex = 441
        Me.NUD_Filter_Opt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Filter_Opt1.Value = New Decimal(New Integer() {25, 0, 0, 65536})
        '
        'CbB_FilterType
        '
        Me.CbB_FilterType.BackColor = System.Drawing.Color.DodgerBlue
        Me.CbB_FilterType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CbB_FilterType.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbB_FilterType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CbB_FilterType.FormattingEnabled = True
        Me.CbB_FilterType.Items.AddRange(New Object() {"Binning-based", "Gaussian blurr", "Background Image", "FFT Bandpass"})
        Me.CbB_FilterType.Location = New System.Drawing.Point(6, 78)
        Me.CbB_FilterType.Name = "CbB_FilterType"
        Me.CbB_FilterType.Size = New System.Drawing.Size(173, 21)
        Me.CbB_FilterType.TabIndex = 434
        '
        'lbl_CbB_FilterType
        '
        Me.lbl_CbB_FilterType.AutoSize = True
        Me.lbl_CbB_FilterType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbl_CbB_FilterType.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_CbB_FilterType.Location = New System.Drawing.Point(5, 60)
        Me.lbl_CbB_FilterType.Name = "lbl_CbB_FilterType"
        Me.lbl_CbB_FilterType.Size = New System.Drawing.Size(52, 15)
        Me.lbl_CbB_FilterType.TabIndex = 436
        Me.lbl_CbB_FilterType.Text = "Method:"
        '
        'lbl_Filter_Opt1
        '
        Me.lbl_Filter_Opt1.AutoSize = True
        Me.lbl_Filter_Opt1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbl_Filter_Opt1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Filter_Opt1.Location = New System.Drawing.Point(6, 109)
        Me.lbl_Filter_Opt1.Name = "lbl_Filter_Opt1"
        Me.lbl_Filter_Opt1.Size = New System.Drawing.Size(60, 15)
        Me.lbl_Filter_Opt1.TabIndex = 438
        Me.lbl_Filter_Opt1.Text = "filter_opt1"
        '
        'btn_generate_bkg
        '
        Me.btn_generate_bkg.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_generate_bkg.FlatAppearance.BorderSize = 0
        Me.btn_generate_bkg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_generate_bkg.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_generate_bkg.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_generate_bkg.Location = New System.Drawing.Point(6, 21)
        Me.btn_generate_bkg.Name = "btn_generate_bkg"
        Me.btn_generate_bkg.Size = New System.Drawing.Size(173, 32)
        Me.btn_generate_bkg.TabIndex = 519
        Me.btn_generate_bkg.Text = "Generate Background"
        Me.btn_generate_bkg.UseVisualStyleBackColor = False
        '
        'GroupBox_Pattern
        '
        Me.GroupBox_Pattern.Controls.Add(Me.Label18)
        Me.GroupBox_Pattern.Controls.Add(Me.ComboBox1)
        Me.GroupBox_Pattern.Controls.Add(Me.lbl_NUD_Normalise)
        Me.GroupBox_Pattern.Controls.Add(Me.NUD_Normalise_Threshold)
        Me.GroupBox_Pattern.Controls.Add(Me.CB_Normalise)
        Me.GroupBox_Pattern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_Pattern.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Pattern.ForeColor = System.Drawing.Color.GhostWhite
        Me.GroupBox_Pattern.Location = New System.Drawing.Point(6, 43)
        Me.GroupBox_Pattern.Name = "GroupBox_Pattern"
        Me.GroupBox_Pattern.Size = New System.Drawing.Size(185, 109)
        Me.GroupBox_Pattern.TabIndex = 526
        Me.GroupBox_Pattern.TabStop = False
        Me.GroupBox_Pattern.Text = "Pattern display"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(6, 23)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 15)
        Me.Label18.TabIndex = 449
        Me.Label18.Text = "Color:"
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Gray Scale", "Blue", "Red", "Green", "Colored", "Negative"})
        Me.ComboBox1.Location = New System.Drawing.Point(51, 21)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(124, 21)
        Me.ComboBox1.TabIndex = 448
        '
        'lbl_NUD_Normalise
        '
        Me.lbl_NUD_Normalise.AutoSize = True
        Me.lbl_NUD_Normalise.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbl_NUD_Normalise.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_NUD_Normalise.Location = New System.Drawing.Point(8, 54)
        Me.lbl_NUD_Normalise.Name = "lbl_NUD_Normalise"
        Me.lbl_NUD_Normalise.Size = New System.Drawing.Size(66, 15)
        Me.lbl_NUD_Normalise.TabIndex = 447
        Me.lbl_NUD_Normalise.Text = "Truncation:"
        Me.lbl_NUD_Normalise.UseWaitCursor = True
        '
        'NUD_Normalise_Threshold
        '
        Me.NUD_Normalise_Threshold.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Normalise_Threshold.DecimalPlaces = 1
        Me.NUD_Normalise_Threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Normalise_Threshold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Normalise_Threshold.Location = New System.Drawing.Point(80, 52)
        Me.NUD_Normalise_Threshold.Name = "NUD_Normalise_Threshold"
        Me.NUD_Normalise_Threshold.Size = New System.Drawing.Size(95, 20)
        Me.NUD_Normalise_Threshold.TabIndex = 444
        Me.NUD_Normalise_Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Normalise_Threshold.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'CB_Normalise
        '
        Me.CB_Normalise.AutoSize = True
        Me.CB_Normalise.BackColor = System.Drawing.Color.Transparent
        Me.CB_Normalise.Checked = True
        Me.CB_Normalise.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Normalise.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_Normalise.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Normalise.Location = New System.Drawing.Point(9, 82)
        Me.CB_Normalise.Name = "CB_Normalise"
        Me.CB_Normalise.Size = New System.Drawing.Size(118, 19)
        Me.CB_Normalise.TabIndex = 441
        Me.CB_Normalise.Text = "Normalise intens."
        Me.CB_Normalise.UseVisualStyleBackColor = False
        '
        'lbl_CHECK_PATTERN_CORRECTIONS
        '
        Me.lbl_CHECK_PATTERN_CORRECTIONS.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.lbl_CHECK_PATTERN_CORRECTIONS.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_CHECK_PATTERN_CORRECTIONS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_CHECK_PATTERN_CORRECTIONS.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CHECK_PATTERN_CORRECTIONS.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_CHECK_PATTERN_CORRECTIONS.Location = New System.Drawing.Point(0, 0)
        Me.lbl_CHECK_PATTERN_CORRECTIONS.Name = "lbl_CHECK_PATTERN_CORRECTIONS"
        Me.lbl_CHECK_PATTERN_CORRECTIONS.Size = New System.Drawing.Size(1084, 39)
        Me.lbl_CHECK_PATTERN_CORRECTIONS.TabIndex = 43
        Me.lbl_CHECK_PATTERN_CORRECTIONS.Text = "Step 3 - Patterns Correction"
        Me.lbl_CHECK_PATTERN_CORRECTIONS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TAB_Calibration
        '
        Me.TAB_Calibration.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Calibration.Controls.Add(Me.Panel23)
        Me.TAB_Calibration.Controls.Add(Me.Panel22)
        Me.TAB_Calibration.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Calibration.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Calibration.Name = "TAB_Calibration"
        Me.TAB_Calibration.Size = New System.Drawing.Size(1095, 785)
        Me.TAB_Calibration.TabIndex = 2
        Me.TAB_Calibration.Text = "Calibration"
        '
        'Panel23
        '
        Me.Panel23.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.Label74)
        Me.Panel23.Controls.Add(Me.Label75)
        Me.Panel23.Controls.Add(Me.Label73)
        Me.Panel23.Controls.Add(Me.Label72)
        Me.Panel23.Controls.Add(Me.PB_pcx)
        Me.Panel23.Controls.Add(Me.PB_d_d)
        Me.Panel23.Controls.Add(Me.PB_pcy)
        Me.Panel23.Location = New System.Drawing.Point(783, 4)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(304, 778)
        Me.Panel23.TabIndex = 522
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label74.Location = New System.Drawing.Point(7, 234)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(168, 17)
        Me.Label74.TabIndex = 525
        Me.Label74.Text = "Pattern Centre Y variation"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label75.Location = New System.Drawing.Point(7, 424)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(244, 17)
        Me.Label75.TabIndex = 527
        Me.Label75.Text = "Detector to Sample Distance Variation"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label73.Location = New System.Drawing.Point(6, 44)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(169, 17)
        Me.Label73.TabIndex = 525
        Me.Label73.Text = "Pattern Centre X variation"
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label72.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label72.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label72.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label72.Location = New System.Drawing.Point(0, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(302, 39)
        Me.Label72.TabIndex = 42
        Me.Label72.Text = "Results"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PB_pcx
        '
        Me.PB_pcx.Location = New System.Drawing.Point(6, 65)
        Me.PB_pcx.Name = "PB_pcx"
        Me.PB_pcx.Size = New System.Drawing.Size(279, 165)
        Me.PB_pcx.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_pcx.TabIndex = 514
        Me.PB_pcx.TabStop = False
        '
        'PB_d_d
        '
        Me.PB_d_d.Location = New System.Drawing.Point(6, 445)
        Me.PB_d_d.Name = "PB_d_d"
        Me.PB_d_d.Size = New System.Drawing.Size(279, 165)
        Me.PB_d_d.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_d_d.TabIndex = 516
        Me.PB_d_d.TabStop = False
        '
        'PB_pcy
        '
        Me.PB_pcy.Location = New System.Drawing.Point(6, 255)
        Me.PB_pcy.Name = "PB_pcy"
        Me.PB_pcy.Size = New System.Drawing.Size(279, 165)
        Me.PB_pcy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_pcy.TabIndex = 515
        Me.PB_pcy.TabStop = False
        '
        'Panel22
        '
        Me.Panel22.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.Panel11)
        Me.Panel22.Controls.Add(Me.lbl_CHECK_CALIBRATION)
        Me.Panel22.Controls.Add(Me.Panel2)
        Me.Panel22.Controls.Add(Me.btn_dico_refine)
        Me.Panel22.Controls.Add(Me.NUD_phi_refine)
        Me.Panel22.Controls.Add(Me.Label31)
        Me.Panel22.Controls.Add(Me.nud_size_zones)
        Me.Panel22.Controls.Add(Me.nud_step_phi)
        Me.Panel22.Controls.Add(Me.Label30)
        Me.Panel22.Controls.Add(Me.btn_simul_pattern)
        Me.Panel22.Controls.Add(Me.Label26)
        Me.Panel22.Controls.Add(Me.lbl_time_dico_refine)
        Me.Panel22.Controls.Add(Me.lbl_time_dico)
        Me.Panel22.Location = New System.Drawing.Point(3, 3)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(787, 779)
        Me.Panel22.TabIndex = 521
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel11.Controls.Add(Me.Label19)
        Me.Panel11.Controls.Add(Me.NUD_PCY)
        Me.Panel11.Controls.Add(Me.Label24)
        Me.Panel11.Controls.Add(Me.NUD_PCX)
        Me.Panel11.Controls.Add(Me.Label23)
        Me.Panel11.Controls.Add(Me.Label5)
        Me.Panel11.Controls.Add(Me.NUD_dd)
        Me.Panel11.Location = New System.Drawing.Point(296, 45)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(459, 117)
        Me.Panel11.TabIndex = 616
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label19.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label19.Location = New System.Drawing.Point(0, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(459, 19)
        Me.Label19.TabIndex = 109
        Me.Label19.Text = "Geometry"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_CHECK_CALIBRATION
        '
        Me.lbl_CHECK_CALIBRATION.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.lbl_CHECK_CALIBRATION.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_CHECK_CALIBRATION.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_CHECK_CALIBRATION.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CHECK_CALIBRATION.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_CHECK_CALIBRATION.Location = New System.Drawing.Point(0, 0)
        Me.lbl_CHECK_CALIBRATION.Name = "lbl_CHECK_CALIBRATION"
        Me.lbl_CHECK_CALIBRATION.Size = New System.Drawing.Size(785, 39)
        Me.lbl_CHECK_CALIBRATION.TabIndex = 42
        Me.lbl_CHECK_CALIBRATION.Text = "Step 4 - Calibration"
        Me.lbl_CHECK_CALIBRATION.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(33, 177)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(137, 18)
        Me.Label26.TabIndex = 105
        Me.Label26.Text = "size zeones sur deux"
        '
        'TAB_Indexation
        '
        Me.TAB_Indexation.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Indexation.Controls.Add(Me.PB_Map2)
        Me.TAB_Indexation.Controls.Add(Me.Panel14)
        Me.TAB_Indexation.Controls.Add(Me.PB_phase_map)
        Me.TAB_Indexation.Controls.Add(Me.lbl_time_refine)
        Me.TAB_Indexation.Controls.Add(Me.PB_BC)
        Me.TAB_Indexation.Controls.Add(Me.Label_temps)
        Me.TAB_Indexation.Controls.Add(Me.lbl_time_fullmap)
        Me.TAB_Indexation.Controls.Add(Me.PB_MAD)
        Me.TAB_Indexation.Controls.Add(Me.Panel12)
        Me.TAB_Indexation.Controls.Add(Me.lbl_mapsize)
        Me.TAB_Indexation.Controls.Add(Me.lbl_indexation_rate)
        Me.TAB_Indexation.Controls.Add(Me.Label78)
        Me.TAB_Indexation.Controls.Add(Me.Label79)
        Me.TAB_Indexation.Controls.Add(Me.Label80)
        Me.TAB_Indexation.Controls.Add(Me.btn_index_la_map)
        Me.TAB_Indexation.Controls.Add(Me.btn_refine)
        Me.TAB_Indexation.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Indexation.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Indexation.Name = "TAB_Indexation"
        Me.TAB_Indexation.Size = New System.Drawing.Size(1095, 785)
        Me.TAB_Indexation.TabIndex = 3
        Me.TAB_Indexation.Text = "Indexation"
        '
        'PB_Map2
        '
        Me.PB_Map2.BackColor = System.Drawing.Color.Red
        Me.PB_Map2.Location = New System.Drawing.Point(8, 145)
        Me.PB_Map2.Name = "PB_Map2"
        Me.PB_Map2.Size = New System.Drawing.Size(636, 422)
        Me.PB_Map2.TabIndex = 639
        Me.PB_Map2.TabStop = False
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Label54)
        Me.Panel14.Controls.Add(Me.Label56)
        Me.Panel14.Controls.Add(Me.Label70)
        Me.Panel14.Controls.Add(Me.Label71)
        Me.Panel14.Controls.Add(Me.Label76)
        Me.Panel14.Controls.Add(Me.NUD_Y_max)
        Me.Panel14.Controls.Add(Me.NUD_X_min)
        Me.Panel14.Controls.Add(Me.NUD_X_max)
        Me.Panel14.Controls.Add(Me.NUD_Y_min)
        Me.Panel14.Location = New System.Drawing.Point(3, 5)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(642, 59)
        Me.Panel14.TabIndex = 499
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label54.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label54.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label54.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label54.Location = New System.Drawing.Point(0, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(640, 19)
        Me.Label54.TabIndex = 42
        Me.Label54.Text = "Map Area"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(378, 31)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(41, 15)
        Me.Label56.TabIndex = 482
        Me.Label56.Text = "Y max"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label70.Location = New System.Drawing.Point(131, 31)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(41, 15)
        Me.Label70.TabIndex = 482
        Me.Label70.Text = "X max"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label71.Location = New System.Drawing.Point(269, 31)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(38, 15)
        Me.Label71.TabIndex = 482
        Me.Label71.Text = "Y min"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label76.Location = New System.Drawing.Point(21, 31)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(38, 15)
        Me.Label76.TabIndex = 482
        Me.Label76.Text = "X min"
        '
        'NUD_Y_max
        '
        Me.NUD_Y_max.BackColor = System.Drawing.Color.Yellow
        Me.NUD_Y_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Y_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Y_max.Location = New System.Drawing.Point(425, 28)
        Me.NUD_Y_max.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Y_max.Name = "NUD_Y_max"
        Me.NUD_Y_max.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Y_max.TabIndex = 465
        Me.NUD_Y_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Y_max.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'NUD_X_min
        '
        Me.NUD_X_min.BackColor = System.Drawing.Color.OrangeRed
        Me.NUD_X_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_X_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_X_min.Location = New System.Drawing.Point(65, 28)
        Me.NUD_X_min.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_X_min.Name = "NUD_X_min"
        Me.NUD_X_min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_X_min.TabIndex = 462
        Me.NUD_X_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_X_min.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'NUD_X_max
        '
        Me.NUD_X_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_X_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_X_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_X_max.Location = New System.Drawing.Point(178, 28)
        Me.NUD_X_max.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_X_max.Name = "NUD_X_max"
        Me.NUD_X_max.Size = New System.Drawing.Size(60, 20)
        Me.NUD_X_max.TabIndex = 463
        Me.NUD_X_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_X_max.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'NUD_Y_min
        '
        Me.NUD_Y_min.BackColor = System.Drawing.Color.YellowGreen
        Me.NUD_Y_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Y_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Y_min.Location = New System.Drawing.Point(312, 28)
        Me.NUD_Y_min.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Y_min.Name = "NUD_Y_min"
        Me.NUD_Y_min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Y_min.TabIndex = 464
        Me.NUD_Y_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Y_min.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'PB_phase_map
        '
        Me.PB_phase_map.BackColor = System.Drawing.Color.Transparent
        Me.PB_phase_map.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_phase_map.Location = New System.Drawing.Point(659, 90)
        Me.PB_phase_map.Name = "PB_phase_map"
        Me.PB_phase_map.Size = New System.Drawing.Size(371, 145)
        Me.PB_phase_map.TabIndex = 471
        Me.PB_phase_map.TabStop = False
        '
        'PB_BC
        '
        Me.PB_BC.BackColor = System.Drawing.Color.Transparent
        Me.PB_BC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_BC.Location = New System.Drawing.Point(659, 256)
        Me.PB_BC.Name = "PB_BC"
        Me.PB_BC.Size = New System.Drawing.Size(371, 145)
        Me.PB_BC.TabIndex = 472
        Me.PB_BC.TabStop = False
        '
        'Label_temps
        '
        Me.Label_temps.AutoSize = True
        Me.Label_temps.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_temps.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_temps.Location = New System.Drawing.Point(658, 597)
        Me.Label_temps.Name = "Label_temps"
        Me.Label_temps.Size = New System.Drawing.Size(51, 19)
        Me.Label_temps.TabIndex = 493
        Me.Label_temps.Text = "Time : "
        '
        'PB_MAD
        '
        Me.PB_MAD.BackColor = System.Drawing.Color.Transparent
        Me.PB_MAD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_MAD.Location = New System.Drawing.Point(659, 422)
        Me.PB_MAD.Name = "PB_MAD"
        Me.PB_MAD.Size = New System.Drawing.Size(371, 145)
        Me.PB_MAD.TabIndex = 473
        Me.PB_MAD.TabStop = False
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label77)
        Me.Panel12.Controls.Add(Me.RB_IPF_Z)
        Me.Panel12.Controls.Add(Me.RB_IPF_Y)
        Me.Panel12.Controls.Add(Me.RB_IPF_X)
        Me.Panel12.Location = New System.Drawing.Point(3, 614)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(173, 24)
        Me.Panel12.TabIndex = 482
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label77.Location = New System.Drawing.Point(7, 3)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(39, 18)
        Me.Label77.TabIndex = 458
        Me.Label77.Text = "I.P.F."
        '
        'RB_IPF_Z
        '
        Me.RB_IPF_Z.AutoSize = True
        Me.RB_IPF_Z.Checked = True
        Me.RB_IPF_Z.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_IPF_Z.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_IPF_Z.Location = New System.Drawing.Point(129, 3)
        Me.RB_IPF_Z.Name = "RB_IPF_Z"
        Me.RB_IPF_Z.Size = New System.Drawing.Size(32, 19)
        Me.RB_IPF_Z.TabIndex = 457
        Me.RB_IPF_Z.TabStop = True
        Me.RB_IPF_Z.Text = "Z"
        Me.RB_IPF_Z.UseVisualStyleBackColor = True
        '
        'RB_IPF_Y
        '
        Me.RB_IPF_Y.AutoSize = True
        Me.RB_IPF_Y.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_IPF_Y.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_IPF_Y.Location = New System.Drawing.Point(91, 3)
        Me.RB_IPF_Y.Name = "RB_IPF_Y"
        Me.RB_IPF_Y.Size = New System.Drawing.Size(32, 19)
        Me.RB_IPF_Y.TabIndex = 457
        Me.RB_IPF_Y.Text = "Y"
        Me.RB_IPF_Y.UseVisualStyleBackColor = True
        '
        'RB_IPF_X
        '
        Me.RB_IPF_X.AutoSize = True
        Me.RB_IPF_X.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_IPF_X.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_IPF_X.Location = New System.Drawing.Point(52, 3)
        Me.RB_IPF_X.Name = "RB_IPF_X"
        Me.RB_IPF_X.Size = New System.Drawing.Size(33, 19)
        Me.RB_IPF_X.TabIndex = 457
        Me.RB_IPF_X.Text = "X"
        Me.RB_IPF_X.UseVisualStyleBackColor = True
        '
        'lbl_mapsize
        '
        Me.lbl_mapsize.BackColor = System.Drawing.Color.Transparent
        Me.lbl_mapsize.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_mapsize.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_mapsize.Location = New System.Drawing.Point(182, 617)
        Me.lbl_mapsize.Name = "lbl_mapsize"
        Me.lbl_mapsize.Size = New System.Drawing.Size(420, 19)
        Me.lbl_mapsize.TabIndex = 481
        Me.lbl_mapsize.Text = "Map Size : 500 x 500 px | 500 x 500 µm"
        '
        'lbl_indexation_rate
        '
        Me.lbl_indexation_rate.BackColor = System.Drawing.Color.Transparent
        Me.lbl_indexation_rate.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_indexation_rate.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_indexation_rate.Location = New System.Drawing.Point(655, 572)
        Me.lbl_indexation_rate.Name = "lbl_indexation_rate"
        Me.lbl_indexation_rate.Size = New System.Drawing.Size(375, 19)
        Me.lbl_indexation_rate.TabIndex = 480
        Me.lbl_indexation_rate.Text = "Indexation Rate :"
        Me.lbl_indexation_rate.Visible = False
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label78.Location = New System.Drawing.Point(659, 404)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(69, 15)
        Me.Label78.TabIndex = 479
        Me.Label78.Text = "Band Slope"
        Me.Label78.Visible = False
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label79.Location = New System.Drawing.Point(659, 239)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(85, 15)
        Me.Label79.TabIndex = 478
        Me.Label79.Text = "Band Contrast"
        Me.Label79.Visible = False
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label80.Location = New System.Drawing.Point(659, 72)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(44, 15)
        Me.Label80.TabIndex = 477
        Me.Label80.Text = "Phases"
        '
        'TAB_Mode_Spot
        '
        Me.TAB_Mode_Spot.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Mode_Spot.Controls.Add(Me.Label2)
        Me.TAB_Mode_Spot.Controls.Add(Me.NUD_phase_spot)
        Me.TAB_Mode_Spot.Controls.Add(Me.Panel24)
        Me.TAB_Mode_Spot.Controls.Add(Me.Panel18)
        Me.TAB_Mode_Spot.Controls.Add(Me.Chart1)
        Me.TAB_Mode_Spot.Controls.Add(Me.lbl_time_un_point)
        Me.TAB_Mode_Spot.Controls.Add(Me.lbl_phi0)
        Me.TAB_Mode_Spot.Controls.Add(Me.Panel3)
        Me.TAB_Mode_Spot.Controls.Add(Me.lbl_phi2)
        Me.TAB_Mode_Spot.Controls.Add(Me.lbl_phi1)
        Me.TAB_Mode_Spot.Controls.Add(Me.lbl_idmx)
        Me.TAB_Mode_Spot.Controls.Add(Me.Label35)
        Me.TAB_Mode_Spot.Controls.Add(Me.Label32)
        Me.TAB_Mode_Spot.Controls.Add(Me.Label39)
        Me.TAB_Mode_Spot.Controls.Add(Me.Label40)
        Me.TAB_Mode_Spot.Controls.Add(Me.btn_index_point)
        Me.TAB_Mode_Spot.Controls.Add(Me.CB_Band)
        Me.TAB_Mode_Spot.Controls.Add(Me.Label25)
        Me.TAB_Mode_Spot.Controls.Add(Me.CB_band_width)
        Me.TAB_Mode_Spot.Controls.Add(Me.NUD_band_transparency)
        Me.TAB_Mode_Spot.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Mode_Spot.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Mode_Spot.Name = "TAB_Mode_Spot"
        Me.TAB_Mode_Spot.Size = New System.Drawing.Size(1095, 785)
        Me.TAB_Mode_Spot.TabIndex = 4
        Me.TAB_Mode_Spot.Text = "Mode Spot"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(269, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 15)
        Me.Label2.TabIndex = 638
        Me.Label2.Text = "Phase:"
        '
        'NUD_phase_spot
        '
        Me.NUD_phase_spot.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phase_spot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_phase_spot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phase_spot.Location = New System.Drawing.Point(327, 98)
        Me.NUD_phase_spot.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_phase_spot.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_spot.Name = "NUD_phase_spot"
        Me.NUD_phase_spot.Size = New System.Drawing.Size(60, 20)
        Me.NUD_phase_spot.TabIndex = 637
        Me.NUD_phase_spot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phase_spot.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel24
        '
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.Label81)
        Me.Panel24.Controls.Add(Me.PB_Map)
        Me.Panel24.Location = New System.Drawing.Point(440, 3)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(597, 283)
        Me.Panel24.TabIndex = 527
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label81.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label81.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label81.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label81.Location = New System.Drawing.Point(0, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(595, 19)
        Me.Label81.TabIndex = 42
        Me.Label81.Text = "Virtual FSD"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel18
        '
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.Label87)
        Me.Panel18.Controls.Add(Me.PB_pattern_sim)
        Me.Panel18.Controls.Add(Me.CbB_Color)
        Me.Panel18.Controls.Add(Me.lbl_CbB_color)
        Me.Panel18.Location = New System.Drawing.Point(8, 150)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(425, 446)
        Me.Panel18.TabIndex = 495
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label87.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label87.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label87.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label87.Location = New System.Drawing.Point(0, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(423, 19)
        Me.Label87.TabIndex = 42
        Me.Label87.Text = "Patterns"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel76
        '
        Me.Panel76.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel76.Location = New System.Drawing.Point(140, 817)
        Me.Panel76.Name = "Panel76"
        Me.Panel76.Size = New System.Drawing.Size(305, 133)
        Me.Panel76.TabIndex = 546
        '
        'Panel78
        '
        Me.Panel78.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel78.Location = New System.Drawing.Point(445, 1)
        Me.Panel78.Name = "Panel78"
        Me.Panel78.Size = New System.Drawing.Size(6, 811)
        Me.Panel78.TabIndex = 547
        '
        'Dico_Indexation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1238, 890)
        Me.Controls.Add(Me.Panel_TabControl_EBSD)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Dico_Indexation"
        Me.Text = "Dico_Indexation"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.NUD_phi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_pattern_sim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NUD_rot_ini, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_tilt_ini, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_tension, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PCX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PCY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_band_transparency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Map, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_step_phi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_size_zones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi_refine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_TabControl_EBSD.ResumeLayout(False)
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.Tab_Control_INDEXATION.ResumeLayout(False)
        Me.TAB_My_Data.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.DGW_Indexation_Phases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel21.ResumeLayout(False)
        Me.Panel_DATA_INFO.ResumeLayout(False)
        Me.Panel_DATA_INFO.PerformLayout()
        Me.TAB_Filtering.ResumeLayout(False)
        Me.Panel_BDF.ResumeLayout(False)
        CType(Me.PB_CHECK_PATTERN_CORRECTIONS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.PB_Map3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_BdF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.PB_first_pattern, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_first_pattern_corrige, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Filtering.ResumeLayout(False)
        Me.GroupBox_Filtering.PerformLayout()
        CType(Me.NUD_Filter_Opt1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Pattern.ResumeLayout(False)
        Me.GroupBox_Pattern.PerformLayout()
        CType(Me.NUD_Normalise_Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_Calibration.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        CType(Me.PB_pcx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_d_d, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_pcy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.TAB_Indexation.ResumeLayout(False)
        Me.TAB_Indexation.PerformLayout()
        CType(Me.PB_Map2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.NUD_Y_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_X_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_X_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Y_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_phase_map, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_BC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_MAD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.TAB_Mode_Spot.ResumeLayout(False)
        Me.TAB_Mode_Spot.PerformLayout()
        CType(Me.NUD_phase_spot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel24.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
