Partial Class Dview
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dview))
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lbl_fi2 = New System.Windows.Forms.Label()
        Me.lbl_fi1 = New System.Windows.Forms.Label()
        Me.lbl_fi0 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbl_Int = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CB_showarrete = New System.Windows.Forms.CheckBox()
        Me.CB_showface = New System.Windows.Forms.CheckBox()
        Me.CB_3D_Lunettes = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TrB_Zoom = New System.Windows.Forms.TrackBar()
        Me.TrB_Theta = New System.Windows.Forms.TrackBar()
        Me.TrB_Alpha = New System.Windows.Forms.TrackBar()
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost()
        Me.UserControl11 = New WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1()
        Me.lbl_info = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PB_Lunettes = New System.Windows.Forms.PictureBox()
        Me.Btn_Save = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Lbl_hkl = New System.Windows.Forms.Label()
        Me.lbl_ZOOM = New System.Windows.Forms.Label()
        Me.lbl_HROT = New System.Windows.Forms.Label()
        Me.lbl_VROT = New System.Windows.Forms.Label()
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
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btn_video_maker = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Panel9.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.TrB_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Theta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Alpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Lunettes, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel5.Size = New System.Drawing.Size(1, 614)
        Me.Panel5.TabIndex = 413
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 614)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(962, 1)
        Me.Panel6.TabIndex = 412
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 615)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(962, 1)
        Me.Panel4.TabIndex = 411
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(961, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 614)
        Me.Panel7.TabIndex = 414
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel9.Controls.Add(Me.lbl_fi2)
        Me.Panel9.Controls.Add(Me.lbl_fi1)
        Me.Panel9.Controls.Add(Me.lbl_fi0)
        Me.Panel9.Controls.Add(Me.Label8)
        Me.Panel9.Controls.Add(Me.Label9)
        Me.Panel9.Controls.Add(Me.Label11)
        Me.Panel9.Controls.Add(Me.lbl_Int)
        Me.Panel9.Controls.Add(Me.Label10)
        Me.Panel9.Controls.Add(Me.Label47)
        Me.Panel9.Location = New System.Drawing.Point(6, 156)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(261, 147)
        Me.Panel9.TabIndex = 420
        '
        'lbl_fi2
        '
        Me.lbl_fi2.AutoSize = True
        Me.lbl_fi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_fi2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_fi2.Location = New System.Drawing.Point(119, 84)
        Me.lbl_fi2.Name = "lbl_fi2"
        Me.lbl_fi2.Size = New System.Drawing.Size(54, 20)
        Me.lbl_fi2.TabIndex = 101
        Me.lbl_fi2.Text = "45.25"
        '
        'lbl_fi1
        '
        Me.lbl_fi1.AutoSize = True
        Me.lbl_fi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_fi1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_fi1.Location = New System.Drawing.Point(120, 28)
        Me.lbl_fi1.Name = "lbl_fi1"
        Me.lbl_fi1.Size = New System.Drawing.Size(54, 20)
        Me.lbl_fi1.TabIndex = 100
        Me.lbl_fi1.Text = "45.25"
        '
        'lbl_fi0
        '
        Me.lbl_fi0.AutoSize = True
        Me.lbl_fi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_fi0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_fi0.Location = New System.Drawing.Point(119, 56)
        Me.lbl_fi0.Name = "lbl_fi0"
        Me.lbl_fi0.Size = New System.Drawing.Size(54, 20)
        Me.lbl_fi0.TabIndex = 103
        Me.lbl_fi0.Text = "45.25"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Symbol", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(67, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 23)
        Me.Label8.TabIndex = 102
        Me.Label8.Text = "j1 ="
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Symbol", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(81, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 23)
        Me.Label9.TabIndex = 97
        Me.Label9.Text = "f ="
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(65, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 20)
        Me.Label11.TabIndex = 96
        Me.Label11.Text = "f(g) ="
        '
        'lbl_Int
        '
        Me.lbl_Int.AutoSize = True
        Me.lbl_Int.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Int.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Int.Location = New System.Drawing.Point(119, 112)
        Me.lbl_Int.Name = "lbl_Int"
        Me.lbl_Int.Size = New System.Drawing.Size(54, 20)
        Me.lbl_Int.TabIndex = 99
        Me.lbl_Int.Text = "45.25"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Symbol", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(67, 81)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 23)
        Me.Label10.TabIndex = 98
        Me.Label10.Text = "j2 ="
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
        Me.Label47.Size = New System.Drawing.Size(261, 19)
        Me.Label47.TabIndex = 42
        Me.Label47.Text = "Info"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.CB_showarrete)
        Me.Panel3.Controls.Add(Me.CB_showface)
        Me.Panel3.Controls.Add(Me.CB_3D_Lunettes)
        Me.Panel3.Location = New System.Drawing.Point(6, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(261, 66)
        Me.Panel3.TabIndex = 421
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
        Me.Label1.Size = New System.Drawing.Size(261, 19)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Options"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_showarrete
        '
        Me.CB_showarrete.AutoSize = True
        Me.CB_showarrete.Checked = True
        Me.CB_showarrete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_showarrete.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_showarrete.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_showarrete.Location = New System.Drawing.Point(129, 31)
        Me.CB_showarrete.Name = "CB_showarrete"
        Me.CB_showarrete.Size = New System.Drawing.Size(93, 19)
        Me.CB_showarrete.TabIndex = 423
        Me.CB_showarrete.Text = "Show Edges"
        Me.CB_showarrete.UseVisualStyleBackColor = True
        '
        'CB_showface
        '
        Me.CB_showface.AutoSize = True
        Me.CB_showface.Checked = True
        Me.CB_showface.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_showface.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_showface.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_showface.Location = New System.Drawing.Point(16, 31)
        Me.CB_showface.Name = "CB_showface"
        Me.CB_showface.Size = New System.Drawing.Size(90, 19)
        Me.CB_showface.TabIndex = 422
        Me.CB_showface.Text = "Show Faces"
        Me.CB_showface.UseVisualStyleBackColor = True
        '
        'CB_3D_Lunettes
        '
        Me.CB_3D_Lunettes.AutoSize = True
        Me.CB_3D_Lunettes.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_3D_Lunettes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_3D_Lunettes.Location = New System.Drawing.Point(93, 47)
        Me.CB_3D_Lunettes.Name = "CB_3D_Lunettes"
        Me.CB_3D_Lunettes.Size = New System.Drawing.Size(112, 19)
        Me.CB_3D_Lunettes.TabIndex = 424
        Me.CB_3D_Lunettes.Text = "With 3D Glasses"
        Me.CB_3D_Lunettes.UseVisualStyleBackColor = True
        Me.CB_3D_Lunettes.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(212, 138)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(33, 15)
        Me.Label30.TabIndex = 437
        Me.Label30.Text = "Save"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(934, 585)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 20)
        Me.Label3.TabIndex = 440
        Me.Label3.Text = "Z"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(910, 356)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 18)
        Me.Label7.TabIndex = 444
        Me.Label7.Text = "Zoom"
        '
        'TrB_Zoom
        '
        Me.TrB_Zoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Zoom.LargeChange = 25
        Me.TrB_Zoom.Location = New System.Drawing.Point(917, 35)
        Me.TrB_Zoom.Maximum = 100
        Me.TrB_Zoom.Name = "TrB_Zoom"
        Me.TrB_Zoom.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Zoom.Size = New System.Drawing.Size(45, 318)
        Me.TrB_Zoom.SmallChange = 10
        Me.TrB_Zoom.TabIndex = 443
        Me.TrB_Zoom.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TrB_Theta
        '
        Me.TrB_Theta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Theta.LargeChange = 10
        Me.TrB_Theta.Location = New System.Drawing.Point(278, 539)
        Me.TrB_Theta.Maximum = 360
        Me.TrB_Theta.Name = "TrB_Theta"
        Me.TrB_Theta.Size = New System.Drawing.Size(561, 45)
        Me.TrB_Theta.SmallChange = 5
        Me.TrB_Theta.TabIndex = 442
        Me.TrB_Theta.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Theta.Value = 45
        '
        'TrB_Alpha
        '
        Me.TrB_Alpha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Alpha.LargeChange = 10
        Me.TrB_Alpha.Location = New System.Drawing.Point(886, 35)
        Me.TrB_Alpha.Maximum = 90
        Me.TrB_Alpha.Name = "TrB_Alpha"
        Me.TrB_Alpha.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Alpha.Size = New System.Drawing.Size(45, 484)
        Me.TrB_Alpha.SmallChange = 5
        Me.TrB_Alpha.TabIndex = 441
        Me.TrB_Alpha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Alpha.Value = 45
        '
        'ElementHost1
        '
        Me.ElementHost1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ElementHost1.Location = New System.Drawing.Point(273, -40)
        Me.ElementHost1.Name = "ElementHost1"
        Me.ElementHost1.Size = New System.Drawing.Size(602, 562)
        Me.ElementHost1.TabIndex = 438
        Me.ElementHost1.Text = "ElementHost1"
        Me.ElementHost1.Child = Me.UserControl11
        '
        'lbl_info
        '
        Me.lbl_info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_info.AutoSize = True
        Me.lbl_info.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_info.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_info.Location = New System.Drawing.Point(275, 584)
        Me.lbl_info.Name = "lbl_info"
        Me.lbl_info.Size = New System.Drawing.Size(436, 16)
        Me.lbl_info.TabIndex = 439
        Me.lbl_info.Text = "Pick a point on the texture plot to save a png file of the unit cell"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label2.Location = New System.Drawing.Point(913, 585)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 20)
        Me.Label2.TabIndex = 446
        Me.Label2.Text = "Y"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(891, 585)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 20)
        Me.Label5.TabIndex = 445
        Me.Label5.Text = "X"
        '
        'PB_Lunettes
        '
        Me.PB_Lunettes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Lunettes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_Lunettes.Location = New System.Drawing.Point(886, 539)
        Me.PB_Lunettes.Name = "PB_Lunettes"
        Me.PB_Lunettes.Size = New System.Drawing.Size(70, 43)
        Me.PB_Lunettes.TabIndex = 447
        Me.PB_Lunettes.TabStop = False
        Me.PB_Lunettes.Visible = False
        '
        'Btn_Save
        '
        Me.Btn_Save.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Save.BackgroundImage = Global.TORVATRO.My.Resources.Resources.camera2
        Me.Btn_Save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Save.FlatAppearance.BorderSize = 0
        Me.Btn_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Save.ForeColor = System.Drawing.Color.White
        Me.Btn_Save.Location = New System.Drawing.Point(201, 80)
        Me.Btn_Save.Name = "Btn_Save"
        Me.Btn_Save.Size = New System.Drawing.Size(55, 55)
        Me.Btn_Save.TabIndex = 436
        Me.Btn_Save.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        '
        'Lbl_hkl
        '
        Me.Lbl_hkl.AutoSize = True
        Me.Lbl_hkl.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_hkl.ForeColor = System.Drawing.Color.Honeydew
        Me.Lbl_hkl.Location = New System.Drawing.Point(6, 80)
        Me.Lbl_hkl.Name = "Lbl_hkl"
        Me.Lbl_hkl.Size = New System.Drawing.Size(66, 24)
        Me.Lbl_hkl.TabIndex = 448
        Me.Lbl_hkl.Text = "Label6"
        '
        'lbl_ZOOM
        '
        Me.lbl_ZOOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_ZOOM.AutoSize = True
        Me.lbl_ZOOM.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ZOOM.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ZOOM.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_ZOOM.Location = New System.Drawing.Point(925, 14)
        Me.lbl_ZOOM.Name = "lbl_ZOOM"
        Me.lbl_ZOOM.Size = New System.Drawing.Size(37, 18)
        Me.lbl_ZOOM.TabIndex = 575
        Me.lbl_ZOOM.Text = "100%"
        '
        'lbl_HROT
        '
        Me.lbl_HROT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_HROT.AutoSize = True
        Me.lbl_HROT.BackColor = System.Drawing.Color.Transparent
        Me.lbl_HROT.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_HROT.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_HROT.Location = New System.Drawing.Point(845, 539)
        Me.lbl_HROT.Name = "lbl_HROT"
        Me.lbl_HROT.Size = New System.Drawing.Size(35, 18)
        Me.lbl_HROT.TabIndex = 576
        Me.lbl_HROT.Text = "360°"
        '
        'lbl_VROT
        '
        Me.lbl_VROT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_VROT.AutoSize = True
        Me.lbl_VROT.BackColor = System.Drawing.Color.Transparent
        Me.lbl_VROT.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_VROT.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_VROT.Location = New System.Drawing.Point(885, 15)
        Me.lbl_VROT.Name = "lbl_VROT"
        Me.lbl_VROT.Size = New System.Drawing.Size(35, 18)
        Me.lbl_VROT.TabIndex = 574
        Me.lbl_VROT.Text = "360°"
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
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.btn_video_maker)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Location = New System.Drawing.Point(4, 306)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(260, 301)
        Me.Panel2.TabIndex = 577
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(2, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 15)
        Me.Label6.TabIndex = 412
        Me.Label6.Text = "Horizontal - Rot.:"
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
        'Dview
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(962, 616)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lbl_ZOOM)
        Me.Controls.Add(Me.lbl_HROT)
        Me.Controls.Add(Me.lbl_VROT)
        Me.Controls.Add(Me.Lbl_hkl)
        Me.Controls.Add(Me.PB_Lunettes)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TrB_Zoom)
        Me.Controls.Add(Me.TrB_Theta)
        Me.Controls.Add(Me.TrB_Alpha)
        Me.Controls.Add(Me.lbl_info)
        Me.Controls.Add(Me.Btn_Save)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.ElementHost1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Dview"
        Me.Text = "- Lattice 3D view "
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.TrB_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_Theta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_Alpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Lunettes, System.ComponentModel.ISupportInitialize).EndInit()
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
