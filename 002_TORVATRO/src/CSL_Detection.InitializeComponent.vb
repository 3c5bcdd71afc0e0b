Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System.IO

Partial Public Class CSL_Detection
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CSL_Detection))
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Chart_CSL = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.NUD_sizebound = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CB_result_file = New System.Windows.Forms.CheckBox()
        Me.ComboBoxColoringBGideal = New System.Windows.Forms.ComboBox()
        Me.CB_GB_IDEAL = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btn_createmapideal = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Btn_instantplots = New System.Windows.Forms.Button()
        Me.btn_Add = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_remove = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Btn_Modify = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Btn_Compcolor = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.NUD_axDes_w = New System.Windows.Forms.NumericUpDown()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.NUD_axDes_u = New System.Windows.Forms.NumericUpDown()
        Me.NUD_AxeTolAng = New System.Windows.Forms.NumericUpDown()
        Me.NUD_MaxAngle_par = New System.Windows.Forms.NumericUpDown()
        Me.NUD_axDes_v = New System.Windows.Forms.NumericUpDown()
        Me.NUD_min_angle = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUD_MinAngle_par = New System.Windows.Forms.NumericUpDown()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CB_CSL = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TB_NAME = New System.Windows.Forms.TextBox()
        Me.NUDPhase = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Btn_color = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.RB_select_or = New System.Windows.Forms.RadioButton()
        Me.RB_select_both = New System.Windows.Forms.RadioButton()
        Me.RB_select_disorientaion = New System.Windows.Forms.RadioButton()
        Me.RB_select_axis = New System.Windows.Forms.RadioButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.RB_TALLAZA_CUSTOM_THICKNESS = New System.Windows.Forms.RadioButton()
        Me.RB_TALLAZA_DEFAUT_THICKNESS = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_CSL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.NUD_sizebound, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.NUD_axDes_w, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_axDes_u, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_AxeTolAng, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxAngle_par, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_axDes_v, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_min_angle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinAngle_par, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDPhase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1191, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 729)
        Me.Panel7.TabIndex = 398
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 728)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1191, 1)
        Me.Panel4.TabIndex = 399
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 728)
        Me.Panel5.TabIndex = 400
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.GhostWhite
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.White
        Me.DataGridView1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView1.Location = New System.Drawing.Point(429, 611)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.Size = New System.Drawing.Size(751, 112)
        Me.DataGridView1.TabIndex = 403
        '
        'Chart_CSL
        '
        Me.Chart_CSL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart_CSL.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea6.AxisX.IsLabelAutoFit = False
        ChartArea6.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.AxisX.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea6.AxisX.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea6.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea6.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea6.AxisX.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea6.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.AxisX.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea6.AxisX2.LineColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(202, Byte), Integer))
        ChartArea6.AxisY.IsLabelAutoFit = False
        ChartArea6.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.AxisY.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea6.AxisY.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea6.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea6.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea6.AxisY.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea6.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        ChartArea6.AxisY.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea6.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea6.Name = "ChartArea1"
        Me.Chart_CSL.ChartAreas.Add(ChartArea6)
        Me.Chart_CSL.Location = New System.Drawing.Point(429, 6)
        Me.Chart_CSL.Name = "Chart_CSL"
        Series6.ChartArea = "ChartArea1"
        Series6.Name = "Series1"
        Me.Chart_CSL.Series.Add(Series6)
        Me.Chart_CSL.Size = New System.Drawing.Size(751, 581)
        Me.Chart_CSL.TabIndex = 402
        Me.Chart_CSL.Text = "Chart1"
        Me.Chart_CSL.Visible = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.RB_TALLAZA_CUSTOM_THICKNESS)
        Me.Panel8.Controls.Add(Me.RB_TALLAZA_DEFAUT_THICKNESS)
        Me.Panel8.Controls.Add(Me.Label3)
        Me.Panel8.Controls.Add(Me.NUD_sizebound)
        Me.Panel8.Controls.Add(Me.Label16)
        Me.Panel8.Controls.Add(Me.CB_result_file)
        Me.Panel8.Controls.Add(Me.ComboBoxColoringBGideal)
        Me.Panel8.Controls.Add(Me.CB_GB_IDEAL)
        Me.Panel8.Controls.Add(Me.Label34)
        Me.Panel8.Location = New System.Drawing.Point(3, 623)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(420, 100)
        Me.Panel8.TabIndex = 426
        '
        'NUD_sizebound
        '
        Me.NUD_sizebound.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_sizebound.Enabled = False
        Me.NUD_sizebound.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_sizebound.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_sizebound.Location = New System.Drawing.Point(290, 35)
        Me.NUD_sizebound.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_sizebound.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_sizebound.Name = "NUD_sizebound"
        Me.NUD_sizebound.Size = New System.Drawing.Size(66, 20)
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
        Me.Label16.Text = "Plotting Options"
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
        Me.CB_result_file.Location = New System.Drawing.Point(225, 68)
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
        Me.ComboBoxColoringBGideal.Items.AddRange(New Object() {"Band Contrast", "Band Slope", "M. A. D.", "I. P. F."})
        Me.ComboBoxColoringBGideal.Location = New System.Drawing.Point(128, 73)
        Me.ComboBoxColoringBGideal.Name = "ComboBoxColoringBGideal"
        Me.ComboBoxColoringBGideal.Size = New System.Drawing.Size(108, 21)
        Me.ComboBoxColoringBGideal.TabIndex = 255
        Me.ComboBoxColoringBGideal.Visible = False
        '
        'CB_GB_IDEAL
        '
        Me.CB_GB_IDEAL.AutoSize = True
        Me.CB_GB_IDEAL.BackColor = System.Drawing.Color.Transparent
        Me.CB_GB_IDEAL.Checked = True
        Me.CB_GB_IDEAL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_GB_IDEAL.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GB_IDEAL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GB_IDEAL.Location = New System.Drawing.Point(12, 68)
        Me.CB_GB_IDEAL.Name = "CB_GB_IDEAL"
        Me.CB_GB_IDEAL.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_GB_IDEAL.Size = New System.Drawing.Size(145, 19)
        Me.CB_GB_IDEAL.TabIndex = 256
        Me.CB_GB_IDEAL.Text = "Add Grain Boundaries"
        Me.CB_GB_IDEAL.UseVisualStyleBackColor = False
        Me.CB_GB_IDEAL.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(45, 75)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(80, 15)
        Me.Label34.TabIndex = 254
        Me.Label34.Text = "Bgd coloring:"
        Me.Label34.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.btn_createmapideal)
        Me.Panel3.Controls.Add(Me.ListView1)
        Me.Panel3.Controls.Add(Me.Btn_instantplots)
        Me.Panel3.Controls.Add(Me.btn_Add)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.btn_remove)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Btn_Modify)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Btn_Compcolor)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Location = New System.Drawing.Point(3, 315)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(420, 301)
        Me.Panel3.TabIndex = 425
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(305, 276)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(33, 15)
        Me.Label30.TabIndex = 126
        Me.Label30.Text = "Save"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.play3_bleu
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(8, 218)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(55, 55)
        Me.Button1.TabIndex = 262
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'btn_createmapideal
        '
        Me.btn_createmapideal.BackColor = System.Drawing.Color.Transparent
        Me.btn_createmapideal.BackgroundImage = My.Resources.Resources.play3_bleu
        Me.btn_createmapideal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_createmapideal.FlatAppearance.BorderSize = 0
        Me.btn_createmapideal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_createmapideal.ForeColor = System.Drawing.Color.White
        Me.btn_createmapideal.Location = New System.Drawing.Point(352, 218)
        Me.btn_createmapideal.Name = "btn_createmapideal"
        Me.btn_createmapideal.Size = New System.Drawing.Size(55, 55)
        Me.btn_createmapideal.TabIndex = 262
        Me.btn_createmapideal.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(8, 28)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(403, 179)
        Me.ListView1.TabIndex = 234
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'Btn_instantplots
        '
        Me.Btn_instantplots.BackColor = System.Drawing.Color.Transparent
        Me.Btn_instantplots.BackgroundImage = My.Resources.Resources.camera2
        Me.Btn_instantplots.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_instantplots.FlatAppearance.BorderSize = 0
        Me.Btn_instantplots.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_instantplots.ForeColor = System.Drawing.Color.White
        Me.Btn_instantplots.Location = New System.Drawing.Point(294, 218)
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
        Me.btn_Add.Location = New System.Drawing.Point(236, 218)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New System.Drawing.Size(55, 55)
        Me.btn_Add.TabIndex = 232
        Me.btn_Add.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(71, 276)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 15)
        Me.Label13.TabIndex = 126
        Me.Label13.Text = "Color"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(8, 276)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 15)
        Me.Label1.TabIndex = 126
        Me.Label1.Text = "Get Idea"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Visible = False
        '
        'btn_remove
        '
        Me.btn_remove.BackColor = System.Drawing.Color.Transparent
        Me.btn_remove.BackgroundImage = My.Resources.Resources.bin_bleu
        Me.btn_remove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_remove.FlatAppearance.BorderSize = 0
        Me.btn_remove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_remove.ForeColor = System.Drawing.Color.White
        Me.btn_remove.Location = New System.Drawing.Point(178, 218)
        Me.btn_remove.Name = "btn_remove"
        Me.btn_remove.Size = New System.Drawing.Size(55, 55)
        Me.btn_remove.TabIndex = 232
        Me.btn_remove.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(355, 276)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 15)
        Me.Label15.TabIndex = 126
        Me.Label15.Text = "Do Map"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Modify
        '
        Me.Btn_Modify.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Modify.BackgroundImage = My.Resources.Resources.power_bleu
        Me.Btn_Modify.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Modify.FlatAppearance.BorderSize = 0
        Me.Btn_Modify.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Modify.ForeColor = System.Drawing.Color.White
        Me.Btn_Modify.Location = New System.Drawing.Point(120, 218)
        Me.Btn_Modify.Name = "Btn_Modify"
        Me.Btn_Modify.Size = New System.Drawing.Size(55, 55)
        Me.Btn_Modify.TabIndex = 246
        Me.Btn_Modify.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(125, 276)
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
        Me.Btn_Compcolor.Location = New System.Drawing.Point(62, 218)
        Me.Btn_Compcolor.Name = "Btn_Compcolor"
        Me.Btn_Compcolor.Size = New System.Drawing.Size(55, 55)
        Me.Btn_Compcolor.TabIndex = 251
        Me.Btn_Compcolor.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(179, 276)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 15)
        Me.Label10.TabIndex = 126
        Me.Label10.Text = "Remove"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(249, 276)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 15)
        Me.Label9.TabIndex = 126
        Me.Label9.Text = "Add"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel6.Controls.Add(Me.NUD_axDes_w)
        Me.Panel6.Controls.Add(Me.Label70)
        Me.Panel6.Controls.Add(Me.NUD_axDes_u)
        Me.Panel6.Controls.Add(Me.NUD_AxeTolAng)
        Me.Panel6.Controls.Add(Me.NUD_MaxAngle_par)
        Me.Panel6.Controls.Add(Me.NUD_axDes_v)
        Me.Panel6.Controls.Add(Me.NUD_min_angle)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Controls.Add(Me.NUD_MinAngle_par)
        Me.Panel6.Controls.Add(Me.Label60)
        Me.Panel6.Controls.Add(Me.Label61)
        Me.Panel6.Controls.Add(Me.Label68)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Controls.Add(Me.Label66)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.CB_CSL)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Controls.Add(Me.TB_NAME)
        Me.Panel6.Controls.Add(Me.NUDPhase)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Controls.Add(Me.Btn_color)
        Me.Panel6.Location = New System.Drawing.Point(3, 7)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(420, 211)
        Me.Panel6.TabIndex = 424
        '
        'NUD_axDes_w
        '
        Me.NUD_axDes_w.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axDes_w.DecimalPlaces = 3
        Me.NUD_axDes_w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_axDes_w.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axDes_w.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_axDes_w.Location = New System.Drawing.Point(343, 92)
        Me.NUD_axDes_w.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axDes_w.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axDes_w.Name = "NUD_axDes_w"
        Me.NUD_axDes_w.Size = New System.Drawing.Size(60, 20)
        Me.NUD_axDes_w.TabIndex = 246
        Me.NUD_axDes_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axDes_w.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label70.Location = New System.Drawing.Point(65, 125)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(141, 15)
        Me.Label70.TabIndex = 243
        Me.Label70.Text = "Axis Tolerance Angle (°):"
        '
        'NUD_axDes_u
        '
        Me.NUD_axDes_u.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axDes_u.DecimalPlaces = 3
        Me.NUD_axDes_u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_axDes_u.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axDes_u.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_axDes_u.Location = New System.Drawing.Point(211, 92)
        Me.NUD_axDes_u.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axDes_u.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axDes_u.Name = "NUD_axDes_u"
        Me.NUD_axDes_u.Size = New System.Drawing.Size(60, 20)
        Me.NUD_axDes_u.TabIndex = 245
        Me.NUD_axDes_u.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axDes_u.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_AxeTolAng
        '
        Me.NUD_AxeTolAng.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_AxeTolAng.DecimalPlaces = 1
        Me.NUD_AxeTolAng.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_AxeTolAng.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AxeTolAng.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_AxeTolAng.Location = New System.Drawing.Point(211, 122)
        Me.NUD_AxeTolAng.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_AxeTolAng.Name = "NUD_AxeTolAng"
        Me.NUD_AxeTolAng.Size = New System.Drawing.Size(60, 20)
        Me.NUD_AxeTolAng.TabIndex = 241
        Me.NUD_AxeTolAng.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_AxeTolAng.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NUD_MaxAngle_par
        '
        Me.NUD_MaxAngle_par.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxAngle_par.DecimalPlaces = 1
        Me.NUD_MaxAngle_par.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_MaxAngle_par.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxAngle_par.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_MaxAngle_par.Location = New System.Drawing.Point(277, 62)
        Me.NUD_MaxAngle_par.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_MaxAngle_par.Name = "NUD_MaxAngle_par"
        Me.NUD_MaxAngle_par.Size = New System.Drawing.Size(60, 20)
        Me.NUD_MaxAngle_par.TabIndex = 248
        Me.NUD_MaxAngle_par.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MaxAngle_par.Value = New Decimal(New Integer() {62, 0, 0, 0})
        '
        'NUD_axDes_v
        '
        Me.NUD_axDes_v.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axDes_v.DecimalPlaces = 3
        Me.NUD_axDes_v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_axDes_v.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axDes_v.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_axDes_v.Location = New System.Drawing.Point(277, 92)
        Me.NUD_axDes_v.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axDes_v.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axDes_v.Name = "NUD_axDes_v"
        Me.NUD_axDes_v.Size = New System.Drawing.Size(60, 20)
        Me.NUD_axDes_v.TabIndex = 244
        Me.NUD_axDes_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axDes_v.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_min_angle
        '
        Me.NUD_min_angle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_min_angle.DecimalPlaces = 1
        Me.NUD_min_angle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_min_angle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_min_angle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_min_angle.Location = New System.Drawing.Point(209, 180)
        Me.NUD_min_angle.Maximum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.NUD_min_angle.Name = "NUD_min_angle"
        Me.NUD_min_angle.Size = New System.Drawing.Size(60, 20)
        Me.NUD_min_angle.TabIndex = 247
        Me.NUD_min_angle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_min_angle.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Honeydew
        Me.Label7.Location = New System.Drawing.Point(274, 177)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(111, 32)
        Me.Label7.TabIndex = 240
        Me.Label7.Text = "(to calculate the volume fraction)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(16, 181)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(187, 15)
        Me.Label2.TabIndex = 240
        Me.Label2.Text = "Min Dis. Angle for a boundary (°):"
        '
        'NUD_MinAngle_par
        '
        Me.NUD_MinAngle_par.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinAngle_par.DecimalPlaces = 1
        Me.NUD_MinAngle_par.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_MinAngle_par.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinAngle_par.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_MinAngle_par.Location = New System.Drawing.Point(211, 62)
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
        Me.Label60.Location = New System.Drawing.Point(10, 65)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(196, 15)
        Me.Label60.TabIndex = 240
        Me.Label60.Text = "Min / Max Disorientation Angle (°):"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label61.Location = New System.Drawing.Point(58, 95)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(148, 15)
        Me.Label61.TabIndex = 242
        Me.Label61.Text = "Disorientation axis (uvw):"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label68.Location = New System.Drawing.Point(187, 31)
        Me.Label68.Margin = New System.Windows.Forms.Padding(0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(19, 20)
        Me.Label68.TabIndex = 140
        Me.Label68.Text = "S"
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
        Me.Label8.Text = "Custom"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label66.Location = New System.Drawing.Point(158, 34)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(27, 15)
        Me.Label66.TabIndex = 138
        Me.Label66.Text = "CSL"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(63, 155)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 15)
        Me.Label6.TabIndex = 229
        Me.Label6.Text = "Name:"
        '
        'CB_CSL
        '
        Me.CB_CSL.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_CSL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_CSL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_CSL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_CSL.FormattingEnabled = True
        Me.CB_CSL.Location = New System.Drawing.Point(211, 31)
        Me.CB_CSL.Name = "CB_CSL"
        Me.CB_CSL.Size = New System.Drawing.Size(156, 21)
        Me.CB_CSL.TabIndex = 139
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(166, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 15)
        Me.Label5.TabIndex = 140
        Me.Label5.Text = "Color:"
        '
        'TB_NAME
        '
        Me.TB_NAME.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_NAME.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_NAME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_NAME.Location = New System.Drawing.Point(111, 152)
        Me.TB_NAME.Name = "TB_NAME"
        Me.TB_NAME.Size = New System.Drawing.Size(41, 20)
        Me.TB_NAME.TabIndex = 136
        Me.TB_NAME.Text = "ID"
        Me.TB_NAME.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUDPhase
        '
        Me.NUDPhase.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDPhase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUDPhase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDPhase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDPhase.Location = New System.Drawing.Point(339, 152)
        Me.NUDPhase.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDPhase.Name = "NUDPhase"
        Me.NUDPhase.Size = New System.Drawing.Size(47, 20)
        Me.NUDPhase.TabIndex = 239
        Me.NUDPhase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDPhase.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(287, 155)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 15)
        Me.Label4.TabIndex = 238
        Me.Label4.Text = "Phase :"
        '
        'Btn_color
        '
        Me.Btn_color.BackColor = System.Drawing.Color.GhostWhite
        Me.Btn_color.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_color.FlatAppearance.BorderSize = 0
        Me.Btn_color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_color.Location = New System.Drawing.Point(209, 153)
        Me.Btn_color.Name = "Btn_color"
        Me.Btn_color.Size = New System.Drawing.Size(61, 19)
        Me.Btn_color.TabIndex = 119
        Me.Btn_color.UseVisualStyleBackColor = False
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel9.Controls.Add(Me.RB_select_or)
        Me.Panel9.Controls.Add(Me.RB_select_both)
        Me.Panel9.Controls.Add(Me.RB_select_disorientaion)
        Me.Panel9.Controls.Add(Me.RB_select_axis)
        Me.Panel9.Controls.Add(Me.Label17)
        Me.Panel9.Location = New System.Drawing.Point(3, 224)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(420, 83)
        Me.Panel9.TabIndex = 427
        '
        'RB_select_or
        '
        Me.RB_select_or.AutoSize = True
        Me.RB_select_or.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_select_or.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_select_or.Location = New System.Drawing.Point(210, 53)
        Me.RB_select_or.Name = "RB_select_or"
        Me.RB_select_or.Size = New System.Drawing.Size(149, 19)
        Me.RB_select_or.TabIndex = 249
        Me.RB_select_or.Text = "Axis OR Disorientation"
        Me.RB_select_or.UseVisualStyleBackColor = True
        '
        'RB_select_both
        '
        Me.RB_select_both.AutoSize = True
        Me.RB_select_both.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_select_both.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_select_both.Location = New System.Drawing.Point(47, 53)
        Me.RB_select_both.Name = "RB_select_both"
        Me.RB_select_both.Size = New System.Drawing.Size(157, 19)
        Me.RB_select_both.TabIndex = 249
        Me.RB_select_both.Text = "Axis AND Disorientation"
        Me.RB_select_both.UseVisualStyleBackColor = True
        '
        'RB_select_disorientaion
        '
        Me.RB_select_disorientaion.AutoSize = True
        Me.RB_select_disorientaion.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_select_disorientaion.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_select_disorientaion.Location = New System.Drawing.Point(210, 28)
        Me.RB_select_disorientaion.Name = "RB_select_disorientaion"
        Me.RB_select_disorientaion.Size = New System.Drawing.Size(103, 19)
        Me.RB_select_disorientaion.TabIndex = 249
        Me.RB_select_disorientaion.Text = "Disorientation"
        Me.RB_select_disorientaion.UseVisualStyleBackColor = True
        '
        'RB_select_axis
        '
        Me.RB_select_axis.AutoSize = True
        Me.RB_select_axis.Checked = True
        Me.RB_select_axis.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_select_axis.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_select_axis.Location = New System.Drawing.Point(47, 28)
        Me.RB_select_axis.Name = "RB_select_axis"
        Me.RB_select_axis.Size = New System.Drawing.Size(48, 19)
        Me.RB_select_axis.TabIndex = 249
        Me.RB_select_axis.TabStop = True
        Me.RB_select_axis.Text = "Axis"
        Me.RB_select_axis.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label17.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(420, 19)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "Select CSL on: "
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RB_TALLAZA_CUSTOM_THICKNESS
        '
        Me.RB_TALLAZA_CUSTOM_THICKNESS.AutoSize = True
        Me.RB_TALLAZA_CUSTOM_THICKNESS.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_TALLAZA_CUSTOM_THICKNESS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TALLAZA_CUSTOM_THICKNESS.Location = New System.Drawing.Point(214, 35)
        Me.RB_TALLAZA_CUSTOM_THICKNESS.Name = "RB_TALLAZA_CUSTOM_THICKNESS"
        Me.RB_TALLAZA_CUSTOM_THICKNESS.Size = New System.Drawing.Size(70, 19)
        Me.RB_TALLAZA_CUSTOM_THICKNESS.TabIndex = 264
        Me.RB_TALLAZA_CUSTOM_THICKNESS.Text = "Custom:"
        Me.RB_TALLAZA_CUSTOM_THICKNESS.UseVisualStyleBackColor = True
        '
        'RB_TALLAZA_DEFAUT_THICKNESS
        '
        Me.RB_TALLAZA_DEFAUT_THICKNESS.AutoSize = True
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Checked = True
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_TALLAZA_DEFAUT_THICKNESS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Location = New System.Drawing.Point(148, 35)
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Name = "RB_TALLAZA_DEFAUT_THICKNESS"
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Size = New System.Drawing.Size(65, 19)
        Me.RB_TALLAZA_DEFAUT_THICKNESS.TabIndex = 263
        Me.RB_TALLAZA_DEFAUT_THICKNESS.TabStop = True
        Me.RB_TALLAZA_DEFAUT_THICKNESS.Text = "Default"
        Me.RB_TALLAZA_DEFAUT_THICKNESS.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(16, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 15)
        Me.Label3.TabIndex = 262
        Me.Label3.Text = "Boundaries Thickness:"
        '
        'CSL_Detection
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1192, 729)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Chart_CSL)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel7)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "CSL_Detection"
        Me.Text = " - CSL Detection"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_CSL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.NUD_sizebound, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.NUD_axDes_w, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_axDes_u, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_AxeTolAng, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxAngle_par, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_axDes_v, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_min_angle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinAngle_par, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDPhase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
