Partial Class EBSD3D
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD3D))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel_E_3D = New System.Windows.Forms.Panel()
        Me.TrB_shiftZ = New System.Windows.Forms.TrackBar()
        Me.lbl_XS = New System.Windows.Forms.Label()
        Me.lbl_YS = New System.Windows.Forms.Label()
        Me.lbl_ZS = New System.Windows.Forms.Label()
        Me.lbl_rotX = New System.Windows.Forms.Label()
        Me.lbl_rotY = New System.Windows.Forms.Label()
        Me.TrB_shiftY = New System.Windows.Forms.TrackBar()
        Me.TrB_X = New System.Windows.Forms.TrackBar()
        Me.TrB_shiftX = New System.Windows.Forms.TrackBar()
        Me.TrB_Y = New System.Windows.Forms.TrackBar()
        Me.lblzoomlbl = New System.Windows.Forms.Label()
        Me.lbl_rotZ = New System.Windows.Forms.Label()
        Me.lbl_zoom = New System.Windows.Forms.Label()
        Me.TrB_Zoom = New System.Windows.Forms.TrackBar()
        Me.TrB_Z = New System.Windows.Forms.TrackBar()
        Me.Label_EB3D_map = New System.Windows.Forms.Label()
        Me.Pn_Legende = New System.Windows.Forms.Panel()
        Me.PB_legende = New System.Windows.Forms.PictureBox()
        Me.Labelmax = New System.Windows.Forms.Label()
        Me.Label_s9 = New System.Windows.Forms.Label()
        Me.Label_s8 = New System.Windows.Forms.Label()
        Me.Label_s7 = New System.Windows.Forms.Label()
        Me.Label_s6 = New System.Windows.Forms.Label()
        Me.Label_s5 = New System.Windows.Forms.Label()
        Me.Label_s4 = New System.Windows.Forms.Label()
        Me.Label_s2 = New System.Windows.Forms.Label()
        Me.Label_s3 = New System.Windows.Forms.Label()
        Me.Label_s1 = New System.Windows.Forms.Label()
        Me.Labelmin = New System.Windows.Forms.Label()
        Me.lbl_sys_Z = New System.Windows.Forms.Label()
        Me.lbl_sys_Y = New System.Windows.Forms.Label()
        Me.lbl_sys_X = New System.Windows.Forms.Label()
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost()
        Me.UserControl11 = New WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BraveVo_EB3D = New TORVATRO.BraveVo()
        Me.E_3D_Plots = New System.Windows.Forms.TabPage()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.RB_color_Jet = New System.Windows.Forms.RadioButton()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.RB_color_Gray = New System.Windows.Forms.RadioButton()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.Label305 = New System.Windows.Forms.Label()
        Me.CB_AddBound = New System.Windows.Forms.CheckBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Panel43 = New System.Windows.Forms.Panel()
        Me.btn_EB3D_draw_map = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TreeView1_EBSD3D = New System.Windows.Forms.TreeView()
        Me.NUD_Zstep = New System.Windows.Forms.NumericUpDown()
        Me.lbl_stepZ = New System.Windows.Forms.Label()
        Me.NUD_Xstep = New System.Windows.Forms.NumericUpDown()
        Me.lbl_stepY = New System.Windows.Forms.Label()
        Me.NUD_Ystep = New System.Windows.Forms.NumericUpDown()
        Me.lbl_stepX = New System.Windows.Forms.Label()
        Me.E_3D_Calculations = New System.Windows.Forms.TabPage()
        Me.Panel63 = New System.Windows.Forms.Panel()
        Me.Label308 = New System.Windows.Forms.Label()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Label309 = New System.Windows.Forms.Label()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.Label310 = New System.Windows.Forms.Label()
        Me.Panel46 = New System.Windows.Forms.Panel()
        Me.NumericUpDown10 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown11 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown13 = New System.Windows.Forms.NumericUpDown()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown14 = New System.Windows.Forms.NumericUpDown()
        Me.Label306 = New System.Windows.Forms.Label()
        Me.Label307 = New System.Windows.Forms.Label()
        Me.E_3D_GND = New System.Windows.Forms.TabPage()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.btn_gnd_to_vtk = New System.Windows.Forms.Button()
        Me.CB_ExportGND = New System.Windows.Forms.CheckBox()
        Me.btn_GND = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUD_GND_AngMax = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.NUD_GND_Smooth = New System.Windows.Forms.NumericUpDown()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.NUD_GND_AngMin = New System.Windows.Forms.NumericUpDown()
        Me.E_3D_Boundaries = New System.Windows.Forms.TabPage()
        Me.E_3D_Grains = New System.Windows.Forms.TabPage()
        Me.Btn_GrDetect = New System.Windows.Forms.Button()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.NUD_GrTolAng = New System.Windows.Forms.NumericUpDown()
        Me.lbl_nbgrains = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.E_3D_Statistics = New System.Windows.Forms.TabPage()
        Me.E_3D_View = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel9 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Pn_Full3D = New System.Windows.Forms.Panel()
        Me.NUD_Scale_ODF = New System.Windows.Forms.NumericUpDown()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Pn_pseudo3D = New System.Windows.Forms.Panel()
        Me.RB_P3D_phi2 = New System.Windows.Forms.RadioButton()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.NUD_Pseudo_Zpos = New System.Windows.Forms.NumericUpDown()
        Me.NUD_elevation = New System.Windows.Forms.NumericUpDown()
        Me.RB_P3D_phi = New System.Windows.Forms.RadioButton()
        Me.NUD_SphereDiam = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Pseudo_Xpos = New System.Windows.Forms.NumericUpDown()
        Me.RB_P3D_phi1 = New System.Windows.Forms.RadioButton()
        Me.NUD_Pseudo_Ypos = New System.Windows.Forms.NumericUpDown()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.BTN_P3D_phi2 = New System.Windows.Forms.Button()
        Me.BTN_P3D_phi1 = New System.Windows.Forms.Button()
        Me.BTN_P3D_phi0 = New System.Windows.Forms.Button()
        Me.pn_sectionsonly = New System.Windows.Forms.Panel()
        Me.CB_MZ = New System.Windows.Forms.CheckBox()
        Me.CB_MY = New System.Windows.Forms.CheckBox()
        Me.CB_MX = New System.Windows.Forms.CheckBox()
        Me.CB_PZ = New System.Windows.Forms.CheckBox()
        Me.CB_PY = New System.Windows.Forms.CheckBox()
        Me.CB_PX = New System.Windows.Forms.CheckBox()
        Me.NUD_SecOnl_Zneg = New System.Windows.Forms.NumericUpDown()
        Me.NUD_SecOnl_Zpos = New System.Windows.Forms.NumericUpDown()
        Me.NUD_SecOnl_Xneg = New System.Windows.Forms.NumericUpDown()
        Me.Btn_Animphi2 = New System.Windows.Forms.Button()
        Me.NUD_SecOnl_Xpos = New System.Windows.Forms.NumericUpDown()
        Me.NUD_SecOnl_Yneg = New System.Windows.Forms.NumericUpDown()
        Me.Btn_Animphi0 = New System.Windows.Forms.Button()
        Me.NUD_SecOnl_Ypos = New System.Windows.Forms.NumericUpDown()
        Me.Btn_Animphi1 = New System.Windows.Forms.Button()
        Me.Panel69 = New System.Windows.Forms.Panel()
        Me.btn_redraw = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.btn_savepng = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Panel73 = New System.Windows.Forms.Panel()
        Me.CB_Tran_Unindex = New System.Windows.Forms.CheckBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.CB_drawmode = New System.Windows.Forms.ComboBox()
        Me.CB_Sample_Axis = New System.Windows.Forms.CheckBox()
        Me.CB_Board_Axis = New System.Windows.Forms.CheckBox()
        Me.CB_ShowGrid = New System.Windows.Forms.CheckBox()
        Me.EBSD_Textures = New System.Windows.Forms.TabPage()
        Me.Btn_Export_ODF = New System.Windows.Forms.Button()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.Lbl_Z_Phi2_ebsd = New System.Windows.Forms.Label()
        Me.Lbl_Y_Phi0_ebsd = New System.Windows.Forms.Label()
        Me.NUD_CLMN_Rot_Axe_Z_ebsd = New System.Windows.Forms.NumericUpDown()
        Me.NUD_CLMN_Rot_Axe_Y_ebsd = New System.Windows.Forms.NumericUpDown()
        Me.NUD_CLMN_Rot_Axe_X_ebsd = New System.Windows.Forms.NumericUpDown()
        Me.NUD_CLMN_Rot_Angle_ebsd = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Rot_Axis_Angle_ebsd = New System.Windows.Forms.Label()
        Me.Lbl_X_Phi1_ebsd = New System.Windows.Forms.Label()
        Me.Rb_Euler_Angle_ebsd = New System.Windows.Forms.RadioButton()
        Me.Rb_Axis_Angle_ebsd = New System.Windows.Forms.RadioButton()
        Me.btn_rot_data = New System.Windows.Forms.Button()
        Me.CB_create_atmROT = New System.Windows.Forms.CheckBox()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.Panel67 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btn_Y_A = New System.Windows.Forms.Button()
        Me.btn_X_A = New System.Windows.Forms.Button()
        Me.RB_y_in_a = New System.Windows.Forms.RadioButton()
        Me.RB_x_in_a = New System.Windows.Forms.RadioButton()
        Me.Label304 = New System.Windows.Forms.Label()
        Me.Panel_Textures = New System.Windows.Forms.Panel()
        Me.Label242 = New System.Windows.Forms.Label()
        Me.btn_Sections = New System.Windows.Forms.Button()
        Me.btn_IPFs = New System.Windows.Forms.Button()
        Me.btn_PolFig = New System.Windows.Forms.Button()
        Me.Label174 = New System.Windows.Forms.Label()
        Me.btn_compo = New System.Windows.Forms.Button()
        Me.Label172 = New System.Windows.Forms.Label()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.NUD_Isotropic_part_texture = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phase_tex_ebsd = New System.Windows.Forms.NumericUpDown()
        Me.CB_Sample_Sym_Texture = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.NUD_gauss_texture = New System.Windows.Forms.NumericUpDown()
        Me.NUD_box_texture = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rang_pair_texture = New System.Windows.Forms.NumericUpDown()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.CB_Method_texture = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label234 = New System.Windows.Forms.Label()
        Me.NUD_rang_impair_texture = New System.Windows.Forms.NumericUpDown()
        Me.Label236 = New System.Windows.Forms.Label()
        Me.Panel4.SuspendLayout()
        Me.Panel_E_3D.SuspendLayout()
        CType(Me.TrB_shiftZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_shiftY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_shiftX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pn_Legende.SuspendLayout()
        CType(Me.PB_legende, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BraveVo_EB3D.SuspendLayout()
        Me.E_3D_Plots.SuspendLayout()
        Me.Panel19.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel29.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel43.SuspendLayout()
        CType(Me.NUD_Zstep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Xstep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Ystep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.E_3D_Calculations.SuspendLayout()
        Me.Panel63.SuspendLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel46.SuspendLayout()
        CType(Me.NumericUpDown10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.E_3D_GND.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.NUD_GND_AngMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_GND_Smooth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_GND_AngMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.E_3D_Grains.SuspendLayout()
        CType(Me.NUD_GrTolAng, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.E_3D_View.SuspendLayout()
        Me.FlowLayoutPanel9.SuspendLayout()
        Me.Pn_Full3D.SuspendLayout()
        CType(Me.NUD_Scale_ODF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pn_pseudo3D.SuspendLayout()
        CType(Me.NUD_Pseudo_Zpos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_elevation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_SphereDiam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Pseudo_Xpos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Pseudo_Ypos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pn_sectionsonly.SuspendLayout()
        CType(Me.NUD_SecOnl_Zneg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_SecOnl_Zpos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_SecOnl_Xneg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_SecOnl_Xpos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_SecOnl_Yneg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_SecOnl_Ypos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel69.SuspendLayout()
        Me.Panel73.SuspendLayout()
        Me.EBSD_Textures.SuspendLayout()
        Me.Panel33.SuspendLayout()
        CType(Me.NUD_CLMN_Rot_Axe_Z_ebsd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CLMN_Rot_Axe_Y_ebsd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CLMN_Rot_Axe_X_ebsd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CLMN_Rot_Angle_ebsd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel67.SuspendLayout()
        Me.Panel_Textures.SuspendLayout()
        Me.Panel11.SuspendLayout()
        CType(Me.NUD_Isotropic_part_texture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phase_tex_ebsd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_gauss_texture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_box_texture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rang_pair_texture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rang_impair_texture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1395, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 868)
        Me.Panel4.TabIndex = 424
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 867)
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
        Me.Panel5.Size = New System.Drawing.Size(1, 868)
        Me.Panel5.TabIndex = 425
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 866)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1394, 1)
        Me.Panel6.TabIndex = 432
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 867)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1394, 1)
        Me.Panel3.TabIndex = 431
        '
        'Panel_E_3D
        '
        Me.Panel_E_3D.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_E_3D.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_E_3D.Controls.Add(Me.TrB_shiftZ)
        Me.Panel_E_3D.Controls.Add(Me.lbl_XS)
        Me.Panel_E_3D.Controls.Add(Me.lbl_YS)
        Me.Panel_E_3D.Controls.Add(Me.lbl_ZS)
        Me.Panel_E_3D.Controls.Add(Me.lbl_rotX)
        Me.Panel_E_3D.Controls.Add(Me.lbl_rotY)
        Me.Panel_E_3D.Controls.Add(Me.TrB_shiftY)
        Me.Panel_E_3D.Controls.Add(Me.TrB_X)
        Me.Panel_E_3D.Controls.Add(Me.TrB_shiftX)
        Me.Panel_E_3D.Controls.Add(Me.TrB_Y)
        Me.Panel_E_3D.Controls.Add(Me.lblzoomlbl)
        Me.Panel_E_3D.Controls.Add(Me.lbl_rotZ)
        Me.Panel_E_3D.Controls.Add(Me.lbl_zoom)
        Me.Panel_E_3D.Controls.Add(Me.TrB_Zoom)
        Me.Panel_E_3D.Controls.Add(Me.TrB_Z)
        Me.Panel_E_3D.Controls.Add(Me.Label_EB3D_map)
        Me.Panel_E_3D.Controls.Add(Me.Pn_Legende)
        Me.Panel_E_3D.Controls.Add(Me.lbl_sys_Z)
        Me.Panel_E_3D.Controls.Add(Me.lbl_sys_Y)
        Me.Panel_E_3D.Controls.Add(Me.lbl_sys_X)
        Me.Panel_E_3D.Controls.Add(Me.ElementHost1)
        Me.Panel_E_3D.Location = New System.Drawing.Point(445, 44)
        Me.Panel_E_3D.Name = "Panel_E_3D"
        Me.Panel_E_3D.Size = New System.Drawing.Size(940, 787)
        Me.Panel_E_3D.TabIndex = 439
        '
        'TrB_shiftZ
        '
        Me.TrB_shiftZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_shiftZ.LargeChange = 10
        Me.TrB_shiftZ.Location = New System.Drawing.Point(266, 706)
        Me.TrB_shiftZ.Maximum = 360
        Me.TrB_shiftZ.Name = "TrB_shiftZ"
        Me.TrB_shiftZ.Size = New System.Drawing.Size(111, 45)
        Me.TrB_shiftZ.TabIndex = 131
        Me.TrB_shiftZ.TickFrequency = 12
        '
        'lbl_XS
        '
        Me.lbl_XS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_XS.AutoSize = True
        Me.lbl_XS.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_XS.ForeColor = System.Drawing.Color.LightCoral
        Me.lbl_XS.Location = New System.Drawing.Point(13, 706)
        Me.lbl_XS.Name = "lbl_XS"
        Me.lbl_XS.Size = New System.Drawing.Size(55, 19)
        Me.lbl_XS.TabIndex = 128
        Me.lbl_XS.Text = "X-Shift"
        '
        'lbl_YS
        '
        Me.lbl_YS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_YS.AutoSize = True
        Me.lbl_YS.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_YS.ForeColor = System.Drawing.Color.LightGreen
        Me.lbl_YS.Location = New System.Drawing.Point(193, 706)
        Me.lbl_YS.Name = "lbl_YS"
        Me.lbl_YS.Size = New System.Drawing.Size(55, 19)
        Me.lbl_YS.TabIndex = 127
        Me.lbl_YS.Text = "Y-Shift"
        '
        'lbl_ZS
        '
        Me.lbl_ZS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_ZS.AutoSize = True
        Me.lbl_ZS.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ZS.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.lbl_ZS.Location = New System.Drawing.Point(374, 706)
        Me.lbl_ZS.Name = "lbl_ZS"
        Me.lbl_ZS.Size = New System.Drawing.Size(54, 19)
        Me.lbl_ZS.TabIndex = 130
        Me.lbl_ZS.Text = "Z-Shift"
        '
        'lbl_rotX
        '
        Me.lbl_rotX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_rotX.AutoSize = True
        Me.lbl_rotX.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_rotX.ForeColor = System.Drawing.Color.LightCoral
        Me.lbl_rotX.Location = New System.Drawing.Point(832, 695)
        Me.lbl_rotX.Name = "lbl_rotX"
        Me.lbl_rotX.Size = New System.Drawing.Size(41, 19)
        Me.lbl_rotX.TabIndex = 129
        Me.lbl_rotX.Text = "360 °"
        '
        'lbl_rotY
        '
        Me.lbl_rotY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_rotY.AutoSize = True
        Me.lbl_rotY.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_rotY.ForeColor = System.Drawing.Color.LightGreen
        Me.lbl_rotY.Location = New System.Drawing.Point(832, 737)
        Me.lbl_rotY.Name = "lbl_rotY"
        Me.lbl_rotY.Size = New System.Drawing.Size(41, 19)
        Me.lbl_rotY.TabIndex = 126
        Me.lbl_rotY.Text = "360 °"
        '
        'TrB_shiftY
        '
        Me.TrB_shiftY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_shiftY.LargeChange = 10
        Me.TrB_shiftY.Location = New System.Drawing.Point(86, 706)
        Me.TrB_shiftY.Maximum = 360
        Me.TrB_shiftY.Name = "TrB_shiftY"
        Me.TrB_shiftY.Size = New System.Drawing.Size(111, 45)
        Me.TrB_shiftY.TabIndex = 123
        Me.TrB_shiftY.TickFrequency = 12
        '
        'TrB_X
        '
        Me.TrB_X.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_X.LargeChange = 10
        Me.TrB_X.Location = New System.Drawing.Point(458, 695)
        Me.TrB_X.Maximum = 360
        Me.TrB_X.Name = "TrB_X"
        Me.TrB_X.Size = New System.Drawing.Size(373, 45)
        Me.TrB_X.TabIndex = 122
        Me.TrB_X.TickFrequency = 12
        '
        'TrB_shiftX
        '
        Me.TrB_shiftX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_shiftX.LargeChange = 10
        Me.TrB_shiftX.Location = New System.Drawing.Point(-94, 706)
        Me.TrB_shiftX.Maximum = 360
        Me.TrB_shiftX.Name = "TrB_shiftX"
        Me.TrB_shiftX.Size = New System.Drawing.Size(111, 45)
        Me.TrB_shiftX.TabIndex = 125
        Me.TrB_shiftX.TickFrequency = 12
        '
        'TrB_Y
        '
        Me.TrB_Y.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Y.LargeChange = 10
        Me.TrB_Y.Location = New System.Drawing.Point(458, 737)
        Me.TrB_Y.Maximum = 360
        Me.TrB_Y.Name = "TrB_Y"
        Me.TrB_Y.Size = New System.Drawing.Size(373, 45)
        Me.TrB_Y.TabIndex = 124
        Me.TrB_Y.TickFrequency = 12
        '
        'lblzoomlbl
        '
        Me.lblzoomlbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblzoomlbl.AutoSize = True
        Me.lblzoomlbl.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblzoomlbl.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblzoomlbl.Location = New System.Drawing.Point(884, 16)
        Me.lblzoomlbl.Name = "lblzoomlbl"
        Me.lblzoomlbl.Size = New System.Drawing.Size(48, 19)
        Me.lblzoomlbl.TabIndex = 119
        Me.lblzoomlbl.Text = "Zoom"
        Me.lblzoomlbl.Visible = False
        '
        'lbl_rotZ
        '
        Me.lbl_rotZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_rotZ.AutoSize = True
        Me.lbl_rotZ.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_rotZ.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.lbl_rotZ.Location = New System.Drawing.Point(887, 339)
        Me.lbl_rotZ.Name = "lbl_rotZ"
        Me.lbl_rotZ.Size = New System.Drawing.Size(33, 19)
        Me.lbl_rotZ.TabIndex = 120
        Me.lbl_rotZ.Text = "90 °"
        '
        'lbl_zoom
        '
        Me.lbl_zoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_zoom.AutoSize = True
        Me.lbl_zoom.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_zoom.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_zoom.Location = New System.Drawing.Point(887, 36)
        Me.lbl_zoom.Name = "lbl_zoom"
        Me.lbl_zoom.Size = New System.Drawing.Size(43, 19)
        Me.lbl_zoom.TabIndex = 121
        Me.lbl_zoom.Text = "100 %"
        '
        'TrB_Zoom
        '
        Me.TrB_Zoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Zoom.LargeChange = 25
        Me.TrB_Zoom.Location = New System.Drawing.Point(888, 58)
        Me.TrB_Zoom.Maximum = 100
        Me.TrB_Zoom.Name = "TrB_Zoom"
        Me.TrB_Zoom.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Zoom.Size = New System.Drawing.Size(45, 273)
        Me.TrB_Zoom.TabIndex = 118
        Me.TrB_Zoom.TickFrequency = 4
        Me.TrB_Zoom.Value = 50
        '
        'TrB_Z
        '
        Me.TrB_Z.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Z.LargeChange = 10
        Me.TrB_Z.Location = New System.Drawing.Point(888, 361)
        Me.TrB_Z.Maximum = 360
        Me.TrB_Z.Name = "TrB_Z"
        Me.TrB_Z.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Z.Size = New System.Drawing.Size(45, 344)
        Me.TrB_Z.TabIndex = 117
        Me.TrB_Z.TickFrequency = 3
        '
        'Label_EB3D_map
        '
        Me.Label_EB3D_map.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_EB3D_map.BackColor = System.Drawing.Color.Transparent
        Me.Label_EB3D_map.Font = New System.Drawing.Font("Candara", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_EB3D_map.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_EB3D_map.Location = New System.Drawing.Point(596, 11)
        Me.Label_EB3D_map.Name = "Label_EB3D_map"
        Me.Label_EB3D_map.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_EB3D_map.Size = New System.Drawing.Size(283, 39)
        Me.Label_EB3D_map.TabIndex = 115
        Me.Label_EB3D_map.Text = "Label Title"
        Me.Label_EB3D_map.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Pn_Legende
        '
        Me.Pn_Legende.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pn_Legende.BackColor = System.Drawing.Color.Transparent
        Me.Pn_Legende.Controls.Add(Me.PB_legende)
        Me.Pn_Legende.Controls.Add(Me.Labelmax)
        Me.Pn_Legende.Controls.Add(Me.Label_s9)
        Me.Pn_Legende.Controls.Add(Me.Label_s8)
        Me.Pn_Legende.Controls.Add(Me.Label_s7)
        Me.Pn_Legende.Controls.Add(Me.Label_s6)
        Me.Pn_Legende.Controls.Add(Me.Label_s5)
        Me.Pn_Legende.Controls.Add(Me.Label_s4)
        Me.Pn_Legende.Controls.Add(Me.Label_s2)
        Me.Pn_Legende.Controls.Add(Me.Label_s3)
        Me.Pn_Legende.Controls.Add(Me.Label_s1)
        Me.Pn_Legende.Controls.Add(Me.Labelmin)
        Me.Pn_Legende.Location = New System.Drawing.Point(757, 89)
        Me.Pn_Legende.Name = "Pn_Legende"
        Me.Pn_Legende.Size = New System.Drawing.Size(125, 431)
        Me.Pn_Legende.TabIndex = 116
        '
        'PB_legende
        '
        Me.PB_legende.BackgroundImage = CType(resources.GetObject("PB_legende.BackgroundImage"), System.Drawing.Image)
        Me.PB_legende.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_legende.Location = New System.Drawing.Point(17, 30)
        Me.PB_legende.Name = "PB_legende"
        Me.PB_legende.Size = New System.Drawing.Size(19, 355)
        Me.PB_legende.TabIndex = 0
        Me.PB_legende.TabStop = False
        '
        'Labelmax
        '
        Me.Labelmax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Labelmax.AutoSize = True
        Me.Labelmax.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelmax.ForeColor = System.Drawing.Color.GhostWhite
        Me.Labelmax.Location = New System.Drawing.Point(41, 21)
        Me.Labelmax.Name = "Labelmax"
        Me.Labelmax.Size = New System.Drawing.Size(79, 19)
        Me.Labelmax.TabIndex = 109
        Me.Labelmax.Text = "-0.0000e0"
        '
        'Label_s9
        '
        Me.Label_s9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_s9.AutoSize = True
        Me.Label_s9.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_s9.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label_s9.Location = New System.Drawing.Point(41, 56)
        Me.Label_s9.Name = "Label_s9"
        Me.Label_s9.Size = New System.Drawing.Size(79, 19)
        Me.Label_s9.TabIndex = 109
        Me.Label_s9.Text = "-0.0000e0"
        '
        'Label_s8
        '
        Me.Label_s8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_s8.AutoSize = True
        Me.Label_s8.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_s8.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label_s8.Location = New System.Drawing.Point(41, 91)
        Me.Label_s8.Name = "Label_s8"
        Me.Label_s8.Size = New System.Drawing.Size(79, 19)
        Me.Label_s8.TabIndex = 109
        Me.Label_s8.Text = "-0.0000e0"
        '
        'Label_s7
        '
        Me.Label_s7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_s7.AutoSize = True
        Me.Label_s7.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_s7.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label_s7.Location = New System.Drawing.Point(41, 126)
        Me.Label_s7.Name = "Label_s7"
        Me.Label_s7.Size = New System.Drawing.Size(79, 19)
        Me.Label_s7.TabIndex = 109
        Me.Label_s7.Text = "-0.0000e0"
        '
        'Label_s6
        '
        Me.Label_s6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_s6.AutoSize = True
        Me.Label_s6.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_s6.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label_s6.Location = New System.Drawing.Point(41, 161)
        Me.Label_s6.Name = "Label_s6"
        Me.Label_s6.Size = New System.Drawing.Size(79, 19)
        Me.Label_s6.TabIndex = 109
        Me.Label_s6.Text = "-0.0000e0"
        '
        'Label_s5
        '
        Me.Label_s5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_s5.AutoSize = True
        Me.Label_s5.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_s5.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label_s5.Location = New System.Drawing.Point(41, 196)
        Me.Label_s5.Name = "Label_s5"
        Me.Label_s5.Size = New System.Drawing.Size(79, 19)
        Me.Label_s5.TabIndex = 109
        Me.Label_s5.Text = "-0.0000e0"
        '
        'Label_s4
        '
        Me.Label_s4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_s4.AutoSize = True
        Me.Label_s4.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_s4.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label_s4.Location = New System.Drawing.Point(41, 231)
        Me.Label_s4.Name = "Label_s4"
        Me.Label_s4.Size = New System.Drawing.Size(79, 19)
        Me.Label_s4.TabIndex = 109
        Me.Label_s4.Text = "-0.0000e0"
        '
        'Label_s2
        '
        Me.Label_s2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_s2.AutoSize = True
        Me.Label_s2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_s2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label_s2.Location = New System.Drawing.Point(41, 301)
        Me.Label_s2.Name = "Label_s2"
        Me.Label_s2.Size = New System.Drawing.Size(79, 19)
        Me.Label_s2.TabIndex = 109
        Me.Label_s2.Text = "-0.0000e0"
        '
        'Label_s3
        '
        Me.Label_s3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_s3.AutoSize = True
        Me.Label_s3.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_s3.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label_s3.Location = New System.Drawing.Point(41, 266)
        Me.Label_s3.Name = "Label_s3"
        Me.Label_s3.Size = New System.Drawing.Size(79, 19)
        Me.Label_s3.TabIndex = 109
        Me.Label_s3.Text = "-0.0000e0"
        '
        'Label_s1
        '
        Me.Label_s1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_s1.AutoSize = True
        Me.Label_s1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_s1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label_s1.Location = New System.Drawing.Point(41, 336)
        Me.Label_s1.Name = "Label_s1"
        Me.Label_s1.Size = New System.Drawing.Size(79, 19)
        Me.Label_s1.TabIndex = 109
        Me.Label_s1.Text = "-0.0000e0"
        '
        'Labelmin
        '
        Me.Labelmin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Labelmin.AutoSize = True
        Me.Labelmin.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelmin.ForeColor = System.Drawing.Color.GhostWhite
        Me.Labelmin.Location = New System.Drawing.Point(41, 371)
        Me.Labelmin.Name = "Labelmin"
        Me.Labelmin.Size = New System.Drawing.Size(79, 19)
        Me.Labelmin.TabIndex = 109
        Me.Labelmin.Text = "-0.0000e0"
        '
        'lbl_sys_Z
        '
        Me.lbl_sys_Z.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_sys_Z.AutoSize = True
        Me.lbl_sys_Z.BackColor = System.Drawing.Color.Transparent
        Me.lbl_sys_Z.Font = New System.Drawing.Font("Candara", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_sys_Z.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_sys_Z.Location = New System.Drawing.Point(847, 50)
        Me.lbl_sys_Z.Name = "lbl_sys_Z"
        Me.lbl_sys_Z.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_sys_Z.Size = New System.Drawing.Size(29, 33)
        Me.lbl_sys_Z.TabIndex = 114
        Me.lbl_sys_Z.Text = "Z"
        Me.lbl_sys_Z.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lbl_sys_Y
        '
        Me.lbl_sys_Y.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_sys_Y.AutoSize = True
        Me.lbl_sys_Y.BackColor = System.Drawing.Color.Transparent
        Me.lbl_sys_Y.Font = New System.Drawing.Font("Candara", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_sys_Y.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_sys_Y.Location = New System.Drawing.Point(817, 50)
        Me.lbl_sys_Y.Name = "lbl_sys_Y"
        Me.lbl_sys_Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_sys_Y.Size = New System.Drawing.Size(30, 33)
        Me.lbl_sys_Y.TabIndex = 112
        Me.lbl_sys_Y.Text = "Y"
        Me.lbl_sys_Y.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lbl_sys_X
        '
        Me.lbl_sys_X.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_sys_X.AutoSize = True
        Me.lbl_sys_X.BackColor = System.Drawing.Color.Transparent
        Me.lbl_sys_X.Font = New System.Drawing.Font("Candara", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_sys_X.ForeColor = System.Drawing.Color.Red
        Me.lbl_sys_X.Location = New System.Drawing.Point(787, 50)
        Me.lbl_sys_X.Name = "lbl_sys_X"
        Me.lbl_sys_X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_sys_X.Size = New System.Drawing.Size(30, 33)
        Me.lbl_sys_X.TabIndex = 113
        Me.lbl_sys_X.Text = "X"
        Me.lbl_sys_X.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ElementHost1
        '
        Me.ElementHost1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementHost1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ElementHost1.Location = New System.Drawing.Point(3, 3)
        Me.ElementHost1.Name = "ElementHost1"
        Me.ElementHost1.Size = New System.Drawing.Size(838, 687)
        Me.ElementHost1.TabIndex = 6
        Me.ElementHost1.Text = "ElementHost1"
        Me.ElementHost1.Child = Me.UserControl11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Honeydew
        Me.Label1.Location = New System.Drawing.Point(445, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(105, 26)
        Me.Label1.TabIndex = 440
        Me.Label1.Text = "Label Title"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BraveVo_EB3D
        '
        Me.BraveVo_EB3D.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.BraveVo_EB3D.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BraveVo_EB3D.Controls.Add(Me.E_3D_Plots)
        Me.BraveVo_EB3D.Controls.Add(Me.E_3D_Calculations)
        Me.BraveVo_EB3D.Controls.Add(Me.E_3D_GND)
        Me.BraveVo_EB3D.Controls.Add(Me.E_3D_Boundaries)
        Me.BraveVo_EB3D.Controls.Add(Me.E_3D_Grains)
        Me.BraveVo_EB3D.Controls.Add(Me.E_3D_Statistics)
        Me.BraveVo_EB3D.Controls.Add(Me.E_3D_View)
        Me.BraveVo_EB3D.Controls.Add(Me.EBSD_Textures)
        Me.BraveVo_EB3D.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.BraveVo_EB3D.ItemSize = New System.Drawing.Size(14, 136)
        Me.BraveVo_EB3D.Location = New System.Drawing.Point(9, 10)
        Me.BraveVo_EB3D.Multiline = True
        Me.BraveVo_EB3D.Name = "BraveVo_EB3D"
        Me.BraveVo_EB3D.SelectedIndex = 0
        Me.BraveVo_EB3D.Size = New System.Drawing.Size(430, 825)
        Me.BraveVo_EB3D.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.BraveVo_EB3D.TabIndex = 441
        '
        'E_3D_Plots
        '
        Me.E_3D_Plots.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.E_3D_Plots.Controls.Add(Me.Panel19)
        Me.E_3D_Plots.Controls.Add(Me.Panel43)
        Me.E_3D_Plots.Controls.Add(Me.NUD_Zstep)
        Me.E_3D_Plots.Controls.Add(Me.lbl_stepZ)
        Me.E_3D_Plots.Controls.Add(Me.NUD_Xstep)
        Me.E_3D_Plots.Controls.Add(Me.lbl_stepY)
        Me.E_3D_Plots.Controls.Add(Me.NUD_Ystep)
        Me.E_3D_Plots.Controls.Add(Me.lbl_stepX)
        Me.E_3D_Plots.Location = New System.Drawing.Point(140, 4)
        Me.E_3D_Plots.Name = "E_3D_Plots"
        Me.E_3D_Plots.Size = New System.Drawing.Size(286, 817)
        Me.E_3D_Plots.TabIndex = 42
        Me.E_3D_Plots.Text = "Plots"
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.RB_color_Jet)
        Me.Panel19.Controls.Add(Me.Label27)
        Me.Panel19.Controls.Add(Me.PictureBox3)
        Me.Panel19.Controls.Add(Me.RB_color_Gray)
        Me.Panel19.Controls.Add(Me.Panel29)
        Me.Panel19.Controls.Add(Me.CB_AddBound)
        Me.Panel19.Controls.Add(Me.PictureBox4)
        Me.Panel19.Location = New System.Drawing.Point(5, 624)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(278, 113)
        Me.Panel19.TabIndex = 386
        '
        'RB_color_Jet
        '
        Me.RB_color_Jet.AutoSize = True
        Me.RB_color_Jet.Checked = True
        Me.RB_color_Jet.Location = New System.Drawing.Point(26, 60)
        Me.RB_color_Jet.Name = "RB_color_Jet"
        Me.RB_color_Jet.Size = New System.Drawing.Size(14, 13)
        Me.RB_color_Jet.TabIndex = 1
        Me.RB_color_Jet.TabStop = True
        Me.RB_color_Jet.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label27.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label27.Location = New System.Drawing.Point(0, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(278, 19)
        Me.Label27.TabIndex = 42
        Me.Label27.Text = "Plotting Options"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.Location = New System.Drawing.Point(46, 84)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(212, 10)
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'RB_color_Gray
        '
        Me.RB_color_Gray.AutoSize = True
        Me.RB_color_Gray.Location = New System.Drawing.Point(26, 81)
        Me.RB_color_Gray.Name = "RB_color_Gray"
        Me.RB_color_Gray.Size = New System.Drawing.Size(14, 13)
        Me.RB_color_Gray.TabIndex = 1
        Me.RB_color_Gray.UseVisualStyleBackColor = True
        '
        'Panel29
        '
        Me.Panel29.Controls.Add(Me.Label305)
        Me.Panel29.Location = New System.Drawing.Point(1, 136)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(270, 130)
        Me.Panel29.TabIndex = 384
        '
        'Label305
        '
        Me.Label305.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label305.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label305.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label305.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label305.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label305.Location = New System.Drawing.Point(0, 0)
        Me.Label305.Name = "Label305"
        Me.Label305.Size = New System.Drawing.Size(270, 19)
        Me.Label305.TabIndex = 42
        Me.Label305.Text = "Background"
        Me.Label305.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_AddBound
        '
        Me.CB_AddBound.AutoSize = True
        Me.CB_AddBound.Checked = True
        Me.CB_AddBound.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_AddBound.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_AddBound.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_AddBound.Location = New System.Drawing.Point(26, 31)
        Me.CB_AddBound.Name = "CB_AddBound"
        Me.CB_AddBound.Size = New System.Drawing.Size(125, 22)
        Me.CB_AddBound.TabIndex = 146
        Me.CB_AddBound.Text = "Add Boundaries"
        Me.CB_AddBound.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox4.Location = New System.Drawing.Point(46, 62)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(212, 10)
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        '
        'Panel43
        '
        Me.Panel43.Controls.Add(Me.btn_EB3D_draw_map)
        Me.Panel43.Controls.Add(Me.Label44)
        Me.Panel43.Controls.Add(Me.TreeView1_EBSD3D)
        Me.Panel43.Location = New System.Drawing.Point(5, 6)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(278, 612)
        Me.Panel43.TabIndex = 385
        '
        'btn_EB3D_draw_map
        '
        Me.btn_EB3D_draw_map.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_EB3D_draw_map.BackgroundImage = CType(resources.GetObject("btn_EB3D_draw_map.BackgroundImage"), System.Drawing.Image)
        Me.btn_EB3D_draw_map.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_EB3D_draw_map.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_EB3D_draw_map.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_EB3D_draw_map.FlatAppearance.BorderSize = 0
        Me.btn_EB3D_draw_map.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EB3D_draw_map.Location = New System.Drawing.Point(254, 19)
        Me.btn_EB3D_draw_map.Name = "btn_EB3D_draw_map"
        Me.btn_EB3D_draw_map.Size = New System.Drawing.Size(24, 593)
        Me.btn_EB3D_draw_map.TabIndex = 122
        Me.btn_EB3D_draw_map.UseVisualStyleBackColor = False
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label44.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label44.Location = New System.Drawing.Point(0, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(278, 19)
        Me.Label44.TabIndex = 42
        Me.Label44.Text = "Select the quantity to plot"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TreeView1_EBSD3D
        '
        Me.TreeView1_EBSD3D.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView1_EBSD3D.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TreeView1_EBSD3D.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1_EBSD3D.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1_EBSD3D.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TreeView1_EBSD3D.LineColor = System.Drawing.Color.DimGray
        Me.TreeView1_EBSD3D.Location = New System.Drawing.Point(3, 23)
        Me.TreeView1_EBSD3D.Margin = New System.Windows.Forms.Padding(3, 25, 3, 3)
        Me.TreeView1_EBSD3D.Name = "TreeView1_EBSD3D"
        Me.TreeView1_EBSD3D.Size = New System.Drawing.Size(245, 586)
        Me.TreeView1_EBSD3D.TabIndex = 143
        '
        'NUD_Zstep
        '
        Me.NUD_Zstep.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Zstep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Zstep.DecimalPlaces = 3
        Me.NUD_Zstep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Zstep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Zstep.Location = New System.Drawing.Point(200, 787)
        Me.NUD_Zstep.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Zstep.Name = "NUD_Zstep"
        Me.NUD_Zstep.Size = New System.Drawing.Size(78, 20)
        Me.NUD_Zstep.TabIndex = 321
        Me.NUD_Zstep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Zstep.Visible = False
        '
        'lbl_stepZ
        '
        Me.lbl_stepZ.AutoSize = True
        Me.lbl_stepZ.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_stepZ.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_stepZ.Location = New System.Drawing.Point(142, 788)
        Me.lbl_stepZ.Name = "lbl_stepZ"
        Me.lbl_stepZ.Size = New System.Drawing.Size(51, 18)
        Me.lbl_stepZ.TabIndex = 322
        Me.lbl_stepZ.Text = "Z-step:"
        Me.lbl_stepZ.Visible = False
        '
        'NUD_Xstep
        '
        Me.NUD_Xstep.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Xstep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Xstep.DecimalPlaces = 3
        Me.NUD_Xstep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Xstep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Xstep.Location = New System.Drawing.Point(58, 786)
        Me.NUD_Xstep.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Xstep.Name = "NUD_Xstep"
        Me.NUD_Xstep.Size = New System.Drawing.Size(78, 20)
        Me.NUD_Xstep.TabIndex = 319
        Me.NUD_Xstep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Xstep.Visible = False
        '
        'lbl_stepY
        '
        Me.lbl_stepY.AutoSize = True
        Me.lbl_stepY.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_stepY.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_stepY.Location = New System.Drawing.Point(141, 760)
        Me.lbl_stepY.Name = "lbl_stepY"
        Me.lbl_stepY.Size = New System.Drawing.Size(51, 18)
        Me.lbl_stepY.TabIndex = 324
        Me.lbl_stepY.Text = "Y-step:"
        Me.lbl_stepY.Visible = False
        '
        'NUD_Ystep
        '
        Me.NUD_Ystep.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ystep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ystep.DecimalPlaces = 3
        Me.NUD_Ystep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ystep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ystep.Location = New System.Drawing.Point(200, 760)
        Me.NUD_Ystep.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Ystep.Name = "NUD_Ystep"
        Me.NUD_Ystep.Size = New System.Drawing.Size(78, 20)
        Me.NUD_Ystep.TabIndex = 320
        Me.NUD_Ystep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Ystep.Visible = False
        '
        'lbl_stepX
        '
        Me.lbl_stepX.AutoSize = True
        Me.lbl_stepX.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_stepX.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_stepX.Location = New System.Drawing.Point(0, 785)
        Me.lbl_stepX.Name = "lbl_stepX"
        Me.lbl_stepX.Size = New System.Drawing.Size(51, 18)
        Me.lbl_stepX.TabIndex = 323
        Me.lbl_stepX.Text = "X-step:"
        Me.lbl_stepX.Visible = False
        '
        'E_3D_Calculations
        '
        Me.E_3D_Calculations.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.E_3D_Calculations.Controls.Add(Me.Panel63)
        Me.E_3D_Calculations.Controls.Add(Me.Panel46)
        Me.E_3D_Calculations.Location = New System.Drawing.Point(140, 4)
        Me.E_3D_Calculations.Name = "E_3D_Calculations"
        Me.E_3D_Calculations.Size = New System.Drawing.Size(286, 817)
        Me.E_3D_Calculations.TabIndex = 36
        Me.E_3D_Calculations.Text = "Calculations"
        '
        'Panel63
        '
        Me.Panel63.Controls.Add(Me.Label308)
        Me.Panel63.Controls.Add(Me.Button22)
        Me.Panel63.Controls.Add(Me.TreeView1)
        Me.Panel63.Controls.Add(Me.Label309)
        Me.Panel63.Controls.Add(Me.PictureBox15)
        Me.Panel63.Controls.Add(Me.Label310)
        Me.Panel63.Location = New System.Drawing.Point(8, 156)
        Me.Panel63.Name = "Panel63"
        Me.Panel63.Size = New System.Drawing.Size(270, 547)
        Me.Panel63.TabIndex = 323
        Me.Panel63.Visible = False
        '
        'Label308
        '
        Me.Label308.AutoSize = True
        Me.Label308.BackColor = System.Drawing.Color.Transparent
        Me.Label308.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label308.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label308.Location = New System.Drawing.Point(160, 311)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(58, 15)
        Me.Label308.TabIndex = 393
        Me.Label308.Text = "Open dir."
        Me.Label308.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Button22.BackgroundImage = CType(resources.GetObject("Button22.BackgroundImage"), System.Drawing.Image)
        Me.Button22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button22.FlatAppearance.BorderSize = 0
        Me.Button22.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Location = New System.Drawing.Point(218, 282)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(45, 45)
        Me.Button22.TabIndex = 392
        Me.Button22.UseVisualStyleBackColor = False
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.TreeView1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TreeView1.LineColor = System.Drawing.Color.DimGray
        Me.TreeView1.Location = New System.Drawing.Point(6, 336)
        Me.TreeView1.Margin = New System.Windows.Forms.Padding(0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(261, 208)
        Me.TreeView1.TabIndex = 391
        '
        'Label309
        '
        Me.Label309.BackColor = System.Drawing.Color.Transparent
        Me.Label309.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label309.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label309.Location = New System.Drawing.Point(3, 276)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(163, 55)
        Me.Label309.TabIndex = 390
        Me.Label309.Text = "The color codes are located in the install directory (*.png files)"
        Me.Label309.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox15
        '
        Me.PictureBox15.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PictureBox15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox15.Location = New System.Drawing.Point(-1, 25)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(270, 247)
        Me.PictureBox15.TabIndex = 389
        Me.PictureBox15.TabStop = False
        '
        'Label310
        '
        Me.Label310.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label310.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label310.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label310.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label310.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label310.Location = New System.Drawing.Point(0, 0)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(270, 19)
        Me.Label310.TabIndex = 42
        Me.Label310.Text = "IPF Color Codes"
        Me.Label310.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel46
        '
        Me.Panel46.Controls.Add(Me.NumericUpDown10)
        Me.Panel46.Controls.Add(Me.NumericUpDown11)
        Me.Panel46.Controls.Add(Me.NumericUpDown13)
        Me.Panel46.Controls.Add(Me.Button20)
        Me.Panel46.Controls.Add(Me.Button21)
        Me.Panel46.Controls.Add(Me.Label28)
        Me.Panel46.Controls.Add(Me.CheckBox1)
        Me.Panel46.Controls.Add(Me.NumericUpDown14)
        Me.Panel46.Controls.Add(Me.Label306)
        Me.Panel46.Controls.Add(Me.Label307)
        Me.Panel46.Location = New System.Drawing.Point(8, 8)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(270, 142)
        Me.Panel46.TabIndex = 320
        '
        'NumericUpDown10
        '
        Me.NumericUpDown10.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown10.Location = New System.Drawing.Point(159, 56)
        Me.NumericUpDown10.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown10.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown10.Name = "NumericUpDown10"
        Me.NumericUpDown10.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDown10.TabIndex = 135
        Me.NumericUpDown10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown10.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown11
        '
        Me.NumericUpDown11.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown11.Location = New System.Drawing.Point(50, 56)
        Me.NumericUpDown11.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown11.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown11.Name = "NumericUpDown11"
        Me.NumericUpDown11.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDown11.TabIndex = 134
        Me.NumericUpDown11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumericUpDown13
        '
        Me.NumericUpDown13.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown13.Location = New System.Drawing.Point(104, 56)
        Me.NumericUpDown13.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown13.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown13.Name = "NumericUpDown13"
        Me.NumericUpDown13.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDown13.TabIndex = 133
        Me.NumericUpDown13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button20.BackgroundImage = CType(resources.GetObject("Button20.BackgroundImage"), System.Drawing.Image)
        Me.Button20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button20.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button20.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Button20.FlatAppearance.BorderSize = 0
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Location = New System.Drawing.Point(246, 19)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(24, 123)
        Me.Button20.TabIndex = 122
        Me.Button20.UseVisualStyleBackColor = False
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(11, 84)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(24, 23)
        Me.Button21.TabIndex = 124
        Me.Button21.Text = "Button21"
        Me.Button21.UseVisualStyleBackColor = True
        Me.Button21.Visible = False
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label28.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label28.Location = New System.Drawing.Point(0, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(270, 19)
        Me.Label28.TabIndex = 42
        Me.Label28.Text = "Inverse Pole Figure Maps"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox1.Location = New System.Drawing.Point(11, 113)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(145, 19)
        Me.CheckBox1.TabIndex = 123
        Me.CheckBox1.Text = "Add Grain Boundaries"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'NumericUpDown14
        '
        Me.NumericUpDown14.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown14.Location = New System.Drawing.Point(159, 87)
        Me.NumericUpDown14.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown14.Name = "NumericUpDown14"
        Me.NumericUpDown14.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDown14.TabIndex = 59
        Me.NumericUpDown14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown14.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label306
        '
        Me.Label306.AutoSize = True
        Me.Label306.BackColor = System.Drawing.Color.Transparent
        Me.Label306.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label306.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label306.Location = New System.Drawing.Point(108, 89)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(42, 15)
        Me.Label306.TabIndex = 88
        Me.Label306.Text = "Phase:"
        '
        'Label307
        '
        Me.Label307.AutoSize = True
        Me.Label307.BackColor = System.Drawing.Color.Transparent
        Me.Label307.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label307.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label307.Location = New System.Drawing.Point(13, 37)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(93, 15)
        Me.Label307.TabIndex = 86
        Me.Label307.Text = "Projection Axis:"
        '
        'E_3D_GND
        '
        Me.E_3D_GND.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.E_3D_GND.Controls.Add(Me.Panel8)
        Me.E_3D_GND.Location = New System.Drawing.Point(140, 4)
        Me.E_3D_GND.Name = "E_3D_GND"
        Me.E_3D_GND.Size = New System.Drawing.Size(286, 817)
        Me.E_3D_GND.TabIndex = 37
        Me.E_3D_GND.Text = "GND"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.btn_gnd_to_vtk)
        Me.Panel8.Controls.Add(Me.CB_ExportGND)
        Me.Panel8.Controls.Add(Me.btn_GND)
        Me.Panel8.Controls.Add(Me.Label2)
        Me.Panel8.Controls.Add(Me.NUD_GND_AngMax)
        Me.Panel8.Controls.Add(Me.Label36)
        Me.Panel8.Controls.Add(Me.NUD_GND_Smooth)
        Me.Panel8.Controls.Add(Me.Label34)
        Me.Panel8.Controls.Add(Me.NUD_GND_AngMin)
        Me.Panel8.Location = New System.Drawing.Point(6, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(270, 278)
        Me.Panel8.TabIndex = 323
        '
        'btn_gnd_to_vtk
        '
        Me.btn_gnd_to_vtk.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_gnd_to_vtk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_gnd_to_vtk.FlatAppearance.BorderSize = 0
        Me.btn_gnd_to_vtk.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_gnd_to_vtk.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_gnd_to_vtk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_gnd_to_vtk.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_gnd_to_vtk.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_gnd_to_vtk.Location = New System.Drawing.Point(18, 192)
        Me.btn_gnd_to_vtk.Name = "btn_gnd_to_vtk"
        Me.btn_gnd_to_vtk.Size = New System.Drawing.Size(135, 48)
        Me.btn_gnd_to_vtk.TabIndex = 327
        Me.btn_gnd_to_vtk.Text = "Write VTK"
        Me.btn_gnd_to_vtk.UseVisualStyleBackColor = False
        '
        'CB_ExportGND
        '
        Me.CB_ExportGND.AutoSize = True
        Me.CB_ExportGND.Checked = True
        Me.CB_ExportGND.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_ExportGND.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ExportGND.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ExportGND.Location = New System.Drawing.Point(18, 149)
        Me.CB_ExportGND.Name = "CB_ExportGND"
        Me.CB_ExportGND.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_ExportGND.Size = New System.Drawing.Size(135, 23)
        Me.CB_ExportGND.TabIndex = 321
        Me.CB_ExportGND.Text = "Export Data File"
        Me.CB_ExportGND.UseVisualStyleBackColor = True
        '
        'btn_GND
        '
        Me.btn_GND.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_GND.BackgroundImage = CType(resources.GetObject("btn_GND.BackgroundImage"), System.Drawing.Image)
        Me.btn_GND.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_GND.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_GND.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_GND.FlatAppearance.BorderSize = 0
        Me.btn_GND.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_GND.Location = New System.Drawing.Point(246, 19)
        Me.btn_GND.Name = "btn_GND"
        Me.btn_GND.Size = New System.Drawing.Size(24, 259)
        Me.btn_GND.TabIndex = 122
        Me.btn_GND.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(270, 19)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Options"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_GND_AngMax
        '
        Me.NUD_GND_AngMax.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_GND_AngMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_GND_AngMax.DecimalPlaces = 1
        Me.NUD_GND_AngMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_GND_AngMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_GND_AngMax.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_GND_AngMax.Location = New System.Drawing.Point(101, 57)
        Me.NUD_GND_AngMax.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_GND_AngMax.Name = "NUD_GND_AngMax"
        Me.NUD_GND_AngMax.Size = New System.Drawing.Size(78, 20)
        Me.NUD_GND_AngMax.TabIndex = 316
        Me.NUD_GND_AngMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_GND_AngMax.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label36.Location = New System.Drawing.Point(14, 29)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(220, 18)
        Me.Label36.TabIndex = 318
        Me.Label36.Text = "Min / Max Disorientation Angle (°):"
        '
        'NUD_GND_Smooth
        '
        Me.NUD_GND_Smooth.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_GND_Smooth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_GND_Smooth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_GND_Smooth.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_GND_Smooth.Location = New System.Drawing.Point(133, 109)
        Me.NUD_GND_Smooth.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_GND_Smooth.Name = "NUD_GND_Smooth"
        Me.NUD_GND_Smooth.Size = New System.Drawing.Size(48, 20)
        Me.NUD_GND_Smooth.TabIndex = 316
        Me.NUD_GND_Smooth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_GND_Smooth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(15, 111)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(112, 18)
        Me.Label34.TabIndex = 318
        Me.Label34.Text = "Smoothing level:"
        '
        'NUD_GND_AngMin
        '
        Me.NUD_GND_AngMin.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_GND_AngMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_GND_AngMin.DecimalPlaces = 1
        Me.NUD_GND_AngMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_GND_AngMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_GND_AngMin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_GND_AngMin.Location = New System.Drawing.Point(17, 57)
        Me.NUD_GND_AngMin.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_GND_AngMin.Name = "NUD_GND_AngMin"
        Me.NUD_GND_AngMin.Size = New System.Drawing.Size(78, 20)
        Me.NUD_GND_AngMin.TabIndex = 316
        Me.NUD_GND_AngMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'E_3D_Boundaries
        '
        Me.E_3D_Boundaries.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.E_3D_Boundaries.Location = New System.Drawing.Point(140, 4)
        Me.E_3D_Boundaries.Name = "E_3D_Boundaries"
        Me.E_3D_Boundaries.Size = New System.Drawing.Size(286, 817)
        Me.E_3D_Boundaries.TabIndex = 38
        Me.E_3D_Boundaries.Text = "Boundaries"
        '
        'E_3D_Grains
        '
        Me.E_3D_Grains.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.E_3D_Grains.Controls.Add(Me.Btn_GrDetect)
        Me.E_3D_Grains.Controls.Add(Me.Label37)
        Me.E_3D_Grains.Controls.Add(Me.NUD_GrTolAng)
        Me.E_3D_Grains.Controls.Add(Me.lbl_nbgrains)
        Me.E_3D_Grains.Controls.Add(Me.Label38)
        Me.E_3D_Grains.Location = New System.Drawing.Point(140, 4)
        Me.E_3D_Grains.Name = "E_3D_Grains"
        Me.E_3D_Grains.Size = New System.Drawing.Size(286, 817)
        Me.E_3D_Grains.TabIndex = 39
        Me.E_3D_Grains.Text = "Grains"
        '
        'Btn_GrDetect
        '
        Me.Btn_GrDetect.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_GrDetect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_GrDetect.FlatAppearance.BorderSize = 0
        Me.Btn_GrDetect.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_GrDetect.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_GrDetect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_GrDetect.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_GrDetect.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Btn_GrDetect.Location = New System.Drawing.Point(190, 378)
        Me.Btn_GrDetect.Name = "Btn_GrDetect"
        Me.Btn_GrDetect.Size = New System.Drawing.Size(60, 48)
        Me.Btn_GrDetect.TabIndex = 326
        Me.Btn_GrDetect.UseVisualStyleBackColor = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(168, 429)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(54, 19)
        Me.Label37.TabIndex = 327
        Me.Label37.Text = "Detect"
        '
        'NUD_GrTolAng
        '
        Me.NUD_GrTolAng.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_GrTolAng.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_GrTolAng.DecimalPlaces = 1
        Me.NUD_GrTolAng.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_GrTolAng.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_GrTolAng.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_GrTolAng.Location = New System.Drawing.Point(190, 328)
        Me.NUD_GrTolAng.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_GrTolAng.Name = "NUD_GrTolAng"
        Me.NUD_GrTolAng.Size = New System.Drawing.Size(78, 20)
        Me.NUD_GrTolAng.TabIndex = 323
        Me.NUD_GrTolAng.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_GrTolAng.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'lbl_nbgrains
        '
        Me.lbl_nbgrains.AutoSize = True
        Me.lbl_nbgrains.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nbgrains.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_nbgrains.Location = New System.Drawing.Point(21, 475)
        Me.lbl_nbgrains.Name = "lbl_nbgrains"
        Me.lbl_nbgrains.Size = New System.Drawing.Size(71, 18)
        Me.lbl_nbgrains.TabIndex = 324
        Me.lbl_nbgrains.Text = "Nb Grains:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(21, 328)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(164, 18)
        Me.Label38.TabIndex = 325
        Me.Label38.Text = "Grain Tolerance Angle (°):"
        '
        'E_3D_Statistics
        '
        Me.E_3D_Statistics.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.E_3D_Statistics.Location = New System.Drawing.Point(140, 4)
        Me.E_3D_Statistics.Name = "E_3D_Statistics"
        Me.E_3D_Statistics.Size = New System.Drawing.Size(286, 817)
        Me.E_3D_Statistics.TabIndex = 40
        Me.E_3D_Statistics.Text = "Statistics"
        '
        'E_3D_View
        '
        Me.E_3D_View.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.E_3D_View.Controls.Add(Me.FlowLayoutPanel9)
        Me.E_3D_View.Controls.Add(Me.Panel73)
        Me.E_3D_View.Location = New System.Drawing.Point(140, 4)
        Me.E_3D_View.Name = "E_3D_View"
        Me.E_3D_View.Size = New System.Drawing.Size(286, 817)
        Me.E_3D_View.TabIndex = 41
        Me.E_3D_View.Text = "View"
        '
        'FlowLayoutPanel9
        '
        Me.FlowLayoutPanel9.Controls.Add(Me.Pn_Full3D)
        Me.FlowLayoutPanel9.Controls.Add(Me.Pn_pseudo3D)
        Me.FlowLayoutPanel9.Controls.Add(Me.pn_sectionsonly)
        Me.FlowLayoutPanel9.Controls.Add(Me.Panel69)
        Me.FlowLayoutPanel9.Location = New System.Drawing.Point(4, 122)
        Me.FlowLayoutPanel9.Name = "FlowLayoutPanel9"
        Me.FlowLayoutPanel9.Size = New System.Drawing.Size(279, 547)
        Me.FlowLayoutPanel9.TabIndex = 256
        '
        'Pn_Full3D
        '
        Me.Pn_Full3D.Controls.Add(Me.NUD_Scale_ODF)
        Me.Pn_Full3D.Controls.Add(Me.Label45)
        Me.Pn_Full3D.Location = New System.Drawing.Point(3, 3)
        Me.Pn_Full3D.Name = "Pn_Full3D"
        Me.Pn_Full3D.Size = New System.Drawing.Size(271, 43)
        Me.Pn_Full3D.TabIndex = 254
        '
        'NUD_Scale_ODF
        '
        Me.NUD_Scale_ODF.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Scale_ODF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Scale_ODF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Scale_ODF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Scale_ODF.Location = New System.Drawing.Point(142, 9)
        Me.NUD_Scale_ODF.Minimum = New Decimal(New Integer() {35, 0, 0, 0})
        Me.NUD_Scale_ODF.Name = "NUD_Scale_ODF"
        Me.NUD_Scale_ODF.Size = New System.Drawing.Size(53, 20)
        Me.NUD_Scale_ODF.TabIndex = 245
        Me.NUD_Scale_ODF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Scale_ODF.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label45.Location = New System.Drawing.Point(13, 9)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(119, 18)
        Me.Label45.TabIndex = 244
        Me.Label45.Text = "Plot only from (%):"
        '
        'Pn_pseudo3D
        '
        Me.Pn_pseudo3D.Controls.Add(Me.RB_P3D_phi2)
        Me.Pn_pseudo3D.Controls.Add(Me.Label39)
        Me.Pn_pseudo3D.Controls.Add(Me.NUD_Pseudo_Zpos)
        Me.Pn_pseudo3D.Controls.Add(Me.NUD_elevation)
        Me.Pn_pseudo3D.Controls.Add(Me.RB_P3D_phi)
        Me.Pn_pseudo3D.Controls.Add(Me.NUD_SphereDiam)
        Me.Pn_pseudo3D.Controls.Add(Me.NUD_Pseudo_Xpos)
        Me.Pn_pseudo3D.Controls.Add(Me.RB_P3D_phi1)
        Me.Pn_pseudo3D.Controls.Add(Me.NUD_Pseudo_Ypos)
        Me.Pn_pseudo3D.Controls.Add(Me.Label42)
        Me.Pn_pseudo3D.Controls.Add(Me.BTN_P3D_phi2)
        Me.Pn_pseudo3D.Controls.Add(Me.BTN_P3D_phi1)
        Me.Pn_pseudo3D.Controls.Add(Me.BTN_P3D_phi0)
        Me.Pn_pseudo3D.Location = New System.Drawing.Point(3, 52)
        Me.Pn_pseudo3D.Name = "Pn_pseudo3D"
        Me.Pn_pseudo3D.Size = New System.Drawing.Size(271, 202)
        Me.Pn_pseudo3D.TabIndex = 253
        '
        'RB_P3D_phi2
        '
        Me.RB_P3D_phi2.AutoSize = True
        Me.RB_P3D_phi2.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_P3D_phi2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_P3D_phi2.Location = New System.Drawing.Point(15, 94)
        Me.RB_P3D_phi2.Name = "RB_P3D_phi2"
        Me.RB_P3D_phi2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_P3D_phi2.Size = New System.Drawing.Size(60, 22)
        Me.RB_P3D_phi2.TabIndex = 319
        Me.RB_P3D_phi2.Text = "Z-pos"
        Me.RB_P3D_phi2.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label39.Location = New System.Drawing.Point(56, 134)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(123, 18)
        Me.Label39.TabIndex = 240
        Me.Label39.Text = "ODF Lentgh (3-16):"
        '
        'NUD_Pseudo_Zpos
        '
        Me.NUD_Pseudo_Zpos.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Pseudo_Zpos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Pseudo_Zpos.DecimalPlaces = 3
        Me.NUD_Pseudo_Zpos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Pseudo_Zpos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Pseudo_Zpos.Location = New System.Drawing.Point(84, 96)
        Me.NUD_Pseudo_Zpos.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Pseudo_Zpos.Name = "NUD_Pseudo_Zpos"
        Me.NUD_Pseudo_Zpos.Size = New System.Drawing.Size(101, 20)
        Me.NUD_Pseudo_Zpos.TabIndex = 314
        Me.NUD_Pseudo_Zpos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_elevation
        '
        Me.NUD_elevation.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_elevation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_elevation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_elevation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_elevation.Location = New System.Drawing.Point(187, 162)
        Me.NUD_elevation.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_elevation.Name = "NUD_elevation"
        Me.NUD_elevation.Size = New System.Drawing.Size(46, 20)
        Me.NUD_elevation.TabIndex = 243
        Me.NUD_elevation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_elevation.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'RB_P3D_phi
        '
        Me.RB_P3D_phi.AutoSize = True
        Me.RB_P3D_phi.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_P3D_phi.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_P3D_phi.Location = New System.Drawing.Point(15, 56)
        Me.RB_P3D_phi.Name = "RB_P3D_phi"
        Me.RB_P3D_phi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_P3D_phi.Size = New System.Drawing.Size(60, 22)
        Me.RB_P3D_phi.TabIndex = 318
        Me.RB_P3D_phi.Text = "Y-pos"
        Me.RB_P3D_phi.UseVisualStyleBackColor = True
        '
        'NUD_SphereDiam
        '
        Me.NUD_SphereDiam.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SphereDiam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_SphereDiam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SphereDiam.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SphereDiam.Location = New System.Drawing.Point(187, 134)
        Me.NUD_SphereDiam.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_SphereDiam.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_SphereDiam.Name = "NUD_SphereDiam"
        Me.NUD_SphereDiam.Size = New System.Drawing.Size(46, 20)
        Me.NUD_SphereDiam.TabIndex = 242
        Me.NUD_SphereDiam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SphereDiam.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'NUD_Pseudo_Xpos
        '
        Me.NUD_Pseudo_Xpos.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Pseudo_Xpos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Pseudo_Xpos.DecimalPlaces = 3
        Me.NUD_Pseudo_Xpos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Pseudo_Xpos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Pseudo_Xpos.Location = New System.Drawing.Point(84, 20)
        Me.NUD_Pseudo_Xpos.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Pseudo_Xpos.Name = "NUD_Pseudo_Xpos"
        Me.NUD_Pseudo_Xpos.Size = New System.Drawing.Size(101, 20)
        Me.NUD_Pseudo_Xpos.TabIndex = 312
        Me.NUD_Pseudo_Xpos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RB_P3D_phi1
        '
        Me.RB_P3D_phi1.AutoSize = True
        Me.RB_P3D_phi1.Checked = True
        Me.RB_P3D_phi1.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_P3D_phi1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_P3D_phi1.Location = New System.Drawing.Point(15, 18)
        Me.RB_P3D_phi1.Name = "RB_P3D_phi1"
        Me.RB_P3D_phi1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_P3D_phi1.Size = New System.Drawing.Size(60, 22)
        Me.RB_P3D_phi1.TabIndex = 317
        Me.RB_P3D_phi1.TabStop = True
        Me.RB_P3D_phi1.Text = "X-pos"
        Me.RB_P3D_phi1.UseVisualStyleBackColor = True
        '
        'NUD_Pseudo_Ypos
        '
        Me.NUD_Pseudo_Ypos.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Pseudo_Ypos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Pseudo_Ypos.DecimalPlaces = 3
        Me.NUD_Pseudo_Ypos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Pseudo_Ypos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Pseudo_Ypos.Location = New System.Drawing.Point(84, 58)
        Me.NUD_Pseudo_Ypos.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Pseudo_Ypos.Name = "NUD_Pseudo_Ypos"
        Me.NUD_Pseudo_Ypos.Size = New System.Drawing.Size(101, 20)
        Me.NUD_Pseudo_Ypos.TabIndex = 313
        Me.NUD_Pseudo_Ypos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label42.Location = New System.Drawing.Point(49, 162)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(135, 18)
        Me.Label42.TabIndex = 241
        Me.Label42.Text = "Maximum Elevation:"
        '
        'BTN_P3D_phi2
        '
        Me.BTN_P3D_phi2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BTN_P3D_phi2.FlatAppearance.BorderSize = 0
        Me.BTN_P3D_phi2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BTN_P3D_phi2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BTN_P3D_phi2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_P3D_phi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_P3D_phi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.BTN_P3D_phi2.Location = New System.Drawing.Point(198, 89)
        Me.BTN_P3D_phi2.Name = "BTN_P3D_phi2"
        Me.BTN_P3D_phi2.Size = New System.Drawing.Size(35, 35)
        Me.BTN_P3D_phi2.TabIndex = 102
        Me.BTN_P3D_phi2.UseVisualStyleBackColor = True
        '
        'BTN_P3D_phi1
        '
        Me.BTN_P3D_phi1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BTN_P3D_phi1.FlatAppearance.BorderSize = 0
        Me.BTN_P3D_phi1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BTN_P3D_phi1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BTN_P3D_phi1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_P3D_phi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_P3D_phi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.BTN_P3D_phi1.Location = New System.Drawing.Point(198, 13)
        Me.BTN_P3D_phi1.Name = "BTN_P3D_phi1"
        Me.BTN_P3D_phi1.Size = New System.Drawing.Size(35, 35)
        Me.BTN_P3D_phi1.TabIndex = 102
        Me.BTN_P3D_phi1.UseVisualStyleBackColor = True
        '
        'BTN_P3D_phi0
        '
        Me.BTN_P3D_phi0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BTN_P3D_phi0.FlatAppearance.BorderSize = 0
        Me.BTN_P3D_phi0.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BTN_P3D_phi0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BTN_P3D_phi0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_P3D_phi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_P3D_phi0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.BTN_P3D_phi0.Location = New System.Drawing.Point(198, 51)
        Me.BTN_P3D_phi0.Name = "BTN_P3D_phi0"
        Me.BTN_P3D_phi0.Size = New System.Drawing.Size(35, 35)
        Me.BTN_P3D_phi0.TabIndex = 102
        Me.BTN_P3D_phi0.UseVisualStyleBackColor = True
        '
        'pn_sectionsonly
        '
        Me.pn_sectionsonly.Controls.Add(Me.CB_MZ)
        Me.pn_sectionsonly.Controls.Add(Me.CB_MY)
        Me.pn_sectionsonly.Controls.Add(Me.CB_MX)
        Me.pn_sectionsonly.Controls.Add(Me.CB_PZ)
        Me.pn_sectionsonly.Controls.Add(Me.CB_PY)
        Me.pn_sectionsonly.Controls.Add(Me.CB_PX)
        Me.pn_sectionsonly.Controls.Add(Me.NUD_SecOnl_Zneg)
        Me.pn_sectionsonly.Controls.Add(Me.NUD_SecOnl_Zpos)
        Me.pn_sectionsonly.Controls.Add(Me.NUD_SecOnl_Xneg)
        Me.pn_sectionsonly.Controls.Add(Me.Btn_Animphi2)
        Me.pn_sectionsonly.Controls.Add(Me.NUD_SecOnl_Xpos)
        Me.pn_sectionsonly.Controls.Add(Me.NUD_SecOnl_Yneg)
        Me.pn_sectionsonly.Controls.Add(Me.Btn_Animphi0)
        Me.pn_sectionsonly.Controls.Add(Me.NUD_SecOnl_Ypos)
        Me.pn_sectionsonly.Controls.Add(Me.Btn_Animphi1)
        Me.pn_sectionsonly.Location = New System.Drawing.Point(3, 260)
        Me.pn_sectionsonly.Name = "pn_sectionsonly"
        Me.pn_sectionsonly.Size = New System.Drawing.Size(271, 197)
        Me.pn_sectionsonly.TabIndex = 252
        Me.pn_sectionsonly.Visible = False
        '
        'CB_MZ
        '
        Me.CB_MZ.AutoSize = True
        Me.CB_MZ.Checked = True
        Me.CB_MZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_MZ.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_MZ.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_MZ.Location = New System.Drawing.Point(14, 158)
        Me.CB_MZ.Name = "CB_MZ"
        Me.CB_MZ.Size = New System.Drawing.Size(65, 22)
        Me.CB_MZ.TabIndex = 141
        Me.CB_MZ.Text = "-Z-pos"
        Me.CB_MZ.UseVisualStyleBackColor = True
        '
        'CB_MY
        '
        Me.CB_MY.AutoSize = True
        Me.CB_MY.Checked = True
        Me.CB_MY.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_MY.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_MY.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_MY.Location = New System.Drawing.Point(14, 129)
        Me.CB_MY.Name = "CB_MY"
        Me.CB_MY.Size = New System.Drawing.Size(65, 22)
        Me.CB_MY.TabIndex = 141
        Me.CB_MY.Text = "-Y-pos"
        Me.CB_MY.UseVisualStyleBackColor = True
        '
        'CB_MX
        '
        Me.CB_MX.AutoSize = True
        Me.CB_MX.Checked = True
        Me.CB_MX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_MX.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_MX.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_MX.Location = New System.Drawing.Point(14, 100)
        Me.CB_MX.Name = "CB_MX"
        Me.CB_MX.Size = New System.Drawing.Size(65, 22)
        Me.CB_MX.TabIndex = 141
        Me.CB_MX.Text = "-X-pos"
        Me.CB_MX.UseVisualStyleBackColor = True
        '
        'CB_PZ
        '
        Me.CB_PZ.AutoSize = True
        Me.CB_PZ.Checked = True
        Me.CB_PZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_PZ.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_PZ.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_PZ.Location = New System.Drawing.Point(14, 71)
        Me.CB_PZ.Name = "CB_PZ"
        Me.CB_PZ.Size = New System.Drawing.Size(69, 22)
        Me.CB_PZ.TabIndex = 141
        Me.CB_PZ.Text = "+Z-pos"
        Me.CB_PZ.UseVisualStyleBackColor = True
        '
        'CB_PY
        '
        Me.CB_PY.AutoSize = True
        Me.CB_PY.Checked = True
        Me.CB_PY.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_PY.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_PY.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_PY.Location = New System.Drawing.Point(14, 42)
        Me.CB_PY.Name = "CB_PY"
        Me.CB_PY.Size = New System.Drawing.Size(69, 22)
        Me.CB_PY.TabIndex = 141
        Me.CB_PY.Text = "+Y-pos"
        Me.CB_PY.UseVisualStyleBackColor = True
        '
        'CB_PX
        '
        Me.CB_PX.AutoSize = True
        Me.CB_PX.Checked = True
        Me.CB_PX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_PX.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_PX.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_PX.Location = New System.Drawing.Point(14, 13)
        Me.CB_PX.Name = "CB_PX"
        Me.CB_PX.Size = New System.Drawing.Size(69, 22)
        Me.CB_PX.TabIndex = 141
        Me.CB_PX.Text = "+X-pos"
        Me.CB_PX.UseVisualStyleBackColor = True
        '
        'NUD_SecOnl_Zneg
        '
        Me.NUD_SecOnl_Zneg.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SecOnl_Zneg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_SecOnl_Zneg.DecimalPlaces = 3
        Me.NUD_SecOnl_Zneg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SecOnl_Zneg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SecOnl_Zneg.Location = New System.Drawing.Point(87, 159)
        Me.NUD_SecOnl_Zneg.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_SecOnl_Zneg.Name = "NUD_SecOnl_Zneg"
        Me.NUD_SecOnl_Zneg.Size = New System.Drawing.Size(101, 20)
        Me.NUD_SecOnl_Zneg.TabIndex = 314
        Me.NUD_SecOnl_Zneg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_SecOnl_Zpos
        '
        Me.NUD_SecOnl_Zpos.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SecOnl_Zpos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_SecOnl_Zpos.DecimalPlaces = 3
        Me.NUD_SecOnl_Zpos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SecOnl_Zpos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SecOnl_Zpos.Location = New System.Drawing.Point(87, 72)
        Me.NUD_SecOnl_Zpos.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_SecOnl_Zpos.Name = "NUD_SecOnl_Zpos"
        Me.NUD_SecOnl_Zpos.Size = New System.Drawing.Size(101, 20)
        Me.NUD_SecOnl_Zpos.TabIndex = 314
        Me.NUD_SecOnl_Zpos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_SecOnl_Xneg
        '
        Me.NUD_SecOnl_Xneg.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SecOnl_Xneg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_SecOnl_Xneg.DecimalPlaces = 3
        Me.NUD_SecOnl_Xneg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SecOnl_Xneg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SecOnl_Xneg.Location = New System.Drawing.Point(87, 101)
        Me.NUD_SecOnl_Xneg.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_SecOnl_Xneg.Name = "NUD_SecOnl_Xneg"
        Me.NUD_SecOnl_Xneg.Size = New System.Drawing.Size(101, 20)
        Me.NUD_SecOnl_Xneg.TabIndex = 312
        Me.NUD_SecOnl_Xneg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Btn_Animphi2
        '
        Me.Btn_Animphi2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Animphi2.FlatAppearance.BorderSize = 0
        Me.Btn_Animphi2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Animphi2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Animphi2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Animphi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Animphi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Btn_Animphi2.Location = New System.Drawing.Point(204, 65)
        Me.Btn_Animphi2.Name = "Btn_Animphi2"
        Me.Btn_Animphi2.Size = New System.Drawing.Size(35, 35)
        Me.Btn_Animphi2.TabIndex = 102
        Me.Btn_Animphi2.UseVisualStyleBackColor = True
        '
        'NUD_SecOnl_Xpos
        '
        Me.NUD_SecOnl_Xpos.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SecOnl_Xpos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_SecOnl_Xpos.DecimalPlaces = 3
        Me.NUD_SecOnl_Xpos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SecOnl_Xpos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SecOnl_Xpos.Location = New System.Drawing.Point(87, 14)
        Me.NUD_SecOnl_Xpos.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_SecOnl_Xpos.Name = "NUD_SecOnl_Xpos"
        Me.NUD_SecOnl_Xpos.Size = New System.Drawing.Size(101, 20)
        Me.NUD_SecOnl_Xpos.TabIndex = 312
        Me.NUD_SecOnl_Xpos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_SecOnl_Yneg
        '
        Me.NUD_SecOnl_Yneg.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SecOnl_Yneg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_SecOnl_Yneg.DecimalPlaces = 3
        Me.NUD_SecOnl_Yneg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SecOnl_Yneg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SecOnl_Yneg.Location = New System.Drawing.Point(87, 130)
        Me.NUD_SecOnl_Yneg.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_SecOnl_Yneg.Name = "NUD_SecOnl_Yneg"
        Me.NUD_SecOnl_Yneg.Size = New System.Drawing.Size(101, 20)
        Me.NUD_SecOnl_Yneg.TabIndex = 313
        Me.NUD_SecOnl_Yneg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Btn_Animphi0
        '
        Me.Btn_Animphi0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Animphi0.FlatAppearance.BorderSize = 0
        Me.Btn_Animphi0.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Animphi0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Animphi0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Animphi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Animphi0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Btn_Animphi0.Location = New System.Drawing.Point(204, 36)
        Me.Btn_Animphi0.Name = "Btn_Animphi0"
        Me.Btn_Animphi0.Size = New System.Drawing.Size(35, 35)
        Me.Btn_Animphi0.TabIndex = 102
        Me.Btn_Animphi0.UseVisualStyleBackColor = True
        '
        'NUD_SecOnl_Ypos
        '
        Me.NUD_SecOnl_Ypos.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SecOnl_Ypos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_SecOnl_Ypos.DecimalPlaces = 3
        Me.NUD_SecOnl_Ypos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SecOnl_Ypos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SecOnl_Ypos.Location = New System.Drawing.Point(87, 43)
        Me.NUD_SecOnl_Ypos.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_SecOnl_Ypos.Name = "NUD_SecOnl_Ypos"
        Me.NUD_SecOnl_Ypos.Size = New System.Drawing.Size(101, 20)
        Me.NUD_SecOnl_Ypos.TabIndex = 313
        Me.NUD_SecOnl_Ypos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Btn_Animphi1
        '
        Me.Btn_Animphi1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Animphi1.FlatAppearance.BorderSize = 0
        Me.Btn_Animphi1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Animphi1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Animphi1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Animphi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Animphi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Btn_Animphi1.Location = New System.Drawing.Point(204, 7)
        Me.Btn_Animphi1.Name = "Btn_Animphi1"
        Me.Btn_Animphi1.Size = New System.Drawing.Size(35, 35)
        Me.Btn_Animphi1.TabIndex = 102
        Me.Btn_Animphi1.UseVisualStyleBackColor = True
        '
        'Panel69
        '
        Me.Panel69.Controls.Add(Me.btn_redraw)
        Me.Panel69.Controls.Add(Me.Label46)
        Me.Panel69.Controls.Add(Me.btn_savepng)
        Me.Panel69.Controls.Add(Me.Label48)
        Me.Panel69.Location = New System.Drawing.Point(3, 463)
        Me.Panel69.Name = "Panel69"
        Me.Panel69.Size = New System.Drawing.Size(271, 77)
        Me.Panel69.TabIndex = 255
        '
        'btn_redraw
        '
        Me.btn_redraw.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_redraw.FlatAppearance.BorderSize = 0
        Me.btn_redraw.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_redraw.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_redraw.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_redraw.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw.Location = New System.Drawing.Point(186, 4)
        Me.btn_redraw.Name = "btn_redraw"
        Me.btn_redraw.Size = New System.Drawing.Size(60, 48)
        Me.btn_redraw.TabIndex = 104
        Me.btn_redraw.UseVisualStyleBackColor = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label46.Location = New System.Drawing.Point(93, 51)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(86, 19)
        Me.Label46.TabIndex = 142
        Me.Label46.Text = "Save Image"
        '
        'btn_savepng
        '
        Me.btn_savepng.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_savepng.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_savepng.FlatAppearance.BorderSize = 0
        Me.btn_savepng.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_savepng.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_savepng.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_savepng.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_savepng.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_savepng.Location = New System.Drawing.Point(106, 4)
        Me.btn_savepng.Name = "btn_savepng"
        Me.btn_savepng.Size = New System.Drawing.Size(60, 48)
        Me.btn_savepng.TabIndex = 105
        Me.btn_savepng.UseVisualStyleBackColor = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label48.Location = New System.Drawing.Point(194, 51)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(45, 19)
        Me.Label48.TabIndex = 143
        Me.Label48.Text = "Draw"
        '
        'Panel73
        '
        Me.Panel73.Controls.Add(Me.CB_Tran_Unindex)
        Me.Panel73.Controls.Add(Me.Label40)
        Me.Panel73.Controls.Add(Me.CB_drawmode)
        Me.Panel73.Controls.Add(Me.CB_Sample_Axis)
        Me.Panel73.Controls.Add(Me.CB_Board_Axis)
        Me.Panel73.Controls.Add(Me.CB_ShowGrid)
        Me.Panel73.Location = New System.Drawing.Point(7, 11)
        Me.Panel73.Name = "Panel73"
        Me.Panel73.Size = New System.Drawing.Size(271, 105)
        Me.Panel73.TabIndex = 152
        '
        'CB_Tran_Unindex
        '
        Me.CB_Tran_Unindex.AutoSize = True
        Me.CB_Tran_Unindex.Checked = True
        Me.CB_Tran_Unindex.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Tran_Unindex.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Tran_Unindex.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Tran_Unindex.Location = New System.Drawing.Point(120, 72)
        Me.CB_Tran_Unindex.Name = "CB_Tran_Unindex"
        Me.CB_Tran_Unindex.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_Tran_Unindex.Size = New System.Drawing.Size(135, 23)
        Me.CB_Tran_Unindex.TabIndex = 251
        Me.CB_Tran_Unindex.Text = "Hide Unindexed"
        Me.CB_Tran_Unindex.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label40.Location = New System.Drawing.Point(13, 18)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(109, 18)
        Me.Label40.TabIndex = 238
        Me.Label40.Text = "Drawing modes:"
        '
        'CB_drawmode
        '
        Me.CB_drawmode.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_drawmode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_drawmode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_drawmode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_drawmode.FormattingEnabled = True
        Me.CB_drawmode.Items.AddRange(New Object() {"Full 3D", "Sections Only", "Pseudo 3D"})
        Me.CB_drawmode.Location = New System.Drawing.Point(126, 17)
        Me.CB_drawmode.Name = "CB_drawmode"
        Me.CB_drawmode.Size = New System.Drawing.Size(107, 21)
        Me.CB_drawmode.TabIndex = 239
        '
        'CB_Sample_Axis
        '
        Me.CB_Sample_Axis.AutoSize = True
        Me.CB_Sample_Axis.Checked = True
        Me.CB_Sample_Axis.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Sample_Axis.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Sample_Axis.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Sample_Axis.Location = New System.Drawing.Point(146, 48)
        Me.CB_Sample_Axis.Name = "CB_Sample_Axis"
        Me.CB_Sample_Axis.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_Sample_Axis.Size = New System.Drawing.Size(109, 23)
        Me.CB_Sample_Axis.TabIndex = 141
        Me.CB_Sample_Axis.Text = "Sample Axis"
        Me.CB_Sample_Axis.UseVisualStyleBackColor = True
        '
        'CB_Board_Axis
        '
        Me.CB_Board_Axis.AutoSize = True
        Me.CB_Board_Axis.Checked = True
        Me.CB_Board_Axis.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Board_Axis.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Board_Axis.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Board_Axis.Location = New System.Drawing.Point(9, 48)
        Me.CB_Board_Axis.Name = "CB_Board_Axis"
        Me.CB_Board_Axis.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_Board_Axis.Size = New System.Drawing.Size(100, 23)
        Me.CB_Board_Axis.TabIndex = 141
        Me.CB_Board_Axis.Text = "Board Axis"
        Me.CB_Board_Axis.UseVisualStyleBackColor = True
        '
        'CB_ShowGrid
        '
        Me.CB_ShowGrid.AutoSize = True
        Me.CB_ShowGrid.Checked = True
        Me.CB_ShowGrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_ShowGrid.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowGrid.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowGrid.Location = New System.Drawing.Point(52, 72)
        Me.CB_ShowGrid.Name = "CB_ShowGrid"
        Me.CB_ShowGrid.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_ShowGrid.Size = New System.Drawing.Size(56, 23)
        Me.CB_ShowGrid.TabIndex = 141
        Me.CB_ShowGrid.Text = "Grid"
        Me.CB_ShowGrid.UseVisualStyleBackColor = True
        '
        'EBSD_Textures
        '
        Me.EBSD_Textures.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.EBSD_Textures.Controls.Add(Me.Btn_Export_ODF)
        Me.EBSD_Textures.Controls.Add(Me.Panel33)
        Me.EBSD_Textures.Controls.Add(Me.Panel67)
        Me.EBSD_Textures.Controls.Add(Me.Panel_Textures)
        Me.EBSD_Textures.Controls.Add(Me.Panel11)
        Me.EBSD_Textures.Location = New System.Drawing.Point(140, 4)
        Me.EBSD_Textures.Name = "EBSD_Textures"
        Me.EBSD_Textures.Size = New System.Drawing.Size(286, 817)
        Me.EBSD_Textures.TabIndex = 43
        Me.EBSD_Textures.Text = "Textures"
        '
        'Btn_Export_ODF
        '
        Me.Btn_Export_ODF.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Export_ODF.FlatAppearance.BorderSize = 0
        Me.Btn_Export_ODF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Export_ODF.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Export_ODF.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Export_ODF.Location = New System.Drawing.Point(9, 795)
        Me.Btn_Export_ODF.Name = "Btn_Export_ODF"
        Me.Btn_Export_ODF.Size = New System.Drawing.Size(270, 27)
        Me.Btn_Export_ODF.TabIndex = 468
        Me.Btn_Export_ODF.Text = "Export ODF"
        Me.Btn_Export_ODF.UseVisualStyleBackColor = False
        '
        'Panel33
        '
        Me.Panel33.Controls.Add(Me.Lbl_Z_Phi2_ebsd)
        Me.Panel33.Controls.Add(Me.Lbl_Y_Phi0_ebsd)
        Me.Panel33.Controls.Add(Me.NUD_CLMN_Rot_Axe_Z_ebsd)
        Me.Panel33.Controls.Add(Me.NUD_CLMN_Rot_Axe_Y_ebsd)
        Me.Panel33.Controls.Add(Me.NUD_CLMN_Rot_Axe_X_ebsd)
        Me.Panel33.Controls.Add(Me.NUD_CLMN_Rot_Angle_ebsd)
        Me.Panel33.Controls.Add(Me.Lbl_Rot_Axis_Angle_ebsd)
        Me.Panel33.Controls.Add(Me.Lbl_X_Phi1_ebsd)
        Me.Panel33.Controls.Add(Me.Rb_Euler_Angle_ebsd)
        Me.Panel33.Controls.Add(Me.Rb_Axis_Angle_ebsd)
        Me.Panel33.Controls.Add(Me.btn_rot_data)
        Me.Panel33.Controls.Add(Me.CB_create_atmROT)
        Me.Panel33.Controls.Add(Me.Label136)
        Me.Panel33.Location = New System.Drawing.Point(9, 600)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(270, 189)
        Me.Panel33.TabIndex = 383
        '
        'Lbl_Z_Phi2_ebsd
        '
        Me.Lbl_Z_Phi2_ebsd.AutoSize = True
        Me.Lbl_Z_Phi2_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Z_Phi2_ebsd.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Z_Phi2_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Z_Phi2_ebsd.Location = New System.Drawing.Point(26, 114)
        Me.Lbl_Z_Phi2_ebsd.Name = "Lbl_Z_Phi2_ebsd"
        Me.Lbl_Z_Phi2_ebsd.Size = New System.Drawing.Size(113, 15)
        Me.Lbl_Z_Phi2_ebsd.TabIndex = 150
        Me.Lbl_Z_Phi2_ebsd.Text = "Sample Rot. Axis Z:"
        Me.Lbl_Z_Phi2_ebsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Y_Phi0_ebsd
        '
        Me.Lbl_Y_Phi0_ebsd.AutoSize = True
        Me.Lbl_Y_Phi0_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Y_Phi0_ebsd.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Y_Phi0_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Y_Phi0_ebsd.Location = New System.Drawing.Point(27, 89)
        Me.Lbl_Y_Phi0_ebsd.Name = "Lbl_Y_Phi0_ebsd"
        Me.Lbl_Y_Phi0_ebsd.Size = New System.Drawing.Size(113, 15)
        Me.Lbl_Y_Phi0_ebsd.TabIndex = 149
        Me.Lbl_Y_Phi0_ebsd.Text = "Sample Rot. Axis Y:"
        Me.Lbl_Y_Phi0_ebsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_CLMN_Rot_Axe_Z_ebsd
        '
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Location = New System.Drawing.Point(151, 113)
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Name = "NUD_CLMN_Rot_Axe_Z_ebsd"
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Size = New System.Drawing.Size(65, 20)
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.TabIndex = 148
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_CLMN_Rot_Axe_Y_ebsd
        '
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Location = New System.Drawing.Point(151, 88)
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Name = "NUD_CLMN_Rot_Axe_Y_ebsd"
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Size = New System.Drawing.Size(65, 20)
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.TabIndex = 147
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_CLMN_Rot_Axe_X_ebsd
        '
        Me.NUD_CLMN_Rot_Axe_X_ebsd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CLMN_Rot_Axe_X_ebsd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CLMN_Rot_Axe_X_ebsd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Location = New System.Drawing.Point(151, 62)
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Name = "NUD_CLMN_Rot_Axe_X_ebsd"
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Size = New System.Drawing.Size(65, 20)
        Me.NUD_CLMN_Rot_Axe_X_ebsd.TabIndex = 146
        Me.NUD_CLMN_Rot_Axe_X_ebsd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_CLMN_Rot_Angle_ebsd
        '
        Me.NUD_CLMN_Rot_Angle_ebsd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CLMN_Rot_Angle_ebsd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_CLMN_Rot_Angle_ebsd.DecimalPlaces = 1
        Me.NUD_CLMN_Rot_Angle_ebsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CLMN_Rot_Angle_ebsd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CLMN_Rot_Angle_ebsd.Location = New System.Drawing.Point(151, 139)
        Me.NUD_CLMN_Rot_Angle_ebsd.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NUD_CLMN_Rot_Angle_ebsd.Minimum = New Decimal(New Integer() {3600, 0, 0, -2147483648})
        Me.NUD_CLMN_Rot_Angle_ebsd.Name = "NUD_CLMN_Rot_Angle_ebsd"
        Me.NUD_CLMN_Rot_Angle_ebsd.Size = New System.Drawing.Size(65, 20)
        Me.NUD_CLMN_Rot_Angle_ebsd.TabIndex = 145
        Me.NUD_CLMN_Rot_Angle_ebsd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_CLMN_Rot_Angle_ebsd.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'Lbl_Rot_Axis_Angle_ebsd
        '
        Me.Lbl_Rot_Axis_Angle_ebsd.AutoSize = True
        Me.Lbl_Rot_Axis_Angle_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Rot_Axis_Angle_ebsd.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Rot_Axis_Angle_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Rot_Axis_Angle_ebsd.Location = New System.Drawing.Point(31, 139)
        Me.Lbl_Rot_Axis_Angle_ebsd.Name = "Lbl_Rot_Axis_Angle_ebsd"
        Me.Lbl_Rot_Axis_Angle_ebsd.Size = New System.Drawing.Size(109, 15)
        Me.Lbl_Rot_Axis_Angle_ebsd.TabIndex = 144
        Me.Lbl_Rot_Axis_Angle_ebsd.Text = "Rotation Angle (°):"
        Me.Lbl_Rot_Axis_Angle_ebsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_X_Phi1_ebsd
        '
        Me.Lbl_X_Phi1_ebsd.AutoSize = True
        Me.Lbl_X_Phi1_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_X_Phi1_ebsd.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_X_Phi1_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_X_Phi1_ebsd.Location = New System.Drawing.Point(27, 63)
        Me.Lbl_X_Phi1_ebsd.Name = "Lbl_X_Phi1_ebsd"
        Me.Lbl_X_Phi1_ebsd.Size = New System.Drawing.Size(113, 15)
        Me.Lbl_X_Phi1_ebsd.TabIndex = 143
        Me.Lbl_X_Phi1_ebsd.Text = "Sample Rot. Axis X:"
        Me.Lbl_X_Phi1_ebsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Rb_Euler_Angle_ebsd
        '
        Me.Rb_Euler_Angle_ebsd.AutoSize = True
        Me.Rb_Euler_Angle_ebsd.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Rb_Euler_Angle_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Rb_Euler_Angle_ebsd.Location = New System.Drawing.Point(132, 31)
        Me.Rb_Euler_Angle_ebsd.Name = "Rb_Euler_Angle_ebsd"
        Me.Rb_Euler_Angle_ebsd.Size = New System.Drawing.Size(92, 19)
        Me.Rb_Euler_Angle_ebsd.TabIndex = 142
        Me.Rb_Euler_Angle_ebsd.Text = "Euler angles"
        Me.Rb_Euler_Angle_ebsd.UseVisualStyleBackColor = True
        '
        'Rb_Axis_Angle_ebsd
        '
        Me.Rb_Axis_Angle_ebsd.AutoSize = True
        Me.Rb_Axis_Angle_ebsd.Checked = True
        Me.Rb_Axis_Angle_ebsd.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Rb_Axis_Angle_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Rb_Axis_Angle_ebsd.Location = New System.Drawing.Point(26, 31)
        Me.Rb_Axis_Angle_ebsd.Name = "Rb_Axis_Angle_ebsd"
        Me.Rb_Axis_Angle_ebsd.Size = New System.Drawing.Size(89, 19)
        Me.Rb_Axis_Angle_ebsd.TabIndex = 141
        Me.Rb_Axis_Angle_ebsd.TabStop = True
        Me.Rb_Axis_Angle_ebsd.Text = "Axis - Angle"
        Me.Rb_Axis_Angle_ebsd.UseVisualStyleBackColor = True
        '
        'btn_rot_data
        '
        Me.btn_rot_data.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_rot_data.BackgroundImage = CType(resources.GetObject("btn_rot_data.BackgroundImage"), System.Drawing.Image)
        Me.btn_rot_data.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_rot_data.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_rot_data.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_rot_data.FlatAppearance.BorderSize = 0
        Me.btn_rot_data.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_rot_data.Location = New System.Drawing.Point(246, 19)
        Me.btn_rot_data.Name = "btn_rot_data"
        Me.btn_rot_data.Size = New System.Drawing.Size(24, 170)
        Me.btn_rot_data.TabIndex = 122
        Me.btn_rot_data.UseVisualStyleBackColor = False
        '
        'CB_create_atmROT
        '
        Me.CB_create_atmROT.AutoSize = True
        Me.CB_create_atmROT.BackColor = System.Drawing.Color.Transparent
        Me.CB_create_atmROT.Checked = True
        Me.CB_create_atmROT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_create_atmROT.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_create_atmROT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_create_atmROT.Location = New System.Drawing.Point(14, 166)
        Me.CB_create_atmROT.Name = "CB_create_atmROT"
        Me.CB_create_atmROT.Size = New System.Drawing.Size(144, 19)
        Me.CB_create_atmROT.TabIndex = 123
        Me.CB_create_atmROT.Text = "Create a new ATX file"
        Me.CB_create_atmROT.UseVisualStyleBackColor = False
        '
        'Label136
        '
        Me.Label136.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label136.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label136.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label136.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label136.Location = New System.Drawing.Point(0, 0)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(270, 19)
        Me.Label136.TabIndex = 42
        Me.Label136.Text = "Rotate Data"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel67
        '
        Me.Panel67.Controls.Add(Me.Label10)
        Me.Panel67.Controls.Add(Me.Label8)
        Me.Panel67.Controls.Add(Me.btn_Y_A)
        Me.Panel67.Controls.Add(Me.btn_X_A)
        Me.Panel67.Controls.Add(Me.RB_y_in_a)
        Me.Panel67.Controls.Add(Me.RB_x_in_a)
        Me.Panel67.Controls.Add(Me.Label304)
        Me.Panel67.Location = New System.Drawing.Point(9, 253)
        Me.Panel67.Name = "Panel67"
        Me.Panel67.Size = New System.Drawing.Size(270, 104)
        Me.Panel67.TabIndex = 384
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(179, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 15)
        Me.Label10.TabIndex = 131
        Me.Label10.Text = "from TSL"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(31, 84)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(119, 15)
        Me.Label8.TabIndex = 132
        Me.Label8.Text = "Usely data from HKL"
        '
        'btn_Y_A
        '
        Me.btn_Y_A.BackgroundImage = My.Resources.Resources.X_A
        Me.btn_Y_A.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Y_A.FlatAppearance.BorderSize = 0
        Me.btn_Y_A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Y_A.Location = New System.Drawing.Point(173, 21)
        Me.btn_Y_A.Name = "btn_Y_A"
        Me.btn_Y_A.Size = New System.Drawing.Size(60, 60)
        Me.btn_Y_A.TabIndex = 128
        Me.btn_Y_A.UseVisualStyleBackColor = True
        '
        'btn_X_A
        '
        Me.btn_X_A.BackgroundImage = My.Resources.Resources.Y_A
        Me.btn_X_A.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_X_A.FlatAppearance.BorderSize = 0
        Me.btn_X_A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_X_A.Location = New System.Drawing.Point(58, 21)
        Me.btn_X_A.Name = "btn_X_A"
        Me.btn_X_A.Size = New System.Drawing.Size(60, 60)
        Me.btn_X_A.TabIndex = 128
        Me.btn_X_A.UseVisualStyleBackColor = True
        '
        'RB_y_in_a
        '
        Me.RB_y_in_a.AutoSize = True
        Me.RB_y_in_a.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_y_in_a.Location = New System.Drawing.Point(153, 45)
        Me.RB_y_in_a.Name = "RB_y_in_a"
        Me.RB_y_in_a.Size = New System.Drawing.Size(14, 13)
        Me.RB_y_in_a.TabIndex = 127
        Me.RB_y_in_a.UseVisualStyleBackColor = True
        '
        'RB_x_in_a
        '
        Me.RB_x_in_a.AutoSize = True
        Me.RB_x_in_a.Checked = True
        Me.RB_x_in_a.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_x_in_a.Location = New System.Drawing.Point(38, 45)
        Me.RB_x_in_a.Name = "RB_x_in_a"
        Me.RB_x_in_a.Size = New System.Drawing.Size(14, 13)
        Me.RB_x_in_a.TabIndex = 126
        Me.RB_x_in_a.TabStop = True
        Me.RB_x_in_a.UseVisualStyleBackColor = True
        '
        'Label304
        '
        Me.Label304.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label304.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label304.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label304.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label304.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label304.Location = New System.Drawing.Point(0, 0)
        Me.Label304.Name = "Label304"
        Me.Label304.Size = New System.Drawing.Size(270, 19)
        Me.Label304.TabIndex = 42
        Me.Label304.Text = "Hexagonal Convention"
        Me.Label304.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_Textures
        '
        Me.Panel_Textures.Controls.Add(Me.Label242)
        Me.Panel_Textures.Controls.Add(Me.btn_Sections)
        Me.Panel_Textures.Controls.Add(Me.btn_IPFs)
        Me.Panel_Textures.Controls.Add(Me.btn_PolFig)
        Me.Panel_Textures.Controls.Add(Me.Label174)
        Me.Panel_Textures.Controls.Add(Me.btn_compo)
        Me.Panel_Textures.Controls.Add(Me.Label172)
        Me.Panel_Textures.Controls.Add(Me.Label166)
        Me.Panel_Textures.Controls.Add(Me.Label171)
        Me.Panel_Textures.Location = New System.Drawing.Point(9, 363)
        Me.Panel_Textures.Name = "Panel_Textures"
        Me.Panel_Textures.Size = New System.Drawing.Size(270, 231)
        Me.Panel_Textures.TabIndex = 401
        '
        'Label242
        '
        Me.Label242.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label242.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label242.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label242.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label242.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label242.Location = New System.Drawing.Point(0, 0)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(270, 19)
        Me.Label242.TabIndex = 42
        Me.Label242.Text = "Textures"
        Me.Label242.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_Sections
        '
        Me.btn_Sections.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_Sections.BackgroundImage = CType(resources.GetObject("btn_Sections.BackgroundImage"), System.Drawing.Image)
        Me.btn_Sections.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Sections.FlatAppearance.BorderSize = 0
        Me.btn_Sections.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Sections.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Sections.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Sections.Location = New System.Drawing.Point(47, 26)
        Me.btn_Sections.Name = "btn_Sections"
        Me.btn_Sections.Size = New System.Drawing.Size(65, 65)
        Me.btn_Sections.TabIndex = 29
        Me.btn_Sections.UseVisualStyleBackColor = False
        '
        'btn_IPFs
        '
        Me.btn_IPFs.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_IPFs.BackgroundImage = CType(resources.GetObject("btn_IPFs.BackgroundImage"), System.Drawing.Image)
        Me.btn_IPFs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_IPFs.FlatAppearance.BorderSize = 0
        Me.btn_IPFs.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_IPFs.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_IPFs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_IPFs.Location = New System.Drawing.Point(162, 130)
        Me.btn_IPFs.Name = "btn_IPFs"
        Me.btn_IPFs.Size = New System.Drawing.Size(65, 65)
        Me.btn_IPFs.TabIndex = 25
        Me.btn_IPFs.UseVisualStyleBackColor = False
        '
        'btn_PolFig
        '
        Me.btn_PolFig.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_PolFig.BackgroundImage = CType(resources.GetObject("btn_PolFig.BackgroundImage"), System.Drawing.Image)
        Me.btn_PolFig.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_PolFig.FlatAppearance.BorderSize = 0
        Me.btn_PolFig.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_PolFig.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_PolFig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_PolFig.Location = New System.Drawing.Point(162, 26)
        Me.btn_PolFig.Name = "btn_PolFig"
        Me.btn_PolFig.Size = New System.Drawing.Size(65, 65)
        Me.btn_PolFig.TabIndex = 27
        Me.btn_PolFig.UseVisualStyleBackColor = False
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label174.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label174.Location = New System.Drawing.Point(34, 201)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(97, 19)
        Me.Label174.TabIndex = 23
        Me.Label174.Text = "Components"
        '
        'btn_compo
        '
        Me.btn_compo.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_compo.BackgroundImage = CType(resources.GetObject("btn_compo.BackgroundImage"), System.Drawing.Image)
        Me.btn_compo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_compo.FlatAppearance.BorderSize = 0
        Me.btn_compo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_compo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_compo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_compo.Location = New System.Drawing.Point(47, 130)
        Me.btn_compo.Name = "btn_compo"
        Me.btn_compo.Size = New System.Drawing.Size(65, 65)
        Me.btn_compo.TabIndex = 26
        Me.btn_compo.UseVisualStyleBackColor = False
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label172.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label172.Location = New System.Drawing.Point(173, 201)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(48, 19)
        Me.Label172.TabIndex = 20
        Me.Label172.Text = "I. P. F."
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label166.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label166.Location = New System.Drawing.Point(148, 98)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(92, 19)
        Me.Label166.TabIndex = 21
        Me.Label166.Text = "Pole Figures"
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label171.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label171.Location = New System.Drawing.Point(46, 98)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(66, 19)
        Me.Label171.TabIndex = 18
        Me.Label171.Text = "Sections"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.NUD_Isotropic_part_texture)
        Me.Panel11.Controls.Add(Me.NUD_phase_tex_ebsd)
        Me.Panel11.Controls.Add(Me.CB_Sample_Sym_Texture)
        Me.Panel11.Controls.Add(Me.Label52)
        Me.Panel11.Controls.Add(Me.Label50)
        Me.Panel11.Controls.Add(Me.NUD_gauss_texture)
        Me.Panel11.Controls.Add(Me.NUD_box_texture)
        Me.Panel11.Controls.Add(Me.NUD_rang_pair_texture)
        Me.Panel11.Controls.Add(Me.Label54)
        Me.Panel11.Controls.Add(Me.Label55)
        Me.Panel11.Controls.Add(Me.CB_Method_texture)
        Me.Panel11.Controls.Add(Me.Label62)
        Me.Panel11.Controls.Add(Me.Label63)
        Me.Panel11.Controls.Add(Me.Label69)
        Me.Panel11.Controls.Add(Me.Label234)
        Me.Panel11.Controls.Add(Me.NUD_rang_impair_texture)
        Me.Panel11.Controls.Add(Me.Label236)
        Me.Panel11.Location = New System.Drawing.Point(9, 9)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(270, 238)
        Me.Panel11.TabIndex = 400
        '
        'NUD_Isotropic_part_texture
        '
        Me.NUD_Isotropic_part_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Isotropic_part_texture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Isotropic_part_texture.DecimalPlaces = 2
        Me.NUD_Isotropic_part_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Isotropic_part_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Isotropic_part_texture.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Isotropic_part_texture.Location = New System.Drawing.Point(135, 206)
        Me.NUD_Isotropic_part_texture.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Isotropic_part_texture.Name = "NUD_Isotropic_part_texture"
        Me.NUD_Isotropic_part_texture.Size = New System.Drawing.Size(53, 20)
        Me.NUD_Isotropic_part_texture.TabIndex = 141
        Me.NUD_Isotropic_part_texture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_phase_tex_ebsd
        '
        Me.NUD_phase_tex_ebsd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phase_tex_ebsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_phase_tex_ebsd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phase_tex_ebsd.Location = New System.Drawing.Point(135, 29)
        Me.NUD_phase_tex_ebsd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_tex_ebsd.Name = "NUD_phase_tex_ebsd"
        Me.NUD_phase_tex_ebsd.Size = New System.Drawing.Size(53, 20)
        Me.NUD_phase_tex_ebsd.TabIndex = 89
        Me.NUD_phase_tex_ebsd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phase_tex_ebsd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_Sample_Sym_Texture
        '
        Me.CB_Sample_Sym_Texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Sample_Sym_Texture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Sample_Sym_Texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Sample_Sym_Texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Sample_Sym_Texture.FormattingEnabled = True
        Me.CB_Sample_Sym_Texture.Items.AddRange(New Object() {"Triclinic", "Monoclinic / X", "Monoclinic / Y", "Monoclinic / Z", "Orthorhombic", "Axisymmetric / Z"})
        Me.CB_Sample_Sym_Texture.Location = New System.Drawing.Point(135, 54)
        Me.CB_Sample_Sym_Texture.Name = "CB_Sample_Sym_Texture"
        Me.CB_Sample_Sym_Texture.Size = New System.Drawing.Size(111, 21)
        Me.CB_Sample_Sym_Texture.TabIndex = 136
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label52.Location = New System.Drawing.Point(23, 56)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(108, 15)
        Me.Label52.TabIndex = 123
        Me.Label52.Text = "Sample symmetry:"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label50.Location = New System.Drawing.Point(89, 31)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(42, 15)
        Me.Label50.TabIndex = 90
        Me.Label50.Text = "Phase:"
        '
        'NUD_gauss_texture
        '
        Me.NUD_gauss_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gauss_texture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gauss_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gauss_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gauss_texture.Location = New System.Drawing.Point(135, 181)
        Me.NUD_gauss_texture.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_gauss_texture.Name = "NUD_gauss_texture"
        Me.NUD_gauss_texture.Size = New System.Drawing.Size(53, 20)
        Me.NUD_gauss_texture.TabIndex = 133
        Me.NUD_gauss_texture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_gauss_texture.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NUD_box_texture
        '
        Me.NUD_box_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_box_texture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_box_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_box_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_box_texture.Location = New System.Drawing.Point(135, 106)
        Me.NUD_box_texture.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_box_texture.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_box_texture.Name = "NUD_box_texture"
        Me.NUD_box_texture.Size = New System.Drawing.Size(53, 20)
        Me.NUD_box_texture.TabIndex = 132
        Me.NUD_box_texture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_box_texture.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_rang_pair_texture
        '
        Me.NUD_rang_pair_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rang_pair_texture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rang_pair_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rang_pair_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rang_pair_texture.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_rang_pair_texture.Location = New System.Drawing.Point(135, 131)
        Me.NUD_rang_pair_texture.Maximum = New Decimal(New Integer() {46, 0, 0, 0})
        Me.NUD_rang_pair_texture.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_rang_pair_texture.Name = "NUD_rang_pair_texture"
        Me.NUD_rang_pair_texture.Size = New System.Drawing.Size(53, 20)
        Me.NUD_rang_pair_texture.TabIndex = 135
        Me.NUD_rang_pair_texture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rang_pair_texture.Value = New Decimal(New Integer() {22, 0, 0, 0})
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(13, 131)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(118, 15)
        Me.Label54.TabIndex = 126
        Me.Label54.Text = "Development EVEN:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label55.Location = New System.Drawing.Point(15, 81)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(116, 15)
        Me.Label55.TabIndex = 125
        Me.Label55.Text = "Calculation Method:"
        '
        'CB_Method_texture
        '
        Me.CB_Method_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Method_texture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Method_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Method_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Method_texture.FormattingEnabled = True
        Me.CB_Method_texture.Items.AddRange(New Object() {"Boxing + C-coefficients", "C-coefficients", "Direct Method"})
        Me.CB_Method_texture.Location = New System.Drawing.Point(135, 80)
        Me.CB_Method_texture.Name = "CB_Method_texture"
        Me.CB_Method_texture.Size = New System.Drawing.Size(111, 21)
        Me.CB_Method_texture.TabIndex = 137
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label62.Location = New System.Drawing.Point(21, 181)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(110, 15)
        Me.Label62.TabIndex = 127
        Me.Label62.Text = "Gaussian width (°):"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label63.Location = New System.Drawing.Point(15, 106)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(116, 15)
        Me.Label63.TabIndex = 124
        Me.Label63.Text = "Boxes size (1 - 15°):"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label69.Location = New System.Drawing.Point(50, 206)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(81, 15)
        Me.Label69.TabIndex = 129
        Me.Label69.Text = "Isotropic Part:"
        '
        'Label234
        '
        Me.Label234.AutoSize = True
        Me.Label234.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label234.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label234.Location = New System.Drawing.Point(18, 156)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(113, 15)
        Me.Label234.TabIndex = 128
        Me.Label234.Text = "Development ODD:"
        '
        'NUD_rang_impair_texture
        '
        Me.NUD_rang_impair_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rang_impair_texture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rang_impair_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rang_impair_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rang_impair_texture.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_rang_impair_texture.Location = New System.Drawing.Point(135, 156)
        Me.NUD_rang_impair_texture.Maximum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.NUD_rang_impair_texture.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_rang_impair_texture.Name = "NUD_rang_impair_texture"
        Me.NUD_rang_impair_texture.Size = New System.Drawing.Size(53, 20)
        Me.NUD_rang_impair_texture.TabIndex = 131
        Me.NUD_rang_impair_texture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rang_impair_texture.Value = New Decimal(New Integer() {21, 0, 0, 0})
        '
        'Label236
        '
        Me.Label236.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label236.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label236.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label236.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label236.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label236.Location = New System.Drawing.Point(0, 0)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(270, 19)
        Me.Label236.TabIndex = 42
        Me.Label236.Text = "Textures Options"
        Me.Label236.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EBSD3D
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1396, 868)
        Me.Controls.Add(Me.BraveVo_EB3D)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel_E_3D)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "EBSD3D"
        Me.Text = "- 3D EBSD"
        Me.Panel4.ResumeLayout(False)
        Me.Panel_E_3D.ResumeLayout(False)
        Me.Panel_E_3D.PerformLayout()
        CType(Me.TrB_shiftZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_shiftY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_shiftX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_Z, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pn_Legende.ResumeLayout(False)
        Me.Pn_Legende.PerformLayout()
        CType(Me.PB_legende, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BraveVo_EB3D.ResumeLayout(False)
        Me.E_3D_Plots.ResumeLayout(False)
        Me.E_3D_Plots.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel29.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel43.ResumeLayout(False)
        CType(Me.NUD_Zstep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Xstep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ystep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.E_3D_Calculations.ResumeLayout(False)
        Me.Panel63.ResumeLayout(False)
        Me.Panel63.PerformLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel46.ResumeLayout(False)
        Me.Panel46.PerformLayout()
        CType(Me.NumericUpDown10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.E_3D_GND.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.NUD_GND_AngMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_GND_Smooth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_GND_AngMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.E_3D_Grains.ResumeLayout(False)
        Me.E_3D_Grains.PerformLayout()
        CType(Me.NUD_GrTolAng, System.ComponentModel.ISupportInitialize).EndInit()
        Me.E_3D_View.ResumeLayout(False)
        Me.FlowLayoutPanel9.ResumeLayout(False)
        Me.Pn_Full3D.ResumeLayout(False)
        Me.Pn_Full3D.PerformLayout()
        CType(Me.NUD_Scale_ODF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pn_pseudo3D.ResumeLayout(False)
        Me.Pn_pseudo3D.PerformLayout()
        CType(Me.NUD_Pseudo_Zpos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_elevation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SphereDiam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Pseudo_Xpos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Pseudo_Ypos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pn_sectionsonly.ResumeLayout(False)
        Me.pn_sectionsonly.PerformLayout()
        CType(Me.NUD_SecOnl_Zneg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SecOnl_Zpos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SecOnl_Xneg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SecOnl_Xpos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SecOnl_Yneg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SecOnl_Ypos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel69.ResumeLayout(False)
        Me.Panel69.PerformLayout()
        Me.Panel73.ResumeLayout(False)
        Me.Panel73.PerformLayout()
        Me.EBSD_Textures.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.Panel33.PerformLayout()
        CType(Me.NUD_CLMN_Rot_Axe_Z_ebsd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CLMN_Rot_Axe_Y_ebsd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CLMN_Rot_Axe_X_ebsd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CLMN_Rot_Angle_ebsd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel67.ResumeLayout(False)
        Me.Panel67.PerformLayout()
        Me.Panel_Textures.ResumeLayout(False)
        Me.Panel_Textures.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.NUD_Isotropic_part_texture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phase_tex_ebsd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gauss_texture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_box_texture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rang_pair_texture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rang_impair_texture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
