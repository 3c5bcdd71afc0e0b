Partial Class import_ORLI
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(import_ORLI))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.TextBoxNbLineHeader = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.RdBtonRadian = New System.Windows.Forms.RadioButton()
        Me.RdBtonDegre = New System.Windows.Forms.RadioButton()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NUDC5 = New System.Windows.Forms.NumericUpDown()
        Me.NUDC4 = New System.Windows.Forms.NumericUpDown()
        Me.NUDC3 = New System.Windows.Forms.NumericUpDown()
        Me.NUDC2 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NUDC1 = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.NUDMAD = New System.Windows.Forms.NumericUpDown()
        Me.NUDEuler3 = New System.Windows.Forms.NumericUpDown()
        Me.NUDPhase = New System.Windows.Forms.NumericUpDown()
        Me.NUDEuler2 = New System.Windows.Forms.NumericUpDown()
        Me.NUDEuler1 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel_phase = New System.Windows.Forms.Panel()
        Me.TB_a = New System.Windows.Forms.TextBox()
        Me.Btn_phase_adv = New System.Windows.Forms.Button()
        Me.TB_c = New System.Windows.Forms.TextBox()
        Me.TB_al = New System.Windows.Forms.TextBox()
        Me.TB_b = New System.Windows.Forms.TextBox()
        Me.TB_ga = New System.Windows.Forms.TextBox()
        Me.TB_be = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Labelphaseinfo = New System.Windows.Forms.Label()
        Me.ComboBox_laue = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NUD_SelPhase = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TB_jtex_notes = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog_orli = New System.Windows.Forms.OpenFileDialog()
        Me.btn_run = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lbl_geom_files = New System.Windows.Forms.Label()
        Me.Panel4.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.NUDC5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDC4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDC3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDC2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDC1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDMAD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDEuler3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDPhase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDEuler2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDEuler1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel_phase.SuspendLayout()
        CType(Me.NUD_SelPhase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1195, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 691)
        Me.Panel4.TabIndex = 393
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 690)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1, 1)
        Me.Panel3.TabIndex = 391
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 690)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1195, 1)
        Me.Panel6.TabIndex = 395
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 690)
        Me.Panel5.TabIndex = 414
        '
        'Panel31
        '
        Me.Panel31.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel31.Controls.Add(Me.TextBoxNbLineHeader)
        Me.Panel31.Controls.Add(Me.Label7)
        Me.Panel31.Controls.Add(Me.ComboBox1)
        Me.Panel31.Controls.Add(Me.Label19)
        Me.Panel31.Controls.Add(Me.RdBtonRadian)
        Me.Panel31.Controls.Add(Me.RdBtonDegre)
        Me.Panel31.Controls.Add(Me.Label135)
        Me.Panel31.Location = New System.Drawing.Point(8, 8)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(270, 118)
        Me.Panel31.TabIndex = 416
        '
        'TextBoxNbLineHeader
        '
        Me.TextBoxNbLineHeader.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBoxNbLineHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNbLineHeader.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBoxNbLineHeader.Location = New System.Drawing.Point(159, 30)
        Me.TextBoxNbLineHeader.Name = "TextBoxNbLineHeader"
        Me.TextBoxNbLineHeader.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxNbLineHeader.TabIndex = 45
        Me.TextBoxNbLineHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(37, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 15)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "Nb Lines in Header:"
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"", "Tab", "Space", ";", ":", "|", "/", ","})
        Me.ComboBox1.Location = New System.Drawing.Point(159, 58)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(67, 21)
        Me.ComboBox1.TabIndex = 46
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(40, 59)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(112, 15)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "Colmuns Separator"
        '
        'RdBtonRadian
        '
        Me.RdBtonRadian.AutoSize = True
        Me.RdBtonRadian.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdBtonRadian.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdBtonRadian.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RdBtonRadian.Location = New System.Drawing.Point(118, 85)
        Me.RdBtonRadian.Name = "RdBtonRadian"
        Me.RdBtonRadian.Size = New System.Drawing.Size(67, 19)
        Me.RdBtonRadian.TabIndex = 48
        Me.RdBtonRadian.TabStop = True
        Me.RdBtonRadian.Text = "Radians"
        Me.RdBtonRadian.UseVisualStyleBackColor = True
        '
        'RdBtonDegre
        '
        Me.RdBtonDegre.AutoSize = True
        Me.RdBtonDegre.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdBtonDegre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdBtonDegre.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RdBtonDegre.Location = New System.Drawing.Point(43, 85)
        Me.RdBtonDegre.Name = "RdBtonDegre"
        Me.RdBtonDegre.Size = New System.Drawing.Size(71, 19)
        Me.RdBtonDegre.TabIndex = 47
        Me.RdBtonDegre.TabStop = True
        Me.RdBtonDegre.Text = "Degrees"
        Me.RdBtonDegre.UseVisualStyleBackColor = True
        '
        'Label135
        '
        Me.Label135.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label135.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label135.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label135.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label135.Location = New System.Drawing.Point(0, 0)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(270, 19)
        Me.Label135.TabIndex = 42
        Me.Label135.Text = "File Info"
        Me.Label135.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel7.Controls.Add(Me.Label16)
        Me.Panel7.Controls.Add(Me.Label15)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Controls.Add(Me.NUDC5)
        Me.Panel7.Controls.Add(Me.NUDC4)
        Me.Panel7.Controls.Add(Me.NUDC3)
        Me.Panel7.Controls.Add(Me.NUDC2)
        Me.Panel7.Controls.Add(Me.Label1)
        Me.Panel7.Controls.Add(Me.NUDC1)
        Me.Panel7.Controls.Add(Me.Label10)
        Me.Panel7.Controls.Add(Me.Label11)
        Me.Panel7.Controls.Add(Me.Label12)
        Me.Panel7.Controls.Add(Me.Label13)
        Me.Panel7.Controls.Add(Me.Label3)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.NUDMAD)
        Me.Panel7.Controls.Add(Me.NUDEuler3)
        Me.Panel7.Controls.Add(Me.NUDPhase)
        Me.Panel7.Controls.Add(Me.NUDEuler2)
        Me.Panel7.Controls.Add(Me.NUDEuler1)
        Me.Panel7.Controls.Add(Me.Label2)
        Me.Panel7.Location = New System.Drawing.Point(8, 132)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(270, 207)
        Me.Panel7.TabIndex = 417
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(136, 149)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 15)
        Me.Label16.TabIndex = 76
        Me.Label16.Text = "Channel 5"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(136, 121)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 15)
        Me.Label15.TabIndex = 75
        Me.Label15.Text = "Channel 4"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(136, 94)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 15)
        Me.Label9.TabIndex = 74
        Me.Label9.Text = "Channel 3"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(136, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 15)
        Me.Label8.TabIndex = 73
        Me.Label8.Text = "Channel 2"
        '
        'NUDC5
        '
        Me.NUDC5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDC5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDC5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDC5.Location = New System.Drawing.Point(202, 146)
        Me.NUDC5.Name = "NUDC5"
        Me.NUDC5.Size = New System.Drawing.Size(40, 20)
        Me.NUDC5.TabIndex = 72
        Me.NUDC5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUDC4
        '
        Me.NUDC4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDC4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDC4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDC4.Location = New System.Drawing.Point(202, 120)
        Me.NUDC4.Name = "NUDC4"
        Me.NUDC4.Size = New System.Drawing.Size(40, 20)
        Me.NUDC4.TabIndex = 71
        Me.NUDC4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUDC3
        '
        Me.NUDC3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDC3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDC3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDC3.Location = New System.Drawing.Point(202, 93)
        Me.NUDC3.Name = "NUDC3"
        Me.NUDC3.Size = New System.Drawing.Size(40, 20)
        Me.NUDC3.TabIndex = 70
        Me.NUDC3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUDC2
        '
        Me.NUDC2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDC2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDC2.Location = New System.Drawing.Point(202, 67)
        Me.NUDC2.Name = "NUDC2"
        Me.NUDC2.Size = New System.Drawing.Size(40, 20)
        Me.NUDC2.TabIndex = 69
        Me.NUDC2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(136, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 15)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Channel 1"
        '
        'NUDC1
        '
        Me.NUDC1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDC1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDC1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDC1.Location = New System.Drawing.Point(202, 39)
        Me.NUDC1.Name = "NUDC1"
        Me.NUDC1.Size = New System.Drawing.Size(40, 20)
        Me.NUDC1.TabIndex = 68
        Me.NUDC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(34, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 15)
        Me.Label10.TabIndex = 61
        Me.Label10.Text = "Phase"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(34, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 15)
        Me.Label11.TabIndex = 60
        Me.Label11.Text = "Euler1"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(34, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 15)
        Me.Label12.TabIndex = 58
        Me.Label12.Text = "Euler2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(34, 122)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(42, 15)
        Me.Label13.TabIndex = 59
        Me.Label13.Text = "Euler3"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(29, 173)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 15)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = """0"" for equal volumes "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(29, 149)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 15)
        Me.Label14.TabIndex = 57
        Me.Label14.Text = "Volume"
        '
        'NUDMAD
        '
        Me.NUDMAD.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDMAD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDMAD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDMAD.Location = New System.Drawing.Point(79, 147)
        Me.NUDMAD.Name = "NUDMAD"
        Me.NUDMAD.Size = New System.Drawing.Size(40, 20)
        Me.NUDMAD.TabIndex = 62
        Me.NUDMAD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUDEuler3
        '
        Me.NUDEuler3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDEuler3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDEuler3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDEuler3.Location = New System.Drawing.Point(79, 120)
        Me.NUDEuler3.Name = "NUDEuler3"
        Me.NUDEuler3.Size = New System.Drawing.Size(40, 20)
        Me.NUDEuler3.TabIndex = 64
        Me.NUDEuler3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUDPhase
        '
        Me.NUDPhase.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDPhase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDPhase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDPhase.Location = New System.Drawing.Point(79, 39)
        Me.NUDPhase.Name = "NUDPhase"
        Me.NUDPhase.Size = New System.Drawing.Size(40, 20)
        Me.NUDPhase.TabIndex = 65
        Me.NUDPhase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUDEuler2
        '
        Me.NUDEuler2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDEuler2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDEuler2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDEuler2.Location = New System.Drawing.Point(79, 93)
        Me.NUDEuler2.Name = "NUDEuler2"
        Me.NUDEuler2.Size = New System.Drawing.Size(40, 20)
        Me.NUDEuler2.TabIndex = 63
        Me.NUDEuler2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUDEuler1
        '
        Me.NUDEuler1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDEuler1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDEuler1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDEuler1.Location = New System.Drawing.Point(79, 66)
        Me.NUDEuler1.Name = "NUDEuler1"
        Me.NUDEuler1.Size = New System.Drawing.Size(40, 20)
        Me.NUDEuler1.TabIndex = 66
        Me.NUDEuler1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.Label2.Size = New System.Drawing.Size(270, 19)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Column Selection"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.Panel_phase)
        Me.Panel8.Controls.Add(Me.ComboBox_laue)
        Me.Panel8.Controls.Add(Me.Label5)
        Me.Panel8.Controls.Add(Me.Label17)
        Me.Panel8.Controls.Add(Me.NUD_SelPhase)
        Me.Panel8.Controls.Add(Me.Label6)
        Me.Panel8.Location = New System.Drawing.Point(8, 345)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(270, 253)
        Me.Panel8.TabIndex = 418
        '
        'Panel_phase
        '
        Me.Panel_phase.Controls.Add(Me.TB_a)
        Me.Panel_phase.Controls.Add(Me.Btn_phase_adv)
        Me.Panel_phase.Controls.Add(Me.TB_c)
        Me.Panel_phase.Controls.Add(Me.TB_al)
        Me.Panel_phase.Controls.Add(Me.TB_b)
        Me.Panel_phase.Controls.Add(Me.TB_ga)
        Me.Panel_phase.Controls.Add(Me.TB_be)
        Me.Panel_phase.Controls.Add(Me.Label37)
        Me.Panel_phase.Controls.Add(Me.Label36)
        Me.Panel_phase.Controls.Add(Me.Label35)
        Me.Panel_phase.Controls.Add(Me.Label34)
        Me.Panel_phase.Controls.Add(Me.Label33)
        Me.Panel_phase.Controls.Add(Me.Label32)
        Me.Panel_phase.Controls.Add(Me.Labelphaseinfo)
        Me.Panel_phase.Location = New System.Drawing.Point(8, 81)
        Me.Panel_phase.Name = "Panel_phase"
        Me.Panel_phase.Size = New System.Drawing.Size(245, 162)
        Me.Panel_phase.TabIndex = 559
        Me.Panel_phase.Visible = False
        '
        'TB_a
        '
        Me.TB_a.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_a.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_a.Location = New System.Drawing.Point(147, 4)
        Me.TB_a.MaxLength = 140
        Me.TB_a.Name = "TB_a"
        Me.TB_a.Size = New System.Drawing.Size(82, 20)
        Me.TB_a.TabIndex = 554
        Me.TB_a.Text = "1"
        Me.TB_a.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Btn_phase_adv
        '
        Me.Btn_phase_adv.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_phase_adv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_phase_adv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_phase_adv.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_phase_adv.Location = New System.Drawing.Point(0, 124)
        Me.Btn_phase_adv.Name = "Btn_phase_adv"
        Me.Btn_phase_adv.Size = New System.Drawing.Size(118, 30)
        Me.Btn_phase_adv.TabIndex = 558
        Me.Btn_phase_adv.Text = "Phase Advance..."
        Me.Btn_phase_adv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_phase_adv.UseVisualStyleBackColor = False
        '
        'TB_c
        '
        Me.TB_c.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_c.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_c.Location = New System.Drawing.Point(147, 56)
        Me.TB_c.MaxLength = 140
        Me.TB_c.Name = "TB_c"
        Me.TB_c.Size = New System.Drawing.Size(82, 20)
        Me.TB_c.TabIndex = 557
        Me.TB_c.Text = "1"
        Me.TB_c.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_al
        '
        Me.TB_al.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_al.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_al.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_al.Location = New System.Drawing.Point(147, 82)
        Me.TB_al.MaxLength = 140
        Me.TB_al.Name = "TB_al"
        Me.TB_al.Size = New System.Drawing.Size(82, 20)
        Me.TB_al.TabIndex = 556
        Me.TB_al.Text = "90"
        Me.TB_al.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_b
        '
        Me.TB_b.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_b.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_b.Location = New System.Drawing.Point(147, 30)
        Me.TB_b.MaxLength = 140
        Me.TB_b.Name = "TB_b"
        Me.TB_b.Size = New System.Drawing.Size(82, 20)
        Me.TB_b.TabIndex = 555
        Me.TB_b.Text = "1"
        Me.TB_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ga
        '
        Me.TB_ga.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ga.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ga.Location = New System.Drawing.Point(147, 134)
        Me.TB_ga.MaxLength = 140
        Me.TB_ga.Name = "TB_ga"
        Me.TB_ga.Size = New System.Drawing.Size(82, 20)
        Me.TB_ga.TabIndex = 553
        Me.TB_ga.Text = "90"
        Me.TB_ga.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_be
        '
        Me.TB_be.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_be.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_be.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_be.Location = New System.Drawing.Point(147, 108)
        Me.TB_be.MaxLength = 140
        Me.TB_be.Name = "TB_be"
        Me.TB_be.Size = New System.Drawing.Size(82, 20)
        Me.TB_be.TabIndex = 552
        Me.TB_be.Text = "90"
        Me.TB_be.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(124, 135)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(15, 19)
        Me.Label37.TabIndex = 144
        Me.Label37.Text = "g"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label36.Location = New System.Drawing.Point(124, 109)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(17, 19)
        Me.Label36.TabIndex = 143
        Me.Label36.Text = "b"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(124, 83)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(19, 19)
        Me.Label35.TabIndex = 142
        Me.Label35.Text = "a"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(127, 59)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(13, 15)
        Me.Label34.TabIndex = 141
        Me.Label34.Text = "c"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(127, 33)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(14, 15)
        Me.Label33.TabIndex = 140
        Me.Label33.Text = "b"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(127, 7)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(13, 15)
        Me.Label32.TabIndex = 139
        Me.Label32.Text = "a"
        '
        'Labelphaseinfo
        '
        Me.Labelphaseinfo.AutoSize = True
        Me.Labelphaseinfo.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelphaseinfo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Labelphaseinfo.Location = New System.Drawing.Point(5, 7)
        Me.Labelphaseinfo.Name = "Labelphaseinfo"
        Me.Labelphaseinfo.Size = New System.Drawing.Size(115, 15)
        Me.Labelphaseinfo.TabIndex = 143
        Me.Labelphaseinfo.Text = "Lattice Parameters:"
        '
        'ComboBox_laue
        '
        Me.ComboBox_laue.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox_laue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_laue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_laue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBox_laue.FormattingEnabled = True
        Me.ComboBox_laue.Items.AddRange(New Object() {"Cubic m3m", "Cubic m3", "Hexagonal 6/mmm", "Hexagonal 6/m", "Trigonal -3m", "Trigonal -3", "Tetragonal 4/mmm", "Tetragonal 4/m", "Orthorhombic mmm", "Monoclinic 2/m", "Triclinic -1"})
        Me.ComboBox_laue.Location = New System.Drawing.Point(130, 57)
        Me.ComboBox_laue.Name = "ComboBox_laue"
        Me.ComboBox_laue.Size = New System.Drawing.Size(124, 21)
        Me.ComboBox_laue.TabIndex = 142
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(24, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 15)
        Me.Label5.TabIndex = 141
        Me.Label5.Text = "Crystal Structure:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(34, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(94, 15)
        Me.Label17.TabIndex = 145
        Me.Label17.Text = "Selected phase:"
        '
        'NUD_SelPhase
        '
        Me.NUD_SelPhase.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SelPhase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_SelPhase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SelPhase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SelPhase.Location = New System.Drawing.Point(130, 30)
        Me.NUD_SelPhase.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_SelPhase.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_SelPhase.Name = "NUD_SelPhase"
        Me.NUD_SelPhase.Size = New System.Drawing.Size(56, 20)
        Me.NUD_SelPhase.TabIndex = 146
        Me.NUD_SelPhase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SelPhase.Value = New Decimal(New Integer() {1, 0, 0, 0})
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
        Me.Label6.Size = New System.Drawing.Size(270, 19)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Phases"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label30.Location = New System.Drawing.Point(324, 649)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(42, 15)
        Me.Label30.TabIndex = 421
        Me.Label30.Text = "Notes:"
        Me.Label30.Visible = False
        '
        'TB_jtex_notes
        '
        Me.TB_jtex_notes.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_jtex_notes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_jtex_notes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TB_jtex_notes.Location = New System.Drawing.Point(369, 648)
        Me.TB_jtex_notes.MaxLength = 140
        Me.TB_jtex_notes.Multiline = True
        Me.TB_jtex_notes.Name = "TB_jtex_notes"
        Me.TB_jtex_notes.Size = New System.Drawing.Size(814, 36)
        Me.TB_jtex_notes.TabIndex = 420
        Me.TB_jtex_notes.Text = "Enter notes (140 characters)"
        Me.TB_jtex_notes.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Honeydew
        Me.TextBox2.Location = New System.Drawing.Point(293, 67)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox2.Size = New System.Drawing.Size(890, 569)
        Me.TextBox2.TabIndex = 419
        Me.TextBox2.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(290, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 15)
        Me.Label20.TabIndex = 423
        Me.Label20.Text = "Output File:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Honeydew
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(369, 17)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(0, 15)
        Me.Label21.TabIndex = 422
        '
        'OpenFileDialog_orli
        '
        Me.OpenFileDialog_orli.FileName = "OpenFileDialog1"
        '
        'btn_run
        '
        Me.btn_run.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_run.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_run.FlatAppearance.BorderSize = 0
        Me.btn_run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_run.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_run.ForeColor = System.Drawing.Color.White
        Me.btn_run.Location = New System.Drawing.Point(8, 604)
        Me.btn_run.Name = "btn_run"
        Me.btn_run.Size = New System.Drawing.Size(270, 78)
        Me.btn_run.TabIndex = 425
        Me.btn_run.Text = " Create TORVATRO file"
        Me.btn_run.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Honeydew
        Me.Label18.Location = New System.Drawing.Point(291, 41)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 15)
        Me.Label18.TabIndex = 426
        Me.Label18.Text = "50 first lines:"
        '
        'lbl_geom_files
        '
        Me.lbl_geom_files.AutoSize = True
        Me.lbl_geom_files.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_geom_files.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_geom_files.Location = New System.Drawing.Point(431, 41)
        Me.lbl_geom_files.Name = "lbl_geom_files"
        Me.lbl_geom_files.Size = New System.Drawing.Size(85, 15)
        Me.lbl_geom_files.TabIndex = 426
        Me.lbl_geom_files.Text = "for geom files"
        Me.lbl_geom_files.Visible = False
        '
        'import_ORLI
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1196, 691)
        Me.Controls.Add(Me.lbl_geom_files)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.btn_run)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.TB_jtex_notes)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel31)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "import_ORLI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "- Import Orientation List"
        Me.Panel4.ResumeLayout(False)
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.NUDC5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDC4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDC3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDC2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDC1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDMAD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDEuler3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDPhase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDEuler2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDEuler1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel_phase.ResumeLayout(False)
        Me.Panel_phase.PerformLayout()
        CType(Me.NUD_SelPhase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
