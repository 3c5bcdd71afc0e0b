Partial Class ECCI_Diffraction_Condition
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim LineAnnotation1 As System.Windows.Forms.DataVisualization.Charting.LineAnnotation = New System.Windows.Forms.DataVisualization.Charting.LineAnnotation()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ECCI_Diffraction_Condition))
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lbl_hkil = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Calculer = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NUD_ga = New System.Windows.Forms.NumericUpDown()
        Me.NUD_be = New System.Windows.Forms.NumericUpDown()
        Me.NUD_al = New System.Windows.Forms.NumericUpDown()
        Me.NUD_cc = New System.Windows.Forms.NumericUpDown()
        Me.NUD_bb = New System.Windows.Forms.NumericUpDown()
        Me.NUD_aa = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.NUD_tilt_ini = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_ini = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi0 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi2 = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.NUD_H = New System.Windows.Forms.NumericUpDown()
        Me.NUD_K = New System.Windows.Forms.NumericUpDown()
        Me.NUD_L = New System.Windows.Forms.NumericUpDown()
        Me.NUD_tension = New System.Windows.Forms.NumericUpDown()
        Me.lbl_4ind = New System.Windows.Forms.Label()
        Me.Panel_Camera = New System.Windows.Forms.Panel()
        Me.btn_load_phase = New System.Windows.Forms.Button()
        Me.lbl_phase_name = New System.Windows.Forms.Label()
        Me.lbl_sym = New System.Windows.Forms.Label()
        Me.Lbl_Camera = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lbl_TILT = New System.Windows.Forms.Label()
        Me.lbl_ROT = New System.Windows.Forms.Label()
        Me.lbl_g = New System.Windows.Forms.Label()
        Me.NUD_Xmin = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Xmax = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Ymax = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Ymin = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lbl_braggg = New System.Windows.Forms.Label()
        Me.TreeView_reflectors = New System.Windows.Forms.TreeView()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btn_add_to_list = New System.Windows.Forms.Button()
        Me.NUD_max_indices = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.NUD_fact_struct_limit = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.NUD_dhkl_limit = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.NUD_step_Angle = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Tab_ECCI = New System.Windows.Forms.TabPage()
        Me.Tab_PATTERN = New System.Windows.Forms.TabPage()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.btn_simul_pattern = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NUD_dd = New System.Windows.Forms.NumericUpDown()
        Me.PB_pattern_sim = New System.Windows.Forms.PictureBox()
        Me.Panel48 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label256 = New System.Windows.Forms.Label()
        Me.btn_6_XD_YB_ZR = New System.Windows.Forms.Button()
        Me.btn_4_XH_YG_ZS = New System.Windows.Forms.Button()
        Me.btn_8_XG_YH_ZR = New System.Windows.Forms.Button()
        Me.btn_3_XD_YH_ZS = New System.Windows.Forms.Button()
        Me.btn_5_XB_YG_ZR = New System.Windows.Forms.Button()
        Me.btn_1_XG_YB_ZS = New System.Windows.Forms.Button()
        Me.btn_2_XB_YD_ZS = New System.Windows.Forms.Button()
        Me.btn_7_XH_YD_ZR = New System.Windows.Forms.Button()
        Me.cb_local_show_traces = New System.Windows.Forms.CheckBox()
        Me.CB_IPF_color_local_info = New System.Windows.Forms.CheckBox()
        Me.CB_draw_faces_local_info = New System.Windows.Forms.CheckBox()
        Me.CB_local_info_show_lattice = New System.Windows.Forms.CheckBox()
        Me.btn_ref_PF = New System.Windows.Forms.Button()
        Me.PB_FDP = New System.Windows.Forms.PictureBox()
        Me.CB_show_ROT_symetrie = New System.Windows.Forms.CheckBox()
        Me.CB_equivalent = New System.Windows.Forms.CheckBox()
        Me.NUD_rot_w = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_v = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_u = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_om = New System.Windows.Forms.NumericUpDown()
        Me.cb_disor_axes = New System.Windows.Forms.CheckBox()
        Me.NUD_local_IPF_Z = New System.Windows.Forms.NumericUpDown()
        Me.NUD_local_IPF_X = New System.Windows.Forms.NumericUpDown()
        Me.NUD_local_IPF_Y = New System.Windows.Forms.NumericUpDown()
        Me.RB_local_IPF_Z = New System.Windows.Forms.RadioButton()
        Me.RB_local_IPF_Y = New System.Windows.Forms.RadioButton()
        Me.RB_local_IPF_X = New System.Windows.Forms.RadioButton()
        Me.Label224 = New System.Windows.Forms.Label()
        Me.Panel_local_info_IPF = New System.Windows.Forms.Panel()
        Me.lbl_local_ipf_miller_axis_B = New System.Windows.Forms.Label()
        Me.lbl_local_ipf_miller_axis_G = New System.Windows.Forms.Label()
        Me.lbl_local_ipf_miller = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.CB_Show_AllP = New System.Windows.Forms.CheckBox()
        Me.CB_Show_Aver = New System.Windows.Forms.CheckBox()
        Me.CB_Show_Grav = New System.Windows.Forms.CheckBox()
        Me.NUD_oneover = New System.Windows.Forms.NumericUpDown()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.RBtn_Stereo = New System.Windows.Forms.RadioButton()
        Me.RBtn_Equal_Area = New System.Windows.Forms.RadioButton()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ga, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_be, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_al, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_cc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_bb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_aa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_tilt_ini, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_ini, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_tension, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Camera.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.NUD_Xmin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Xmax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Ymax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Ymin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.NUD_max_indices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_fact_struct_limit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dhkl_limit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_step_Angle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.Tab_PATTERN.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_pattern_sim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel48.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PB_FDP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_w, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_v, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_u, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_om, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_local_IPF_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_local_IPF_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_local_IPF_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_local_info_IPF.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_oneover, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(20, 87)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(161, 18)
        Me.Label15.TabIndex = 102
        Me.Label15.Text = "Accelerating Voltage (V):"
        'Chart1
        LineAnnotation1.ClipToChartArea = "ChartArea1"
        LineAnnotation1.Name = "LineAnnotation1"
        LineAnnotation1.ToolTip = "Jordan"
        Me.Chart1.Annotations.Add(LineAnnotation1)
        Me.Chart1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.LineWidth = 2
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.Maximum = 180.0R
        ChartArea1.AxisX.Minimum = -180.0R
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.ScaleBreakStyle.Enabled = True
        ChartArea1.AxisX.Title = "Rotation"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.GreenYellow
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.LineWidth = 2
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.Maximum = 90.0R
        ChartArea1.AxisY.Minimum = -90.0R
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.Title = "Tilt"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte), True)
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.GreenYellow
        ChartArea1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.BorderColor = System.Drawing.Color.Transparent
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.Location = New System.Drawing.Point(371, 131)
        Me.Chart1.Margin = New System.Windows.Forms.Padding(2)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(837, 694)
        Me.Chart1.TabIndex = 101
        Me.Chart1.Text = "Chart1"
        'lbl_hkil
        Me.lbl_hkil.AutoSize = True
        Me.lbl_hkil.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_hkil.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_hkil.Location = New System.Drawing.Point(147, 463)
        Me.lbl_hkil.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_hkil.Name = "lbl_hkil"
        Me.lbl_hkil.Size = New System.Drawing.Size(15, 18)
        Me.lbl_hkil.TabIndex = 99
        Me.lbl_hkil.Text = "i:"
        Me.lbl_hkil.Visible = False
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(230, 71)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(15, 18)
        Me.Label22.TabIndex = 97
        Me.Label22.Text = "c"
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(138, 71)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 18)
        Me.Label17.TabIndex = 89
        Me.Label17.Text = "b"
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(13, 71)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 18)
        Me.Label16.TabIndex = 87
        Me.Label16.Text = "a (nm)"
        'Calculer
        Me.Calculer.BackColor = System.Drawing.Color.DodgerBlue
        Me.Calculer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Calculer.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Calculer.ForeColor = System.Drawing.Color.GhostWhite
        Me.Calculer.Location = New System.Drawing.Point(591, 807)
        Me.Calculer.Margin = New System.Windows.Forms.Padding(2)
        Me.Calculer.Name = "Calculer"
        Me.Calculer.Size = New System.Drawing.Size(574, 30)
        Me.Calculer.TabIndex = 81
        Me.Calculer.Text = "Redraw"
        Me.Calculer.UseVisualStyleBackColor = False
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(171, 463)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 18)
        Me.Label12.TabIndex = 72
        Me.Label12.Text = "l:"
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(76, 463)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 18)
        Me.Label11.TabIndex = 71
        Me.Label11.Text = "k:"
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(5, 463)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 18)
        Me.Label10.TabIndex = 70
        Me.Label10.Text = "h:"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(24, 60)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(157, 18)
        Me.Label4.TabIndex = 64
        Me.Label4.Text = "Initial Rotation Angle (°):"
        'Label3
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
        'Label1
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(202, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(235, 25)
        Me.Label1.TabIndex = 553
        Me.Label1.Text = "Module for ECCI Conditions"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'NUD_ga
        Me.NUD_ga.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ga.DecimalPlaces = 2
        Me.NUD_ga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ga.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ga.Location = New System.Drawing.Point(248, 101)
        Me.NUD_ga.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_ga.Name = "NUD_ga"
        Me.NUD_ga.Size = New System.Drawing.Size(66, 20)
        Me.NUD_ga.TabIndex = 15
        Me.NUD_ga.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ga.Value = New Decimal(New Integer() {120, 0, 0, 0})
        'NUD_be
        Me.NUD_be.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_be.DecimalPlaces = 2
        Me.NUD_be.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_be.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_be.Location = New System.Drawing.Point(157, 101)
        Me.NUD_be.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_be.Name = "NUD_be"
        Me.NUD_be.Size = New System.Drawing.Size(66, 20)
        Me.NUD_be.TabIndex = 14
        Me.NUD_be.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_be.Value = New Decimal(New Integer() {90, 0, 0, 0})
        'NUD_al
        Me.NUD_al.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_al.DecimalPlaces = 2
        Me.NUD_al.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_al.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_al.Location = New System.Drawing.Point(63, 101)
        Me.NUD_al.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_al.Name = "NUD_al"
        Me.NUD_al.Size = New System.Drawing.Size(66, 20)
        Me.NUD_al.TabIndex = 13
        Me.NUD_al.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_al.Value = New Decimal(New Integer() {90, 0, 0, 0})
        'NUD_cc
        Me.NUD_cc.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_cc.DecimalPlaces = 3
        Me.NUD_cc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_cc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_cc.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_cc.Location = New System.Drawing.Point(248, 70)
        Me.NUD_cc.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NUD_cc.Name = "NUD_cc"
        Me.NUD_cc.Size = New System.Drawing.Size(66, 20)
        Me.NUD_cc.TabIndex = 12
        Me.NUD_cc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_cc.Value = New Decimal(New Integer() {591, 0, 0, 196608})
        'NUD_bb
        Me.NUD_bb.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_bb.DecimalPlaces = 3
        Me.NUD_bb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_bb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_bb.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_bb.Location = New System.Drawing.Point(157, 70)
        Me.NUD_bb.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NUD_bb.Name = "NUD_bb"
        Me.NUD_bb.Size = New System.Drawing.Size(66, 20)
        Me.NUD_bb.TabIndex = 11
        Me.NUD_bb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_bb.Value = New Decimal(New Integer() {321, 0, 0, 196608})
        'NUD_aa
        Me.NUD_aa.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_aa.DecimalPlaces = 3
        Me.NUD_aa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_aa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_aa.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_aa.Location = New System.Drawing.Point(63, 70)
        Me.NUD_aa.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NUD_aa.Name = "NUD_aa"
        Me.NUD_aa.Size = New System.Drawing.Size(66, 20)
        Me.NUD_aa.TabIndex = 10
        Me.NUD_aa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_aa.Value = New Decimal(New Integer() {321, 0, 0, 196608})
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(230, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 19)
        Me.Label2.TabIndex = 560
        Me.Label2.Text = "g"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(137, 100)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 19)
        Me.Label13.TabIndex = 559
        Me.Label13.Text = "b"
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(22, 100)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(39, 19)
        Me.Label28.TabIndex = 558
        Me.Label28.Text = "a (°)"
        'NUD_tilt_ini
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
        'NUD_rot_ini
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
        'NUD_phi1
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
        'NUD_phi0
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
        'NUD_phi2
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
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(11, 36)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(31, 20)
        Me.Label20.TabIndex = 558
        Me.Label20.Text = "j1:"
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(123, 36)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(22, 20)
        Me.Label21.TabIndex = 559
        Me.Label21.Text = "f:"
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(225, 36)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 20)
        Me.Label29.TabIndex = 560
        Me.Label29.Text = "j2:"
        'NUD_H
        Me.NUD_H.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_H.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_H.Location = New System.Drawing.Point(27, 462)
        Me.NUD_H.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_H.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_H.Name = "NUD_H"
        Me.NUD_H.Size = New System.Drawing.Size(45, 20)
        Me.NUD_H.TabIndex = 569
        Me.NUD_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_H.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'NUD_K
        Me.NUD_K.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_K.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_K.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_K.Location = New System.Drawing.Point(98, 462)
        Me.NUD_K.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_K.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_K.Name = "NUD_K"
        Me.NUD_K.Size = New System.Drawing.Size(45, 20)
        Me.NUD_K.TabIndex = 570
        Me.NUD_K.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_K.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'NUD_L
        Me.NUD_L.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_L.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_L.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_L.Location = New System.Drawing.Point(188, 462)
        Me.NUD_L.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_L.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_L.Name = "NUD_L"
        Me.NUD_L.Size = New System.Drawing.Size(45, 20)
        Me.NUD_L.TabIndex = 571
        Me.NUD_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_L.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'NUD_tension
        Me.NUD_tension.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_tension.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_tension.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_tension.Location = New System.Drawing.Point(187, 87)
        Me.NUD_tension.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_tension.Name = "NUD_tension"
        Me.NUD_tension.Size = New System.Drawing.Size(82, 20)
        Me.NUD_tension.TabIndex = 571
        Me.NUD_tension.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_tension.Value = New Decimal(New Integer() {25000, 0, 0, 0})
        'lbl_4ind
        Me.lbl_4ind.AutoSize = True
        Me.lbl_4ind.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_4ind.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_4ind.Location = New System.Drawing.Point(157, 463)
        Me.lbl_4ind.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_4ind.Name = "lbl_4ind"
        Me.lbl_4ind.Size = New System.Drawing.Size(12, 18)
        Me.lbl_4ind.TabIndex = 572
        Me.lbl_4ind.Text = "-"
        'Panel_Camera
        Me.Panel_Camera.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Camera.Controls.Add(Me.btn_load_phase)
        Me.Panel_Camera.Controls.Add(Me.lbl_phase_name)
        Me.Panel_Camera.Controls.Add(Me.lbl_sym)
        Me.Panel_Camera.Controls.Add(Me.Lbl_Camera)
        Me.Panel_Camera.Controls.Add(Me.NUD_al)
        Me.Panel_Camera.Controls.Add(Me.Label16)
        Me.Panel_Camera.Controls.Add(Me.Label9)
        Me.Panel_Camera.Controls.Add(Me.Label17)
        Me.Panel_Camera.Controls.Add(Me.Label22)
        Me.Panel_Camera.Controls.Add(Me.Label28)
        Me.Panel_Camera.Controls.Add(Me.Label13)
        Me.Panel_Camera.Controls.Add(Me.Label2)
        Me.Panel_Camera.Controls.Add(Me.NUD_aa)
        Me.Panel_Camera.Controls.Add(Me.NUD_bb)
        Me.Panel_Camera.Controls.Add(Me.NUD_cc)
        Me.Panel_Camera.Controls.Add(Me.NUD_be)
        Me.Panel_Camera.Controls.Add(Me.NUD_ga)
        Me.Panel_Camera.Location = New System.Drawing.Point(12, 175)
        Me.Panel_Camera.Name = "Panel_Camera"
        Me.Panel_Camera.Size = New System.Drawing.Size(344, 165)
        Me.Panel_Camera.TabIndex = 573
        'btn_load_phase
        Me.btn_load_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_phase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_phase.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_phase.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_phase.Location = New System.Drawing.Point(13, 29)
        Me.btn_load_phase.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_load_phase.Name = "btn_load_phase"
        Me.btn_load_phase.Size = New System.Drawing.Size(121, 30)
        Me.btn_load_phase.TabIndex = 595
        Me.btn_load_phase.Text = "Load Phase"
        Me.btn_load_phase.UseVisualStyleBackColor = False
        'lbl_phase_name
        Me.lbl_phase_name.AutoSize = True
        Me.lbl_phase_name.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_name.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_name.Location = New System.Drawing.Point(146, 36)
        Me.lbl_phase_name.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_phase_name.Name = "lbl_phase_name"
        Me.lbl_phase_name.Size = New System.Drawing.Size(74, 17)
        Me.lbl_phase_name.TabIndex = 594
        Me.lbl_phase_name.Text = "Aluminium"
        Me.lbl_phase_name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lbl_sym
        Me.lbl_sym.AutoSize = True
        Me.lbl_sym.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_sym.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_sym.Location = New System.Drawing.Point(137, 135)
        Me.lbl_sym.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_sym.Name = "lbl_sym"
        Me.lbl_sym.Size = New System.Drawing.Size(12, 18)
        Me.lbl_sym.TabIndex = 561
        Me.lbl_sym.Text = "-"
        'Lbl_Camera
        Me.Lbl_Camera.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Camera.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Camera.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Camera.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Camera.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Camera.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Camera.Name = "Lbl_Camera"
        Me.Lbl_Camera.Size = New System.Drawing.Size(344, 19)
        Me.Lbl_Camera.TabIndex = 109
        Me.Lbl_Camera.Text = "Material - Lattice Parametres"
        Me.Lbl_Camera.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(13, 135)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 18)
        Me.Label9.TabIndex = 105
        Me.Label9.Text = "Crystal Symmetry:"
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.NUD_rot_ini)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.NUD_tilt_ini)
        Me.Panel2.Controls.Add(Me.NUD_tension)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Location = New System.Drawing.Point(510, 9)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(286, 117)
        Me.Panel2.TabIndex = 575
        'Label6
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
        'Panel3
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.NUD_phi2)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.NUD_phi1)
        Me.Panel3.Controls.Add(Me.NUD_phi0)
        Me.Panel3.Location = New System.Drawing.Point(12, 94)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(344, 75)
        Me.Panel3.TabIndex = 576
        'Label7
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
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(59, 74)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(93, 23)
        Me.Label14.TabIndex = 578
        Me.Label14.Text = "Tilt Angle:"
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(15, 35)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(137, 23)
        Me.Label18.TabIndex = 578
        Me.Label18.Text = "Rotation Angle:"
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(241, 35)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 23)
        Me.Label19.TabIndex = 578
        Me.Label19.Text = "Plan:"
        'lbl_TILT
        Me.lbl_TILT.AutoSize = True
        Me.lbl_TILT.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TILT.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_TILT.Location = New System.Drawing.Point(147, 73)
        Me.lbl_TILT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_TILT.Name = "lbl_TILT"
        Me.lbl_TILT.Size = New System.Drawing.Size(17, 26)
        Me.lbl_TILT.TabIndex = 105
        Me.lbl_TILT.Text = "-"
        'lbl_ROT
        Me.lbl_ROT.AutoSize = True
        Me.lbl_ROT.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ROT.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_ROT.Location = New System.Drawing.Point(147, 34)
        Me.lbl_ROT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_ROT.Name = "lbl_ROT"
        Me.lbl_ROT.Size = New System.Drawing.Size(17, 26)
        Me.lbl_ROT.TabIndex = 105
        Me.lbl_ROT.Text = "-"
        'lbl_g
        Me.lbl_g.AutoSize = True
        Me.lbl_g.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_g.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_g.Location = New System.Drawing.Point(286, 34)
        Me.lbl_g.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_g.Name = "lbl_g"
        Me.lbl_g.Size = New System.Drawing.Size(17, 26)
        Me.lbl_g.TabIndex = 105
        Me.lbl_g.Text = "-"
        'NUD_Xmin
        Me.NUD_Xmin.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Xmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Xmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Xmin.Location = New System.Drawing.Point(446, 773)
        Me.NUD_Xmin.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Xmin.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.NUD_Xmin.Name = "NUD_Xmin"
        Me.NUD_Xmin.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Xmin.TabIndex = 580
        Me.NUD_Xmin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Xmin.Value = New Decimal(New Integer() {180, 0, 0, -2147483648})
        'NUD_Xmax
        Me.NUD_Xmax.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Xmax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Xmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Xmax.Location = New System.Drawing.Point(1135, 775)
        Me.NUD_Xmax.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Xmax.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.NUD_Xmax.Name = "NUD_Xmax"
        Me.NUD_Xmax.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Xmax.TabIndex = 581
        Me.NUD_Xmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Xmax.Value = New Decimal(New Integer() {180, 0, 0, 0})
        'NUD_Ymax
        Me.NUD_Ymax.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ymax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ymax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ymax.Location = New System.Drawing.Point(371, 175)
        Me.NUD_Ymax.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_Ymax.Minimum = New Decimal(New Integer() {90, 0, 0, -2147483648})
        Me.NUD_Ymax.Name = "NUD_Ymax"
        Me.NUD_Ymax.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Ymax.TabIndex = 581
        Me.NUD_Ymax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Ymax.Value = New Decimal(New Integer() {90, 0, 0, 0})
        'NUD_Ymin
        Me.NUD_Ymin.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ymin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ymin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ymin.Location = New System.Drawing.Point(371, 730)
        Me.NUD_Ymin.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_Ymin.Minimum = New Decimal(New Integer() {90, 0, 0, -2147483648})
        Me.NUD_Ymin.Name = "NUD_Ymin"
        Me.NUD_Ymin.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Ymin.TabIndex = 581
        Me.NUD_Ymin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Ymin.Value = New Decimal(New Integer() {90, 0, 0, -2147483648})
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(409, 774)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(32, 18)
        Me.Label24.TabIndex = 582
        Me.Label24.Text = "Min"
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(379, 709)
        Me.Label31.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(32, 18)
        Me.Label31.TabIndex = 582
        Me.Label31.Text = "Min"
        'Label32
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(379, 154)
        Me.Label32.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(36, 18)
        Me.Label32.TabIndex = 582
        Me.Label32.Text = "Max"
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(1094, 776)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(36, 18)
        Me.Label30.TabIndex = 583
        Me.Label30.Text = "Max"
        'Panel5
        Me.Panel5.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel5.Controls.Add(Me.Label27)
        Me.Panel5.Controls.Add(Me.Label18)
        Me.Panel5.Controls.Add(Me.Label38)
        Me.Panel5.Controls.Add(Me.lbl_braggg)
        Me.Panel5.Controls.Add(Me.Label14)
        Me.Panel5.Controls.Add(Me.lbl_TILT)
        Me.Panel5.Controls.Add(Me.lbl_ROT)
        Me.Panel5.Controls.Add(Me.lbl_g)
        Me.Panel5.Controls.Add(Me.Label19)
        Me.Panel5.Location = New System.Drawing.Point(802, 9)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(406, 117)
        Me.Panel5.TabIndex = 584
        'Label27
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label27.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label27.Location = New System.Drawing.Point(0, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(406, 19)
        Me.Label27.TabIndex = 109
        Me.Label27.Text = "ECCI Conditions (move the mouse on the graphic)"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label38
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(229, 73)
        Me.Label38.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(62, 23)
        Me.Label38.TabIndex = 578
        Me.Label38.Text = "Bragg:"
        'lbl_braggg
        Me.lbl_braggg.AutoSize = True
        Me.lbl_braggg.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_braggg.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_braggg.Location = New System.Drawing.Point(286, 72)
        Me.lbl_braggg.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_braggg.Name = "lbl_braggg"
        Me.lbl_braggg.Size = New System.Drawing.Size(17, 26)
        Me.lbl_braggg.TabIndex = 105
        Me.lbl_braggg.Text = "-"
        'TreeView_reflectors
        Me.TreeView_reflectors.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView_reflectors.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_reflectors.CheckBoxes = True
        Me.TreeView_reflectors.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_reflectors.ForeColor = System.Drawing.Color.GhostWhite
        Me.TreeView_reflectors.LineColor = System.Drawing.Color.White
        Me.TreeView_reflectors.Location = New System.Drawing.Point(8, 105)
        Me.TreeView_reflectors.Name = "TreeView_reflectors"
        Me.TreeView_reflectors.Size = New System.Drawing.Size(329, 344)
        Me.TreeView_reflectors.TabIndex = 589
        'Panel6
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel6.Controls.Add(Me.btn_add_to_list)
        Me.Panel6.Controls.Add(Me.NUD_max_indices)
        Me.Panel6.Controls.Add(Me.NUD_H)
        Me.Panel6.Controls.Add(Me.Label33)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.TreeView_reflectors)
        Me.Panel6.Controls.Add(Me.NUD_K)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.NUD_fact_struct_limit)
        Me.Panel6.Controls.Add(Me.lbl_4ind)
        Me.Panel6.Controls.Add(Me.Label37)
        Me.Panel6.Controls.Add(Me.NUD_L)
        Me.Panel6.Controls.Add(Me.NUD_dhkl_limit)
        Me.Panel6.Controls.Add(Me.Label12)
        Me.Panel6.Controls.Add(Me.Label36)
        Me.Panel6.Controls.Add(Me.lbl_hkil)
        Me.Panel6.Controls.Add(Me.Label34)
        Me.Panel6.Location = New System.Drawing.Point(12, 346)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(344, 491)
        Me.Panel6.TabIndex = 591
        'btn_add_to_list
        Me.btn_add_to_list.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_add_to_list.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add_to_list.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_add_to_list.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_add_to_list.Location = New System.Drawing.Point(243, 456)
        Me.btn_add_to_list.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_add_to_list.Name = "btn_add_to_list"
        Me.btn_add_to_list.Size = New System.Drawing.Size(96, 30)
        Me.btn_add_to_list.TabIndex = 592
        Me.btn_add_to_list.Text = "Add to List"
        Me.btn_add_to_list.UseVisualStyleBackColor = False
        'NUD_max_indices
        Me.NUD_max_indices.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_max_indices.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_max_indices.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_max_indices.Location = New System.Drawing.Point(165, 78)
        Me.NUD_max_indices.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_max_indices.Name = "NUD_max_indices"
        Me.NUD_max_indices.Size = New System.Drawing.Size(80, 20)
        Me.NUD_max_indices.TabIndex = 112
        Me.NUD_max_indices.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_max_indices.Value = New Decimal(New Integer() {3, 0, 0, 0})
        'Label33
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label33.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label33.Location = New System.Drawing.Point(0, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(344, 19)
        Me.Label33.TabIndex = 109
        Me.Label33.Text = "Reflectors"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'NUD_fact_struct_limit
        Me.NUD_fact_struct_limit.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_fact_struct_limit.DecimalPlaces = 3
        Me.NUD_fact_struct_limit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_fact_struct_limit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_fact_struct_limit.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_fact_struct_limit.Location = New System.Drawing.Point(165, 53)
        Me.NUD_fact_struct_limit.Maximum = New Decimal(New Integer() {99, 0, 0, 131072})
        Me.NUD_fact_struct_limit.Name = "NUD_fact_struct_limit"
        Me.NUD_fact_struct_limit.Size = New System.Drawing.Size(80, 20)
        Me.NUD_fact_struct_limit.TabIndex = 111
        Me.NUD_fact_struct_limit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_fact_struct_limit.Value = New Decimal(New Integer() {5, 0, 0, 131072})
        'Label37
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(12, 53)
        Me.Label37.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(149, 18)
        Me.Label37.TabIndex = 105
        Me.Label37.Text = "Struct. Fact. threshold:"
        'NUD_dhkl_limit
        Me.NUD_dhkl_limit.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dhkl_limit.DecimalPlaces = 3
        Me.NUD_dhkl_limit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dhkl_limit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dhkl_limit.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_dhkl_limit.Location = New System.Drawing.Point(165, 28)
        Me.NUD_dhkl_limit.Name = "NUD_dhkl_limit"
        Me.NUD_dhkl_limit.Size = New System.Drawing.Size(80, 20)
        Me.NUD_dhkl_limit.TabIndex = 110
        Me.NUD_dhkl_limit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label36.Location = New System.Drawing.Point(73, 77)
        Me.Label36.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(87, 18)
        Me.Label36.TabIndex = 103
        Me.Label36.Text = "Max Indices:"
        'Label34
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(38, 28)
        Me.Label34.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(122, 18)
        Me.Label34.TabIndex = 104
        Me.Label34.Text = "dhkl threshold (Å):" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        'NUD_step_Angle
        Me.NUD_step_Angle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_step_Angle.DecimalPlaces = 2
        Me.NUD_step_Angle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_step_Angle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_step_Angle.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_step_Angle.Location = New System.Drawing.Point(483, 812)
        Me.NUD_step_Angle.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_step_Angle.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_step_Angle.Name = "NUD_step_Angle"
        Me.NUD_step_Angle.Size = New System.Drawing.Size(82, 20)
        Me.NUD_step_Angle.TabIndex = 592
        Me.NUD_step_Angle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_step_Angle.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(383, 813)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 18)
        Me.Label8.TabIndex = 593
        Me.Label8.Text = "Step Angle (°):"
        'TabControl1
        Me.TabControl1.Controls.Add(Me.Tab_ECCI)
        Me.TabControl1.Controls.Add(Me.Tab_PATTERN)
        Me.TabControl1.Location = New System.Drawing.Point(1500, 149)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(391, 404)
        Me.TabControl1.TabIndex = 594
        Me.TabControl1.Visible = False
        'Tab_ECCI
        Me.Tab_ECCI.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_ECCI.Location = New System.Drawing.Point(4, 27)
        Me.Tab_ECCI.Name = "Tab_ECCI"
        Me.Tab_ECCI.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_ECCI.Size = New System.Drawing.Size(383, 373)
        Me.Tab_ECCI.TabIndex = 0
        Me.Tab_ECCI.Text = "ECCI Conditions"
        'Tab_PATTERN
        Me.Tab_PATTERN.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_PATTERN.Controls.Add(Me.PictureBox11)
        Me.Tab_PATTERN.Controls.Add(Me.btn_simul_pattern)
        Me.Tab_PATTERN.Controls.Add(Me.Label5)
        Me.Tab_PATTERN.Controls.Add(Me.NUD_dd)
        Me.Tab_PATTERN.Controls.Add(Me.PB_pattern_sim)
        Me.Tab_PATTERN.Location = New System.Drawing.Point(4, 27)
        Me.Tab_PATTERN.Name = "Tab_PATTERN"
        Me.Tab_PATTERN.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_PATTERN.Size = New System.Drawing.Size(383, 373)
        Me.Tab_PATTERN.TabIndex = 1
        Me.Tab_PATTERN.Text = "Pattern"
        'PictureBox11
        Me.PictureBox11.BackgroundImage = CType(resources.GetObject("PictureBox11.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox11.Location = New System.Drawing.Point(22, 53)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(77, 73)
        Me.PictureBox11.TabIndex = 561
        Me.PictureBox11.TabStop = False
        'btn_simul_pattern
        Me.btn_simul_pattern.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_simul_pattern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_simul_pattern.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_simul_pattern.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_simul_pattern.Location = New System.Drawing.Point(707, 1)
        Me.btn_simul_pattern.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_simul_pattern.Name = "btn_simul_pattern"
        Me.btn_simul_pattern.Size = New System.Drawing.Size(96, 30)
        Me.btn_simul_pattern.TabIndex = 593
        Me.btn_simul_pattern.Text = "Pattern"
        Me.btn_simul_pattern.UseVisualStyleBackColor = False
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(9, 7)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(218, 18)
        Me.Label5.TabIndex = 105
        Me.Label5.Text = "Sample - Detector Distance (mm):"
        'NUD_dd
        Me.NUD_dd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dd.DecimalPlaces = 2
        Me.NUD_dd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dd.Location = New System.Drawing.Point(232, 7)
        Me.NUD_dd.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_dd.Name = "NUD_dd"
        Me.NUD_dd.Size = New System.Drawing.Size(93, 20)
        Me.NUD_dd.TabIndex = 559
        Me.NUD_dd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_dd.Value = New Decimal(New Integer() {100, 0, 0, 0})
        'PB_pattern_sim
        Me.PB_pattern_sim.Location = New System.Drawing.Point(12, 40)
        Me.PB_pattern_sim.Name = "PB_pattern_sim"
        Me.PB_pattern_sim.Size = New System.Drawing.Size(791, 648)
        Me.PB_pattern_sim.TabIndex = 560
        Me.PB_pattern_sim.TabStop = False
        'Panel48
        Me.Panel48.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel48.Controls.Add(Me.Panel1)
        Me.Panel48.Controls.Add(Me.cb_local_show_traces)
        Me.Panel48.Controls.Add(Me.CB_IPF_color_local_info)
        Me.Panel48.Controls.Add(Me.CB_draw_faces_local_info)
        Me.Panel48.Controls.Add(Me.CB_local_info_show_lattice)
        Me.Panel48.Controls.Add(Me.btn_ref_PF)
        Me.Panel48.Controls.Add(Me.PB_FDP)
        Me.Panel48.Controls.Add(Me.CB_show_ROT_symetrie)
        Me.Panel48.Controls.Add(Me.CB_equivalent)
        Me.Panel48.Controls.Add(Me.NUD_rot_w)
        Me.Panel48.Controls.Add(Me.NUD_rot_v)
        Me.Panel48.Controls.Add(Me.NUD_rot_u)
        Me.Panel48.Controls.Add(Me.NUD_rot_om)
        Me.Panel48.Controls.Add(Me.cb_disor_axes)
        Me.Panel48.Controls.Add(Me.NUD_local_IPF_Z)
        Me.Panel48.Controls.Add(Me.NUD_local_IPF_X)
        Me.Panel48.Controls.Add(Me.NUD_local_IPF_Y)
        Me.Panel48.Controls.Add(Me.RB_local_IPF_Z)
        Me.Panel48.Controls.Add(Me.RB_local_IPF_Y)
        Me.Panel48.Controls.Add(Me.RB_local_IPF_X)
        Me.Panel48.Controls.Add(Me.Label224)
        Me.Panel48.Controls.Add(Me.Panel_local_info_IPF)
        Me.Panel48.Controls.Add(Me.NumericUpDown1)
        Me.Panel48.Controls.Add(Me.NumericUpDown2)
        Me.Panel48.Controls.Add(Me.NumericUpDown3)
        Me.Panel48.Controls.Add(Me.CB_Show_AllP)
        Me.Panel48.Controls.Add(Me.CB_Show_Aver)
        Me.Panel48.Controls.Add(Me.CB_Show_Grav)
        Me.Panel48.Controls.Add(Me.NUD_oneover)
        Me.Panel48.Controls.Add(Me.Label46)
        Me.Panel48.Controls.Add(Me.Label47)
        Me.Panel48.Controls.Add(Me.RBtn_Stereo)
        Me.Panel48.Controls.Add(Me.RBtn_Equal_Area)
        Me.Panel48.Location = New System.Drawing.Point(1500, 28)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(279, 786)
        Me.Panel48.TabIndex = 595
        Me.Panel48.Visible = False
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label256)
        Me.Panel1.Controls.Add(Me.btn_6_XD_YB_ZR)
        Me.Panel1.Controls.Add(Me.btn_4_XH_YG_ZS)
        Me.Panel1.Controls.Add(Me.btn_8_XG_YH_ZR)
        Me.Panel1.Controls.Add(Me.btn_3_XD_YH_ZS)
        Me.Panel1.Controls.Add(Me.btn_5_XB_YG_ZR)
        Me.Panel1.Controls.Add(Me.btn_1_XG_YB_ZS)
        Me.Panel1.Controls.Add(Me.btn_2_XB_YD_ZS)
        Me.Panel1.Controls.Add(Me.btn_7_XH_YD_ZR)
        Me.Panel1.Location = New System.Drawing.Point(0, 337)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(279, 134)
        Me.Panel1.TabIndex = 522
        'Label256
        Me.Label256.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label256.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label256.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label256.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label256.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label256.Location = New System.Drawing.Point(0, 0)
        Me.Label256.Name = "Label256"
        Me.Label256.Size = New System.Drawing.Size(279, 19)
        Me.Label256.TabIndex = 42
        Me.Label256.Text = "Map Reference System"
        'btn_6_XD_YB_ZR
        Me.btn_6_XD_YB_ZR.BackColor = System.Drawing.Color.Transparent
        Me.btn_6_XD_YB_ZR.BackgroundImage = My.Resources.Resources._1_XD_YB_ZR_BLEU
        Me.btn_6_XD_YB_ZR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_6_XD_YB_ZR.FlatAppearance.BorderSize = 0
        Me.btn_6_XD_YB_ZR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_6_XD_YB_ZR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_6_XD_YB_ZR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_6_XD_YB_ZR.Location = New System.Drawing.Point(83, 80)
        Me.btn_6_XD_YB_ZR.Name = "btn_6_XD_YB_ZR"
        Me.btn_6_XD_YB_ZR.Size = New System.Drawing.Size(40, 40)
        Me.btn_6_XD_YB_ZR.TabIndex = 0
        Me.btn_6_XD_YB_ZR.UseVisualStyleBackColor = False
        'btn_4_XH_YG_ZS
        Me.btn_4_XH_YG_ZS.BackColor = System.Drawing.Color.Transparent
        Me.btn_4_XH_YG_ZS.BackgroundImage = My.Resources.Resources._8_XH_YG_ZS_BLEU
        Me.btn_4_XH_YG_ZS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_4_XH_YG_ZS.FlatAppearance.BorderSize = 0
        Me.btn_4_XH_YG_ZS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_4_XH_YG_ZS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_4_XH_YG_ZS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_4_XH_YG_ZS.Location = New System.Drawing.Point(203, 29)
        Me.btn_4_XH_YG_ZS.Name = "btn_4_XH_YG_ZS"
        Me.btn_4_XH_YG_ZS.Size = New System.Drawing.Size(40, 40)
        Me.btn_4_XH_YG_ZS.TabIndex = 0
        Me.btn_4_XH_YG_ZS.UseVisualStyleBackColor = False
        'btn_8_XG_YH_ZR
        Me.btn_8_XG_YH_ZR.BackColor = System.Drawing.Color.Transparent
        Me.btn_8_XG_YH_ZR.BackgroundImage = My.Resources.Resources._4_XG_YH_ZR_BLEU
        Me.btn_8_XG_YH_ZR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_8_XG_YH_ZR.FlatAppearance.BorderSize = 0
        Me.btn_8_XG_YH_ZR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_8_XG_YH_ZR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_8_XG_YH_ZR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_8_XG_YH_ZR.Location = New System.Drawing.Point(203, 80)
        Me.btn_8_XG_YH_ZR.Name = "btn_8_XG_YH_ZR"
        Me.btn_8_XG_YH_ZR.Size = New System.Drawing.Size(40, 40)
        Me.btn_8_XG_YH_ZR.TabIndex = 0
        Me.btn_8_XG_YH_ZR.UseVisualStyleBackColor = False
        'btn_3_XD_YH_ZS
        Me.btn_3_XD_YH_ZS.BackColor = System.Drawing.Color.Transparent
        Me.btn_3_XD_YH_ZS.BackgroundImage = My.Resources.Resources._7_XD_YH_ZS_VERT
        Me.btn_3_XD_YH_ZS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_3_XD_YH_ZS.FlatAppearance.BorderSize = 0
        Me.btn_3_XD_YH_ZS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_3_XD_YH_ZS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_3_XD_YH_ZS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_3_XD_YH_ZS.Location = New System.Drawing.Point(143, 29)
        Me.btn_3_XD_YH_ZS.Name = "btn_3_XD_YH_ZS"
        Me.btn_3_XD_YH_ZS.Size = New System.Drawing.Size(40, 40)
        Me.btn_3_XD_YH_ZS.TabIndex = 0
        Me.btn_3_XD_YH_ZS.UseVisualStyleBackColor = False
        'btn_5_XB_YG_ZR
        Me.btn_5_XB_YG_ZR.BackColor = System.Drawing.Color.Transparent
        Me.btn_5_XB_YG_ZR.BackgroundImage = My.Resources.Resources._2_XB_YD_ZR_BLEU
        Me.btn_5_XB_YG_ZR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_5_XB_YG_ZR.FlatAppearance.BorderSize = 0
        Me.btn_5_XB_YG_ZR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_5_XB_YG_ZR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_5_XB_YG_ZR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_5_XB_YG_ZR.Location = New System.Drawing.Point(23, 80)
        Me.btn_5_XB_YG_ZR.Name = "btn_5_XB_YG_ZR"
        Me.btn_5_XB_YG_ZR.Size = New System.Drawing.Size(40, 40)
        Me.btn_5_XB_YG_ZR.TabIndex = 0
        Me.btn_5_XB_YG_ZR.UseVisualStyleBackColor = False
        'btn_1_XG_YB_ZS
        Me.btn_1_XG_YB_ZS.BackColor = System.Drawing.Color.Transparent
        Me.btn_1_XG_YB_ZS.BackgroundImage = My.Resources.Resources._6_XG_YB_ZS_BLEU
        Me.btn_1_XG_YB_ZS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_1_XG_YB_ZS.FlatAppearance.BorderSize = 0
        Me.btn_1_XG_YB_ZS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_1_XG_YB_ZS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_1_XG_YB_ZS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_1_XG_YB_ZS.Location = New System.Drawing.Point(23, 29)
        Me.btn_1_XG_YB_ZS.Name = "btn_1_XG_YB_ZS"
        Me.btn_1_XG_YB_ZS.Size = New System.Drawing.Size(40, 40)
        Me.btn_1_XG_YB_ZS.TabIndex = 0
        Me.btn_1_XG_YB_ZS.UseVisualStyleBackColor = False
        'btn_2_XB_YD_ZS
        Me.btn_2_XB_YD_ZS.BackColor = System.Drawing.Color.Transparent
        Me.btn_2_XB_YD_ZS.BackgroundImage = My.Resources.Resources._5_XB_YD_ZS_BLEU
        Me.btn_2_XB_YD_ZS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_2_XB_YD_ZS.FlatAppearance.BorderSize = 0
        Me.btn_2_XB_YD_ZS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_2_XB_YD_ZS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_2_XB_YD_ZS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_2_XB_YD_ZS.Location = New System.Drawing.Point(83, 29)
        Me.btn_2_XB_YD_ZS.Name = "btn_2_XB_YD_ZS"
        Me.btn_2_XB_YD_ZS.Size = New System.Drawing.Size(40, 40)
        Me.btn_2_XB_YD_ZS.TabIndex = 0
        Me.btn_2_XB_YD_ZS.UseVisualStyleBackColor = False
        'btn_7_XH_YD_ZR
        Me.btn_7_XH_YD_ZR.BackColor = System.Drawing.Color.Transparent
        Me.btn_7_XH_YD_ZR.BackgroundImage = My.Resources.Resources._3_XH_YD_ZR_BLEU
        Me.btn_7_XH_YD_ZR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_7_XH_YD_ZR.FlatAppearance.BorderSize = 0
        Me.btn_7_XH_YD_ZR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_7_XH_YD_ZR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_7_XH_YD_ZR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_7_XH_YD_ZR.Location = New System.Drawing.Point(143, 80)
        Me.btn_7_XH_YD_ZR.Name = "btn_7_XH_YD_ZR"
        Me.btn_7_XH_YD_ZR.Size = New System.Drawing.Size(40, 40)
        Me.btn_7_XH_YD_ZR.TabIndex = 0
        Me.btn_7_XH_YD_ZR.UseVisualStyleBackColor = False
        'cb_local_show_traces
        Me.cb_local_show_traces.AutoSize = True
        Me.cb_local_show_traces.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_local_show_traces.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_local_show_traces.Location = New System.Drawing.Point(206, 56)
        Me.cb_local_show_traces.Name = "cb_local_show_traces"
        Me.cb_local_show_traces.Size = New System.Drawing.Size(61, 19)
        Me.cb_local_show_traces.TabIndex = 521
        Me.cb_local_show_traces.Text = "Traces"
        Me.cb_local_show_traces.UseVisualStyleBackColor = True
        'CB_IPF_color_local_info
        Me.CB_IPF_color_local_info.AutoSize = True
        Me.CB_IPF_color_local_info.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_IPF_color_local_info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_IPF_color_local_info.Location = New System.Drawing.Point(131, 56)
        Me.CB_IPF_color_local_info.Name = "CB_IPF_color_local_info"
        Me.CB_IPF_color_local_info.Size = New System.Drawing.Size(74, 19)
        Me.CB_IPF_color_local_info.TabIndex = 508
        Me.CB_IPF_color_local_info.Text = "IPF color"
        Me.CB_IPF_color_local_info.UseVisualStyleBackColor = True
        'CB_draw_faces_local_info
        Me.CB_draw_faces_local_info.AutoSize = True
        Me.CB_draw_faces_local_info.Checked = True
        Me.CB_draw_faces_local_info.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_draw_faces_local_info.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_draw_faces_local_info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_draw_faces_local_info.Location = New System.Drawing.Point(74, 56)
        Me.CB_draw_faces_local_info.Name = "CB_draw_faces_local_info"
        Me.CB_draw_faces_local_info.Size = New System.Drawing.Size(56, 19)
        Me.CB_draw_faces_local_info.TabIndex = 507
        Me.CB_draw_faces_local_info.Text = "Faces"
        Me.CB_draw_faces_local_info.UseVisualStyleBackColor = True
        'CB_local_info_show_lattice
        Me.CB_local_info_show_lattice.AutoSize = True
        Me.CB_local_info_show_lattice.BackColor = System.Drawing.Color.Transparent
        Me.CB_local_info_show_lattice.Checked = True
        Me.CB_local_info_show_lattice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_local_info_show_lattice.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_local_info_show_lattice.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_local_info_show_lattice.Location = New System.Drawing.Point(10, 56)
        Me.CB_local_info_show_lattice.Name = "CB_local_info_show_lattice"
        Me.CB_local_info_show_lattice.Size = New System.Drawing.Size(64, 19)
        Me.CB_local_info_show_lattice.TabIndex = 150
        Me.CB_local_info_show_lattice.Text = "Lattice"
        Me.CB_local_info_show_lattice.UseVisualStyleBackColor = False
        'btn_ref_PF
        Me.btn_ref_PF.BackgroundImage = My.Resources.Resources._7_XD_YH_ZS_BLEU
        Me.btn_ref_PF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_ref_PF.FlatAppearance.BorderSize = 0
        Me.btn_ref_PF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ref_PF.Location = New System.Drawing.Point(8, 289)
        Me.btn_ref_PF.Name = "btn_ref_PF"
        Me.btn_ref_PF.Size = New System.Drawing.Size(39, 38)
        Me.btn_ref_PF.TabIndex = 1
        Me.btn_ref_PF.UseVisualStyleBackColor = True
        'PB_FDP
        Me.PB_FDP.Location = New System.Drawing.Point(11, 69)
        Me.PB_FDP.Name = "PB_FDP"
        Me.PB_FDP.Size = New System.Drawing.Size(249, 249)
        Me.PB_FDP.TabIndex = 520
        Me.PB_FDP.TabStop = False
        'CB_show_ROT_symetrie
        Me.CB_show_ROT_symetrie.AutoSize = True
        Me.CB_show_ROT_symetrie.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_ROT_symetrie.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_ROT_symetrie.ForeColor = System.Drawing.Color.GhostWhite
        Me.CB_show_ROT_symetrie.Location = New System.Drawing.Point(9, 599)
        Me.CB_show_ROT_symetrie.Name = "CB_show_ROT_symetrie"
        Me.CB_show_ROT_symetrie.Size = New System.Drawing.Size(196, 19)
        Me.CB_show_ROT_symetrie.TabIndex = 519
        Me.CB_show_ROT_symetrie.Text = "Show Variants <uvw>, angle (°)"
        Me.CB_show_ROT_symetrie.UseVisualStyleBackColor = False
        'CB_equivalent
        Me.CB_equivalent.AutoSize = True
        Me.CB_equivalent.BackColor = System.Drawing.Color.Transparent
        Me.CB_equivalent.Checked = True
        Me.CB_equivalent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_equivalent.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_equivalent.ForeColor = System.Drawing.Color.GhostWhite
        Me.CB_equivalent.Location = New System.Drawing.Point(23, 645)
        Me.CB_equivalent.Name = "CB_equivalent"
        Me.CB_equivalent.Size = New System.Drawing.Size(119, 19)
        Me.CB_equivalent.TabIndex = 518
        Me.CB_equivalent.Text = "With equivalents"
        Me.CB_equivalent.UseVisualStyleBackColor = False
        'NUD_rot_w
        Me.NUD_rot_w.BackColor = System.Drawing.Color.GhostWhite
        Me.NUD_rot_w.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_w.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_w.Location = New System.Drawing.Point(126, 619)
        Me.NUD_rot_w.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_rot_w.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_rot_w.Name = "NUD_rot_w"
        Me.NUD_rot_w.Size = New System.Drawing.Size(45, 20)
        Me.NUD_rot_w.TabIndex = 515
        Me.NUD_rot_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_w.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'NUD_rot_v
        Me.NUD_rot_v.BackColor = System.Drawing.Color.GhostWhite
        Me.NUD_rot_v.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_v.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_v.Location = New System.Drawing.Point(75, 619)
        Me.NUD_rot_v.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_rot_v.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_rot_v.Name = "NUD_rot_v"
        Me.NUD_rot_v.Size = New System.Drawing.Size(45, 20)
        Me.NUD_rot_v.TabIndex = 514
        Me.NUD_rot_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_v.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'NUD_rot_u
        Me.NUD_rot_u.BackColor = System.Drawing.Color.GhostWhite
        Me.NUD_rot_u.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_u.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_u.Location = New System.Drawing.Point(23, 619)
        Me.NUD_rot_u.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_rot_u.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_rot_u.Name = "NUD_rot_u"
        Me.NUD_rot_u.Size = New System.Drawing.Size(45, 20)
        Me.NUD_rot_u.TabIndex = 513
        Me.NUD_rot_u.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_u.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'NUD_rot_om
        Me.NUD_rot_om.BackColor = System.Drawing.Color.GhostWhite
        Me.NUD_rot_om.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_om.DecimalPlaces = 1
        Me.NUD_rot_om.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_om.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_om.Location = New System.Drawing.Point(177, 619)
        Me.NUD_rot_om.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NUD_rot_om.Minimum = New Decimal(New Integer() {3600, 0, 0, -2147483648})
        Me.NUD_rot_om.Name = "NUD_rot_om"
        Me.NUD_rot_om.Size = New System.Drawing.Size(71, 20)
        Me.NUD_rot_om.TabIndex = 512
        Me.NUD_rot_om.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_om.Value = New Decimal(New Integer() {60, 0, 0, 0})
        'cb_disor_axes
        Me.cb_disor_axes.AutoSize = True
        Me.cb_disor_axes.BackColor = System.Drawing.Color.Transparent
        Me.cb_disor_axes.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_disor_axes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_disor_axes.Location = New System.Drawing.Point(183, 553)
        Me.cb_disor_axes.Name = "cb_disor_axes"
        Me.cb_disor_axes.Size = New System.Drawing.Size(87, 19)
        Me.cb_disor_axes.TabIndex = 509
        Me.cb_disor_axes.Text = "Disor. Axes"
        Me.cb_disor_axes.UseVisualStyleBackColor = False
        'NUD_local_IPF_Z
        Me.NUD_local_IPF_Z.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_local_IPF_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_local_IPF_Z.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_local_IPF_Z.Location = New System.Drawing.Point(157, 355)
        Me.NUD_local_IPF_Z.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_local_IPF_Z.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_local_IPF_Z.Name = "NUD_local_IPF_Z"
        Me.NUD_local_IPF_Z.Size = New System.Drawing.Size(47, 20)
        Me.NUD_local_IPF_Z.TabIndex = 410
        Me.NUD_local_IPF_Z.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_local_IPF_Z.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'NUD_local_IPF_X
        Me.NUD_local_IPF_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_local_IPF_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_local_IPF_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_local_IPF_X.Location = New System.Drawing.Point(43, 355)
        Me.NUD_local_IPF_X.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_local_IPF_X.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_local_IPF_X.Name = "NUD_local_IPF_X"
        Me.NUD_local_IPF_X.Size = New System.Drawing.Size(47, 20)
        Me.NUD_local_IPF_X.TabIndex = 409
        Me.NUD_local_IPF_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'NUD_local_IPF_Y
        Me.NUD_local_IPF_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_local_IPF_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_local_IPF_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_local_IPF_Y.Location = New System.Drawing.Point(100, 355)
        Me.NUD_local_IPF_Y.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_local_IPF_Y.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_local_IPF_Y.Name = "NUD_local_IPF_Y"
        Me.NUD_local_IPF_Y.Size = New System.Drawing.Size(47, 20)
        Me.NUD_local_IPF_Y.TabIndex = 408
        Me.NUD_local_IPF_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'RB_local_IPF_Z
        Me.RB_local_IPF_Z.AutoSize = True
        Me.RB_local_IPF_Z.Checked = True
        Me.RB_local_IPF_Z.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_local_IPF_Z.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_local_IPF_Z.Location = New System.Drawing.Point(176, 331)
        Me.RB_local_IPF_Z.Name = "RB_local_IPF_Z"
        Me.RB_local_IPF_Z.Size = New System.Drawing.Size(32, 19)
        Me.RB_local_IPF_Z.TabIndex = 407
        Me.RB_local_IPF_Z.TabStop = True
        Me.RB_local_IPF_Z.Text = "Z"
        Me.RB_local_IPF_Z.UseVisualStyleBackColor = True
        'RB_local_IPF_Y
        Me.RB_local_IPF_Y.AutoSize = True
        Me.RB_local_IPF_Y.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_local_IPF_Y.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_local_IPF_Y.Location = New System.Drawing.Point(142, 331)
        Me.RB_local_IPF_Y.Name = "RB_local_IPF_Y"
        Me.RB_local_IPF_Y.Size = New System.Drawing.Size(32, 19)
        Me.RB_local_IPF_Y.TabIndex = 406
        Me.RB_local_IPF_Y.Text = "Y"
        Me.RB_local_IPF_Y.UseVisualStyleBackColor = True
        'RB_local_IPF_X
        Me.RB_local_IPF_X.AutoSize = True
        Me.RB_local_IPF_X.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_local_IPF_X.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_local_IPF_X.Location = New System.Drawing.Point(108, 331)
        Me.RB_local_IPF_X.Name = "RB_local_IPF_X"
        Me.RB_local_IPF_X.Size = New System.Drawing.Size(32, 19)
        Me.RB_local_IPF_X.TabIndex = 405
        Me.RB_local_IPF_X.Text = "X"
        Me.RB_local_IPF_X.UseVisualStyleBackColor = True
        'Label224
        Me.Label224.AutoSize = True
        Me.Label224.BackColor = System.Drawing.Color.Transparent
        Me.Label224.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label224.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label224.Location = New System.Drawing.Point(13, 332)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(93, 15)
        Me.Label224.TabIndex = 404
        Me.Label224.Text = "Projection Axis:"
        'Panel_local_info_IPF
        Me.Panel_local_info_IPF.BackColor = System.Drawing.Color.Transparent
        Me.Panel_local_info_IPF.Controls.Add(Me.lbl_local_ipf_miller_axis_B)
        Me.Panel_local_info_IPF.Controls.Add(Me.lbl_local_ipf_miller_axis_G)
        Me.Panel_local_info_IPF.Controls.Add(Me.lbl_local_ipf_miller)
        Me.Panel_local_info_IPF.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Panel_local_info_IPF.Location = New System.Drawing.Point(7, 384)
        Me.Panel_local_info_IPF.Name = "Panel_local_info_IPF"
        Me.Panel_local_info_IPF.Size = New System.Drawing.Size(265, 166)
        Me.Panel_local_info_IPF.TabIndex = 403
        'lbl_local_ipf_miller_axis_B
        Me.lbl_local_ipf_miller_axis_B.AutoSize = True
        Me.lbl_local_ipf_miller_axis_B.BackColor = System.Drawing.Color.Transparent
        Me.lbl_local_ipf_miller_axis_B.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_local_ipf_miller_axis_B.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_local_ipf_miller_axis_B.Location = New System.Drawing.Point(3, 41)
        Me.lbl_local_ipf_miller_axis_B.Name = "lbl_local_ipf_miller_axis_B"
        Me.lbl_local_ipf_miller_axis_B.Size = New System.Drawing.Size(95, 15)
        Me.lbl_local_ipf_miller_axis_B.TabIndex = 413
        Me.lbl_local_ipf_miller_axis_B.Text = "( 100 ; 100 ; 100 )"
        Me.lbl_local_ipf_miller_axis_B.Visible = False
        'lbl_local_ipf_miller_axis_G
        Me.lbl_local_ipf_miller_axis_G.AutoSize = True
        Me.lbl_local_ipf_miller_axis_G.BackColor = System.Drawing.Color.Transparent
        Me.lbl_local_ipf_miller_axis_G.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_local_ipf_miller_axis_G.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_local_ipf_miller_axis_G.Location = New System.Drawing.Point(3, 22)
        Me.lbl_local_ipf_miller_axis_G.Name = "lbl_local_ipf_miller_axis_G"
        Me.lbl_local_ipf_miller_axis_G.Size = New System.Drawing.Size(95, 15)
        Me.lbl_local_ipf_miller_axis_G.TabIndex = 412
        Me.lbl_local_ipf_miller_axis_G.Text = "( 100 ; 100 ; 100 )"
        Me.lbl_local_ipf_miller_axis_G.Visible = False
        'lbl_local_ipf_miller
        Me.lbl_local_ipf_miller.AutoSize = True
        Me.lbl_local_ipf_miller.BackColor = System.Drawing.Color.Transparent
        Me.lbl_local_ipf_miller.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_local_ipf_miller.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_local_ipf_miller.Location = New System.Drawing.Point(3, 3)
        Me.lbl_local_ipf_miller.Name = "lbl_local_ipf_miller"
        Me.lbl_local_ipf_miller.Size = New System.Drawing.Size(95, 15)
        Me.lbl_local_ipf_miller.TabIndex = 411
        Me.lbl_local_ipf_miller.Text = "( 100 ; 100 ; 100 )"
        'NumericUpDown1
        Me.NumericUpDown1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown1.Location = New System.Drawing.Point(136, 30)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDown1.TabIndex = 146
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'NumericUpDown2
        Me.NumericUpDown2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown2.Location = New System.Drawing.Point(36, 30)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDown2.TabIndex = 144
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'NumericUpDown3
        Me.NumericUpDown3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown3.Location = New System.Drawing.Point(86, 30)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDown3.TabIndex = 145
        Me.NumericUpDown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'CB_Show_AllP
        Me.CB_Show_AllP.AutoSize = True
        Me.CB_Show_AllP.BackColor = System.Drawing.Color.Transparent
        Me.CB_Show_AllP.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Show_AllP.ForeColor = System.Drawing.Color.Gray
        Me.CB_Show_AllP.Location = New System.Drawing.Point(9, 575)
        Me.CB_Show_AllP.Name = "CB_Show_AllP"
        Me.CB_Show_AllP.Size = New System.Drawing.Size(176, 19)
        Me.CB_Show_AllP.TabIndex = 152
        Me.CB_Show_AllP.Text = "Show All Pixels in the Grain"
        Me.CB_Show_AllP.UseVisualStyleBackColor = False
        'CB_Show_Aver
        Me.CB_Show_Aver.AutoSize = True
        Me.CB_Show_Aver.BackColor = System.Drawing.Color.Transparent
        Me.CB_Show_Aver.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Show_Aver.ForeColor = System.Drawing.Color.OrangeRed
        Me.CB_Show_Aver.Location = New System.Drawing.Point(9, 553)
        Me.CB_Show_Aver.Name = "CB_Show_Aver"
        Me.CB_Show_Aver.Size = New System.Drawing.Size(104, 19)
        Me.CB_Show_Aver.TabIndex = 151
        Me.CB_Show_Aver.Text = "Grain Average"
        Me.CB_Show_Aver.UseVisualStyleBackColor = False
        'CB_Show_Grav
        Me.CB_Show_Grav.AutoSize = True
        Me.CB_Show_Grav.BackColor = System.Drawing.Color.Transparent
        Me.CB_Show_Grav.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Show_Grav.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Show_Grav.Location = New System.Drawing.Point(114, 553)
        Me.CB_Show_Grav.Name = "CB_Show_Grav"
        Me.CB_Show_Grav.Size = New System.Drawing.Size(68, 19)
        Me.CB_Show_Grav.TabIndex = 150
        Me.CB_Show_Grav.Text = "Ref. Or."
        Me.CB_Show_Grav.UseVisualStyleBackColor = False
        'NUD_oneover
        Me.NUD_oneover.BackColor = System.Drawing.Color.Gray
        Me.NUD_oneover.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_oneover.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_oneover.Location = New System.Drawing.Point(193, 574)
        Me.NUD_oneover.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_oneover.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_oneover.Name = "NUD_oneover"
        Me.NUD_oneover.Size = New System.Drawing.Size(55, 20)
        Me.NUD_oneover.TabIndex = 147
        Me.NUD_oneover.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_oneover.Value = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_oneover.Visible = False
        'Label46
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label46.Location = New System.Drawing.Point(9, 33)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(23, 15)
        Me.Label46.TabIndex = 136
        Me.Label46.Text = "hkl"
        'Label47
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label47.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label47.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label47.Location = New System.Drawing.Point(0, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(279, 19)
        Me.Label47.TabIndex = 8
        Me.Label47.Text = "Pole Figure"
        'RBtn_Stereo
        Me.RBtn_Stereo.AutoSize = True
        Me.RBtn_Stereo.Checked = True
        Me.RBtn_Stereo.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Stereo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Stereo.Location = New System.Drawing.Point(17, 582)
        Me.RBtn_Stereo.Name = "RBtn_Stereo"
        Me.RBtn_Stereo.Size = New System.Drawing.Size(104, 19)
        Me.RBtn_Stereo.TabIndex = 148
        Me.RBtn_Stereo.TabStop = True
        Me.RBtn_Stereo.Text = "Stereographic"
        Me.RBtn_Stereo.UseVisualStyleBackColor = True
        Me.RBtn_Stereo.Visible = False
        'RBtn_Equal_Area
        Me.RBtn_Equal_Area.AutoSize = True
        Me.RBtn_Equal_Area.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Equal_Area.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Equal_Area.Location = New System.Drawing.Point(122, 583)
        Me.RBtn_Equal_Area.Name = "RBtn_Equal_Area"
        Me.RBtn_Equal_Area.Size = New System.Drawing.Size(84, 19)
        Me.RBtn_Equal_Area.TabIndex = 149
        Me.RBtn_Equal_Area.Text = "Equal Area"
        Me.RBtn_Equal_Area.UseVisualStyleBackColor = True
        Me.RBtn_Equal_Area.Visible = False
        'PictureBox_torvatro
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(218, 57)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 552
        Me.PictureBox_torvatro.TabStop = False
        'ECCI_Diffraction_Condition
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1875, 848)
        Me.Controls.Add(Me.Panel48)
        Me.Controls.Add(Me.NUD_step_Angle)
        Me.Controls.Add(Me.NUD_Xmin)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.NUD_Xmax)
        Me.Controls.Add(Me.NUD_Ymax)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Calculer)
        Me.Controls.Add(Me.NUD_Ymin)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Panel_Camera)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.MaximizeBox = False
        Me.Name = "ECCI_Diffraction_Condition"
        Me.Text = " - ECCI Diffraction Conditions"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ga, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_be, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_al, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_cc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_bb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_aa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_tilt_ini, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_ini, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_K, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_tension, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Camera.ResumeLayout(False)
        Me.Panel_Camera.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.NUD_Xmin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Xmax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ymax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ymin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.NUD_max_indices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_fact_struct_limit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dhkl_limit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_step_Angle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.Tab_PATTERN.ResumeLayout(False)
        Me.Tab_PATTERN.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_pattern_sim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel48.ResumeLayout(False)
        Me.Panel48.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PB_FDP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_w, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_v, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_u, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_om, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_local_IPF_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_local_IPF_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_local_IPF_Y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_local_info_IPF.ResumeLayout(False)
        Me.Panel_local_info_IPF.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_oneover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
