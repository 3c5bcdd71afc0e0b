Partial Class Optical_Microscopy_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Optical_Microscopy_Interface))
        Me.Panel_Camera = New System.Windows.Forms.Panel()
        Me.CB_black_and_white = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Btn_Edit_Param = New System.Windows.Forms.Button()
        Me.CB_cameras = New System.Windows.Forms.ComboBox()
        Me.Lbl_Camera = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.NUD_Exposure = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NUD_Gamma = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Saturation = New System.Windows.Forms.NumericUpDown()
        Me.NUD_contrast = New System.Windows.Forms.NumericUpDown()
        Me.NUD_brightness = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CmB_Mode_SnatShot = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmB_Modes_Video = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CB_Scale_Bar = New System.Windows.Forms.CheckBox()
        Me.Eval_Young = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.StopAcqui = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Panel_Microscope = New System.Windows.Forms.Panel()
        Me.RdB_Objectif_X25 = New System.Windows.Forms.RadioButton()
        Me.CB_Microscope = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.RdB_Objectif_X100 = New System.Windows.Forms.RadioButton()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.RdB_Objectif_X20 = New System.Windows.Forms.RadioButton()
        Me.RdB_Objectif_X50 = New System.Windows.Forms.RadioButton()
        Me.RdB_Objectif_X10 = New System.Windows.Forms.RadioButton()
        Me.RdB_Objectif_X5 = New System.Windows.Forms.RadioButton()
        Me.ChkB_Microscope_Same = New System.Windows.Forms.CheckBox()
        Me.NUD_Microscope_Pix_Size_Y = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.NUD_Microscope_Pix_Size_X = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel_Maps = New System.Windows.Forms.Panel()
        Me.Panel_Image = New System.Windows.Forms.Panel()
        Me.lblGrInfo = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SaveThisImageAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblOpacity = New System.Windows.Forms.Label()
        Me.Panel_des_maps = New System.Windows.Forms.Panel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_3D_EBSDmap = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.lbl_mymaps = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel_User = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TB_Company = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TB_SampleName = New System.Windows.Forms.TextBox()
        Me.TB_User_Name = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.CB_Mesure_Angle = New System.Windows.Forms.CheckBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.NUD_Measure_Line = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Measure_FontSize = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Btn_Measure_Color = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CB_Apply_aslo_correction_to_video = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.CB_add_magnification = New System.Windows.Forms.CheckBox()
        Me.CB_add_Sample_info = New System.Windows.Forms.CheckBox()
        Me.CB_add_user_info = New System.Windows.Forms.CheckBox()
        Me.CB_export_legende = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btn_modify = New System.Windows.Forms.Button()
        Me.lbl_mode_video = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.lbl_record = New System.Windows.Forms.Label()
        Me.NUD_video_FPS = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.AddAllImagesToPowerpointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_save_ppt = New System.Windows.Forms.Button()
        Me.btn_reset_image = New System.Windows.Forms.Button()
        Me.btn_save_image = New System.Windows.Forms.Button()
        Me.Btn_Microscope_Apply = New System.Windows.Forms.Button()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.pic_zoom = New System.Windows.Forms.PictureBox()
        Me.VideoSourcePlayer1 = New Accord.Controls.VideoSourcePlayer()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStripBtnRedo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnZoomPlus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnZoomMoins = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripGlasses = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnResize = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnSuper = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnLegend = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Grain_ID = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMeasure = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnGrid = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Scale_Bar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnInstantPlot = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_btnshowmax = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBT_Crop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Edit_Trait = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Grains = New System.Windows.Forms.ToolStripButton()
        Me.btn_stop_cam = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Btn_SnapShot = New System.Windows.Forms.Button()
        Me.btn_record = New System.Windows.Forms.Button()
        Me.Btn_Start_Cam = New System.Windows.Forms.Button()
        Me.Panel_Camera.SuspendLayout()
        CType(Me.NUD_Exposure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Gamma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Saturation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_contrast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_brightness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Microscope.SuspendLayout()
        CType(Me.NUD_Microscope_Pix_Size_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Microscope_Pix_Size_X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Maps.SuspendLayout()
        Me.Panel_Image.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel_des_maps.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel_User.SuspendLayout()
        CType(Me.NUD_Measure_Line, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Measure_FontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.NUD_video_FPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_Camera
        '
        Me.Panel_Camera.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Camera.Controls.Add(Me.CB_black_and_white)
        Me.Panel_Camera.Controls.Add(Me.Label11)
        Me.Panel_Camera.Controls.Add(Me.Label2)
        Me.Panel_Camera.Controls.Add(Me.Btn_Edit_Param)
        Me.Panel_Camera.Controls.Add(Me.CB_cameras)
        Me.Panel_Camera.Controls.Add(Me.Lbl_Camera)
        Me.Panel_Camera.Controls.Add(Me.Label51)
        Me.Panel_Camera.Controls.Add(Me.NUD_Exposure)
        Me.Panel_Camera.Controls.Add(Me.btn_stop_cam)
        Me.Panel_Camera.Location = New System.Drawing.Point(8, 63)
        Me.Panel_Camera.Name = "Panel_Camera"
        Me.Panel_Camera.Size = New System.Drawing.Size(344, 119)
        Me.Panel_Camera.TabIndex = 418
        '
        'CB_black_and_white
        '
        Me.CB_black_and_white.AutoSize = True
        Me.CB_black_and_white.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_black_and_white.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_black_and_white.Location = New System.Drawing.Point(184, 91)
        Me.CB_black_and_white.Name = "CB_black_and_white"
        Me.CB_black_and_white.Size = New System.Drawing.Size(114, 19)
        Me.CB_black_and_white.TabIndex = 535
        Me.CB_black_and_white.Text = "Black and White"
        Me.CB_black_and_white.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label11.Location = New System.Drawing.Point(65, 93)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(107, 14)
        Me.Label11.TabIndex = 468
        Me.Label11.Text = "Turn off the camera"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(5, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 14)
        Me.Label2.TabIndex = 468
        Me.Label2.Text = "Exposure:"
        '
        'Btn_Edit_Param
        '
        Me.Btn_Edit_Param.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Edit_Param.FlatAppearance.BorderSize = 0
        Me.Btn_Edit_Param.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Edit_Param.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Edit_Param.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Edit_Param.Location = New System.Drawing.Point(144, 59)
        Me.Btn_Edit_Param.Name = "Btn_Edit_Param"
        Me.Btn_Edit_Param.Size = New System.Drawing.Size(194, 22)
        Me.Btn_Edit_Param.TabIndex = 423
        Me.Btn_Edit_Param.Text = "Open Camera Parameters"
        Me.Btn_Edit_Param.UseVisualStyleBackColor = False
        '
        'CB_cameras
        '
        Me.CB_cameras.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_cameras.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_cameras.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.CB_cameras.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_cameras.FormattingEnabled = True
        Me.CB_cameras.Location = New System.Drawing.Point(65, 29)
        Me.CB_cameras.Name = "CB_cameras"
        Me.CB_cameras.Size = New System.Drawing.Size(273, 22)
        Me.CB_cameras.TabIndex = 425
        '
        'Lbl_Camera
        '
        Me.Lbl_Camera.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Camera.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Camera.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Camera.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Camera.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Camera.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Camera.Name = "Lbl_Camera"
        Me.Lbl_Camera.Size = New System.Drawing.Size(344, 19)
        Me.Lbl_Camera.TabIndex = 109
        Me.Lbl_Camera.Text = "Camera"
        Me.Lbl_Camera.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label51.Location = New System.Drawing.Point(8, 32)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(54, 15)
        Me.Label51.TabIndex = 97
        Me.Label51.Text = "Camera:"
        '
        'NUD_Exposure
        '
        Me.NUD_Exposure.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Exposure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Exposure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Exposure.Location = New System.Drawing.Point(65, 60)
        Me.NUD_Exposure.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_Exposure.Name = "NUD_Exposure"
        Me.NUD_Exposure.Size = New System.Drawing.Size(65, 20)
        Me.NUD_Exposure.TabIndex = 467
        Me.NUD_Exposure.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(14, 57)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(63, 14)
        Me.Label37.TabIndex = 466
        Me.Label37.Text = "Saturation:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(165, 57)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 14)
        Me.Label9.TabIndex = 465
        Me.Label9.Text = "Gamma:"
        '
        'NUD_Gamma
        '
        Me.NUD_Gamma.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Gamma.DecimalPlaces = 2
        Me.NUD_Gamma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Gamma.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Gamma.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Gamma.Location = New System.Drawing.Point(217, 55)
        Me.NUD_Gamma.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Gamma.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Gamma.Name = "NUD_Gamma"
        Me.NUD_Gamma.Size = New System.Drawing.Size(65, 20)
        Me.NUD_Gamma.TabIndex = 464
        Me.NUD_Gamma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Gamma.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Saturation
        '
        Me.NUD_Saturation.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Saturation.DecimalPlaces = 1
        Me.NUD_Saturation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Saturation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Saturation.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_Saturation.Location = New System.Drawing.Point(80, 55)
        Me.NUD_Saturation.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_Saturation.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.NUD_Saturation.Name = "NUD_Saturation"
        Me.NUD_Saturation.Size = New System.Drawing.Size(65, 20)
        Me.NUD_Saturation.TabIndex = 463
        Me.NUD_Saturation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_contrast
        '
        Me.NUD_contrast.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_contrast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_contrast.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_contrast.Location = New System.Drawing.Point(217, 29)
        Me.NUD_contrast.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_contrast.Name = "NUD_contrast"
        Me.NUD_contrast.Size = New System.Drawing.Size(65, 20)
        Me.NUD_contrast.TabIndex = 45
        Me.NUD_contrast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_brightness
        '
        Me.NUD_brightness.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_brightness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_brightness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_brightness.Location = New System.Drawing.Point(80, 29)
        Me.NUD_brightness.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_brightness.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.NUD_brightness.Name = "NUD_brightness"
        Me.NUD_brightness.Size = New System.Drawing.Size(65, 20)
        Me.NUD_brightness.TabIndex = 42
        Me.NUD_brightness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(13, 32)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 14)
        Me.Label24.TabIndex = 43
        Me.Label24.Text = "Brightness:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(160, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(54, 14)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "Contrast:"
        '
        'CmB_Mode_SnatShot
        '
        Me.CmB_Mode_SnatShot.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Mode_SnatShot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Mode_SnatShot.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.CmB_Mode_SnatShot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Mode_SnatShot.FormattingEnabled = True
        Me.CmB_Mode_SnatShot.Location = New System.Drawing.Point(122, 60)
        Me.CmB_Mode_SnatShot.Name = "CmB_Mode_SnatShot"
        Me.CmB_Mode_SnatShot.Size = New System.Drawing.Size(200, 22)
        Me.CmB_Mode_SnatShot.TabIndex = 465
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(37, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 14)
        Me.Label8.TabIndex = 466
        Me.Label8.Text = "Photo modes"
        '
        'CmB_Modes_Video
        '
        Me.CmB_Modes_Video.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Modes_Video.Enabled = False
        Me.CmB_Modes_Video.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Modes_Video.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.CmB_Modes_Video.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Modes_Video.FormattingEnabled = True
        Me.CmB_Modes_Video.Location = New System.Drawing.Point(122, 29)
        Me.CmB_Modes_Video.Name = "CmB_Modes_Video"
        Me.CmB_Modes_Video.Size = New System.Drawing.Size(200, 22)
        Me.CmB_Modes_Video.TabIndex = 463
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(39, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 14)
        Me.Label7.TabIndex = 464
        Me.Label7.Text = "Video modes"
        '
        'CB_Scale_Bar
        '
        Me.CB_Scale_Bar.AutoSize = True
        Me.CB_Scale_Bar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Scale_Bar.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Scale_Bar.Location = New System.Drawing.Point(28, 132)
        Me.CB_Scale_Bar.Name = "CB_Scale_Bar"
        Me.CB_Scale_Bar.Size = New System.Drawing.Size(142, 19)
        Me.CB_Scale_Bar.TabIndex = 121
        Me.CB_Scale_Bar.Text = "Show/Hide Scale Bar"
        Me.CB_Scale_Bar.UseVisualStyleBackColor = True
        Me.CB_Scale_Bar.Visible = False
        '
        'Eval_Young
        '
        Me.Eval_Young.BackColor = System.Drawing.Color.DodgerBlue
        Me.Eval_Young.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Eval_Young.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Eval_Young.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Eval_Young.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Eval_Young.ForeColor = System.Drawing.Color.GhostWhite
        Me.Eval_Young.Location = New System.Drawing.Point(22, 98)
        Me.Eval_Young.Name = "Eval_Young"
        Me.Eval_Young.Size = New System.Drawing.Size(92, 27)
        Me.Eval_Young.TabIndex = 455
        Me.Eval_Young.Text = "Analysis --> Young Modulus"
        Me.Eval_Young.UseVisualStyleBackColor = False
        Me.Eval_Young.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label6.Location = New System.Drawing.Point(225, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 15)
        Me.Label6.TabIndex = 462
        Me.Label6.Text = "Label6"
        Me.Label6.Visible = False
        '
        'StopAcqui
        '
        Me.StopAcqui.BackColor = System.Drawing.Color.DodgerBlue
        Me.StopAcqui.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.StopAcqui.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.StopAcqui.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StopAcqui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.StopAcqui.ForeColor = System.Drawing.Color.GhostWhite
        Me.StopAcqui.Location = New System.Drawing.Point(184, 103)
        Me.StopAcqui.Name = "StopAcqui"
        Me.StopAcqui.Size = New System.Drawing.Size(58, 25)
        Me.StopAcqui.TabIndex = 447
        Me.StopAcqui.Text = "Stop"
        Me.StopAcqui.UseVisualStyleBackColor = False
        Me.StopAcqui.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.CheckBox1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox1.Location = New System.Drawing.Point(114, 108)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(95, 18)
        Me.CheckBox1.TabIndex = 448
        Me.CheckBox1.Text = "Record Video"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'Panel_Microscope
        '
        Me.Panel_Microscope.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Microscope.Controls.Add(Me.Button1)
        Me.Panel_Microscope.Controls.Add(Me.RdB_Objectif_X25)
        Me.Panel_Microscope.Controls.Add(Me.CB_Microscope)
        Me.Panel_Microscope.Controls.Add(Me.Label31)
        Me.Panel_Microscope.Controls.Add(Me.RdB_Objectif_X100)
        Me.Panel_Microscope.Controls.Add(Me.Label89)
        Me.Panel_Microscope.Controls.Add(Me.RdB_Objectif_X20)
        Me.Panel_Microscope.Controls.Add(Me.RdB_Objectif_X50)
        Me.Panel_Microscope.Controls.Add(Me.RdB_Objectif_X10)
        Me.Panel_Microscope.Controls.Add(Me.RdB_Objectif_X5)
        Me.Panel_Microscope.Location = New System.Drawing.Point(8, 188)
        Me.Panel_Microscope.Name = "Panel_Microscope"
        Me.Panel_Microscope.Size = New System.Drawing.Size(344, 83)
        Me.Panel_Microscope.TabIndex = 420
        '
        'RdB_Objectif_X25
        '
        Me.RdB_Objectif_X25.AutoSize = True
        Me.RdB_Objectif_X25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Objectif_X25.ForeColor = System.Drawing.Color.DarkKhaki
        Me.RdB_Objectif_X25.Location = New System.Drawing.Point(4, 57)
        Me.RdB_Objectif_X25.Name = "RdB_Objectif_X25"
        Me.RdB_Objectif_X25.Size = New System.Drawing.Size(46, 20)
        Me.RdB_Objectif_X25.TabIndex = 528
        Me.RdB_Objectif_X25.TabStop = True
        Me.RdB_Objectif_X25.Text = "X 2"
        Me.RdB_Objectif_X25.UseVisualStyleBackColor = True
        '
        'CB_Microscope
        '
        Me.CB_Microscope.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Microscope.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Microscope.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.CB_Microscope.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Microscope.FormattingEnabled = True
        Me.CB_Microscope.Location = New System.Drawing.Point(83, 27)
        Me.CB_Microscope.Name = "CB_Microscope"
        Me.CB_Microscope.Size = New System.Drawing.Size(225, 22)
        Me.CB_Microscope.TabIndex = 469
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(6, 30)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(74, 15)
        Me.Label31.TabIndex = 527
        Me.Label31.Text = "Microscope:"
        '
        'RdB_Objectif_X100
        '
        Me.RdB_Objectif_X100.AutoSize = True
        Me.RdB_Objectif_X100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Objectif_X100.ForeColor = System.Drawing.Color.GhostWhite
        Me.RdB_Objectif_X100.Location = New System.Drawing.Point(278, 57)
        Me.RdB_Objectif_X100.Name = "RdB_Objectif_X100"
        Me.RdB_Objectif_X100.Size = New System.Drawing.Size(62, 20)
        Me.RdB_Objectif_X100.TabIndex = 463
        Me.RdB_Objectif_X100.TabStop = True
        Me.RdB_Objectif_X100.Text = "X 100"
        Me.RdB_Objectif_X100.UseVisualStyleBackColor = True
        '
        'Label89
        '
        Me.Label89.AutoEllipsis = True
        Me.Label89.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label89.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label89.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label89.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label89.Location = New System.Drawing.Point(0, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(344, 19)
        Me.Label89.TabIndex = 110
        Me.Label89.Text = "Microscope"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdB_Objectif_X20
        '
        Me.RdB_Objectif_X20.AutoSize = True
        Me.RdB_Objectif_X20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Objectif_X20.ForeColor = System.Drawing.Color.LimeGreen
        Me.RdB_Objectif_X20.Location = New System.Drawing.Point(162, 57)
        Me.RdB_Objectif_X20.Name = "RdB_Objectif_X20"
        Me.RdB_Objectif_X20.Size = New System.Drawing.Size(54, 20)
        Me.RdB_Objectif_X20.TabIndex = 460
        Me.RdB_Objectif_X20.TabStop = True
        Me.RdB_Objectif_X20.Text = "X 20"
        Me.RdB_Objectif_X20.UseVisualStyleBackColor = True
        '
        'RdB_Objectif_X50
        '
        Me.RdB_Objectif_X50.AutoSize = True
        Me.RdB_Objectif_X50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Objectif_X50.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Objectif_X50.Location = New System.Drawing.Point(220, 57)
        Me.RdB_Objectif_X50.Name = "RdB_Objectif_X50"
        Me.RdB_Objectif_X50.Size = New System.Drawing.Size(54, 20)
        Me.RdB_Objectif_X50.TabIndex = 462
        Me.RdB_Objectif_X50.TabStop = True
        Me.RdB_Objectif_X50.Text = "X 50"
        Me.RdB_Objectif_X50.UseVisualStyleBackColor = True
        '
        'RdB_Objectif_X10
        '
        Me.RdB_Objectif_X10.AutoSize = True
        Me.RdB_Objectif_X10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Objectif_X10.ForeColor = System.Drawing.Color.Yellow
        Me.RdB_Objectif_X10.Location = New System.Drawing.Point(104, 57)
        Me.RdB_Objectif_X10.Name = "RdB_Objectif_X10"
        Me.RdB_Objectif_X10.Size = New System.Drawing.Size(54, 20)
        Me.RdB_Objectif_X10.TabIndex = 461
        Me.RdB_Objectif_X10.TabStop = True
        Me.RdB_Objectif_X10.Text = "X 10"
        Me.RdB_Objectif_X10.UseVisualStyleBackColor = True
        '
        'RdB_Objectif_X5
        '
        Me.RdB_Objectif_X5.AutoSize = True
        Me.RdB_Objectif_X5.Checked = True
        Me.RdB_Objectif_X5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Objectif_X5.ForeColor = System.Drawing.Color.Crimson
        Me.RdB_Objectif_X5.Location = New System.Drawing.Point(54, 57)
        Me.RdB_Objectif_X5.Name = "RdB_Objectif_X5"
        Me.RdB_Objectif_X5.Size = New System.Drawing.Size(46, 20)
        Me.RdB_Objectif_X5.TabIndex = 459
        Me.RdB_Objectif_X5.TabStop = True
        Me.RdB_Objectif_X5.Text = "X 5"
        Me.RdB_Objectif_X5.UseVisualStyleBackColor = True
        '
        'ChkB_Microscope_Same
        '
        Me.ChkB_Microscope_Same.AutoSize = True
        Me.ChkB_Microscope_Same.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkB_Microscope_Same.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Microscope_Same.Location = New System.Drawing.Point(196, 201)
        Me.ChkB_Microscope_Same.Name = "ChkB_Microscope_Same"
        Me.ChkB_Microscope_Same.Size = New System.Drawing.Size(59, 19)
        Me.ChkB_Microscope_Same.TabIndex = 533
        Me.ChkB_Microscope_Same.Text = "Same"
        Me.ChkB_Microscope_Same.UseVisualStyleBackColor = True
        '
        'NUD_Microscope_Pix_Size_Y
        '
        Me.NUD_Microscope_Pix_Size_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Microscope_Pix_Size_Y.DecimalPlaces = 3
        Me.NUD_Microscope_Pix_Size_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Microscope_Pix_Size_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Microscope_Pix_Size_Y.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Microscope_Pix_Size_Y.Location = New System.Drawing.Point(94, 200)
        Me.NUD_Microscope_Pix_Size_Y.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Microscope_Pix_Size_Y.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_Microscope_Pix_Size_Y.Name = "NUD_Microscope_Pix_Size_Y"
        Me.NUD_Microscope_Pix_Size_Y.Size = New System.Drawing.Size(92, 20)
        Me.NUD_Microscope_Pix_Size_Y.TabIndex = 532
        Me.NUD_Microscope_Pix_Size_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Microscope_Pix_Size_Y.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(26, 203)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 14)
        Me.Label27.TabIndex = 531
        Me.Label27.Text = "Pix. heigth:"
        '
        'NUD_Microscope_Pix_Size_X
        '
        Me.NUD_Microscope_Pix_Size_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Microscope_Pix_Size_X.DecimalPlaces = 3
        Me.NUD_Microscope_Pix_Size_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Microscope_Pix_Size_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Microscope_Pix_Size_X.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Microscope_Pix_Size_X.Location = New System.Drawing.Point(94, 174)
        Me.NUD_Microscope_Pix_Size_X.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Microscope_Pix_Size_X.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_Microscope_Pix_Size_X.Name = "NUD_Microscope_Pix_Size_X"
        Me.NUD_Microscope_Pix_Size_X.Size = New System.Drawing.Size(92, 20)
        Me.NUD_Microscope_Pix_Size_X.TabIndex = 530
        Me.NUD_Microscope_Pix_Size_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Microscope_Pix_Size_X.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(29, 177)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(62, 14)
        Me.Label22.TabIndex = 529
        Me.Label22.Text = "Pix. width:"
        '
        'Panel_Maps
        '
        Me.Panel_Maps.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Maps.BackColor = System.Drawing.Color.Lime
        Me.Panel_Maps.Controls.Add(Me.PictureBox2)
        Me.Panel_Maps.Controls.Add(Me.Panel_Image)
        Me.Panel_Maps.Controls.Add(Me.LblOpacity)
        Me.Panel_Maps.Controls.Add(Me.Panel_des_maps)
        Me.Panel_Maps.Controls.Add(Me.ToolStrip1)
        Me.Panel_Maps.Location = New System.Drawing.Point(362, 55)
        Me.Panel_Maps.Name = "Panel_Maps"
        Me.Panel_Maps.Size = New System.Drawing.Size(1019, 653)
        Me.Panel_Maps.TabIndex = 544
        '
        'Panel_Image
        '
        Me.Panel_Image.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Image.AutoScroll = True
        Me.Panel_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_Image.Controls.Add(Me.pic_zoom)
        Me.Panel_Image.Controls.Add(Me.lblGrInfo)
        Me.Panel_Image.Controls.Add(Me.VideoSourcePlayer1)
        Me.Panel_Image.Controls.Add(Me.PictureBox1)
        Me.Panel_Image.Location = New System.Drawing.Point(35, 4)
        Me.Panel_Image.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Image.Name = "Panel_Image"
        Me.Panel_Image.Size = New System.Drawing.Size(762, 563)
        Me.Panel_Image.TabIndex = 138
        '
        'lblGrInfo
        '
        Me.lblGrInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblGrInfo.AutoSize = True
        Me.lblGrInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblGrInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lblGrInfo.Location = New System.Drawing.Point(14, 26306)
        Me.lblGrInfo.Name = "lblGrInfo"
        Me.lblGrInfo.Size = New System.Drawing.Size(45, 104)
        Me.lblGrInfo.TabIndex = 383
        Me.lblGrInfo.Text = "Label1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "kkk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mmm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mmmm"
        Me.lblGrInfo.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveThisImageAsToolStripMenuItem, Me.AddAllImagesToPowerpointToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(231, 48)
        '
        'SaveThisImageAsToolStripMenuItem
        '
        Me.SaveThisImageAsToolStripMenuItem.Name = "SaveThisImageAsToolStripMenuItem"
        Me.SaveThisImageAsToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SaveThisImageAsToolStripMenuItem.Text = "Save this image as..."
        '
        'LblOpacity
        '
        Me.LblOpacity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblOpacity.AutoSize = True
        Me.LblOpacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOpacity.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LblOpacity.Location = New System.Drawing.Point(1697, 1084)
        Me.LblOpacity.Name = "LblOpacity"
        Me.LblOpacity.Size = New System.Drawing.Size(23, 13)
        Me.LblOpacity.TabIndex = 386
        Me.LblOpacity.Text = "0%"
        Me.LblOpacity.Visible = False
        '
        'Panel_des_maps
        '
        Me.Panel_des_maps.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_des_maps.Controls.Add(Me.ListView1)
        Me.Panel_des_maps.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel_des_maps.Location = New System.Drawing.Point(800, 0)
        Me.Panel_des_maps.Name = "Panel_des_maps"
        Me.Panel_des_maps.Size = New System.Drawing.Size(219, 653)
        Me.Panel_des_maps.TabIndex = 137
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.AutoArrange = False
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListView1.HideSelection = False
        Me.ListView1.LabelEdit = True
        Me.ListView1.Location = New System.Drawing.Point(13, 4)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(203, 646)
        Me.ListView1.TabIndex = 129
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.SmallIcon
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtnRedo, Me.ToolStripBtnZoomPlus, Me.ToolStripBtnZoomMoins, Me.ToolStripGlasses, Me.ToolStripBtnResize, Me.ToolStripBtnSuper, Me.ToolStripSeparator8, Me.ToolStripBtnLegend, Me.ToolStripButton_3D_EBSDmap, Me.ToolStripBtn_Grain_ID, Me.ToolStripMeasure, Me.ToolStripBtnGrid, Me.ToolStripBtn_Scale_Bar, Me.ToolStripSeparator9, Me.ToolStripBtnInstantPlot, Me.ToolStrip_btnshowmax, Me.ToolStripSeparator12, Me.ToolStripBT_Crop, Me.ToolStripButton_Edit_Trait, Me.ToolStripBtn_Grains})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 4)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStrip1.Size = New System.Drawing.Size(35, 5937)
        Me.ToolStrip1.TabIndex = 30
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripButton_3D_EBSDmap
        '
        Me.ToolStripButton_3D_EBSDmap.AutoSize = False
        Me.ToolStripButton_3D_EBSDmap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton_3D_EBSDmap.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton_3D_EBSDmap.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ToolStripButton_3D_EBSDmap.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_3D_EBSDmap.Name = "ToolStripButton_3D_EBSDmap"
        Me.ToolStripButton_3D_EBSDmap.Size = New System.Drawing.Size(33, 33)
        Me.ToolStripButton_3D_EBSDmap.Text = "3D"
        Me.ToolStripButton_3D_EBSDmap.ToolTipText = "Image displayed in a 3D vue"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(33, 6)
        Me.ToolStripSeparator12.Visible = False
        '
        'lbl_mymaps
        '
        Me.lbl_mymaps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_mymaps.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.lbl_mymaps.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_mymaps.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_mymaps.Location = New System.Drawing.Point(1166, 21)
        Me.lbl_mymaps.Name = "lbl_mymaps"
        Me.lbl_mymaps.Size = New System.Drawing.Size(214, 28)
        Me.lbl_mymaps.TabIndex = 546
        Me.lbl_mymaps.Text = "My Images"
        Me.lbl_mymaps.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(344, 19)
        Me.Label5.TabIndex = 110
        Me.Label5.Text = "Invisible"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Btn_Microscope_Apply)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.ChkB_Microscope_Same)
        Me.Panel2.Controls.Add(Me.CmB_Modes_Video)
        Me.Panel2.Controls.Add(Me.NUD_Microscope_Pix_Size_Y)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.NUD_Microscope_Pix_Size_X)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.CmB_Mode_SnatShot)
        Me.Panel2.Controls.Add(Me.CB_Scale_Bar)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.Eval_Young)
        Me.Panel2.Controls.Add(Me.StopAcqui)
        Me.Panel2.Location = New System.Drawing.Point(8, 724)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(344, 62)
        Me.Panel2.TabIndex = 548
        Me.Panel2.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(192, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(365, 25)
        Me.Label1.TabIndex = 549
        Me.Label1.Text = "Module for Optical Microscopy Acquisition"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_User
        '
        Me.Panel_User.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_User.Controls.Add(Me.Label13)
        Me.Panel_User.Controls.Add(Me.TB_Company)
        Me.Panel_User.Controls.Add(Me.Label21)
        Me.Panel_User.Controls.Add(Me.TB_SampleName)
        Me.Panel_User.Controls.Add(Me.TB_User_Name)
        Me.Panel_User.Controls.Add(Me.Label25)
        Me.Panel_User.Controls.Add(Me.Label26)
        Me.Panel_User.Location = New System.Drawing.Point(8, 278)
        Me.Panel_User.Name = "Panel_User"
        Me.Panel_User.Size = New System.Drawing.Size(344, 110)
        Me.Panel_User.TabIndex = 550
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(5, 81)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 15)
        Me.Label13.TabIndex = 525
        Me.Label13.Text = "Sample:"
        '
        'TB_Company
        '
        Me.TB_Company.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Company.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Company.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Company.Location = New System.Drawing.Point(61, 54)
        Me.TB_Company.MaxLength = 140
        Me.TB_Company.Name = "TB_Company"
        Me.TB_Company.Size = New System.Drawing.Size(277, 20)
        Me.TB_Company.TabIndex = 526
        Me.TB_Company.Text = "University name"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(22, 29)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(36, 15)
        Me.Label21.TabIndex = 525
        Me.Label21.Text = "User:"
        '
        'TB_SampleName
        '
        Me.TB_SampleName.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_SampleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_SampleName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_SampleName.Location = New System.Drawing.Point(61, 80)
        Me.TB_SampleName.MaxLength = 140
        Me.TB_SampleName.Name = "TB_SampleName"
        Me.TB_SampleName.Size = New System.Drawing.Size(277, 20)
        Me.TB_SampleName.TabIndex = 524
        Me.TB_SampleName.Text = "Sample name"
        '
        'TB_User_Name
        '
        Me.TB_User_Name.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_User_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_User_Name.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_User_Name.Location = New System.Drawing.Point(61, 28)
        Me.TB_User_Name.MaxLength = 140
        Me.TB_User_Name.Name = "TB_User_Name"
        Me.TB_User_Name.Size = New System.Drawing.Size(277, 20)
        Me.TB_User_Name.TabIndex = 524
        Me.TB_User_Name.Text = "User name"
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
        Me.Label25.Size = New System.Drawing.Size(344, 19)
        Me.Label25.TabIndex = 109
        Me.Label25.Text = "User - Sample"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(30, 55)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(28, 15)
        Me.Label26.TabIndex = 97
        Me.Label26.Text = "Cie:"
        '
        'CB_Mesure_Angle
        '
        Me.CB_Mesure_Angle.AutoSize = True
        Me.CB_Mesure_Angle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Mesure_Angle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Mesure_Angle.Location = New System.Drawing.Point(14, 55)
        Me.CB_Mesure_Angle.Name = "CB_Mesure_Angle"
        Me.CB_Mesure_Angle.Size = New System.Drawing.Size(109, 19)
        Me.CB_Mesure_Angle.TabIndex = 534
        Me.CB_Mesure_Angle.Text = "Draw the angle"
        Me.CB_Mesure_Angle.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(215, 31)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(54, 14)
        Me.Label56.TabIndex = 478
        Me.Label56.Text = "Line size:"
        '
        'NUD_Measure_Line
        '
        Me.NUD_Measure_Line.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Measure_Line.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Measure_Line.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Measure_Line.Location = New System.Drawing.Point(270, 28)
        Me.NUD_Measure_Line.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Measure_Line.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Measure_Line.Name = "NUD_Measure_Line"
        Me.NUD_Measure_Line.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Measure_Line.TabIndex = 477
        Me.NUD_Measure_Line.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Measure_Line.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_Measure_FontSize
        '
        Me.NUD_Measure_FontSize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Measure_FontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Measure_FontSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Measure_FontSize.Location = New System.Drawing.Point(153, 28)
        Me.NUD_Measure_FontSize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Measure_FontSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Measure_FontSize.Name = "NUD_Measure_FontSize"
        Me.NUD_Measure_FontSize.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Measure_FontSize.TabIndex = 475
        Me.NUD_Measure_FontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Measure_FontSize.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label58.Location = New System.Drawing.Point(97, 31)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(54, 14)
        Me.Label58.TabIndex = 476
        Me.Label58.Text = "font size:"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label69.Location = New System.Drawing.Point(8, 31)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(41, 14)
        Me.Label69.TabIndex = 466
        Me.Label69.Text = "Color: "
        '
        'Btn_Measure_Color
        '
        Me.Btn_Measure_Color.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_Measure_Color.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Measure_Color.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Measure_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Measure_Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Measure_Color.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Measure_Color.Location = New System.Drawing.Point(52, 30)
        Me.Btn_Measure_Color.Name = "Btn_Measure_Color"
        Me.Btn_Measure_Color.Size = New System.Drawing.Size(30, 16)
        Me.Btn_Measure_Color.TabIndex = 421
        Me.Btn_Measure_Color.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel1.Controls.Add(Me.CB_Mesure_Angle)
        Me.Panel1.Controls.Add(Me.Label56)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.NUD_Measure_Line)
        Me.Panel1.Controls.Add(Me.Btn_Measure_Color)
        Me.Panel1.Controls.Add(Me.NUD_Measure_FontSize)
        Me.Panel1.Controls.Add(Me.Label69)
        Me.Panel1.Controls.Add(Me.Label58)
        Me.Panel1.Location = New System.Drawing.Point(8, 535)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(344, 83)
        Me.Panel1.TabIndex = 552
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label4.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(344, 19)
        Me.Label4.TabIndex = 110
        Me.Label4.Text = "Measure Length Options"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3.Controls.Add(Me.CB_Apply_aslo_correction_to_video)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.btn_reset_image)
        Me.Panel3.Controls.Add(Me.Label37)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.NUD_Saturation)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.NUD_Gamma)
        Me.Panel3.Controls.Add(Me.NUD_brightness)
        Me.Panel3.Controls.Add(Me.NUD_contrast)
        Me.Panel3.Location = New System.Drawing.Point(8, 422)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(344, 110)
        Me.Panel3.TabIndex = 554
        '
        'CB_Apply_aslo_correction_to_video
        '
        Me.CB_Apply_aslo_correction_to_video.AutoSize = True
        Me.CB_Apply_aslo_correction_to_video.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Apply_aslo_correction_to_video.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Apply_aslo_correction_to_video.Location = New System.Drawing.Point(14, 81)
        Me.CB_Apply_aslo_correction_to_video.Name = "CB_Apply_aslo_correction_to_video"
        Me.CB_Apply_aslo_correction_to_video.Size = New System.Drawing.Size(287, 19)
        Me.CB_Apply_aslo_correction_to_video.TabIndex = 535
        Me.CB_Apply_aslo_correction_to_video.Text = "Apply also on live video (will slow the frame rate)"
        Me.CB_Apply_aslo_correction_to_video.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(297, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 14)
        Me.Label3.TabIndex = 468
        Me.Label3.Text = "Reset"
        '
        'Label10
        '
        Me.Label10.AutoEllipsis = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label10.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(344, 19)
        Me.Label10.TabIndex = 110
        Me.Label10.Text = "Image Corrections"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel4.Controls.Add(Me.CB_add_magnification)
        Me.Panel4.Controls.Add(Me.CB_add_Sample_info)
        Me.Panel4.Controls.Add(Me.CB_add_user_info)
        Me.Panel4.Controls.Add(Me.CB_export_legende)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Location = New System.Drawing.Point(8, 624)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(344, 80)
        Me.Panel4.TabIndex = 555
        '
        'CB_add_magnification
        '
        Me.CB_add_magnification.AutoSize = True
        Me.CB_add_magnification.Checked = True
        Me.CB_add_magnification.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_add_magnification.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_add_magnification.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_add_magnification.Location = New System.Drawing.Point(214, 29)
        Me.CB_add_magnification.Name = "CB_add_magnification"
        Me.CB_add_magnification.Size = New System.Drawing.Size(124, 19)
        Me.CB_add_magnification.TabIndex = 535
        Me.CB_add_magnification.Text = "Add Magnification"
        Me.CB_add_magnification.UseVisualStyleBackColor = True
        '
        'CB_add_Sample_info
        '
        Me.CB_add_Sample_info.AutoSize = True
        Me.CB_add_Sample_info.Checked = True
        Me.CB_add_Sample_info.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_add_Sample_info.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_add_Sample_info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_add_Sample_info.Location = New System.Drawing.Point(173, 54)
        Me.CB_add_Sample_info.Name = "CB_add_Sample_info"
        Me.CB_add_Sample_info.Size = New System.Drawing.Size(164, 19)
        Me.CB_add_Sample_info.TabIndex = 536
        Me.CB_add_Sample_info.Text = "Add Sample Informations"
        Me.CB_add_Sample_info.UseVisualStyleBackColor = True
        '
        'CB_add_user_info
        '
        Me.CB_add_user_info.AutoSize = True
        Me.CB_add_user_info.Checked = True
        Me.CB_add_user_info.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_add_user_info.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_add_user_info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_add_user_info.Location = New System.Drawing.Point(14, 54)
        Me.CB_add_user_info.Name = "CB_add_user_info"
        Me.CB_add_user_info.Size = New System.Drawing.Size(147, 19)
        Me.CB_add_user_info.TabIndex = 534
        Me.CB_add_user_info.Text = "Add User Informations"
        Me.CB_add_user_info.UseVisualStyleBackColor = True
        '
        'CB_export_legende
        '
        Me.CB_export_legende.AutoSize = True
        Me.CB_export_legende.Checked = True
        Me.CB_export_legende.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_export_legende.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_export_legende.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_export_legende.Location = New System.Drawing.Point(14, 29)
        Me.CB_export_legende.Name = "CB_export_legende"
        Me.CB_export_legende.Size = New System.Drawing.Size(189, 19)
        Me.CB_export_legende.TabIndex = 534
        Me.CB_export_legende.Text = "Export Legend bellow Images"
        Me.CB_export_legende.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoEllipsis = True
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label12.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(344, 19)
        Me.Label12.TabIndex = 110
        Me.Label12.Text = "Export Images and Legend Options"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_modify
        '
        Me.btn_modify.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_modify.FlatAppearance.BorderSize = 0
        Me.btn_modify.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_modify.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_modify.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_modify.Location = New System.Drawing.Point(8, 394)
        Me.btn_modify.Name = "btn_modify"
        Me.btn_modify.Size = New System.Drawing.Size(344, 22)
        Me.btn_modify.TabIndex = 556
        Me.btn_modify.Text = "Modify the current image with the above parameters"
        Me.btn_modify.UseVisualStyleBackColor = False
        '
        'lbl_mode_video
        '
        Me.lbl_mode_video.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_mode_video.BackColor = System.Drawing.Color.Transparent
        Me.lbl_mode_video.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_mode_video.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_mode_video.Location = New System.Drawing.Point(547, 22)
        Me.lbl_mode_video.Name = "lbl_mode_video"
        Me.lbl_mode_video.Size = New System.Drawing.Size(191, 25)
        Me.lbl_mode_video.TabIndex = 549
        Me.lbl_mode_video.Text = "Mode Video Activated"
        Me.lbl_mode_video.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_mode_video.Visible = False
        '
        'lbl_record
        '
        Me.lbl_record.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_record.BackColor = System.Drawing.Color.Transparent
        Me.lbl_record.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_record.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_record.Location = New System.Drawing.Point(907, 22)
        Me.lbl_record.Name = "lbl_record"
        Me.lbl_record.Size = New System.Drawing.Size(122, 25)
        Me.lbl_record.TabIndex = 549
        Me.lbl_record.Text = "Start Recording"
        Me.lbl_record.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_video_FPS
        '
        Me.NUD_video_FPS.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_FPS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_FPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_FPS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_FPS.Location = New System.Drawing.Point(1110, 26)
        Me.NUD_video_FPS.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_video_FPS.Name = "NUD_video_FPS"
        Me.NUD_video_FPS.Size = New System.Drawing.Size(50, 20)
        Me.NUD_video_FPS.TabIndex = 558
        Me.NUD_video_FPS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_video_FPS.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(1082, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(26, 15)
        Me.Label16.TabIndex = 557
        Me.Label16.Text = "fps:"
        '
        'AddAllImagesToPowerpointToolStripMenuItem
        '
        Me.AddAllImagesToPowerpointToolStripMenuItem.Name = "AddAllImagesToPowerpointToolStripMenuItem"
        Me.AddAllImagesToPowerpointToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AddAllImagesToPowerpointToolStripMenuItem.Text = "Add all images to Powerpoint"
        '
        'btn_save_ppt
        '
        Me.btn_save_ppt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_save_ppt.BackColor = System.Drawing.Color.Transparent
        Me.btn_save_ppt.BackgroundImage = My.Resources.Resources.powerpoint
        Me.btn_save_ppt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_save_ppt.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_save_ppt.FlatAppearance.BorderSize = 0
        Me.btn_save_ppt.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_save_ppt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_save_ppt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save_ppt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save_ppt.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_save_ppt.Location = New System.Drawing.Point(872, 20)
        Me.btn_save_ppt.Name = "btn_save_ppt"
        Me.btn_save_ppt.Size = New System.Drawing.Size(25, 25)
        Me.btn_save_ppt.TabIndex = 559
        Me.ToolTip1.SetToolTip(Me.btn_save_ppt, "All Images to Powerpoint")
        Me.btn_save_ppt.UseVisualStyleBackColor = False
        '
        'btn_reset_image
        '
        Me.btn_reset_image.BackColor = System.Drawing.Color.Transparent
        Me.btn_reset_image.BackgroundImage = My.Resources.Resources.spinner9_bleu
        Me.btn_reset_image.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_reset_image.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_reset_image.FlatAppearance.BorderSize = 0
        Me.btn_reset_image.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_reset_image.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_reset_image.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_reset_image.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_reset_image.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_reset_image.Location = New System.Drawing.Point(302, 33)
        Me.btn_reset_image.Name = "btn_reset_image"
        Me.btn_reset_image.Size = New System.Drawing.Size(25, 25)
        Me.btn_reset_image.TabIndex = 467
        Me.ToolTip1.SetToolTip(Me.btn_reset_image, "SnapShot")
        Me.btn_reset_image.UseVisualStyleBackColor = False
        '
        'btn_save_image
        '
        Me.btn_save_image.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_save_image.BackColor = System.Drawing.Color.Transparent
        Me.btn_save_image.BackgroundImage = My.Resources.Resources.floppy_disk_bleu
        Me.btn_save_image.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_save_image.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_save_image.FlatAppearance.BorderSize = 0
        Me.btn_save_image.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_save_image.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_save_image.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save_image.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save_image.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_save_image.Location = New System.Drawing.Point(842, 24)
        Me.btn_save_image.Name = "btn_save_image"
        Me.btn_save_image.Size = New System.Drawing.Size(20, 20)
        Me.btn_save_image.TabIndex = 553
        Me.ToolTip1.SetToolTip(Me.btn_save_image, "Save Image")
        Me.btn_save_image.UseVisualStyleBackColor = False
        '
        'Btn_Microscope_Apply
        '
        Me.Btn_Microscope_Apply.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Microscope_Apply.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_Microscope_Apply.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Microscope_Apply.FlatAppearance.BorderSize = 0
        Me.Btn_Microscope_Apply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Microscope_Apply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Microscope_Apply.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Microscope_Apply.Location = New System.Drawing.Point(300, 116)
        Me.Btn_Microscope_Apply.Name = "Btn_Microscope_Apply"
        Me.Btn_Microscope_Apply.Size = New System.Drawing.Size(24, 101)
        Me.Btn_Microscope_Apply.TabIndex = 534
        Me.Btn_Microscope_Apply.UseVisualStyleBackColor = False
        Me.Btn_Microscope_Apply.Visible = False
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(2, 5)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(212, 57)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 545
        Me.PictureBox_torvatro.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox2.Location = New System.Drawing.Point(35, 572)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(762, 75)
        Me.PictureBox2.TabIndex = 427
        Me.PictureBox2.TabStop = False
        '
        'pic_zoom
        '
        Me.pic_zoom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic_zoom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic_zoom.Location = New System.Drawing.Point(66, 90)
        Me.pic_zoom.Name = "pic_zoom"
        Me.pic_zoom.Size = New System.Drawing.Size(137, 113)
        Me.pic_zoom.TabIndex = 1
        Me.pic_zoom.TabStop = False
        Me.pic_zoom.Visible = False
        '
        'VideoSourcePlayer1
        '
        Me.VideoSourcePlayer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.VideoSourcePlayer1.BackgroundImage = My.Resources.Resources.logoiconhenon_bleu_fond
        Me.VideoSourcePlayer1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.VideoSourcePlayer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VideoSourcePlayer1.ForeColor = System.Drawing.Color.GreenYellow
        Me.VideoSourcePlayer1.Location = New System.Drawing.Point(0, 0)
        Me.VideoSourcePlayer1.Name = "VideoSourcePlayer1"
        Me.VideoSourcePlayer1.Size = New System.Drawing.Size(715, 541)
        Me.VideoSourcePlayer1.TabIndex = 426
        Me.VideoSourcePlayer1.Text = "VideoSourcePlayer2"
        Me.VideoSourcePlayer1.VideoSource = Nothing
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.logoiconhenon_bleu_fond
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.PictureBox1.Location = New System.Drawing.Point(10, 20)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(742, 530)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ToolStripBtnRedo
        '
        Me.ToolStripBtnRedo.AutoSize = False
        Me.ToolStripBtnRedo.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnRedo.BackgroundImage = My.Resources.Resources.redo_bleu
        Me.ToolStripBtnRedo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnRedo.CheckOnClick = True
        Me.ToolStripBtnRedo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnRedo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnRedo.Name = "ToolStripBtnRedo"
        Me.ToolStripBtnRedo.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnRedo.ToolTipText = "Reset the image to original one"
        Me.ToolStripBtnRedo.Visible = False
        '
        'ToolStripBtnZoomPlus
        '
        Me.ToolStripBtnZoomPlus.AutoSize = False
        Me.ToolStripBtnZoomPlus.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnZoomPlus.BackgroundImage = CType(resources.GetObject("ToolStripBtnZoomPlus.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnZoomPlus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnZoomPlus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnZoomPlus.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnZoomPlus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnZoomPlus.Margin = New System.Windows.Forms.Padding(0, 10, 0, 5)
        Me.ToolStripBtnZoomPlus.Name = "ToolStripBtnZoomPlus"
        Me.ToolStripBtnZoomPlus.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnZoomPlus.Text = "ToolStripButton1"
        Me.ToolStripBtnZoomPlus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtnZoomPlus.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtnZoomPlus.ToolTipText = "Zoom In"
        '
        'ToolStripBtnZoomMoins
        '
        Me.ToolStripBtnZoomMoins.AutoSize = False
        Me.ToolStripBtnZoomMoins.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnZoomMoins.BackgroundImage = CType(resources.GetObject("ToolStripBtnZoomMoins.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnZoomMoins.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnZoomMoins.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnZoomMoins.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnZoomMoins.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnZoomMoins.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnZoomMoins.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnZoomMoins.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnZoomMoins.Name = "ToolStripBtnZoomMoins"
        Me.ToolStripBtnZoomMoins.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnZoomMoins.Text = Global.Microsoft.VisualBasic.ChrW(61564)
        Me.ToolStripBtnZoomMoins.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtnZoomMoins.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtnZoomMoins.ToolTipText = "Zoom Out"
        '
        'ToolStripGlasses
        '
        Me.ToolStripGlasses.AutoSize = False
        Me.ToolStripGlasses.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripGlasses.BackgroundImage = CType(resources.GetObject("ToolStripGlasses.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripGlasses.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripGlasses.CheckOnClick = True
        Me.ToolStripGlasses.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripGlasses.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripGlasses.Name = "ToolStripGlasses"
        Me.ToolStripGlasses.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripGlasses.Text = "ToolStripGlasses"
        Me.ToolStripGlasses.ToolTipText = "Glasses to zoom in"
        '
        'ToolStripBtnResize
        '
        Me.ToolStripBtnResize.AutoSize = False
        Me.ToolStripBtnResize.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnResize.BackgroundImage = CType(resources.GetObject("ToolStripBtnResize.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnResize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnResize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnResize.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnResize.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnResize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnResize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnResize.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnResize.Name = "ToolStripBtnResize"
        Me.ToolStripBtnResize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripBtnResize.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnResize.Text = Global.Microsoft.VisualBasic.ChrW(61536)
        Me.ToolStripBtnResize.ToolTipText = "Resize back to original size"
        '
        'ToolStripBtnSuper
        '
        Me.ToolStripBtnSuper.AutoSize = False
        Me.ToolStripBtnSuper.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnSuper.BackgroundImage = CType(resources.GetObject("ToolStripBtnSuper.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnSuper.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnSuper.CheckOnClick = True
        Me.ToolStripBtnSuper.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnSuper.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnSuper.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnSuper.Name = "ToolStripBtnSuper"
        Me.ToolStripBtnSuper.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnSuper.ToolTipText = "Superimpose maps"
        Me.ToolStripBtnSuper.Visible = False
        '
        'ToolStripBtnLegend
        '
        Me.ToolStripBtnLegend.AutoSize = False
        Me.ToolStripBtnLegend.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnLegend.BackgroundImage = CType(resources.GetObject("ToolStripBtnLegend.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnLegend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnLegend.Checked = True
        Me.ToolStripBtnLegend.CheckOnClick = True
        Me.ToolStripBtnLegend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtnLegend.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnLegend.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnLegend.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnLegend.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnLegend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnLegend.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        Me.ToolStripBtnLegend.Name = "ToolStripBtnLegend"
        Me.ToolStripBtnLegend.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnLegend.ToolTipText = "Show/Hide Legend"
        Me.ToolStripBtnLegend.Visible = False
        '
        'ToolStripBtn_Grain_ID
        '
        Me.ToolStripBtn_Grain_ID.AutoSize = False
        Me.ToolStripBtn_Grain_ID.BackgroundImage = My.Resources.Resources.quill
        Me.ToolStripBtn_Grain_ID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Grain_ID.CheckOnClick = True
        Me.ToolStripBtn_Grain_ID.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_Grain_ID.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Grain_ID.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_Grain_ID.Name = "ToolStripBtn_Grain_ID"
        Me.ToolStripBtn_Grain_ID.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Grain_ID.Text = "ToolStripBtn_calc"
        Me.ToolStripBtn_Grain_ID.ToolTipText = "Gives the grain ID number when click on it."
        Me.ToolStripBtn_Grain_ID.Visible = False
        '
        'ToolStripMeasure
        '
        Me.ToolStripMeasure.AutoSize = False
        Me.ToolStripMeasure.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripMeasure.BackgroundImage = CType(resources.GetObject("ToolStripMeasure.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripMeasure.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripMeasure.CheckOnClick = True
        Me.ToolStripMeasure.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripMeasure.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripMeasure.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripMeasure.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMeasure.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMeasure.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        Me.ToolStripMeasure.Name = "ToolStripMeasure"
        Me.ToolStripMeasure.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripMeasure.Text = Global.Microsoft.VisualBasic.ChrW(61489)
        Me.ToolStripMeasure.ToolTipText = "Measure Length"
        '
        'ToolStripBtnGrid
        '
        Me.ToolStripBtnGrid.AutoSize = False
        Me.ToolStripBtnGrid.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnGrid.BackgroundImage = CType(resources.GetObject("ToolStripBtnGrid.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnGrid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnGrid.CheckOnClick = True
        Me.ToolStripBtnGrid.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripBtnGrid.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnGrid.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnGrid.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnGrid.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnGrid.Name = "ToolStripBtnGrid"
        Me.ToolStripBtnGrid.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnGrid.ToolTipText = "Show Grid"
        Me.ToolStripBtnGrid.Visible = False
        '
        'ToolStripBtn_Scale_Bar
        '
        Me.ToolStripBtn_Scale_Bar.AutoSize = False
        Me.ToolStripBtn_Scale_Bar.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_Scale_Bar.BackgroundImage = My.Resources.Resources.ScaleBar
        Me.ToolStripBtn_Scale_Bar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Scale_Bar.Checked = True
        Me.ToolStripBtn_Scale_Bar.CheckOnClick = True
        Me.ToolStripBtn_Scale_Bar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_Scale_Bar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_Scale_Bar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_Scale_Bar.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_Scale_Bar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_Scale_Bar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Scale_Bar.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_Scale_Bar.Name = "ToolStripBtn_Scale_Bar"
        Me.ToolStripBtn_Scale_Bar.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Scale_Bar.Text = Global.Microsoft.VisualBasic.ChrW(61489)
        Me.ToolStripBtn_Scale_Bar.ToolTipText = "Show Scale bar"
        Me.ToolStripBtn_Scale_Bar.Visible = False
        '
        'ToolStripBtnInstantPlot
        '
        Me.ToolStripBtnInstantPlot.AutoSize = False
        Me.ToolStripBtnInstantPlot.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnInstantPlot.BackgroundImage = My.Resources.Resources.stats_dots_bleu
        Me.ToolStripBtnInstantPlot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnInstantPlot.CheckOnClick = True
        Me.ToolStripBtnInstantPlot.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnInstantPlot.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnInstantPlot.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        Me.ToolStripBtnInstantPlot.Name = "ToolStripBtnInstantPlot"
        Me.ToolStripBtnInstantPlot.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnInstantPlot.ToolTipText = "Plot Profile"
        '
        'ToolStrip_btnshowmax
        '
        Me.ToolStrip_btnshowmax.AutoSize = False
        Me.ToolStrip_btnshowmax.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_btnshowmax.BackgroundImage = CType(resources.GetObject("ToolStrip_btnshowmax.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip_btnshowmax.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip_btnshowmax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_btnshowmax.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_btnshowmax.Name = "ToolStrip_btnshowmax"
        Me.ToolStrip_btnshowmax.Size = New System.Drawing.Size(25, 25)
        Me.ToolStrip_btnshowmax.Text = "ToolStripButton1"
        Me.ToolStrip_btnshowmax.ToolTipText = "Show Grain gravity center"
        Me.ToolStrip_btnshowmax.Visible = False
        '
        'ToolStripBT_Crop
        '
        Me.ToolStripBT_Crop.AutoSize = False
        Me.ToolStripBT_Crop.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBT_Crop.BackgroundImage = My.Resources.Resources.scissors_bleu
        Me.ToolStripBT_Crop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBT_Crop.CheckOnClick = True
        Me.ToolStripBT_Crop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBT_Crop.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBT_Crop.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBT_Crop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBT_Crop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBT_Crop.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        Me.ToolStripBT_Crop.Name = "ToolStripBT_Crop"
        Me.ToolStripBT_Crop.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBT_Crop.Text = Global.Microsoft.VisualBasic.ChrW(61489)
        Me.ToolStripBT_Crop.ToolTipText = "Crop the image"
        Me.ToolStripBT_Crop.Visible = False
        '
        'ToolStripButton_Edit_Trait
        '
        Me.ToolStripButton_Edit_Trait.AutoSize = False
        Me.ToolStripButton_Edit_Trait.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton_Edit_Trait.BackgroundImage = My.Resources.Resources.pencil2_bleu
        Me.ToolStripButton_Edit_Trait.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton_Edit_Trait.CheckOnClick = True
        Me.ToolStripButton_Edit_Trait.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Edit_Trait.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Edit_Trait.Name = "ToolStripButton_Edit_Trait"
        Me.ToolStripButton_Edit_Trait.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_Edit_Trait.Text = "ToolStripButton1"
        Me.ToolStripButton_Edit_Trait.ToolTipText = "A pen to fill gaps."
        Me.ToolStripButton_Edit_Trait.Visible = False
        '
        'ToolStripBtn_Grains
        '
        Me.ToolStripBtn_Grains.AutoSize = False
        Me.ToolStripBtn_Grains.BackgroundImage = My.Resources.Resources.EBSD_40p
        Me.ToolStripBtn_Grains.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Grains.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtn_Grains.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Grains.Name = "ToolStripBtn_Grains"
        Me.ToolStripBtn_Grains.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Grains.Text = "ToolStripButton1"
        Me.ToolStripBtn_Grains.ToolTipText = "detect the grains interior"
        Me.ToolStripBtn_Grains.Visible = False
        '
        'btn_stop_cam
        '
        Me.btn_stop_cam.BackColor = System.Drawing.Color.Transparent
        Me.btn_stop_cam.BackgroundImage = My.Resources.Resources.camera_off
        Me.btn_stop_cam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_stop_cam.FlatAppearance.BorderColor = System.Drawing.Color.OrangeRed
        Me.btn_stop_cam.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_stop_cam.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_stop_cam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_stop_cam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_stop_cam.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_stop_cam.Location = New System.Drawing.Point(14, 87)
        Me.btn_stop_cam.Name = "btn_stop_cam"
        Me.btn_stop_cam.Size = New System.Drawing.Size(45, 25)
        Me.btn_stop_cam.TabIndex = 421
        Me.ToolTip1.SetToolTip(Me.btn_stop_cam, "Camera Off")
        Me.btn_stop_cam.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.help_21439
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button1.Location = New System.Drawing.Point(314, 27)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(22, 22)
        Me.Button1.TabIndex = 530
        Me.ToolTip1.SetToolTip(Me.Button1, "You can add your microscope by modifying INI_FILE_TORVATRO_Optical_Microscope.ini fil" &
        "e located in the TORVATRO installation folder." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If you have difficulties you can contact us: contact@microscopy-support.example")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Btn_SnapShot
        '
        Me.Btn_SnapShot.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_SnapShot.BackColor = System.Drawing.Color.Transparent
        Me.Btn_SnapShot.BackgroundImage = My.Resources.Resources.camera_bleu
        Me.Btn_SnapShot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_SnapShot.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Btn_SnapShot.FlatAppearance.BorderSize = 0
        Me.Btn_SnapShot.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Btn_SnapShot.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Btn_SnapShot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_SnapShot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_SnapShot.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_SnapShot.Location = New System.Drawing.Point(804, 20)
        Me.Btn_SnapShot.Name = "Btn_SnapShot"
        Me.Btn_SnapShot.Size = New System.Drawing.Size(25, 25)
        Me.Btn_SnapShot.TabIndex = 457
        Me.ToolTip1.SetToolTip(Me.Btn_SnapShot, "SnapShot")
        Me.Btn_SnapShot.UseVisualStyleBackColor = False
        '
        'btn_record
        '
        Me.btn_record.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_record.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_record.BackgroundImage = My.Resources.Resources.camera_on
        Me.btn_record.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_record.FlatAppearance.BorderColor = System.Drawing.Color.GreenYellow
        Me.btn_record.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_record.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_record.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_record.Location = New System.Drawing.Point(1032, 22)
        Me.btn_record.Name = "btn_record"
        Me.btn_record.Size = New System.Drawing.Size(45, 25)
        Me.btn_record.TabIndex = 421
        Me.btn_record.UseVisualStyleBackColor = False
        '
        'Btn_Start_Cam
        '
        Me.Btn_Start_Cam.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Start_Cam.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Start_Cam.BackgroundImage = My.Resources.Resources.camera_on
        Me.Btn_Start_Cam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Start_Cam.FlatAppearance.BorderColor = System.Drawing.Color.GreenYellow
        Me.Btn_Start_Cam.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Btn_Start_Cam.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Btn_Start_Cam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Start_Cam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Start_Cam.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Start_Cam.Location = New System.Drawing.Point(744, 22)
        Me.Btn_Start_Cam.Name = "Btn_Start_Cam"
        Me.Btn_Start_Cam.Size = New System.Drawing.Size(45, 25)
        Me.Btn_Start_Cam.TabIndex = 421
        Me.ToolTip1.SetToolTip(Me.Btn_Start_Cam, "Camera On")
        Me.Btn_Start_Cam.UseVisualStyleBackColor = False
        '
        'Optical_Microscopy_Interface
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1384, 711)
        Me.Controls.Add(Me.btn_save_ppt)
        Me.Controls.Add(Me.NUD_video_FPS)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.lbl_mymaps)
        Me.Controls.Add(Me.btn_modify)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btn_save_image)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel_User)
        Me.Controls.Add(Me.lbl_record)
        Me.Controls.Add(Me.lbl_mode_video)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.Panel_Maps)
        Me.Controls.Add(Me.Panel_Camera)
        Me.Controls.Add(Me.Panel_Microscope)
        Me.Controls.Add(Me.Btn_SnapShot)
        Me.Controls.Add(Me.btn_record)
        Me.Controls.Add(Me.Btn_Start_Cam)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(1400, 750)
        Me.Name = "Optical_Microscopy_Interface"
        Me.Text = "- Module for Optical Microscopy Acquisition"
        Me.Panel_Camera.ResumeLayout(False)
        Me.Panel_Camera.PerformLayout()
        CType(Me.NUD_Exposure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Gamma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Saturation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_contrast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_brightness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Microscope.ResumeLayout(False)
        Me.Panel_Microscope.PerformLayout()
        CType(Me.NUD_Microscope_Pix_Size_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Microscope_Pix_Size_X, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Maps.ResumeLayout(False)
        Me.Panel_Maps.PerformLayout()
        Me.Panel_Image.ResumeLayout(False)
        Me.Panel_Image.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel_des_maps.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel_User.ResumeLayout(False)
        Me.Panel_User.PerformLayout()
        CType(Me.NUD_Measure_Line, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Measure_FontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.NUD_video_FPS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
