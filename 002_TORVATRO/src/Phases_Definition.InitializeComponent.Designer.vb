Partial Class Phases_Definition
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Phases_Definition))
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TrB_Zoom = New System.Windows.Forms.TrackBar()
        Me.TrB_Theta = New System.Windows.Forms.TrackBar()
        Me.TrB_Alpha = New System.Windows.Forms.TrackBar()
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost()
        Me.UserControl11 = New WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CB_showarrete = New System.Windows.Forms.CheckBox()
        Me.CB_showface = New System.Windows.Forms.CheckBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label306 = New System.Windows.Forms.Label()
        Me.TB_be = New System.Windows.Forms.TextBox()
        Me.TB_ga = New System.Windows.Forms.TextBox()
        Me.Label307 = New System.Windows.Forms.Label()
        Me.TB_a = New System.Windows.Forms.TextBox()
        Me.Label308 = New System.Windows.Forms.Label()
        Me.TB_b = New System.Windows.Forms.TextBox()
        Me.TB_al = New System.Windows.Forms.TextBox()
        Me.TB_c = New System.Windows.Forms.TextBox()
        Me.Label309 = New System.Windows.Forms.Label()
        Me.Label311 = New System.Windows.Forms.Label()
        Me.Label310 = New System.Windows.Forms.Label()
        Me.Bt_Generate = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmB_Phases_lues = New System.Windows.Forms.ComboBox()
        Me.lbl_phase_courante = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TB_phasename = New System.Windows.Forms.TextBox()
        Me.Label_syst_crsyt = New System.Windows.Forms.Label()
        Me.NUD_Taille_Atome = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmB_Draw_Quality = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NUD_Edges_Size = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CB_Maille_Multiple = New System.Windows.Forms.CheckBox()
        Me.CB_ShowAtoms = New System.Windows.Forms.CheckBox()
        Me.Btn_SaveImage = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CmB_System_Crystal = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Btn_Couleur = New System.Windows.Forms.Button()
        Me.CmB_Space_Group = New System.Windows.Forms.ComboBox()
        Me.DGW_Atom_Positions = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Btn_Add_Atom = New System.Windows.Forms.Button()
        Me.Btn_Del_Atom = New System.Windows.Forms.Button()
        Me.Btn_Clear_List = New System.Windows.Forms.Button()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.NUD_Atom_Transparency = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TB_comment = New System.Windows.Forms.TextBox()
        Me.btn_apply = New System.Windows.Forms.Button()
        Me.btn_cancel_exit = New System.Windows.Forms.Button()
        Me.Btn_Add_to_List = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label21 = New System.Windows.Forms.Label()
        Me.NUD_plan_h = New System.Windows.Forms.NumericUpDown()
        Me.NUD_plan_k = New System.Windows.Forms.NumericUpDown()
        Me.NUD_plan_l = New System.Windows.Forms.NumericUpDown()
        Me.CB_show_plan = New System.Windows.Forms.CheckBox()
        Me.CB_show_Direction = New System.Windows.Forms.CheckBox()
        Me.NUD_dir_w = New System.Windows.Forms.NumericUpDown()
        Me.NUD_dir_v = New System.Windows.Forms.NumericUpDown()
        Me.NUD_dir_u = New System.Windows.Forms.NumericUpDown()
        Me.SaveFileDialog_phasedef = New System.Windows.Forms.SaveFileDialog()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel_planes = New System.Windows.Forms.Panel()
        Me.CB_plane_family_colored = New System.Windows.Forms.CheckBox()
        Me.CB_plan_full_family = New System.Windows.Forms.CheckBox()
        Me.NUD_planes_transparency = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.btn_color_planes = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel_directions = New System.Windows.Forms.Panel()
        Me.CB_dir_family_colored = New System.Windows.Forms.CheckBox()
        Me.CB_dir_full_family = New System.Windows.Forms.CheckBox()
        Me.NUD_dir_length = New System.Windows.Forms.NumericUpDown()
        Me.NUD_dir_shift_Z = New System.Windows.Forms.NumericUpDown()
        Me.NUD_dir_shift_X = New System.Windows.Forms.NumericUpDown()
        Me.NUD_dir_shift_Y = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btn_color_directions = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_calcul_plans = New System.Windows.Forms.Button()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.NUD_VIDEO_QUALITY = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUD_video_ROT_V_END = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_ROT_H_END = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_ZOOM_END = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_NBFRAMES = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_FPS = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_ZOOM_START = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_ROT_V_START = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_ROT_H_START = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.CB_VIDEO_ZOOM_EVOL = New System.Windows.Forms.ComboBox()
        Me.CB_VIDEO_VROT_EVOL = New System.Windows.Forms.ComboBox()
        Me.CB_VIDEO_HROT_EVOL = New System.Windows.Forms.ComboBox()
        Me.CB_VIDEO_CODEC = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.btn_video_maker = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lbl_VROT = New System.Windows.Forms.Label()
        Me.lbl_ZOOM = New System.Windows.Forms.Label()
        Me.lbl_HROT = New System.Windows.Forms.Label()
        CType(Me.TrB_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Theta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Alpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Taille_Atome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Edges_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGW_Atom_Positions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        CType(Me.NUD_Atom_Transparency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.NUD_plan_h, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_plan_k, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_plan_l, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dir_w, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dir_v, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dir_u, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel_planes.SuspendLayout()
        CType(Me.NUD_planes_transparency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.Panel_directions.SuspendLayout()
        CType(Me.NUD_dir_length, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dir_shift_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dir_shift_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dir_shift_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.NUD_VIDEO_QUALITY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_video_ROT_V_END, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_video_ROT_H_END, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_video_ZOOM_END, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_video_NBFRAMES, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_video_FPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_video_ZOOM_START, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_video_ROT_V_START, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_video_ROT_H_START, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 690)
        Me.Panel5.TabIndex = 400
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 688)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1462, 1)
        Me.Panel6.TabIndex = 402
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 689)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1462, 1)
        Me.Panel4.TabIndex = 401
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1462, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 688)
        Me.Panel7.TabIndex = 403
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label3.Location = New System.Drawing.Point(1156, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 20)
        Me.Label3.TabIndex = 406
        Me.Label3.Text = "c"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(1135, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 20)
        Me.Label2.TabIndex = 408
        Me.Label2.Text = "b"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(1113, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 20)
        Me.Label1.TabIndex = 407
        Me.Label1.Text = "a"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label7.Location = New System.Drawing.Point(1148, 39)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 15)
        Me.Label7.TabIndex = 412
        Me.Label7.Text = "Zoom"
        '
        'TrB_Zoom
        '
        Me.TrB_Zoom.LargeChange = 25
        Me.TrB_Zoom.Location = New System.Drawing.Point(1145, 83)
        Me.TrB_Zoom.Maximum = 100
        Me.TrB_Zoom.Name = "TrB_Zoom"
        Me.TrB_Zoom.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Zoom.Size = New System.Drawing.Size(45, 555)
        Me.TrB_Zoom.SmallChange = 10
        Me.TrB_Zoom.TabIndex = 411
        Me.TrB_Zoom.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TrB_Theta
        '
        Me.TrB_Theta.LargeChange = 10
        Me.TrB_Theta.Location = New System.Drawing.Point(503, 640)
        Me.TrB_Theta.Maximum = 360
        Me.TrB_Theta.Name = "TrB_Theta"
        Me.TrB_Theta.Size = New System.Drawing.Size(602, 45)
        Me.TrB_Theta.SmallChange = 5
        Me.TrB_Theta.TabIndex = 410
        Me.TrB_Theta.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Theta.Value = 45
        '
        'TrB_Alpha
        '
        Me.TrB_Alpha.LargeChange = 10
        Me.TrB_Alpha.Location = New System.Drawing.Point(1115, 83)
        Me.TrB_Alpha.Maximum = 89
        Me.TrB_Alpha.Minimum = -89
        Me.TrB_Alpha.Name = "TrB_Alpha"
        Me.TrB_Alpha.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Alpha.Size = New System.Drawing.Size(45, 555)
        Me.TrB_Alpha.SmallChange = 5
        Me.TrB_Alpha.TabIndex = 409
        Me.TrB_Alpha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Alpha.Value = 45
        '
        'ElementHost1
        '
        Me.ElementHost1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ElementHost1.Location = New System.Drawing.Point(503, 10)
        Me.ElementHost1.Name = "ElementHost1"
        Me.ElementHost1.Size = New System.Drawing.Size(600, 617)
        Me.ElementHost1.TabIndex = 404
        Me.ElementHost1.Text = "ElementHost1"
        Me.ElementHost1.Child = Me.UserControl11
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(14, 188)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 18)
        Me.Label15.TabIndex = 415
        Me.Label15.Text = "Color:"
        '
        'CB_showarrete
        '
        Me.CB_showarrete.AutoSize = True
        Me.CB_showarrete.BackColor = System.Drawing.Color.Transparent
        Me.CB_showarrete.Checked = True
        Me.CB_showarrete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_showarrete.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_showarrete.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_showarrete.Location = New System.Drawing.Point(15, 26)
        Me.CB_showarrete.Name = "CB_showarrete"
        Me.CB_showarrete.Size = New System.Drawing.Size(103, 22)
        Me.CB_showarrete.TabIndex = 414
        Me.CB_showarrete.Text = "Show Edges"
        Me.CB_showarrete.UseVisualStyleBackColor = False
        '
        'CB_showface
        '
        Me.CB_showface.AutoSize = True
        Me.CB_showface.BackColor = System.Drawing.Color.Transparent
        Me.CB_showface.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_showface.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_showface.Location = New System.Drawing.Point(15, 74)
        Me.CB_showface.Name = "CB_showface"
        Me.CB_showface.Size = New System.Drawing.Size(100, 22)
        Me.CB_showface.TabIndex = 413
        Me.CB_showface.Text = "Show Faces"
        Me.CB_showface.UseVisualStyleBackColor = False
        '
        'ColorDialog1
        '
        Me.ColorDialog1.Color = System.Drawing.Color.Magenta
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(193, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 18)
        Me.Label5.TabIndex = 399
        Me.Label5.Text = "From List:"
        '
        'Label306
        '
        Me.Label306.AutoSize = True
        Me.Label306.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label306.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label306.Location = New System.Drawing.Point(376, 188)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(19, 19)
        Me.Label306.TabIndex = 458
        Me.Label306.Text = "g:"
        '
        'TB_be
        '
        Me.TB_be.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_be.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_be.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_be.Location = New System.Drawing.Point(282, 187)
        Me.TB_be.MaxLength = 140
        Me.TB_be.Name = "TB_be"
        Me.TB_be.Size = New System.Drawing.Size(82, 20)
        Me.TB_be.TabIndex = 452
        Me.TB_be.Text = "90"
        Me.TB_be.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ga
        '
        Me.TB_ga.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ga.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ga.Location = New System.Drawing.Point(399, 187)
        Me.TB_ga.MaxLength = 140
        Me.TB_ga.Name = "TB_ga"
        Me.TB_ga.Size = New System.Drawing.Size(82, 20)
        Me.TB_ga.TabIndex = 453
        Me.TB_ga.Text = "90"
        Me.TB_ga.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label307
        '
        Me.Label307.AutoSize = True
        Me.Label307.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label307.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label307.Location = New System.Drawing.Point(259, 188)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(21, 19)
        Me.Label307.TabIndex = 459
        Me.Label307.Text = "b:"
        '
        'TB_a
        '
        Me.TB_a.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_a.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_a.Location = New System.Drawing.Point(165, 160)
        Me.TB_a.MaxLength = 140
        Me.TB_a.Name = "TB_a"
        Me.TB_a.Size = New System.Drawing.Size(82, 20)
        Me.TB_a.TabIndex = 454
        Me.TB_a.Text = "1"
        Me.TB_a.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label308
        '
        Me.Label308.AutoSize = True
        Me.Label308.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label308.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label308.Location = New System.Drawing.Point(142, 188)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(23, 19)
        Me.Label308.TabIndex = 460
        Me.Label308.Text = "a:"
        '
        'TB_b
        '
        Me.TB_b.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_b.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_b.Location = New System.Drawing.Point(282, 160)
        Me.TB_b.MaxLength = 140
        Me.TB_b.Name = "TB_b"
        Me.TB_b.Size = New System.Drawing.Size(82, 20)
        Me.TB_b.TabIndex = 455
        Me.TB_b.Text = "1"
        Me.TB_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_al
        '
        Me.TB_al.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_al.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_al.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_al.Location = New System.Drawing.Point(165, 187)
        Me.TB_al.MaxLength = 140
        Me.TB_al.Name = "TB_al"
        Me.TB_al.Size = New System.Drawing.Size(82, 20)
        Me.TB_al.TabIndex = 456
        Me.TB_al.Text = "90"
        Me.TB_al.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_c
        '
        Me.TB_c.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_c.Location = New System.Drawing.Point(399, 160)
        Me.TB_c.MaxLength = 140
        Me.TB_c.Name = "TB_c"
        Me.TB_c.Size = New System.Drawing.Size(82, 20)
        Me.TB_c.TabIndex = 457
        Me.TB_c.Text = "1"
        Me.TB_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label309
        '
        Me.Label309.AutoSize = True
        Me.Label309.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label309.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label309.Location = New System.Drawing.Point(377, 162)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(18, 17)
        Me.Label309.TabIndex = 461
        Me.Label309.Text = "c:"
        '
        'Label311
        '
        Me.Label311.AutoSize = True
        Me.Label311.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label311.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label311.Location = New System.Drawing.Point(146, 162)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(19, 17)
        Me.Label311.TabIndex = 462
        Me.Label311.Text = "a:"
        '
        'Label310
        '
        Me.Label310.AutoSize = True
        Me.Label310.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label310.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label310.Location = New System.Drawing.Point(260, 162)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(20, 17)
        Me.Label310.TabIndex = 463
        Me.Label310.Text = "b:"
        '
        'Bt_Generate
        '
        Me.Bt_Generate.BackColor = System.Drawing.Color.Transparent
        Me.Bt_Generate.BackgroundImage = My.Resources.Resources.eye_bleu
        Me.Bt_Generate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Bt_Generate.FlatAppearance.BorderSize = 0
        Me.Bt_Generate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bt_Generate.ForeColor = System.Drawing.Color.White
        Me.Bt_Generate.Location = New System.Drawing.Point(410, 35)
        Me.Bt_Generate.Name = "Bt_Generate"
        Me.Bt_Generate.Size = New System.Drawing.Size(60, 60)
        Me.Bt_Generate.TabIndex = 515
        Me.Bt_Generate.Text = " "
        Me.Bt_Generate.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(190, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 18)
        Me.Label6.TabIndex = 516
        Me.Label6.Text = "Space Group:"
        '
        'CmB_Phases_lues
        '
        Me.CmB_Phases_lues.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Phases_lues.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Phases_lues.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Phases_lues.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Phases_lues.FormattingEnabled = True
        Me.CmB_Phases_lues.Location = New System.Drawing.Point(267, 28)
        Me.CmB_Phases_lues.Name = "CmB_Phases_lues"
        Me.CmB_Phases_lues.Size = New System.Drawing.Size(213, 21)
        Me.CmB_Phases_lues.TabIndex = 518
        '
        'lbl_phase_courante
        '
        Me.lbl_phase_courante.AutoSize = True
        Me.lbl_phase_courante.BackColor = System.Drawing.Color.Transparent
        Me.lbl_phase_courante.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_courante.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_phase_courante.Location = New System.Drawing.Point(29, 29)
        Me.lbl_phase_courante.Name = "lbl_phase_courante"
        Me.lbl_phase_courante.Size = New System.Drawing.Size(68, 18)
        Me.lbl_phase_courante.TabIndex = 519
        Me.lbl_phase_courante.Text = "Phasis ID:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(7, 57)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 18)
        Me.Label9.TabIndex = 521
        Me.Label9.Text = "Phasis Name:"
        '
        'TB_phasename
        '
        Me.TB_phasename.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_phasename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_phasename.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_phasename.Location = New System.Drawing.Point(103, 57)
        Me.TB_phasename.MaxLength = 140
        Me.TB_phasename.Name = "TB_phasename"
        Me.TB_phasename.Size = New System.Drawing.Size(378, 20)
        Me.TB_phasename.TabIndex = 522
        Me.TB_phasename.Text = "material name"
        Me.TB_phasename.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_syst_crsyt
        '
        Me.Label_syst_crsyt.AutoSize = True
        Me.Label_syst_crsyt.BackColor = System.Drawing.Color.Transparent
        Me.Label_syst_crsyt.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_syst_crsyt.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_syst_crsyt.Location = New System.Drawing.Point(10, 161)
        Me.Label_syst_crsyt.Name = "Label_syst_crsyt"
        Me.Label_syst_crsyt.Size = New System.Drawing.Size(128, 18)
        Me.Label_syst_crsyt.TabIndex = 399
        Me.Label_syst_crsyt.Text = "Lattice Parameters:"
        '
        'NUD_Taille_Atome
        '
        Me.NUD_Taille_Atome.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Taille_Atome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Taille_Atome.DecimalPlaces = 2
        Me.NUD_Taille_Atome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Taille_Atome.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Taille_Atome.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Taille_Atome.Location = New System.Drawing.Point(214, 51)
        Me.NUD_Taille_Atome.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Taille_Atome.Name = "NUD_Taille_Atome"
        Me.NUD_Taille_Atome.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Taille_Atome.TabIndex = 523
        Me.NUD_Taille_Atome.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Taille_Atome.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(137, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 18)
        Me.Label10.TabIndex = 524
        Me.Label10.Text = "Atom size:"
        '
        'CmB_Draw_Quality
        '
        Me.CmB_Draw_Quality.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Draw_Quality.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Draw_Quality.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Draw_Quality.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Draw_Quality.FormattingEnabled = True
        Me.CmB_Draw_Quality.Items.AddRange(New Object() {"Low", "Medium", "High"})
        Me.CmB_Draw_Quality.Location = New System.Drawing.Point(214, 75)
        Me.CmB_Draw_Quality.Name = "CmB_Draw_Quality"
        Me.CmB_Draw_Quality.Size = New System.Drawing.Size(82, 21)
        Me.CmB_Draw_Quality.TabIndex = 525
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(121, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 18)
        Me.Label11.TabIndex = 526
        Me.Label11.Text = "Draw quality:"
        '
        'NUD_Edges_Size
        '
        Me.NUD_Edges_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Edges_Size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Edges_Size.DecimalPlaces = 2
        Me.NUD_Edges_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Edges_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Edges_Size.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Edges_Size.Location = New System.Drawing.Point(214, 27)
        Me.NUD_Edges_Size.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Edges_Size.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Edges_Size.Name = "NUD_Edges_Size"
        Me.NUD_Edges_Size.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Edges_Size.TabIndex = 527
        Me.NUD_Edges_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Edges_Size.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(139, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(71, 18)
        Me.Label12.TabIndex = 528
        Me.Label12.Text = "Edge size:"
        '
        'CB_Maille_Multiple
        '
        Me.CB_Maille_Multiple.AutoSize = True
        Me.CB_Maille_Multiple.BackColor = System.Drawing.Color.Transparent
        Me.CB_Maille_Multiple.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Maille_Multiple.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Maille_Multiple.Location = New System.Drawing.Point(15, 99)
        Me.CB_Maille_Multiple.Name = "CB_Maille_Multiple"
        Me.CB_Maille_Multiple.Size = New System.Drawing.Size(89, 22)
        Me.CB_Maille_Multiple.TabIndex = 529
        Me.CB_Maille_Multiple.Text = "Multi cells"
        Me.CB_Maille_Multiple.UseVisualStyleBackColor = False
        '
        'CB_ShowAtoms
        '
        Me.CB_ShowAtoms.AutoSize = True
        Me.CB_ShowAtoms.BackColor = System.Drawing.Color.Transparent
        Me.CB_ShowAtoms.Checked = True
        Me.CB_ShowAtoms.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_ShowAtoms.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowAtoms.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowAtoms.Location = New System.Drawing.Point(15, 50)
        Me.CB_ShowAtoms.Name = "CB_ShowAtoms"
        Me.CB_ShowAtoms.Size = New System.Drawing.Size(105, 22)
        Me.CB_ShowAtoms.TabIndex = 530
        Me.CB_ShowAtoms.Text = "Show Atoms"
        Me.CB_ShowAtoms.UseVisualStyleBackColor = False
        '
        'Btn_SaveImage
        '
        Me.Btn_SaveImage.BackColor = System.Drawing.Color.Transparent
        Me.Btn_SaveImage.BackgroundImage = My.Resources.Resources.camera2
        Me.Btn_SaveImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_SaveImage.FlatAppearance.BorderSize = 0
        Me.Btn_SaveImage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_SaveImage.ForeColor = System.Drawing.Color.Violet
        Me.Btn_SaveImage.Location = New System.Drawing.Point(329, 35)
        Me.Btn_SaveImage.Name = "Btn_SaveImage"
        Me.Btn_SaveImage.Size = New System.Drawing.Size(60, 60)
        Me.Btn_SaveImage.TabIndex = 532
        Me.Btn_SaveImage.Text = " "
        Me.Btn_SaveImage.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(326, 96)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 18)
        Me.Label13.TabIndex = 533
        Me.Label13.Text = "Snapshot"
        '
        'CmB_System_Crystal
        '
        Me.CmB_System_Crystal.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_System_Crystal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_System_Crystal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_System_Crystal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_System_Crystal.FormattingEnabled = True
        Me.CmB_System_Crystal.Items.AddRange(New Object() {"Cubic", "Hexagonal", "Trigonal", "Tetragonal", "Orthorhombic", "Monoclinic", "Triclinic", "", ""})
        Me.CmB_System_Crystal.Location = New System.Drawing.Point(73, 131)
        Me.CmB_System_Crystal.Name = "CmB_System_Crystal"
        Me.CmB_System_Crystal.Size = New System.Drawing.Size(111, 21)
        Me.CmB_System_Crystal.TabIndex = 539
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(13, 131)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(58, 18)
        Me.Label16.TabIndex = 538
        Me.Label16.Text = "System:"
        '
        'Btn_Couleur
        '
        Me.Btn_Couleur.BackColor = System.Drawing.Color.Silver
        Me.Btn_Couleur.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_Couleur.FlatAppearance.BorderSize = 0
        Me.Btn_Couleur.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Couleur.Location = New System.Drawing.Point(65, 188)
        Me.Btn_Couleur.Name = "Btn_Couleur"
        Me.Btn_Couleur.Size = New System.Drawing.Size(71, 18)
        Me.Btn_Couleur.TabIndex = 546
        Me.Btn_Couleur.UseVisualStyleBackColor = False
        '
        'CmB_Space_Group
        '
        Me.CmB_Space_Group.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Space_Group.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Space_Group.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Space_Group.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Space_Group.FormattingEnabled = True
        Me.CmB_Space_Group.Items.AddRange(New Object() {"Current Map", "Custom Color..."})
        Me.CmB_Space_Group.Location = New System.Drawing.Point(281, 131)
        Me.CmB_Space_Group.Name = "CmB_Space_Group"
        Me.CmB_Space_Group.Size = New System.Drawing.Size(199, 21)
        Me.CmB_Space_Group.TabIndex = 547
        '
        'DGW_Atom_Positions
        '
        Me.DGW_Atom_Positions.AllowUserToAddRows = False
        Me.DGW_Atom_Positions.AllowUserToDeleteRows = False
        Me.DGW_Atom_Positions.AllowUserToResizeColumns = False
        Me.DGW_Atom_Positions.AllowUserToResizeRows = False
        Me.DGW_Atom_Positions.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DGW_Atom_Positions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGW_Atom_Positions.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DGW_Atom_Positions.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGW_Atom_Positions.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGW_Atom_Positions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGW_Atom_Positions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column5, Me.Column7, Me.Column6, Me.Column2, Me.Column3, Me.Column4, Me.Column8, Me.Column9})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGW_Atom_Positions.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGW_Atom_Positions.EnableHeadersVisualStyles = False
        Me.DGW_Atom_Positions.GridColor = System.Drawing.Color.White
        Me.DGW_Atom_Positions.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DGW_Atom_Positions.Location = New System.Drawing.Point(4, 247)
        Me.DGW_Atom_Positions.Margin = New System.Windows.Forms.Padding(0)
        Me.DGW_Atom_Positions.Name = "DGW_Atom_Positions"
        Me.DGW_Atom_Positions.RowHeadersVisible = False
        Me.DGW_Atom_Positions.RowHeadersWidth = 28
        Me.DGW_Atom_Positions.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGW_Atom_Positions.Size = New System.Drawing.Size(481, 213)
        Me.DGW_Atom_Positions.TabIndex = 549
        '
        'Column1
        '
        Me.Column1.HeaderText = "#"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 20
        '
        'Column5
        '
        Me.Column5.HeaderText = "Element"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 55
        '
        'Column7
        '
        Me.Column7.HeaderText = "Name"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 80
        '
        'Column6
        '
        Me.Column6.HeaderText = "Wyckoff"
        Me.Column6.Name = "Column6"
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column6.Width = 55
        '
        'Column2
        '
        Me.Column2.HeaderText = "X"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 50
        '
        'Column3
        '
        Me.Column3.HeaderText = "Y"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 50
        '
        'Column4
        '
        Me.Column4.HeaderText = "Z"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 50
        '
        'Column8
        '
        Me.Column8.HeaderText = "Occupancy"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 70
        '
        'Column9
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Red
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column9.HeaderText = "Color"
        Me.Column9.Name = "Column9"
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column9.Width = 40
        '
        'Btn_Add_Atom
        '
        Me.Btn_Add_Atom.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Add_Atom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Add_Atom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Add_Atom.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Add_Atom.Location = New System.Drawing.Point(187, 215)
        Me.Btn_Add_Atom.Name = "Btn_Add_Atom"
        Me.Btn_Add_Atom.Size = New System.Drawing.Size(94, 24)
        Me.Btn_Add_Atom.TabIndex = 551
        Me.Btn_Add_Atom.Text = "Add Atom"
        Me.Btn_Add_Atom.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_Add_Atom.UseVisualStyleBackColor = False
        '
        'Btn_Del_Atom
        '
        Me.Btn_Del_Atom.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Del_Atom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Del_Atom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Del_Atom.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Del_Atom.Location = New System.Drawing.Point(287, 215)
        Me.Btn_Del_Atom.Name = "Btn_Del_Atom"
        Me.Btn_Del_Atom.Size = New System.Drawing.Size(94, 24)
        Me.Btn_Del_Atom.TabIndex = 552
        Me.Btn_Del_Atom.Text = "Del. Atom"
        Me.Btn_Del_Atom.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_Del_Atom.UseVisualStyleBackColor = False
        '
        'Btn_Clear_List
        '
        Me.Btn_Clear_List.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Clear_List.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Clear_List.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Clear_List.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Clear_List.Location = New System.Drawing.Point(387, 215)
        Me.Btn_Clear_List.Name = "Btn_Clear_List"
        Me.Btn_Clear_List.Size = New System.Drawing.Size(94, 24)
        Me.Btn_Clear_List.TabIndex = 553
        Me.Btn_Clear_List.Text = "Clear List"
        Me.Btn_Clear_List.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_Clear_List.UseVisualStyleBackColor = False
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel17.Controls.Add(Me.NUD_Atom_Transparency)
        Me.Panel17.Controls.Add(Me.Label14)
        Me.Panel17.Controls.Add(Me.Label80)
        Me.Panel17.Controls.Add(Me.CB_showarrete)
        Me.Panel17.Controls.Add(Me.CB_showface)
        Me.Panel17.Controls.Add(Me.CB_ShowAtoms)
        Me.Panel17.Controls.Add(Me.NUD_Taille_Atome)
        Me.Panel17.Controls.Add(Me.Label10)
        Me.Panel17.Controls.Add(Me.Button2)
        Me.Panel17.Controls.Add(Me.CmB_Draw_Quality)
        Me.Panel17.Controls.Add(Me.Label11)
        Me.Panel17.Controls.Add(Me.NUD_Edges_Size)
        Me.Panel17.Controls.Add(Me.Label12)
        Me.Panel17.Controls.Add(Me.Bt_Generate)
        Me.Panel17.Controls.Add(Me.Btn_SaveImage)
        Me.Panel17.Controls.Add(Me.CB_Maille_Multiple)
        Me.Panel17.Controls.Add(Me.Label13)
        Me.Panel17.Controls.Add(Me.Label20)
        Me.Panel17.Location = New System.Drawing.Point(7, 481)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(489, 128)
        Me.Panel17.TabIndex = 554
        '
        'NUD_Atom_Transparency
        '
        Me.NUD_Atom_Transparency.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Atom_Transparency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Atom_Transparency.DecimalPlaces = 2
        Me.NUD_Atom_Transparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Atom_Transparency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Atom_Transparency.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Atom_Transparency.Location = New System.Drawing.Point(214, 100)
        Me.NUD_Atom_Transparency.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Atom_Transparency.Name = "NUD_Atom_Transparency"
        Me.NUD_Atom_Transparency.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Atom_Transparency.TabIndex = 552
        Me.NUD_Atom_Transparency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(115, 101)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(95, 18)
        Me.Label14.TabIndex = 553
        Me.Label14.Text = "Transparency:"
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label80.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label80.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label80.Location = New System.Drawing.Point(0, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(489, 19)
        Me.Label80.TabIndex = 42
        Me.Label80.Text = "Drawing Options"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button2.Location = New System.Drawing.Point(281, 472)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(94, 24)
        Me.Button2.TabIndex = 551
        Me.Button2.Text = "Add Atom"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(412, 96)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 18)
        Me.Label20.TabIndex = 533
        Me.Label20.Text = "Redraw"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.TB_a)
        Me.Panel3.Controls.Add(Me.Btn_Clear_List)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Btn_Del_Atom)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Btn_Add_Atom)
        Me.Panel3.Controls.Add(Me.Label_syst_crsyt)
        Me.Panel3.Controls.Add(Me.Label310)
        Me.Panel3.Controls.Add(Me.DGW_Atom_Positions)
        Me.Panel3.Controls.Add(Me.Label311)
        Me.Panel3.Controls.Add(Me.CmB_Space_Group)
        Me.Panel3.Controls.Add(Me.Label309)
        Me.Panel3.Controls.Add(Me.Btn_Couleur)
        Me.Panel3.Controls.Add(Me.TB_c)
        Me.Panel3.Controls.Add(Me.TB_al)
        Me.Panel3.Controls.Add(Me.TB_b)
        Me.Panel3.Controls.Add(Me.Label308)
        Me.Panel3.Controls.Add(Me.Label307)
        Me.Panel3.Controls.Add(Me.TB_ga)
        Me.Panel3.Controls.Add(Me.TB_be)
        Me.Panel3.Controls.Add(Me.CmB_System_Crystal)
        Me.Panel3.Controls.Add(Me.Label306)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.CmB_Phases_lues)
        Me.Panel3.Controls.Add(Me.lbl_phase_courante)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.TB_comment)
        Me.Panel3.Controls.Add(Me.TB_phasename)
        Me.Panel3.Location = New System.Drawing.Point(8, 9)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(489, 464)
        Me.Panel3.TabIndex = 555
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label8.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(489, 19)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Phasis Parameters"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(25, 81)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(73, 18)
        Me.Label32.TabIndex = 521
        Me.Label32.Text = "Comment:"
        '
        'TB_comment
        '
        Me.TB_comment.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_comment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_comment.Location = New System.Drawing.Point(103, 82)
        Me.TB_comment.MaxLength = 140
        Me.TB_comment.Multiline = True
        Me.TB_comment.Name = "TB_comment"
        Me.TB_comment.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TB_comment.Size = New System.Drawing.Size(378, 42)
        Me.TB_comment.TabIndex = 522
        Me.TB_comment.Text = "comments on the material..."
        '
        'btn_apply
        '
        Me.btn_apply.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_apply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_apply.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_apply.ForeColor = System.Drawing.Color.GreenYellow
        Me.btn_apply.Location = New System.Drawing.Point(339, 616)
        Me.btn_apply.Name = "btn_apply"
        Me.btn_apply.Size = New System.Drawing.Size(157, 41)
        Me.btn_apply.TabIndex = 551
        Me.btn_apply.Text = "Select this phase"
        Me.btn_apply.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btn_apply, "The current phase will selected and applied on the further processing")
        Me.btn_apply.UseVisualStyleBackColor = False
        '
        'btn_cancel_exit
        '
        Me.btn_cancel_exit.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_cancel_exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_cancel_exit.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_cancel_exit.ForeColor = System.Drawing.Color.White
        Me.btn_cancel_exit.Location = New System.Drawing.Point(196, 616)
        Me.btn_cancel_exit.Name = "btn_cancel_exit"
        Me.btn_cancel_exit.Size = New System.Drawing.Size(139, 41)
        Me.btn_cancel_exit.TabIndex = 556
        Me.btn_cancel_exit.Text = "Cancel Exit"
        Me.btn_cancel_exit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_cancel_exit.UseVisualStyleBackColor = False
        '
        'Btn_Add_to_List
        '
        Me.Btn_Add_to_List.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Add_to_List.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Add_to_List.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Add_to_List.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Add_to_List.Location = New System.Drawing.Point(7, 616)
        Me.Btn_Add_to_List.Name = "Btn_Add_to_List"
        Me.Btn_Add_to_List.Size = New System.Drawing.Size(186, 41)
        Me.Btn_Add_to_List.TabIndex = 557
        Me.Btn_Add_to_List.Text = "Add this phase to the list"
        Me.Btn_Add_to_List.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Btn_Add_to_List, "The current phase will be added in the phase data base")
        Me.Btn_Add_to_List.UseVisualStyleBackColor = False
        Me.Btn_Add_to_List.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label21.Location = New System.Drawing.Point(9, 665)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(710, 15)
        Me.Label21.TabIndex = 558
        Me.Label21.Text = "To add a material, copy and modify an existing material (*.xml ) file located in " & _
    "the ""materials"" folder in the install directory of TORVATRO."
        '
        'NUD_plan_h
        '
        Me.NUD_plan_h.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_plan_h.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_plan_h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_plan_h.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_plan_h.Location = New System.Drawing.Point(75, 8)
        Me.NUD_plan_h.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_plan_h.Name = "NUD_plan_h"
        Me.NUD_plan_h.Size = New System.Drawing.Size(50, 20)
        Me.NUD_plan_h.TabIndex = 559
        Me.NUD_plan_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_plan_h.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_plan_k
        '
        Me.NUD_plan_k.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_plan_k.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_plan_k.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_plan_k.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_plan_k.Location = New System.Drawing.Point(132, 8)
        Me.NUD_plan_k.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_plan_k.Name = "NUD_plan_k"
        Me.NUD_plan_k.Size = New System.Drawing.Size(50, 20)
        Me.NUD_plan_k.TabIndex = 559
        Me.NUD_plan_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_plan_k.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_plan_l
        '
        Me.NUD_plan_l.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_plan_l.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_plan_l.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_plan_l.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_plan_l.Location = New System.Drawing.Point(189, 8)
        Me.NUD_plan_l.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_plan_l.Name = "NUD_plan_l"
        Me.NUD_plan_l.Size = New System.Drawing.Size(50, 20)
        Me.NUD_plan_l.TabIndex = 559
        Me.NUD_plan_l.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_plan_l.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_show_plan
        '
        Me.CB_show_plan.AutoSize = True
        Me.CB_show_plan.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_plan.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_plan.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_plan.Location = New System.Drawing.Point(16, 25)
        Me.CB_show_plan.Name = "CB_show_plan"
        Me.CB_show_plan.Size = New System.Drawing.Size(115, 22)
        Me.CB_show_plan.TabIndex = 560
        Me.CB_show_plan.Text = "Show Plane(s)"
        Me.CB_show_plan.UseVisualStyleBackColor = False
        '
        'CB_show_Direction
        '
        Me.CB_show_Direction.AutoSize = True
        Me.CB_show_Direction.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_Direction.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_Direction.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_Direction.Location = New System.Drawing.Point(16, 28)
        Me.CB_show_Direction.Name = "CB_show_Direction"
        Me.CB_show_Direction.Size = New System.Drawing.Size(138, 22)
        Me.CB_show_Direction.TabIndex = 564
        Me.CB_show_Direction.Text = "Show Direction(s)"
        Me.CB_show_Direction.UseVisualStyleBackColor = False
        '
        'NUD_dir_w
        '
        Me.NUD_dir_w.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dir_w.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_dir_w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dir_w.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dir_w.Location = New System.Drawing.Point(189, 9)
        Me.NUD_dir_w.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_dir_w.Name = "NUD_dir_w"
        Me.NUD_dir_w.Size = New System.Drawing.Size(50, 20)
        Me.NUD_dir_w.TabIndex = 561
        Me.NUD_dir_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_dir_w.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_dir_v
        '
        Me.NUD_dir_v.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dir_v.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_dir_v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dir_v.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dir_v.Location = New System.Drawing.Point(132, 9)
        Me.NUD_dir_v.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_dir_v.Name = "NUD_dir_v"
        Me.NUD_dir_v.Size = New System.Drawing.Size(50, 20)
        Me.NUD_dir_v.TabIndex = 562
        Me.NUD_dir_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_dir_v.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_dir_u
        '
        Me.NUD_dir_u.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dir_u.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_dir_u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dir_u.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dir_u.Location = New System.Drawing.Point(75, 9)
        Me.NUD_dir_u.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_dir_u.Name = "NUD_dir_u"
        Me.NUD_dir_u.Size = New System.Drawing.Size(50, 20)
        Me.NUD_dir_u.TabIndex = 563
        Me.NUD_dir_u.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_dir_u.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.Panel_planes)
        Me.Panel8.Controls.Add(Me.Label18)
        Me.Panel8.Controls.Add(Me.Button1)
        Me.Panel8.Controls.Add(Me.CB_show_plan)
        Me.Panel8.Controls.Add(Me.Label27)
        Me.Panel8.Controls.Add(Me.btn_color_planes)
        Me.Panel8.Location = New System.Drawing.Point(1196, 10)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(260, 139)
        Me.Panel8.TabIndex = 565
        '
        'Panel_planes
        '
        Me.Panel_planes.BackColor = System.Drawing.Color.Transparent
        Me.Panel_planes.Controls.Add(Me.CB_plane_family_colored)
        Me.Panel_planes.Controls.Add(Me.CB_plan_full_family)
        Me.Panel_planes.Controls.Add(Me.NUD_planes_transparency)
        Me.Panel_planes.Controls.Add(Me.Label28)
        Me.Panel_planes.Controls.Add(Me.NUD_plan_k)
        Me.Panel_planes.Controls.Add(Me.NUD_plan_h)
        Me.Panel_planes.Controls.Add(Me.NUD_plan_l)
        Me.Panel_planes.Controls.Add(Me.Label19)
        Me.Panel_planes.Controls.Add(Me.Label23)
        Me.Panel_planes.Controls.Add(Me.Label22)
        Me.Panel_planes.Enabled = False
        Me.Panel_planes.Location = New System.Drawing.Point(7, 47)
        Me.Panel_planes.Name = "Panel_planes"
        Me.Panel_planes.Size = New System.Drawing.Size(247, 87)
        Me.Panel_planes.TabIndex = 563
        '
        'CB_plane_family_colored
        '
        Me.CB_plane_family_colored.AutoSize = True
        Me.CB_plane_family_colored.BackColor = System.Drawing.Color.Transparent
        Me.CB_plane_family_colored.Enabled = False
        Me.CB_plane_family_colored.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_plane_family_colored.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_plane_family_colored.Location = New System.Drawing.Point(111, 33)
        Me.CB_plane_family_colored.Name = "CB_plane_family_colored"
        Me.CB_plane_family_colored.Size = New System.Drawing.Size(124, 22)
        Me.CB_plane_family_colored.TabIndex = 563
        Me.CB_plane_family_colored.Text = "Different Colors"
        Me.CB_plane_family_colored.UseVisualStyleBackColor = False
        '
        'CB_plan_full_family
        '
        Me.CB_plan_full_family.AutoSize = True
        Me.CB_plan_full_family.BackColor = System.Drawing.Color.Transparent
        Me.CB_plan_full_family.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_plan_full_family.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_plan_full_family.Location = New System.Drawing.Point(15, 33)
        Me.CB_plan_full_family.Name = "CB_plan_full_family"
        Me.CB_plan_full_family.Size = New System.Drawing.Size(90, 22)
        Me.CB_plan_full_family.TabIndex = 563
        Me.CB_plan_full_family.Text = "Full Family"
        Me.CB_plan_full_family.UseVisualStyleBackColor = False
        '
        'NUD_planes_transparency
        '
        Me.NUD_planes_transparency.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_planes_transparency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_planes_transparency.DecimalPlaces = 2
        Me.NUD_planes_transparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_planes_transparency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_planes_transparency.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_planes_transparency.Location = New System.Drawing.Point(125, 58)
        Me.NUD_planes_transparency.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_planes_transparency.Name = "NUD_planes_transparency"
        Me.NUD_planes_transparency.Size = New System.Drawing.Size(58, 20)
        Me.NUD_planes_transparency.TabIndex = 552
        Me.NUD_planes_transparency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_planes_transparency.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(24, 60)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(95, 18)
        Me.Label28.TabIndex = 553
        Me.Label28.Text = "Transparency:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(5, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(19, 20)
        Me.Label19.TabIndex = 407
        Me.Label19.Text = "h"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label23.Location = New System.Drawing.Point(54, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(13, 20)
        Me.Label23.TabIndex = 406
        Me.Label23.Text = "l"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(30, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(18, 20)
        Me.Label22.TabIndex = 408
        Me.Label22.Text = "k"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label18.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label18.Location = New System.Drawing.Point(0, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(260, 19)
        Me.Label18.TabIndex = 42
        Me.Label18.Text = "Drawing Crystallographic Planes"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button1.Location = New System.Drawing.Point(281, 472)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(94, 24)
        Me.Button1.TabIndex = 551
        Me.Button1.Text = "Add Atom"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(172, 26)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(44, 18)
        Me.Label27.TabIndex = 561
        Me.Label27.Text = "Color:"
        '
        'btn_color_planes
        '
        Me.btn_color_planes.BackColor = System.Drawing.Color.Cyan
        Me.btn_color_planes.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn_color_planes.FlatAppearance.BorderSize = 0
        Me.btn_color_planes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_color_planes.Location = New System.Drawing.Point(221, 26)
        Me.btn_color_planes.Name = "btn_color_planes"
        Me.btn_color_planes.Size = New System.Drawing.Size(25, 18)
        Me.btn_color_planes.TabIndex = 562
        Me.btn_color_planes.UseVisualStyleBackColor = False
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel9.Controls.Add(Me.Panel_directions)
        Me.Panel9.Controls.Add(Me.Label17)
        Me.Panel9.Controls.Add(Me.Button3)
        Me.Panel9.Controls.Add(Me.CB_show_Direction)
        Me.Panel9.Controls.Add(Me.btn_color_directions)
        Me.Panel9.Controls.Add(Me.Label30)
        Me.Panel9.Location = New System.Drawing.Point(1196, 154)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(260, 165)
        Me.Panel9.TabIndex = 566
        '
        'Panel_directions
        '
        Me.Panel_directions.BackColor = System.Drawing.Color.Transparent
        Me.Panel_directions.Controls.Add(Me.CB_dir_family_colored)
        Me.Panel_directions.Controls.Add(Me.CB_dir_full_family)
        Me.Panel_directions.Controls.Add(Me.NUD_dir_length)
        Me.Panel_directions.Controls.Add(Me.NUD_dir_shift_Z)
        Me.Panel_directions.Controls.Add(Me.NUD_dir_shift_X)
        Me.Panel_directions.Controls.Add(Me.NUD_dir_shift_Y)
        Me.Panel_directions.Controls.Add(Me.Label24)
        Me.Panel_directions.Controls.Add(Me.Label31)
        Me.Panel_directions.Controls.Add(Me.Label34)
        Me.Panel_directions.Controls.Add(Me.Label33)
        Me.Panel_directions.Controls.Add(Me.Label29)
        Me.Panel_directions.Controls.Add(Me.Label25)
        Me.Panel_directions.Controls.Add(Me.Label26)
        Me.Panel_directions.Controls.Add(Me.NUD_dir_w)
        Me.Panel_directions.Controls.Add(Me.NUD_dir_u)
        Me.Panel_directions.Controls.Add(Me.NUD_dir_v)
        Me.Panel_directions.Enabled = False
        Me.Panel_directions.Location = New System.Drawing.Point(7, 49)
        Me.Panel_directions.Name = "Panel_directions"
        Me.Panel_directions.Size = New System.Drawing.Size(247, 113)
        Me.Panel_directions.TabIndex = 568
        '
        'CB_dir_family_colored
        '
        Me.CB_dir_family_colored.AutoSize = True
        Me.CB_dir_family_colored.BackColor = System.Drawing.Color.Transparent
        Me.CB_dir_family_colored.Enabled = False
        Me.CB_dir_family_colored.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_dir_family_colored.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_dir_family_colored.Location = New System.Drawing.Point(111, 38)
        Me.CB_dir_family_colored.Name = "CB_dir_family_colored"
        Me.CB_dir_family_colored.Size = New System.Drawing.Size(124, 22)
        Me.CB_dir_family_colored.TabIndex = 568
        Me.CB_dir_family_colored.Text = "Different Colors"
        Me.CB_dir_family_colored.UseVisualStyleBackColor = False
        '
        'CB_dir_full_family
        '
        Me.CB_dir_full_family.AutoSize = True
        Me.CB_dir_full_family.BackColor = System.Drawing.Color.Transparent
        Me.CB_dir_full_family.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_dir_full_family.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_dir_full_family.Location = New System.Drawing.Point(15, 38)
        Me.CB_dir_full_family.Name = "CB_dir_full_family"
        Me.CB_dir_full_family.Size = New System.Drawing.Size(90, 22)
        Me.CB_dir_full_family.TabIndex = 569
        Me.CB_dir_full_family.Text = "Full Family"
        Me.CB_dir_full_family.UseVisualStyleBackColor = False
        '
        'NUD_dir_length
        '
        Me.NUD_dir_length.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dir_length.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_dir_length.DecimalPlaces = 2
        Me.NUD_dir_length.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dir_length.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dir_length.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_dir_length.Location = New System.Drawing.Point(185, 89)
        Me.NUD_dir_length.Name = "NUD_dir_length"
        Me.NUD_dir_length.Size = New System.Drawing.Size(59, 20)
        Me.NUD_dir_length.TabIndex = 552
        Me.NUD_dir_length.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_dir_length.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_dir_shift_Z
        '
        Me.NUD_dir_shift_Z.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dir_shift_Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_dir_shift_Z.DecimalPlaces = 2
        Me.NUD_dir_shift_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dir_shift_Z.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dir_shift_Z.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_dir_shift_Z.Location = New System.Drawing.Point(58, 89)
        Me.NUD_dir_shift_Z.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_dir_shift_Z.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.NUD_dir_shift_Z.Name = "NUD_dir_shift_Z"
        Me.NUD_dir_shift_Z.Size = New System.Drawing.Size(59, 20)
        Me.NUD_dir_shift_Z.TabIndex = 552
        Me.NUD_dir_shift_Z.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_dir_shift_X
        '
        Me.NUD_dir_shift_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dir_shift_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_dir_shift_X.DecimalPlaces = 2
        Me.NUD_dir_shift_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dir_shift_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dir_shift_X.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_dir_shift_X.Location = New System.Drawing.Point(58, 63)
        Me.NUD_dir_shift_X.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_dir_shift_X.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.NUD_dir_shift_X.Name = "NUD_dir_shift_X"
        Me.NUD_dir_shift_X.Size = New System.Drawing.Size(59, 20)
        Me.NUD_dir_shift_X.TabIndex = 552
        Me.NUD_dir_shift_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_dir_shift_Y
        '
        Me.NUD_dir_shift_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dir_shift_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_dir_shift_Y.DecimalPlaces = 2
        Me.NUD_dir_shift_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dir_shift_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dir_shift_Y.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_dir_shift_Y.Location = New System.Drawing.Point(143, 63)
        Me.NUD_dir_shift_Y.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_dir_shift_Y.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.NUD_dir_shift_Y.Name = "NUD_dir_shift_Y"
        Me.NUD_dir_shift_Y.Size = New System.Drawing.Size(59, 20)
        Me.NUD_dir_shift_Y.TabIndex = 552
        Me.NUD_dir_shift_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(5, 9)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(19, 20)
        Me.Label24.TabIndex = 566
        Me.Label24.Text = "u"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(4, 64)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(52, 18)
        Me.Label31.TabIndex = 561
        Me.Label31.Text = "Shift X:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(127, 90)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(56, 18)
        Me.Label34.TabIndex = 561
        Me.Label34.Text = "Length:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(36, 91)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(20, 18)
        Me.Label33.TabIndex = 561
        Me.Label33.Text = "Z:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(121, 63)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(20, 18)
        Me.Label29.TabIndex = 561
        Me.Label29.Text = "Y:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label25.Location = New System.Drawing.Point(51, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(21, 20)
        Me.Label25.TabIndex = 565
        Me.Label25.Text = "w"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(29, 9)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 20)
        Me.Label26.TabIndex = 567
        Me.Label26.Text = "v"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label17.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(260, 19)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "Drawing Crystallographic Directions"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button3.Location = New System.Drawing.Point(281, 472)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(94, 24)
        Me.Button3.TabIndex = 551
        Me.Button3.Text = "Add Atom"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button3.UseVisualStyleBackColor = False
        '
        'btn_color_directions
        '
        Me.btn_color_directions.BackColor = System.Drawing.Color.Cyan
        Me.btn_color_directions.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn_color_directions.FlatAppearance.BorderSize = 0
        Me.btn_color_directions.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_color_directions.Location = New System.Drawing.Point(220, 29)
        Me.btn_color_directions.Name = "btn_color_directions"
        Me.btn_color_directions.Size = New System.Drawing.Size(25, 18)
        Me.btn_color_directions.TabIndex = 562
        Me.btn_color_directions.UseVisualStyleBackColor = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(171, 29)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(44, 18)
        Me.Label30.TabIndex = 561
        Me.Label30.Text = "Color:"
        '
        'PictureBox11
        '
        Me.PictureBox11.BackgroundImage = CType(resources.GetObject("PictureBox11.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox11.Location = New System.Drawing.Point(1204, 623)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(67, 57)
        Me.PictureBox11.TabIndex = 567
        Me.PictureBox11.TabStop = False
        Me.PictureBox11.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(1279, 640)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(171, 18)
        Me.Label35.TabIndex = 568
        Me.Label35.Text = "This function is in progress"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel1.Controls.Add(Me.btn_calcul_plans)
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Location = New System.Drawing.Point(1196, 629)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(260, 57)
        Me.Panel1.TabIndex = 569
        Me.Panel1.Visible = False
        '
        'btn_calcul_plans
        '
        Me.btn_calcul_plans.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_calcul_plans.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_calcul_plans.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calcul_plans.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_calcul_plans.Location = New System.Drawing.Point(7, 24)
        Me.btn_calcul_plans.Name = "btn_calcul_plans"
        Me.btn_calcul_plans.Size = New System.Drawing.Size(244, 25)
        Me.btn_calcul_plans.TabIndex = 566
        Me.btn_calcul_plans.Text = "Show the plane list"
        Me.btn_calcul_plans.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_calcul_plans.UseVisualStyleBackColor = False
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label43.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label43.Location = New System.Drawing.Point(0, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(260, 19)
        Me.Label43.TabIndex = 42
        Me.Label43.Text = "Diffracting Planes"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button5.Location = New System.Drawing.Point(281, 472)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(94, 24)
        Me.Button5.TabIndex = 551
        Me.Button5.Text = "Add Atom"
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel2.Controls.Add(Me.NUD_VIDEO_QUALITY)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.NUD_video_ROT_V_END)
        Me.Panel2.Controls.Add(Me.NUD_video_ROT_H_END)
        Me.Panel2.Controls.Add(Me.NUD_video_ZOOM_END)
        Me.Panel2.Controls.Add(Me.NUD_video_NBFRAMES)
        Me.Panel2.Controls.Add(Me.NUD_video_FPS)
        Me.Panel2.Controls.Add(Me.NUD_video_ZOOM_START)
        Me.Panel2.Controls.Add(Me.NUD_video_ROT_V_START)
        Me.Panel2.Controls.Add(Me.NUD_video_ROT_H_START)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.CB_VIDEO_ZOOM_EVOL)
        Me.Panel2.Controls.Add(Me.CB_VIDEO_VROT_EVOL)
        Me.Panel2.Controls.Add(Me.CB_VIDEO_HROT_EVOL)
        Me.Panel2.Controls.Add(Me.CB_VIDEO_CODEC)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.btn_video_maker)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Location = New System.Drawing.Point(1196, 322)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(260, 301)
        Me.Panel2.TabIndex = 570
        '
        'NUD_VIDEO_QUALITY
        '
        Me.NUD_VIDEO_QUALITY.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_VIDEO_QUALITY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_VIDEO_QUALITY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_VIDEO_QUALITY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_VIDEO_QUALITY.Location = New System.Drawing.Point(127, 275)
        Me.NUD_VIDEO_QUALITY.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUD_VIDEO_QUALITY.Name = "NUD_VIDEO_QUALITY"
        Me.NUD_VIDEO_QUALITY.Size = New System.Drawing.Size(71, 20)
        Me.NUD_VIDEO_QUALITY.TabIndex = 415
        Me.NUD_VIDEO_QUALITY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_VIDEO_QUALITY.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(41, 277)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 15)
        Me.Label4.TabIndex = 414
        Me.Label4.Text = "Video Quality:"
        '
        'NUD_video_ROT_V_END
        '
        Me.NUD_video_ROT_V_END.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_ROT_V_END.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_ROT_V_END.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_ROT_V_END.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_ROT_V_END.Location = New System.Drawing.Point(165, 91)
        Me.NUD_video_ROT_V_END.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_video_ROT_V_END.Name = "NUD_video_ROT_V_END"
        Me.NUD_video_ROT_V_END.Size = New System.Drawing.Size(56, 20)
        Me.NUD_video_ROT_V_END.TabIndex = 413
        Me.NUD_video_ROT_V_END.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_video_ROT_V_END.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NUD_video_ROT_H_END
        '
        Me.NUD_video_ROT_H_END.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_ROT_H_END.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_ROT_H_END.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_ROT_H_END.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_ROT_H_END.Location = New System.Drawing.Point(165, 39)
        Me.NUD_video_ROT_H_END.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_video_ROT_H_END.Name = "NUD_video_ROT_H_END"
        Me.NUD_video_ROT_H_END.Size = New System.Drawing.Size(56, 20)
        Me.NUD_video_ROT_H_END.TabIndex = 413
        Me.NUD_video_ROT_H_END.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_video_ROT_H_END.Value = New Decimal(New Integer() {360, 0, 0, 0})
        '
        'NUD_video_ZOOM_END
        '
        Me.NUD_video_ZOOM_END.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_ZOOM_END.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_ZOOM_END.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_ZOOM_END.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_ZOOM_END.Location = New System.Drawing.Point(165, 143)
        Me.NUD_video_ZOOM_END.Name = "NUD_video_ZOOM_END"
        Me.NUD_video_ZOOM_END.Size = New System.Drawing.Size(56, 20)
        Me.NUD_video_ZOOM_END.TabIndex = 413
        Me.NUD_video_ZOOM_END.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_video_NBFRAMES
        '
        Me.NUD_video_NBFRAMES.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_NBFRAMES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_NBFRAMES.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_NBFRAMES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_NBFRAMES.Location = New System.Drawing.Point(127, 196)
        Me.NUD_video_NBFRAMES.Maximum = New Decimal(New Integer() {720, 0, 0, 0})
        Me.NUD_video_NBFRAMES.Name = "NUD_video_NBFRAMES"
        Me.NUD_video_NBFRAMES.Size = New System.Drawing.Size(71, 20)
        Me.NUD_video_NBFRAMES.TabIndex = 413
        Me.NUD_video_NBFRAMES.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_video_NBFRAMES.Value = New Decimal(New Integer() {72, 0, 0, 0})
        '
        'NUD_video_FPS
        '
        Me.NUD_video_FPS.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_FPS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_FPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_FPS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_FPS.Location = New System.Drawing.Point(127, 222)
        Me.NUD_video_FPS.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_video_FPS.Name = "NUD_video_FPS"
        Me.NUD_video_FPS.Size = New System.Drawing.Size(71, 20)
        Me.NUD_video_FPS.TabIndex = 413
        Me.NUD_video_FPS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_video_FPS.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'NUD_video_ZOOM_START
        '
        Me.NUD_video_ZOOM_START.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_ZOOM_START.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_ZOOM_START.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_ZOOM_START.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_ZOOM_START.Location = New System.Drawing.Point(103, 143)
        Me.NUD_video_ZOOM_START.Name = "NUD_video_ZOOM_START"
        Me.NUD_video_ZOOM_START.Size = New System.Drawing.Size(56, 20)
        Me.NUD_video_ZOOM_START.TabIndex = 413
        Me.NUD_video_ZOOM_START.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_video_ROT_V_START
        '
        Me.NUD_video_ROT_V_START.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_ROT_V_START.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_ROT_V_START.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_ROT_V_START.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_ROT_V_START.Location = New System.Drawing.Point(103, 91)
        Me.NUD_video_ROT_V_START.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_video_ROT_V_START.Name = "NUD_video_ROT_V_START"
        Me.NUD_video_ROT_V_START.Size = New System.Drawing.Size(56, 20)
        Me.NUD_video_ROT_V_START.TabIndex = 413
        Me.NUD_video_ROT_V_START.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_video_ROT_V_START.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NUD_video_ROT_H_START
        '
        Me.NUD_video_ROT_H_START.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_ROT_H_START.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_ROT_H_START.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_ROT_H_START.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_ROT_H_START.Location = New System.Drawing.Point(103, 39)
        Me.NUD_video_ROT_H_START.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_video_ROT_H_START.Name = "NUD_video_ROT_H_START"
        Me.NUD_video_ROT_H_START.Size = New System.Drawing.Size(56, 20)
        Me.NUD_video_ROT_H_START.TabIndex = 413
        Me.NUD_video_ROT_H_START.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label36.Location = New System.Drawing.Point(179, 21)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(28, 15)
        Me.Label36.TabIndex = 412
        Me.Label36.Text = "End"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(16, 198)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(108, 15)
        Me.Label37.TabIndex = 412
        Me.Label37.Text = "Total Nb of Frame:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(114, 21)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(35, 15)
        Me.Label38.TabIndex = 412
        Me.Label38.Text = "Start"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label39.Location = New System.Drawing.Point(60, 224)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(64, 15)
        Me.Label39.TabIndex = 412
        Me.Label39.Text = "Frames / s:"
        '
        'CB_VIDEO_ZOOM_EVOL
        '
        Me.CB_VIDEO_ZOOM_EVOL.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_VIDEO_ZOOM_EVOL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_VIDEO_ZOOM_EVOL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_VIDEO_ZOOM_EVOL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_VIDEO_ZOOM_EVOL.FormattingEnabled = True
        Me.CB_VIDEO_ZOOM_EVOL.Items.AddRange(New Object() {"Linear", "Triangle", "Sinus", "Half Sinus"})
        Me.CB_VIDEO_ZOOM_EVOL.Location = New System.Drawing.Point(103, 169)
        Me.CB_VIDEO_ZOOM_EVOL.Name = "CB_VIDEO_ZOOM_EVOL"
        Me.CB_VIDEO_ZOOM_EVOL.Size = New System.Drawing.Size(118, 21)
        Me.CB_VIDEO_ZOOM_EVOL.TabIndex = 239
        '
        'CB_VIDEO_VROT_EVOL
        '
        Me.CB_VIDEO_VROT_EVOL.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_VIDEO_VROT_EVOL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_VIDEO_VROT_EVOL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_VIDEO_VROT_EVOL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_VIDEO_VROT_EVOL.FormattingEnabled = True
        Me.CB_VIDEO_VROT_EVOL.Items.AddRange(New Object() {"Linear", "Triangle", "Sinus", "Half Sinus"})
        Me.CB_VIDEO_VROT_EVOL.Location = New System.Drawing.Point(103, 116)
        Me.CB_VIDEO_VROT_EVOL.Name = "CB_VIDEO_VROT_EVOL"
        Me.CB_VIDEO_VROT_EVOL.Size = New System.Drawing.Size(118, 21)
        Me.CB_VIDEO_VROT_EVOL.TabIndex = 239
        '
        'CB_VIDEO_HROT_EVOL
        '
        Me.CB_VIDEO_HROT_EVOL.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_VIDEO_HROT_EVOL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_VIDEO_HROT_EVOL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_VIDEO_HROT_EVOL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_VIDEO_HROT_EVOL.FormattingEnabled = True
        Me.CB_VIDEO_HROT_EVOL.Items.AddRange(New Object() {"Linear", "Triangle", "Sinus", "Half Sinus"})
        Me.CB_VIDEO_HROT_EVOL.Location = New System.Drawing.Point(103, 64)
        Me.CB_VIDEO_HROT_EVOL.Name = "CB_VIDEO_HROT_EVOL"
        Me.CB_VIDEO_HROT_EVOL.Size = New System.Drawing.Size(118, 21)
        Me.CB_VIDEO_HROT_EVOL.TabIndex = 239
        '
        'CB_VIDEO_CODEC
        '
        Me.CB_VIDEO_CODEC.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_VIDEO_CODEC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_VIDEO_CODEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_VIDEO_CODEC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_VIDEO_CODEC.FormattingEnabled = True
        Me.CB_VIDEO_CODEC.Items.AddRange(New Object() {"MPEG4", "H264"})
        Me.CB_VIDEO_CODEC.Location = New System.Drawing.Point(127, 248)
        Me.CB_VIDEO_CODEC.Name = "CB_VIDEO_CODEC"
        Me.CB_VIDEO_CODEC.Size = New System.Drawing.Size(71, 21)
        Me.CB_VIDEO_CODEC.TabIndex = 239
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label40.Location = New System.Drawing.Point(80, 250)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(44, 15)
        Me.Label40.TabIndex = 238
        Me.Label40.Text = "Codec:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label41.Location = New System.Drawing.Point(26, 171)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(71, 15)
        Me.Label41.TabIndex = 412
        Me.Label41.Text = "Zoom Evol.:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label42.Location = New System.Drawing.Point(59, 144)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(42, 15)
        Me.Label42.TabIndex = 412
        Me.Label42.Text = "Zoom:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(19, 118)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(81, 15)
        Me.Label44.TabIndex = 412
        Me.Label44.Text = "V. - Rot. Evol.:"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label45.Location = New System.Drawing.Point(17, 92)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(84, 15)
        Me.Label45.TabIndex = 412
        Me.Label45.Text = "Vertical - Rot.:"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label46.Location = New System.Drawing.Point(19, 66)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(82, 15)
        Me.Label46.TabIndex = 412
        Me.Label46.Text = "H. - Rot. Evol.:"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label47.Location = New System.Drawing.Point(2, 40)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(99, 15)
        Me.Label47.TabIndex = 412
        Me.Label47.Text = "Horizontal - Rot.:"
        '
        'btn_video_maker
        '
        Me.btn_video_maker.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_video_maker.BackgroundImage = CType(resources.GetObject("btn_video_maker.BackgroundImage"), System.Drawing.Image)
        Me.btn_video_maker.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_video_maker.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_video_maker.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_video_maker.FlatAppearance.BorderSize = 0
        Me.btn_video_maker.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_video_maker.Location = New System.Drawing.Point(236, 19)
        Me.btn_video_maker.Name = "btn_video_maker"
        Me.btn_video_maker.Size = New System.Drawing.Size(24, 282)
        Me.btn_video_maker.TabIndex = 411
        Me.btn_video_maker.UseVisualStyleBackColor = False
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label48.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label48.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label48.Location = New System.Drawing.Point(0, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(260, 19)
        Me.Label48.TabIndex = 42
        Me.Label48.Text = "Videos Maker Options"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_VROT
        '
        Me.lbl_VROT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_VROT.AutoSize = True
        Me.lbl_VROT.BackColor = System.Drawing.Color.Transparent
        Me.lbl_VROT.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_VROT.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_VROT.Location = New System.Drawing.Point(1109, 64)
        Me.lbl_VROT.Name = "lbl_VROT"
        Me.lbl_VROT.Size = New System.Drawing.Size(35, 18)
        Me.lbl_VROT.TabIndex = 571
        Me.lbl_VROT.Text = "360°"
        '
        'lbl_ZOOM
        '
        Me.lbl_ZOOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_ZOOM.AutoSize = True
        Me.lbl_ZOOM.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ZOOM.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ZOOM.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_ZOOM.Location = New System.Drawing.Point(1149, 63)
        Me.lbl_ZOOM.Name = "lbl_ZOOM"
        Me.lbl_ZOOM.Size = New System.Drawing.Size(37, 18)
        Me.lbl_ZOOM.TabIndex = 572
        Me.lbl_ZOOM.Text = "100%"
        '
        'lbl_HROT
        '
        Me.lbl_HROT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_HROT.AutoSize = True
        Me.lbl_HROT.BackColor = System.Drawing.Color.Transparent
        Me.lbl_HROT.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_HROT.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_HROT.Location = New System.Drawing.Point(1109, 640)
        Me.lbl_HROT.Name = "lbl_HROT"
        Me.lbl_HROT.Size = New System.Drawing.Size(35, 18)
        Me.lbl_HROT.TabIndex = 573
        Me.lbl_HROT.Text = "360°"
        '
        'Phases_Definition
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1463, 690)
        Me.Controls.Add(Me.lbl_ZOOM)
        Me.Controls.Add(Me.lbl_HROT)
        Me.Controls.Add(Me.lbl_VROT)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Btn_Add_to_List)
        Me.Controls.Add(Me.btn_cancel_exit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btn_apply)
        Me.Controls.Add(Me.TrB_Zoom)
        Me.Controls.Add(Me.TrB_Theta)
        Me.Controls.Add(Me.TrB_Alpha)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.ElementHost1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Phases_Definition"
        Me.Text = "- Phases Definition"
        CType(Me.TrB_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_Theta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_Alpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Taille_Atome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Edges_Size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGW_Atom_Positions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        CType(Me.NUD_Atom_Transparency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.NUD_plan_h, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_plan_k, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_plan_l, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dir_w, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dir_v, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dir_u, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel_planes.ResumeLayout(False)
        Me.Panel_planes.PerformLayout()
        CType(Me.NUD_planes_transparency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel_directions.ResumeLayout(False)
        Me.Panel_directions.PerformLayout()
        CType(Me.NUD_dir_length, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dir_shift_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dir_shift_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dir_shift_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NUD_VIDEO_QUALITY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_video_ROT_V_END, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_video_ROT_H_END, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_video_ZOOM_END, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_video_NBFRAMES, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_video_FPS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_video_ZOOM_START, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_video_ROT_V_START, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_video_ROT_H_START, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
