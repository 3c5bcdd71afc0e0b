Partial Class EBSD_Corrections_noise
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Corrections_noise))
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripBtnZoomPlus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnZoomMoins = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnResize = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CB_spike_Full = New System.Windows.Forms.CheckBox()
        Me.NUD_Spike_Neigh = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUD_Spike_TolAng = New System.Windows.Forms.NumericUpDown()
        Me.btn_Spike = New System.Windows.Forms.Button()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.CB_BCex = New System.Windows.Forms.CheckBox()
        Me.NUD_BCex = New System.Windows.Forms.NumericUpDown()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CB_Zero_Full = New System.Windows.Forms.CheckBox()
        Me.CB_Zero_Full_Neigh = New System.Windows.Forms.CheckBox()
        Me.NUD_Zero_Neigh = New System.Windows.Forms.NumericUpDown()
        Me.nud_zero_full_upto = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NUD_Zero_Tolang = New System.Windows.Forms.NumericUpDown()
        Me.Btn_Zero = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panelim = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel_progressbar = New System.Windows.Forms.Panel()
        Me.lbl_info = New System.Windows.Forms.Label()
        Me.lbl_pgbar = New System.Windows.Forms.Label()
        Me.PanBgPGB = New System.Windows.Forms.Panel()
        Me.PanFgPGB = New System.Windows.Forms.Panel()
        Me.PnPG2 = New System.Windows.Forms.Panel()
        Me.ResultsBox = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Lblini = New System.Windows.Forms.Label()
        Me.Lblafter8 = New System.Windows.Forms.Label()
        Me.Lblafter7 = New System.Windows.Forms.Label()
        Me.LblSpike = New System.Windows.Forms.Label()
        Me.Lblafter1 = New System.Windows.Forms.Label()
        Me.Lblafter2 = New System.Windows.Forms.Label()
        Me.Lblafter3 = New System.Windows.Forms.Label()
        Me.Lblafter4 = New System.Windows.Forms.Label()
        Me.Lblafter5 = New System.Windows.Forms.Label()
        Me.Lblafter6 = New System.Windows.Forms.Label()
        Me.Labelavv = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SaveFileDialog_correction = New System.Windows.Forms.SaveFileDialog()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Btn_Undo = New System.Windows.Forms.Button()
        Me.btn_reset = New System.Windows.Forms.Button()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.CB_plot_each_iter = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btn_apply_current_map = New System.Windows.Forms.Button()
        Me.RB_back_All_euler = New System.Windows.Forms.RadioButton()
        Me.RB_back_BC = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_show_unindexed = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel19.SuspendLayout()
        CType(Me.NUD_Spike_Neigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Spike_TolAng, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_BCex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.NUD_Zero_Neigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_zero_full_upto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Zero_Tolang, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panelim.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_progressbar.SuspendLayout()
        Me.PanBgPGB.SuspendLayout()
        Me.ResultsBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1287, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 685)
        Me.Panel7.TabIndex = 398
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 684)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1287, 1)
        Me.Panel4.TabIndex = 399
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.DodgerBlue
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtnZoomPlus, Me.ToolStripBtnZoomMoins, Me.ToolStripBtnResize, Me.ToolStripSeparator1})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip1.Size = New System.Drawing.Size(41, 684)
        Me.ToolStrip1.TabIndex = 409
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripBtnZoomPlus
        '
        Me.ToolStripBtnZoomPlus.AutoSize = False
        Me.ToolStripBtnZoomPlus.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnZoomPlus.BackgroundImage = My.Resources.Resources.zoom_in1
        Me.ToolStripBtnZoomPlus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ToolStripBtnZoomPlus.Font = New System.Drawing.Font("Wingdings 2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnZoomPlus.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnZoomPlus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnZoomPlus.Margin = New System.Windows.Forms.Padding(0, 10, 0, 2)
        Me.ToolStripBtnZoomPlus.Name = "ToolStripBtnZoomPlus"
        Me.ToolStripBtnZoomPlus.Size = New System.Drawing.Size(32, 37)
        Me.ToolStripBtnZoomPlus.ToolTipText = "Zoom In"
        '
        'ToolStripBtnZoomMoins
        '
        Me.ToolStripBtnZoomMoins.AutoSize = False
        Me.ToolStripBtnZoomMoins.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnZoomMoins.BackgroundImage = My.Resources.Resources.zoom_out1
        Me.ToolStripBtnZoomMoins.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ToolStripBtnZoomMoins.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripBtnZoomMoins.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnZoomMoins.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnZoomMoins.Image = CType(resources.GetObject("ToolStripBtnZoomMoins.Image"), System.Drawing.Image)
        Me.ToolStripBtnZoomMoins.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnZoomMoins.Name = "ToolStripBtnZoomMoins"
        Me.ToolStripBtnZoomMoins.Size = New System.Drawing.Size(32, 37)
        Me.ToolStripBtnZoomMoins.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtnZoomMoins.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtnZoomMoins.ToolTipText = "Zoom Out"
        '
        'ToolStripBtnResize
        '
        Me.ToolStripBtnResize.AutoSize = False
        Me.ToolStripBtnResize.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnResize.BackgroundImage = My.Resources.Resources.enlarge1
        Me.ToolStripBtnResize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ToolStripBtnResize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripBtnResize.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnResize.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnResize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnResize.Name = "ToolStripBtnResize"
        Me.ToolStripBtnResize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripBtnResize.Size = New System.Drawing.Size(32, 37)
        Me.ToolStripBtnResize.ToolTipText = "Resize"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.BackColor = System.Drawing.Color.OliveDrab
        Me.ToolStripSeparator1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(39, 6)
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel19.Controls.Add(Me.Label5)
        Me.Panel19.Controls.Add(Me.CB_spike_Full)
        Me.Panel19.Controls.Add(Me.NUD_Spike_Neigh)
        Me.Panel19.Controls.Add(Me.Label4)
        Me.Panel19.Controls.Add(Me.NUD_Spike_TolAng)
        Me.Panel19.Controls.Add(Me.btn_Spike)
        Me.Panel19.Controls.Add(Me.Label99)
        Me.Panel19.Location = New System.Drawing.Point(49, 173)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(300, 111)
        Me.Panel19.TabIndex = 410
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(33, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 15)
        Me.Label5.TabIndex = 253
        Me.Label5.Text = "Min. Nb of Neighbors:"
        '
        'CB_spike_Full
        '
        Me.CB_spike_Full.AutoSize = True
        Me.CB_spike_Full.BackColor = System.Drawing.Color.Transparent
        Me.CB_spike_Full.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_spike_Full.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_spike_Full.Location = New System.Drawing.Point(56, 84)
        Me.CB_spike_Full.Name = "CB_spike_Full"
        Me.CB_spike_Full.Size = New System.Drawing.Size(107, 19)
        Me.CB_spike_Full.TabIndex = 255
        Me.CB_spike_Full.Text = "Full Correction"
        Me.CB_spike_Full.UseVisualStyleBackColor = False
        '
        'NUD_Spike_Neigh
        '
        Me.NUD_Spike_Neigh.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Spike_Neigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Spike_Neigh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Spike_Neigh.Location = New System.Drawing.Point(166, 28)
        Me.NUD_Spike_Neigh.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUD_Spike_Neigh.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUD_Spike_Neigh.Name = "NUD_Spike_Neigh"
        Me.NUD_Spike_Neigh.Size = New System.Drawing.Size(62, 20)
        Me.NUD_Spike_Neigh.TabIndex = 252
        Me.NUD_Spike_Neigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Spike_Neigh.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(45, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 15)
        Me.Label4.TabIndex = 251
        Me.Label4.Text = "Tolerance Angle (°):"
        '
        'NUD_Spike_TolAng
        '
        Me.NUD_Spike_TolAng.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Spike_TolAng.DecimalPlaces = 1
        Me.NUD_Spike_TolAng.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Spike_TolAng.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Spike_TolAng.Location = New System.Drawing.Point(166, 57)
        Me.NUD_Spike_TolAng.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Spike_TolAng.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Spike_TolAng.Name = "NUD_Spike_TolAng"
        Me.NUD_Spike_TolAng.Size = New System.Drawing.Size(62, 20)
        Me.NUD_Spike_TolAng.TabIndex = 248
        Me.NUD_Spike_TolAng.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Spike_TolAng.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_Spike
        '
        Me.btn_Spike.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Spike.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_Spike.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Spike.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_Spike.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_Spike.FlatAppearance.BorderSize = 0
        Me.btn_Spike.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Spike.Location = New System.Drawing.Point(276, 19)
        Me.btn_Spike.Name = "btn_Spike"
        Me.btn_Spike.Size = New System.Drawing.Size(24, 92)
        Me.btn_Spike.TabIndex = 122
        Me.btn_Spike.UseVisualStyleBackColor = False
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
        Me.Label99.Size = New System.Drawing.Size(300, 19)
        Me.Label99.TabIndex = 42
        Me.Label99.Text = "Spikes Correction"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_BCex
        '
        Me.CB_BCex.AutoSize = True
        Me.CB_BCex.BackColor = System.Drawing.Color.Transparent
        Me.CB_BCex.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_BCex.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_BCex.Location = New System.Drawing.Point(43, 130)
        Me.CB_BCex.Name = "CB_BCex"
        Me.CB_BCex.Size = New System.Drawing.Size(105, 19)
        Me.CB_BCex.TabIndex = 255
        Me.CB_BCex.Text = "Exclude BC <="
        Me.CB_BCex.UseVisualStyleBackColor = False
        '
        'NUD_BCex
        '
        Me.NUD_BCex.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_BCex.Enabled = False
        Me.NUD_BCex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_BCex.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_BCex.Location = New System.Drawing.Point(151, 130)
        Me.NUD_BCex.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_BCex.Name = "NUD_BCex"
        Me.NUD_BCex.Size = New System.Drawing.Size(54, 20)
        Me.NUD_BCex.TabIndex = 254
        Me.NUD_BCex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.CB_Zero_Full)
        Me.Panel3.Controls.Add(Me.CB_Zero_Full_Neigh)
        Me.Panel3.Controls.Add(Me.NUD_Zero_Neigh)
        Me.Panel3.Controls.Add(Me.nud_zero_full_upto)
        Me.Panel3.Controls.Add(Me.NUD_BCex)
        Me.Panel3.Controls.Add(Me.CB_BCex)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.NUD_Zero_Tolang)
        Me.Panel3.Controls.Add(Me.Btn_Zero)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Location = New System.Drawing.Point(49, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(300, 159)
        Me.Panel3.TabIndex = 411
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(207, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 15)
        Me.Label2.TabIndex = 256
        Me.Label2.Text = "neighbors"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(20, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 15)
        Me.Label1.TabIndex = 253
        Me.Label1.Text = "Min. Nb of Neighbors:"
        '
        'CB_Zero_Full
        '
        Me.CB_Zero_Full.AutoSize = True
        Me.CB_Zero_Full.BackColor = System.Drawing.Color.Transparent
        Me.CB_Zero_Full.Checked = True
        Me.CB_Zero_Full.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Zero_Full.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Zero_Full.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Zero_Full.Location = New System.Drawing.Point(10, 29)
        Me.CB_Zero_Full.Name = "CB_Zero_Full"
        Me.CB_Zero_Full.Size = New System.Drawing.Size(139, 19)
        Me.CB_Zero_Full.TabIndex = 255
        Me.CB_Zero_Full.Text = "Full Correction up to"
        Me.CB_Zero_Full.UseVisualStyleBackColor = False
        '
        'CB_Zero_Full_Neigh
        '
        Me.CB_Zero_Full_Neigh.AutoSize = True
        Me.CB_Zero_Full_Neigh.BackColor = System.Drawing.Color.Transparent
        Me.CB_Zero_Full_Neigh.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Zero_Full_Neigh.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Zero_Full_Neigh.Location = New System.Drawing.Point(10, 108)
        Me.CB_Zero_Full_Neigh.Name = "CB_Zero_Full_Neigh"
        Me.CB_Zero_Full_Neigh.Size = New System.Drawing.Size(258, 19)
        Me.CB_Zero_Full_Neigh.TabIndex = 255
        Me.CB_Zero_Full_Neigh.Text = "Full Correction for this nb Neighbors value"
        Me.CB_Zero_Full_Neigh.UseVisualStyleBackColor = False
        '
        'NUD_Zero_Neigh
        '
        Me.NUD_Zero_Neigh.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Zero_Neigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Zero_Neigh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Zero_Neigh.Location = New System.Drawing.Point(151, 58)
        Me.NUD_Zero_Neigh.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUD_Zero_Neigh.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Zero_Neigh.Name = "NUD_Zero_Neigh"
        Me.NUD_Zero_Neigh.Size = New System.Drawing.Size(54, 20)
        Me.NUD_Zero_Neigh.TabIndex = 252
        Me.NUD_Zero_Neigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Zero_Neigh.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'nud_zero_full_upto
        '
        Me.nud_zero_full_upto.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_zero_full_upto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_zero_full_upto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_zero_full_upto.Location = New System.Drawing.Point(151, 28)
        Me.nud_zero_full_upto.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nud_zero_full_upto.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_zero_full_upto.Name = "nud_zero_full_upto"
        Me.nud_zero_full_upto.Size = New System.Drawing.Size(54, 20)
        Me.nud_zero_full_upto.TabIndex = 254
        Me.nud_zero_full_upto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_zero_full_upto.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(31, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 15)
        Me.Label6.TabIndex = 251
        Me.Label6.Text = "Tolerance Angle (°):"
        '
        'NUD_Zero_Tolang
        '
        Me.NUD_Zero_Tolang.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Zero_Tolang.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Zero_Tolang.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Zero_Tolang.Location = New System.Drawing.Point(151, 84)
        Me.NUD_Zero_Tolang.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Zero_Tolang.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Zero_Tolang.Name = "NUD_Zero_Tolang"
        Me.NUD_Zero_Tolang.Size = New System.Drawing.Size(54, 20)
        Me.NUD_Zero_Tolang.TabIndex = 248
        Me.NUD_Zero_Tolang.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Zero_Tolang.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Btn_Zero
        '
        Me.Btn_Zero.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Zero.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_Zero.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Zero.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Zero.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Zero.FlatAppearance.BorderSize = 0
        Me.Btn_Zero.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Zero.Location = New System.Drawing.Point(276, 19)
        Me.Btn_Zero.Name = "Btn_Zero"
        Me.Btn_Zero.Size = New System.Drawing.Size(24, 140)
        Me.Btn_Zero.TabIndex = 122
        Me.Btn_Zero.UseVisualStyleBackColor = False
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
        Me.Label8.Size = New System.Drawing.Size(300, 19)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Zero Solution Correction"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panelim
        '
        Me.Panelim.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panelim.AutoScroll = True
        Me.Panelim.Controls.Add(Me.PictureBox1)
        Me.Panelim.Location = New System.Drawing.Point(359, 38)
        Me.Panelim.Margin = New System.Windows.Forms.Padding(0)
        Me.Panelim.Name = "Panelim"
        Me.Panelim.Size = New System.Drawing.Size(920, 583)
        Me.Panelim.TabIndex = 412
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(920, 595)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel_progressbar
        '
        Me.Panel_progressbar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_progressbar.Controls.Add(Me.lbl_info)
        Me.Panel_progressbar.Controls.Add(Me.lbl_pgbar)
        Me.Panel_progressbar.Controls.Add(Me.PanBgPGB)
        Me.Panel_progressbar.Location = New System.Drawing.Point(43, 643)
        Me.Panel_progressbar.Name = "Panel_progressbar"
        Me.Panel_progressbar.Size = New System.Drawing.Size(1243, 38)
        Me.Panel_progressbar.TabIndex = 527
        Me.Panel_progressbar.Visible = False
        '
        'lbl_info
        '
        Me.lbl_info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_info.AutoSize = True
        Me.lbl_info.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_info.Location = New System.Drawing.Point(5, 1)
        Me.lbl_info.Name = "lbl_info"
        Me.lbl_info.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_info.Size = New System.Drawing.Size(192, 19)
        Me.lbl_info.TabIndex = 5
        Me.lbl_info.Text = "Loading Files, please wait..."
        Me.lbl_info.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_pgbar
        '
        Me.lbl_pgbar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_pgbar.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pgbar.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pgbar.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_pgbar.Location = New System.Drawing.Point(1167, 3)
        Me.lbl_pgbar.Name = "lbl_pgbar"
        Me.lbl_pgbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_pgbar.Size = New System.Drawing.Size(73, 19)
        Me.lbl_pgbar.TabIndex = 5
        Me.lbl_pgbar.Text = "100%"
        Me.lbl_pgbar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanBgPGB
        '
        Me.PanBgPGB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanBgPGB.Controls.Add(Me.PanFgPGB)
        Me.PanBgPGB.Controls.Add(Me.PnPG2)
        Me.PanBgPGB.Location = New System.Drawing.Point(9, 25)
        Me.PanBgPGB.Name = "PanBgPGB"
        Me.PanBgPGB.Size = New System.Drawing.Size(1231, 10)
        Me.PanBgPGB.TabIndex = 4
        '
        'PanFgPGB
        '
        Me.PanFgPGB.BackColor = System.Drawing.Color.DodgerBlue
        Me.PanFgPGB.Location = New System.Drawing.Point(0, 2)
        Me.PanFgPGB.Name = "PanFgPGB"
        Me.PanFgPGB.Size = New System.Drawing.Size(245, 4)
        Me.PanFgPGB.TabIndex = 5
        '
        'PnPG2
        '
        Me.PnPG2.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.PnPG2.Location = New System.Drawing.Point(171, 0)
        Me.PnPG2.Name = "PnPG2"
        Me.PnPG2.Size = New System.Drawing.Size(245, 8)
        Me.PnPG2.TabIndex = 6
        Me.PnPG2.Visible = False
        '
        'ResultsBox
        '
        Me.ResultsBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.ResultsBox.Controls.Add(Me.Label17)
        Me.ResultsBox.Controls.Add(Me.Label14)
        Me.ResultsBox.Controls.Add(Me.Label10)
        Me.ResultsBox.Controls.Add(Me.Label15)
        Me.ResultsBox.Controls.Add(Me.Lblini)
        Me.ResultsBox.Controls.Add(Me.Lblafter8)
        Me.ResultsBox.Controls.Add(Me.Lblafter7)
        Me.ResultsBox.Controls.Add(Me.LblSpike)
        Me.ResultsBox.Controls.Add(Me.Lblafter1)
        Me.ResultsBox.Controls.Add(Me.Lblafter2)
        Me.ResultsBox.Controls.Add(Me.Lblafter3)
        Me.ResultsBox.Controls.Add(Me.Lblafter4)
        Me.ResultsBox.Controls.Add(Me.Lblafter5)
        Me.ResultsBox.Controls.Add(Me.Lblafter6)
        Me.ResultsBox.Controls.Add(Me.Labelavv)
        Me.ResultsBox.Controls.Add(Me.Label13)
        Me.ResultsBox.Controls.Add(Me.Label11)
        Me.ResultsBox.Controls.Add(Me.Label27)
        Me.ResultsBox.Controls.Add(Me.Label28)
        Me.ResultsBox.Controls.Add(Me.Label29)
        Me.ResultsBox.Controls.Add(Me.Label12)
        Me.ResultsBox.Location = New System.Drawing.Point(49, 289)
        Me.ResultsBox.Name = "ResultsBox"
        Me.ResultsBox.Size = New System.Drawing.Size(300, 241)
        Me.ResultsBox.TabIndex = 529
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(44, 216)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 15)
        Me.Label17.TabIndex = 64
        Me.Label17.Text = "Spike:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(11, 195)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 15)
        Me.Label14.TabIndex = 62
        Me.Label14.Text = "1 neighbors:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(11, 174)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 15)
        Me.Label10.TabIndex = 63
        Me.Label10.Text = "2 neighbors:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(11, 153)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 15)
        Me.Label15.TabIndex = 61
        Me.Label15.Text = "3 neighbors:"
        '
        'Lblini
        '
        Me.Lblini.AutoSize = True
        Me.Lblini.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblini.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblini.Location = New System.Drawing.Point(88, 28)
        Me.Lblini.Name = "Lblini"
        Me.Lblini.Size = New System.Drawing.Size(10, 15)
        Me.Lblini.TabIndex = 52
        Me.Lblini.Text = "-"
        '
        'Lblafter8
        '
        Me.Lblafter8.AutoSize = True
        Me.Lblafter8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblafter8.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblafter8.Location = New System.Drawing.Point(88, 49)
        Me.Lblafter8.Name = "Lblafter8"
        Me.Lblafter8.Size = New System.Drawing.Size(10, 15)
        Me.Lblafter8.TabIndex = 54
        Me.Lblafter8.Text = "-"
        '
        'Lblafter7
        '
        Me.Lblafter7.AutoSize = True
        Me.Lblafter7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblafter7.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblafter7.Location = New System.Drawing.Point(88, 70)
        Me.Lblafter7.Name = "Lblafter7"
        Me.Lblafter7.Size = New System.Drawing.Size(10, 15)
        Me.Lblafter7.TabIndex = 53
        Me.Lblafter7.Text = "-"
        '
        'LblSpike
        '
        Me.LblSpike.AutoSize = True
        Me.LblSpike.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSpike.ForeColor = System.Drawing.Color.GhostWhite
        Me.LblSpike.Location = New System.Drawing.Point(88, 217)
        Me.LblSpike.Name = "LblSpike"
        Me.LblSpike.Size = New System.Drawing.Size(10, 15)
        Me.LblSpike.TabIndex = 46
        Me.LblSpike.Text = "-"
        '
        'Lblafter1
        '
        Me.Lblafter1.AutoSize = True
        Me.Lblafter1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblafter1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblafter1.Location = New System.Drawing.Point(88, 196)
        Me.Lblafter1.Name = "Lblafter1"
        Me.Lblafter1.Size = New System.Drawing.Size(10, 15)
        Me.Lblafter1.TabIndex = 45
        Me.Lblafter1.Text = "-"
        '
        'Lblafter2
        '
        Me.Lblafter2.AutoSize = True
        Me.Lblafter2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblafter2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblafter2.Location = New System.Drawing.Point(88, 175)
        Me.Lblafter2.Name = "Lblafter2"
        Me.Lblafter2.Size = New System.Drawing.Size(10, 15)
        Me.Lblafter2.TabIndex = 47
        Me.Lblafter2.Text = "-"
        '
        'Lblafter3
        '
        Me.Lblafter3.AutoSize = True
        Me.Lblafter3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblafter3.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblafter3.Location = New System.Drawing.Point(88, 154)
        Me.Lblafter3.Name = "Lblafter3"
        Me.Lblafter3.Size = New System.Drawing.Size(10, 15)
        Me.Lblafter3.TabIndex = 51
        Me.Lblafter3.Text = "-"
        '
        'Lblafter4
        '
        Me.Lblafter4.AutoSize = True
        Me.Lblafter4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblafter4.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblafter4.Location = New System.Drawing.Point(88, 133)
        Me.Lblafter4.Name = "Lblafter4"
        Me.Lblafter4.Size = New System.Drawing.Size(10, 15)
        Me.Lblafter4.TabIndex = 48
        Me.Lblafter4.Text = "-"
        '
        'Lblafter5
        '
        Me.Lblafter5.AutoSize = True
        Me.Lblafter5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblafter5.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblafter5.Location = New System.Drawing.Point(88, 112)
        Me.Lblafter5.Name = "Lblafter5"
        Me.Lblafter5.Size = New System.Drawing.Size(10, 15)
        Me.Lblafter5.TabIndex = 49
        Me.Lblafter5.Text = "-"
        '
        'Lblafter6
        '
        Me.Lblafter6.AutoSize = True
        Me.Lblafter6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblafter6.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblafter6.Location = New System.Drawing.Point(88, 91)
        Me.Lblafter6.Name = "Lblafter6"
        Me.Lblafter6.Size = New System.Drawing.Size(10, 15)
        Me.Lblafter6.TabIndex = 50
        Me.Lblafter6.Text = "-"
        '
        'Labelavv
        '
        Me.Labelavv.AutoSize = True
        Me.Labelavv.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelavv.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Labelavv.Location = New System.Drawing.Point(11, 132)
        Me.Labelavv.Name = "Labelavv"
        Me.Labelavv.Size = New System.Drawing.Size(75, 15)
        Me.Labelavv.TabIndex = 60
        Me.Labelavv.Text = "4 neighbors:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(11, 111)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 15)
        Me.Label13.TabIndex = 57
        Me.Label13.Text = "5 neighbors:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(11, 90)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 15)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "6 neighbors:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(11, 69)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(74, 15)
        Me.Label27.TabIndex = 59
        Me.Label27.Text = "7 neighbors:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(11, 48)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(75, 15)
        Me.Label28.TabIndex = 58
        Me.Label28.Text = "8 neighbors:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(46, 27)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(40, 15)
        Me.Label29.TabIndex = 55
        Me.Label29.Text = "initial:"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label12.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(300, 19)
        Me.Label12.TabIndex = 42
        Me.Label12.Text = "Results"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(303, 618)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 15)
        Me.Label7.TabIndex = 533
        Me.Label7.Text = "Save"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(241, 618)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 15)
        Me.Label9.TabIndex = 534
        Me.Label9.Text = "Undo"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(180, 619)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 15)
        Me.Label16.TabIndex = 535
        Me.Label16.Text = "Reset"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Undo
        '
        Me.Btn_Undo.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Undo.BackgroundImage = My.Resources.Resources.spinner10_bleu
        Me.Btn_Undo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Undo.FlatAppearance.BorderSize = 0
        Me.Btn_Undo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Undo.ForeColor = System.Drawing.Color.White
        Me.Btn_Undo.Location = New System.Drawing.Point(232, 561)
        Me.Btn_Undo.Name = "Btn_Undo"
        Me.Btn_Undo.Size = New System.Drawing.Size(55, 55)
        Me.Btn_Undo.TabIndex = 536
        Me.Btn_Undo.UseVisualStyleBackColor = False
        '
        'btn_reset
        '
        Me.btn_reset.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_reset.BackgroundImage = My.Resources.Resources.cancel_circle_bleu
        Me.btn_reset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_reset.FlatAppearance.BorderSize = 0
        Me.btn_reset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_reset.ForeColor = System.Drawing.Color.White
        Me.btn_reset.Location = New System.Drawing.Point(172, 561)
        Me.btn_reset.Name = "btn_reset"
        Me.btn_reset.Size = New System.Drawing.Size(55, 55)
        Me.btn_reset.TabIndex = 537
        Me.btn_reset.UseVisualStyleBackColor = False
        '
        'btn_save
        '
        Me.btn_save.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_save.BackgroundImage = My.Resources.Resources.box_add_bleu
        Me.btn_save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_save.FlatAppearance.BorderSize = 0
        Me.btn_save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save.ForeColor = System.Drawing.Color.White
        Me.btn_save.Location = New System.Drawing.Point(292, 561)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(55, 55)
        Me.btn_save.TabIndex = 532
        Me.btn_save.UseVisualStyleBackColor = False
        '
        'CB_plot_each_iter
        '
        Me.CB_plot_each_iter.AutoSize = True
        Me.CB_plot_each_iter.BackColor = System.Drawing.Color.Transparent
        Me.CB_plot_each_iter.Checked = True
        Me.CB_plot_each_iter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_plot_each_iter.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_plot_each_iter.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_plot_each_iter.Location = New System.Drawing.Point(51, 536)
        Me.CB_plot_each_iter.Name = "CB_plot_each_iter"
        Me.CB_plot_each_iter.Size = New System.Drawing.Size(160, 19)
        Me.CB_plot_each_iter.TabIndex = 538
        Me.CB_plot_each_iter.Text = "Plot maps each iteration"
        Me.CB_plot_each_iter.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(48, 619)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(125, 15)
        Me.Label18.TabIndex = 535
        Me.Label18.Text = "Apply to current data"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_apply_current_map
        '
        Me.btn_apply_current_map.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_apply_current_map.BackgroundImage = CType(resources.GetObject("btn_apply_current_map.BackgroundImage"), System.Drawing.Image)
        Me.btn_apply_current_map.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_apply_current_map.FlatAppearance.BorderSize = 0
        Me.btn_apply_current_map.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_apply_current_map.ForeColor = System.Drawing.Color.White
        Me.btn_apply_current_map.Location = New System.Drawing.Point(80, 561)
        Me.btn_apply_current_map.Name = "btn_apply_current_map"
        Me.btn_apply_current_map.Size = New System.Drawing.Size(55, 55)
        Me.btn_apply_current_map.TabIndex = 537
        Me.btn_apply_current_map.UseVisualStyleBackColor = False
        '
        'RB_back_All_euler
        '
        Me.RB_back_All_euler.AutoSize = True
        Me.RB_back_All_euler.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_back_All_euler.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_back_All_euler.Location = New System.Drawing.Point(438, 9)
        Me.RB_back_All_euler.Name = "RB_back_All_euler"
        Me.RB_back_All_euler.Size = New System.Drawing.Size(71, 19)
        Me.RB_back_All_euler.TabIndex = 539
        Me.RB_back_All_euler.Text = "All Euler"
        Me.RB_back_All_euler.UseVisualStyleBackColor = True
        '
        'RB_back_BC
        '
        Me.RB_back_BC.AutoSize = True
        Me.RB_back_BC.Checked = True
        Me.RB_back_BC.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_back_BC.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_back_BC.Location = New System.Drawing.Point(521, 9)
        Me.RB_back_BC.Name = "RB_back_BC"
        Me.RB_back_BC.Size = New System.Drawing.Size(103, 19)
        Me.RB_back_BC.TabIndex = 539
        Me.RB_back_BC.TabStop = True
        Me.RB_back_BC.Text = "Band Contrast"
        Me.RB_back_BC.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(356, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 15)
        Me.Label3.TabIndex = 253
        Me.Label3.Text = "Background:"
        '
        'btn_show_unindexed
        '
        Me.btn_show_unindexed.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_show_unindexed.Location = New System.Drawing.Point(794, 9)
        Me.btn_show_unindexed.Name = "btn_show_unindexed"
        Me.btn_show_unindexed.Size = New System.Drawing.Size(39, 20)
        Me.btn_show_unindexed.TabIndex = 540
        Me.btn_show_unindexed.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(641, 11)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(147, 15)
        Me.Label19.TabIndex = 253
        Me.Label19.Text = "Non-indexed pixels color:"
        '
        'EBSD_Corrections_noise
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1288, 685)
        Me.Controls.Add(Me.btn_show_unindexed)
        Me.Controls.Add(Me.RB_back_BC)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.RB_back_All_euler)
        Me.Controls.Add(Me.CB_plot_each_iter)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Btn_Undo)
        Me.Controls.Add(Me.btn_apply_current_map)
        Me.Controls.Add(Me.btn_reset)
        Me.Controls.Add(Me.btn_save)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.ResultsBox)
        Me.Controls.Add(Me.Panel_progressbar)
        Me.Controls.Add(Me.Panelim)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel7)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "EBSD_Corrections_noise"
        Me.Text = "- Corrections"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        CType(Me.NUD_Spike_Neigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Spike_TolAng, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_BCex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.NUD_Zero_Neigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_zero_full_upto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Zero_Tolang, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panelim.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_progressbar.ResumeLayout(False)
        Me.Panel_progressbar.PerformLayout()
        Me.PanBgPGB.ResumeLayout(False)
        Me.ResultsBox.ResumeLayout(False)
        Me.ResultsBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
