Partial Class DesoAxesProj
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DesoAxesProj))
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.NUD_MaxAngle_par = New System.Windows.Forms.NumericUpDown()
        Me.NUD_MinAngle_par = New System.Windows.Forms.NumericUpDown()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.NUDNbPole = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxColoringProj = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PROJ_NUDPhase = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.RBtn_Stereo = New System.Windows.Forms.RadioButton()
        Me.NUD_PFsize = New System.Windows.Forms.NumericUpDown()
        Me.NUD_oneover = New System.Windows.Forms.NumericUpDown()
        Me.RBtn_Equal_Area = New System.Windows.Forms.RadioButton()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.CB_WULF_IPF = New System.Windows.Forms.CheckBox()
        Me.Panel_AXES_IPF = New System.Windows.Forms.Panel()
        Me.btn_color_label = New System.Windows.Forms.Button()
        Me.btn_color_point = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.CB_show_label = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NUD_font_size = New System.Windows.Forms.NumericUpDown()
        Me.NUD_point_size = New System.Windows.Forms.NumericUpDown()
        Me.NUD_maxindice = New System.Windows.Forms.NumericUpDown()
        Me.btn_play = New System.Windows.Forms.Button()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUD_pointsize = New System.Windows.Forms.NumericUpDown()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.Btn_instantplots = New System.Windows.Forms.Button()
        Me.Lbl_sample_axis = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxAngle_par, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinAngle_par, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDNbPole, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PROJ_NUDPhase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PFsize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_oneover, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel19.SuspendLayout()
        Me.Panel_AXES_IPF.SuspendLayout()
        CType(Me.NUD_font_size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_point_size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_maxindice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pointsize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox1)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox2)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox3)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox4)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox5)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox6)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox7)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox8)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox9)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox10)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox11)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox12)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(311, 9)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(842, 626)
        Me.FlowLayoutPanel1.TabIndex = 264
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Location = New System.Drawing.Point(209, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Location = New System.Drawing.Point(415, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Location = New System.Drawing.Point(621, 3)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Location = New System.Drawing.Point(3, 209)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox5.TabIndex = 0
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Location = New System.Drawing.Point(209, 209)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox6.TabIndex = 0
        Me.PictureBox6.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox7.Location = New System.Drawing.Point(415, 209)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox7.TabIndex = 0
        Me.PictureBox7.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox8.Location = New System.Drawing.Point(621, 209)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox8.TabIndex = 0
        Me.PictureBox8.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox9.Location = New System.Drawing.Point(3, 415)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox9.TabIndex = 0
        Me.PictureBox9.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox10.Location = New System.Drawing.Point(209, 415)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox10.TabIndex = 1
        Me.PictureBox10.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox11.Location = New System.Drawing.Point(415, 415)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox11.TabIndex = 2
        Me.PictureBox11.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox12.Location = New System.Drawing.Point(621, 415)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox12.TabIndex = 3
        Me.PictureBox12.TabStop = False
        '
        'NUD_MaxAngle_par
        '
        Me.NUD_MaxAngle_par.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxAngle_par.DecimalPlaces = 1
        Me.NUD_MaxAngle_par.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_MaxAngle_par.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxAngle_par.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_MaxAngle_par.Location = New System.Drawing.Point(193, 168)
        Me.NUD_MaxAngle_par.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_MaxAngle_par.Name = "NUD_MaxAngle_par"
        Me.NUD_MaxAngle_par.Size = New System.Drawing.Size(60, 20)
        Me.NUD_MaxAngle_par.TabIndex = 261
        Me.NUD_MaxAngle_par.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MaxAngle_par.Value = New Decimal(New Integer() {62, 0, 0, 0})
        '
        'NUD_MinAngle_par
        '
        Me.NUD_MinAngle_par.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinAngle_par.DecimalPlaces = 1
        Me.NUD_MinAngle_par.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_MinAngle_par.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinAngle_par.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_MinAngle_par.Location = New System.Drawing.Point(127, 168)
        Me.NUD_MinAngle_par.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_MinAngle_par.Name = "NUD_MinAngle_par"
        Me.NUD_MinAngle_par.Size = New System.Drawing.Size(60, 20)
        Me.NUD_MinAngle_par.TabIndex = 260
        Me.NUD_MinAngle_par.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MinAngle_par.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label67.Location = New System.Drawing.Point(33, 141)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(216, 18)
        Me.Label67.TabIndex = 259
        Me.Label67.Text = "Min / Max Disorientation Angle (°)"
        '
        'NUDNbPole
        '
        Me.NUDNbPole.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDNbPole.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUDNbPole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDNbPole.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDNbPole.Location = New System.Drawing.Point(146, 113)
        Me.NUDNbPole.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUDNbPole.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDNbPole.Name = "NUDNbPole"
        Me.NUDNbPole.Size = New System.Drawing.Size(107, 20)
        Me.NUDNbPole.TabIndex = 116
        Me.NUDNbPole.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDNbPole.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(27, 204)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 18)
        Me.Label2.TabIndex = 254
        Me.Label2.Text = "Pole Figures Size:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(20, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 18)
        Me.Label1.TabIndex = 254
        Me.Label1.Text = "Plot only one over:"
        '
        'ComboBoxColoringProj
        '
        Me.ComboBoxColoringProj.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBoxColoringProj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxColoringProj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxColoringProj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBoxColoringProj.FormattingEnabled = True
        Me.ComboBoxColoringProj.Items.AddRange(New Object() {"Current Map", "Custom Color..."})
        Me.ComboBoxColoringProj.Location = New System.Drawing.Point(146, 256)
        Me.ComboBoxColoringProj.Name = "ComboBoxColoringProj"
        Me.ComboBoxColoringProj.Size = New System.Drawing.Size(107, 21)
        Me.ComboBoxColoringProj.TabIndex = 258
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(47, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 18)
        Me.Label6.TabIndex = 96
        Me.Label6.Text = "# Pole figures:"
        '
        'PROJ_NUDPhase
        '
        Me.PROJ_NUDPhase.BackColor = System.Drawing.Color.DodgerBlue
        Me.PROJ_NUDPhase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PROJ_NUDPhase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PROJ_NUDPhase.Location = New System.Drawing.Point(80, 38)
        Me.PROJ_NUDPhase.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PROJ_NUDPhase.Name = "PROJ_NUDPhase"
        Me.PROJ_NUDPhase.Size = New System.Drawing.Size(49, 20)
        Me.PROJ_NUDPhase.TabIndex = 250
        Me.PROJ_NUDPhase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PROJ_NUDPhase.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(67, 256)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 18)
        Me.Label15.TabIndex = 257
        Me.Label15.Text = "Color With:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(26, 39)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 18)
        Me.Label12.TabIndex = 251
        Me.Label12.Text = "Phase:"
        '
        'RBtn_Stereo
        '
        Me.RBtn_Stereo.AutoSize = True
        Me.RBtn_Stereo.Checked = True
        Me.RBtn_Stereo.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Stereo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Stereo.Location = New System.Drawing.Point(146, 25)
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
        Me.NUD_PFsize.Location = New System.Drawing.Point(146, 204)
        Me.NUD_PFsize.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_PFsize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_PFsize.Name = "NUD_PFsize"
        Me.NUD_PFsize.Size = New System.Drawing.Size(107, 20)
        Me.NUD_PFsize.TabIndex = 255
        Me.NUD_PFsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PFsize.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_oneover
        '
        Me.NUD_oneover.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_oneover.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_oneover.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_oneover.Location = New System.Drawing.Point(146, 87)
        Me.NUD_oneover.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUD_oneover.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_oneover.Name = "NUD_oneover"
        Me.NUD_oneover.Size = New System.Drawing.Size(107, 20)
        Me.NUD_oneover.TabIndex = 255
        Me.NUD_oneover.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_oneover.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RBtn_Equal_Area
        '
        Me.RBtn_Equal_Area.AutoSize = True
        Me.RBtn_Equal_Area.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Equal_Area.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Equal_Area.Location = New System.Drawing.Point(146, 47)
        Me.RBtn_Equal_Area.Name = "RBtn_Equal_Area"
        Me.RBtn_Equal_Area.Size = New System.Drawing.Size(92, 22)
        Me.RBtn_Equal_Area.TabIndex = 253
        Me.RBtn_Equal_Area.Text = "Equal Area"
        Me.RBtn_Equal_Area.UseVisualStyleBackColor = True
        Me.RBtn_Equal_Area.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(251, 555)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(38, 18)
        Me.Label30.TabIndex = 267
        Me.Label30.Text = "Save"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel19.Controls.Add(Me.CB_WULF_IPF)
        Me.Panel19.Controls.Add(Me.Panel_AXES_IPF)
        Me.Panel19.Controls.Add(Me.NUD_MaxAngle_par)
        Me.Panel19.Controls.Add(Me.btn_play)
        Me.Panel19.Controls.Add(Me.NUD_MinAngle_par)
        Me.Panel19.Controls.Add(Me.Label99)
        Me.Panel19.Controls.Add(Me.Label67)
        Me.Panel19.Controls.Add(Me.ComboBoxColoringProj)
        Me.Panel19.Controls.Add(Me.NUDNbPole)
        Me.Panel19.Controls.Add(Me.RBtn_Equal_Area)
        Me.Panel19.Controls.Add(Me.Label4)
        Me.Panel19.Controls.Add(Me.Label2)
        Me.Panel19.Controls.Add(Me.NUD_oneover)
        Me.Panel19.Controls.Add(Me.Label1)
        Me.Panel19.Controls.Add(Me.NUD_pointsize)
        Me.Panel19.Controls.Add(Me.NUD_PFsize)
        Me.Panel19.Controls.Add(Me.RBtn_Stereo)
        Me.Panel19.Controls.Add(Me.Label6)
        Me.Panel19.Controls.Add(Me.Label12)
        Me.Panel19.Controls.Add(Me.PROJ_NUDPhase)
        Me.Panel19.Controls.Add(Me.Label15)
        Me.Panel19.Location = New System.Drawing.Point(7, 9)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(298, 482)
        Me.Panel19.TabIndex = 381
        '
        'CB_WULF_IPF
        '
        Me.CB_WULF_IPF.AutoSize = True
        Me.CB_WULF_IPF.BackColor = System.Drawing.Color.Transparent
        Me.CB_WULF_IPF.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_WULF_IPF.ForeColor = System.Drawing.Color.GreenYellow
        Me.CB_WULF_IPF.Location = New System.Drawing.Point(18, 290)
        Me.CB_WULF_IPF.Name = "CB_WULF_IPF"
        Me.CB_WULF_IPF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_WULF_IPF.Size = New System.Drawing.Size(117, 19)
        Me.CB_WULF_IPF.TabIndex = 402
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
        Me.Panel_AXES_IPF.Controls.Add(Me.Label3)
        Me.Panel_AXES_IPF.Controls.Add(Me.Label5)
        Me.Panel_AXES_IPF.Controls.Add(Me.Label8)
        Me.Panel_AXES_IPF.Controls.Add(Me.NUD_font_size)
        Me.Panel_AXES_IPF.Controls.Add(Me.NUD_point_size)
        Me.Panel_AXES_IPF.Controls.Add(Me.NUD_maxindice)
        Me.Panel_AXES_IPF.Enabled = False
        Me.Panel_AXES_IPF.Location = New System.Drawing.Point(12, 300)
        Me.Panel_AXES_IPF.Name = "Panel_AXES_IPF"
        Me.Panel_AXES_IPF.Size = New System.Drawing.Size(241, 172)
        Me.Panel_AXES_IPF.TabIndex = 403
        '
        'btn_color_label
        '
        Me.btn_color_label.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_color_label.Location = New System.Drawing.Point(158, 144)
        Me.btn_color_label.Name = "btn_color_label"
        Me.btn_color_label.Size = New System.Drawing.Size(49, 16)
        Me.btn_color_label.TabIndex = 388
        Me.btn_color_label.UseVisualStyleBackColor = False
        '
        'btn_color_point
        '
        Me.btn_color_point.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_color_point.Location = New System.Drawing.Point(158, 65)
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
        Me.Label7.Location = New System.Drawing.Point(19, 144)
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
        Me.Label81.Location = New System.Drawing.Point(15, 65)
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
        Me.CB_show_label.Location = New System.Drawing.Point(26, 93)
        Me.CB_show_label.Name = "CB_show_label"
        Me.CB_show_label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_show_label.Size = New System.Drawing.Size(94, 19)
        Me.CB_show_label.TabIndex = 387
        Me.CB_show_label.Text = "Show Labels"
        Me.CB_show_label.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(92, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 15)
        Me.Label3.TabIndex = 257
        Me.Label3.Text = "Font Size:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(83, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 15)
        Me.Label5.TabIndex = 257
        Me.Label5.Text = "Points Size:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(45, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 15)
        Me.Label8.TabIndex = 257
        Me.Label8.Text = "Maximum Indices:"
        '
        'NUD_font_size
        '
        Me.NUD_font_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_font_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_font_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_font_size.Location = New System.Drawing.Point(158, 117)
        Me.NUD_font_size.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_font_size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_font_size.Name = "NUD_font_size"
        Me.NUD_font_size.Size = New System.Drawing.Size(49, 20)
        Me.NUD_font_size.TabIndex = 255
        Me.NUD_font_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_font_size.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NUD_point_size
        '
        Me.NUD_point_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_point_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_point_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_point_size.Location = New System.Drawing.Point(158, 39)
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
        Me.NUD_maxindice.Location = New System.Drawing.Point(158, 14)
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
        Me.btn_play.Location = New System.Drawing.Point(274, 19)
        Me.btn_play.Name = "btn_play"
        Me.btn_play.Size = New System.Drawing.Size(24, 463)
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
        Me.Label99.Size = New System.Drawing.Size(298, 19)
        Me.Label99.TabIndex = 42
        Me.Label99.Text = "Plotting Options"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(64, 230)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 18)
        Me.Label4.TabIndex = 254
        Me.Label4.Text = "Points Size:"
        '
        'NUD_pointsize
        '
        Me.NUD_pointsize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pointsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_pointsize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pointsize.Location = New System.Drawing.Point(146, 230)
        Me.NUD_pointsize.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_pointsize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_pointsize.Name = "NUD_pointsize"
        Me.NUD_pointsize.Size = New System.Drawing.Size(107, 20)
        Me.NUD_pointsize.TabIndex = 255
        Me.NUD_pointsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pointsize.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1153, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 643)
        Me.Panel7.TabIndex = 396
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 641)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1153, 1)
        Me.Panel6.TabIndex = 398
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 642)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1153, 1)
        Me.Panel4.TabIndex = 397
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 641)
        Me.Panel5.TabIndex = 399
        '
        'PictureBox13
        '
        Me.PictureBox13.Location = New System.Drawing.Point(8, 585)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(297, 50)
        Me.PictureBox13.TabIndex = 400
        Me.PictureBox13.TabStop = False
        '
        'Btn_instantplots
        '
        Me.Btn_instantplots.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_instantplots.BackgroundImage = My.Resources.Resources.camera2
        Me.Btn_instantplots.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_instantplots.FlatAppearance.BorderSize = 0
        Me.Btn_instantplots.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_instantplots.ForeColor = System.Drawing.Color.White
        Me.Btn_instantplots.Location = New System.Drawing.Point(242, 497)
        Me.Btn_instantplots.Name = "Btn_instantplots"
        Me.Btn_instantplots.Size = New System.Drawing.Size(55, 55)
        Me.Btn_instantplots.TabIndex = 266
        Me.Btn_instantplots.UseVisualStyleBackColor = False
        '
        'Lbl_sample_axis
        '
        Me.Lbl_sample_axis.AutoSize = True
        Me.Lbl_sample_axis.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_sample_axis.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_sample_axis.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_sample_axis.Location = New System.Drawing.Point(25, 515)
        Me.Lbl_sample_axis.Name = "Lbl_sample_axis"
        Me.Lbl_sample_axis.Size = New System.Drawing.Size(194, 36)
        Me.Lbl_sample_axis.TabIndex = 401
        Me.Lbl_sample_axis.Text = "Sample Reference System :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "X towards Right, Y towards Up"
        Me.Lbl_sample_axis.Visible = False
        '
        'DesoAxesProj
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1154, 643)
        Me.Controls.Add(Me.Lbl_sample_axis)
        Me.Controls.Add(Me.PictureBox13)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.Btn_instantplots)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1170, 665)
        Me.Name = "DesoAxesProj"
        Me.Text = "- Disorientation Axes Projection"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxAngle_par, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinAngle_par, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDNbPole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PROJ_NUDPhase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PFsize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_oneover, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel_AXES_IPF.ResumeLayout(False)
        Me.Panel_AXES_IPF.PerformLayout()
        CType(Me.NUD_font_size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_point_size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_maxindice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_pointsize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
