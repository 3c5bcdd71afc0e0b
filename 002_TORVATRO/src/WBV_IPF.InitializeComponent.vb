Partial Public Class WBV_IPF
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WBV_IPF))
        Me.PictureBox_IPF = New System.Windows.Forms.PictureBox()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.CB_WULF_IPF = New System.Windows.Forms.CheckBox()
        Me.Panel_AXES_IPF = New System.Windows.Forms.Panel()
        Me.btn_color_label = New System.Windows.Forms.Button()
        Me.btn_color_point = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.CB_show_label = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NUD_point_size = New System.Windows.Forms.NumericUpDown()
        Me.NUD_maxindice = New System.Windows.Forms.NumericUpDown()
        Me.btn_play = New System.Windows.Forms.Button()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Btn_instantplots = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBoxColoringProj = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUD_font_size = New System.Windows.Forms.NumericUpDown()
        Me.NUD_oneover = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PROJ_NUDPhase = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NUD_pointsize = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RBtn_Stereo = New System.Windows.Forms.RadioButton()
        Me.NUD_PFsize = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RBtn_Equal_Area = New System.Windows.Forms.RadioButton()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Label178 = New System.Windows.Forms.Label()
        Me.btn_EXport_IIPF_val = New System.Windows.Forms.Button()
        Me.SaveFileDialog_WBV = New System.Windows.Forms.SaveFileDialog()
        CType(Me.PictureBox_IPF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel19.SuspendLayout()
        Me.Panel_AXES_IPF.SuspendLayout()
        CType(Me.NUD_point_size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_maxindice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_font_size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_oneover, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PROJ_NUDPhase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pointsize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.NUD_PFsize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox_IPF
        '
        Me.PictureBox_IPF.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_IPF.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_IPF.Location = New System.Drawing.Point(255, 6)
        Me.PictureBox_IPF.Name = "PictureBox_IPF"
        Me.PictureBox_IPF.Size = New System.Drawing.Size(623, 563)
        Me.PictureBox_IPF.TabIndex = 1
        Me.PictureBox_IPF.TabStop = False
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel19.Controls.Add(Me.Label178)
        Me.Panel19.Controls.Add(Me.btn_EXport_IIPF_val)
        Me.Panel19.Controls.Add(Me.CB_WULF_IPF)
        Me.Panel19.Controls.Add(Me.Panel_AXES_IPF)
        Me.Panel19.Controls.Add(Me.btn_play)
        Me.Panel19.Controls.Add(Me.Label99)
        Me.Panel19.Controls.Add(Me.Btn_instantplots)
        Me.Panel19.Controls.Add(Me.Label6)
        Me.Panel19.Controls.Add(Me.ComboBoxColoringProj)
        Me.Panel19.Controls.Add(Me.Label30)
        Me.Panel19.Controls.Add(Me.Label4)
        Me.Panel19.Controls.Add(Me.NUD_font_size)
        Me.Panel19.Controls.Add(Me.NUD_oneover)
        Me.Panel19.Controls.Add(Me.Label1)
        Me.Panel19.Controls.Add(Me.PROJ_NUDPhase)
        Me.Panel19.Controls.Add(Me.Label12)
        Me.Panel19.Controls.Add(Me.NUD_pointsize)
        Me.Panel19.Controls.Add(Me.Label15)
        Me.Panel19.Controls.Add(Me.Panel1)
        Me.Panel19.Location = New System.Drawing.Point(3, 6)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(246, 401)
        Me.Panel19.TabIndex = 384
        '
        'CB_WULF_IPF
        '
        Me.CB_WULF_IPF.AutoSize = True
        Me.CB_WULF_IPF.BackColor = System.Drawing.Color.Transparent
        Me.CB_WULF_IPF.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_WULF_IPF.ForeColor = System.Drawing.Color.GreenYellow
        Me.CB_WULF_IPF.Location = New System.Drawing.Point(11, 166)
        Me.CB_WULF_IPF.Name = "CB_WULF_IPF"
        Me.CB_WULF_IPF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_WULF_IPF.Size = New System.Drawing.Size(117, 19)
        Me.CB_WULF_IPF.TabIndex = 386
        Me.CB_WULF_IPF.Text = "Show Main Axes"
        Me.CB_WULF_IPF.UseVisualStyleBackColor = False
        '
        'Panel_AXES_IPF
        '
        Me.Panel_AXES_IPF.BackColor = System.Drawing.Color.Transparent
        Me.Panel_AXES_IPF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_AXES_IPF.Controls.Add(Me.btn_color_label)
        Me.Panel_AXES_IPF.Controls.Add(Me.btn_color_point)
        Me.Panel_AXES_IPF.Controls.Add(Me.Label7)
        Me.Panel_AXES_IPF.Controls.Add(Me.Label81)
        Me.Panel_AXES_IPF.Controls.Add(Me.CB_show_label)
        Me.Panel_AXES_IPF.Controls.Add(Me.Label5)
        Me.Panel_AXES_IPF.Controls.Add(Me.Label3)
        Me.Panel_AXES_IPF.Controls.Add(Me.NUD_point_size)
        Me.Panel_AXES_IPF.Controls.Add(Me.NUD_maxindice)
        Me.Panel_AXES_IPF.Enabled = False
        Me.Panel_AXES_IPF.Location = New System.Drawing.Point(3, 175)
        Me.Panel_AXES_IPF.Name = "Panel_AXES_IPF"
        Me.Panel_AXES_IPF.Size = New System.Drawing.Size(212, 149)
        Me.Panel_AXES_IPF.TabIndex = 388
        '
        'btn_color_label
        '
        Me.btn_color_label.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_color_label.Location = New System.Drawing.Point(149, 120)
        Me.btn_color_label.Name = "btn_color_label"
        Me.btn_color_label.Size = New System.Drawing.Size(49, 16)
        Me.btn_color_label.TabIndex = 388
        Me.btn_color_label.UseVisualStyleBackColor = False
        '
        'btn_color_point
        '
        Me.btn_color_point.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_color_point.Location = New System.Drawing.Point(149, 66)
        Me.btn_color_point.Name = "btn_color_point"
        Me.btn_color_point.Size = New System.Drawing.Size(49, 15)
        Me.btn_color_point.TabIndex = 388
        Me.btn_color_point.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(10, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(134, 15)
        Me.Label7.TabIndex = 389
        Me.Label7.Text = "Font Color (for export)"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label81.Location = New System.Drawing.Point(6, 66)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(138, 15)
        Me.Label81.TabIndex = 389
        Me.Label81.Text = "Point Color (for export)"
        '
        'CB_show_label
        '
        Me.CB_show_label.AutoSize = True
        Me.CB_show_label.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_label.Checked = True
        Me.CB_show_label.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_show_label.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_label.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_label.Location = New System.Drawing.Point(17, 94)
        Me.CB_show_label.Name = "CB_show_label"
        Me.CB_show_label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_show_label.Size = New System.Drawing.Size(94, 19)
        Me.CB_show_label.TabIndex = 387
        Me.CB_show_label.Text = "Show Labels"
        Me.CB_show_label.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(74, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 15)
        Me.Label5.TabIndex = 257
        Me.Label5.Text = "Points Size:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(36, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 15)
        Me.Label3.TabIndex = 257
        Me.Label3.Text = "Maximum Indices:"
        '
        'NUD_point_size
        '
        Me.NUD_point_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_point_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_point_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_point_size.Location = New System.Drawing.Point(149, 40)
        Me.NUD_point_size.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_point_size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_point_size.Name = "NUD_point_size"
        Me.NUD_point_size.Size = New System.Drawing.Size(49, 20)
        Me.NUD_point_size.TabIndex = 255
        Me.NUD_point_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_point_size.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'NUD_maxindice
        '
        Me.NUD_maxindice.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_maxindice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_maxindice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_maxindice.Location = New System.Drawing.Point(149, 15)
        Me.NUD_maxindice.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_maxindice.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_maxindice.Name = "NUD_maxindice"
        Me.NUD_maxindice.Size = New System.Drawing.Size(49, 20)
        Me.NUD_maxindice.TabIndex = 255
        Me.NUD_maxindice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_maxindice.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'btn_play
        '
        Me.btn_play.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_play.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_play.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_play.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_play.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_play.FlatAppearance.BorderSize = 0
        Me.btn_play.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_play.Location = New System.Drawing.Point(222, 19)
        Me.btn_play.Name = "btn_play"
        Me.btn_play.Size = New System.Drawing.Size(24, 382)
        Me.btn_play.TabIndex = 122
        Me.btn_play.UseVisualStyleBackColor = False
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label99.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label99.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label99.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label99.Location = New System.Drawing.Point(0, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(246, 19)
        Me.Label99.TabIndex = 42
        Me.Label99.Text = "Plotting Options"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_instantplots
        '
        Me.Btn_instantplots.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Btn_instantplots.BackgroundImage = My.Resources.Resources.camera2
        Me.Btn_instantplots.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_instantplots.FlatAppearance.BorderSize = 0
        Me.Btn_instantplots.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_instantplots.ForeColor = System.Drawing.Color.White
        Me.Btn_instantplots.Location = New System.Drawing.Point(163, 336)
        Me.Btn_instantplots.Name = "Btn_instantplots"
        Me.Btn_instantplots.Size = New System.Drawing.Size(51, 54)
        Me.Btn_instantplots.TabIndex = 382
        Me.Btn_instantplots.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(38, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 15)
        Me.Label6.TabIndex = 257
        Me.Label6.Text = "Font Size:"
        '
        'ComboBoxColoringProj
        '
        Me.ComboBoxColoringProj.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBoxColoringProj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxColoringProj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxColoringProj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBoxColoringProj.FormattingEnabled = True
        Me.ComboBoxColoringProj.Items.AddRange(New Object() {"Current Map", "Custom Color..."})
        Me.ComboBoxColoringProj.Location = New System.Drawing.Point(105, 86)
        Me.ComboBoxColoringProj.Name = "ComboBoxColoringProj"
        Me.ComboBoxColoringProj.Size = New System.Drawing.Size(108, 21)
        Me.ComboBoxColoringProj.TabIndex = 258
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(114, 332)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(48, 63)
        Me.Label30.TabIndex = 383
        Me.Label30.Text = "Save as Image"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(20, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 18)
        Me.Label4.TabIndex = 254
        Me.Label4.Text = "Points Size:"
        '
        'NUD_font_size
        '
        Me.NUD_font_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_font_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_font_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_font_size.Location = New System.Drawing.Point(105, 140)
        Me.NUD_font_size.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_font_size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_font_size.Name = "NUD_font_size"
        Me.NUD_font_size.Size = New System.Drawing.Size(108, 20)
        Me.NUD_font_size.TabIndex = 255
        Me.NUD_font_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_font_size.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NUD_oneover
        '
        Me.NUD_oneover.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_oneover.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_oneover.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_oneover.Location = New System.Drawing.Point(105, 114)
        Me.NUD_oneover.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUD_oneover.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_oneover.Name = "NUD_oneover"
        Me.NUD_oneover.Size = New System.Drawing.Size(108, 20)
        Me.NUD_oneover.TabIndex = 255
        Me.NUD_oneover.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_oneover.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(5, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 18)
        Me.Label1.TabIndex = 254
        Me.Label1.Text = "Plot one over:"
        '
        'PROJ_NUDPhase
        '
        Me.PROJ_NUDPhase.BackColor = System.Drawing.Color.DodgerBlue
        Me.PROJ_NUDPhase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PROJ_NUDPhase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PROJ_NUDPhase.Location = New System.Drawing.Point(105, 32)
        Me.PROJ_NUDPhase.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PROJ_NUDPhase.Name = "PROJ_NUDPhase"
        Me.PROJ_NUDPhase.Size = New System.Drawing.Size(108, 20)
        Me.PROJ_NUDPhase.TabIndex = 250
        Me.PROJ_NUDPhase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PROJ_NUDPhase.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(50, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 18)
        Me.Label12.TabIndex = 251
        Me.Label12.Text = "Phase:"
        '
        'NUD_pointsize
        '
        Me.NUD_pointsize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pointsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_pointsize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pointsize.Location = New System.Drawing.Point(105, 59)
        Me.NUD_pointsize.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_pointsize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_pointsize.Name = "NUD_pointsize"
        Me.NUD_pointsize.Size = New System.Drawing.Size(108, 20)
        Me.NUD_pointsize.TabIndex = 255
        Me.NUD_pointsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pointsize.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(23, 86)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 18)
        Me.Label15.TabIndex = 257
        Me.Label15.Text = "Color With:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RBtn_Stereo)
        Me.Panel1.Controls.Add(Me.NUD_PFsize)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.RBtn_Equal_Area)
        Me.Panel1.Location = New System.Drawing.Point(4, 402)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(214, 80)
        Me.Panel1.TabIndex = 385
        Me.Panel1.Visible = False
        '
        'RBtn_Stereo
        '
        Me.RBtn_Stereo.AutoSize = True
        Me.RBtn_Stereo.Checked = True
        Me.RBtn_Stereo.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Stereo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Stereo.Location = New System.Drawing.Point(11, 43)
        Me.RBtn_Stereo.Name = "RBtn_Stereo"
        Me.RBtn_Stereo.Size = New System.Drawing.Size(114, 22)
        Me.RBtn_Stereo.TabIndex = 252
        Me.RBtn_Stereo.TabStop = True
        Me.RBtn_Stereo.Text = "Stereographic"
        Me.RBtn_Stereo.UseVisualStyleBackColor = True
        Me.RBtn_Stereo.Visible = False
        '
        'NUD_PFsize
        '
        Me.NUD_PFsize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PFsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PFsize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PFsize.Location = New System.Drawing.Point(131, 12)
        Me.NUD_PFsize.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_PFsize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_PFsize.Name = "NUD_PFsize"
        Me.NUD_PFsize.Size = New System.Drawing.Size(49, 20)
        Me.NUD_PFsize.TabIndex = 255
        Me.NUD_PFsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PFsize.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(9, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 18)
        Me.Label2.TabIndex = 254
        Me.Label2.Text = "Pole Figures Size:"
        '
        'RBtn_Equal_Area
        '
        Me.RBtn_Equal_Area.AutoSize = True
        Me.RBtn_Equal_Area.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Equal_Area.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Equal_Area.Location = New System.Drawing.Point(131, 43)
        Me.RBtn_Equal_Area.Name = "RBtn_Equal_Area"
        Me.RBtn_Equal_Area.Size = New System.Drawing.Size(92, 22)
        Me.RBtn_Equal_Area.TabIndex = 253
        Me.RBtn_Equal_Area.Text = "Equal Area"
        Me.RBtn_Equal_Area.UseVisualStyleBackColor = True
        Me.RBtn_Equal_Area.Visible = False
        '
        'Label178
        '
        Me.Label178.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label178.Location = New System.Drawing.Point(8, 339)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(48, 45)
        Me.Label178.TabIndex = 390
        Me.Label178.Text = "Export IPF Values"
        Me.Label178.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_EXport_IIPF_val
        '
        Me.btn_EXport_IIPF_val.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_EXport_IIPF_val.BackgroundImage = My.Resources.Resources.file_text2_bleu
        Me.btn_EXport_IIPF_val.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_EXport_IIPF_val.FlatAppearance.BorderSize = 0
        Me.btn_EXport_IIPF_val.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EXport_IIPF_val.Location = New System.Drawing.Point(56, 336)
        Me.btn_EXport_IIPF_val.Name = "btn_EXport_IIPF_val"
        Me.btn_EXport_IIPF_val.Size = New System.Drawing.Size(51, 54)
        Me.btn_EXport_IIPF_val.TabIndex = 389
        Me.btn_EXport_IIPF_val.UseVisualStyleBackColor = False
        '
        'WBV_IPF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(885, 578)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.PictureBox_IPF)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "WBV_IPF"
        Me.Text = "- WBV IPF"
        CType(Me.PictureBox_IPF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel_AXES_IPF.ResumeLayout(False)
        Me.Panel_AXES_IPF.PerformLayout()
        CType(Me.NUD_point_size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_maxindice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_font_size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_oneover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PROJ_NUDPhase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_pointsize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NUD_PFsize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
