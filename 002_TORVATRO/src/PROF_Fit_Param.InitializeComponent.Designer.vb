Partial Class PROF_Fit_Param
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PROF_Fit_Param))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel_Hexa = New System.Windows.Forms.Panel()
        Me.tb_calc_mbw = New System.Windows.Forms.TextBox()
        Me.tb_calc_mbt = New System.Windows.Forms.TextBox()
        Me.tb_calc_mbv = New System.Windows.Forms.TextBox()
        Me.tb_calc_mbl = New System.Windows.Forms.TextBox()
        Me.tb_calc_mbi = New System.Windows.Forms.TextBox()
        Me.tb_calc_mbk = New System.Windows.Forms.TextBox()
        Me.Label375 = New System.Windows.Forms.Label()
        Me.Label376 = New System.Windows.Forms.Label()
        Me.tb_calc_mbu = New System.Windows.Forms.TextBox()
        Me.tb_calc_mbh = New System.Windows.Forms.TextBox()
        Me.tb_calc_MW = New System.Windows.Forms.TextBox()
        Me.tb_calc_MV = New System.Windows.Forms.TextBox()
        Me.tb_calc_ML = New System.Windows.Forms.TextBox()
        Me.tb_calc_MK = New System.Windows.Forms.TextBox()
        Me.Label373 = New System.Windows.Forms.Label()
        Me.Label374 = New System.Windows.Forms.Label()
        Me.tb_calc_MU = New System.Windows.Forms.TextBox()
        Me.tb_calc_MH = New System.Windows.Forms.TextBox()
        Me.tb_calc_ca = New System.Windows.Forms.TextBox()
        Me.btn_calc_ay = New System.Windows.Forms.Button()
        Me.btn_calc_ax = New System.Windows.Forms.Button()
        Me.rb_calc_ay = New System.Windows.Forms.RadioButton()
        Me.rb_calc_ax = New System.Windows.Forms.RadioButton()
        Me.btn_millerbravais_to_cart = New System.Windows.Forms.Button()
        Me.tb_calc_dz = New System.Windows.Forms.TextBox()
        Me.tb_calc_dy = New System.Windows.Forms.TextBox()
        Me.tb_calc_w = New System.Windows.Forms.TextBox()
        Me.tb_calc_pz = New System.Windows.Forms.TextBox()
        Me.tb_calc_t = New System.Windows.Forms.TextBox()
        Me.tb_calc_v = New System.Windows.Forms.TextBox()
        Me.tb_calc_l = New System.Windows.Forms.TextBox()
        Me.tb_calc_i = New System.Windows.Forms.TextBox()
        Me.tb_calc_py = New System.Windows.Forms.TextBox()
        Me.tb_calc_k = New System.Windows.Forms.TextBox()
        Me.Label366 = New System.Windows.Forms.Label()
        Me.Label372 = New System.Windows.Forms.Label()
        Me.Label380 = New System.Windows.Forms.Label()
        Me.Label379 = New System.Windows.Forms.Label()
        Me.Label378 = New System.Windows.Forms.Label()
        Me.Label381 = New System.Windows.Forms.Label()
        Me.Label377 = New System.Windows.Forms.Label()
        Me.Label368 = New System.Windows.Forms.Label()
        Me.Label369 = New System.Windows.Forms.Label()
        Me.Label370 = New System.Windows.Forms.Label()
        Me.tb_calc_dx = New System.Windows.Forms.TextBox()
        Me.tb_calc_px = New System.Windows.Forms.TextBox()
        Me.tb_calc_u = New System.Windows.Forms.TextBox()
        Me.tb_calc_h = New System.Windows.Forms.TextBox()
        Me.Label_Hexa = New System.Windows.Forms.Label()
        Me.Panel_Disor = New System.Windows.Forms.Panel()
        Me.Btn_Disorientation = New System.Windows.Forms.Button()
        Me.CB_Structure_calc = New System.Windows.Forms.ComboBox()
        Me.Label352 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lbl_desomat = New System.Windows.Forms.Label()
        Me.label_desomat = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Lbl_Angle_Axis = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label349 = New System.Windows.Forms.Label()
        Me.Label350 = New System.Windows.Forms.Label()
        Me.Label351 = New System.Windows.Forms.Label()
        Me.TB_P0_B = New System.Windows.Forms.TextBox()
        Me.TB_P1_B = New System.Windows.Forms.TextBox()
        Me.TB_P2_B = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label345 = New System.Windows.Forms.Label()
        Me.Label347 = New System.Windows.Forms.Label()
        Me.TB_P0_A = New System.Windows.Forms.TextBox()
        Me.Tb_P1_A = New System.Windows.Forms.TextBox()
        Me.TB_P2_A = New System.Windows.Forms.TextBox()
        Me.Label348 = New System.Windows.Forms.Label()
        Me.Label_Disor = New System.Windows.Forms.Label()
        Me.Panel_Axis = New System.Windows.Forms.Panel()
        Me.btn_From_AA = New System.Windows.Forms.Button()
        Me.TB_AA4 = New System.Windows.Forms.TextBox()
        Me.TB_AA3 = New System.Windows.Forms.TextBox()
        Me.TB_AA4_R = New System.Windows.Forms.TextBox()
        Me.TB_AA2 = New System.Windows.Forms.TextBox()
        Me.TB_AA3_R = New System.Windows.Forms.TextBox()
        Me.TB_AA2_R = New System.Windows.Forms.TextBox()
        Me.Label356 = New System.Windows.Forms.Label()
        Me.Label357 = New System.Windows.Forms.Label()
        Me.TB_AA1 = New System.Windows.Forms.TextBox()
        Me.TB_AA1_R = New System.Windows.Forms.TextBox()
        Me.Label_axis = New System.Windows.Forms.Label()
        Me.Panel_Quaternion = New System.Windows.Forms.Panel()
        Me.btn_From_Quat = New System.Windows.Forms.Button()
        Me.TB_q4 = New System.Windows.Forms.TextBox()
        Me.TB_q4_R = New System.Windows.Forms.TextBox()
        Me.TB_q3 = New System.Windows.Forms.TextBox()
        Me.TB_q2 = New System.Windows.Forms.TextBox()
        Me.TB_q3_R = New System.Windows.Forms.TextBox()
        Me.TB_q2_R = New System.Windows.Forms.TextBox()
        Me.Label354 = New System.Windows.Forms.Label()
        Me.Label355 = New System.Windows.Forms.Label()
        Me.TB_q1 = New System.Windows.Forms.TextBox()
        Me.TB_q1_R = New System.Windows.Forms.TextBox()
        Me.Label_Quaternion = New System.Windows.Forms.Label()
        Me.Panel_Euler = New System.Windows.Forms.Panel()
        Me.btn_From_Euler = New System.Windows.Forms.Button()
        Me.TB_P2_R = New System.Windows.Forms.TextBox()
        Me.TB_P0_R = New System.Windows.Forms.TextBox()
        Me.TB_P2 = New System.Windows.Forms.TextBox()
        Me.TB_P0 = New System.Windows.Forms.TextBox()
        Me.Label353 = New System.Windows.Forms.Label()
        Me.lbl_eulmin = New System.Windows.Forms.Label()
        Me.TB_P1_R = New System.Windows.Forms.TextBox()
        Me.TB_P1 = New System.Windows.Forms.TextBox()
        Me.Label_Euler = New System.Windows.Forms.Label()
        Me.Panel_Miller = New System.Windows.Forms.Panel()
        Me.btn_From_Miller = New System.Windows.Forms.Button()
        Me.TB_Mw_R = New System.Windows.Forms.TextBox()
        Me.TB_Mv_R = New System.Windows.Forms.TextBox()
        Me.TB_Mw = New System.Windows.Forms.TextBox()
        Me.TB_Ml_R = New System.Windows.Forms.TextBox()
        Me.TB_Mv = New System.Windows.Forms.TextBox()
        Me.TB_Ml = New System.Windows.Forms.TextBox()
        Me.TB_Mk_R = New System.Windows.Forms.TextBox()
        Me.TB_Mk = New System.Windows.Forms.TextBox()
        Me.Label337 = New System.Windows.Forms.Label()
        Me.Label338 = New System.Windows.Forms.Label()
        Me.Label339 = New System.Windows.Forms.Label()
        Me.Label340 = New System.Windows.Forms.Label()
        Me.TB_Mu_R = New System.Windows.Forms.TextBox()
        Me.TB_Mh_R = New System.Windows.Forms.TextBox()
        Me.TB_Mu = New System.Windows.Forms.TextBox()
        Me.TB_Mh = New System.Windows.Forms.TextBox()
        Me.Label_Miller = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel_Crystal_Param = New System.Windows.Forms.Panel()
        Me.CB_crystal_param = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.NUD_ga = New System.Windows.Forms.NumericUpDown()
        Me.NUD_be = New System.Windows.Forms.NumericUpDown()
        Me.NUD_al = New System.Windows.Forms.NumericUpDown()
        Me.NUD_cc = New System.Windows.Forms.NumericUpDown()
        Me.NUD_bb = New System.Windows.Forms.NumericUpDown()
        Me.NUD_aa = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label_crystal_param = New System.Windows.Forms.Label()
        Me.Panel_strain_lattice = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbl_ROT_R_to_S_2 = New System.Windows.Forms.Label()
        Me.lbl_ROT_R_to_S_3 = New System.Windows.Forms.Label()
        Me.lbl_ROT_R_to_S_1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel_rot_strain = New System.Windows.Forms.Panel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.RB_Input_Strain = New System.Windows.Forms.RadioButton()
        Me.RB_Input_DispGrad = New System.Windows.Forms.RadioButton()
        Me.TB_22 = New System.Windows.Forms.TextBox()
        Me.TB_21 = New System.Windows.Forms.TextBox()
        Me.TB_20 = New System.Windows.Forms.TextBox()
        Me.TB_12 = New System.Windows.Forms.TextBox()
        Me.TB_11 = New System.Windows.Forms.TextBox()
        Me.TB_02 = New System.Windows.Forms.TextBox()
        Me.TB_01 = New System.Windows.Forms.TextBox()
        Me.TB_10 = New System.Windows.Forms.TextBox()
        Me.TB_00 = New System.Windows.Forms.TextBox()
        Me.TB_phi2 = New System.Windows.Forms.TextBox()
        Me.TB_phi0 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TB_phi1 = New System.Windows.Forms.TextBox()
        Me.btn_strain_lattice = New System.Windows.Forms.Button()
        Me.TB_gaa = New System.Windows.Forms.TextBox()
        Me.TB_bee = New System.Windows.Forms.TextBox()
        Me.TB_ga = New System.Windows.Forms.TextBox()
        Me.TB_ccc = New System.Windows.Forms.TextBox()
        Me.TB_be = New System.Windows.Forms.TextBox()
        Me.TB_cc = New System.Windows.Forms.TextBox()
        Me.TB_bbb = New System.Windows.Forms.TextBox()
        Me.TB_bb = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TB_all = New System.Windows.Forms.TextBox()
        Me.TB_aaa = New System.Windows.Forms.TextBox()
        Me.TB_al = New System.Windows.Forms.TextBox()
        Me.TB_aa = New System.Windows.Forms.TextBox()
        Me.Label_strain_lattice = New System.Windows.Forms.Label()
        Me.Panel_disor_sample = New System.Windows.Forms.Panel()
        Me.RB_rad = New System.Windows.Forms.RadioButton()
        Me.RB_deg = New System.Windows.Forms.RadioButton()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.NUD_rot_Z = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_Y = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_X = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btn_calculate_disor_sample = New System.Windows.Forms.Button()
        Me.CB_crystalsym = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lbl_disor_sample = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Panel4.SuspendLayout()
        Me.Panel_Hexa.SuspendLayout()
        Me.Panel_Disor.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel_Axis.SuspendLayout()
        Me.Panel_Quaternion.SuspendLayout()
        Me.Panel_Euler.SuspendLayout()
        Me.Panel_Miller.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel_Crystal_Param.SuspendLayout()
        CType(Me.NUD_ga, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_be, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_al, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_cc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_bb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_aa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_strain_lattice.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel_rot_strain.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel_disor_sample.SuspendLayout()
        CType(Me.NUD_rot_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(773, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 743)
        Me.Panel4.TabIndex = 393
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 742)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1, 1)
        Me.Panel3.TabIndex = 391
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 743)
        Me.Panel5.TabIndex = 411
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 742)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(772, 1)
        Me.Panel6.TabIndex = 412
        '
        'Panel_Hexa
        '
        Me.Panel_Hexa.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_mbw)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_mbt)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_mbv)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_mbl)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_mbi)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_mbk)
        Me.Panel_Hexa.Controls.Add(Me.Label375)
        Me.Panel_Hexa.Controls.Add(Me.Label376)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_mbu)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_mbh)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_MW)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_MV)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_ML)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_MK)
        Me.Panel_Hexa.Controls.Add(Me.Label373)
        Me.Panel_Hexa.Controls.Add(Me.Label374)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_MU)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_MH)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_ca)
        Me.Panel_Hexa.Controls.Add(Me.btn_calc_ay)
        Me.Panel_Hexa.Controls.Add(Me.btn_calc_ax)
        Me.Panel_Hexa.Controls.Add(Me.rb_calc_ay)
        Me.Panel_Hexa.Controls.Add(Me.rb_calc_ax)
        Me.Panel_Hexa.Controls.Add(Me.btn_millerbravais_to_cart)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_dz)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_dy)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_w)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_pz)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_t)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_v)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_l)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_i)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_py)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_k)
        Me.Panel_Hexa.Controls.Add(Me.Label366)
        Me.Panel_Hexa.Controls.Add(Me.Label372)
        Me.Panel_Hexa.Controls.Add(Me.Label380)
        Me.Panel_Hexa.Controls.Add(Me.Label379)
        Me.Panel_Hexa.Controls.Add(Me.Label378)
        Me.Panel_Hexa.Controls.Add(Me.Label381)
        Me.Panel_Hexa.Controls.Add(Me.Label377)
        Me.Panel_Hexa.Controls.Add(Me.Label368)
        Me.Panel_Hexa.Controls.Add(Me.Label369)
        Me.Panel_Hexa.Controls.Add(Me.Label370)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_dx)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_px)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_u)
        Me.Panel_Hexa.Controls.Add(Me.tb_calc_h)
        Me.Panel_Hexa.Controls.Add(Me.Label_Hexa)
        Me.Panel_Hexa.Location = New System.Drawing.Point(3, 426)
        Me.Panel_Hexa.Name = "Panel_Hexa"
        Me.Panel_Hexa.Size = New System.Drawing.Size(738, 241)
        Me.Panel_Hexa.TabIndex = 503
        '
        'tb_calc_mbw
        '
        Me.tb_calc_mbw.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_mbw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_mbw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_mbw.Location = New System.Drawing.Point(659, 71)
        Me.tb_calc_mbw.Name = "tb_calc_mbw"
        Me.tb_calc_mbw.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_mbw.TabIndex = 500
        Me.tb_calc_mbw.Text = "0"
        Me.tb_calc_mbw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_mbt
        '
        Me.tb_calc_mbt.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_mbt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_mbt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_mbt.Location = New System.Drawing.Point(603, 71)
        Me.tb_calc_mbt.Name = "tb_calc_mbt"
        Me.tb_calc_mbt.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_mbt.TabIndex = 496
        Me.tb_calc_mbt.Text = "-2"
        Me.tb_calc_mbt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_mbv
        '
        Me.tb_calc_mbv.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_mbv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_mbv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_mbv.Location = New System.Drawing.Point(547, 71)
        Me.tb_calc_mbv.Name = "tb_calc_mbv"
        Me.tb_calc_mbv.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_mbv.TabIndex = 495
        Me.tb_calc_mbv.Text = "1"
        Me.tb_calc_mbv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_mbl
        '
        Me.tb_calc_mbl.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_mbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_mbl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_mbl.Location = New System.Drawing.Point(659, 46)
        Me.tb_calc_mbl.Name = "tb_calc_mbl"
        Me.tb_calc_mbl.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_mbl.TabIndex = 499
        Me.tb_calc_mbl.Text = "0"
        Me.tb_calc_mbl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_mbi
        '
        Me.tb_calc_mbi.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_mbi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_mbi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_mbi.Location = New System.Drawing.Point(603, 46)
        Me.tb_calc_mbi.Name = "tb_calc_mbi"
        Me.tb_calc_mbi.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_mbi.TabIndex = 497
        Me.tb_calc_mbi.Text = "-1"
        Me.tb_calc_mbi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_mbk
        '
        Me.tb_calc_mbk.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_mbk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_mbk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_mbk.Location = New System.Drawing.Point(547, 46)
        Me.tb_calc_mbk.Name = "tb_calc_mbk"
        Me.tb_calc_mbk.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_mbk.TabIndex = 498
        Me.tb_calc_mbk.Text = "0"
        Me.tb_calc_mbk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label375
        '
        Me.Label375.AutoSize = True
        Me.Label375.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label375.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label375.Location = New System.Drawing.Point(414, 72)
        Me.Label375.Name = "Label375"
        Me.Label375.Size = New System.Drawing.Size(70, 15)
        Me.Label375.TabIndex = 493
        Me.Label375.Text = "[ u , v , t , w ]"
        '
        'Label376
        '
        Me.Label376.AutoSize = True
        Me.Label376.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label376.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label376.Location = New System.Drawing.Point(420, 48)
        Me.Label376.Name = "Label376"
        Me.Label376.Size = New System.Drawing.Size(64, 15)
        Me.Label376.TabIndex = 494
        Me.Label376.Text = "( h , k, i , l )"
        '
        'tb_calc_mbu
        '
        Me.tb_calc_mbu.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_mbu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_mbu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_mbu.Location = New System.Drawing.Point(491, 71)
        Me.tb_calc_mbu.Name = "tb_calc_mbu"
        Me.tb_calc_mbu.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_mbu.TabIndex = 491
        Me.tb_calc_mbu.Text = "1"
        Me.tb_calc_mbu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_mbh
        '
        Me.tb_calc_mbh.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_mbh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_mbh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_mbh.Location = New System.Drawing.Point(491, 46)
        Me.tb_calc_mbh.Name = "tb_calc_mbh"
        Me.tb_calc_mbh.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_mbh.TabIndex = 492
        Me.tb_calc_mbh.Text = "1"
        Me.tb_calc_mbh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_MW
        '
        Me.tb_calc_MW.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_MW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_MW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_MW.Location = New System.Drawing.Point(603, 137)
        Me.tb_calc_MW.Name = "tb_calc_MW"
        Me.tb_calc_MW.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_MW.TabIndex = 490
        Me.tb_calc_MW.Text = "1"
        Me.tb_calc_MW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_MV
        '
        Me.tb_calc_MV.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_MV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_MV.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_MV.Location = New System.Drawing.Point(547, 137)
        Me.tb_calc_MV.Name = "tb_calc_MV"
        Me.tb_calc_MV.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_MV.TabIndex = 487
        Me.tb_calc_MV.Text = "1"
        Me.tb_calc_MV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_ML
        '
        Me.tb_calc_ML.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_ML.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_ML.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_ML.Location = New System.Drawing.Point(603, 112)
        Me.tb_calc_ML.Name = "tb_calc_ML"
        Me.tb_calc_ML.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_ML.TabIndex = 489
        Me.tb_calc_ML.Text = "0"
        Me.tb_calc_ML.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_MK
        '
        Me.tb_calc_MK.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_MK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_MK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_MK.Location = New System.Drawing.Point(547, 112)
        Me.tb_calc_MK.Name = "tb_calc_MK"
        Me.tb_calc_MK.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_MK.TabIndex = 488
        Me.tb_calc_MK.Text = "0"
        Me.tb_calc_MK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label373
        '
        Me.Label373.AutoSize = True
        Me.Label373.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label373.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label373.Location = New System.Drawing.Point(420, 138)
        Me.Label373.Name = "Label373"
        Me.Label373.Size = New System.Drawing.Size(64, 15)
        Me.Label373.TabIndex = 485
        Me.Label373.Text = "[ U , V , W ]"
        '
        'Label374
        '
        Me.Label374.AutoSize = True
        Me.Label374.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label374.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label374.Location = New System.Drawing.Point(421, 114)
        Me.Label374.Name = "Label374"
        Me.Label374.Size = New System.Drawing.Size(63, 15)
        Me.Label374.TabIndex = 486
        Me.Label374.Text = "( H , K , L )"
        '
        'tb_calc_MU
        '
        Me.tb_calc_MU.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_MU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_MU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_MU.Location = New System.Drawing.Point(491, 137)
        Me.tb_calc_MU.Name = "tb_calc_MU"
        Me.tb_calc_MU.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_MU.TabIndex = 483
        Me.tb_calc_MU.Text = "1"
        Me.tb_calc_MU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_MH
        '
        Me.tb_calc_MH.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_MH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_MH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_MH.Location = New System.Drawing.Point(491, 112)
        Me.tb_calc_MH.Name = "tb_calc_MH"
        Me.tb_calc_MH.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_MH.TabIndex = 484
        Me.tb_calc_MH.Text = "1"
        Me.tb_calc_MH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_ca
        '
        Me.tb_calc_ca.BackColor = System.Drawing.Color.DodgerBlue
        Me.tb_calc_ca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_ca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_ca.Location = New System.Drawing.Point(91, 104)
        Me.tb_calc_ca.Name = "tb_calc_ca"
        Me.tb_calc_ca.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_ca.TabIndex = 482
        Me.tb_calc_ca.Text = "1.63"
        Me.tb_calc_ca.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_calc_ay
        '
        Me.btn_calc_ay.BackColor = System.Drawing.Color.Transparent
        Me.btn_calc_ay.BackgroundImage = My.Resources.Resources.Y_A
        Me.btn_calc_ay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_calc_ay.FlatAppearance.BorderSize = 0
        Me.btn_calc_ay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_calc_ay.Location = New System.Drawing.Point(176, 156)
        Me.btn_calc_ay.Name = "btn_calc_ay"
        Me.btn_calc_ay.Size = New System.Drawing.Size(60, 60)
        Me.btn_calc_ay.TabIndex = 480
        Me.btn_calc_ay.UseVisualStyleBackColor = False
        '
        'btn_calc_ax
        '
        Me.btn_calc_ax.BackColor = System.Drawing.Color.Transparent
        Me.btn_calc_ax.BackgroundImage = My.Resources.Resources.X_A
        Me.btn_calc_ax.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_calc_ax.FlatAppearance.BorderSize = 0
        Me.btn_calc_ax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_calc_ax.Location = New System.Drawing.Point(90, 156)
        Me.btn_calc_ax.Name = "btn_calc_ax"
        Me.btn_calc_ax.Size = New System.Drawing.Size(60, 60)
        Me.btn_calc_ax.TabIndex = 481
        Me.btn_calc_ax.UseVisualStyleBackColor = False
        '
        'rb_calc_ay
        '
        Me.rb_calc_ay.AutoSize = True
        Me.rb_calc_ay.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.rb_calc_ay.Location = New System.Drawing.Point(156, 180)
        Me.rb_calc_ay.Name = "rb_calc_ay"
        Me.rb_calc_ay.Size = New System.Drawing.Size(14, 13)
        Me.rb_calc_ay.TabIndex = 479
        Me.rb_calc_ay.UseVisualStyleBackColor = True
        '
        'rb_calc_ax
        '
        Me.rb_calc_ax.AutoSize = True
        Me.rb_calc_ax.Checked = True
        Me.rb_calc_ax.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.rb_calc_ax.Location = New System.Drawing.Point(70, 180)
        Me.rb_calc_ax.Name = "rb_calc_ax"
        Me.rb_calc_ax.Size = New System.Drawing.Size(14, 13)
        Me.rb_calc_ax.TabIndex = 478
        Me.rb_calc_ax.TabStop = True
        Me.rb_calc_ax.UseVisualStyleBackColor = True
        '
        'btn_millerbravais_to_cart
        '
        Me.btn_millerbravais_to_cart.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_millerbravais_to_cart.FlatAppearance.BorderSize = 0
        Me.btn_millerbravais_to_cart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_millerbravais_to_cart.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_millerbravais_to_cart.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_millerbravais_to_cart.Location = New System.Drawing.Point(326, 42)
        Me.btn_millerbravais_to_cart.Name = "btn_millerbravais_to_cart"
        Me.btn_millerbravais_to_cart.Size = New System.Drawing.Size(64, 180)
        Me.btn_millerbravais_to_cart.TabIndex = 477
        Me.btn_millerbravais_to_cart.Text = "Convert"
        Me.btn_millerbravais_to_cart.UseVisualStyleBackColor = False
        '
        'tb_calc_dz
        '
        Me.tb_calc_dz.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_dz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_dz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_dz.Location = New System.Drawing.Point(603, 206)
        Me.tb_calc_dz.Name = "tb_calc_dz"
        Me.tb_calc_dz.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_dz.TabIndex = 475
        Me.tb_calc_dz.Text = "1"
        Me.tb_calc_dz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_dy
        '
        Me.tb_calc_dy.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_dy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_dy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_dy.Location = New System.Drawing.Point(547, 206)
        Me.tb_calc_dy.Name = "tb_calc_dy"
        Me.tb_calc_dy.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_dy.TabIndex = 469
        Me.tb_calc_dy.Text = "1"
        Me.tb_calc_dy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_w
        '
        Me.tb_calc_w.BackColor = System.Drawing.Color.DodgerBlue
        Me.tb_calc_w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_w.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_w.Location = New System.Drawing.Point(259, 67)
        Me.tb_calc_w.Name = "tb_calc_w"
        Me.tb_calc_w.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_w.TabIndex = 476
        Me.tb_calc_w.Text = "0"
        Me.tb_calc_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_pz
        '
        Me.tb_calc_pz.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_pz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_pz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_pz.Location = New System.Drawing.Point(603, 181)
        Me.tb_calc_pz.Name = "tb_calc_pz"
        Me.tb_calc_pz.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_pz.TabIndex = 473
        Me.tb_calc_pz.Text = "0"
        Me.tb_calc_pz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_t
        '
        Me.tb_calc_t.BackColor = System.Drawing.Color.DodgerBlue
        Me.tb_calc_t.Enabled = False
        Me.tb_calc_t.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_t.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_t.Location = New System.Drawing.Point(203, 67)
        Me.tb_calc_t.Name = "tb_calc_t"
        Me.tb_calc_t.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_t.TabIndex = 470
        Me.tb_calc_t.Text = "-2"
        Me.tb_calc_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_v
        '
        Me.tb_calc_v.BackColor = System.Drawing.Color.DodgerBlue
        Me.tb_calc_v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_v.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_v.Location = New System.Drawing.Point(147, 67)
        Me.tb_calc_v.Name = "tb_calc_v"
        Me.tb_calc_v.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_v.TabIndex = 470
        Me.tb_calc_v.Text = "1"
        Me.tb_calc_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_l
        '
        Me.tb_calc_l.BackColor = System.Drawing.Color.DodgerBlue
        Me.tb_calc_l.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_l.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_l.Location = New System.Drawing.Point(259, 42)
        Me.tb_calc_l.Name = "tb_calc_l"
        Me.tb_calc_l.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_l.TabIndex = 474
        Me.tb_calc_l.Text = "0"
        Me.tb_calc_l.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_i
        '
        Me.tb_calc_i.BackColor = System.Drawing.Color.DodgerBlue
        Me.tb_calc_i.Enabled = False
        Me.tb_calc_i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_i.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_i.Location = New System.Drawing.Point(203, 42)
        Me.tb_calc_i.Name = "tb_calc_i"
        Me.tb_calc_i.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_i.TabIndex = 472
        Me.tb_calc_i.Text = "-1"
        Me.tb_calc_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_py
        '
        Me.tb_calc_py.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_py.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_py.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_py.Location = New System.Drawing.Point(547, 181)
        Me.tb_calc_py.Name = "tb_calc_py"
        Me.tb_calc_py.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_py.TabIndex = 471
        Me.tb_calc_py.Text = "0"
        Me.tb_calc_py.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_k
        '
        Me.tb_calc_k.BackColor = System.Drawing.Color.DodgerBlue
        Me.tb_calc_k.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_k.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_k.Location = New System.Drawing.Point(147, 42)
        Me.tb_calc_k.Name = "tb_calc_k"
        Me.tb_calc_k.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_k.TabIndex = 472
        Me.tb_calc_k.Text = "0"
        Me.tb_calc_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label366
        '
        Me.Label366.AutoSize = True
        Me.Label366.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label366.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label366.Location = New System.Drawing.Point(430, 207)
        Me.Label366.Name = "Label366"
        Me.Label366.Size = New System.Drawing.Size(54, 15)
        Me.Label366.TabIndex = 466
        Me.Label366.Text = "[ x , y , z ]"
        '
        'Label372
        '
        Me.Label372.AutoSize = True
        Me.Label372.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label372.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label372.Location = New System.Drawing.Point(58, 105)
        Me.Label372.Name = "Label372"
        Me.Label372.Size = New System.Drawing.Size(26, 15)
        Me.Label372.TabIndex = 465
        Me.Label372.Text = "c/a:"
        '
        'Label380
        '
        Me.Label380.AutoSize = True
        Me.Label380.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label380.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label380.Location = New System.Drawing.Point(491, 28)
        Me.Label380.Name = "Label380"
        Me.Label380.Size = New System.Drawing.Size(206, 15)
        Me.Label380.TabIndex = 465
        Me.Label380.Text = "Miller-Bravais Indices (Convention 2)"
        '
        'Label379
        '
        Me.Label379.AutoSize = True
        Me.Label379.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label379.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label379.Location = New System.Drawing.Point(488, 96)
        Me.Label379.Name = "Label379"
        Me.Label379.Size = New System.Drawing.Size(80, 15)
        Me.Label379.TabIndex = 465
        Me.Label379.Text = "Miller Indices"
        '
        'Label378
        '
        Me.Label378.AutoSize = True
        Me.Label378.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label378.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label378.Location = New System.Drawing.Point(488, 163)
        Me.Label378.Name = "Label378"
        Me.Label378.Size = New System.Drawing.Size(178, 15)
        Me.Label378.TabIndex = 465
        Me.Label378.Text = "Orthonormal coordinate system"
        '
        'Label381
        '
        Me.Label381.AutoSize = True
        Me.Label381.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label381.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label381.Location = New System.Drawing.Point(17, 139)
        Me.Label381.Name = "Label381"
        Me.Label381.Size = New System.Drawing.Size(135, 15)
        Me.Label381.TabIndex = 465
        Me.Label381.Text = "Hexagonal conventions"
        '
        'Label377
        '
        Me.Label377.AutoSize = True
        Me.Label377.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label377.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label377.Location = New System.Drawing.Point(14, 23)
        Me.Label377.Name = "Label377"
        Me.Label377.Size = New System.Drawing.Size(206, 15)
        Me.Label377.TabIndex = 465
        Me.Label377.Text = "Miller-Bravais Indices (Convention 1)"
        '
        'Label368
        '
        Me.Label368.AutoSize = True
        Me.Label368.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label368.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label368.Location = New System.Drawing.Point(14, 68)
        Me.Label368.Name = "Label368"
        Me.Label368.Size = New System.Drawing.Size(70, 15)
        Me.Label368.TabIndex = 465
        Me.Label368.Text = "[ u , v , t , w ]"
        '
        'Label369
        '
        Me.Label369.AutoSize = True
        Me.Label369.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label369.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label369.Location = New System.Drawing.Point(428, 183)
        Me.Label369.Name = "Label369"
        Me.Label369.Size = New System.Drawing.Size(56, 15)
        Me.Label369.TabIndex = 467
        Me.Label369.Text = "( x , y , z )"
        '
        'Label370
        '
        Me.Label370.AutoSize = True
        Me.Label370.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label370.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label370.Location = New System.Drawing.Point(20, 44)
        Me.Label370.Name = "Label370"
        Me.Label370.Size = New System.Drawing.Size(64, 15)
        Me.Label370.TabIndex = 468
        Me.Label370.Text = "( h , k, i , l )"
        '
        'tb_calc_dx
        '
        Me.tb_calc_dx.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_dx.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_dx.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_dx.Location = New System.Drawing.Point(491, 206)
        Me.tb_calc_dx.Name = "tb_calc_dx"
        Me.tb_calc_dx.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_dx.TabIndex = 462
        Me.tb_calc_dx.Text = "1"
        Me.tb_calc_dx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_px
        '
        Me.tb_calc_px.BackColor = System.Drawing.Color.Honeydew
        Me.tb_calc_px.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_px.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_px.Location = New System.Drawing.Point(491, 181)
        Me.tb_calc_px.Name = "tb_calc_px"
        Me.tb_calc_px.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_px.TabIndex = 464
        Me.tb_calc_px.Text = "1"
        Me.tb_calc_px.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_u
        '
        Me.tb_calc_u.BackColor = System.Drawing.Color.DodgerBlue
        Me.tb_calc_u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_u.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_u.Location = New System.Drawing.Point(91, 67)
        Me.tb_calc_u.Name = "tb_calc_u"
        Me.tb_calc_u.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_u.TabIndex = 461
        Me.tb_calc_u.Text = "1"
        Me.tb_calc_u.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tb_calc_h
        '
        Me.tb_calc_h.BackColor = System.Drawing.Color.DodgerBlue
        Me.tb_calc_h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_calc_h.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.tb_calc_h.Location = New System.Drawing.Point(91, 42)
        Me.tb_calc_h.Name = "tb_calc_h"
        Me.tb_calc_h.Size = New System.Drawing.Size(50, 20)
        Me.tb_calc_h.TabIndex = 463
        Me.tb_calc_h.Text = "1"
        Me.tb_calc_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Hexa
        '
        Me.Label_Hexa.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Hexa.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Hexa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Hexa.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Hexa.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Hexa.Location = New System.Drawing.Point(0, 0)
        Me.Label_Hexa.Name = "Label_Hexa"
        Me.Label_Hexa.Size = New System.Drawing.Size(738, 19)
        Me.Label_Hexa.TabIndex = 42
        Me.Label_Hexa.Text = "Hexagonal Convertions"
        Me.Label_Hexa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Disor
        '
        Me.Panel_Disor.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Disor.Controls.Add(Me.Btn_Disorientation)
        Me.Panel_Disor.Controls.Add(Me.CB_Structure_calc)
        Me.Panel_Disor.Controls.Add(Me.Label352)
        Me.Panel_Disor.Controls.Add(Me.GroupBox4)
        Me.Panel_Disor.Controls.Add(Me.GroupBox7)
        Me.Panel_Disor.Controls.Add(Me.GroupBox6)
        Me.Panel_Disor.Controls.Add(Me.GroupBox5)
        Me.Panel_Disor.Controls.Add(Me.Label_Disor)
        Me.Panel_Disor.Location = New System.Drawing.Point(3, 402)
        Me.Panel_Disor.Name = "Panel_Disor"
        Me.Panel_Disor.Size = New System.Drawing.Size(738, 18)
        Me.Panel_Disor.TabIndex = 502
        '
        'Btn_Disorientation
        '
        Me.Btn_Disorientation.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Disorientation.FlatAppearance.BorderSize = 0
        Me.Btn_Disorientation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Disorientation.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Disorientation.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Disorientation.Location = New System.Drawing.Point(318, 79)
        Me.Btn_Disorientation.Name = "Btn_Disorientation"
        Me.Btn_Disorientation.Size = New System.Drawing.Size(101, 57)
        Me.Btn_Disorientation.TabIndex = 467
        Me.Btn_Disorientation.Text = "Calculate"
        Me.Btn_Disorientation.UseVisualStyleBackColor = False
        '
        'CB_Structure_calc
        '
        Me.CB_Structure_calc.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Structure_calc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Structure_calc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Structure_calc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Structure_calc.FormattingEnabled = True
        Me.CB_Structure_calc.Items.AddRange(New Object() {"Cubic", "Hexagonal", "Tetragonal", "Orthorhombic", "Monoclinic", "Triclinic"})
        Me.CB_Structure_calc.Location = New System.Drawing.Point(319, 52)
        Me.CB_Structure_calc.Name = "CB_Structure_calc"
        Me.CB_Structure_calc.Size = New System.Drawing.Size(100, 21)
        Me.CB_Structure_calc.TabIndex = 466
        '
        'Label352
        '
        Me.Label352.AutoSize = True
        Me.Label352.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label352.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label352.Location = New System.Drawing.Point(318, 28)
        Me.Label352.Name = "Label352"
        Me.Label352.Size = New System.Drawing.Size(64, 15)
        Me.Label352.TabIndex = 465
        Me.Label352.Text = "Symmetry:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lbl_desomat)
        Me.GroupBox4.Controls.Add(Me.label_desomat)
        Me.GroupBox4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.GroupBox4.Location = New System.Drawing.Point(586, 28)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(141, 109)
        Me.GroupBox4.TabIndex = 463
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Disorientation Matrix"
        '
        'lbl_desomat
        '
        Me.lbl_desomat.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_desomat.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_desomat.Location = New System.Drawing.Point(8, 26)
        Me.lbl_desomat.Name = "lbl_desomat"
        Me.lbl_desomat.Size = New System.Drawing.Size(127, 62)
        Me.lbl_desomat.TabIndex = 0
        Me.lbl_desomat.Text = " "
        '
        'label_desomat
        '
        Me.label_desomat.AutoSize = True
        Me.label_desomat.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_desomat.ForeColor = System.Drawing.Color.Honeydew
        Me.label_desomat.Location = New System.Drawing.Point(10, 23)
        Me.label_desomat.MaximumSize = New System.Drawing.Size(100, 100)
        Me.label_desomat.MinimumSize = New System.Drawing.Size(10, 10)
        Me.label_desomat.Name = "label_desomat"
        Me.label_desomat.Size = New System.Drawing.Size(10, 15)
        Me.label_desomat.TabIndex = 0
        Me.label_desomat.Text = " "
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Lbl_Angle_Axis)
        Me.GroupBox7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.GroupBox7.Location = New System.Drawing.Point(433, 28)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(141, 109)
        Me.GroupBox7.TabIndex = 463
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Angle - Axis"
        '
        'Lbl_Angle_Axis
        '
        Me.Lbl_Angle_Axis.AutoSize = True
        Me.Lbl_Angle_Axis.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Angle_Axis.ForeColor = System.Drawing.Color.Honeydew
        Me.Lbl_Angle_Axis.Location = New System.Drawing.Point(10, 22)
        Me.Lbl_Angle_Axis.Name = "Lbl_Angle_Axis"
        Me.Lbl_Angle_Axis.Size = New System.Drawing.Size(10, 15)
        Me.Lbl_Angle_Axis.TabIndex = 0
        Me.Lbl_Angle_Axis.Text = " "
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label349)
        Me.GroupBox6.Controls.Add(Me.Label350)
        Me.GroupBox6.Controls.Add(Me.Label351)
        Me.GroupBox6.Controls.Add(Me.TB_P0_B)
        Me.GroupBox6.Controls.Add(Me.TB_P1_B)
        Me.GroupBox6.Controls.Add(Me.TB_P2_B)
        Me.GroupBox6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.GroupBox6.Location = New System.Drawing.Point(164, 27)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(143, 110)
        Me.GroupBox6.TabIndex = 44
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Orientation B"
        '
        'Label349
        '
        Me.Label349.AutoSize = True
        Me.Label349.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label349.Location = New System.Drawing.Point(12, 78)
        Me.Label349.Name = "Label349"
        Me.Label349.Size = New System.Drawing.Size(47, 19)
        Me.Label349.TabIndex = 15
        Me.Label349.Text = "j2 (°)"
        '
        'Label350
        '
        Me.Label350.AutoSize = True
        Me.Label350.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label350.Location = New System.Drawing.Point(12, 52)
        Me.Label350.Name = "Label350"
        Me.Label350.Size = New System.Drawing.Size(38, 19)
        Me.Label350.TabIndex = 14
        Me.Label350.Text = "f (°)"
        '
        'Label351
        '
        Me.Label351.AutoSize = True
        Me.Label351.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label351.Location = New System.Drawing.Point(12, 24)
        Me.Label351.Name = "Label351"
        Me.Label351.Size = New System.Drawing.Size(47, 19)
        Me.Label351.TabIndex = 13
        Me.Label351.Text = "j1 (°)"
        '
        'TB_P0_B
        '
        Me.TB_P0_B.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P0_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P0_B.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P0_B.Location = New System.Drawing.Point(66, 51)
        Me.TB_P0_B.Name = "TB_P0_B"
        Me.TB_P0_B.Size = New System.Drawing.Size(60, 20)
        Me.TB_P0_B.TabIndex = 7
        Me.TB_P0_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_P1_B
        '
        Me.TB_P1_B.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P1_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P1_B.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P1_B.Location = New System.Drawing.Point(66, 25)
        Me.TB_P1_B.Name = "TB_P1_B"
        Me.TB_P1_B.Size = New System.Drawing.Size(60, 20)
        Me.TB_P1_B.TabIndex = 6
        Me.TB_P1_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_P2_B
        '
        Me.TB_P2_B.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P2_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P2_B.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P2_B.Location = New System.Drawing.Point(66, 77)
        Me.TB_P2_B.Name = "TB_P2_B"
        Me.TB_P2_B.Size = New System.Drawing.Size(60, 20)
        Me.TB_P2_B.TabIndex = 8
        Me.TB_P2_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label345)
        Me.GroupBox5.Controls.Add(Me.Label347)
        Me.GroupBox5.Controls.Add(Me.TB_P0_A)
        Me.GroupBox5.Controls.Add(Me.Tb_P1_A)
        Me.GroupBox5.Controls.Add(Me.TB_P2_A)
        Me.GroupBox5.Controls.Add(Me.Label348)
        Me.GroupBox5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.GroupBox5.Location = New System.Drawing.Point(14, 27)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(140, 110)
        Me.GroupBox5.TabIndex = 43
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Orientation A"
        '
        'Label345
        '
        Me.Label345.AutoSize = True
        Me.Label345.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label345.Location = New System.Drawing.Point(13, 77)
        Me.Label345.Name = "Label345"
        Me.Label345.Size = New System.Drawing.Size(47, 19)
        Me.Label345.TabIndex = 12
        Me.Label345.Text = "j2 (°)"
        '
        'Label347
        '
        Me.Label347.AutoSize = True
        Me.Label347.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label347.Location = New System.Drawing.Point(13, 51)
        Me.Label347.Name = "Label347"
        Me.Label347.Size = New System.Drawing.Size(38, 19)
        Me.Label347.TabIndex = 11
        Me.Label347.Text = "f (°)"
        '
        'TB_P0_A
        '
        Me.TB_P0_A.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P0_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P0_A.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P0_A.Location = New System.Drawing.Point(65, 50)
        Me.TB_P0_A.Name = "TB_P0_A"
        Me.TB_P0_A.Size = New System.Drawing.Size(60, 20)
        Me.TB_P0_A.TabIndex = 4
        Me.TB_P0_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Tb_P1_A
        '
        Me.Tb_P1_A.BackColor = System.Drawing.Color.DodgerBlue
        Me.Tb_P1_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb_P1_A.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tb_P1_A.Location = New System.Drawing.Point(65, 24)
        Me.Tb_P1_A.Name = "Tb_P1_A"
        Me.Tb_P1_A.Size = New System.Drawing.Size(60, 20)
        Me.Tb_P1_A.TabIndex = 3
        Me.Tb_P1_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_P2_A
        '
        Me.TB_P2_A.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P2_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P2_A.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P2_A.Location = New System.Drawing.Point(65, 76)
        Me.TB_P2_A.Name = "TB_P2_A"
        Me.TB_P2_A.Size = New System.Drawing.Size(60, 20)
        Me.TB_P2_A.TabIndex = 5
        Me.TB_P2_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label348
        '
        Me.Label348.AutoSize = True
        Me.Label348.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label348.Location = New System.Drawing.Point(13, 23)
        Me.Label348.Name = "Label348"
        Me.Label348.Size = New System.Drawing.Size(47, 19)
        Me.Label348.TabIndex = 1
        Me.Label348.Text = "j1 (°)"
        '
        'Label_Disor
        '
        Me.Label_Disor.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Disor.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Disor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Disor.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Disor.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Disor.Location = New System.Drawing.Point(0, 0)
        Me.Label_Disor.Name = "Label_Disor"
        Me.Label_Disor.Size = New System.Drawing.Size(738, 19)
        Me.Label_Disor.TabIndex = 42
        Me.Label_Disor.Text = "Disorientation"
        Me.Label_Disor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Axis
        '
        Me.Panel_Axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Axis.Controls.Add(Me.btn_From_AA)
        Me.Panel_Axis.Controls.Add(Me.TB_AA4)
        Me.Panel_Axis.Controls.Add(Me.TB_AA3)
        Me.Panel_Axis.Controls.Add(Me.TB_AA4_R)
        Me.Panel_Axis.Controls.Add(Me.TB_AA2)
        Me.Panel_Axis.Controls.Add(Me.TB_AA3_R)
        Me.Panel_Axis.Controls.Add(Me.TB_AA2_R)
        Me.Panel_Axis.Controls.Add(Me.Label356)
        Me.Panel_Axis.Controls.Add(Me.Label357)
        Me.Panel_Axis.Controls.Add(Me.TB_AA1)
        Me.Panel_Axis.Controls.Add(Me.TB_AA1_R)
        Me.Panel_Axis.Controls.Add(Me.Label_axis)
        Me.Panel_Axis.Location = New System.Drawing.Point(3, 230)
        Me.Panel_Axis.Name = "Panel_Axis"
        Me.Panel_Axis.Size = New System.Drawing.Size(738, 81)
        Me.Panel_Axis.TabIndex = 501
        '
        'btn_From_AA
        '
        Me.btn_From_AA.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_From_AA.FlatAppearance.BorderSize = 0
        Me.btn_From_AA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_From_AA.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_From_AA.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_From_AA.Location = New System.Drawing.Point(335, 30)
        Me.btn_From_AA.Name = "btn_From_AA"
        Me.btn_From_AA.Size = New System.Drawing.Size(64, 24)
        Me.btn_From_AA.TabIndex = 471
        Me.btn_From_AA.Text = "Convert"
        Me.btn_From_AA.UseVisualStyleBackColor = False
        '
        'TB_AA4
        '
        Me.TB_AA4.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_AA4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_AA4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_AA4.Location = New System.Drawing.Point(268, 32)
        Me.TB_AA4.Name = "TB_AA4"
        Me.TB_AA4.Size = New System.Drawing.Size(50, 20)
        Me.TB_AA4.TabIndex = 468
        Me.TB_AA4.Text = "0"
        Me.TB_AA4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_AA3
        '
        Me.TB_AA3.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_AA3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_AA3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_AA3.Location = New System.Drawing.Point(212, 32)
        Me.TB_AA3.Name = "TB_AA3"
        Me.TB_AA3.Size = New System.Drawing.Size(50, 20)
        Me.TB_AA3.TabIndex = 467
        Me.TB_AA3.Text = "0"
        Me.TB_AA3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_AA4_R
        '
        Me.TB_AA4_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_AA4_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_AA4_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_AA4_R.Location = New System.Drawing.Point(669, 32)
        Me.TB_AA4_R.Name = "TB_AA4_R"
        Me.TB_AA4_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_AA4_R.TabIndex = 470
        Me.TB_AA4_R.Text = "0"
        Me.TB_AA4_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_AA2
        '
        Me.TB_AA2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_AA2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_AA2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_AA2.Location = New System.Drawing.Point(156, 32)
        Me.TB_AA2.Name = "TB_AA2"
        Me.TB_AA2.Size = New System.Drawing.Size(50, 20)
        Me.TB_AA2.TabIndex = 466
        Me.TB_AA2.Text = "0"
        Me.TB_AA2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_AA3_R
        '
        Me.TB_AA3_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_AA3_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_AA3_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_AA3_R.Location = New System.Drawing.Point(613, 32)
        Me.TB_AA3_R.Name = "TB_AA3_R"
        Me.TB_AA3_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_AA3_R.TabIndex = 469
        Me.TB_AA3_R.Text = "0"
        Me.TB_AA3_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_AA2_R
        '
        Me.TB_AA2_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_AA2_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_AA2_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_AA2_R.Location = New System.Drawing.Point(557, 32)
        Me.TB_AA2_R.Name = "TB_AA2_R"
        Me.TB_AA2_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_AA2_R.TabIndex = 465
        Me.TB_AA2_R.Text = "0"
        Me.TB_AA2_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label356
        '
        Me.Label356.AutoSize = True
        Me.Label356.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label356.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label356.Location = New System.Drawing.Point(411, 35)
        Me.Label356.Name = "Label356"
        Me.Label356.Size = New System.Drawing.Size(86, 15)
        Me.Label356.TabIndex = 463
        Me.Label356.Text = "x, y, z, angle(°)"
        '
        'Label357
        '
        Me.Label357.AutoSize = True
        Me.Label357.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label357.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label357.Location = New System.Drawing.Point(13, 35)
        Me.Label357.Name = "Label357"
        Me.Label357.Size = New System.Drawing.Size(86, 15)
        Me.Label357.TabIndex = 464
        Me.Label357.Text = "x, y, z, angle(°)"
        '
        'TB_AA1
        '
        Me.TB_AA1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_AA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_AA1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_AA1.Location = New System.Drawing.Point(100, 32)
        Me.TB_AA1.Name = "TB_AA1"
        Me.TB_AA1.Size = New System.Drawing.Size(50, 20)
        Me.TB_AA1.TabIndex = 461
        Me.TB_AA1.Text = "0"
        Me.TB_AA1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_AA1_R
        '
        Me.TB_AA1_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_AA1_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_AA1_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_AA1_R.Location = New System.Drawing.Point(501, 32)
        Me.TB_AA1_R.Name = "TB_AA1_R"
        Me.TB_AA1_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_AA1_R.TabIndex = 462
        Me.TB_AA1_R.Text = "0"
        Me.TB_AA1_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_axis
        '
        Me.Label_axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_axis.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_axis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_axis.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_axis.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_axis.Location = New System.Drawing.Point(0, 0)
        Me.Label_axis.Name = "Label_axis"
        Me.Label_axis.Size = New System.Drawing.Size(738, 19)
        Me.Label_axis.TabIndex = 42
        Me.Label_axis.Text = "Axis - Angle"
        Me.Label_axis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Quaternion
        '
        Me.Panel_Quaternion.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Quaternion.Controls.Add(Me.btn_From_Quat)
        Me.Panel_Quaternion.Controls.Add(Me.TB_q4)
        Me.Panel_Quaternion.Controls.Add(Me.TB_q4_R)
        Me.Panel_Quaternion.Controls.Add(Me.TB_q3)
        Me.Panel_Quaternion.Controls.Add(Me.TB_q2)
        Me.Panel_Quaternion.Controls.Add(Me.TB_q3_R)
        Me.Panel_Quaternion.Controls.Add(Me.TB_q2_R)
        Me.Panel_Quaternion.Controls.Add(Me.Label354)
        Me.Panel_Quaternion.Controls.Add(Me.Label355)
        Me.Panel_Quaternion.Controls.Add(Me.TB_q1)
        Me.Panel_Quaternion.Controls.Add(Me.TB_q1_R)
        Me.Panel_Quaternion.Controls.Add(Me.Label_Quaternion)
        Me.Panel_Quaternion.Location = New System.Drawing.Point(3, 317)
        Me.Panel_Quaternion.Name = "Panel_Quaternion"
        Me.Panel_Quaternion.Size = New System.Drawing.Size(738, 79)
        Me.Panel_Quaternion.TabIndex = 500
        '
        'btn_From_Quat
        '
        Me.btn_From_Quat.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_From_Quat.FlatAppearance.BorderSize = 0
        Me.btn_From_Quat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_From_Quat.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_From_Quat.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_From_Quat.Location = New System.Drawing.Point(335, 30)
        Me.btn_From_Quat.Name = "btn_From_Quat"
        Me.btn_From_Quat.Size = New System.Drawing.Size(64, 24)
        Me.btn_From_Quat.TabIndex = 471
        Me.btn_From_Quat.Text = "Convert"
        Me.btn_From_Quat.UseVisualStyleBackColor = False
        '
        'TB_q4
        '
        Me.TB_q4.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_q4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_q4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_q4.Location = New System.Drawing.Point(268, 32)
        Me.TB_q4.Name = "TB_q4"
        Me.TB_q4.Size = New System.Drawing.Size(50, 20)
        Me.TB_q4.TabIndex = 468
        Me.TB_q4.Text = "0"
        Me.TB_q4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_q4_R
        '
        Me.TB_q4_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_q4_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_q4_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_q4_R.Location = New System.Drawing.Point(669, 32)
        Me.TB_q4_R.Name = "TB_q4_R"
        Me.TB_q4_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_q4_R.TabIndex = 467
        Me.TB_q4_R.Text = "0"
        Me.TB_q4_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_q3
        '
        Me.TB_q3.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_q3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_q3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_q3.Location = New System.Drawing.Point(212, 32)
        Me.TB_q3.Name = "TB_q3"
        Me.TB_q3.Size = New System.Drawing.Size(50, 20)
        Me.TB_q3.TabIndex = 470
        Me.TB_q3.Text = "0"
        Me.TB_q3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_q2
        '
        Me.TB_q2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_q2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_q2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_q2.Location = New System.Drawing.Point(156, 32)
        Me.TB_q2.Name = "TB_q2"
        Me.TB_q2.Size = New System.Drawing.Size(50, 20)
        Me.TB_q2.TabIndex = 466
        Me.TB_q2.Text = "0"
        Me.TB_q2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_q3_R
        '
        Me.TB_q3_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_q3_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_q3_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_q3_R.Location = New System.Drawing.Point(613, 32)
        Me.TB_q3_R.Name = "TB_q3_R"
        Me.TB_q3_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_q3_R.TabIndex = 469
        Me.TB_q3_R.Text = "0"
        Me.TB_q3_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_q2_R
        '
        Me.TB_q2_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_q2_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_q2_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_q2_R.Location = New System.Drawing.Point(557, 32)
        Me.TB_q2_R.Name = "TB_q2_R"
        Me.TB_q2_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_q2_R.TabIndex = 465
        Me.TB_q2_R.Text = "0"
        Me.TB_q2_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label354
        '
        Me.Label354.AutoSize = True
        Me.Label354.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label354.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label354.Location = New System.Drawing.Point(414, 35)
        Me.Label354.Name = "Label354"
        Me.Label354.Size = New System.Drawing.Size(81, 15)
        Me.Label354.TabIndex = 463
        Me.Label354.Text = "q0, q1, q2, q3"
        '
        'Label355
        '
        Me.Label355.AutoSize = True
        Me.Label355.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label355.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label355.Location = New System.Drawing.Point(13, 35)
        Me.Label355.Name = "Label355"
        Me.Label355.Size = New System.Drawing.Size(81, 15)
        Me.Label355.TabIndex = 464
        Me.Label355.Text = "q0, q1, q2, q3"
        '
        'TB_q1
        '
        Me.TB_q1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_q1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_q1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_q1.Location = New System.Drawing.Point(100, 32)
        Me.TB_q1.Name = "TB_q1"
        Me.TB_q1.Size = New System.Drawing.Size(50, 20)
        Me.TB_q1.TabIndex = 461
        Me.TB_q1.Text = "0"
        Me.TB_q1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_q1_R
        '
        Me.TB_q1_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_q1_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_q1_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_q1_R.Location = New System.Drawing.Point(501, 32)
        Me.TB_q1_R.Name = "TB_q1_R"
        Me.TB_q1_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_q1_R.TabIndex = 462
        Me.TB_q1_R.Text = "0"
        Me.TB_q1_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Quaternion
        '
        Me.Label_Quaternion.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Quaternion.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Quaternion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Quaternion.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Quaternion.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Quaternion.Location = New System.Drawing.Point(0, 0)
        Me.Label_Quaternion.Name = "Label_Quaternion"
        Me.Label_Quaternion.Size = New System.Drawing.Size(738, 19)
        Me.Label_Quaternion.TabIndex = 42
        Me.Label_Quaternion.Text = "Quaternion"
        Me.Label_Quaternion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Euler
        '
        Me.Panel_Euler.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Euler.Controls.Add(Me.btn_From_Euler)
        Me.Panel_Euler.Controls.Add(Me.TB_P2_R)
        Me.Panel_Euler.Controls.Add(Me.TB_P0_R)
        Me.Panel_Euler.Controls.Add(Me.TB_P2)
        Me.Panel_Euler.Controls.Add(Me.TB_P0)
        Me.Panel_Euler.Controls.Add(Me.Label353)
        Me.Panel_Euler.Controls.Add(Me.lbl_eulmin)
        Me.Panel_Euler.Controls.Add(Me.TB_P1_R)
        Me.Panel_Euler.Controls.Add(Me.TB_P1)
        Me.Panel_Euler.Controls.Add(Me.Label_Euler)
        Me.Panel_Euler.Location = New System.Drawing.Point(3, 150)
        Me.Panel_Euler.Name = "Panel_Euler"
        Me.Panel_Euler.Size = New System.Drawing.Size(738, 74)
        Me.Panel_Euler.TabIndex = 499
        '
        'btn_From_Euler
        '
        Me.btn_From_Euler.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_From_Euler.FlatAppearance.BorderSize = 0
        Me.btn_From_Euler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_From_Euler.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_From_Euler.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_From_Euler.Location = New System.Drawing.Point(335, 30)
        Me.btn_From_Euler.Name = "btn_From_Euler"
        Me.btn_From_Euler.Size = New System.Drawing.Size(64, 24)
        Me.btn_From_Euler.TabIndex = 469
        Me.btn_From_Euler.Text = "Convert"
        Me.btn_From_Euler.UseVisualStyleBackColor = False
        '
        'TB_P2_R
        '
        Me.TB_P2_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_P2_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P2_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P2_R.Location = New System.Drawing.Point(613, 32)
        Me.TB_P2_R.Name = "TB_P2_R"
        Me.TB_P2_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_P2_R.TabIndex = 467
        Me.TB_P2_R.Text = "0"
        Me.TB_P2_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_P0_R
        '
        Me.TB_P0_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_P0_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P0_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P0_R.Location = New System.Drawing.Point(557, 32)
        Me.TB_P0_R.Name = "TB_P0_R"
        Me.TB_P0_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_P0_R.TabIndex = 466
        Me.TB_P0_R.Text = "0"
        Me.TB_P0_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_P2
        '
        Me.TB_P2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P2.Location = New System.Drawing.Point(268, 32)
        Me.TB_P2.Name = "TB_P2"
        Me.TB_P2.Size = New System.Drawing.Size(50, 20)
        Me.TB_P2.TabIndex = 468
        Me.TB_P2.Text = "0"
        Me.TB_P2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_P0
        '
        Me.TB_P0.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P0.Location = New System.Drawing.Point(212, 32)
        Me.TB_P0.Name = "TB_P0"
        Me.TB_P0.Size = New System.Drawing.Size(50, 20)
        Me.TB_P0.TabIndex = 465
        Me.TB_P0.Text = "0"
        Me.TB_P0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label353
        '
        Me.Label353.AutoSize = True
        Me.Label353.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label353.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label353.Location = New System.Drawing.Point(446, 35)
        Me.Label353.Name = "Label353"
        Me.Label353.Size = New System.Drawing.Size(48, 15)
        Me.Label353.TabIndex = 463
        Me.Label353.Text = "f1, f, f2"
        '
        'lbl_eulmin
        '
        Me.lbl_eulmin.AutoSize = True
        Me.lbl_eulmin.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lbl_eulmin.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_eulmin.Location = New System.Drawing.Point(101, 35)
        Me.lbl_eulmin.Name = "lbl_eulmin"
        Me.lbl_eulmin.Size = New System.Drawing.Size(48, 15)
        Me.lbl_eulmin.TabIndex = 464
        Me.lbl_eulmin.Text = "f1, f, f2"
        '
        'TB_P1_R
        '
        Me.TB_P1_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_P1_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P1_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P1_R.Location = New System.Drawing.Point(501, 32)
        Me.TB_P1_R.Name = "TB_P1_R"
        Me.TB_P1_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_P1_R.TabIndex = 461
        Me.TB_P1_R.Text = "0"
        Me.TB_P1_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_P1
        '
        Me.TB_P1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P1.Location = New System.Drawing.Point(156, 32)
        Me.TB_P1.Name = "TB_P1"
        Me.TB_P1.Size = New System.Drawing.Size(50, 20)
        Me.TB_P1.TabIndex = 462
        Me.TB_P1.Text = "0"
        Me.TB_P1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Euler
        '
        Me.Label_Euler.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Euler.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Euler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Euler.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Euler.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Euler.Location = New System.Drawing.Point(0, 0)
        Me.Label_Euler.Name = "Label_Euler"
        Me.Label_Euler.Size = New System.Drawing.Size(738, 19)
        Me.Label_Euler.TabIndex = 42
        Me.Label_Euler.Text = "Euler Angles"
        Me.Label_Euler.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Miller
        '
        Me.Panel_Miller.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Miller.Controls.Add(Me.btn_From_Miller)
        Me.Panel_Miller.Controls.Add(Me.TB_Mw_R)
        Me.Panel_Miller.Controls.Add(Me.TB_Mv_R)
        Me.Panel_Miller.Controls.Add(Me.TB_Mw)
        Me.Panel_Miller.Controls.Add(Me.TB_Ml_R)
        Me.Panel_Miller.Controls.Add(Me.TB_Mv)
        Me.Panel_Miller.Controls.Add(Me.TB_Ml)
        Me.Panel_Miller.Controls.Add(Me.TB_Mk_R)
        Me.Panel_Miller.Controls.Add(Me.TB_Mk)
        Me.Panel_Miller.Controls.Add(Me.Label337)
        Me.Panel_Miller.Controls.Add(Me.Label338)
        Me.Panel_Miller.Controls.Add(Me.Label339)
        Me.Panel_Miller.Controls.Add(Me.Label340)
        Me.Panel_Miller.Controls.Add(Me.TB_Mu_R)
        Me.Panel_Miller.Controls.Add(Me.TB_Mh_R)
        Me.Panel_Miller.Controls.Add(Me.TB_Mu)
        Me.Panel_Miller.Controls.Add(Me.TB_Mh)
        Me.Panel_Miller.Controls.Add(Me.Label_Miller)
        Me.Panel_Miller.Location = New System.Drawing.Point(3, 101)
        Me.Panel_Miller.Name = "Panel_Miller"
        Me.Panel_Miller.Size = New System.Drawing.Size(738, 43)
        Me.Panel_Miller.TabIndex = 498
        '
        'btn_From_Miller
        '
        Me.btn_From_Miller.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_From_Miller.FlatAppearance.BorderSize = 0
        Me.btn_From_Miller.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_From_Miller.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_From_Miller.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_From_Miller.Location = New System.Drawing.Point(335, 31)
        Me.btn_From_Miller.Name = "btn_From_Miller"
        Me.btn_From_Miller.Size = New System.Drawing.Size(64, 47)
        Me.btn_From_Miller.TabIndex = 477
        Me.btn_From_Miller.Text = "Convert"
        Me.btn_From_Miller.UseVisualStyleBackColor = False
        '
        'TB_Mw_R
        '
        Me.TB_Mw_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_Mw_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mw_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mw_R.Location = New System.Drawing.Point(614, 56)
        Me.TB_Mw_R.Name = "TB_Mw_R"
        Me.TB_Mw_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mw_R.TabIndex = 475
        Me.TB_Mw_R.Text = "1"
        Me.TB_Mw_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Mv_R
        '
        Me.TB_Mv_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_Mv_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mv_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mv_R.Location = New System.Drawing.Point(558, 56)
        Me.TB_Mv_R.Name = "TB_Mv_R"
        Me.TB_Mv_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mv_R.TabIndex = 469
        Me.TB_Mv_R.Text = "1"
        Me.TB_Mv_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Mw
        '
        Me.TB_Mw.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mw.Location = New System.Drawing.Point(268, 56)
        Me.TB_Mw.Name = "TB_Mw"
        Me.TB_Mw.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mw.TabIndex = 476
        Me.TB_Mw.Text = "1"
        Me.TB_Mw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Ml_R
        '
        Me.TB_Ml_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_Ml_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Ml_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Ml_R.Location = New System.Drawing.Point(614, 31)
        Me.TB_Ml_R.Name = "TB_Ml_R"
        Me.TB_Ml_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_Ml_R.TabIndex = 473
        Me.TB_Ml_R.Text = "0"
        Me.TB_Ml_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Mv
        '
        Me.TB_Mv.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mv.Location = New System.Drawing.Point(212, 56)
        Me.TB_Mv.Name = "TB_Mv"
        Me.TB_Mv.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mv.TabIndex = 470
        Me.TB_Mv.Text = "1"
        Me.TB_Mv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Ml
        '
        Me.TB_Ml.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Ml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Ml.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Ml.Location = New System.Drawing.Point(268, 31)
        Me.TB_Ml.Name = "TB_Ml"
        Me.TB_Ml.Size = New System.Drawing.Size(50, 20)
        Me.TB_Ml.TabIndex = 474
        Me.TB_Ml.Text = "0"
        Me.TB_Ml.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Mk_R
        '
        Me.TB_Mk_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_Mk_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mk_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mk_R.Location = New System.Drawing.Point(558, 31)
        Me.TB_Mk_R.Name = "TB_Mk_R"
        Me.TB_Mk_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mk_R.TabIndex = 471
        Me.TB_Mk_R.Text = "0"
        Me.TB_Mk_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Mk
        '
        Me.TB_Mk.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mk.Location = New System.Drawing.Point(212, 31)
        Me.TB_Mk.Name = "TB_Mk"
        Me.TB_Mk.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mk.TabIndex = 472
        Me.TB_Mk.Text = "0"
        Me.TB_Mk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label337
        '
        Me.Label337.AutoSize = True
        Me.Label337.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label337.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label337.Location = New System.Drawing.Point(430, 57)
        Me.Label337.Name = "Label337"
        Me.Label337.Size = New System.Drawing.Size(64, 15)
        Me.Label337.TabIndex = 466
        Me.Label337.Text = "[u, v, w] // x"
        '
        'Label338
        '
        Me.Label338.AutoSize = True
        Me.Label338.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label338.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label338.Location = New System.Drawing.Point(85, 57)
        Me.Label338.Name = "Label338"
        Me.Label338.Size = New System.Drawing.Size(64, 15)
        Me.Label338.TabIndex = 465
        Me.Label338.Text = "[u, v, w] // x"
        '
        'Label339
        '
        Me.Label339.AutoSize = True
        Me.Label339.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label339.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label339.Location = New System.Drawing.Point(424, 33)
        Me.Label339.Name = "Label339"
        Me.Label339.Size = New System.Drawing.Size(71, 15)
        Me.Label339.TabIndex = 467
        Me.Label339.Text = "n (h, k, l) // z"
        '
        'Label340
        '
        Me.Label340.AutoSize = True
        Me.Label340.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label340.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label340.Location = New System.Drawing.Point(78, 33)
        Me.Label340.Name = "Label340"
        Me.Label340.Size = New System.Drawing.Size(71, 15)
        Me.Label340.TabIndex = 468
        Me.Label340.Text = "n (h, k, l) // z"
        '
        'TB_Mu_R
        '
        Me.TB_Mu_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_Mu_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mu_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mu_R.Location = New System.Drawing.Point(502, 56)
        Me.TB_Mu_R.Name = "TB_Mu_R"
        Me.TB_Mu_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mu_R.TabIndex = 462
        Me.TB_Mu_R.Text = "1"
        Me.TB_Mu_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Mh_R
        '
        Me.TB_Mh_R.BackColor = System.Drawing.Color.Honeydew
        Me.TB_Mh_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mh_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mh_R.Location = New System.Drawing.Point(502, 31)
        Me.TB_Mh_R.Name = "TB_Mh_R"
        Me.TB_Mh_R.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mh_R.TabIndex = 464
        Me.TB_Mh_R.Text = "1"
        Me.TB_Mh_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Mu
        '
        Me.TB_Mu.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mu.Location = New System.Drawing.Point(156, 56)
        Me.TB_Mu.Name = "TB_Mu"
        Me.TB_Mu.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mu.TabIndex = 461
        Me.TB_Mu.Text = "1"
        Me.TB_Mu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Mh
        '
        Me.TB_Mh.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mh.Location = New System.Drawing.Point(156, 31)
        Me.TB_Mh.Name = "TB_Mh"
        Me.TB_Mh.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mh.TabIndex = 463
        Me.TB_Mh.Text = "1"
        Me.TB_Mh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Miller
        '
        Me.Label_Miller.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Miller.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Miller.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Miller.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Miller.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Miller.Location = New System.Drawing.Point(0, 0)
        Me.Label_Miller.Name = "Label_Miller"
        Me.Label_Miller.Size = New System.Drawing.Size(738, 19)
        Me.Label_Miller.TabIndex = 42
        Me.Label_Miller.Text = "Miller Indices"
        Me.Label_Miller.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_Crystal_Param)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_Miller)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_Euler)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_Axis)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_Quaternion)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_Disor)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_Hexa)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_strain_lattice)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_disor_sample)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(4, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(764, 738)
        Me.FlowLayoutPanel1.TabIndex = 504
        '
        'Panel_Crystal_Param
        '
        Me.Panel_Crystal_Param.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Crystal_Param.Controls.Add(Me.CB_crystal_param)
        Me.Panel_Crystal_Param.Controls.Add(Me.Label23)
        Me.Panel_Crystal_Param.Controls.Add(Me.NUD_ga)
        Me.Panel_Crystal_Param.Controls.Add(Me.NUD_be)
        Me.Panel_Crystal_Param.Controls.Add(Me.NUD_al)
        Me.Panel_Crystal_Param.Controls.Add(Me.NUD_cc)
        Me.Panel_Crystal_Param.Controls.Add(Me.NUD_bb)
        Me.Panel_Crystal_Param.Controls.Add(Me.NUD_aa)
        Me.Panel_Crystal_Param.Controls.Add(Me.Label26)
        Me.Panel_Crystal_Param.Controls.Add(Me.Label25)
        Me.Panel_Crystal_Param.Controls.Add(Me.Label24)
        Me.Panel_Crystal_Param.Controls.Add(Me.Label22)
        Me.Panel_Crystal_Param.Controls.Add(Me.Label21)
        Me.Panel_Crystal_Param.Controls.Add(Me.Label20)
        Me.Panel_Crystal_Param.Controls.Add(Me.Label19)
        Me.Panel_Crystal_Param.Controls.Add(Me.Label_crystal_param)
        Me.Panel_Crystal_Param.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Crystal_Param.Name = "Panel_Crystal_Param"
        Me.Panel_Crystal_Param.Size = New System.Drawing.Size(738, 92)
        Me.Panel_Crystal_Param.TabIndex = 505
        '
        'CB_crystal_param
        '
        Me.CB_crystal_param.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_crystal_param.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_crystal_param.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_crystal_param.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_crystal_param.FormattingEnabled = True
        Me.CB_crystal_param.Items.AddRange(New Object() {"Cubic", "Hexagonal", "Tetragonal", "Orthorhombic", "Monoclinic", "Triclinic"})
        Me.CB_crystal_param.Location = New System.Drawing.Point(79, 44)
        Me.CB_crystal_param.Name = "CB_crystal_param"
        Me.CB_crystal_param.Size = New System.Drawing.Size(100, 21)
        Me.CB_crystal_param.TabIndex = 498
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(12, 45)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 15)
        Me.Label23.TabIndex = 497
        Me.Label23.Text = "Symmetry:"
        '
        'NUD_ga
        '
        Me.NUD_ga.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ga.DecimalPlaces = 2
        Me.NUD_ga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ga.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ga.Location = New System.Drawing.Point(656, 44)
        Me.NUD_ga.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_ga.Name = "NUD_ga"
        Me.NUD_ga.Size = New System.Drawing.Size(66, 20)
        Me.NUD_ga.TabIndex = 496
        Me.NUD_ga.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ga.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_be
        '
        Me.NUD_be.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_be.DecimalPlaces = 2
        Me.NUD_be.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_be.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_be.Location = New System.Drawing.Point(584, 44)
        Me.NUD_be.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_be.Name = "NUD_be"
        Me.NUD_be.Size = New System.Drawing.Size(66, 20)
        Me.NUD_be.TabIndex = 496
        Me.NUD_be.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_be.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_al
        '
        Me.NUD_al.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_al.DecimalPlaces = 2
        Me.NUD_al.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_al.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_al.Location = New System.Drawing.Point(512, 44)
        Me.NUD_al.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_al.Name = "NUD_al"
        Me.NUD_al.Size = New System.Drawing.Size(66, 20)
        Me.NUD_al.TabIndex = 496
        Me.NUD_al.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_al.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_cc
        '
        Me.NUD_cc.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_cc.DecimalPlaces = 3
        Me.NUD_cc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_cc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_cc.Location = New System.Drawing.Point(439, 44)
        Me.NUD_cc.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NUD_cc.Name = "NUD_cc"
        Me.NUD_cc.Size = New System.Drawing.Size(66, 20)
        Me.NUD_cc.TabIndex = 496
        Me.NUD_cc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_cc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_bb
        '
        Me.NUD_bb.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_bb.DecimalPlaces = 3
        Me.NUD_bb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_bb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_bb.Location = New System.Drawing.Point(367, 44)
        Me.NUD_bb.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NUD_bb.Name = "NUD_bb"
        Me.NUD_bb.Size = New System.Drawing.Size(66, 20)
        Me.NUD_bb.TabIndex = 496
        Me.NUD_bb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_bb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_aa
        '
        Me.NUD_aa.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_aa.DecimalPlaces = 3
        Me.NUD_aa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_aa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_aa.Location = New System.Drawing.Point(295, 44)
        Me.NUD_aa.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NUD_aa.Name = "NUD_aa"
        Me.NUD_aa.Size = New System.Drawing.Size(66, 20)
        Me.NUD_aa.TabIndex = 496
        Me.NUD_aa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_aa.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(683, 22)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(12, 16)
        Me.Label26.TabIndex = 495
        Me.Label26.Text = "g"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(610, 22)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(14, 16)
        Me.Label25.TabIndex = 494
        Me.Label25.Text = "b"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(537, 22)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(15, 16)
        Me.Label24.TabIndex = 493
        Me.Label24.Text = "a"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(466, 23)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(13, 15)
        Me.Label22.TabIndex = 492
        Me.Label22.Text = "c"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(393, 23)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(14, 15)
        Me.Label21.TabIndex = 491
        Me.Label21.Text = "b"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(321, 23)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(14, 15)
        Me.Label20.TabIndex = 477
        Me.Label20.Text = "a"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(203, 46)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(86, 15)
        Me.Label19.TabIndex = 469
        Me.Label19.Text = "Lattice Param."
        '
        'Label_crystal_param
        '
        Me.Label_crystal_param.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_crystal_param.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_crystal_param.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_crystal_param.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_crystal_param.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_crystal_param.Location = New System.Drawing.Point(0, 0)
        Me.Label_crystal_param.Name = "Label_crystal_param"
        Me.Label_crystal_param.Size = New System.Drawing.Size(738, 19)
        Me.Label_crystal_param.TabIndex = 42
        Me.Label_crystal_param.Text = "Crystal Parameters"
        Me.Label_crystal_param.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_strain_lattice
        '
        Me.Panel_strain_lattice.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_strain_lattice.Controls.Add(Me.GroupBox2)
        Me.Panel_strain_lattice.Controls.Add(Me.GroupBox1)
        Me.Panel_strain_lattice.Controls.Add(Me.TB_phi2)
        Me.Panel_strain_lattice.Controls.Add(Me.TB_phi0)
        Me.Panel_strain_lattice.Controls.Add(Me.Label1)
        Me.Panel_strain_lattice.Controls.Add(Me.TB_phi1)
        Me.Panel_strain_lattice.Controls.Add(Me.btn_strain_lattice)
        Me.Panel_strain_lattice.Controls.Add(Me.TB_gaa)
        Me.Panel_strain_lattice.Controls.Add(Me.TB_bee)
        Me.Panel_strain_lattice.Controls.Add(Me.TB_ga)
        Me.Panel_strain_lattice.Controls.Add(Me.TB_ccc)
        Me.Panel_strain_lattice.Controls.Add(Me.TB_be)
        Me.Panel_strain_lattice.Controls.Add(Me.TB_cc)
        Me.Panel_strain_lattice.Controls.Add(Me.TB_bbb)
        Me.Panel_strain_lattice.Controls.Add(Me.TB_bb)
        Me.Panel_strain_lattice.Controls.Add(Me.Label18)
        Me.Panel_strain_lattice.Controls.Add(Me.Label13)
        Me.Panel_strain_lattice.Controls.Add(Me.Label17)
        Me.Panel_strain_lattice.Controls.Add(Me.Label11)
        Me.Panel_strain_lattice.Controls.Add(Me.Label16)
        Me.Panel_strain_lattice.Controls.Add(Me.Label2)
        Me.Panel_strain_lattice.Controls.Add(Me.Label15)
        Me.Panel_strain_lattice.Controls.Add(Me.Label9)
        Me.Panel_strain_lattice.Controls.Add(Me.Label4)
        Me.Panel_strain_lattice.Controls.Add(Me.Label14)
        Me.Panel_strain_lattice.Controls.Add(Me.Label7)
        Me.Panel_strain_lattice.Controls.Add(Me.Label12)
        Me.Panel_strain_lattice.Controls.Add(Me.Label6)
        Me.Panel_strain_lattice.Controls.Add(Me.Label10)
        Me.Panel_strain_lattice.Controls.Add(Me.Label5)
        Me.Panel_strain_lattice.Controls.Add(Me.TB_all)
        Me.Panel_strain_lattice.Controls.Add(Me.TB_aaa)
        Me.Panel_strain_lattice.Controls.Add(Me.TB_al)
        Me.Panel_strain_lattice.Controls.Add(Me.TB_aa)
        Me.Panel_strain_lattice.Controls.Add(Me.Label_strain_lattice)
        Me.Panel_strain_lattice.Location = New System.Drawing.Point(3, 673)
        Me.Panel_strain_lattice.Name = "Panel_strain_lattice"
        Me.Panel_strain_lattice.Size = New System.Drawing.Size(738, 271)
        Me.Panel_strain_lattice.TabIndex = 504
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbl_ROT_R_to_S_2)
        Me.GroupBox2.Controls.Add(Me.lbl_ROT_R_to_S_3)
        Me.GroupBox2.Controls.Add(Me.lbl_ROT_R_to_S_1)
        Me.GroupBox2.ForeColor = System.Drawing.Color.GhostWhite
        Me.GroupBox2.Location = New System.Drawing.Point(13, 193)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(373, 102)
        Me.GroupBox2.TabIndex = 513
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Deformation Gradient in Crystal Frame (Finite strain theory)"
        '
        'lbl_ROT_R_to_S_2
        '
        Me.lbl_ROT_R_to_S_2.AutoSize = True
        Me.lbl_ROT_R_to_S_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_ROT_R_to_S_2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ROT_R_to_S_2.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_ROT_R_to_S_2.Location = New System.Drawing.Point(64, 47)
        Me.lbl_ROT_R_to_S_2.Name = "lbl_ROT_R_to_S_2"
        Me.lbl_ROT_R_to_S_2.Size = New System.Drawing.Size(200, 19)
        Me.lbl_ROT_R_to_S_2.TabIndex = 511
        Me.lbl_ROT_R_to_S_2.Text = "+0.0000 | +0.0000 | +0.0000"
        '
        'lbl_ROT_R_to_S_3
        '
        Me.lbl_ROT_R_to_S_3.AutoSize = True
        Me.lbl_ROT_R_to_S_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_ROT_R_to_S_3.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ROT_R_to_S_3.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_ROT_R_to_S_3.Location = New System.Drawing.Point(64, 72)
        Me.lbl_ROT_R_to_S_3.Name = "lbl_ROT_R_to_S_3"
        Me.lbl_ROT_R_to_S_3.Size = New System.Drawing.Size(200, 19)
        Me.lbl_ROT_R_to_S_3.TabIndex = 509
        Me.lbl_ROT_R_to_S_3.Text = "+0.0000 | +0.0000 | +0.0000"
        '
        'lbl_ROT_R_to_S_1
        '
        Me.lbl_ROT_R_to_S_1.AutoSize = True
        Me.lbl_ROT_R_to_S_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_ROT_R_to_S_1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ROT_R_to_S_1.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_ROT_R_to_S_1.Location = New System.Drawing.Point(64, 22)
        Me.lbl_ROT_R_to_S_1.Name = "lbl_ROT_R_to_S_1"
        Me.lbl_ROT_R_to_S_1.Size = New System.Drawing.Size(200, 19)
        Me.lbl_ROT_R_to_S_1.TabIndex = 510
        Me.lbl_ROT_R_to_S_1.Text = "+0.0000 | +0.0000 | +0.0000"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel_rot_strain)
        Me.GroupBox1.Controls.Add(Me.Panel7)
        Me.GroupBox1.Controls.Add(Me.TB_22)
        Me.GroupBox1.Controls.Add(Me.TB_21)
        Me.GroupBox1.Controls.Add(Me.TB_20)
        Me.GroupBox1.Controls.Add(Me.TB_12)
        Me.GroupBox1.Controls.Add(Me.TB_11)
        Me.GroupBox1.Controls.Add(Me.TB_02)
        Me.GroupBox1.Controls.Add(Me.TB_01)
        Me.GroupBox1.Controls.Add(Me.TB_10)
        Me.GroupBox1.Controls.Add(Me.TB_00)
        Me.GroupBox1.ForeColor = System.Drawing.Color.GhostWhite
        Me.GroupBox1.Location = New System.Drawing.Point(13, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(373, 128)
        Me.GroupBox1.TabIndex = 512
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Expressed in Sample Frame"
        '
        'Panel_rot_strain
        '
        Me.Panel_rot_strain.Controls.Add(Me.Label30)
        Me.Panel_rot_strain.Controls.Add(Me.Label29)
        Me.Panel_rot_strain.Controls.Add(Me.Label28)
        Me.Panel_rot_strain.Location = New System.Drawing.Point(184, 48)
        Me.Panel_rot_strain.Name = "Panel_rot_strain"
        Me.Panel_rot_strain.Size = New System.Drawing.Size(116, 69)
        Me.Panel_rot_strain.TabIndex = 508
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label30.Location = New System.Drawing.Point(3, 49)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(88, 15)
        Me.Label30.TabIndex = 504
        Me.Label30.Text = "                  | e33"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label29.Location = New System.Drawing.Point(4, 25)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(88, 15)
        Me.Label29.TabIndex = 503
        Me.Label29.Text = "        | e22 | e23"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label28.Location = New System.Drawing.Point(4, 1)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(88, 15)
        Me.Label28.TabIndex = 468
        Me.Label28.Text = "e11 | e12 | e13"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.RB_Input_Strain)
        Me.Panel7.Controls.Add(Me.RB_Input_DispGrad)
        Me.Panel7.Location = New System.Drawing.Point(8, 17)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(349, 30)
        Me.Panel7.TabIndex = 507
        '
        'RB_Input_Strain
        '
        Me.RB_Input_Strain.AutoSize = True
        Me.RB_Input_Strain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Input_Strain.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Input_Strain.Location = New System.Drawing.Point(165, 4)
        Me.RB_Input_Strain.Name = "RB_Input_Strain"
        Me.RB_Input_Strain.Size = New System.Drawing.Size(136, 19)
        Me.RB_Input_Strain.TabIndex = 506
        Me.RB_Input_Strain.Text = "Elastic Strain [x10-4]"
        Me.RB_Input_Strain.UseVisualStyleBackColor = True
        '
        'RB_Input_DispGrad
        '
        Me.RB_Input_DispGrad.AutoSize = True
        Me.RB_Input_DispGrad.Checked = True
        Me.RB_Input_DispGrad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Input_DispGrad.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Input_DispGrad.Location = New System.Drawing.Point(7, 4)
        Me.RB_Input_DispGrad.Name = "RB_Input_DispGrad"
        Me.RB_Input_DispGrad.Size = New System.Drawing.Size(151, 19)
        Me.RB_Input_DispGrad.TabIndex = 505
        Me.RB_Input_DispGrad.TabStop = True
        Me.RB_Input_DispGrad.Text = "Displacement Gradient"
        Me.RB_Input_DispGrad.UseVisualStyleBackColor = True
        '
        'TB_22
        '
        Me.TB_22.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_22.Location = New System.Drawing.Point(128, 96)
        Me.TB_22.Name = "TB_22"
        Me.TB_22.Size = New System.Drawing.Size(50, 20)
        Me.TB_22.TabIndex = 486
        Me.TB_22.Text = "0"
        Me.TB_22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_21
        '
        Me.TB_21.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_21.Location = New System.Drawing.Point(72, 96)
        Me.TB_21.Name = "TB_21"
        Me.TB_21.Size = New System.Drawing.Size(50, 20)
        Me.TB_21.TabIndex = 485
        Me.TB_21.Text = "0"
        Me.TB_21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_20
        '
        Me.TB_20.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_20.Location = New System.Drawing.Point(16, 96)
        Me.TB_20.Name = "TB_20"
        Me.TB_20.Size = New System.Drawing.Size(50, 20)
        Me.TB_20.TabIndex = 484
        Me.TB_20.Text = "0"
        Me.TB_20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_12
        '
        Me.TB_12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_12.Location = New System.Drawing.Point(128, 71)
        Me.TB_12.Name = "TB_12"
        Me.TB_12.Size = New System.Drawing.Size(50, 20)
        Me.TB_12.TabIndex = 483
        Me.TB_12.Text = "0"
        Me.TB_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_11
        '
        Me.TB_11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_11.Location = New System.Drawing.Point(72, 71)
        Me.TB_11.Name = "TB_11"
        Me.TB_11.Size = New System.Drawing.Size(50, 20)
        Me.TB_11.TabIndex = 480
        Me.TB_11.Text = "0"
        Me.TB_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_02
        '
        Me.TB_02.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_02.Location = New System.Drawing.Point(128, 46)
        Me.TB_02.Name = "TB_02"
        Me.TB_02.Size = New System.Drawing.Size(50, 20)
        Me.TB_02.TabIndex = 482
        Me.TB_02.Text = "0"
        Me.TB_02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_01
        '
        Me.TB_01.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_01.Location = New System.Drawing.Point(72, 46)
        Me.TB_01.Name = "TB_01"
        Me.TB_01.Size = New System.Drawing.Size(50, 20)
        Me.TB_01.TabIndex = 481
        Me.TB_01.Text = "0"
        Me.TB_01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_10
        '
        Me.TB_10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_10.Location = New System.Drawing.Point(16, 71)
        Me.TB_10.Name = "TB_10"
        Me.TB_10.Size = New System.Drawing.Size(50, 20)
        Me.TB_10.TabIndex = 478
        Me.TB_10.Text = "0"
        Me.TB_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_00
        '
        Me.TB_00.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_00.Location = New System.Drawing.Point(16, 46)
        Me.TB_00.Name = "TB_00"
        Me.TB_00.Size = New System.Drawing.Size(50, 20)
        Me.TB_00.TabIndex = 479
        Me.TB_00.Text = "0"
        Me.TB_00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_phi2
        '
        Me.TB_phi2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_phi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_phi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_phi2.Location = New System.Drawing.Point(285, 162)
        Me.TB_phi2.Name = "TB_phi2"
        Me.TB_phi2.Size = New System.Drawing.Size(50, 20)
        Me.TB_phi2.TabIndex = 490
        Me.TB_phi2.Text = "0"
        Me.TB_phi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_phi0
        '
        Me.TB_phi0.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_phi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_phi0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_phi0.Location = New System.Drawing.Point(229, 162)
        Me.TB_phi0.Name = "TB_phi0"
        Me.TB_phi0.Size = New System.Drawing.Size(50, 20)
        Me.TB_phi0.TabIndex = 489
        Me.TB_phi0.Text = "0"
        Me.TB_phi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(118, 165)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 15)
        Me.Label1.TabIndex = 488
        Me.Label1.Text = "f1, f, f2"
        '
        'TB_phi1
        '
        Me.TB_phi1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_phi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_phi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_phi1.Location = New System.Drawing.Point(173, 162)
        Me.TB_phi1.Name = "TB_phi1"
        Me.TB_phi1.Size = New System.Drawing.Size(50, 20)
        Me.TB_phi1.TabIndex = 487
        Me.TB_phi1.Text = "0"
        Me.TB_phi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_strain_lattice
        '
        Me.btn_strain_lattice.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_strain_lattice.FlatAppearance.BorderSize = 0
        Me.btn_strain_lattice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_strain_lattice.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_strain_lattice.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_strain_lattice.Location = New System.Drawing.Point(409, 210)
        Me.btn_strain_lattice.Name = "btn_strain_lattice"
        Me.btn_strain_lattice.Size = New System.Drawing.Size(296, 85)
        Me.btn_strain_lattice.TabIndex = 477
        Me.btn_strain_lattice.Text = "Compute Lattice Parameters"
        Me.btn_strain_lattice.UseVisualStyleBackColor = False
        '
        'TB_gaa
        '
        Me.TB_gaa.BackColor = System.Drawing.Color.Honeydew
        Me.TB_gaa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_gaa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_gaa.Location = New System.Drawing.Point(547, 172)
        Me.TB_gaa.Name = "TB_gaa"
        Me.TB_gaa.Size = New System.Drawing.Size(158, 20)
        Me.TB_gaa.TabIndex = 475
        Me.TB_gaa.Text = "90"
        Me.TB_gaa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_bee
        '
        Me.TB_bee.BackColor = System.Drawing.Color.Honeydew
        Me.TB_bee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_bee.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_bee.Location = New System.Drawing.Point(547, 149)
        Me.TB_bee.Name = "TB_bee"
        Me.TB_bee.Size = New System.Drawing.Size(158, 20)
        Me.TB_bee.TabIndex = 469
        Me.TB_bee.Text = "90"
        Me.TB_bee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ga
        '
        Me.TB_ga.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ga.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ga.Location = New System.Drawing.Point(427, 172)
        Me.TB_ga.Name = "TB_ga"
        Me.TB_ga.Size = New System.Drawing.Size(77, 20)
        Me.TB_ga.TabIndex = 476
        Me.TB_ga.Text = "90"
        Me.TB_ga.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ccc
        '
        Me.TB_ccc.BackColor = System.Drawing.Color.Honeydew
        Me.TB_ccc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ccc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ccc.Location = New System.Drawing.Point(547, 103)
        Me.TB_ccc.Name = "TB_ccc"
        Me.TB_ccc.Size = New System.Drawing.Size(158, 20)
        Me.TB_ccc.TabIndex = 473
        Me.TB_ccc.Text = "1"
        Me.TB_ccc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_be
        '
        Me.TB_be.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_be.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_be.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_be.Location = New System.Drawing.Point(427, 149)
        Me.TB_be.Name = "TB_be"
        Me.TB_be.Size = New System.Drawing.Size(77, 20)
        Me.TB_be.TabIndex = 470
        Me.TB_be.Text = "90"
        Me.TB_be.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_cc
        '
        Me.TB_cc.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_cc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_cc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_cc.Location = New System.Drawing.Point(427, 103)
        Me.TB_cc.Name = "TB_cc"
        Me.TB_cc.Size = New System.Drawing.Size(77, 20)
        Me.TB_cc.TabIndex = 474
        Me.TB_cc.Text = "1"
        Me.TB_cc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_bbb
        '
        Me.TB_bbb.BackColor = System.Drawing.Color.Honeydew
        Me.TB_bbb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_bbb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_bbb.Location = New System.Drawing.Point(547, 80)
        Me.TB_bbb.Name = "TB_bbb"
        Me.TB_bbb.Size = New System.Drawing.Size(158, 20)
        Me.TB_bbb.TabIndex = 471
        Me.TB_bbb.Text = "1"
        Me.TB_bbb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_bb
        '
        Me.TB_bb.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_bb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_bb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_bb.Location = New System.Drawing.Point(427, 80)
        Me.TB_bb.Name = "TB_bb"
        Me.TB_bb.Size = New System.Drawing.Size(77, 20)
        Me.TB_bb.TabIndex = 472
        Me.TB_bb.Text = "1"
        Me.TB_bb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(527, 173)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(12, 16)
        Me.Label18.TabIndex = 465
        Me.Label18.Text = "g"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(407, 171)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(12, 16)
        Me.Label13.TabIndex = 465
        Me.Label13.Text = "g"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(526, 150)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(14, 16)
        Me.Label17.TabIndex = 465
        Me.Label17.Text = "b"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(406, 148)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 16)
        Me.Label11.TabIndex = 465
        Me.Label11.Text = "b"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(525, 127)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 16)
        Me.Label16.TabIndex = 465
        Me.Label16.Text = "a"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(405, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 16)
        Me.Label2.TabIndex = 465
        Me.Label2.Text = "a"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(554, 35)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(135, 15)
        Me.Label15.TabIndex = 468
        Me.Label15.Text = "Strained Lattice Param."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(417, 34)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(86, 15)
        Me.Label9.TabIndex = 468
        Me.Label9.Text = "Lattice Param."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(11, 164)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 15)
        Me.Label4.TabIndex = 468
        Me.Label4.Text = "Lattice Orientation"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(527, 105)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 15)
        Me.Label14.TabIndex = 468
        Me.Label14.Text = "c"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(526, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 15)
        Me.Label7.TabIndex = 468
        Me.Label7.Text = "b"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(407, 103)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(13, 15)
        Me.Label12.TabIndex = 468
        Me.Label12.Text = "c"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(526, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 15)
        Me.Label6.TabIndex = 468
        Me.Label6.Text = "a"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(406, 81)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 15)
        Me.Label10.TabIndex = 468
        Me.Label10.Text = "b"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(406, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 15)
        Me.Label5.TabIndex = 468
        Me.Label5.Text = "a"
        '
        'TB_all
        '
        Me.TB_all.BackColor = System.Drawing.Color.Honeydew
        Me.TB_all.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_all.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_all.Location = New System.Drawing.Point(547, 126)
        Me.TB_all.Name = "TB_all"
        Me.TB_all.Size = New System.Drawing.Size(158, 20)
        Me.TB_all.TabIndex = 462
        Me.TB_all.Text = "90"
        Me.TB_all.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_aaa
        '
        Me.TB_aaa.BackColor = System.Drawing.Color.Honeydew
        Me.TB_aaa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_aaa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_aaa.Location = New System.Drawing.Point(547, 57)
        Me.TB_aaa.Name = "TB_aaa"
        Me.TB_aaa.Size = New System.Drawing.Size(158, 20)
        Me.TB_aaa.TabIndex = 464
        Me.TB_aaa.Text = "1"
        Me.TB_aaa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_al
        '
        Me.TB_al.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_al.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_al.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_al.Location = New System.Drawing.Point(427, 126)
        Me.TB_al.Name = "TB_al"
        Me.TB_al.Size = New System.Drawing.Size(77, 20)
        Me.TB_al.TabIndex = 461
        Me.TB_al.Text = "90"
        Me.TB_al.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_aa
        '
        Me.TB_aa.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_aa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_aa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_aa.Location = New System.Drawing.Point(427, 57)
        Me.TB_aa.Name = "TB_aa"
        Me.TB_aa.Size = New System.Drawing.Size(77, 20)
        Me.TB_aa.TabIndex = 463
        Me.TB_aa.Text = "1"
        Me.TB_aa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_strain_lattice
        '
        Me.Label_strain_lattice.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_strain_lattice.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_strain_lattice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_strain_lattice.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_strain_lattice.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_strain_lattice.Location = New System.Drawing.Point(0, 0)
        Me.Label_strain_lattice.Name = "Label_strain_lattice"
        Me.Label_strain_lattice.Size = New System.Drawing.Size(738, 19)
        Me.Label_strain_lattice.TabIndex = 42
        Me.Label_strain_lattice.Text = "Elastic Strain on Crystal Lattice"
        Me.Label_strain_lattice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_disor_sample
        '
        Me.Panel_disor_sample.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_disor_sample.Controls.Add(Me.RB_rad)
        Me.Panel_disor_sample.Controls.Add(Me.RB_deg)
        Me.Panel_disor_sample.Controls.Add(Me.Label32)
        Me.Panel_disor_sample.Controls.Add(Me.Label33)
        Me.Panel_disor_sample.Controls.Add(Me.Label34)
        Me.Panel_disor_sample.Controls.Add(Me.NUD_rot_Z)
        Me.Panel_disor_sample.Controls.Add(Me.NUD_rot_Y)
        Me.Panel_disor_sample.Controls.Add(Me.NUD_rot_X)
        Me.Panel_disor_sample.Controls.Add(Me.Label31)
        Me.Panel_disor_sample.Controls.Add(Me.btn_calculate_disor_sample)
        Me.Panel_disor_sample.Controls.Add(Me.CB_crystalsym)
        Me.Panel_disor_sample.Controls.Add(Me.Label8)
        Me.Panel_disor_sample.Controls.Add(Me.GroupBox3)
        Me.Panel_disor_sample.Controls.Add(Me.Label37)
        Me.Panel_disor_sample.Location = New System.Drawing.Point(3, 950)
        Me.Panel_disor_sample.Name = "Panel_disor_sample"
        Me.Panel_disor_sample.Size = New System.Drawing.Size(738, 133)
        Me.Panel_disor_sample.TabIndex = 506
        '
        'RB_rad
        '
        Me.RB_rad.AutoSize = True
        Me.RB_rad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_rad.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_rad.Location = New System.Drawing.Point(217, 69)
        Me.RB_rad.Name = "RB_rad"
        Me.RB_rad.Size = New System.Drawing.Size(71, 19)
        Me.RB_rad.TabIndex = 506
        Me.RB_rad.Text = "Radians"
        Me.RB_rad.UseVisualStyleBackColor = True
        '
        'RB_deg
        '
        Me.RB_deg.AutoSize = True
        Me.RB_deg.Checked = True
        Me.RB_deg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_deg.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_deg.Location = New System.Drawing.Point(217, 45)
        Me.RB_deg.Name = "RB_deg"
        Me.RB_deg.Size = New System.Drawing.Size(72, 19)
        Me.RB_deg.TabIndex = 506
        Me.RB_deg.TabStop = True
        Me.RB_deg.Text = "Degrees"
        Me.RB_deg.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(40, 101)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(59, 15)
        Me.Label32.TabIndex = 503
        Me.Label32.Text = "Around Z:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(41, 75)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(59, 15)
        Me.Label33.TabIndex = 502
        Me.Label33.Text = "Around Y:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(40, 49)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(60, 15)
        Me.Label34.TabIndex = 501
        Me.Label34.Text = "Around X:"
        '
        'NUD_rot_Z
        '
        Me.NUD_rot_Z.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rot_Z.DecimalPlaces = 4
        Me.NUD_rot_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_Z.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_Z.Location = New System.Drawing.Point(106, 99)
        Me.NUD_rot_Z.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_rot_Z.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_rot_Z.Name = "NUD_rot_Z"
        Me.NUD_rot_Z.Size = New System.Drawing.Size(91, 20)
        Me.NUD_rot_Z.TabIndex = 498
        Me.NUD_rot_Z.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_rot_Y
        '
        Me.NUD_rot_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rot_Y.DecimalPlaces = 4
        Me.NUD_rot_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_Y.Location = New System.Drawing.Point(106, 73)
        Me.NUD_rot_Y.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_rot_Y.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_rot_Y.Name = "NUD_rot_Y"
        Me.NUD_rot_Y.Size = New System.Drawing.Size(91, 20)
        Me.NUD_rot_Y.TabIndex = 499
        Me.NUD_rot_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_rot_X
        '
        Me.NUD_rot_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rot_X.DecimalPlaces = 4
        Me.NUD_rot_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_X.Location = New System.Drawing.Point(106, 47)
        Me.NUD_rot_X.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_rot_X.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_rot_X.Name = "NUD_rot_X"
        Me.NUD_rot_X.Size = New System.Drawing.Size(91, 20)
        Me.NUD_rot_X.TabIndex = 500
        Me.NUD_rot_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(103, 26)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(96, 15)
        Me.Label31.TabIndex = 497
        Me.Label31.Text = "Rotation angles:"
        '
        'btn_calculate_disor_sample
        '
        Me.btn_calculate_disor_sample.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_calculate_disor_sample.FlatAppearance.BorderSize = 0
        Me.btn_calculate_disor_sample.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_calculate_disor_sample.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calculate_disor_sample.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_calculate_disor_sample.Location = New System.Drawing.Point(326, 71)
        Me.btn_calculate_disor_sample.Name = "btn_calculate_disor_sample"
        Me.btn_calculate_disor_sample.Size = New System.Drawing.Size(158, 44)
        Me.btn_calculate_disor_sample.TabIndex = 467
        Me.btn_calculate_disor_sample.Text = "Calculate"
        Me.btn_calculate_disor_sample.UseVisualStyleBackColor = False
        '
        'CB_crystalsym
        '
        Me.CB_crystalsym.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_crystalsym.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_crystalsym.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_crystalsym.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_crystalsym.FormattingEnabled = True
        Me.CB_crystalsym.Items.AddRange(New Object() {"Cubic", "Hexagonal", "Tetragonal", "Orthorhombic", "Monoclinic", "Triclinic"})
        Me.CB_crystalsym.Location = New System.Drawing.Point(376, 33)
        Me.CB_crystalsym.Name = "CB_crystalsym"
        Me.CB_crystalsym.Size = New System.Drawing.Size(100, 21)
        Me.CB_crystalsym.TabIndex = 466
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(306, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 15)
        Me.Label8.TabIndex = 465
        Me.Label8.Text = "Symmetry:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lbl_disor_sample)
        Me.GroupBox3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.GroupBox3.Location = New System.Drawing.Point(527, 21)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(139, 98)
        Me.GroupBox3.TabIndex = 463
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Angle - Axis"
        '
        'lbl_disor_sample
        '
        Me.lbl_disor_sample.AutoSize = True
        Me.lbl_disor_sample.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_disor_sample.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_disor_sample.Location = New System.Drawing.Point(10, 23)
        Me.lbl_disor_sample.MaximumSize = New System.Drawing.Size(100, 100)
        Me.lbl_disor_sample.MinimumSize = New System.Drawing.Size(10, 10)
        Me.lbl_disor_sample.Name = "lbl_disor_sample"
        Me.lbl_disor_sample.Size = New System.Drawing.Size(10, 15)
        Me.lbl_disor_sample.TabIndex = 0
        Me.lbl_disor_sample.Text = " "
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label37.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label37.Location = New System.Drawing.Point(0, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(738, 19)
        Me.Label37.TabIndex = 42
        Me.Label37.Text = "Disorientation from Sample Axis Rotations"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PROF_Fit_Param
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(774, 743)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "PROF_Fit_Param"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " - Calculator"
        Me.Panel4.ResumeLayout(False)
        Me.Panel_Hexa.ResumeLayout(False)
        Me.Panel_Hexa.PerformLayout()
        Me.Panel_Disor.ResumeLayout(False)
        Me.Panel_Disor.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel_Axis.ResumeLayout(False)
        Me.Panel_Axis.PerformLayout()
        Me.Panel_Quaternion.ResumeLayout(False)
        Me.Panel_Quaternion.PerformLayout()
        Me.Panel_Euler.ResumeLayout(False)
        Me.Panel_Euler.PerformLayout()
        Me.Panel_Miller.ResumeLayout(False)
        Me.Panel_Miller.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel_Crystal_Param.ResumeLayout(False)
        Me.Panel_Crystal_Param.PerformLayout()
        CType(Me.NUD_ga, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_be, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_al, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_cc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_bb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_aa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_strain_lattice.ResumeLayout(False)
        Me.Panel_strain_lattice.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel_rot_strain.ResumeLayout(False)
        Me.Panel_rot_strain.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel_disor_sample.ResumeLayout(False)
        Me.Panel_disor_sample.PerformLayout()
        CType(Me.NUD_rot_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_X, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
