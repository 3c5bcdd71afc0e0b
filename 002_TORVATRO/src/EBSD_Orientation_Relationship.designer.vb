Partial Class EBSD_Orientation_Relationship
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Orientation_Relationship))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.NUD_sizebound = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CB_result_file = New System.Windows.Forms.CheckBox()
        Me.ComboBoxColoringBGideal = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.CB_TALLAZA_OR_add_scale = New System.Windows.Forms.CheckBox()
        Me.RB_TALLAZA_CUSTOM_THICKNESS = New System.Windows.Forms.RadioButton()
        Me.RB_TALLAZA_DEFAUT_THICKNESS = New System.Windows.Forms.RadioButton()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.CB_nonindexed = New System.Windows.Forms.CheckBox()
        Me.btn_colorbar_OR = New System.Windows.Forms.Button()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btn_subset_OR = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.btn_createmapideal = New System.Windows.Forms.Button()
        Me.Btn_instantplots = New System.Windows.Forms.Button()
        Me.btn_Add = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btn_remove = New System.Windows.Forms.Button()
        Me.Btn_Modify = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Btn_Compcolor = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lbl_phasename2 = New System.Windows.Forms.Label()
        Me.lbl_phasename1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RB_y_in_a = New System.Windows.Forms.RadioButton()
        Me.RB_x_in_a = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUDPhase2 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NUDPhase1 = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label206 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Btn_color = New System.Windows.Forms.Button()
        Me.TB_NAME = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NUD_Plane_Tol = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NUD_Dir2_w = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Plane2_l = New System.Windows.Forms.NumericUpDown()
        Me.lbl_4_n2 = New System.Windows.Forms.Label()
        Me.lbl_4_d2 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.NUD_Plane2_h = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dir2_u = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Plane2_k = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dir2_v = New System.Windows.Forms.NumericUpDown()
        Me.Panel59 = New System.Windows.Forms.Panel()
        Me.NUD_Plane1_l = New System.Windows.Forms.NumericUpDown()
        Me.lbl_4_n1 = New System.Windows.Forms.Label()
        Me.NUD_Plane1_h = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dir1_w = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NUD_Plane1_k = New System.Windows.Forms.NumericUpDown()
        Me.lbl_4_d1 = New System.Windows.Forms.Label()
        Me.NUD_Dir1_v = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dir1_u = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.NUD_axDes_u = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.NUD_axDes_w = New System.Windows.Forms.NumericUpDown()
        Me.NUD_AxeTolAng = New System.Windows.Forms.NumericUpDown()
        Me.NUD_axDes_v = New System.Windows.Forms.NumericUpDown()
        Me.NUD_MaxAngle_par = New System.Windows.Forms.NumericUpDown()
        Me.NUD_MinAngle_par = New System.Windows.Forms.NumericUpDown()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.CB_CSL = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_sizebound, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.NUDPhase2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDPhase1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.NUD_Plane_Tol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.NUD_Dir2_w, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Plane2_l, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Plane2_h, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dir2_u, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Plane2_k, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dir2_v, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel59.SuspendLayout()
        CType(Me.NUD_Plane1_l, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Plane1_h, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dir1_w, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Plane1_k, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dir1_v, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dir1_u, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_axDes_u, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_axDes_w, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_AxeTolAng, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_axDes_v, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxAngle_par, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinAngle_par, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.GhostWhite
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.White
        Me.DataGridView1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView1.Location = New System.Drawing.Point(435, 612)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.Size = New System.Drawing.Size(907, 114)
        Me.DataGridView1.TabIndex = 429
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.MajorTickMark.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX2.LineColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(202, Byte), Integer))
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.Location = New System.Drawing.Point(431, 8)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(913, 586)
        Me.Chart1.TabIndex = 428
        Me.Chart1.Text = "Chart1"
        Me.Chart1.Visible = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label11.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(420, 19)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Orientations"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(10, 72)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(80, 15)
        Me.Label34.TabIndex = 254
        Me.Label34.Text = "Bgd coloring:"
        Me.Label34.Visible = False
        '
        'NUD_sizebound
        '
        Me.NUD_sizebound.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_sizebound.Enabled = False
        Me.NUD_sizebound.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_sizebound.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_sizebound.Location = New System.Drawing.Point(287, 29)
        Me.NUD_sizebound.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_sizebound.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_sizebound.Name = "NUD_sizebound"
        Me.NUD_sizebound.Size = New System.Drawing.Size(50, 20)
        Me.NUD_sizebound.TabIndex = 258
        Me.NUD_sizebound.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_sizebound.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label16.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(420, 19)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "Output Map Options"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_result_file
        '
        Me.CB_result_file.AutoSize = True
        Me.CB_result_file.BackColor = System.Drawing.Color.Transparent
        Me.CB_result_file.Checked = True
        Me.CB_result_file.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_result_file.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_result_file.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_result_file.Location = New System.Drawing.Point(287, 48)
        Me.CB_result_file.Name = "CB_result_file"
        Me.CB_result_file.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_result_file.Size = New System.Drawing.Size(124, 19)
        Me.CB_result_file.TabIndex = 256
        Me.CB_result_file.Text = "Export results file"
        Me.CB_result_file.UseVisualStyleBackColor = False
        Me.CB_result_file.Visible = False
        '
        'ComboBoxColoringBGideal
        '
        Me.ComboBoxColoringBGideal.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBoxColoringBGideal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxColoringBGideal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxColoringBGideal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBoxColoringBGideal.FormattingEnabled = True
        Me.ComboBoxColoringBGideal.Items.AddRange(New Object() {"Band Contrast", "Band Slope", "M. A. D.", "I. P. F.", "Phases"})
        Me.ComboBoxColoringBGideal.Location = New System.Drawing.Point(96, 69)
        Me.ComboBoxColoringBGideal.Name = "ComboBoxColoringBGideal"
        Me.ComboBoxColoringBGideal.Size = New System.Drawing.Size(108, 21)
        Me.ComboBoxColoringBGideal.TabIndex = 255
        Me.ComboBoxColoringBGideal.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(304, 84)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(33, 15)
        Me.Label30.TabIndex = 126
        Me.Label30.Text = "Save"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel8.Controls.Add(Me.CB_TALLAZA_OR_add_scale)
        Me.Panel8.Controls.Add(Me.RB_TALLAZA_CUSTOM_THICKNESS)
        Me.Panel8.Controls.Add(Me.RB_TALLAZA_DEFAUT_THICKNESS)
        Me.Panel8.Controls.Add(Me.Label75)
        Me.Panel8.Controls.Add(Me.CB_nonindexed)
        Me.Panel8.Controls.Add(Me.btn_colorbar_OR)
        Me.Panel8.Controls.Add(Me.Label138)
        Me.Panel8.Controls.Add(Me.NUD_sizebound)
        Me.Panel8.Controls.Add(Me.Label16)
        Me.Panel8.Controls.Add(Me.CB_result_file)
        Me.Panel8.Controls.Add(Me.ComboBoxColoringBGideal)
        Me.Panel8.Controls.Add(Me.Label34)
        Me.Panel8.Location = New System.Drawing.Point(6, 633)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(420, 93)
        Me.Panel8.TabIndex = 443
        '
        'CB_TALLAZA_OR_add_scale
        '
        Me.CB_TALLAZA_OR_add_scale.AutoSize = True
        Me.CB_TALLAZA_OR_add_scale.BackColor = System.Drawing.Color.Transparent
        Me.CB_TALLAZA_OR_add_scale.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TALLAZA_OR_add_scale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TALLAZA_OR_add_scale.Location = New System.Drawing.Point(331, 58)
        Me.CB_TALLAZA_OR_add_scale.Name = "CB_TALLAZA_OR_add_scale"
        Me.CB_TALLAZA_OR_add_scale.Size = New System.Drawing.Size(80, 19)
        Me.CB_TALLAZA_OR_add_scale.TabIndex = 262
        Me.CB_TALLAZA_OR_add_scale.Text = "Add Scale"
        Me.CB_TALLAZA_OR_add_scale.UseVisualStyleBackColor = False
        '
        'RB_TALLAZA_CUSTOM_THICKNESS
        '
        Me.RB_TALLAZA_CUSTOM_THICKNESS.AutoSize = True
        Me.RB_TALLAZA_CUSTOM_THICKNESS.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_TALLAZA_CUSTOM_THICKNESS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TALLAZA_CUSTOM_THICKNESS.Location = New System.Drawing.Point(211, 28)
        Me.RB_TALLAZA_CUSTOM_THICKNESS.Name = "RB_TALLAZA_CUSTOM_THICKNESS"
        Me.RB_TALLAZA_CUSTOM_THICKNESS.Size = New System.Drawing.Size(70, 19)
        Me.RB_TALLAZA_CUSTOM_THICKNESS.TabIndex = 261
        Me.RB_TALLAZA_CUSTOM_THICKNESS.Text = "Custom:"
        Me.RB_TALLAZA_CUSTOM_THICKNESS.UseVisualStyleBackColor = True
        '
        'RB_TALLAZA_DEFAUT_THICKNESS
        '
        Me.RB_TALLAZA_DEFAUT_THICKNESS.AutoSize = True
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Checked = True
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_TALLAZA_DEFAUT_THICKNESS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Location = New System.Drawing.Point(145, 28)
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Name = "RB_TALLAZA_DEFAUT_THICKNESS"
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Size = New System.Drawing.Size(65, 19)
        Me.RB_TALLAZA_DEFAUT_THICKNESS.TabIndex = 260
        Me.RB_TALLAZA_DEFAUT_THICKNESS.TabStop = True
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Text = "Default"
        Me.RB_TALLAZA_DEFAUT_THICKNESS.UseVisualStyleBackColor = True
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label75.Location = New System.Drawing.Point(13, 30)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(128, 15)
        Me.Label75.TabIndex = 259
        Me.Label75.Text = "Boundaries Thickness:"
        '
        'CB_nonindexed
        '
        Me.CB_nonindexed.AutoSize = True
        Me.CB_nonindexed.BackColor = System.Drawing.Color.Transparent
        Me.CB_nonindexed.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_nonindexed.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_nonindexed.Location = New System.Drawing.Point(226, 57)
        Me.CB_nonindexed.Name = "CB_nonindexed"
        Me.CB_nonindexed.Size = New System.Drawing.Size(95, 19)
        Me.CB_nonindexed.TabIndex = 248
        Me.CB_nonindexed.Text = "non-indexed"
        Me.CB_nonindexed.UseVisualStyleBackColor = False
        '
        'btn_colorbar_OR
        '
        Me.btn_colorbar_OR.Location = New System.Drawing.Point(74, 57)
        Me.btn_colorbar_OR.Name = "btn_colorbar_OR"
        Me.btn_colorbar_OR.Size = New System.Drawing.Size(141, 19)
        Me.btn_colorbar_OR.TabIndex = 250
        Me.btn_colorbar_OR.UseVisualStyleBackColor = True
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.BackColor = System.Drawing.Color.Transparent
        Me.Label138.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label138.Location = New System.Drawing.Point(12, 58)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(57, 15)
        Me.Label138.TabIndex = 249
        Me.Label138.Text = "Colorbar:"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.btn_subset_OR)
        Me.Panel3.Controls.Add(Me.ListView1)
        Me.Panel3.Controls.Add(Me.btn_createmapideal)
        Me.Panel3.Controls.Add(Me.Btn_instantplots)
        Me.Panel3.Controls.Add(Me.btn_Add)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.btn_remove)
        Me.Panel3.Controls.Add(Me.Btn_Modify)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Btn_Compcolor)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Location = New System.Drawing.Point(6, 395)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(420, 230)
        Me.Panel3.TabIndex = 442
        '
        'btn_subset_OR
        '
        Me.btn_subset_OR.BackColor = System.Drawing.Color.Transparent
        Me.btn_subset_OR.BackgroundImage = My.Resources.Resources.scissors_bleu
        Me.btn_subset_OR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_subset_OR.FlatAppearance.BorderSize = 0
        Me.btn_subset_OR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_subset_OR.ForeColor = System.Drawing.Color.White
        Me.btn_subset_OR.Location = New System.Drawing.Point(7, 26)
        Me.btn_subset_OR.Name = "btn_subset_OR"
        Me.btn_subset_OR.Size = New System.Drawing.Size(55, 55)
        Me.btn_subset_OR.TabIndex = 262
        Me.btn_subset_OR.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(8, 113)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(403, 107)
        Me.ListView1.TabIndex = 234
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'btn_createmapideal
        '
        Me.btn_createmapideal.BackColor = System.Drawing.Color.Transparent
        Me.btn_createmapideal.BackgroundImage = My.Resources.Resources.play3_bleu
        Me.btn_createmapideal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_createmapideal.FlatAppearance.BorderSize = 0
        Me.btn_createmapideal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_createmapideal.ForeColor = System.Drawing.Color.White
        Me.btn_createmapideal.Location = New System.Drawing.Point(354, 27)
        Me.btn_createmapideal.Name = "btn_createmapideal"
        Me.btn_createmapideal.Size = New System.Drawing.Size(55, 55)
        Me.btn_createmapideal.TabIndex = 262
        Me.btn_createmapideal.UseVisualStyleBackColor = False
        '
        'Btn_instantplots
        '
        Me.Btn_instantplots.BackColor = System.Drawing.Color.Transparent
        Me.Btn_instantplots.BackgroundImage = My.Resources.Resources.camera2
        Me.Btn_instantplots.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_instantplots.FlatAppearance.BorderSize = 0
        Me.Btn_instantplots.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_instantplots.ForeColor = System.Drawing.Color.White
        Me.Btn_instantplots.Location = New System.Drawing.Point(293, 26)
        Me.Btn_instantplots.Name = "Btn_instantplots"
        Me.Btn_instantplots.Size = New System.Drawing.Size(55, 55)
        Me.Btn_instantplots.TabIndex = 125
        Me.Btn_instantplots.UseVisualStyleBackColor = False
        '
        'btn_Add
        '
        Me.btn_Add.BackColor = System.Drawing.Color.Transparent
        Me.btn_Add.BackgroundImage = My.Resources.Resources.plus_bleu
        Me.btn_Add.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_Add.FlatAppearance.BorderSize = 0
        Me.btn_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Add.ForeColor = System.Drawing.Color.White
        Me.btn_Add.Location = New System.Drawing.Point(235, 26)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New System.Drawing.Size(55, 55)
        Me.btn_Add.TabIndex = 232
        Me.btn_Add.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(70, 84)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 15)
        Me.Label13.TabIndex = 126
        Me.Label13.Text = "Color"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(12, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 126
        Me.Label1.Text = "Export"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(357, 85)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 15)
        Me.Label15.TabIndex = 126
        Me.Label15.Text = "Do Map"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_remove
        '
        Me.btn_remove.BackColor = System.Drawing.Color.Transparent
        Me.btn_remove.BackgroundImage = My.Resources.Resources.bin_bleu
        Me.btn_remove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_remove.FlatAppearance.BorderSize = 0
        Me.btn_remove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_remove.ForeColor = System.Drawing.Color.White
        Me.btn_remove.Location = New System.Drawing.Point(177, 26)
        Me.btn_remove.Name = "btn_remove"
        Me.btn_remove.Size = New System.Drawing.Size(55, 55)
        Me.btn_remove.TabIndex = 232
        Me.btn_remove.UseVisualStyleBackColor = False
        '
        'Btn_Modify
        '
        Me.Btn_Modify.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Modify.BackgroundImage = My.Resources.Resources.power_bleu
        Me.Btn_Modify.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Modify.FlatAppearance.BorderSize = 0
        Me.Btn_Modify.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Modify.ForeColor = System.Drawing.Color.White
        Me.Btn_Modify.Location = New System.Drawing.Point(119, 26)
        Me.Btn_Modify.Name = "Btn_Modify"
        Me.Btn_Modify.Size = New System.Drawing.Size(55, 55)
        Me.Btn_Modify.TabIndex = 246
        Me.Btn_Modify.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(124, 84)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 15)
        Me.Label12.TabIndex = 126
        Me.Label12.Text = "Modify"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Compcolor
        '
        Me.Btn_Compcolor.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Compcolor.BackgroundImage = My.Resources.Resources.paint_forma_bleut
        Me.Btn_Compcolor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Compcolor.FlatAppearance.BorderSize = 0
        Me.Btn_Compcolor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Compcolor.ForeColor = System.Drawing.Color.White
        Me.Btn_Compcolor.Location = New System.Drawing.Point(61, 26)
        Me.Btn_Compcolor.Name = "Btn_Compcolor"
        Me.Btn_Compcolor.Size = New System.Drawing.Size(55, 55)
        Me.Btn_Compcolor.TabIndex = 251
        Me.Btn_Compcolor.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(178, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 15)
        Me.Label10.TabIndex = 126
        Me.Label10.Text = "Remove"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(248, 84)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 15)
        Me.Label9.TabIndex = 126
        Me.Label9.Text = "Add"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 734)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1350, 1)
        Me.Panel4.TabIndex = 440
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 735)
        Me.Panel5.TabIndex = 439
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1351, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 735)
        Me.Panel7.TabIndex = 438
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel6.Controls.Add(Me.lbl_phasename2)
        Me.Panel6.Controls.Add(Me.lbl_phasename1)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Controls.Add(Me.RB_y_in_a)
        Me.Panel6.Controls.Add(Me.RB_x_in_a)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Controls.Add(Me.NUDPhase2)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.NUDPhase1)
        Me.Panel6.Controls.Add(Me.Label26)
        Me.Panel6.Controls.Add(Me.Label206)
        Me.Panel6.Controls.Add(Me.Panel2)
        Me.Panel6.Controls.Add(Me.Panel1)
        Me.Panel6.Controls.Add(Me.Panel59)
        Me.Panel6.Controls.Add(Me.NUD_axDes_u)
        Me.Panel6.Controls.Add(Me.Label18)
        Me.Panel6.Controls.Add(Me.Label70)
        Me.Panel6.Controls.Add(Me.Label61)
        Me.Panel6.Controls.Add(Me.NUD_axDes_w)
        Me.Panel6.Controls.Add(Me.NUD_AxeTolAng)
        Me.Panel6.Controls.Add(Me.NUD_axDes_v)
        Me.Panel6.Controls.Add(Me.NUD_MaxAngle_par)
        Me.Panel6.Controls.Add(Me.NUD_MinAngle_par)
        Me.Panel6.Controls.Add(Me.Label60)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Controls.Add(Me.Label66)
        Me.Panel6.Controls.Add(Me.CB_CSL)
        Me.Panel6.Location = New System.Drawing.Point(6, 7)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(420, 382)
        Me.Panel6.TabIndex = 441
        '
        'lbl_phasename2
        '
        Me.lbl_phasename2.AutoSize = True
        Me.lbl_phasename2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_phasename2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phasename2.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_phasename2.Location = New System.Drawing.Point(268, 267)
        Me.lbl_phasename2.Name = "lbl_phasename2"
        Me.lbl_phasename2.Size = New System.Drawing.Size(84, 15)
        Me.lbl_phasename2.TabIndex = 476
        Me.lbl_phasename2.Text = "Phase Name 2"
        Me.lbl_phasename2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_phasename1
        '
        Me.lbl_phasename1.AutoSize = True
        Me.lbl_phasename1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_phasename1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phasename1.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_phasename1.Location = New System.Drawing.Point(244, 175)
        Me.lbl_phasename1.Name = "lbl_phasename1"
        Me.lbl_phasename1.Size = New System.Drawing.Size(82, 15)
        Me.lbl_phasename1.TabIndex = 475
        Me.lbl_phasename1.Text = "Phase Name 1"
        Me.lbl_phasename1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(11, 355)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(134, 15)
        Me.Label4.TabIndex = 474
        Me.Label4.Text = "Hexagonal Convention:"
        '
        'RB_y_in_a
        '
        Me.RB_y_in_a.AutoSize = True
        Me.RB_y_in_a.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_y_in_a.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_y_in_a.Location = New System.Drawing.Point(215, 353)
        Me.RB_y_in_a.Name = "RB_y_in_a"
        Me.RB_y_in_a.Size = New System.Drawing.Size(49, 19)
        Me.RB_y_in_a.TabIndex = 473
        Me.RB_y_in_a.Text = "y // a"
        Me.RB_y_in_a.UseVisualStyleBackColor = True
        '
        'RB_x_in_a
        '
        Me.RB_x_in_a.AutoSize = True
        Me.RB_x_in_a.Checked = True
        Me.RB_x_in_a.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_x_in_a.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_x_in_a.Location = New System.Drawing.Point(156, 353)
        Me.RB_x_in_a.Name = "RB_x_in_a"
        Me.RB_x_in_a.Size = New System.Drawing.Size(50, 19)
        Me.RB_x_in_a.TabIndex = 472
        Me.RB_x_in_a.TabStop = True
        Me.RB_x_in_a.Text = "x // a"
        Me.RB_x_in_a.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label2.Location = New System.Drawing.Point(7, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(368, 41)
        Me.Label2.TabIndex = 471
        Me.Label2.Text = "Define the O.R. bellow or select from the predifined list and click Add button"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDPhase2
        '
        Me.NUDPhase2.BackColor = System.Drawing.Color.GhostWhite
        Me.NUDPhase2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUDPhase2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDPhase2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDPhase2.Location = New System.Drawing.Point(215, 263)
        Me.NUDPhase2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDPhase2.Name = "NUDPhase2"
        Me.NUDPhase2.Size = New System.Drawing.Size(47, 20)
        Me.NUDPhase2.TabIndex = 239
        Me.NUDPhase2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDPhase2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label7.Location = New System.Drawing.Point(14, 267)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(195, 15)
        Me.Label7.TabIndex = 470
        Me.Label7.Text = "// to planes and directions of Phase:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDPhase1
        '
        Me.NUDPhase1.BackColor = System.Drawing.Color.GhostWhite
        Me.NUDPhase1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUDPhase1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDPhase1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDPhase1.Location = New System.Drawing.Point(191, 171)
        Me.NUDPhase1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDPhase1.Name = "NUDPhase1"
        Me.NUDPhase1.Size = New System.Drawing.Size(47, 20)
        Me.NUDPhase1.TabIndex = 239
        Me.NUDPhase1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDPhase1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label26.Location = New System.Drawing.Point(16, 105)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(111, 15)
        Me.Label26.TabIndex = 469
        Me.Label26.Text = "General Parameters"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.BackColor = System.Drawing.Color.Transparent
        Me.Label206.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label206.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label206.Location = New System.Drawing.Point(13, 175)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(171, 15)
        Me.Label206.TabIndex = 465
        Me.Label206.Text = "Planes and directions of Phase:"
        Me.Label206.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Btn_color)
        Me.Panel2.Controls.Add(Me.TB_NAME)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.NUD_Plane_Tol)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Location = New System.Drawing.Point(7, 113)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(404, 51)
        Me.Panel2.TabIndex = 467
        '
        'Btn_color
        '
        Me.Btn_color.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_color.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_color.FlatAppearance.BorderSize = 0
        Me.Btn_color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_color.Location = New System.Drawing.Point(171, 15)
        Me.Btn_color.Name = "Btn_color"
        Me.Btn_color.Size = New System.Drawing.Size(36, 18)
        Me.Btn_color.TabIndex = 119
        Me.Btn_color.UseVisualStyleBackColor = False
        '
        'TB_NAME
        '
        Me.TB_NAME.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_NAME.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_NAME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_NAME.Location = New System.Drawing.Point(50, 14)
        Me.TB_NAME.Name = "TB_NAME"
        Me.TB_NAME.Size = New System.Drawing.Size(70, 20)
        Me.TB_NAME.TabIndex = 136
        Me.TB_NAME.Text = "ID"
        Me.TB_NAME.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(126, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 15)
        Me.Label5.TabIndex = 140
        Me.Label5.Text = "Color:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(6, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 15)
        Me.Label6.TabIndex = 229
        Me.Label6.Text = "Name:"
        '
        'NUD_Plane_Tol
        '
        Me.NUD_Plane_Tol.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Plane_Tol.DecimalPlaces = 2
        Me.NUD_Plane_Tol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Plane_Tol.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Plane_Tol.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Plane_Tol.Location = New System.Drawing.Point(334, 14)
        Me.NUD_Plane_Tol.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Plane_Tol.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Plane_Tol.Name = "NUD_Plane_Tol"
        Me.NUD_Plane_Tol.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Plane_Tol.TabIndex = 245
        Me.NUD_Plane_Tol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Plane_Tol.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(215, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(115, 15)
        Me.Label24.TabIndex = 242
        Me.Label24.Text = "Tolerance Angle [°]:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.NUD_Dir2_w)
        Me.Panel1.Controls.Add(Me.NUD_Plane2_l)
        Me.Panel1.Controls.Add(Me.lbl_4_n2)
        Me.Panel1.Controls.Add(Me.lbl_4_d2)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.NUD_Plane2_h)
        Me.Panel1.Controls.Add(Me.NUD_Dir2_u)
        Me.Panel1.Controls.Add(Me.NUD_Plane2_k)
        Me.Panel1.Controls.Add(Me.NUD_Dir2_v)
        Me.Panel1.Location = New System.Drawing.Point(7, 281)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(404, 65)
        Me.Panel1.TabIndex = 466
        '
        'NUD_Dir2_w
        '
        Me.NUD_Dir2_w.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dir2_w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Dir2_w.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dir2_w.Location = New System.Drawing.Point(295, 34)
        Me.NUD_Dir2_w.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Dir2_w.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Dir2_w.Name = "NUD_Dir2_w"
        Me.NUD_Dir2_w.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Dir2_w.TabIndex = 246
        Me.NUD_Dir2_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Plane2_l
        '
        Me.NUD_Plane2_l.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Plane2_l.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Plane2_l.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Plane2_l.Location = New System.Drawing.Point(295, 8)
        Me.NUD_Plane2_l.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Plane2_l.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Plane2_l.Name = "NUD_Plane2_l"
        Me.NUD_Plane2_l.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Plane2_l.TabIndex = 246
        Me.NUD_Plane2_l.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Plane2_l.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbl_4_n2
        '
        Me.lbl_4_n2.AutoSize = True
        Me.lbl_4_n2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_4_n2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_4_n2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_4_n2.Location = New System.Drawing.Point(268, 6)
        Me.lbl_4_n2.Name = "lbl_4_n2"
        Me.lbl_4_n2.Size = New System.Drawing.Size(19, 19)
        Me.lbl_4_n2.TabIndex = 247
        Me.lbl_4_n2.Text = "-1"
        '
        'lbl_4_d2
        '
        Me.lbl_4_d2.AutoSize = True
        Me.lbl_4_d2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_4_d2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_4_d2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_4_d2.Location = New System.Drawing.Point(268, 34)
        Me.lbl_4_d2.Name = "lbl_4_d2"
        Me.lbl_4_d2.Size = New System.Drawing.Size(19, 19)
        Me.lbl_4_d2.TabIndex = 248
        Me.lbl_4_d2.Text = "-1"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(45, 11)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(82, 15)
        Me.Label21.TabIndex = 242
        Me.Label21.Text = "Plane Indices:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(24, 37)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(103, 15)
        Me.Label22.TabIndex = 242
        Me.Label22.Text = "Direction Indices:"
        '
        'NUD_Plane2_h
        '
        Me.NUD_Plane2_h.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Plane2_h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Plane2_h.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Plane2_h.Location = New System.Drawing.Point(134, 8)
        Me.NUD_Plane2_h.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Plane2_h.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Plane2_h.Name = "NUD_Plane2_h"
        Me.NUD_Plane2_h.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Plane2_h.TabIndex = 245
        Me.NUD_Plane2_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Dir2_u
        '
        Me.NUD_Dir2_u.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dir2_u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Dir2_u.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dir2_u.Location = New System.Drawing.Point(134, 34)
        Me.NUD_Dir2_u.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Dir2_u.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Dir2_u.Name = "NUD_Dir2_u"
        Me.NUD_Dir2_u.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Dir2_u.TabIndex = 245
        Me.NUD_Dir2_u.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dir2_u.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Plane2_k
        '
        Me.NUD_Plane2_k.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Plane2_k.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Plane2_k.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Plane2_k.Location = New System.Drawing.Point(202, 8)
        Me.NUD_Plane2_k.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Plane2_k.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Plane2_k.Name = "NUD_Plane2_k"
        Me.NUD_Plane2_k.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Plane2_k.TabIndex = 244
        Me.NUD_Plane2_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Dir2_v
        '
        Me.NUD_Dir2_v.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dir2_v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Dir2_v.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dir2_v.Location = New System.Drawing.Point(202, 34)
        Me.NUD_Dir2_v.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Dir2_v.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Dir2_v.Name = "NUD_Dir2_v"
        Me.NUD_Dir2_v.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Dir2_v.TabIndex = 244
        Me.NUD_Dir2_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dir2_v.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel59
        '
        Me.Panel59.BackColor = System.Drawing.Color.Transparent
        Me.Panel59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel59.Controls.Add(Me.NUD_Plane1_l)
        Me.Panel59.Controls.Add(Me.lbl_4_n1)
        Me.Panel59.Controls.Add(Me.NUD_Plane1_h)
        Me.Panel59.Controls.Add(Me.NUD_Dir1_w)
        Me.Panel59.Controls.Add(Me.Label3)
        Me.Panel59.Controls.Add(Me.NUD_Plane1_k)
        Me.Panel59.Controls.Add(Me.lbl_4_d1)
        Me.Panel59.Controls.Add(Me.NUD_Dir1_v)
        Me.Panel59.Controls.Add(Me.NUD_Dir1_u)
        Me.Panel59.Controls.Add(Me.Label20)
        Me.Panel59.Location = New System.Drawing.Point(7, 188)
        Me.Panel59.Name = "Panel59"
        Me.Panel59.Size = New System.Drawing.Size(404, 65)
        Me.Panel59.TabIndex = 466
        '
        'NUD_Plane1_l
        '
        Me.NUD_Plane1_l.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Plane1_l.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Plane1_l.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Plane1_l.Location = New System.Drawing.Point(295, 10)
        Me.NUD_Plane1_l.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Plane1_l.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Plane1_l.Name = "NUD_Plane1_l"
        Me.NUD_Plane1_l.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Plane1_l.TabIndex = 246
        Me.NUD_Plane1_l.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Plane1_l.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbl_4_n1
        '
        Me.lbl_4_n1.AutoSize = True
        Me.lbl_4_n1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_4_n1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_4_n1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_4_n1.Location = New System.Drawing.Point(268, 9)
        Me.lbl_4_n1.Name = "lbl_4_n1"
        Me.lbl_4_n1.Size = New System.Drawing.Size(19, 19)
        Me.lbl_4_n1.TabIndex = 247
        Me.lbl_4_n1.Text = "-1"
        '
        'NUD_Plane1_h
        '
        Me.NUD_Plane1_h.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Plane1_h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Plane1_h.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Plane1_h.Location = New System.Drawing.Point(134, 10)
        Me.NUD_Plane1_h.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Plane1_h.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Plane1_h.Name = "NUD_Plane1_h"
        Me.NUD_Plane1_h.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Plane1_h.TabIndex = 245
        Me.NUD_Plane1_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Plane1_h.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Dir1_w
        '
        Me.NUD_Dir1_w.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dir1_w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Dir1_w.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dir1_w.Location = New System.Drawing.Point(295, 36)
        Me.NUD_Dir1_w.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Dir1_w.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Dir1_w.Name = "NUD_Dir1_w"
        Me.NUD_Dir1_w.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Dir1_w.TabIndex = 246
        Me.NUD_Dir1_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(45, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 15)
        Me.Label3.TabIndex = 242
        Me.Label3.Text = "Plane Indices:"
        '
        'NUD_Plane1_k
        '
        Me.NUD_Plane1_k.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Plane1_k.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Plane1_k.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Plane1_k.Location = New System.Drawing.Point(202, 10)
        Me.NUD_Plane1_k.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Plane1_k.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Plane1_k.Name = "NUD_Plane1_k"
        Me.NUD_Plane1_k.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Plane1_k.TabIndex = 244
        Me.NUD_Plane1_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Plane1_k.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbl_4_d1
        '
        Me.lbl_4_d1.AutoSize = True
        Me.lbl_4_d1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_4_d1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_4_d1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_4_d1.Location = New System.Drawing.Point(268, 37)
        Me.lbl_4_d1.Name = "lbl_4_d1"
        Me.lbl_4_d1.Size = New System.Drawing.Size(19, 19)
        Me.lbl_4_d1.TabIndex = 249
        Me.lbl_4_d1.Text = "-1"
        '
        'NUD_Dir1_v
        '
        Me.NUD_Dir1_v.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dir1_v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Dir1_v.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dir1_v.Location = New System.Drawing.Point(202, 36)
        Me.NUD_Dir1_v.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Dir1_v.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Dir1_v.Name = "NUD_Dir1_v"
        Me.NUD_Dir1_v.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Dir1_v.TabIndex = 244
        Me.NUD_Dir1_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dir1_v.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'NUD_Dir1_u
        '
        Me.NUD_Dir1_u.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dir1_u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Dir1_u.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dir1_u.Location = New System.Drawing.Point(134, 36)
        Me.NUD_Dir1_u.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Dir1_u.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Dir1_u.Name = "NUD_Dir1_u"
        Me.NUD_Dir1_u.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Dir1_u.TabIndex = 245
        Me.NUD_Dir1_u.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dir1_u.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(24, 37)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(103, 15)
        Me.Label20.TabIndex = 242
        Me.Label20.Text = "Direction Indices:"
        '
        'NUD_axDes_u
        '
        Me.NUD_axDes_u.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axDes_u.DecimalPlaces = 3
        Me.NUD_axDes_u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_axDes_u.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axDes_u.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_axDes_u.Location = New System.Drawing.Point(583, 122)
        Me.NUD_axDes_u.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axDes_u.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axDes_u.Name = "NUD_axDes_u"
        Me.NUD_axDes_u.Size = New System.Drawing.Size(60, 20)
        Me.NUD_axDes_u.TabIndex = 245
        Me.NUD_axDes_u.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axDes_u.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(631, 66)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 15)
        Me.Label18.TabIndex = 243
        Me.Label18.Text = "Tol. Angle (°):"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label70.Location = New System.Drawing.Point(572, 93)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(141, 15)
        Me.Label70.TabIndex = 243
        Me.Label70.Text = "Axis Tolerance Angle (°):"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label61.Location = New System.Drawing.Point(430, 125)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(148, 15)
        Me.Label61.TabIndex = 242
        Me.Label61.Text = "Disorientation axis (uvw):"
        '
        'NUD_axDes_w
        '
        Me.NUD_axDes_w.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axDes_w.DecimalPlaces = 3
        Me.NUD_axDes_w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_axDes_w.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axDes_w.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_axDes_w.Location = New System.Drawing.Point(717, 122)
        Me.NUD_axDes_w.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axDes_w.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axDes_w.Name = "NUD_axDes_w"
        Me.NUD_axDes_w.Size = New System.Drawing.Size(60, 20)
        Me.NUD_axDes_w.TabIndex = 246
        Me.NUD_axDes_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axDes_w.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_AxeTolAng
        '
        Me.NUD_AxeTolAng.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_AxeTolAng.DecimalPlaces = 1
        Me.NUD_AxeTolAng.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_AxeTolAng.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AxeTolAng.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_AxeTolAng.Location = New System.Drawing.Point(718, 90)
        Me.NUD_AxeTolAng.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_AxeTolAng.Name = "NUD_AxeTolAng"
        Me.NUD_AxeTolAng.Size = New System.Drawing.Size(60, 20)
        Me.NUD_AxeTolAng.TabIndex = 241
        Me.NUD_AxeTolAng.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_AxeTolAng.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_axDes_v
        '
        Me.NUD_axDes_v.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axDes_v.DecimalPlaces = 3
        Me.NUD_axDes_v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_axDes_v.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axDes_v.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_axDes_v.Location = New System.Drawing.Point(651, 122)
        Me.NUD_axDes_v.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axDes_v.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axDes_v.Name = "NUD_axDes_v"
        Me.NUD_axDes_v.Size = New System.Drawing.Size(60, 20)
        Me.NUD_axDes_v.TabIndex = 244
        Me.NUD_axDes_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axDes_v.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_MaxAngle_par
        '
        Me.NUD_MaxAngle_par.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxAngle_par.DecimalPlaces = 2
        Me.NUD_MaxAngle_par.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_MaxAngle_par.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxAngle_par.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_MaxAngle_par.Location = New System.Drawing.Point(718, 64)
        Me.NUD_MaxAngle_par.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_MaxAngle_par.Name = "NUD_MaxAngle_par"
        Me.NUD_MaxAngle_par.Size = New System.Drawing.Size(60, 20)
        Me.NUD_MaxAngle_par.TabIndex = 248
        Me.NUD_MaxAngle_par.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MaxAngle_par.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_MinAngle_par
        '
        Me.NUD_MinAngle_par.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinAngle_par.DecimalPlaces = 2
        Me.NUD_MinAngle_par.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_MinAngle_par.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinAngle_par.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_MinAngle_par.Location = New System.Drawing.Point(718, 37)
        Me.NUD_MinAngle_par.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_MinAngle_par.Name = "NUD_MinAngle_par"
        Me.NUD_MinAngle_par.Size = New System.Drawing.Size(60, 20)
        Me.NUD_MinAngle_par.TabIndex = 247
        Me.NUD_MinAngle_par.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MinAngle_par.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label60.Location = New System.Drawing.Point(574, 40)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(139, 15)
        Me.Label60.TabIndex = 240
        Me.Label60.Text = "Disorientation Angle (°):"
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
        Me.Label8.Size = New System.Drawing.Size(420, 19)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Orientation Relationship Definition"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label66.Location = New System.Drawing.Point(8, 77)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(29, 15)
        Me.Label66.TabIndex = 138
        Me.Label66.Text = "List:"
        '
        'CB_CSL
        '
        Me.CB_CSL.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_CSL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_CSL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_CSL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_CSL.FormattingEnabled = True
        Me.CB_CSL.Location = New System.Drawing.Point(42, 73)
        Me.CB_CSL.Name = "CB_CSL"
        Me.CB_CSL.Size = New System.Drawing.Size(369, 21)
        Me.CB_CSL.TabIndex = 139
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.play3_bleu
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(1289, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(55, 55)
        Me.Button1.TabIndex = 477
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'EBSD_Orientation_Relationship
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1352, 735)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "EBSD_Orientation_Relationship"
        Me.Text = "- Orientation Relationship"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_sizebound, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.NUDPhase2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDPhase1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NUD_Plane_Tol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NUD_Dir2_w, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Plane2_l, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Plane2_h, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dir2_u, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Plane2_k, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dir2_v, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel59.ResumeLayout(False)
        Me.Panel59.PerformLayout()
        CType(Me.NUD_Plane1_l, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Plane1_h, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dir1_w, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Plane1_k, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dir1_v, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dir1_u, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_axDes_u, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_axDes_w, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_AxeTolAng, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_axDes_v, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxAngle_par, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinAngle_par, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
