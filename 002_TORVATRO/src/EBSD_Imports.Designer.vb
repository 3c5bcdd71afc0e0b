Partial Class EBSD_Imports
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Imports))
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBoxNbLineHeader = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblCol1 = New System.Windows.Forms.Label()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Labelphaseinfo = New System.Windows.Forms.Label()
        Me.LblCol4 = New System.Windows.Forms.Label()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LblCol5 = New System.Windows.Forms.Label()
        Me.DGW_Phases = New System.Windows.Forms.DataGridView()
        Me.RdBtonRadian = New System.Windows.Forms.RadioButton()
        Me.TBoxNbX = New System.Windows.Forms.TextBox()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.TBoxNbPhase = New System.Windows.Forms.TextBox()
        Me.TBoxStepX = New System.Windows.Forms.TextBox()
        Me.TBoxStepY = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TBoxNbY = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel_X_varie_first = New System.Windows.Forms.Panel()
        Me.RB_button_Y_first = New System.Windows.Forms.RadioButton()
        Me.RB_button_X_first = New System.Windows.Forms.RadioButton()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.NUD_phase_start = New System.Windows.Forms.NumericUpDown()
        Me.lbl_columns_selection = New System.Windows.Forms.Label()
        Me.RdBtonDegre = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CB_separator = New System.Windows.Forms.ComboBox()
        Me.NUDEuler1 = New System.Windows.Forms.NumericUpDown()
        Me.NUDEuler2 = New System.Windows.Forms.NumericUpDown()
        Me.NUDBC = New System.Windows.Forms.NumericUpDown()
        Me.NUDPhase = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NUDEuler3 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.NUDMAD = New System.Windows.Forms.NumericUpDown()
        Me.NUDBS = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LblCol2 = New System.Windows.Forms.Label()
        Me.LblCol3 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.LblCol7 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LblCol6 = New System.Windows.Forms.Label()
        Me.Btn_noisered = New System.Windows.Forms.Button()
        Me.Btn_Open_import = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CB_default_rot = New System.Windows.Forms.CheckBox()
        Me.Panel_oxford_ctf = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.SaveFileDialog_ImportEBSD = New System.Windows.Forms.SaveFileDialog()
        CType(Me.DGW_Phases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel_X_varie_first.SuspendLayout()
        CType(Me.NUD_phase_start, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDEuler1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDEuler2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDBC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDPhase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDEuler3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDMAD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_oxford_ctf.SuspendLayout()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(51, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 15)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Nb Points X:"
        '
        'Column4
        '
        Me.Column4.HeaderText = "#4"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 50
        '
        'TextBoxNbLineHeader
        '
        Me.TextBoxNbLineHeader.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBoxNbLineHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TextBoxNbLineHeader.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBoxNbLineHeader.Location = New System.Drawing.Point(131, 29)
        Me.TextBoxNbLineHeader.Name = "TextBoxNbLineHeader"
        Me.TextBoxNbLineHeader.Size = New System.Drawing.Size(46, 20)
        Me.TextBoxNbLineHeader.TabIndex = 35
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(51, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 15)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Nb Points Y:"
        '
        'Column5
        '
        Me.Column5.HeaderText = "#5"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 50
        '
        'Column3
        '
        Me.Column3.HeaderText = "#3"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 50
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(10, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 15)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Nb Lines in Header:"
        '
        'LblCol1
        '
        Me.LblCol1.AutoSize = True
        Me.LblCol1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.LblCol1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblCol1.Location = New System.Drawing.Point(427, 14)
        Me.LblCol1.Name = "LblCol1"
        Me.LblCol1.Size = New System.Drawing.Size(61, 13)
        Me.LblCol1.TabIndex = 433
        Me.LblCol1.Text = "ccccccccc"
        Me.LblCol1.Visible = False
        '
        'Column2
        '
        Me.Column2.HeaderText = "#2"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 50
        '
        'Labelphaseinfo
        '
        Me.Labelphaseinfo.AutoSize = True
        Me.Labelphaseinfo.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelphaseinfo.ForeColor = System.Drawing.Color.White
        Me.Labelphaseinfo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Labelphaseinfo.Location = New System.Drawing.Point(7, 274)
        Me.Labelphaseinfo.Name = "Labelphaseinfo"
        Me.Labelphaseinfo.Size = New System.Drawing.Size(83, 15)
        Me.Labelphaseinfo.TabIndex = 427
        Me.Labelphaseinfo.Text = "Phase(s) Info:"
        Me.Labelphaseinfo.Visible = False
        '
        'LblCol4
        '
        Me.LblCol4.AutoSize = True
        Me.LblCol4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblCol4.Location = New System.Drawing.Point(791, 11)
        Me.LblCol4.Name = "LblCol4"
        Me.LblCol4.Size = New System.Drawing.Size(61, 13)
        Me.LblCol4.TabIndex = 436
        Me.LblCol4.Text = "ccccccccc"
        Me.LblCol4.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "#1"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 50
        '
        'LblCol5
        '
        Me.LblCol5.AutoSize = True
        Me.LblCol5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblCol5.Location = New System.Drawing.Point(916, 11)
        Me.LblCol5.Name = "LblCol5"
        Me.LblCol5.Size = New System.Drawing.Size(61, 13)
        Me.LblCol5.TabIndex = 437
        Me.LblCol5.Text = "ccccccccc"
        Me.LblCol5.Visible = False
        '
        'DGW_Phases
        '
        Me.DGW_Phases.AllowUserToAddRows = False
        Me.DGW_Phases.AllowUserToDeleteRows = False
        Me.DGW_Phases.AllowUserToResizeColumns = False
        Me.DGW_Phases.AllowUserToResizeRows = False
        Me.DGW_Phases.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DGW_Phases.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGW_Phases.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DGW_Phases.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGW_Phases.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGW_Phases.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGW_Phases.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGW_Phases.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGW_Phases.EnableHeadersVisualStyles = False
        Me.DGW_Phases.GridColor = System.Drawing.Color.White
        Me.DGW_Phases.Location = New System.Drawing.Point(46, 297)
        Me.DGW_Phases.Name = "DGW_Phases"
        Me.DGW_Phases.RowHeadersVisible = False
        Me.DGW_Phases.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGW_Phases.Size = New System.Drawing.Size(149, 236)
        Me.DGW_Phases.TabIndex = 431
        Me.DGW_Phases.Visible = False
        '
        'RdBtonRadian
        '
        Me.RdBtonRadian.AutoSize = True
        Me.RdBtonRadian.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdBtonRadian.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RdBtonRadian.Location = New System.Drawing.Point(925, 23)
        Me.RdBtonRadian.Name = "RdBtonRadian"
        Me.RdBtonRadian.Size = New System.Drawing.Size(64, 17)
        Me.RdBtonRadian.TabIndex = 41
        Me.RdBtonRadian.TabStop = True
        Me.RdBtonRadian.Text = "Radians"
        Me.RdBtonRadian.UseVisualStyleBackColor = True
        '
        'TBoxNbX
        '
        Me.TBoxNbX.BackColor = System.Drawing.Color.DodgerBlue
        Me.TBoxNbX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TBoxNbX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TBoxNbX.Location = New System.Drawing.Point(131, 55)
        Me.TBoxNbX.MaxLength = 4
        Me.TBoxNbX.Name = "TBoxNbX"
        Me.TBoxNbX.Size = New System.Drawing.Size(46, 20)
        Me.TBoxNbX.TabIndex = 1
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel17.Controls.Add(Me.Label9)
        Me.Panel17.Controls.Add(Me.TextBoxNbLineHeader)
        Me.Panel17.Controls.Add(Me.Label4)
        Me.Panel17.Controls.Add(Me.Label7)
        Me.Panel17.Controls.Add(Me.TBoxNbX)
        Me.Panel17.Controls.Add(Me.Label80)
        Me.Panel17.Controls.Add(Me.TBoxNbPhase)
        Me.Panel17.Controls.Add(Me.TBoxStepX)
        Me.Panel17.Controls.Add(Me.TBoxStepY)
        Me.Panel17.Controls.Add(Me.Label6)
        Me.Panel17.Controls.Add(Me.TBoxNbY)
        Me.Panel17.Controls.Add(Me.Label5)
        Me.Panel17.Controls.Add(Me.Label8)
        Me.Panel17.Location = New System.Drawing.Point(7, 74)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(188, 191)
        Me.Panel17.TabIndex = 446
        Me.Panel17.Visible = False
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
        Me.Label80.Size = New System.Drawing.Size(188, 19)
        Me.Label80.TabIndex = 42
        Me.Label80.Text = "Header"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TBoxNbPhase
        '
        Me.TBoxNbPhase.BackColor = System.Drawing.Color.DodgerBlue
        Me.TBoxNbPhase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TBoxNbPhase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TBoxNbPhase.Location = New System.Drawing.Point(131, 159)
        Me.TBoxNbPhase.MaxLength = 2
        Me.TBoxNbPhase.Name = "TBoxNbPhase"
        Me.TBoxNbPhase.Size = New System.Drawing.Size(46, 20)
        Me.TBoxNbPhase.TabIndex = 1
        '
        'TBoxStepX
        '
        Me.TBoxStepX.BackColor = System.Drawing.Color.DodgerBlue
        Me.TBoxStepX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TBoxStepX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TBoxStepX.Location = New System.Drawing.Point(131, 107)
        Me.TBoxStepX.Name = "TBoxStepX"
        Me.TBoxStepX.Size = New System.Drawing.Size(46, 20)
        Me.TBoxStepX.TabIndex = 1
        '
        'TBoxStepY
        '
        Me.TBoxStepY.BackColor = System.Drawing.Color.DodgerBlue
        Me.TBoxStepY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TBoxStepY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TBoxStepY.Location = New System.Drawing.Point(131, 133)
        Me.TBoxStepY.Name = "TBoxStepY"
        Me.TBoxStepY.Size = New System.Drawing.Size(46, 20)
        Me.TBoxStepY.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(52, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Step Size Y:"
        '
        'TBoxNbY
        '
        Me.TBoxNbY.BackColor = System.Drawing.Color.DodgerBlue
        Me.TBoxNbY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TBoxNbY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TBoxNbY.Location = New System.Drawing.Point(131, 81)
        Me.TBoxNbY.MaxLength = 4
        Me.TBoxNbY.Name = "TBoxNbY"
        Me.TBoxNbY.Size = New System.Drawing.Size(46, 20)
        Me.TBoxNbY.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(55, 162)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 15)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Nb Phases:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(52, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 15)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Step Size X:"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox1.Location = New System.Drawing.Point(217, 189)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(30, 503)
        Me.TextBox1.TabIndex = 430
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(203, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 17)
        Me.Label2.TabIndex = 428
        Me.Label2.Text = "Output File:"
        Me.Label2.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(191, 86)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(0, 13)
        Me.Label21.TabIndex = 429
        Me.Label21.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel6.Controls.Add(Me.Panel_X_varie_first)
        Me.Panel6.Controls.Add(Me.Label22)
        Me.Panel6.Controls.Add(Me.NUD_phase_start)
        Me.Panel6.Controls.Add(Me.RdBtonRadian)
        Me.Panel6.Controls.Add(Me.lbl_columns_selection)
        Me.Panel6.Controls.Add(Me.RdBtonDegre)
        Me.Panel6.Controls.Add(Me.Label14)
        Me.Panel6.Controls.Add(Me.CB_separator)
        Me.Panel6.Controls.Add(Me.NUDEuler1)
        Me.Panel6.Controls.Add(Me.NUDEuler2)
        Me.Panel6.Controls.Add(Me.NUDBC)
        Me.Panel6.Controls.Add(Me.NUDPhase)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.NUDEuler3)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.Label16)
        Me.Panel6.Controls.Add(Me.Label23)
        Me.Panel6.Controls.Add(Me.Label12)
        Me.Panel6.Controls.Add(Me.Label19)
        Me.Panel6.Controls.Add(Me.Label13)
        Me.Panel6.Controls.Add(Me.NUDMAD)
        Me.Panel6.Controls.Add(Me.NUDBS)
        Me.Panel6.Controls.Add(Me.Label15)
        Me.Panel6.Location = New System.Drawing.Point(205, 74)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1014, 74)
        Me.Panel6.TabIndex = 447
        Me.Panel6.Visible = False
        '
        'Panel_X_varie_first
        '
        Me.Panel_X_varie_first.Controls.Add(Me.RB_button_Y_first)
        Me.Panel_X_varie_first.Controls.Add(Me.RB_button_X_first)
        Me.Panel_X_varie_first.Location = New System.Drawing.Point(843, 41)
        Me.Panel_X_varie_first.Name = "Panel_X_varie_first"
        Me.Panel_X_varie_first.Size = New System.Drawing.Size(154, 21)
        Me.Panel_X_varie_first.TabIndex = 444
        Me.Panel_X_varie_first.Visible = False
        '
        'RB_button_Y_first
        '
        Me.RB_button_Y_first.AutoSize = True
        Me.RB_button_Y_first.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_button_Y_first.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RB_button_Y_first.Location = New System.Drawing.Point(82, 1)
        Me.RB_button_Y_first.Name = "RB_button_Y_first"
        Me.RB_button_Y_first.Size = New System.Drawing.Size(51, 17)
        Me.RB_button_Y_first.TabIndex = 41
        Me.RB_button_Y_first.Text = "Y first"
        Me.RB_button_Y_first.UseVisualStyleBackColor = True
        '
        'RB_button_X_first
        '
        Me.RB_button_X_first.AutoSize = True
        Me.RB_button_X_first.Checked = True
        Me.RB_button_X_first.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_button_X_first.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RB_button_X_first.Location = New System.Drawing.Point(11, 1)
        Me.RB_button_X_first.Name = "RB_button_X_first"
        Me.RB_button_X_first.Size = New System.Drawing.Size(51, 17)
        Me.RB_button_X_first.TabIndex = 40
        Me.RB_button_X_first.TabStop = True
        Me.RB_button_X_first.Text = "X first"
        Me.RB_button_X_first.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label22.Location = New System.Drawing.Point(10, 50)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 15)
        Me.Label22.TabIndex = 43
        Me.Label22.Text = "Start"
        '
        'NUD_phase_start
        '
        Me.NUD_phase_start.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phase_start.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_phase_start.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phase_start.Location = New System.Drawing.Point(55, 47)
        Me.NUD_phase_start.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_start.Name = "NUD_phase_start"
        Me.NUD_phase_start.Size = New System.Drawing.Size(47, 20)
        Me.NUD_phase_start.TabIndex = 44
        Me.NUD_phase_start.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phase_start.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbl_columns_selection
        '
        Me.lbl_columns_selection.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_columns_selection.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_columns_selection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_columns_selection.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_columns_selection.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_columns_selection.Location = New System.Drawing.Point(0, 0)
        Me.lbl_columns_selection.Name = "lbl_columns_selection"
        Me.lbl_columns_selection.Size = New System.Drawing.Size(1014, 19)
        Me.lbl_columns_selection.TabIndex = 42
        Me.lbl_columns_selection.Text = "Columns Selection"
        Me.lbl_columns_selection.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdBtonDegre
        '
        Me.RdBtonDegre.AutoSize = True
        Me.RdBtonDegre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdBtonDegre.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RdBtonDegre.Location = New System.Drawing.Point(854, 23)
        Me.RdBtonDegre.Name = "RdBtonDegre"
        Me.RdBtonDegre.Size = New System.Drawing.Size(65, 17)
        Me.RdBtonDegre.TabIndex = 40
        Me.RdBtonDegre.TabStop = True
        Me.RdBtonDegre.Text = "Degrees"
        Me.RdBtonDegre.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(421, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 15)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "MAD/CI"
        '
        'CB_separator
        '
        Me.CB_separator.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_separator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_separator.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_separator.FormattingEnabled = True
        Me.CB_separator.Items.AddRange(New Object() {"", "Tab", "Space", ";", ":", "/", ","})
        Me.CB_separator.Location = New System.Drawing.Point(760, 24)
        Me.CB_separator.Name = "CB_separator"
        Me.CB_separator.Size = New System.Drawing.Size(77, 21)
        Me.CB_separator.TabIndex = 39
        '
        'NUDEuler1
        '
        Me.NUDEuler1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDEuler1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUDEuler1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDEuler1.Location = New System.Drawing.Point(156, 25)
        Me.NUDEuler1.Name = "NUDEuler1"
        Me.NUDEuler1.Size = New System.Drawing.Size(47, 20)
        Me.NUDEuler1.TabIndex = 31
        Me.NUDEuler1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUDEuler2
        '
        Me.NUDEuler2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDEuler2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUDEuler2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDEuler2.Location = New System.Drawing.Point(261, 25)
        Me.NUDEuler2.Name = "NUDEuler2"
        Me.NUDEuler2.Size = New System.Drawing.Size(47, 20)
        Me.NUDEuler2.TabIndex = 31
        Me.NUDEuler2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUDBC
        '
        Me.NUDBC.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDBC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUDBC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDBC.Location = New System.Drawing.Point(556, 25)
        Me.NUDBC.Name = "NUDBC"
        Me.NUDBC.Size = New System.Drawing.Size(47, 20)
        Me.NUDBC.TabIndex = 31
        Me.NUDBC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUDPhase
        '
        Me.NUDPhase.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDPhase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUDPhase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDPhase.Location = New System.Drawing.Point(55, 25)
        Me.NUDPhase.Name = "NUDPhase"
        Me.NUDPhase.Size = New System.Drawing.Size(47, 20)
        Me.NUDPhase.TabIndex = 31
        Me.NUDPhase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(10, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 15)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Phase"
        '
        'NUDEuler3
        '
        Me.NUDEuler3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDEuler3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUDEuler3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDEuler3.Location = New System.Drawing.Point(364, 25)
        Me.NUDEuler3.Name = "NUDEuler3"
        Me.NUDEuler3.Size = New System.Drawing.Size(47, 20)
        Me.NUDEuler3.TabIndex = 31
        Me.NUDEuler3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(109, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 15)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Euler1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(611, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(22, 15)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "BS"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Candara", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label23.Location = New System.Drawing.Point(104, 48)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(356, 18)
        Me.Label23.TabIndex = 443
        Me.Label23.Text = "<-- Depending on ANG version you have to put ""0"" or ""1"""
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(212, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 15)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Euler2"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(693, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(62, 15)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "Separator"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(317, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(42, 15)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Euler3"
        '
        'NUDMAD
        '
        Me.NUDMAD.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDMAD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUDMAD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDMAD.Location = New System.Drawing.Point(474, 25)
        Me.NUDMAD.Name = "NUDMAD"
        Me.NUDMAD.Size = New System.Drawing.Size(47, 20)
        Me.NUDMAD.TabIndex = 31
        Me.NUDMAD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUDBS
        '
        Me.NUDBS.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDBS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUDBS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDBS.Location = New System.Drawing.Point(638, 25)
        Me.NUDBS.Name = "NUDBS"
        Me.NUDBS.Size = New System.Drawing.Size(47, 20)
        Me.NUDBS.TabIndex = 31
        Me.NUDBS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(530, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(22, 15)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "BC"
        '
        'LblCol2
        '
        Me.LblCol2.AutoSize = True
        Me.LblCol2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.LblCol2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblCol2.Location = New System.Drawing.Point(548, 13)
        Me.LblCol2.Name = "LblCol2"
        Me.LblCol2.Size = New System.Drawing.Size(61, 13)
        Me.LblCol2.TabIndex = 434
        Me.LblCol2.Text = "ccccccccc"
        Me.LblCol2.Visible = False
        '
        'LblCol3
        '
        Me.LblCol3.AutoSize = True
        Me.LblCol3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblCol3.Location = New System.Drawing.Point(670, 11)
        Me.LblCol3.Name = "LblCol3"
        Me.LblCol3.Size = New System.Drawing.Size(61, 13)
        Me.LblCol3.TabIndex = 435
        Me.LblCol3.Text = "ccccccccc"
        Me.LblCol3.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(215, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(71, 17)
        Me.Label17.TabIndex = 443
        Me.Label17.Text = "Input File:"
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.StatusLabel.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.StatusLabel.Location = New System.Drawing.Point(11, 697)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(69, 15)
        Me.StatusLabel.TabIndex = 441
        Me.StatusLabel.Text = "status label"
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.StatusLabel.Visible = False
        '
        'LblCol7
        '
        Me.LblCol7.AutoSize = True
        Me.LblCol7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblCol7.Location = New System.Drawing.Point(1123, 11)
        Me.LblCol7.Name = "LblCol7"
        Me.LblCol7.Size = New System.Drawing.Size(61, 13)
        Me.LblCol7.TabIndex = 439
        Me.LblCol7.Text = "ccccccccc"
        Me.LblCol7.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(269, 13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(90, 13)
        Me.Label18.TabIndex = 440
        Me.Label18.Text = "First Line Values :"
        Me.Label18.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TextBox2.ForeColor = System.Drawing.Color.GhostWhite
        Me.TextBox2.Location = New System.Drawing.Point(254, 156)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox2.Size = New System.Drawing.Size(965, 507)
        Me.TextBox2.TabIndex = 432
        Me.TextBox2.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "*.ang (EDAX), *.ctf (OXFORD), *.txt(CUSTOM)|*.ang;*.ctf;*.bcf;*.txt|All files|*.*"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1232, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 723)
        Me.Panel4.TabIndex = 425
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 723)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1232, 1)
        Me.Panel3.TabIndex = 424
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 724)
        Me.Panel5.TabIndex = 423
        '
        'LblCol6
        '
        Me.LblCol6.AutoSize = True
        Me.LblCol6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblCol6.Location = New System.Drawing.Point(1018, 11)
        Me.LblCol6.Name = "LblCol6"
        Me.LblCol6.Size = New System.Drawing.Size(61, 13)
        Me.LblCol6.TabIndex = 438
        Me.LblCol6.Text = "ccccccccc"
        Me.LblCol6.Visible = False
        '
        'Btn_noisered
        '
        Me.Btn_noisered.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_noisered.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_noisered.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_noisered.FlatAppearance.BorderSize = 0
        Me.Btn_noisered.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_noisered.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_noisered.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_noisered.Location = New System.Drawing.Point(7, 9)
        Me.Btn_noisered.Name = "Btn_noisered"
        Me.Btn_noisered.Size = New System.Drawing.Size(188, 58)
        Me.Btn_noisered.TabIndex = 445
        Me.Btn_noisered.Text = "Create TORVATRO file (*.ebsd.torvatro)"
        Me.Btn_noisered.UseVisualStyleBackColor = False
        '
        'Btn_Open_import
        '
        Me.Btn_Open_import.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Open_import.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Open_import.FlatAppearance.BorderSize = 0
        Me.Btn_Open_import.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Open_import.ForeColor = System.Drawing.Color.White
        Me.Btn_Open_import.Location = New System.Drawing.Point(1085, 13)
        Me.Btn_Open_import.Name = "Btn_Open_import"
        Me.Btn_Open_import.Size = New System.Drawing.Size(46, 41)
        Me.Btn_Open_import.TabIndex = 442
        Me.Btn_Open_import.UseVisualStyleBackColor = False
        Me.Btn_Open_import.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(4, 665)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 15)
        Me.Label1.TabIndex = 448
        Me.Label1.Text = "Pick"
        Me.Label1.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label32.Location = New System.Drawing.Point(3, 472)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(40, 15)
        Me.Label32.TabIndex = 463
        Me.Label32.Text = "Name"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label31.Location = New System.Drawing.Point(8, 450)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(35, 15)
        Me.Label31.TabIndex = 462
        Me.Label31.Text = "S. Gr."
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label30.Location = New System.Drawing.Point(29, 427)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(13, 16)
        Me.Label30.TabIndex = 461
        Me.Label30.Text = "g"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label29.Location = New System.Drawing.Point(27, 405)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(15, 16)
        Me.Label29.TabIndex = 460
        Me.Label29.Text = "b"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label28.Location = New System.Drawing.Point(26, 383)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(16, 16)
        Me.Label28.TabIndex = 459
        Me.Label28.Text = "a"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label27.Location = New System.Drawing.Point(30, 362)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(13, 15)
        Me.Label27.TabIndex = 458
        Me.Label27.Text = "c"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label26.Location = New System.Drawing.Point(29, 341)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(14, 15)
        Me.Label26.TabIndex = 457
        Me.Label26.Text = "b"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label24.Location = New System.Drawing.Point(30, 320)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(13, 15)
        Me.Label24.TabIndex = 456
        Me.Label24.Text = "a"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CB_default_rot
        '
        Me.CB_default_rot.AutoSize = True
        Me.CB_default_rot.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_default_rot.ForeColor = System.Drawing.Color.GreenYellow
        Me.CB_default_rot.Location = New System.Drawing.Point(6, 131)
        Me.CB_default_rot.Name = "CB_default_rot"
        Me.CB_default_rot.Size = New System.Drawing.Size(178, 19)
        Me.CB_default_rot.TabIndex = 464
        Me.CB_default_rot.Text = "Apply Rot 180°/X (Channel5)"
        Me.CB_default_rot.UseVisualStyleBackColor = True
        '
        'Panel_oxford_ctf
        '
        Me.Panel_oxford_ctf.Controls.Add(Me.Label20)
        Me.Panel_oxford_ctf.Controls.Add(Me.CB_default_rot)
        Me.Panel_oxford_ctf.Controls.Add(Me.Label3)
        Me.Panel_oxford_ctf.Controls.Add(Me.PictureBox_torvatro)
        Me.Panel_oxford_ctf.Location = New System.Drawing.Point(4, 540)
        Me.Panel_oxford_ctf.Name = "Panel_oxford_ctf"
        Me.Panel_oxford_ctf.Size = New System.Drawing.Size(190, 154)
        Me.Panel_oxford_ctf.TabIndex = 465
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(0, 111)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(187, 19)
        Me.Label20.TabIndex = 545
        Me.Label20.Text = "Export H5oina from OXFORD"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(76, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 111)
        Me.Label3.TabIndex = 544
        Me.Label3.Text = "for CTF created by Channel5 the 180° rotation should be applied, created by AZTEC" &
    " or BRUKER no rotation is needed."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_torvatro.BackgroundImage = My.Resources.Resources.warning
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(2, 3)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(74, 101)
        Me.PictureBox_torvatro.TabIndex = 543
        Me.PictureBox_torvatro.TabStop = False
        '
        'EBSD_Imports
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1233, 724)
        Me.Controls.Add(Me.Panel_oxford_ctf)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblCol1)
        Me.Controls.Add(Me.Labelphaseinfo)
        Me.Controls.Add(Me.LblCol4)
        Me.Controls.Add(Me.LblCol5)
        Me.Controls.Add(Me.DGW_Phases)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.LblCol2)
        Me.Controls.Add(Me.LblCol3)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Btn_noisered)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.LblCol7)
        Me.Controls.Add(Me.Btn_Open_import)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.LblCol6)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "EBSD_Imports"
        Me.Text = "- EBSD Import Data"
        CType(Me.DGW_Phases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel_X_varie_first.ResumeLayout(False)
        Me.Panel_X_varie_first.PerformLayout()
        CType(Me.NUD_phase_start, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDEuler1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDEuler2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDBC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDPhase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDEuler3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDMAD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_oxford_ctf.ResumeLayout(False)
        Me.Panel_oxford_ctf.PerformLayout()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
