Partial Class laboite
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(laboite))
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.NUD_Scale_ODF = New System.Windows.Forms.NumericUpDown()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.NUD_elevation = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.NUD_SphereDiam = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.CB_drawmode = New System.Windows.Forms.ComboBox()
        Me.CB_ShowGrid = New System.Windows.Forms.CheckBox()
        Me.RB_P3D_phi2 = New System.Windows.Forms.RadioButton()
        Me.RB_P3D_phi = New System.Windows.Forms.RadioButton()
        Me.RB_P3D_phi1 = New System.Windows.Forms.RadioButton()
        Me.BTN_P3D_phi2 = New System.Windows.Forms.Button()
        Me.NUD_P3D_phi2 = New System.Windows.Forms.NumericUpDown()
        Me.BTN_P3D_phi0 = New System.Windows.Forms.Button()
        Me.BTN_P3D_phi1 = New System.Windows.Forms.Button()
        Me.NUD_P3D_phi0 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_P3D_phi1 = New System.Windows.Forms.NumericUpDown()
        Me.RB_PO_phi2 = New System.Windows.Forms.Label()
        Me.Btn_Animphi2 = New System.Windows.Forms.Button()
        Me.NUD_odfmaxphi2 = New System.Windows.Forms.NumericUpDown()
        Me.Btn_Animphi0 = New System.Windows.Forms.Button()
        Me.RB_PO_phi0 = New System.Windows.Forms.Label()
        Me.Btn_Animphi1 = New System.Windows.Forms.Button()
        Me.NUD_odfmaxphi0 = New System.Windows.Forms.NumericUpDown()
        Me.RB_PO_phi1 = New System.Windows.Forms.Label()
        Me.NUD_odfmaxphi1 = New System.Windows.Forms.NumericUpDown()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label176 = New System.Windows.Forms.Label()
        Me.btn_redraw = New System.Windows.Forms.Button()
        Me.Btn_savepng = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbl_info = New System.Windows.Forms.Label()
        Me.TrB_Zoom = New System.Windows.Forms.TrackBar()
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost()
        Me.UserControl11 = New WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1()
        Me.TrB_Theta = New System.Windows.Forms.TrackBar()
        Me.TrB_Alpha = New System.Windows.Forms.TrackBar()
        Me.lbl_VROT = New System.Windows.Forms.Label()
        Me.lbl_ZOOM = New System.Windows.Forms.Label()
        Me.lbl_HROT = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NUD_VIDEO_QUALITY = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.NUD_video_ROT_V_END = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_ROT_H_END = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_ZOOM_END = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_NBFRAMES = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_FPS = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_ZOOM_START = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_ROT_V_START = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_ROT_H_START = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CB_VIDEO_ZOOM_EVOL = New System.Windows.Forms.ComboBox()
        Me.CB_VIDEO_VROT_EVOL = New System.Windows.Forms.ComboBox()
        Me.CB_VIDEO_HROT_EVOL = New System.Windows.Forms.ComboBox()
        Me.CB_VIDEO_CODEC = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btn_video_maker = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel9.SuspendLayout()
        CType(Me.NUD_Scale_ODF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_elevation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_SphereDiam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_P3D_phi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_P3D_phi0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_P3D_phi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_odfmaxphi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_odfmaxphi0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_odfmaxphi1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.TrB_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Theta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Alpha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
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
        Me.Panel5.Size = New System.Drawing.Size(1, 801)
        Me.Panel5.TabIndex = 407
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 801)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1140, 1)
        Me.Panel6.TabIndex = 406
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 802)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1140, 1)
        Me.Panel4.TabIndex = 405
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1139, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 801)
        Me.Panel7.TabIndex = 408
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel9.Controls.Add(Me.NUD_Scale_ODF)
        Me.Panel9.Controls.Add(Me.Label47)
        Me.Panel9.Controls.Add(Me.NUD_elevation)
        Me.Panel9.Controls.Add(Me.Label15)
        Me.Panel9.Controls.Add(Me.NUD_SphereDiam)
        Me.Panel9.Controls.Add(Me.Label14)
        Me.Panel9.Controls.Add(Me.Label5)
        Me.Panel9.Controls.Add(Me.Label43)
        Me.Panel9.Controls.Add(Me.CB_drawmode)
        Me.Panel9.Controls.Add(Me.CB_ShowGrid)
        Me.Panel9.Location = New System.Drawing.Point(7, 5)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(250, 149)
        Me.Panel9.TabIndex = 418
        '
        'NUD_Scale_ODF
        '
        Me.NUD_Scale_ODF.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Scale_ODF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Scale_ODF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Scale_ODF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Scale_ODF.Location = New System.Drawing.Point(180, 103)
        Me.NUD_Scale_ODF.Minimum = New Decimal(New Integer() {35, 0, 0, 0})
        Me.NUD_Scale_ODF.Name = "NUD_Scale_ODF"
        Me.NUD_Scale_ODF.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Scale_ODF.TabIndex = 245
        Me.NUD_Scale_ODF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Scale_ODF.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label47.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label47.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label47.Location = New System.Drawing.Point(0, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(250, 19)
        Me.Label47.TabIndex = 42
        Me.Label47.Text = "Options"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_elevation
        '
        Me.NUD_elevation.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_elevation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_elevation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_elevation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_elevation.Location = New System.Drawing.Point(180, 78)
        Me.NUD_elevation.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_elevation.Name = "NUD_elevation"
        Me.NUD_elevation.Size = New System.Drawing.Size(48, 20)
        Me.NUD_elevation.TabIndex = 243
        Me.NUD_elevation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_elevation.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(52, 78)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 15)
        Me.Label15.TabIndex = 241
        Me.Label15.Text = "Maximum Elevation:"
        '
        'NUD_SphereDiam
        '
        Me.NUD_SphereDiam.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SphereDiam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_SphereDiam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SphereDiam.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SphereDiam.Location = New System.Drawing.Point(180, 53)
        Me.NUD_SphereDiam.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_SphereDiam.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_SphereDiam.Name = "NUD_SphereDiam"
        Me.NUD_SphereDiam.Size = New System.Drawing.Size(48, 20)
        Me.NUD_SphereDiam.TabIndex = 242
        Me.NUD_SphereDiam.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SphereDiam.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(59, 53)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(109, 15)
        Me.Label14.TabIndex = 240
        Me.Label14.Text = "ODF Lentgh (3-16):"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(65, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 15)
        Me.Label5.TabIndex = 244
        Me.Label5.Text = "Plot only from (%):"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(18, 28)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(96, 15)
        Me.Label43.TabIndex = 238
        Me.Label43.Text = "Drawing modes:"
        '
        'CB_drawmode
        '
        Me.CB_drawmode.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_drawmode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_drawmode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_drawmode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_drawmode.FormattingEnabled = True
        Me.CB_drawmode.Items.AddRange(New Object() {"Full 3D", "Sections Only", "Pseudo 3D"})
        Me.CB_drawmode.Location = New System.Drawing.Point(121, 27)
        Me.CB_drawmode.Name = "CB_drawmode"
        Me.CB_drawmode.Size = New System.Drawing.Size(107, 21)
        Me.CB_drawmode.TabIndex = 239
        '
        'CB_ShowGrid
        '
        Me.CB_ShowGrid.AutoSize = True
        Me.CB_ShowGrid.Checked = True
        Me.CB_ShowGrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_ShowGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowGrid.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowGrid.Location = New System.Drawing.Point(110, 127)
        Me.CB_ShowGrid.Name = "CB_ShowGrid"
        Me.CB_ShowGrid.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_ShowGrid.Size = New System.Drawing.Size(83, 19)
        Me.CB_ShowGrid.TabIndex = 424
        Me.CB_ShowGrid.Text = "Show Grid"
        Me.CB_ShowGrid.UseVisualStyleBackColor = True
        '
        'RB_P3D_phi2
        '
        Me.RB_P3D_phi2.AutoSize = True
        Me.RB_P3D_phi2.Font = New System.Drawing.Font("Symbol", 11.25!)
        Me.RB_P3D_phi2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_P3D_phi2.Location = New System.Drawing.Point(12, 77)
        Me.RB_P3D_phi2.Name = "RB_P3D_phi2"
        Me.RB_P3D_phi2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_P3D_phi2.Size = New System.Drawing.Size(45, 23)
        Me.RB_P3D_phi2.TabIndex = 319
        Me.RB_P3D_phi2.Text = "j2"
        Me.RB_P3D_phi2.UseVisualStyleBackColor = True
        '
        'RB_P3D_phi
        '
        Me.RB_P3D_phi.AutoSize = True
        Me.RB_P3D_phi.Font = New System.Drawing.Font("Symbol", 11.25!)
        Me.RB_P3D_phi.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_P3D_phi.Location = New System.Drawing.Point(21, 51)
        Me.RB_P3D_phi.Name = "RB_P3D_phi"
        Me.RB_P3D_phi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_P3D_phi.Size = New System.Drawing.Size(36, 23)
        Me.RB_P3D_phi.TabIndex = 318
        Me.RB_P3D_phi.Text = "f"
        Me.RB_P3D_phi.UseVisualStyleBackColor = True
        '
        'RB_P3D_phi1
        '
        Me.RB_P3D_phi1.AutoSize = True
        Me.RB_P3D_phi1.Checked = True
        Me.RB_P3D_phi1.Font = New System.Drawing.Font("Symbol", 11.25!)
        Me.RB_P3D_phi1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_P3D_phi1.Location = New System.Drawing.Point(12, 27)
        Me.RB_P3D_phi1.Name = "RB_P3D_phi1"
        Me.RB_P3D_phi1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_P3D_phi1.Size = New System.Drawing.Size(45, 23)
        Me.RB_P3D_phi1.TabIndex = 317
        Me.RB_P3D_phi1.TabStop = True
        Me.RB_P3D_phi1.Text = "j1"
        Me.RB_P3D_phi1.UseVisualStyleBackColor = True
        '
        'BTN_P3D_phi2
        '
        Me.BTN_P3D_phi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_P3D_phi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.BTN_P3D_phi2.Location = New System.Drawing.Point(138, 80)
        Me.BTN_P3D_phi2.Name = "BTN_P3D_phi2"
        Me.BTN_P3D_phi2.Size = New System.Drawing.Size(87, 22)
        Me.BTN_P3D_phi2.TabIndex = 102
        Me.BTN_P3D_phi2.Text = "Animate"
        Me.BTN_P3D_phi2.UseVisualStyleBackColor = True
        '
        'NUD_P3D_phi2
        '
        Me.NUD_P3D_phi2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_P3D_phi2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_P3D_phi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_P3D_phi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_P3D_phi2.Location = New System.Drawing.Point(82, 81)
        Me.NUD_P3D_phi2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_P3D_phi2.Name = "NUD_P3D_phi2"
        Me.NUD_P3D_phi2.Size = New System.Drawing.Size(50, 20)
        Me.NUD_P3D_phi2.TabIndex = 314
        Me.NUD_P3D_phi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BTN_P3D_phi0
        '
        Me.BTN_P3D_phi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_P3D_phi0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.BTN_P3D_phi0.Location = New System.Drawing.Point(138, 54)
        Me.BTN_P3D_phi0.Name = "BTN_P3D_phi0"
        Me.BTN_P3D_phi0.Size = New System.Drawing.Size(87, 22)
        Me.BTN_P3D_phi0.TabIndex = 102
        Me.BTN_P3D_phi0.Text = "Animate"
        Me.BTN_P3D_phi0.UseVisualStyleBackColor = True
        '
        'BTN_P3D_phi1
        '
        Me.BTN_P3D_phi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_P3D_phi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.BTN_P3D_phi1.Location = New System.Drawing.Point(138, 28)
        Me.BTN_P3D_phi1.Name = "BTN_P3D_phi1"
        Me.BTN_P3D_phi1.Size = New System.Drawing.Size(87, 22)
        Me.BTN_P3D_phi1.TabIndex = 102
        Me.BTN_P3D_phi1.Text = "Animate"
        Me.BTN_P3D_phi1.UseVisualStyleBackColor = True
        '
        'NUD_P3D_phi0
        '
        Me.NUD_P3D_phi0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_P3D_phi0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_P3D_phi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_P3D_phi0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_P3D_phi0.Location = New System.Drawing.Point(82, 55)
        Me.NUD_P3D_phi0.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_P3D_phi0.Name = "NUD_P3D_phi0"
        Me.NUD_P3D_phi0.Size = New System.Drawing.Size(50, 20)
        Me.NUD_P3D_phi0.TabIndex = 313
        Me.NUD_P3D_phi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_P3D_phi1
        '
        Me.NUD_P3D_phi1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_P3D_phi1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_P3D_phi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_P3D_phi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_P3D_phi1.Location = New System.Drawing.Point(82, 29)
        Me.NUD_P3D_phi1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_P3D_phi1.Name = "NUD_P3D_phi1"
        Me.NUD_P3D_phi1.Size = New System.Drawing.Size(50, 20)
        Me.NUD_P3D_phi1.TabIndex = 312
        Me.NUD_P3D_phi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RB_PO_phi2
        '
        Me.RB_PO_phi2.AutoSize = True
        Me.RB_PO_phi2.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RB_PO_phi2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_PO_phi2.Location = New System.Drawing.Point(38, 79)
        Me.RB_PO_phi2.Name = "RB_PO_phi2"
        Me.RB_PO_phi2.Size = New System.Drawing.Size(27, 19)
        Me.RB_PO_phi2.TabIndex = 315
        Me.RB_PO_phi2.Text = "j2"
        '
        'Btn_Animphi2
        '
        Me.Btn_Animphi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Animphi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Btn_Animphi2.Location = New System.Drawing.Point(131, 79)
        Me.Btn_Animphi2.Name = "Btn_Animphi2"
        Me.Btn_Animphi2.Size = New System.Drawing.Size(87, 22)
        Me.Btn_Animphi2.TabIndex = 102
        Me.Btn_Animphi2.Text = "Animate"
        Me.Btn_Animphi2.UseVisualStyleBackColor = True
        '
        'NUD_odfmaxphi2
        '
        Me.NUD_odfmaxphi2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_odfmaxphi2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_odfmaxphi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_odfmaxphi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_odfmaxphi2.Location = New System.Drawing.Point(72, 80)
        Me.NUD_odfmaxphi2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_odfmaxphi2.Name = "NUD_odfmaxphi2"
        Me.NUD_odfmaxphi2.Size = New System.Drawing.Size(50, 20)
        Me.NUD_odfmaxphi2.TabIndex = 314
        Me.NUD_odfmaxphi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Btn_Animphi0
        '
        Me.Btn_Animphi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Animphi0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Btn_Animphi0.Location = New System.Drawing.Point(131, 53)
        Me.Btn_Animphi0.Name = "Btn_Animphi0"
        Me.Btn_Animphi0.Size = New System.Drawing.Size(87, 22)
        Me.Btn_Animphi0.TabIndex = 102
        Me.Btn_Animphi0.Text = "Animate"
        Me.Btn_Animphi0.UseVisualStyleBackColor = True
        '
        'RB_PO_phi0
        '
        Me.RB_PO_phi0.AutoSize = True
        Me.RB_PO_phi0.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RB_PO_phi0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_PO_phi0.Location = New System.Drawing.Point(48, 52)
        Me.RB_PO_phi0.Name = "RB_PO_phi0"
        Me.RB_PO_phi0.Size = New System.Drawing.Size(18, 19)
        Me.RB_PO_phi0.TabIndex = 316
        Me.RB_PO_phi0.Text = "f"
        '
        'Btn_Animphi1
        '
        Me.Btn_Animphi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Animphi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Btn_Animphi1.Location = New System.Drawing.Point(131, 27)
        Me.Btn_Animphi1.Name = "Btn_Animphi1"
        Me.Btn_Animphi1.Size = New System.Drawing.Size(87, 22)
        Me.Btn_Animphi1.TabIndex = 102
        Me.Btn_Animphi1.Text = "Animate"
        Me.Btn_Animphi1.UseVisualStyleBackColor = True
        '
        'NUD_odfmaxphi0
        '
        Me.NUD_odfmaxphi0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_odfmaxphi0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_odfmaxphi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_odfmaxphi0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_odfmaxphi0.Location = New System.Drawing.Point(72, 54)
        Me.NUD_odfmaxphi0.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_odfmaxphi0.Name = "NUD_odfmaxphi0"
        Me.NUD_odfmaxphi0.Size = New System.Drawing.Size(50, 20)
        Me.NUD_odfmaxphi0.TabIndex = 313
        Me.NUD_odfmaxphi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RB_PO_phi1
        '
        Me.RB_PO_phi1.AutoSize = True
        Me.RB_PO_phi1.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RB_PO_phi1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_PO_phi1.Location = New System.Drawing.Point(39, 27)
        Me.RB_PO_phi1.Name = "RB_PO_phi1"
        Me.RB_PO_phi1.Size = New System.Drawing.Size(27, 19)
        Me.RB_PO_phi1.TabIndex = 317
        Me.RB_PO_phi1.Text = "j1"
        '
        'NUD_odfmaxphi1
        '
        Me.NUD_odfmaxphi1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_odfmaxphi1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_odfmaxphi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_odfmaxphi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_odfmaxphi1.Location = New System.Drawing.Point(72, 28)
        Me.NUD_odfmaxphi1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_odfmaxphi1.Name = "NUD_odfmaxphi1"
        Me.NUD_odfmaxphi1.Size = New System.Drawing.Size(50, 20)
        Me.NUD_odfmaxphi1.TabIndex = 312
        Me.NUD_odfmaxphi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3.Controls.Add(Me.RB_PO_phi2)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Btn_Animphi2)
        Me.Panel3.Controls.Add(Me.Btn_Animphi0)
        Me.Panel3.Controls.Add(Me.NUD_odfmaxphi2)
        Me.Panel3.Controls.Add(Me.NUD_odfmaxphi1)
        Me.Panel3.Controls.Add(Me.RB_PO_phi1)
        Me.Panel3.Controls.Add(Me.RB_PO_phi0)
        Me.Panel3.Controls.Add(Me.NUD_odfmaxphi0)
        Me.Panel3.Controls.Add(Me.Btn_Animphi1)
        Me.Panel3.Location = New System.Drawing.Point(7, 158)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(250, 110)
        Me.Panel3.TabIndex = 425
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 19)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Sections Only"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.RB_P3D_phi2)
        Me.Panel8.Controls.Add(Me.Label2)
        Me.Panel8.Controls.Add(Me.RB_P3D_phi)
        Me.Panel8.Controls.Add(Me.BTN_P3D_phi2)
        Me.Panel8.Controls.Add(Me.RB_P3D_phi1)
        Me.Panel8.Controls.Add(Me.NUD_P3D_phi1)
        Me.Panel8.Controls.Add(Me.NUD_P3D_phi0)
        Me.Panel8.Controls.Add(Me.NUD_P3D_phi2)
        Me.Panel8.Controls.Add(Me.BTN_P3D_phi1)
        Me.Panel8.Controls.Add(Me.BTN_P3D_phi0)
        Me.Panel8.Location = New System.Drawing.Point(8, 271)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(250, 112)
        Me.Panel8.TabIndex = 426
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(250, 19)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Pseudo 3D"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label176.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label176.Location = New System.Drawing.Point(135, 451)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(50, 15)
        Me.Label176.TabIndex = 433
        Me.Label176.Text = "Redraw"
        Me.Label176.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_redraw
        '
        Me.btn_redraw.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_redraw.BackgroundImage = My.Resources.Resources.spinner9_bleu
        Me.btn_redraw.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_redraw.FlatAppearance.BorderSize = 0
        Me.btn_redraw.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw.Location = New System.Drawing.Point(132, 393)
        Me.btn_redraw.Name = "btn_redraw"
        Me.btn_redraw.Size = New System.Drawing.Size(55, 55)
        Me.btn_redraw.TabIndex = 432
        Me.btn_redraw.UseVisualStyleBackColor = False
        '
        'Btn_savepng
        '
        Me.Btn_savepng.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_savepng.BackgroundImage = My.Resources.Resources.camera2
        Me.Btn_savepng.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_savepng.FlatAppearance.BorderSize = 0
        Me.Btn_savepng.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_savepng.ForeColor = System.Drawing.Color.White
        Me.Btn_savepng.Location = New System.Drawing.Point(200, 393)
        Me.Btn_savepng.Name = "Btn_savepng"
        Me.Btn_savepng.Size = New System.Drawing.Size(55, 55)
        Me.Btn_savepng.TabIndex = 430
        Me.Btn_savepng.UseVisualStyleBackColor = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(211, 451)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(33, 15)
        Me.Label30.TabIndex = 431
        Me.Label30.Text = "Save"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(1108, 774)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 20)
        Me.Label3.TabIndex = 442
        Me.Label3.Text = "Z"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label9.Location = New System.Drawing.Point(1107, 753)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 20)
        Me.Label9.TabIndex = 441
        Me.Label9.Text = "Y"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(686, 771)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 18)
        Me.Label10.TabIndex = 438
        Me.Label10.Text = "Zoom"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(1107, 731)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 20)
        Me.Label11.TabIndex = 439
        Me.Label11.Text = "X"
        '
        'lbl_info
        '
        Me.lbl_info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_info.AutoSize = True
        Me.lbl_info.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_info.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_info.Location = New System.Drawing.Point(268, 770)
        Me.lbl_info.Name = "lbl_info"
        Me.lbl_info.Size = New System.Drawing.Size(269, 16)
        Me.lbl_info.TabIndex = 440
        Me.lbl_info.Text = "You can use the mouse wheel to zoom"
        '
        'TrB_Zoom
        '
        Me.TrB_Zoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Zoom.AutoSize = False
        Me.TrB_Zoom.LargeChange = 25
        Me.TrB_Zoom.Location = New System.Drawing.Point(736, 771)
        Me.TrB_Zoom.Maximum = 100
        Me.TrB_Zoom.Name = "TrB_Zoom"
        Me.TrB_Zoom.Size = New System.Drawing.Size(320, 25)
        Me.TrB_Zoom.SmallChange = 10
        Me.TrB_Zoom.TabIndex = 434
        Me.TrB_Zoom.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'ElementHost1
        '
        Me.ElementHost1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ElementHost1.Location = New System.Drawing.Point(264, -51)
        Me.ElementHost1.Name = "ElementHost1"
        Me.ElementHost1.Size = New System.Drawing.Size(837, 782)
        Me.ElementHost1.TabIndex = 435
        Me.ElementHost1.Text = "ElementHost1"
        Me.ElementHost1.Child = Me.UserControl11
        '
        'TrB_Theta
        '
        Me.TrB_Theta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Theta.AutoSize = False
        Me.TrB_Theta.LargeChange = 10
        Me.TrB_Theta.Location = New System.Drawing.Point(264, 740)
        Me.TrB_Theta.Maximum = 360
        Me.TrB_Theta.Name = "TrB_Theta"
        Me.TrB_Theta.Size = New System.Drawing.Size(792, 56)
        Me.TrB_Theta.SmallChange = 5
        Me.TrB_Theta.TabIndex = 437
        Me.TrB_Theta.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Theta.Value = 90
        '
        'TrB_Alpha
        '
        Me.TrB_Alpha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Alpha.AutoSize = False
        Me.TrB_Alpha.LargeChange = 10
        Me.TrB_Alpha.Location = New System.Drawing.Point(1107, 32)
        Me.TrB_Alpha.Maximum = 90
        Me.TrB_Alpha.Name = "TrB_Alpha"
        Me.TrB_Alpha.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Alpha.Size = New System.Drawing.Size(24, 696)
        Me.TrB_Alpha.SmallChange = 5
        Me.TrB_Alpha.TabIndex = 436
        Me.TrB_Alpha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Alpha.Value = 30
        '
        'lbl_VROT
        '
        Me.lbl_VROT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_VROT.AutoSize = True
        Me.lbl_VROT.BackColor = System.Drawing.Color.Transparent
        Me.lbl_VROT.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_VROT.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_VROT.Location = New System.Drawing.Point(1104, 9)
        Me.lbl_VROT.Name = "lbl_VROT"
        Me.lbl_VROT.Size = New System.Drawing.Size(35, 18)
        Me.lbl_VROT.TabIndex = 471
        Me.lbl_VROT.Text = "360°"
        '
        'lbl_ZOOM
        '
        Me.lbl_ZOOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_ZOOM.AutoSize = True
        Me.lbl_ZOOM.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ZOOM.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ZOOM.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_ZOOM.Location = New System.Drawing.Point(1060, 767)
        Me.lbl_ZOOM.Name = "lbl_ZOOM"
        Me.lbl_ZOOM.Size = New System.Drawing.Size(37, 18)
        Me.lbl_ZOOM.TabIndex = 472
        Me.lbl_ZOOM.Text = "100%"
        '
        'lbl_HROT
        '
        Me.lbl_HROT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_HROT.AutoSize = True
        Me.lbl_HROT.BackColor = System.Drawing.Color.Transparent
        Me.lbl_HROT.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_HROT.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_HROT.Location = New System.Drawing.Point(1062, 742)
        Me.lbl_HROT.Name = "lbl_HROT"
        Me.lbl_HROT.Size = New System.Drawing.Size(35, 18)
        Me.lbl_HROT.TabIndex = 473
        Me.lbl_HROT.Text = "360°"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel1.Controls.Add(Me.NUD_VIDEO_QUALITY)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.NUD_video_ROT_V_END)
        Me.Panel1.Controls.Add(Me.NUD_video_ROT_H_END)
        Me.Panel1.Controls.Add(Me.NUD_video_ZOOM_END)
        Me.Panel1.Controls.Add(Me.NUD_video_NBFRAMES)
        Me.Panel1.Controls.Add(Me.NUD_video_FPS)
        Me.Panel1.Controls.Add(Me.NUD_video_ZOOM_START)
        Me.Panel1.Controls.Add(Me.NUD_video_ROT_V_START)
        Me.Panel1.Controls.Add(Me.NUD_video_ROT_H_START)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.CB_VIDEO_ZOOM_EVOL)
        Me.Panel1.Controls.Add(Me.CB_VIDEO_VROT_EVOL)
        Me.Panel1.Controls.Add(Me.CB_VIDEO_HROT_EVOL)
        Me.Panel1.Controls.Add(Me.CB_VIDEO_CODEC)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.btn_video_maker)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Location = New System.Drawing.Point(5, 478)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(250, 321)
        Me.Panel1.TabIndex = 474
        '
        'NUD_VIDEO_QUALITY
        '
        Me.NUD_VIDEO_QUALITY.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_VIDEO_QUALITY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_VIDEO_QUALITY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_VIDEO_QUALITY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_VIDEO_QUALITY.Location = New System.Drawing.Point(127, 291)
        Me.NUD_VIDEO_QUALITY.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUD_VIDEO_QUALITY.Name = "NUD_VIDEO_QUALITY"
        Me.NUD_VIDEO_QUALITY.Size = New System.Drawing.Size(71, 20)
        Me.NUD_VIDEO_QUALITY.TabIndex = 415
        Me.NUD_VIDEO_QUALITY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_VIDEO_QUALITY.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(41, 293)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(83, 15)
        Me.Label22.TabIndex = 414
        Me.Label22.Text = "Video Quality:"
        '
        'NUD_video_ROT_V_END
        '
        Me.NUD_video_ROT_V_END.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_ROT_V_END.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_ROT_V_END.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_ROT_V_END.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_ROT_V_END.Location = New System.Drawing.Point(165, 98)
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
        Me.NUD_video_ROT_H_END.Location = New System.Drawing.Point(165, 46)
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
        Me.NUD_video_ZOOM_END.Location = New System.Drawing.Point(165, 150)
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
        Me.NUD_video_NBFRAMES.Location = New System.Drawing.Point(127, 212)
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
        Me.NUD_video_FPS.Location = New System.Drawing.Point(127, 238)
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
        Me.NUD_video_ZOOM_START.Location = New System.Drawing.Point(103, 150)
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
        Me.NUD_video_ROT_V_START.Location = New System.Drawing.Point(103, 98)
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
        Me.NUD_video_ROT_H_START.Location = New System.Drawing.Point(103, 46)
        Me.NUD_video_ROT_H_START.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_video_ROT_H_START.Name = "NUD_video_ROT_H_START"
        Me.NUD_video_ROT_H_START.Size = New System.Drawing.Size(56, 20)
        Me.NUD_video_ROT_H_START.TabIndex = 413
        Me.NUD_video_ROT_H_START.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(179, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 15)
        Me.Label13.TabIndex = 412
        Me.Label13.Text = "End"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(16, 214)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(108, 15)
        Me.Label18.TabIndex = 412
        Me.Label18.Text = "Total Nb of Frame:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(114, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 15)
        Me.Label12.TabIndex = 412
        Me.Label12.Text = "Start"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(60, 240)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 15)
        Me.Label16.TabIndex = 412
        Me.Label16.Text = "Frames / s:"
        '
        'CB_VIDEO_ZOOM_EVOL
        '
        Me.CB_VIDEO_ZOOM_EVOL.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_VIDEO_ZOOM_EVOL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_VIDEO_ZOOM_EVOL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_VIDEO_ZOOM_EVOL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_VIDEO_ZOOM_EVOL.FormattingEnabled = True
        Me.CB_VIDEO_ZOOM_EVOL.Items.AddRange(New Object() {"Linear", "Triangle", "Sinus", "Half Sinus"})
        Me.CB_VIDEO_ZOOM_EVOL.Location = New System.Drawing.Point(103, 176)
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
        Me.CB_VIDEO_VROT_EVOL.Location = New System.Drawing.Point(103, 123)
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
        Me.CB_VIDEO_HROT_EVOL.Location = New System.Drawing.Point(103, 71)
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
        Me.CB_VIDEO_CODEC.Location = New System.Drawing.Point(127, 264)
        Me.CB_VIDEO_CODEC.Name = "CB_VIDEO_CODEC"
        Me.CB_VIDEO_CODEC.Size = New System.Drawing.Size(71, 21)
        Me.CB_VIDEO_CODEC.TabIndex = 239
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(80, 266)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(44, 15)
        Me.Label17.TabIndex = 238
        Me.Label17.Text = "Codec:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(26, 178)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 15)
        Me.Label21.TabIndex = 412
        Me.Label21.Text = "Zoom Evol.:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(59, 151)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 15)
        Me.Label4.TabIndex = 412
        Me.Label4.Text = "Zoom:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(19, 125)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(81, 15)
        Me.Label20.TabIndex = 412
        Me.Label20.Text = "V. - Rot. Evol.:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(17, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 15)
        Me.Label6.TabIndex = 412
        Me.Label6.Text = "Vertical - Rot.:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(19, 73)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(82, 15)
        Me.Label19.TabIndex = 412
        Me.Label19.Text = "H. - Rot. Evol.:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(2, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 15)
        Me.Label7.TabIndex = 412
        Me.Label7.Text = "Horizontal - Rot.:"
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
        Me.btn_video_maker.Location = New System.Drawing.Point(226, 19)
        Me.btn_video_maker.Name = "btn_video_maker"
        Me.btn_video_maker.Size = New System.Drawing.Size(24, 302)
        Me.btn_video_maker.TabIndex = 411
        Me.btn_video_maker.UseVisualStyleBackColor = False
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
        Me.Label8.Size = New System.Drawing.Size(250, 19)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Videos Maker Options"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'laboite
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1140, 803)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl_VROT)
        Me.Controls.Add(Me.lbl_ZOOM)
        Me.Controls.Add(Me.lbl_HROT)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lbl_info)
        Me.Controls.Add(Me.TrB_Zoom)
        Me.Controls.Add(Me.TrB_Theta)
        Me.Controls.Add(Me.TrB_Alpha)
        Me.Controls.Add(Me.ElementHost1)
        Me.Controls.Add(Me.Label176)
        Me.Controls.Add(Me.btn_redraw)
        Me.Controls.Add(Me.Btn_savepng)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "laboite"
        Me.Text = "- 3D Euler Sections"
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.NUD_Scale_ODF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_elevation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SphereDiam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_P3D_phi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_P3D_phi0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_P3D_phi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_odfmaxphi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_odfmaxphi0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_odfmaxphi1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.TrB_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_Theta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_Alpha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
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
