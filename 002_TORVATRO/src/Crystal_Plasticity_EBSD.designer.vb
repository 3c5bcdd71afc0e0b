Partial Class Crystal_Plasticity_EBSD
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Peut être modifié à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Crystal_Plasticity_EBSD))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btn_help_video = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.btn_velgrad = New System.Windows.Forms.Button()
        Me.CB_cluster = New System.Windows.Forms.CheckBox()
        Me.CB_hardening = New System.Windows.Forms.CheckBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.RB_UseVelGrad = New System.Windows.Forms.RadioButton()
        Me.RB_constantSP = New System.Windows.Forms.RadioButton()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.RB_Shape_Spher = New System.Windows.Forms.RadioButton()
        Me.RB_Shape_Ellip = New System.Windows.Forms.RadioButton()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.RB_VPSC = New System.Windows.Forms.RadioButton()
        Me.RB_Taylor = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TB_sh11 = New System.Windows.Forms.TextBox()
        Me.TB_sh00 = New System.Windows.Forms.TextBox()
        Me.TB_sh10 = New System.Windows.Forms.TextBox()
        Me.TB_sh22 = New System.Windows.Forms.TextBox()
        Me.TB_sh12 = New System.Windows.Forms.TextBox()
        Me.TB_sh20 = New System.Windows.Forms.TextBox()
        Me.TB_sh02 = New System.Windows.Forms.TextBox()
        Me.TB_sh21 = New System.Windows.Forms.TextBox()
        Me.TB_sh01 = New System.Windows.Forms.TextBox()
        Me.CB_symcrys = New System.Windows.Forms.ComboBox()
        Me.CB_HardeningTypes = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB_vel11 = New System.Windows.Forms.TextBox()
        Me.TB_vel00 = New System.Windows.Forms.TextBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.TB_vel10 = New System.Windows.Forms.TextBox()
        Me.TB_vel22 = New System.Windows.Forms.TextBox()
        Me.TB_vel12 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TB_vel20 = New System.Windows.Forms.TextBox()
        Me.NUD_mu = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Bronk_ap = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Bronk_h0 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Bronk_Tausat = New System.Windows.Forms.NumericUpDown()
        Me.NUD_alfa = New System.Windows.Forms.NumericUpDown()
        Me.NUD_nbincrem = New System.Windows.Forms.NumericUpDown()
        Me.TB_vel02 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_vel21 = New System.Windows.Forms.TextBox()
        Me.TB_EqvM = New System.Windows.Forms.TextBox()
        Me.TB_vel01 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TB_SRS = New System.Windows.Forms.TextBox()
        Me.btn_default_settings = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.btn_Add = New System.Windows.Forms.Button()
        Me.btn_remove = New System.Windows.Forms.Button()
        Me.CB_twinning = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TB_Mw = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TB_Ml = New System.Windows.Forms.NumericUpDown()
        Me.CB_Ideal = New System.Windows.Forms.ComboBox()
        Me.TB_Mh = New System.Windows.Forms.NumericUpDown()
        Me.TB_Mu = New System.Windows.Forms.NumericUpDown()
        Me.TB_Mv = New System.Windows.Forms.NumericUpDown()
        Me.TB_Mk = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nud_q4 = New System.Windows.Forms.NumericUpDown()
        Me.nud_q3 = New System.Windows.Forms.NumericUpDown()
        Me.nud_q2 = New System.Windows.Forms.NumericUpDown()
        Me.nud_q1 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NUD_amountshear = New System.Windows.Forms.NumericUpDown()
        Me.NUD_strength = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Btn_Run_Simu = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.executebutton = New System.Windows.Forms.Button()
        Me.inputtextbox = New System.Windows.Forms.TextBox()
        Me.outputtextbox = New System.Windows.Forms.TextBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label_lasym = New System.Windows.Forms.Label()
        Me.NUD_cryst_plast_phase = New System.Windows.Forms.NumericUpDown()
        Me.Label394 = New System.Windows.Forms.Label()
        Me.RB_On_Grains = New System.Windows.Forms.RadioButton()
        Me.RB_On_Pixels = New System.Windows.Forms.RadioButton()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.OpenFileDialog_velgrad = New System.Windows.Forms.OpenFileDialog()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.btn_colorbar_CrystPlastposneg = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btn_colorbar_CrystPlast = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.NUD_SS_following = New System.Windows.Forms.NumericUpDown()
        Me.CB_tau_pos = New System.Windows.Forms.CheckBox()
        Me.RB_degrade = New System.Windows.Forms.RadioButton()
        Me.RB_No_variation = New System.Windows.Forms.RadioButton()
        Me.CB_gam_pos = New System.Windows.Forms.CheckBox()
        Me.CB_Map_Multislips = New System.Windows.Forms.CheckBox()
        Me.CB_map_SSmax = New System.Windows.Forms.CheckBox()
        Me.CB_stress_rate = New System.Windows.Forms.CheckBox()
        Me.CB_shear_rate = New System.Windows.Forms.CheckBox()
        Me.CB_Map_Plastic_Spin = New System.Windows.Forms.CheckBox()
        Me.CB_Map_Energy = New System.Windows.Forms.CheckBox()
        Me.CB_Map_Taylor_Factor = New System.Windows.Forms.CheckBox()
        Me.NUD_threshold_multi = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.btn_scale_bar = New System.Windows.Forms.Button()
        Me.SaveFileDialog_scalebar = New System.Windows.Forms.SaveFileDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btn_load_custom_colors = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CB_Map_Stresses = New System.Windows.Forms.CheckBox()
        Me.lbl_stresses = New System.Windows.Forms.Label()
        Me.Panel7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.NUD_mu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Bronk_ap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Bronk_h0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Bronk_Tausat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_alfa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_nbincrem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        CType(Me.TB_Mw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Ml, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_q4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_q3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_q2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_q1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_amountshear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.NUD_cryst_plast_phase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        CType(Me.NUD_SS_following, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_threshold_multi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_help_video
        '
        Me.btn_help_video.BackColor = System.Drawing.Color.Transparent
        Me.btn_help_video.BackgroundImage = My.Resources.Resources.bouton_youtube
        Me.btn_help_video.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_help_video.FlatAppearance.BorderSize = 0
        Me.btn_help_video.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_video.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_video.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_help_video.Location = New System.Drawing.Point(91, 637)
        Me.btn_help_video.Name = "btn_help_video"
        Me.btn_help_video.Size = New System.Drawing.Size(25, 15)
        Me.btn_help_video.TabIndex = 491
        Me.ToolTip1.SetToolTip(Me.btn_help_video, "Help Video on Youtube")
        Me.btn_help_video.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1266, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 662)
        Me.Panel4.TabIndex = 461
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 662)
        Me.Panel5.TabIndex = 462
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 661)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1265, 1)
        Me.Panel3.TabIndex = 463
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel7.Controls.Add(Me.btn_velgrad)
        Me.Panel7.Controls.Add(Me.CB_cluster)
        Me.Panel7.Controls.Add(Me.CB_hardening)
        Me.Panel7.Controls.Add(Me.Panel9)
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Controls.Add(Me.Panel6)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Controls.Add(Me.TB_sh11)
        Me.Panel7.Controls.Add(Me.TB_sh00)
        Me.Panel7.Controls.Add(Me.TB_sh10)
        Me.Panel7.Controls.Add(Me.TB_sh22)
        Me.Panel7.Controls.Add(Me.TB_sh12)
        Me.Panel7.Controls.Add(Me.TB_sh20)
        Me.Panel7.Controls.Add(Me.TB_sh02)
        Me.Panel7.Controls.Add(Me.TB_sh21)
        Me.Panel7.Controls.Add(Me.TB_sh01)
        Me.Panel7.Controls.Add(Me.CB_symcrys)
        Me.Panel7.Controls.Add(Me.CB_HardeningTypes)
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Controls.Add(Me.TB_vel11)
        Me.Panel7.Controls.Add(Me.TB_vel00)
        Me.Panel7.Controls.Add(Me.Label98)
        Me.Panel7.Controls.Add(Me.TB_vel10)
        Me.Panel7.Controls.Add(Me.TB_vel22)
        Me.Panel7.Controls.Add(Me.TB_vel12)
        Me.Panel7.Controls.Add(Me.Label19)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.Label18)
        Me.Panel7.Controls.Add(Me.Label17)
        Me.Panel7.Controls.Add(Me.Label15)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.Label5)
        Me.Panel7.Controls.Add(Me.Label16)
        Me.Panel7.Controls.Add(Me.TB_vel20)
        Me.Panel7.Controls.Add(Me.NUD_mu)
        Me.Panel7.Controls.Add(Me.NUD_Bronk_ap)
        Me.Panel7.Controls.Add(Me.NUD_Bronk_h0)
        Me.Panel7.Controls.Add(Me.NUD_Bronk_Tausat)
        Me.Panel7.Controls.Add(Me.NUD_alfa)
        Me.Panel7.Controls.Add(Me.NUD_nbincrem)
        Me.Panel7.Controls.Add(Me.TB_vel02)
        Me.Panel7.Controls.Add(Me.Label2)
        Me.Panel7.Controls.Add(Me.TB_vel21)
        Me.Panel7.Controls.Add(Me.TB_EqvM)
        Me.Panel7.Controls.Add(Me.TB_vel01)
        Me.Panel7.Controls.Add(Me.Label1)
        Me.Panel7.Controls.Add(Me.TB_SRS)
        Me.Panel7.Location = New System.Drawing.Point(6, 75)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(308, 554)
        Me.Panel7.TabIndex = 464
        '
        'btn_velgrad
        '
        Me.btn_velgrad.BackColor = System.Drawing.Color.Transparent
        Me.btn_velgrad.BackgroundImage = My.Resources.Resources.folder_open_bleu
        Me.btn_velgrad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_velgrad.FlatAppearance.BorderSize = 0
        Me.btn_velgrad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_velgrad.ForeColor = System.Drawing.Color.White
        Me.btn_velgrad.Location = New System.Drawing.Point(198, 222)
        Me.btn_velgrad.Name = "btn_velgrad"
        Me.btn_velgrad.Size = New System.Drawing.Size(60, 55)
        Me.btn_velgrad.TabIndex = 463
        Me.btn_velgrad.UseVisualStyleBackColor = False
        Me.btn_velgrad.Visible = False
        '
        'CB_cluster
        '
        Me.CB_cluster.AutoSize = True
        Me.CB_cluster.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_cluster.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_cluster.Location = New System.Drawing.Point(17, 496)
        Me.CB_cluster.Name = "CB_cluster"
        Me.CB_cluster.Size = New System.Drawing.Size(106, 19)
        Me.CB_cluster.TabIndex = 345
        Me.CB_cluster.Text = "Cluster effects"
        Me.CB_cluster.UseVisualStyleBackColor = True
        '
        'CB_hardening
        '
        Me.CB_hardening.AutoSize = True
        Me.CB_hardening.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_hardening.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_hardening.Location = New System.Drawing.Point(17, 428)
        Me.CB_hardening.Name = "CB_hardening"
        Me.CB_hardening.Size = New System.Drawing.Size(106, 19)
        Me.CB_hardening.TabIndex = 345
        Me.CB_hardening.Text = "Use hardening"
        Me.CB_hardening.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.RB_UseVelGrad)
        Me.Panel9.Controls.Add(Me.RB_constantSP)
        Me.Panel9.Location = New System.Drawing.Point(4, 187)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(286, 25)
        Me.Panel9.TabIndex = 344
        '
        'RB_UseVelGrad
        '
        Me.RB_UseVelGrad.AutoSize = True
        Me.RB_UseVelGrad.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_UseVelGrad.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_UseVelGrad.Location = New System.Drawing.Point(154, 3)
        Me.RB_UseVelGrad.Name = "RB_UseVelGrad"
        Me.RB_UseVelGrad.Size = New System.Drawing.Size(127, 19)
        Me.RB_UseVelGrad.TabIndex = 329
        Me.RB_UseVelGrad.Text = "varying strain path"
        Me.RB_UseVelGrad.UseVisualStyleBackColor = True
        Me.RB_UseVelGrad.Visible = False
        '
        'RB_constantSP
        '
        Me.RB_constantSP.AutoSize = True
        Me.RB_constantSP.Checked = True
        Me.RB_constantSP.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_constantSP.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_constantSP.Location = New System.Drawing.Point(13, 3)
        Me.RB_constantSP.Name = "RB_constantSP"
        Me.RB_constantSP.Size = New System.Drawing.Size(135, 19)
        Me.RB_constantSP.TabIndex = 328
        Me.RB_constantSP.TabStop = True
        Me.RB_constantSP.Text = "constant strain path"
        Me.RB_constantSP.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.RB_Shape_Spher)
        Me.Panel8.Controls.Add(Me.RB_Shape_Ellip)
        Me.Panel8.Location = New System.Drawing.Point(4, 316)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(286, 25)
        Me.Panel8.TabIndex = 343
        '
        'RB_Shape_Spher
        '
        Me.RB_Shape_Spher.AutoSize = True
        Me.RB_Shape_Spher.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Shape_Spher.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Shape_Spher.Location = New System.Drawing.Point(139, 3)
        Me.RB_Shape_Spher.Name = "RB_Shape_Spher"
        Me.RB_Shape_Spher.Size = New System.Drawing.Size(97, 19)
        Me.RB_Shape_Spher.TabIndex = 329
        Me.RB_Shape_Spher.Text = "Keep Sphere"
        Me.RB_Shape_Spher.UseVisualStyleBackColor = True
        '
        'RB_Shape_Ellip
        '
        Me.RB_Shape_Ellip.AutoSize = True
        Me.RB_Shape_Ellip.Checked = True
        Me.RB_Shape_Ellip.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Shape_Ellip.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Shape_Ellip.Location = New System.Drawing.Point(13, 3)
        Me.RB_Shape_Ellip.Name = "RB_Shape_Ellip"
        Me.RB_Shape_Ellip.Size = New System.Drawing.Size(118, 19)
        Me.RB_Shape_Ellip.TabIndex = 328
        Me.RB_Shape_Ellip.TabStop = True
        Me.RB_Shape_Ellip.Text = "Sphere to Ellipse"
        Me.RB_Shape_Ellip.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.RB_VPSC)
        Me.Panel6.Controls.Add(Me.RB_Taylor)
        Me.Panel6.Location = New System.Drawing.Point(4, 24)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(294, 25)
        Me.Panel6.TabIndex = 342
        '
        'RB_VPSC
        '
        Me.RB_VPSC.AutoSize = True
        Me.RB_VPSC.BackColor = System.Drawing.Color.Transparent
        Me.RB_VPSC.Checked = True
        Me.RB_VPSC.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_VPSC.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_VPSC.Location = New System.Drawing.Point(13, 2)
        Me.RB_VPSC.Name = "RB_VPSC"
        Me.RB_VPSC.Size = New System.Drawing.Size(107, 19)
        Me.RB_VPSC.TabIndex = 139
        Me.RB_VPSC.TabStop = True
        Me.RB_VPSC.Text = "Self-Consistent"
        Me.RB_VPSC.UseVisualStyleBackColor = False
        '
        'RB_Taylor
        '
        Me.RB_Taylor.AutoSize = True
        Me.RB_Taylor.BackColor = System.Drawing.Color.Transparent
        Me.RB_Taylor.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Taylor.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Taylor.Location = New System.Drawing.Point(125, 2)
        Me.RB_Taylor.Name = "RB_Taylor"
        Me.RB_Taylor.Size = New System.Drawing.Size(58, 19)
        Me.RB_Taylor.TabIndex = 140
        Me.RB_Taylor.Text = "Taylor"
        Me.RB_Taylor.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(4, 348)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(146, 15)
        Me.Label8.TabIndex = 341
        Me.Label8.Text = "Initial grain shape tensor:"
        '
        'TB_sh11
        '
        Me.TB_sh11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh11.Location = New System.Drawing.Point(193, 368)
        Me.TB_sh11.Name = "TB_sh11"
        Me.TB_sh11.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh11.TabIndex = 340
        Me.TB_sh11.Text = "1"
        Me.TB_sh11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_sh00
        '
        Me.TB_sh00.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh00.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh00.Location = New System.Drawing.Point(152, 348)
        Me.TB_sh00.Name = "TB_sh00"
        Me.TB_sh00.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh00.TabIndex = 332
        Me.TB_sh00.Text = "1"
        Me.TB_sh00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_sh10
        '
        Me.TB_sh10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh10.Location = New System.Drawing.Point(152, 368)
        Me.TB_sh10.Name = "TB_sh10"
        Me.TB_sh10.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh10.TabIndex = 333
        Me.TB_sh10.Text = "0"
        Me.TB_sh10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_sh22
        '
        Me.TB_sh22.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh22.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh22.Location = New System.Drawing.Point(234, 388)
        Me.TB_sh22.Name = "TB_sh22"
        Me.TB_sh22.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh22.TabIndex = 335
        Me.TB_sh22.Text = "1"
        Me.TB_sh22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_sh12
        '
        Me.TB_sh12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh12.Location = New System.Drawing.Point(234, 368)
        Me.TB_sh12.Name = "TB_sh12"
        Me.TB_sh12.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh12.TabIndex = 338
        Me.TB_sh12.Text = "0"
        Me.TB_sh12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_sh20
        '
        Me.TB_sh20.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh20.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh20.Location = New System.Drawing.Point(152, 388)
        Me.TB_sh20.Name = "TB_sh20"
        Me.TB_sh20.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh20.TabIndex = 334
        Me.TB_sh20.Text = "0"
        Me.TB_sh20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_sh02
        '
        Me.TB_sh02.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh02.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh02.Location = New System.Drawing.Point(234, 348)
        Me.TB_sh02.Name = "TB_sh02"
        Me.TB_sh02.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh02.TabIndex = 337
        Me.TB_sh02.Text = "0"
        Me.TB_sh02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_sh21
        '
        Me.TB_sh21.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh21.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh21.Location = New System.Drawing.Point(193, 388)
        Me.TB_sh21.Name = "TB_sh21"
        Me.TB_sh21.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh21.TabIndex = 336
        Me.TB_sh21.Text = "0"
        Me.TB_sh21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_sh01
        '
        Me.TB_sh01.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh01.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh01.Location = New System.Drawing.Point(193, 348)
        Me.TB_sh01.Name = "TB_sh01"
        Me.TB_sh01.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh01.TabIndex = 339
        Me.TB_sh01.Text = "0"
        Me.TB_sh01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_symcrys
        '
        Me.CB_symcrys.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_symcrys.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_symcrys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_symcrys.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_symcrys.FormattingEnabled = True
        Me.CB_symcrys.Items.AddRange(New Object() {"Cubic", "Hexagonal", "Orthorombic"})
        Me.CB_symcrys.Location = New System.Drawing.Point(145, 521)
        Me.CB_symcrys.Name = "CB_symcrys"
        Me.CB_symcrys.Size = New System.Drawing.Size(153, 21)
        Me.CB_symcrys.TabIndex = 330
        Me.CB_symcrys.Visible = False
        '
        'CB_HardeningTypes
        '
        Me.CB_HardeningTypes.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_HardeningTypes.Enabled = False
        Me.CB_HardeningTypes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_HardeningTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_HardeningTypes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_HardeningTypes.FormattingEnabled = True
        Me.CB_HardeningTypes.Items.AddRange(New Object() {"Bronkhorst hardening", "Cell hardening"})
        Me.CB_HardeningTypes.Location = New System.Drawing.Point(130, 426)
        Me.CB_HardeningTypes.Name = "CB_HardeningTypes"
        Me.CB_HardeningTypes.Size = New System.Drawing.Size(168, 21)
        Me.CB_HardeningTypes.TabIndex = 330
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(11, 217)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(139, 15)
        Me.Label3.TabIndex = 269
        Me.Label3.Text = "Velocity gradient shape:"
        '
        'TB_vel11
        '
        Me.TB_vel11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel11.Location = New System.Drawing.Point(64, 259)
        Me.TB_vel11.Name = "TB_vel11"
        Me.TB_vel11.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel11.TabIndex = 268
        Me.TB_vel11.Text = "0"
        Me.TB_vel11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel00
        '
        Me.TB_vel00.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel00.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel00.Location = New System.Drawing.Point(23, 239)
        Me.TB_vel00.Name = "TB_vel00"
        Me.TB_vel00.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel00.TabIndex = 260
        Me.TB_vel00.Text = "0"
        Me.TB_vel00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label98.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label98.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label98.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label98.Location = New System.Drawing.Point(0, 0)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(308, 19)
        Me.Label98.TabIndex = 42
        Me.Label98.Text = "Simulation Parameters"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_vel10
        '
        Me.TB_vel10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel10.Location = New System.Drawing.Point(23, 259)
        Me.TB_vel10.Name = "TB_vel10"
        Me.TB_vel10.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel10.TabIndex = 261
        Me.TB_vel10.Text = "0"
        Me.TB_vel10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel22
        '
        Me.TB_vel22.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel22.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel22.Location = New System.Drawing.Point(105, 278)
        Me.TB_vel22.Name = "TB_vel22"
        Me.TB_vel22.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel22.TabIndex = 263
        Me.TB_vel22.Text = "0"
        Me.TB_vel22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel12
        '
        Me.TB_vel12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel12.Location = New System.Drawing.Point(105, 259)
        Me.TB_vel12.Name = "TB_vel12"
        Me.TB_vel12.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel12.TabIndex = 266
        Me.TB_vel12.Text = "0"
        Me.TB_vel12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(176, 280)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(107, 15)
        Me.Label19.TabIndex = 237
        Me.Label19.Text = "Load Vel. Grad File"
        Me.Label19.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(34, 523)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(106, 15)
        Me.Label14.TabIndex = 237
        Me.Label14.Text = "Crystal symmetry:"
        Me.Label14.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(121, 459)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 15)
        Me.Label18.TabIndex = 237
        Me.Label18.Text = "h0:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(213, 459)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 15)
        Me.Label17.TabIndex = 237
        Me.Label17.Text = "ap:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(3, 459)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(51, 15)
        Me.Label15.TabIndex = 237
        Me.Label15.Text = "Tau sat.:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(66, 158)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(151, 15)
        Me.Label7.TabIndex = 237
        Me.Label7.Text = "iteration parameter (mu):"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(18, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(199, 15)
        Me.Label5.TabIndex = 237
        Me.Label5.Text = "alfa param. in interaction equation:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(81, 55)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(136, 15)
        Me.Label16.TabIndex = 237
        Me.Label16.Text = "Number of increments:"
        '
        'TB_vel20
        '
        Me.TB_vel20.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel20.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel20.Location = New System.Drawing.Point(23, 278)
        Me.TB_vel20.Name = "TB_vel20"
        Me.TB_vel20.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel20.TabIndex = 262
        Me.TB_vel20.Text = "0"
        Me.TB_vel20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_mu
        '
        Me.NUD_mu.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_mu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_mu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_mu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_mu.Location = New System.Drawing.Point(225, 157)
        Me.NUD_mu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_mu.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_mu.Name = "NUD_mu"
        Me.NUD_mu.Size = New System.Drawing.Size(60, 20)
        Me.NUD_mu.TabIndex = 238
        Me.NUD_mu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_mu.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'NUD_Bronk_ap
        '
        Me.NUD_Bronk_ap.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Bronk_ap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Bronk_ap.DecimalPlaces = 2
        Me.NUD_Bronk_ap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Bronk_ap.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Bronk_ap.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Bronk_ap.Location = New System.Drawing.Point(238, 456)
        Me.NUD_Bronk_ap.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Bronk_ap.Name = "NUD_Bronk_ap"
        Me.NUD_Bronk_ap.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Bronk_ap.TabIndex = 238
        Me.NUD_Bronk_ap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Bronk_ap.Value = New Decimal(New Integer() {225, 0, 0, 131072})
        '
        'NUD_Bronk_h0
        '
        Me.NUD_Bronk_h0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Bronk_h0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Bronk_h0.DecimalPlaces = 1
        Me.NUD_Bronk_h0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Bronk_h0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Bronk_h0.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Bronk_h0.Location = New System.Drawing.Point(147, 456)
        Me.NUD_Bronk_h0.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Bronk_h0.Name = "NUD_Bronk_h0"
        Me.NUD_Bronk_h0.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Bronk_h0.TabIndex = 238
        Me.NUD_Bronk_h0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Bronk_h0.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'NUD_Bronk_Tausat
        '
        Me.NUD_Bronk_Tausat.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Bronk_Tausat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Bronk_Tausat.DecimalPlaces = 1
        Me.NUD_Bronk_Tausat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Bronk_Tausat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Bronk_Tausat.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Bronk_Tausat.Location = New System.Drawing.Point(56, 456)
        Me.NUD_Bronk_Tausat.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Bronk_Tausat.Name = "NUD_Bronk_Tausat"
        Me.NUD_Bronk_Tausat.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Bronk_Tausat.TabIndex = 238
        Me.NUD_Bronk_Tausat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Bronk_Tausat.Value = New Decimal(New Integer() {165, 0, 0, 0})
        '
        'NUD_alfa
        '
        Me.NUD_alfa.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_alfa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_alfa.DecimalPlaces = 1
        Me.NUD_alfa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_alfa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_alfa.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_alfa.Location = New System.Drawing.Point(225, 131)
        Me.NUD_alfa.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_alfa.Name = "NUD_alfa"
        Me.NUD_alfa.Size = New System.Drawing.Size(60, 20)
        Me.NUD_alfa.TabIndex = 238
        Me.NUD_alfa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_alfa.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        '
        'NUD_nbincrem
        '
        Me.NUD_nbincrem.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nbincrem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nbincrem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nbincrem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nbincrem.Location = New System.Drawing.Point(225, 54)
        Me.NUD_nbincrem.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_nbincrem.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nbincrem.Name = "NUD_nbincrem"
        Me.NUD_nbincrem.Size = New System.Drawing.Size(60, 20)
        Me.NUD_nbincrem.TabIndex = 238
        Me.NUD_nbincrem.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nbincrem.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'TB_vel02
        '
        Me.TB_vel02.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel02.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel02.Location = New System.Drawing.Point(105, 239)
        Me.TB_vel02.Name = "TB_vel02"
        Me.TB_vel02.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel02.TabIndex = 265
        Me.TB_vel02.Text = "0"
        Me.TB_vel02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(9, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(208, 15)
        Me.Label2.TabIndex = 240
        Me.Label2.Text = "Strain inc. in the max velgrad comp.:"
        '
        'TB_vel21
        '
        Me.TB_vel21.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel21.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel21.Location = New System.Drawing.Point(64, 278)
        Me.TB_vel21.Name = "TB_vel21"
        Me.TB_vel21.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel21.TabIndex = 264
        Me.TB_vel21.Text = "0"
        Me.TB_vel21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_EqvM
        '
        Me.TB_EqvM.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_EqvM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_EqvM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_EqvM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_EqvM.Location = New System.Drawing.Point(225, 80)
        Me.TB_EqvM.Name = "TB_EqvM"
        Me.TB_EqvM.Size = New System.Drawing.Size(60, 20)
        Me.TB_EqvM.TabIndex = 239
        Me.TB_EqvM.Text = "0.001"
        Me.TB_EqvM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel01
        '
        Me.TB_vel01.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel01.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel01.Location = New System.Drawing.Point(64, 239)
        Me.TB_vel01.Name = "TB_vel01"
        Me.TB_vel01.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel01.TabIndex = 267
        Me.TB_vel01.Text = "1"
        Me.TB_vel01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(94, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 15)
        Me.Label1.TabIndex = 242
        Me.Label1.Text = "Strain rate sens. (m):"
        '
        'TB_SRS
        '
        Me.TB_SRS.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_SRS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_SRS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_SRS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_SRS.Location = New System.Drawing.Point(225, 106)
        Me.TB_SRS.Name = "TB_SRS"
        Me.TB_SRS.Size = New System.Drawing.Size(60, 20)
        Me.TB_SRS.TabIndex = 241
        Me.TB_SRS.Text = "0.05"
        Me.TB_SRS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_default_settings
        '
        Me.btn_default_settings.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_default_settings.FlatAppearance.BorderSize = 0
        Me.btn_default_settings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_default_settings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_default_settings.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_default_settings.Location = New System.Drawing.Point(459, 550)
        Me.btn_default_settings.Name = "btn_default_settings"
        Me.btn_default_settings.Size = New System.Drawing.Size(153, 21)
        Me.btn_default_settings.TabIndex = 482
        Me.btn_default_settings.Text = "Default Settins"
        Me.btn_default_settings.UseVisualStyleBackColor = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel1.Location = New System.Drawing.Point(347, 554)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(98, 13)
        Me.LinkLabel1.TabIndex = 481
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Related publication"
        Me.LinkLabel1.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(323, 550)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 480
        Me.PictureBox1.TabStop = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 238)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(291, 54)
        Me.ListView1.TabIndex = 479
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel10.Controls.Add(Me.btn_Add)
        Me.Panel10.Controls.Add(Me.btn_remove)
        Me.Panel10.Controls.Add(Me.CB_twinning)
        Me.Panel10.Controls.Add(Me.Label20)
        Me.Panel10.Controls.Add(Me.Label21)
        Me.Panel10.Controls.Add(Me.TB_Mw)
        Me.Panel10.Controls.Add(Me.Label9)
        Me.Panel10.Controls.Add(Me.TB_Ml)
        Me.Panel10.Controls.Add(Me.CB_Ideal)
        Me.Panel10.Controls.Add(Me.TB_Mh)
        Me.Panel10.Controls.Add(Me.TB_Mu)
        Me.Panel10.Controls.Add(Me.TB_Mv)
        Me.Panel10.Controls.Add(Me.TB_Mk)
        Me.Panel10.Controls.Add(Me.ListView1)
        Me.Panel10.Controls.Add(Me.Label12)
        Me.Panel10.Controls.Add(Me.Label13)
        Me.Panel10.Controls.Add(Me.nud_q4)
        Me.Panel10.Controls.Add(Me.nud_q3)
        Me.Panel10.Controls.Add(Me.nud_q2)
        Me.Panel10.Controls.Add(Me.nud_q1)
        Me.Panel10.Controls.Add(Me.Label11)
        Me.Panel10.Controls.Add(Me.NUD_amountshear)
        Me.Panel10.Controls.Add(Me.NUD_strength)
        Me.Panel10.Controls.Add(Me.Label23)
        Me.Panel10.Controls.Add(Me.Label10)
        Me.Panel10.Location = New System.Drawing.Point(321, 10)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(291, 296)
        Me.Panel10.TabIndex = 478
        '
        'btn_Add
        '
        Me.btn_Add.BackColor = System.Drawing.Color.Transparent
        Me.btn_Add.BackgroundImage = My.Resources.Resources.plus_bleu
        Me.btn_Add.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_Add.FlatAppearance.BorderSize = 0
        Me.btn_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Add.ForeColor = System.Drawing.Color.White
        Me.btn_Add.Location = New System.Drawing.Point(139, 179)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New System.Drawing.Size(55, 55)
        Me.btn_Add.TabIndex = 251
        Me.btn_Add.UseVisualStyleBackColor = False
        '
        'btn_remove
        '
        Me.btn_remove.BackColor = System.Drawing.Color.Transparent
        Me.btn_remove.BackgroundImage = My.Resources.Resources.bin_bleu
        Me.btn_remove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_remove.FlatAppearance.BorderSize = 0
        Me.btn_remove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_remove.ForeColor = System.Drawing.Color.White
        Me.btn_remove.Location = New System.Drawing.Point(22, 179)
        Me.btn_remove.Name = "btn_remove"
        Me.btn_remove.Size = New System.Drawing.Size(55, 55)
        Me.btn_remove.TabIndex = 252
        Me.btn_remove.UseVisualStyleBackColor = False
        '
        'CB_twinning
        '
        Me.CB_twinning.AutoSize = True
        Me.CB_twinning.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_twinning.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_twinning.Location = New System.Drawing.Point(19, 156)
        Me.CB_twinning.Name = "CB_twinning"
        Me.CB_twinning.Size = New System.Drawing.Size(165, 19)
        Me.CB_twinning.TabIndex = 345
        Me.CB_twinning.Text = "Twining amount of shear:"
        Me.CB_twinning.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(200, 202)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 15)
        Me.Label20.TabIndex = 249
        Me.Label20.Text = "Add"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(78, 202)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 15)
        Me.Label21.TabIndex = 250
        Me.Label21.Text = "Remove"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_Mw
        '
        Me.TB_Mw.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mw.Enabled = False
        Me.TB_Mw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mw.Location = New System.Drawing.Point(203, 323)
        Me.TB_Mw.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mw.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mw.Name = "TB_Mw"
        Me.TB_Mw.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mw.TabIndex = 243
        Me.TB_Mw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mw.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label9.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(291, 19)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Select Slip Systems"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Ml
        '
        Me.TB_Ml.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Ml.Enabled = False
        Me.TB_Ml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Ml.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Ml.Location = New System.Drawing.Point(203, 300)
        Me.TB_Ml.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Ml.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Ml.Name = "TB_Ml"
        Me.TB_Ml.Size = New System.Drawing.Size(60, 20)
        Me.TB_Ml.TabIndex = 244
        Me.TB_Ml.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Ml.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TB_Ml.Visible = False
        '
        'CB_Ideal
        '
        Me.CB_Ideal.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Ideal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Ideal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Ideal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Ideal.FormattingEnabled = True
        Me.CB_Ideal.Items.AddRange(New Object() {"(111)<110>", "(100)<110>", "(110)<110>", "(110)<100>", "(110)<111>", "(112)<111>", "(123)<111>", "(332)<113>Twin", "(00.1)<12.0>", "(10.0)<12.0>", "(10.1)<12.0>", "(10.1)<21.3>", "(21.2)<21.3>", "(10.2)<10.1>Twin", "(11.1)<11.6>Twin", "(11.2)<11.3>Twin", "(10.1)<10.2>Twin", "(10.3)<30.2>Twin"})
        Me.CB_Ideal.Location = New System.Drawing.Point(79, 31)
        Me.CB_Ideal.Name = "CB_Ideal"
        Me.CB_Ideal.Size = New System.Drawing.Size(176, 21)
        Me.CB_Ideal.TabIndex = 230
        '
        'TB_Mh
        '
        Me.TB_Mh.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mh.Enabled = False
        Me.TB_Mh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mh.Location = New System.Drawing.Point(75, 300)
        Me.TB_Mh.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mh.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mh.Name = "TB_Mh"
        Me.TB_Mh.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mh.TabIndex = 242
        Me.TB_Mh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mh.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TB_Mh.Visible = False
        '
        'TB_Mu
        '
        Me.TB_Mu.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mu.Enabled = False
        Me.TB_Mu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mu.Location = New System.Drawing.Point(75, 323)
        Me.TB_Mu.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mu.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mu.Name = "TB_Mu"
        Me.TB_Mu.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mu.TabIndex = 245
        Me.TB_Mu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mu.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TB_Mu.Visible = False
        '
        'TB_Mv
        '
        Me.TB_Mv.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mv.Enabled = False
        Me.TB_Mv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mv.Location = New System.Drawing.Point(139, 323)
        Me.TB_Mv.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mv.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mv.Name = "TB_Mv"
        Me.TB_Mv.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mv.TabIndex = 240
        Me.TB_Mv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mv.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.TB_Mv.Visible = False
        '
        'TB_Mk
        '
        Me.TB_Mk.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mk.Enabled = False
        Me.TB_Mk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mk.Location = New System.Drawing.Point(139, 299)
        Me.TB_Mk.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mk.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mk.Name = "TB_Mk"
        Me.TB_Mk.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mk.TabIndex = 241
        Me.TB_Mk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mk.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TB_Mk.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Enabled = False
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(27, 301)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 15)
        Me.Label12.TabIndex = 93
        Me.Label12.Text = "h, k, l"
        Me.Label12.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Enabled = False
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(27, 325)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 15)
        Me.Label13.TabIndex = 93
        Me.Label13.Text = "u, v, w"
        Me.Label13.Visible = False
        '
        'nud_q4
        '
        Me.nud_q4.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_q4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_q4.DecimalPlaces = 1
        Me.nud_q4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_q4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_q4.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_q4.Location = New System.Drawing.Point(220, 128)
        Me.nud_q4.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nud_q4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_q4.Name = "nud_q4"
        Me.nud_q4.Size = New System.Drawing.Size(60, 20)
        Me.nud_q4.TabIndex = 238
        Me.nud_q4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_q4.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'nud_q3
        '
        Me.nud_q3.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_q3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_q3.DecimalPlaces = 1
        Me.nud_q3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_q3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_q3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_q3.Location = New System.Drawing.Point(154, 128)
        Me.nud_q3.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nud_q3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_q3.Name = "nud_q3"
        Me.nud_q3.Size = New System.Drawing.Size(60, 20)
        Me.nud_q3.TabIndex = 238
        Me.nud_q3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_q3.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'nud_q2
        '
        Me.nud_q2.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_q2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_q2.DecimalPlaces = 1
        Me.nud_q2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_q2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_q2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_q2.Location = New System.Drawing.Point(88, 128)
        Me.nud_q2.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nud_q2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_q2.Name = "nud_q2"
        Me.nud_q2.Size = New System.Drawing.Size(60, 20)
        Me.nud_q2.TabIndex = 238
        Me.nud_q2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_q2.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'nud_q1
        '
        Me.nud_q1.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_q1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_q1.DecimalPlaces = 1
        Me.nud_q1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_q1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_q1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_q1.Location = New System.Drawing.Point(19, 128)
        Me.nud_q1.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nud_q1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_q1.Name = "nud_q1"
        Me.nud_q1.Size = New System.Drawing.Size(60, 20)
        Me.nud_q1.TabIndex = 238
        Me.nud_q1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_q1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(19, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(198, 34)
        Me.Label11.TabIndex = 237
        Me.Label11.Text = "coplanar, colinear, perpendicular and other case hardening param:"
        '
        'NUD_amountshear
        '
        Me.NUD_amountshear.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_amountshear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_amountshear.DecimalPlaces = 1
        Me.NUD_amountshear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_amountshear.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_amountshear.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_amountshear.Location = New System.Drawing.Point(190, 156)
        Me.NUD_amountshear.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_amountshear.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_amountshear.Name = "NUD_amountshear"
        Me.NUD_amountshear.Size = New System.Drawing.Size(77, 20)
        Me.NUD_amountshear.TabIndex = 238
        Me.NUD_amountshear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_amountshear.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_strength
        '
        Me.NUD_strength.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_strength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_strength.DecimalPlaces = 2
        Me.NUD_strength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_strength.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_strength.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_strength.Location = New System.Drawing.Point(209, 63)
        Me.NUD_strength.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_strength.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_strength.Name = "NUD_strength"
        Me.NUD_strength.Size = New System.Drawing.Size(64, 20)
        Me.NUD_strength.TabIndex = 238
        Me.NUD_strength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_strength.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(19, 33)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(54, 15)
        Me.Label23.TabIndex = 237
        Me.Label23.Text = "Families:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(19, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(186, 15)
        Me.Label10.TabIndex = 237
        Me.Label10.Text = "initial reference strength [MPa]:"
        '
        'Btn_Run_Simu
        '
        Me.Btn_Run_Simu.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Run_Simu.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_Run_Simu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Run_Simu.FlatAppearance.BorderSize = 0
        Me.Btn_Run_Simu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Run_Simu.ForeColor = System.Drawing.Color.White
        Me.Btn_Run_Simu.Location = New System.Drawing.Point(320, 576)
        Me.Btn_Run_Simu.Name = "Btn_Run_Simu"
        Me.Btn_Run_Simu.Size = New System.Drawing.Size(939, 53)
        Me.Btn_Run_Simu.TabIndex = 487
        Me.Btn_Run_Simu.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(922, 550)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(63, 15)
        Me.Label22.TabIndex = 486
        Me.Label22.Text = "Command"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label22.Visible = False
        '
        'executebutton
        '
        Me.executebutton.BackColor = System.Drawing.Color.DodgerBlue
        Me.executebutton.FlatAppearance.BorderSize = 0
        Me.executebutton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.executebutton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.executebutton.ForeColor = System.Drawing.Color.GhostWhite
        Me.executebutton.Location = New System.Drawing.Point(1137, 572)
        Me.executebutton.Name = "executebutton"
        Me.executebutton.Size = New System.Drawing.Size(122, 21)
        Me.executebutton.TabIndex = 485
        Me.executebutton.Text = "execute command"
        Me.executebutton.UseVisualStyleBackColor = False
        Me.executebutton.Visible = False
        '
        'inputtextbox
        '
        Me.inputtextbox.BackColor = System.Drawing.Color.DodgerBlue
        Me.inputtextbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.inputtextbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inputtextbox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.inputtextbox.Location = New System.Drawing.Point(972, 548)
        Me.inputtextbox.Name = "inputtextbox"
        Me.inputtextbox.Size = New System.Drawing.Size(159, 17)
        Me.inputtextbox.TabIndex = 484
        Me.inputtextbox.Visible = False
        '
        'outputtextbox
        '
        Me.outputtextbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.outputtextbox.ForeColor = System.Drawing.Color.DodgerBlue
        Me.outputtextbox.Location = New System.Drawing.Point(916, 10)
        Me.outputtextbox.Multiline = True
        Me.outputtextbox.Name = "outputtextbox"
        Me.outputtextbox.ReadOnly = True
        Me.outputtextbox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.outputtextbox.Size = New System.Drawing.Size(343, 560)
        Me.outputtextbox.TabIndex = 483
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel11.Controls.Add(Me.Panel12)
        Me.Panel11.Controls.Add(Me.Label25)
        Me.Panel11.Location = New System.Drawing.Point(6, 10)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(308, 59)
        Me.Panel11.TabIndex = 488
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label_lasym)
        Me.Panel12.Controls.Add(Me.NUD_cryst_plast_phase)
        Me.Panel12.Controls.Add(Me.Label394)
        Me.Panel12.Controls.Add(Me.RB_On_Grains)
        Me.Panel12.Controls.Add(Me.RB_On_Pixels)
        Me.Panel12.Location = New System.Drawing.Point(-1, 23)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(304, 29)
        Me.Panel12.TabIndex = 343
        '
        'Label_lasym
        '
        Me.Label_lasym.AutoSize = True
        Me.Label_lasym.BackColor = System.Drawing.Color.Transparent
        Me.Label_lasym.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_lasym.ForeColor = System.Drawing.Color.Gold
        Me.Label_lasym.Location = New System.Drawing.Point(194, 8)
        Me.Label_lasym.Name = "Label_lasym"
        Me.Label_lasym.Size = New System.Drawing.Size(47, 15)
        Me.Label_lasym.TabIndex = 486
        Me.Label_lasym.Text = """Cubic"""
        '
        'NUD_cryst_plast_phase
        '
        Me.NUD_cryst_plast_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_cryst_plast_phase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_cryst_plast_phase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_cryst_plast_phase.Location = New System.Drawing.Point(141, 6)
        Me.NUD_cryst_plast_phase.Name = "NUD_cryst_plast_phase"
        Me.NUD_cryst_plast_phase.Size = New System.Drawing.Size(47, 20)
        Me.NUD_cryst_plast_phase.TabIndex = 141
        Me.NUD_cryst_plast_phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_cryst_plast_phase.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label394
        '
        Me.Label394.AutoSize = True
        Me.Label394.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label394.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label394.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label394.Location = New System.Drawing.Point(95, 7)
        Me.Label394.Name = "Label394"
        Me.Label394.Size = New System.Drawing.Size(42, 15)
        Me.Label394.TabIndex = 142
        Me.Label394.Text = "Phase:"
        '
        'RB_On_Grains
        '
        Me.RB_On_Grains.AutoSize = True
        Me.RB_On_Grains.BackColor = System.Drawing.Color.Transparent
        Me.RB_On_Grains.Checked = True
        Me.RB_On_Grains.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_On_Grains.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_On_Grains.Location = New System.Drawing.Point(276, 7)
        Me.RB_On_Grains.Name = "RB_On_Grains"
        Me.RB_On_Grains.Size = New System.Drawing.Size(78, 19)
        Me.RB_On_Grains.TabIndex = 139
        Me.RB_On_Grains.TabStop = True
        Me.RB_On_Grains.Text = "On Grains"
        Me.RB_On_Grains.UseVisualStyleBackColor = False
        '
        'RB_On_Pixels
        '
        Me.RB_On_Pixels.AutoSize = True
        Me.RB_On_Pixels.BackColor = System.Drawing.Color.Transparent
        Me.RB_On_Pixels.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_On_Pixels.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_On_Pixels.Location = New System.Drawing.Point(10, 5)
        Me.RB_On_Pixels.Name = "RB_On_Pixels"
        Me.RB_On_Pixels.Size = New System.Drawing.Size(76, 19)
        Me.RB_On_Pixels.TabIndex = 140
        Me.RB_On_Pixels.Text = "On Pixels"
        Me.RB_On_Pixels.UseVisualStyleBackColor = False
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label25.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label25.Location = New System.Drawing.Point(0, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(308, 19)
        Me.Label25.TabIndex = 42
        Me.Label25.Text = "Simulation Type"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpenFileDialog_velgrad
        '
        Me.OpenFileDialog_velgrad.FileName = "*.dat"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel13.Controls.Add(Me.Panel14)
        Me.Panel13.Controls.Add(Me.Label24)
        Me.Panel13.Location = New System.Drawing.Point(321, 309)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(291, 234)
        Me.Panel13.TabIndex = 489
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel14.Controls.Add(Me.CB_Map_Stresses)
        Me.Panel14.Controls.Add(Me.btn_colorbar_CrystPlastposneg)
        Me.Panel14.Controls.Add(Me.Label31)
        Me.Panel14.Controls.Add(Me.btn_colorbar_CrystPlast)
        Me.Panel14.Controls.Add(Me.Label30)
        Me.Panel14.Controls.Add(Me.Label29)
        Me.Panel14.Controls.Add(Me.Label28)
        Me.Panel14.Controls.Add(Me.NUD_SS_following)
        Me.Panel14.Controls.Add(Me.CB_tau_pos)
        Me.Panel14.Controls.Add(Me.RB_degrade)
        Me.Panel14.Controls.Add(Me.RB_No_variation)
        Me.Panel14.Controls.Add(Me.CB_gam_pos)
        Me.Panel14.Controls.Add(Me.CB_Map_Multislips)
        Me.Panel14.Controls.Add(Me.CB_map_SSmax)
        Me.Panel14.Controls.Add(Me.CB_stress_rate)
        Me.Panel14.Controls.Add(Me.CB_shear_rate)
        Me.Panel14.Controls.Add(Me.CB_Map_Plastic_Spin)
        Me.Panel14.Controls.Add(Me.CB_Map_Energy)
        Me.Panel14.Controls.Add(Me.CB_Map_Taylor_Factor)
        Me.Panel14.Controls.Add(Me.NUD_threshold_multi)
        Me.Panel14.Controls.Add(Me.Label27)
        Me.Panel14.Location = New System.Drawing.Point(0, 23)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(286, 208)
        Me.Panel14.TabIndex = 343
        '
        'btn_colorbar_CrystPlastposneg
        '
        Me.btn_colorbar_CrystPlastposneg.Location = New System.Drawing.Point(84, 184)
        Me.btn_colorbar_CrystPlastposneg.Name = "btn_colorbar_CrystPlastposneg"
        Me.btn_colorbar_CrystPlastposneg.Size = New System.Drawing.Size(193, 19)
        Me.btn_colorbar_CrystPlastposneg.TabIndex = 468
        Me.btn_colorbar_CrystPlastposneg.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(7, 185)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(74, 15)
        Me.Label31.TabIndex = 467
        Me.Label31.Text = "Colorbar -/+:"
        '
        'btn_colorbar_CrystPlast
        '
        Me.btn_colorbar_CrystPlast.Location = New System.Drawing.Point(84, 165)
        Me.btn_colorbar_CrystPlast.Name = "btn_colorbar_CrystPlast"
        Me.btn_colorbar_CrystPlast.Size = New System.Drawing.Size(193, 19)
        Me.btn_colorbar_CrystPlast.TabIndex = 466
        Me.btn_colorbar_CrystPlast.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(24, 166)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(57, 15)
        Me.Label30.TabIndex = 465
        Me.Label30.Text = "Colorbar:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(185, 95)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(63, 15)
        Me.Label29.TabIndex = 354
        Me.Label29.Text = "followings"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(77, 95)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(49, 15)
        Me.Label28.TabIndex = 353
        Me.Label28.Text = "and the"
        '
        'NUD_SS_following
        '
        Me.NUD_SS_following.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SS_following.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_SS_following.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SS_following.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SS_following.Location = New System.Drawing.Point(132, 93)
        Me.NUD_SS_following.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NUD_SS_following.Name = "NUD_SS_following"
        Me.NUD_SS_following.Size = New System.Drawing.Size(47, 20)
        Me.NUD_SS_following.TabIndex = 352
        Me.NUD_SS_following.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SS_following.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_tau_pos
        '
        Me.CB_tau_pos.AutoSize = True
        Me.CB_tau_pos.Checked = True
        Me.CB_tau_pos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_tau_pos.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_tau_pos.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_tau_pos.Location = New System.Drawing.Point(218, 52)
        Me.CB_tau_pos.Name = "CB_tau_pos"
        Me.CB_tau_pos.Size = New System.Drawing.Size(50, 19)
        Me.CB_tau_pos.TabIndex = 350
        Me.CB_tau_pos.Text = "|abs|"
        Me.CB_tau_pos.UseVisualStyleBackColor = True
        '
        'RB_degrade
        '
        Me.RB_degrade.AutoSize = True
        Me.RB_degrade.BackColor = System.Drawing.Color.Transparent
        Me.RB_degrade.Checked = True
        Me.RB_degrade.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_degrade.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_degrade.Location = New System.Drawing.Point(35, 116)
        Me.RB_degrade.Name = "RB_degrade"
        Me.RB_degrade.Size = New System.Drawing.Size(134, 19)
        Me.RB_degrade.TabIndex = 349
        Me.RB_degrade.TabStop = True
        Me.RB_degrade.Text = "With color variation"
        Me.RB_degrade.UseVisualStyleBackColor = False
        '
        'RB_No_variation
        '
        Me.RB_No_variation.AutoSize = True
        Me.RB_No_variation.BackColor = System.Drawing.Color.Transparent
        Me.RB_No_variation.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_No_variation.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_No_variation.Location = New System.Drawing.Point(175, 116)
        Me.RB_No_variation.Name = "RB_No_variation"
        Me.RB_No_variation.Size = New System.Drawing.Size(93, 19)
        Me.RB_No_variation.TabIndex = 348
        Me.RB_No_variation.Text = "No Variation"
        Me.RB_No_variation.UseVisualStyleBackColor = False
        '
        'CB_gam_pos
        '
        Me.CB_gam_pos.AutoSize = True
        Me.CB_gam_pos.Checked = True
        Me.CB_gam_pos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_gam_pos.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_gam_pos.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_gam_pos.Location = New System.Drawing.Point(218, 30)
        Me.CB_gam_pos.Name = "CB_gam_pos"
        Me.CB_gam_pos.Size = New System.Drawing.Size(50, 19)
        Me.CB_gam_pos.TabIndex = 351
        Me.CB_gam_pos.Text = "|abs|"
        Me.CB_gam_pos.UseVisualStyleBackColor = True
        '
        'CB_Map_Multislips
        '
        Me.CB_Map_Multislips.AutoSize = True
        Me.CB_Map_Multislips.Checked = True
        Me.CB_Map_Multislips.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Map_Multislips.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Map_Multislips.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Map_Multislips.Location = New System.Drawing.Point(10, 141)
        Me.CB_Map_Multislips.Name = "CB_Map_Multislips"
        Me.CB_Map_Multislips.Size = New System.Drawing.Size(103, 19)
        Me.CB_Map_Multislips.TabIndex = 347
        Me.CB_Map_Multislips.Text = "Multi slip Map"
        Me.CB_Map_Multislips.UseVisualStyleBackColor = True
        '
        'CB_map_SSmax
        '
        Me.CB_map_SSmax.AutoSize = True
        Me.CB_map_SSmax.Checked = True
        Me.CB_map_SSmax.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_map_SSmax.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_map_SSmax.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_map_SSmax.Location = New System.Drawing.Point(11, 74)
        Me.CB_map_SSmax.Name = "CB_map_SSmax"
        Me.CB_map_SSmax.Size = New System.Drawing.Size(204, 19)
        Me.CB_map_SSmax.TabIndex = 347
        Me.CB_map_SSmax.Text = "Slip Systems of maximum shear,"
        Me.CB_map_SSmax.UseVisualStyleBackColor = True
        '
        'CB_stress_rate
        '
        Me.CB_stress_rate.AutoSize = True
        Me.CB_stress_rate.Checked = True
        Me.CB_stress_rate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_stress_rate.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_stress_rate.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_stress_rate.Location = New System.Drawing.Point(11, 52)
        Me.CB_stress_rate.Name = "CB_stress_rate"
        Me.CB_stress_rate.Size = New System.Drawing.Size(204, 19)
        Me.CB_stress_rate.TabIndex = 346
        Me.CB_stress_rate.Text = "Stress Rate for each Slip System"
        Me.CB_stress_rate.UseVisualStyleBackColor = True
        '
        'CB_shear_rate
        '
        Me.CB_shear_rate.AutoSize = True
        Me.CB_shear_rate.Checked = True
        Me.CB_shear_rate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_shear_rate.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_shear_rate.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_shear_rate.Location = New System.Drawing.Point(11, 30)
        Me.CB_shear_rate.Name = "CB_shear_rate"
        Me.CB_shear_rate.Size = New System.Drawing.Size(202, 19)
        Me.CB_shear_rate.TabIndex = 346
        Me.CB_shear_rate.Text = "Shear Rate for each Slip System"
        Me.CB_shear_rate.UseVisualStyleBackColor = True
        '
        'CB_Map_Plastic_Spin
        '
        Me.CB_Map_Plastic_Spin.AutoSize = True
        Me.CB_Map_Plastic_Spin.Checked = True
        Me.CB_Map_Plastic_Spin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Map_Plastic_Spin.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Map_Plastic_Spin.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Map_Plastic_Spin.Location = New System.Drawing.Point(201, 7)
        Me.CB_Map_Plastic_Spin.Name = "CB_Map_Plastic_Spin"
        Me.CB_Map_Plastic_Spin.Size = New System.Drawing.Size(88, 19)
        Me.CB_Map_Plastic_Spin.TabIndex = 346
        Me.CB_Map_Plastic_Spin.Text = "Plastic Spin"
        Me.CB_Map_Plastic_Spin.UseVisualStyleBackColor = True
        '
        'CB_Map_Energy
        '
        Me.CB_Map_Energy.AutoSize = True
        Me.CB_Map_Energy.Checked = True
        Me.CB_Map_Energy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Map_Energy.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Map_Energy.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Map_Energy.Location = New System.Drawing.Point(102, 7)
        Me.CB_Map_Energy.Name = "CB_Map_Energy"
        Me.CB_Map_Energy.Size = New System.Drawing.Size(100, 19)
        Me.CB_Map_Energy.TabIndex = 346
        Me.CB_Map_Energy.Text = "Plastic Power"
        Me.CB_Map_Energy.UseVisualStyleBackColor = True
        '
        'CB_Map_Taylor_Factor
        '
        Me.CB_Map_Taylor_Factor.AutoSize = True
        Me.CB_Map_Taylor_Factor.Checked = True
        Me.CB_Map_Taylor_Factor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Map_Taylor_Factor.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Map_Taylor_Factor.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Map_Taylor_Factor.Location = New System.Drawing.Point(5, 7)
        Me.CB_Map_Taylor_Factor.Name = "CB_Map_Taylor_Factor"
        Me.CB_Map_Taylor_Factor.Size = New System.Drawing.Size(97, 19)
        Me.CB_Map_Taylor_Factor.TabIndex = 346
        Me.CB_Map_Taylor_Factor.Text = "Taylor Factor"
        Me.CB_Map_Taylor_Factor.UseVisualStyleBackColor = True
        '
        'NUD_threshold_multi
        '
        Me.NUD_threshold_multi.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_threshold_multi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_threshold_multi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_threshold_multi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_threshold_multi.Location = New System.Drawing.Point(208, 140)
        Me.NUD_threshold_multi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_threshold_multi.Name = "NUD_threshold_multi"
        Me.NUD_threshold_multi.Size = New System.Drawing.Size(60, 20)
        Me.NUD_threshold_multi.TabIndex = 238
        Me.NUD_threshold_multi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_threshold_multi.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(121, 142)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(83, 15)
        Me.Label27.TabIndex = 237
        Me.Label27.Text = "threshold (%):"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label24.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label24.Location = New System.Drawing.Point(0, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(291, 19)
        Me.Label24.TabIndex = 42
        Me.Label24.Text = "Ouput Map Options"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Gold
        Me.Label26.Location = New System.Drawing.Point(13, 28)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(152, 15)
        Me.Label26.TabIndex = 485
        Me.Label26.Text = "Click on a color to modify it"
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Location = New System.Drawing.Point(3, 50)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.DodgerBlue
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.Size = New System.Drawing.Size(282, 475)
        Me.DataGridView1.TabIndex = 484
        '
        'btn_scale_bar
        '
        Me.btn_scale_bar.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_scale_bar.FlatAppearance.BorderSize = 0
        Me.btn_scale_bar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_scale_bar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_scale_bar.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_scale_bar.Location = New System.Drawing.Point(182, 531)
        Me.btn_scale_bar.Name = "btn_scale_bar"
        Me.btn_scale_bar.Size = New System.Drawing.Size(103, 21)
        Me.btn_scale_bar.TabIndex = 482
        Me.btn_scale_bar.Text = "Generate Scale Bar"
        Me.btn_scale_bar.UseVisualStyleBackColor = False
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel15.Controls.Add(Me.Label6)
        Me.Panel15.Controls.Add(Me.Label26)
        Me.Panel15.Controls.Add(Me.DataGridView1)
        Me.Panel15.Controls.Add(Me.btn_load_custom_colors)
        Me.Panel15.Controls.Add(Me.btn_scale_bar)
        Me.Panel15.Location = New System.Drawing.Point(619, 11)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(291, 559)
        Me.Panel15.TabIndex = 490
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
        Me.Label6.Size = New System.Drawing.Size(291, 19)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Slip Systems (Including Twin systems)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_load_custom_colors
        '
        Me.btn_load_custom_colors.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_custom_colors.FlatAppearance.BorderSize = 0
        Me.btn_load_custom_colors.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_custom_colors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_custom_colors.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_custom_colors.Location = New System.Drawing.Point(4, 531)
        Me.btn_load_custom_colors.Name = "btn_load_custom_colors"
        Me.btn_load_custom_colors.Size = New System.Drawing.Size(172, 21)
        Me.btn_load_custom_colors.TabIndex = 482
        Me.btn_load_custom_colors.Text = "Load color (SS_colors.ini)"
        Me.btn_load_custom_colors.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(8, 637)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 15)
        Me.Label4.TabIndex = 492
        Me.Label4.Text = "Video help ->"
        '
        'CB_Map_Stresses
        '
        Me.CB_Map_Stresses.AutoSize = True
        Me.CB_Map_Stresses.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Map_Stresses.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Map_Stresses.Location = New System.Drawing.Point(231, 15)
        Me.CB_Map_Stresses.Name = "CB_Map_Stresses"
        Me.CB_Map_Stresses.Size = New System.Drawing.Size(92, 19)
        Me.CB_Map_Stresses.TabIndex = 469
        Me.CB_Map_Stresses.Text = "Stress Maps"
        Me.CB_Map_Stresses.UseVisualStyleBackColor = True
        Me.CB_Map_Stresses.Visible = False
        '
        'lbl_stresses
        '
        Me.lbl_stresses.AutoSize = True
        Me.lbl_stresses.BackColor = System.Drawing.Color.Transparent
        Me.lbl_stresses.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_stresses.ForeColor = System.Drawing.Color.Gold
        Me.lbl_stresses.Location = New System.Drawing.Point(323, 638)
        Me.lbl_stresses.Name = "lbl_stresses"
        Me.lbl_stresses.Size = New System.Drawing.Size(152, 15)
        Me.lbl_stresses.TabIndex = 493
        Me.lbl_stresses.Text = "Click on a color to modify it"
        Me.lbl_stresses.Visible = False
        '
        'Crystal_Plasticity_EBSD
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1267, 662)
        Me.Controls.Add(Me.lbl_stresses)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel15)
        Me.Controls.Add(Me.btn_help_video)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Btn_Run_Simu)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.executebutton)
        Me.Controls.Add(Me.inputtextbox)
        Me.Controls.Add(Me.outputtextbox)
        Me.Controls.Add(Me.btn_default_settings)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Crystal_Plasticity_EBSD"
        Me.Text = "- Crystal Plasticity EBSD"
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.NUD_mu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Bronk_ap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Bronk_h0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Bronk_Tausat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_alfa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_nbincrem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.TB_Mw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Ml, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_q4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_q3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_q2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_q1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_amountshear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.NUD_cryst_plast_phase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.NUD_SS_following, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_threshold_multi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
