Partial Class XRAY_Imports
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XRAY_Imports))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel_xray_2D = New System.Windows.Forms.Panel()
        Me.btn_2D = New System.Windows.Forms.Button()
        Me.btn_SYNC = New System.Windows.Forms.Button()
        Me.Panel_xrayPF = New System.Windows.Forms.Panel()
        Me.btn_Beartex = New System.Windows.Forms.Button()
        Me.Btn_Neutron = New System.Windows.Forms.Button()
        Me.btn_KU_Velvitec = New System.Windows.Forms.Button()
        Me.btn_LABOTEX = New System.Windows.Forms.Button()
        Me.btn_SELBEVEL = New System.Windows.Forms.Button()
        Me.btn_Pana = New System.Windows.Forms.Button()
        Me.btn_ResMat = New System.Windows.Forms.Button()
        Me.btn_RIGAKU = New System.Windows.Forms.Button()
        Me.btn_SEIFERT = New System.Windows.Forms.Button()
        Me.btn_BRUKER = New System.Windows.Forms.Button()
        Me.btn_phikhi = New System.Windows.Forms.Button()
        Me.Panel_xray_loaded = New System.Windows.Forms.Panel()
        Me.TB_Khi_Max = New System.Windows.Forms.TextBox()
        Me.Lbl_Khi_Max = New System.Windows.Forms.Label()
        Me.TB_Khi_Min = New System.Windows.Forms.TextBox()
        Me.Lbl_Khi_Min = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lbl_defuckloaded = New System.Windows.Forms.Label()
        Me.lbl_corrloaded = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lbl_pfloaded = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.TB_outfilename = New System.Windows.Forms.TextBox()
        Me.TB_JTEX_Notes = New System.Windows.Forms.TextBox()
        Me.btn_RAZ = New System.Windows.Forms.Button()
        Me.Btn_importxray = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel_load_file_xray = New System.Windows.Forms.Panel()
        Me.btn_load_defuck_file = New System.Windows.Forms.Button()
        Me.btn_load_corr_file = New System.Windows.Forms.Button()
        Me.CB_filetypeDF = New System.Windows.Forms.ComboBox()
        Me.CB_filetypeCR = New System.Windows.Forms.ComboBox()
        Me.lbl_DF = New System.Windows.Forms.Label()
        Me.lbl_CR = New System.Windows.Forms.Label()
        Me.CB_filetypePF = New System.Windows.Forms.ComboBox()
        Me.lbl_PF = New System.Windows.Forms.Label()
        Me.btn_load_data_file = New System.Windows.Forms.Button()
        Me.OpenFileDialogXRAY = New System.Windows.Forms.OpenFileDialog()
        Me.CB_Structure = New System.Windows.Forms.ComboBox()
        Me.Label_structure = New System.Windows.Forms.Label()
        Me.Label_gamma = New System.Windows.Forms.Label()
        Me.Label_beta = New System.Windows.Forms.Label()
        Me.Label_alpha = New System.Windows.Forms.Label()
        Me.Label_c = New System.Windows.Forms.Label()
        Me.Label_b = New System.Windows.Forms.Label()
        Me.Label_a = New System.Windows.Forms.Label()
        Me.TB_ga = New System.Windows.Forms.TextBox()
        Me.TB_be = New System.Windows.Forms.TextBox()
        Me.TB_al = New System.Windows.Forms.TextBox()
        Me.TB_c = New System.Windows.Forms.TextBox()
        Me.TB_b = New System.Windows.Forms.TextBox()
        Me.TB_a = New System.Windows.Forms.TextBox()
        Me.CB_Repere_Gauche = New System.Windows.Forms.CheckBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Chk_Box_90_Khi = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NUD_Intens = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NUD_Phi = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NUD_Khi = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel_data_help = New System.Windows.Forms.Panel()
        Me.Lbl_Nb_Lignes = New System.Windows.Forms.Label()
        Me.TextBoxNbLineHeader = New System.Windows.Forms.TextBox()
        Me.Label185 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.RdBtonDegre = New System.Windows.Forms.RadioButton()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.RdBtonRadian = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Btn_Import_XRAY = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel_structure = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btn_phase_adv = New System.Windows.Forms.Button()
        Me.CB_I_Williams = New System.Windows.Forms.CheckBox()
        Me.Panel_profile_import = New System.Windows.Forms.Panel()
        Me.btn_profiles = New System.Windows.Forms.Button()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_xray_2D.SuspendLayout()
        Me.Panel_xrayPF.SuspendLayout()
        Me.Panel_xray_loaded.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_load_file_xray.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.NUD_Intens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Phi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Khi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_data_help.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel_structure.SuspendLayout()
        Me.Panel_profile_import.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1293, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 660)
        Me.Panel4.TabIndex = 393
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 660)
        Me.Panel5.TabIndex = 394
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 659)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1292, 1)
        Me.Panel3.TabIndex = 395
        '
        'Panel_xray_2D
        '
        Me.Panel_xray_2D.Controls.Add(Me.btn_2D)
        Me.Panel_xray_2D.Controls.Add(Me.btn_SYNC)
        Me.Panel_xray_2D.Location = New System.Drawing.Point(761, 61)
        Me.Panel_xray_2D.Name = "Panel_xray_2D"
        Me.Panel_xray_2D.Size = New System.Drawing.Size(186, 44)
        Me.Panel_xray_2D.TabIndex = 373
        Me.Panel_xray_2D.Visible = False
        '
        'btn_2D
        '
        Me.btn_2D.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_2D.BackgroundImage = My.Resources.Resources.XRAY_2D
        Me.btn_2D.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_2D.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_2D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_2D.Location = New System.Drawing.Point(9, 8)
        Me.btn_2D.Name = "btn_2D"
        Me.btn_2D.Size = New System.Drawing.Size(80, 30)
        Me.btn_2D.TabIndex = 359
        Me.btn_2D.UseVisualStyleBackColor = False
        '
        'btn_SYNC
        '
        Me.btn_SYNC.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_SYNC.BackgroundImage = My.Resources.Resources.XRAY_synchrotron
        Me.btn_SYNC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_SYNC.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_SYNC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SYNC.Location = New System.Drawing.Point(97, 8)
        Me.btn_SYNC.Name = "btn_SYNC"
        Me.btn_SYNC.Size = New System.Drawing.Size(80, 30)
        Me.btn_SYNC.TabIndex = 360
        Me.btn_SYNC.UseVisualStyleBackColor = False
        '
        'Panel_xrayPF
        '
        Me.Panel_xrayPF.Controls.Add(Me.btn_Beartex)
        Me.Panel_xrayPF.Controls.Add(Me.Btn_Neutron)
        Me.Panel_xrayPF.Controls.Add(Me.btn_KU_Velvitec)
        Me.Panel_xrayPF.Controls.Add(Me.btn_LABOTEX)
        Me.Panel_xrayPF.Controls.Add(Me.btn_SELBEVEL)
        Me.Panel_xrayPF.Controls.Add(Me.btn_Pana)
        Me.Panel_xrayPF.Controls.Add(Me.btn_ResMat)
        Me.Panel_xrayPF.Controls.Add(Me.btn_RIGAKU)
        Me.Panel_xrayPF.Controls.Add(Me.btn_SEIFERT)
        Me.Panel_xrayPF.Controls.Add(Me.btn_BRUKER)
        Me.Panel_xrayPF.Controls.Add(Me.btn_phikhi)
        Me.Panel_xrayPF.Location = New System.Drawing.Point(7, 6)
        Me.Panel_xrayPF.Name = "Panel_xrayPF"
        Me.Panel_xrayPF.Size = New System.Drawing.Size(970, 45)
        Me.Panel_xrayPF.TabIndex = 320
        Me.Panel_xrayPF.Visible = False
        '
        'btn_Beartex
        '
        Me.btn_Beartex.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_Beartex.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Beartex.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.btn_Beartex.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_Beartex.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Beartex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Beartex.Location = New System.Drawing.Point(883, 8)
        Me.btn_Beartex.Name = "btn_Beartex"
        Me.btn_Beartex.Size = New System.Drawing.Size(80, 30)
        Me.btn_Beartex.TabIndex = 363
        Me.btn_Beartex.Text = "BEARTEX"
        Me.btn_Beartex.UseVisualStyleBackColor = False
        '
        'Btn_Neutron
        '
        Me.Btn_Neutron.BackColor = System.Drawing.Color.GhostWhite
        Me.Btn_Neutron.BackgroundImage = My.Resources.Resources.XRAY_Neutron
        Me.Btn_Neutron.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Neutron.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Btn_Neutron.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Neutron.Location = New System.Drawing.Point(95, 8)
        Me.Btn_Neutron.Name = "Btn_Neutron"
        Me.Btn_Neutron.Size = New System.Drawing.Size(84, 30)
        Me.Btn_Neutron.TabIndex = 362
        Me.Btn_Neutron.UseVisualStyleBackColor = False
        '
        'btn_KU_Velvitec
        '
        Me.btn_KU_Velvitec.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_KU_Velvitec.BackgroundImage = My.Resources.Resources.XRAY_kuleuven1
        Me.btn_KU_Velvitec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_KU_Velvitec.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_KU_Velvitec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_KU_Velvitec.Location = New System.Drawing.Point(625, 8)
        Me.btn_KU_Velvitec.Name = "btn_KU_Velvitec"
        Me.btn_KU_Velvitec.Size = New System.Drawing.Size(80, 30)
        Me.btn_KU_Velvitec.TabIndex = 361
        Me.btn_KU_Velvitec.UseVisualStyleBackColor = False
        '
        'btn_LABOTEX
        '
        Me.btn_LABOTEX.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_LABOTEX.BackgroundImage = My.Resources.Resources.XRAY_Labotex
        Me.btn_LABOTEX.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_LABOTEX.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_LABOTEX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_LABOTEX.Location = New System.Drawing.Point(537, 8)
        Me.btn_LABOTEX.Name = "btn_LABOTEX"
        Me.btn_LABOTEX.Size = New System.Drawing.Size(80, 30)
        Me.btn_LABOTEX.TabIndex = 356
        Me.btn_LABOTEX.UseVisualStyleBackColor = False
        '
        'btn_SELBEVEL
        '
        Me.btn_SELBEVEL.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_SELBEVEL.BackgroundImage = My.Resources.Resources.XRAY_SELBEVEL
        Me.btn_SELBEVEL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_SELBEVEL.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_SELBEVEL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SELBEVEL.Location = New System.Drawing.Point(9, 8)
        Me.btn_SELBEVEL.Name = "btn_SELBEVEL"
        Me.btn_SELBEVEL.Size = New System.Drawing.Size(80, 30)
        Me.btn_SELBEVEL.TabIndex = 350
        Me.btn_SELBEVEL.UseVisualStyleBackColor = False
        '
        'btn_Pana
        '
        Me.btn_Pana.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_Pana.BackgroundImage = My.Resources.Resources.MALVERNPANALYTICAL
        Me.btn_Pana.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Pana.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_Pana.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Pana.Location = New System.Drawing.Point(185, 8)
        Me.btn_Pana.Name = "btn_Pana"
        Me.btn_Pana.Size = New System.Drawing.Size(80, 30)
        Me.btn_Pana.TabIndex = 352
        Me.btn_Pana.UseVisualStyleBackColor = False
        '
        'btn_ResMat
        '
        Me.btn_ResMat.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_ResMat.BackgroundImage = My.Resources.Resources.XRAY_ResMat
        Me.btn_ResMat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_ResMat.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_ResMat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ResMat.Location = New System.Drawing.Point(449, 8)
        Me.btn_ResMat.Name = "btn_ResMat"
        Me.btn_ResMat.Size = New System.Drawing.Size(80, 30)
        Me.btn_ResMat.TabIndex = 355
        Me.btn_ResMat.UseVisualStyleBackColor = False
        '
        'btn_RIGAKU
        '
        Me.btn_RIGAKU.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_RIGAKU.BackgroundImage = My.Resources.Resources.XRAY_RIGAKU
        Me.btn_RIGAKU.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_RIGAKU.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_RIGAKU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_RIGAKU.Location = New System.Drawing.Point(797, 8)
        Me.btn_RIGAKU.Name = "btn_RIGAKU"
        Me.btn_RIGAKU.Size = New System.Drawing.Size(80, 30)
        Me.btn_RIGAKU.TabIndex = 351
        Me.btn_RIGAKU.UseVisualStyleBackColor = False
        '
        'btn_SEIFERT
        '
        Me.btn_SEIFERT.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_SEIFERT.BackgroundImage = My.Resources.Resources.XRAY_SEIFERT
        Me.btn_SEIFERT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_SEIFERT.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_SEIFERT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SEIFERT.Location = New System.Drawing.Point(273, 8)
        Me.btn_SEIFERT.Name = "btn_SEIFERT"
        Me.btn_SEIFERT.Size = New System.Drawing.Size(80, 30)
        Me.btn_SEIFERT.TabIndex = 353
        Me.btn_SEIFERT.UseVisualStyleBackColor = False
        '
        'btn_BRUKER
        '
        Me.btn_BRUKER.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_BRUKER.BackgroundImage = My.Resources.Resources.XRAY_BRUKER
        Me.btn_BRUKER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_BRUKER.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_BRUKER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_BRUKER.Location = New System.Drawing.Point(361, 8)
        Me.btn_BRUKER.Name = "btn_BRUKER"
        Me.btn_BRUKER.Size = New System.Drawing.Size(80, 30)
        Me.btn_BRUKER.TabIndex = 354
        Me.btn_BRUKER.UseVisualStyleBackColor = False
        '
        'btn_phikhi
        '
        Me.btn_phikhi.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_phikhi.BackgroundImage = My.Resources.Resources.XRAY_PHIKHI2
        Me.btn_phikhi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_phikhi.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_phikhi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_phikhi.Location = New System.Drawing.Point(711, 8)
        Me.btn_phikhi.Name = "btn_phikhi"
        Me.btn_phikhi.Size = New System.Drawing.Size(80, 30)
        Me.btn_phikhi.TabIndex = 357
        Me.btn_phikhi.UseVisualStyleBackColor = False
        '
        'Panel_xray_loaded
        '
        Me.Panel_xray_loaded.Controls.Add(Me.TB_Khi_Max)
        Me.Panel_xray_loaded.Controls.Add(Me.Lbl_Khi_Max)
        Me.Panel_xray_loaded.Controls.Add(Me.TB_Khi_Min)
        Me.Panel_xray_loaded.Controls.Add(Me.Lbl_Khi_Min)
        Me.Panel_xray_loaded.Controls.Add(Me.Panel6)
        Me.Panel_xray_loaded.Controls.Add(Me.DataGridView1)
        Me.Panel_xray_loaded.Location = New System.Drawing.Point(7, 181)
        Me.Panel_xray_loaded.Name = "Panel_xray_loaded"
        Me.Panel_xray_loaded.Size = New System.Drawing.Size(1017, 475)
        Me.Panel_xray_loaded.TabIndex = 372
        Me.Panel_xray_loaded.Visible = False
        '
        'TB_Khi_Max
        '
        Me.TB_Khi_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Khi_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Khi_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Khi_Max.Location = New System.Drawing.Point(200, 322)
        Me.TB_Khi_Max.Name = "TB_Khi_Max"
        Me.TB_Khi_Max.Size = New System.Drawing.Size(56, 20)
        Me.TB_Khi_Max.TabIndex = 375
        Me.TB_Khi_Max.Text = "80"
        Me.TB_Khi_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_Khi_Max
        '
        Me.Lbl_Khi_Max.AutoSize = True
        Me.Lbl_Khi_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Khi_Max.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Khi_Max.Location = New System.Drawing.Point(136, 323)
        Me.Lbl_Khi_Max.Name = "Lbl_Khi_Max"
        Me.Lbl_Khi_Max.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_Khi_Max.TabIndex = 374
        Me.Lbl_Khi_Max.Text = "Khi max"
        '
        'TB_Khi_Min
        '
        Me.TB_Khi_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Khi_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Khi_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Khi_Min.Location = New System.Drawing.Point(69, 323)
        Me.TB_Khi_Min.Name = "TB_Khi_Min"
        Me.TB_Khi_Min.Size = New System.Drawing.Size(56, 20)
        Me.TB_Khi_Min.TabIndex = 373
        Me.TB_Khi_Min.Text = "0"
        Me.TB_Khi_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_Khi_Min
        '
        Me.Lbl_Khi_Min.AutoSize = True
        Me.Lbl_Khi_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Khi_Min.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Khi_Min.Location = New System.Drawing.Point(13, 323)
        Me.Lbl_Khi_Min.Name = "Lbl_Khi_Min"
        Me.Lbl_Khi_Min.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_Khi_Min.TabIndex = 372
        Me.Lbl_Khi_Min.Text = "Khi min."
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel6.Controls.Add(Me.LinkLabel1)
        Me.Panel6.Controls.Add(Me.lbl_defuckloaded)
        Me.Panel6.Controls.Add(Me.lbl_corrloaded)
        Me.Panel6.Controls.Add(Me.Label19)
        Me.Panel6.Controls.Add(Me.lbl_pfloaded)
        Me.Panel6.Controls.Add(Me.Label20)
        Me.Panel6.Controls.Add(Me.Label116)
        Me.Panel6.Controls.Add(Me.TB_outfilename)
        Me.Panel6.Controls.Add(Me.TB_JTEX_Notes)
        Me.Panel6.Controls.Add(Me.btn_RAZ)
        Me.Panel6.Controls.Add(Me.Btn_importxray)
        Me.Panel6.Location = New System.Drawing.Point(10, 349)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(914, 116)
        Me.Panel6.TabIndex = 371
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.GhostWhite
        Me.LinkLabel1.Location = New System.Drawing.Point(380, 44)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(129, 15)
        Me.LinkLabel1.TabIndex = 368
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Open Memento X-Ray"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel1.VisitedLinkColor = System.Drawing.Color.GhostWhite
        '
        'lbl_defuckloaded
        '
        Me.lbl_defuckloaded.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_defuckloaded.AutoSize = True
        Me.lbl_defuckloaded.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_defuckloaded.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_defuckloaded.Location = New System.Drawing.Point(365, 10)
        Me.lbl_defuckloaded.Name = "lbl_defuckloaded"
        Me.lbl_defuckloaded.Size = New System.Drawing.Size(195, 15)
        Me.lbl_defuckloaded.TabIndex = 333
        Me.lbl_defuckloaded.Text = "3 Defocussing File(s) Loaded"
        Me.lbl_defuckloaded.Visible = False
        '
        'lbl_corrloaded
        '
        Me.lbl_corrloaded.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_corrloaded.AutoSize = True
        Me.lbl_corrloaded.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_corrloaded.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_corrloaded.Location = New System.Drawing.Point(178, 10)
        Me.lbl_corrloaded.Name = "lbl_corrloaded"
        Me.lbl_corrloaded.Size = New System.Drawing.Size(178, 15)
        Me.lbl_corrloaded.TabIndex = 333
        Me.lbl_corrloaded.Text = "3 Correction File(s) loaded"
        Me.lbl_corrloaded.Visible = False
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(878, 38)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(33, 15)
        Me.Label19.TabIndex = 339
        Me.Label19.Text = ".torvatro"
        '
        'lbl_pfloaded
        '
        Me.lbl_pfloaded.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_pfloaded.AutoSize = True
        Me.lbl_pfloaded.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pfloaded.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_pfloaded.Location = New System.Drawing.Point(11, 10)
        Me.lbl_pfloaded.Name = "lbl_pfloaded"
        Me.lbl_pfloaded.Size = New System.Drawing.Size(158, 15)
        Me.lbl_pfloaded.TabIndex = 333
        Me.lbl_pfloaded.Text = "3 Pole Figure(s) loaded"
        Me.lbl_pfloaded.Visible = False
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(562, 37)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(133, 15)
        Me.Label20.TabIndex = 337
        Me.Label20.Text = "Output TORVATRO file name:"
        '
        'Label116
        '
        Me.Label116.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label116.Location = New System.Drawing.Point(10, 46)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(169, 15)
        Me.Label116.TabIndex = 337
        Me.Label116.Text = "Write here notes on your data:"
        '
        'TB_outfilename
        '
        Me.TB_outfilename.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TB_outfilename.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_outfilename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_outfilename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_outfilename.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_outfilename.Location = New System.Drawing.Point(694, 35)
        Me.TB_outfilename.MaxLength = 140
        Me.TB_outfilename.Name = "TB_outfilename"
        Me.TB_outfilename.Size = New System.Drawing.Size(181, 20)
        Me.TB_outfilename.TabIndex = 336
        Me.TB_outfilename.Text = "My_XRAY_data"
        '
        'TB_JTEX_Notes
        '
        Me.TB_JTEX_Notes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TB_JTEX_Notes.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_JTEX_Notes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_JTEX_Notes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_JTEX_Notes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_JTEX_Notes.Location = New System.Drawing.Point(9, 65)
        Me.TB_JTEX_Notes.MaxLength = 140
        Me.TB_JTEX_Notes.Multiline = True
        Me.TB_JTEX_Notes.Name = "TB_JTEX_Notes"
        Me.TB_JTEX_Notes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TB_JTEX_Notes.Size = New System.Drawing.Size(500, 42)
        Me.TB_JTEX_Notes.TabIndex = 336
        '
        'btn_RAZ
        '
        Me.btn_RAZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_RAZ.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_RAZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_RAZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_RAZ.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_RAZ.Location = New System.Drawing.Point(535, 65)
        Me.btn_RAZ.Name = "btn_RAZ"
        Me.btn_RAZ.Size = New System.Drawing.Size(87, 42)
        Me.btn_RAZ.TabIndex = 332
        Me.btn_RAZ.Text = "Initialize"
        Me.btn_RAZ.UseVisualStyleBackColor = False
        '
        'Btn_importxray
        '
        Me.Btn_importxray.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Btn_importxray.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_importxray.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_importxray.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_importxray.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_importxray.Location = New System.Drawing.Point(632, 65)
        Me.Btn_importxray.Name = "Btn_importxray"
        Me.Btn_importxray.Size = New System.Drawing.Size(274, 42)
        Me.Btn_importxray.TabIndex = 332
        Me.Btn_importxray.Text = "Create TORVATRO file and see the data"
        Me.Btn_importxray.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column13, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column11, Me.Column12, Me.Column9, Me.Column10})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.DodgerBlue
        Me.DataGridView1.Location = New System.Drawing.Point(9, 7)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.Size = New System.Drawing.Size(993, 290)
        Me.DataGridView1.TabIndex = 370
        '
        'Panel_load_file_xray
        '
        Me.Panel_load_file_xray.Controls.Add(Me.btn_load_defuck_file)
        Me.Panel_load_file_xray.Controls.Add(Me.btn_load_corr_file)
        Me.Panel_load_file_xray.Controls.Add(Me.CB_filetypeDF)
        Me.Panel_load_file_xray.Controls.Add(Me.CB_filetypeCR)
        Me.Panel_load_file_xray.Controls.Add(Me.lbl_DF)
        Me.Panel_load_file_xray.Controls.Add(Me.lbl_CR)
        Me.Panel_load_file_xray.Controls.Add(Me.CB_filetypePF)
        Me.Panel_load_file_xray.Controls.Add(Me.lbl_PF)
        Me.Panel_load_file_xray.Controls.Add(Me.btn_load_data_file)
        Me.Panel_load_file_xray.Location = New System.Drawing.Point(7, 57)
        Me.Panel_load_file_xray.Name = "Panel_load_file_xray"
        Me.Panel_load_file_xray.Size = New System.Drawing.Size(742, 60)
        Me.Panel_load_file_xray.TabIndex = 371
        Me.Panel_load_file_xray.Visible = False
        '
        'btn_load_defuck_file
        '
        Me.btn_load_defuck_file.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_defuck_file.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_defuck_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_defuck_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_defuck_file.Location = New System.Drawing.Point(581, 9)
        Me.btn_load_defuck_file.Name = "btn_load_defuck_file"
        Me.btn_load_defuck_file.Size = New System.Drawing.Size(125, 42)
        Me.btn_load_defuck_file.TabIndex = 368
        Me.btn_load_defuck_file.Text = "Load Defocussing"
        Me.btn_load_defuck_file.UseVisualStyleBackColor = False
        '
        'btn_load_corr_file
        '
        Me.btn_load_corr_file.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_corr_file.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_corr_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_corr_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_corr_file.Location = New System.Drawing.Point(335, 9)
        Me.btn_load_corr_file.Name = "btn_load_corr_file"
        Me.btn_load_corr_file.Size = New System.Drawing.Size(125, 42)
        Me.btn_load_corr_file.TabIndex = 369
        Me.btn_load_corr_file.Text = "Load Correction"
        Me.btn_load_corr_file.UseVisualStyleBackColor = False
        '
        'CB_filetypeDF
        '
        Me.CB_filetypeDF.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_filetypeDF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_filetypeDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_filetypeDF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_filetypeDF.FormattingEnabled = True
        Me.CB_filetypeDF.Items.AddRange(New Object() {"FP2", "FAS"})
        Me.CB_filetypeDF.Location = New System.Drawing.Point(499, 28)
        Me.CB_filetypeDF.Name = "CB_filetypeDF"
        Me.CB_filetypeDF.Size = New System.Drawing.Size(76, 21)
        Me.CB_filetypeDF.TabIndex = 364
        '
        'CB_filetypeCR
        '
        Me.CB_filetypeCR.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_filetypeCR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_filetypeCR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_filetypeCR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_filetypeCR.FormattingEnabled = True
        Me.CB_filetypeCR.Items.AddRange(New Object() {"FP2", "FAS"})
        Me.CB_filetypeCR.Location = New System.Drawing.Point(253, 28)
        Me.CB_filetypeCR.Name = "CB_filetypeCR"
        Me.CB_filetypeCR.Size = New System.Drawing.Size(76, 21)
        Me.CB_filetypeCR.TabIndex = 366
        '
        'lbl_DF
        '
        Me.lbl_DF.AutoSize = True
        Me.lbl_DF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_DF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_DF.Location = New System.Drawing.Point(496, 10)
        Me.lbl_DF.Name = "lbl_DF"
        Me.lbl_DF.Size = New System.Drawing.Size(72, 15)
        Me.lbl_DF.TabIndex = 363
        Me.lbl_DF.Text = "File Format:"
        '
        'lbl_CR
        '
        Me.lbl_CR.AutoSize = True
        Me.lbl_CR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CR.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_CR.Location = New System.Drawing.Point(250, 10)
        Me.lbl_CR.Name = "lbl_CR"
        Me.lbl_CR.Size = New System.Drawing.Size(72, 15)
        Me.lbl_CR.TabIndex = 361
        Me.lbl_CR.Text = "File Format:"
        '
        'CB_filetypePF
        '
        Me.CB_filetypePF.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_filetypePF.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CB_filetypePF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_filetypePF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_filetypePF.FormattingEnabled = True
        Me.CB_filetypePF.Items.AddRange(New Object() {"FP2", "FAS"})
        Me.CB_filetypePF.Location = New System.Drawing.Point(8, 27)
        Me.CB_filetypePF.Name = "CB_filetypePF"
        Me.CB_filetypePF.Size = New System.Drawing.Size(76, 21)
        Me.CB_filetypePF.TabIndex = 365
        '
        'lbl_PF
        '
        Me.lbl_PF.AutoSize = True
        Me.lbl_PF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_PF.Location = New System.Drawing.Point(5, 9)
        Me.lbl_PF.Name = "lbl_PF"
        Me.lbl_PF.Size = New System.Drawing.Size(72, 15)
        Me.lbl_PF.TabIndex = 362
        Me.lbl_PF.Text = "File Format:"
        '
        'btn_load_data_file
        '
        Me.btn_load_data_file.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_data_file.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_data_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_data_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_data_file.Location = New System.Drawing.Point(90, 8)
        Me.btn_load_data_file.Name = "btn_load_data_file"
        Me.btn_load_data_file.Size = New System.Drawing.Size(125, 42)
        Me.btn_load_data_file.TabIndex = 367
        Me.btn_load_data_file.Text = "Load Data"
        Me.btn_load_data_file.UseVisualStyleBackColor = False
        '
        'OpenFileDialogXRAY
        '
        Me.OpenFileDialogXRAY.FileName = "OpenFileDialog1"
        '
        'CB_Structure
        '
        Me.CB_Structure.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Structure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Structure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Structure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Structure.FormattingEnabled = True
        Me.CB_Structure.Items.AddRange(New Object() {"Cubic", "Hexagonal", "Tetragonal", "Orthorhombic", "Monoclinic", "Triclinic"})
        Me.CB_Structure.Location = New System.Drawing.Point(499, 15)
        Me.CB_Structure.Name = "CB_Structure"
        Me.CB_Structure.Size = New System.Drawing.Size(88, 21)
        Me.CB_Structure.TabIndex = 447
        Me.CB_Structure.Visible = False
        '
        'Label_structure
        '
        Me.Label_structure.AutoSize = True
        Me.Label_structure.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_structure.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_structure.Location = New System.Drawing.Point(13, 30)
        Me.Label_structure.Name = "Label_structure"
        Me.Label_structure.Size = New System.Drawing.Size(59, 15)
        Me.Label_structure.TabIndex = 446
        Me.Label_structure.Text = "Structure:"
        '
        'Label_gamma
        '
        Me.Label_gamma.AutoSize = True
        Me.Label_gamma.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label_gamma.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_gamma.Location = New System.Drawing.Point(255, 28)
        Me.Label_gamma.Name = "Label_gamma"
        Me.Label_gamma.Size = New System.Drawing.Size(15, 16)
        Me.Label_gamma.TabIndex = 337
        Me.Label_gamma.Text = "g:"
        '
        'Label_beta
        '
        Me.Label_beta.AutoSize = True
        Me.Label_beta.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label_beta.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_beta.Location = New System.Drawing.Point(180, 28)
        Me.Label_beta.Name = "Label_beta"
        Me.Label_beta.Size = New System.Drawing.Size(17, 16)
        Me.Label_beta.TabIndex = 337
        Me.Label_beta.Text = "b:"
        '
        'Label_alpha
        '
        Me.Label_alpha.AutoSize = True
        Me.Label_alpha.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label_alpha.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_alpha.Location = New System.Drawing.Point(101, 28)
        Me.Label_alpha.Name = "Label_alpha"
        Me.Label_alpha.Size = New System.Drawing.Size(18, 16)
        Me.Label_alpha.TabIndex = 337
        Me.Label_alpha.Text = "a:"
        '
        'Label_c
        '
        Me.Label_c.AutoSize = True
        Me.Label_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_c.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_c.Location = New System.Drawing.Point(254, 6)
        Me.Label_c.Name = "Label_c"
        Me.Label_c.Size = New System.Drawing.Size(16, 15)
        Me.Label_c.TabIndex = 337
        Me.Label_c.Text = "c:"
        '
        'Label_b
        '
        Me.Label_b.AutoSize = True
        Me.Label_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_b.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_b.Location = New System.Drawing.Point(180, 6)
        Me.Label_b.Name = "Label_b"
        Me.Label_b.Size = New System.Drawing.Size(17, 15)
        Me.Label_b.TabIndex = 337
        Me.Label_b.Text = "b:"
        '
        'Label_a
        '
        Me.Label_a.AutoSize = True
        Me.Label_a.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_a.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_a.Location = New System.Drawing.Point(103, 6)
        Me.Label_a.Name = "Label_a"
        Me.Label_a.Size = New System.Drawing.Size(17, 15)
        Me.Label_a.TabIndex = 337
        Me.Label_a.Text = "a:"
        '
        'TB_ga
        '
        Me.TB_ga.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ga.Enabled = False
        Me.TB_ga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ga.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ga.Location = New System.Drawing.Point(273, 26)
        Me.TB_ga.MaxLength = 140
        Me.TB_ga.Name = "TB_ga"
        Me.TB_ga.Size = New System.Drawing.Size(47, 20)
        Me.TB_ga.TabIndex = 336
        Me.TB_ga.Text = "10.356"
        '
        'TB_be
        '
        Me.TB_be.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_be.Enabled = False
        Me.TB_be.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_be.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_be.Location = New System.Drawing.Point(199, 26)
        Me.TB_be.MaxLength = 140
        Me.TB_be.Name = "TB_be"
        Me.TB_be.Size = New System.Drawing.Size(47, 20)
        Me.TB_be.TabIndex = 336
        Me.TB_be.Text = "10.356"
        '
        'TB_al
        '
        Me.TB_al.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_al.Enabled = False
        Me.TB_al.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_al.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_al.Location = New System.Drawing.Point(123, 26)
        Me.TB_al.MaxLength = 140
        Me.TB_al.Name = "TB_al"
        Me.TB_al.Size = New System.Drawing.Size(47, 20)
        Me.TB_al.TabIndex = 336
        Me.TB_al.Text = "10.356"
        '
        'TB_c
        '
        Me.TB_c.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_c.Enabled = False
        Me.TB_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_c.Location = New System.Drawing.Point(273, 3)
        Me.TB_c.MaxLength = 140
        Me.TB_c.Name = "TB_c"
        Me.TB_c.Size = New System.Drawing.Size(47, 20)
        Me.TB_c.TabIndex = 336
        Me.TB_c.Text = "10.356"
        '
        'TB_b
        '
        Me.TB_b.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_b.Enabled = False
        Me.TB_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_b.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_b.Location = New System.Drawing.Point(199, 3)
        Me.TB_b.MaxLength = 140
        Me.TB_b.Name = "TB_b"
        Me.TB_b.Size = New System.Drawing.Size(47, 20)
        Me.TB_b.TabIndex = 336
        Me.TB_b.Text = "10.356"
        '
        'TB_a
        '
        Me.TB_a.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_a.Enabled = False
        Me.TB_a.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_a.Location = New System.Drawing.Point(123, 3)
        Me.TB_a.MaxLength = 140
        Me.TB_a.Name = "TB_a"
        Me.TB_a.Size = New System.Drawing.Size(47, 20)
        Me.TB_a.TabIndex = 336
        Me.TB_a.Text = "10.356"
        '
        'CB_Repere_Gauche
        '
        Me.CB_Repere_Gauche.AutoSize = True
        Me.CB_Repere_Gauche.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Repere_Gauche.Location = New System.Drawing.Point(756, 28)
        Me.CB_Repere_Gauche.Name = "CB_Repere_Gauche"
        Me.CB_Repere_Gauche.Size = New System.Drawing.Size(71, 17)
        Me.CB_Repere_Gauche.TabIndex = 375
        Me.CB_Repere_Gauche.Text = "Left hand"
        Me.CB_Repere_Gauche.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.Panel_data_help)
        Me.Panel7.Controls.Add(Me.Btn_Import_XRAY)
        Me.Panel7.Controls.Add(Me.TabControl1)
        Me.Panel7.Location = New System.Drawing.Point(1030, 114)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(877, 410)
        Me.Panel7.TabIndex = 396
        Me.Panel7.Visible = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel8.Controls.Add(Me.Chk_Box_90_Khi)
        Me.Panel8.Controls.Add(Me.Label16)
        Me.Panel8.Controls.Add(Me.Label8)
        Me.Panel8.Controls.Add(Me.NUD_Intens)
        Me.Panel8.Controls.Add(Me.Label11)
        Me.Panel8.Controls.Add(Me.NUD_Phi)
        Me.Panel8.Controls.Add(Me.Label12)
        Me.Panel8.Controls.Add(Me.NUD_Khi)
        Me.Panel8.Location = New System.Drawing.Point(8, 155)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(223, 125)
        Me.Panel8.TabIndex = 401
        '
        'Chk_Box_90_Khi
        '
        Me.Chk_Box_90_Khi.AutoSize = True
        Me.Chk_Box_90_Khi.Font = New System.Drawing.Font("Symbol", 9.75!)
        Me.Chk_Box_90_Khi.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Chk_Box_90_Khi.Location = New System.Drawing.Point(122, 35)
        Me.Chk_Box_90_Khi.Name = "Chk_Box_90_Khi"
        Me.Chk_Box_90_Khi.Size = New System.Drawing.Size(62, 20)
        Me.Chk_Box_90_Khi.TabIndex = 341
        Me.Chk_Box_90_Khi.Text = "90 - C"
        Me.Chk_Box_90_Khi.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label16.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(223, 19)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Columns Selection"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(23, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 15)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Khi"
        '
        'NUD_Intens
        '
        Me.NUD_Intens.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Intens.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Intens.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Intens.Location = New System.Drawing.Point(68, 90)
        Me.NUD_Intens.Name = "NUD_Intens"
        Me.NUD_Intens.Size = New System.Drawing.Size(40, 20)
        Me.NUD_Intens.TabIndex = 31
        Me.NUD_Intens.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(23, 65)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 15)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Phi"
        '
        'NUD_Phi
        '
        Me.NUD_Phi.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Phi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Phi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Phi.Location = New System.Drawing.Point(68, 63)
        Me.NUD_Phi.Name = "NUD_Phi"
        Me.NUD_Phi.Size = New System.Drawing.Size(40, 20)
        Me.NUD_Phi.TabIndex = 31
        Me.NUD_Phi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(23, 92)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 15)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Intens"
        '
        'NUD_Khi
        '
        Me.NUD_Khi.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Khi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Khi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Khi.Location = New System.Drawing.Point(68, 36)
        Me.NUD_Khi.Name = "NUD_Khi"
        Me.NUD_Khi.Size = New System.Drawing.Size(40, 20)
        Me.NUD_Khi.TabIndex = 31
        Me.NUD_Khi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(15, 385)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 13)
        Me.Label14.TabIndex = 359
        Me.Label14.Text = "File :"
        '
        'Panel_data_help
        '
        Me.Panel_data_help.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_data_help.Controls.Add(Me.Lbl_Nb_Lignes)
        Me.Panel_data_help.Controls.Add(Me.TextBoxNbLineHeader)
        Me.Panel_data_help.Controls.Add(Me.Label185)
        Me.Panel_data_help.Controls.Add(Me.Label13)
        Me.Panel_data_help.Controls.Add(Me.RdBtonDegre)
        Me.Panel_data_help.Controls.Add(Me.ComboBox1)
        Me.Panel_data_help.Controls.Add(Me.RdBtonRadian)
        Me.Panel_data_help.Controls.Add(Me.Label9)
        Me.Panel_data_help.Location = New System.Drawing.Point(8, 9)
        Me.Panel_data_help.Name = "Panel_data_help"
        Me.Panel_data_help.Size = New System.Drawing.Size(223, 140)
        Me.Panel_data_help.TabIndex = 400
        '
        'Lbl_Nb_Lignes
        '
        Me.Lbl_Nb_Lignes.AutoSize = True
        Me.Lbl_Nb_Lignes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Nb_Lignes.Location = New System.Drawing.Point(22, 85)
        Me.Lbl_Nb_Lignes.Name = "Lbl_Nb_Lignes"
        Me.Lbl_Nb_Lignes.Size = New System.Drawing.Size(48, 13)
        Me.Lbl_Nb_Lignes.TabIndex = 42
        Me.Lbl_Nb_Lignes.Text = "Lines # :"
        '
        'TextBoxNbLineHeader
        '
        Me.TextBoxNbLineHeader.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBoxNbLineHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNbLineHeader.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBoxNbLineHeader.Location = New System.Drawing.Point(143, 29)
        Me.TextBoxNbLineHeader.Name = "TextBoxNbLineHeader"
        Me.TextBoxNbLineHeader.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxNbLineHeader.TabIndex = 35
        Me.TextBoxNbLineHeader.Text = "0"
        '
        'Label185
        '
        Me.Label185.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label185.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label185.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label185.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label185.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label185.Location = New System.Drawing.Point(0, 0)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(223, 19)
        Me.Label185.TabIndex = 8
        Me.Label185.Text = "General"
        Me.Label185.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(21, 30)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(101, 13)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Nb Lines in Header:"
        '
        'RdBtonDegre
        '
        Me.RdBtonDegre.AutoSize = True
        Me.RdBtonDegre.Checked = True
        Me.RdBtonDegre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdBtonDegre.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RdBtonDegre.Location = New System.Drawing.Point(27, 106)
        Me.RdBtonDegre.Name = "RdBtonDegre"
        Me.RdBtonDegre.Size = New System.Drawing.Size(65, 17)
        Me.RdBtonDegre.TabIndex = 40
        Me.RdBtonDegre.TabStop = True
        Me.RdBtonDegre.Text = "Degrees"
        Me.RdBtonDegre.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"", "Tab", "Space", ";", ":", "/", ","})
        Me.ComboBox1.Location = New System.Drawing.Point(143, 57)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(67, 21)
        Me.ComboBox1.TabIndex = 39
        '
        'RdBtonRadian
        '
        Me.RdBtonRadian.AutoSize = True
        Me.RdBtonRadian.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdBtonRadian.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RdBtonRadian.Location = New System.Drawing.Point(102, 106)
        Me.RdBtonRadian.Name = "RdBtonRadian"
        Me.RdBtonRadian.Size = New System.Drawing.Size(64, 17)
        Me.RdBtonRadian.TabIndex = 41
        Me.RdBtonRadian.Text = "Radians"
        Me.RdBtonRadian.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(21, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 15)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Colmuns Separator"
        '
        'Btn_Import_XRAY
        '
        Me.Btn_Import_XRAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Import_XRAY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Btn_Import_XRAY.Location = New System.Drawing.Point(9, 286)
        Me.Btn_Import_XRAY.Name = "Btn_Import_XRAY"
        Me.Btn_Import_XRAY.Size = New System.Drawing.Size(222, 26)
        Me.Btn_Import_XRAY.TabIndex = 358
        Me.Btn_Import_XRAY.Text = "Import"
        Me.Btn_Import_XRAY.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(245, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(610, 351)
        Me.TabControl1.TabIndex = 357
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(602, 325)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "File #1"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(23, 6)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(197, 370)
        Me.TextBox1.TabIndex = 333
        Me.TextBox1.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.TextBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(602, 325)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "File #2"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.White
        Me.TextBox2.Location = New System.Drawing.Point(11, 11)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox2.Size = New System.Drawing.Size(202, 371)
        Me.TextBox2.TabIndex = 332
        Me.TextBox2.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(602, 325)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "File #3"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(602, 325)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "File #4"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(602, 325)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "File #5"
        '
        'Panel_structure
        '
        Me.Panel_structure.Controls.Add(Me.Label1)
        Me.Panel_structure.Controls.Add(Me.Btn_phase_adv)
        Me.Panel_structure.Controls.Add(Me.CB_I_Williams)
        Me.Panel_structure.Controls.Add(Me.CB_Structure)
        Me.Panel_structure.Controls.Add(Me.TB_b)
        Me.Panel_structure.Controls.Add(Me.Label_structure)
        Me.Panel_structure.Controls.Add(Me.TB_a)
        Me.Panel_structure.Controls.Add(Me.Label_gamma)
        Me.Panel_structure.Controls.Add(Me.CB_Repere_Gauche)
        Me.Panel_structure.Controls.Add(Me.TB_c)
        Me.Panel_structure.Controls.Add(Me.Label_beta)
        Me.Panel_structure.Controls.Add(Me.TB_al)
        Me.Panel_structure.Controls.Add(Me.Label_alpha)
        Me.Panel_structure.Controls.Add(Me.TB_be)
        Me.Panel_structure.Controls.Add(Me.Label_c)
        Me.Panel_structure.Controls.Add(Me.TB_ga)
        Me.Panel_structure.Controls.Add(Me.Label_b)
        Me.Panel_structure.Controls.Add(Me.Label_a)
        Me.Panel_structure.Location = New System.Drawing.Point(7, 123)
        Me.Panel_structure.Name = "Panel_structure"
        Me.Panel_structure.Size = New System.Drawing.Size(853, 49)
        Me.Panel_structure.TabIndex = 399
        Me.Panel_structure.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(13, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 15)
        Me.Label1.TabIndex = 560
        Me.Label1.Text = "Curent phase:"
        '
        'Btn_phase_adv
        '
        Me.Btn_phase_adv.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_phase_adv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_phase_adv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_phase_adv.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_phase_adv.Location = New System.Drawing.Point(335, 3)
        Me.Btn_phase_adv.Name = "Btn_phase_adv"
        Me.Btn_phase_adv.Size = New System.Drawing.Size(125, 42)
        Me.Btn_phase_adv.TabIndex = 559
        Me.Btn_phase_adv.Text = "Choose Phase"
        Me.Btn_phase_adv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_phase_adv.UseVisualStyleBackColor = False
        '
        'CB_I_Williams
        '
        Me.CB_I_Williams.AutoSize = True
        Me.CB_I_Williams.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_I_Williams.Location = New System.Drawing.Point(756, 7)
        Me.CB_I_Williams.Name = "CB_I_Williams"
        Me.CB_I_Williams.Size = New System.Drawing.Size(93, 17)
        Me.CB_I_Williams.TabIndex = 448
        Me.CB_I_Williams.Text = "Phi integration"
        Me.CB_I_Williams.UseVisualStyleBackColor = True
        '
        'Panel_profile_import
        '
        Me.Panel_profile_import.Controls.Add(Me.btn_profiles)
        Me.Panel_profile_import.Location = New System.Drawing.Point(987, 6)
        Me.Panel_profile_import.Name = "Panel_profile_import"
        Me.Panel_profile_import.Size = New System.Drawing.Size(94, 44)
        Me.Panel_profile_import.TabIndex = 400
        Me.Panel_profile_import.Visible = False
        '
        'btn_profiles
        '
        Me.btn_profiles.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_profiles.BackgroundImage = My.Resources.Resources.XRAY_PROFIL
        Me.btn_profiles.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_profiles.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_profiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_profiles.Location = New System.Drawing.Point(7, 7)
        Me.btn_profiles.Name = "btn_profiles"
        Me.btn_profiles.Size = New System.Drawing.Size(80, 30)
        Me.btn_profiles.TabIndex = 397
        Me.btn_profiles.UseVisualStyleBackColor = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "h"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 37
        '
        'Column2
        '
        Me.Column2.HeaderText = "k"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 37
        '
        'Column3
        '
        Me.Column3.HeaderText = "l"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 33
        '
        'Column4
        '
        Me.Column4.HeaderText = "Step Khi (°)"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 84
        '
        'Column13
        '
        Me.Column13.HeaderText = "Step Phi (°)"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 84
        '
        'Column5
        '
        Me.Column5.HeaderText = "2q (°)"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 56
        '
        'Column6
        '
        Me.Column6.HeaderText = "q (°)"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 50
        '
        'Column7
        '
        Me.Column7.HeaderText = "Collimator Height (mm)"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 104
        '
        'Column8
        '
        Me.Column8.HeaderText = "Collimator Width (mm)"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 101
        '
        'Column11
        '
        Me.Column11.HeaderText = "Detector Height (mm)"
        Me.Column11.Name = "Column11"
        '
        'Column12
        '
        Me.Column12.HeaderText = "Detector Width (mm)"
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 97
        '
        'Column9
        '
        Me.Column9.HeaderText = "Bgd 2T inf (°)"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 77
        '
        'Column10
        '
        Me.Column10.HeaderText = "Bgd 2T sup (°)"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 82
        '
        'XRAY_Imports
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1294, 660)
        Me.Controls.Add(Me.Panel_profile_import)
        Me.Controls.Add(Me.Panel_structure)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel_xray_loaded)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel_xrayPF)
        Me.Controls.Add(Me.Panel_load_file_xray)
        Me.Controls.Add(Me.Panel_xray_2D)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "XRAY_Imports"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " - XRAY Pole Figures Imports"
        Me.Panel_xray_2D.ResumeLayout(False)
        Me.Panel_xrayPF.ResumeLayout(False)
        Me.Panel_xray_loaded.ResumeLayout(False)
        Me.Panel_xray_loaded.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_load_file_xray.ResumeLayout(False)
        Me.Panel_load_file_xray.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.NUD_Intens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Phi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Khi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_data_help.ResumeLayout(False)
        Me.Panel_data_help.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel_structure.ResumeLayout(False)
        Me.Panel_structure.PerformLayout()
        Me.Panel_profile_import.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
