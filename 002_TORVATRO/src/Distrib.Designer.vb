Partial Class Distrib
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l’aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l’aide de l’éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Distrib))
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsPngToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CB_minmax = New System.Windows.Forms.CheckBox()
        Me.CB_add_random = New System.Windows.Forms.CheckBox()
        Me.NUD_classes = New System.Windows.Forms.NumericUpDown()
        Me.RB_NBfrac = New System.Windows.Forms.RadioButton()
        Me.RB_volfrac = New System.Windows.Forms.RadioButton()
        Me.lbl_snap = New System.Windows.Forms.Label()
        Me.lbl_moy_abs = New System.Windows.Forms.Label()
        Me.lbl_moy = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Panel_KDE = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NUD_Bandwidth_KDE = New System.Windows.Forms.NumericUpDown()
        Me.CB_Kernel_Density_Estimation = New System.Windows.Forms.CheckBox()
        Me.CB_All_phases = New System.Windows.Forms.CheckBox()
        Me.CB_probability = New System.Windows.Forms.CheckBox()
        Me.CB_distrib_per_grain = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TreeView_distrib = New System.Windows.Forms.TreeView()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TB_min = New System.Windows.Forms.TextBox()
        Me.TB_max = New System.Windows.Forms.TextBox()
        Me.NUD_phase_distrib = New System.Windows.Forms.NumericUpDown()
        Me.NUD_interval = New System.Windows.Forms.NumericUpDown()
        Me.CB_interval = New System.Windows.Forms.CheckBox()
        Me.CB_Classes = New System.Windows.Forms.CheckBox()
        Me.btn_actu_res = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.RB_Histogram = New System.Windows.Forms.RadioButton()
        Me.RB_line = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.CartesianChart1 = New LiveCharts.WinForms.CartesianChart()
        Me.Btn_subset = New System.Windows.Forms.Button()
        Me.btn_show_onmap = New System.Windows.Forms.Button()
        Me.btn_snap_distrib = New System.Windows.Forms.Button()
        Me.btn_save_excel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RB_Cumulative = New System.Windows.Forms.RadioButton()
        Me.RB_Distribution = New System.Windows.Forms.RadioButton()
        Me.Panel_cumulative = New System.Windows.Forms.Panel()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.NUD_classes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel19.SuspendLayout()
        Me.Panel_KDE.SuspendLayout()
        CType(Me.NUD_Bandwidth_KDE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.NUD_phase_distrib, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_interval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel_cumulative.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 708)
        Me.Panel5.TabIndex = 393
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 707)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1299, 1)
        Me.Panel3.TabIndex = 394
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1299, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 707)
        Me.Panel4.TabIndex = 395
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.White
        Me.DataGridView1.Location = New System.Drawing.Point(975, 0)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.Size = New System.Drawing.Size(325, 701)
        Me.DataGridView1.TabIndex = 396
        Me.DataGridView1.Visible = False
        '
        'Column1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column1.HeaderText = "#1"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 50
        '
        'Column2
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.GreenYellow
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column2.HeaderText = "#2"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 50
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Chart1.BackColor = System.Drawing.Color.Transparent
        ChartArea2.AxisX.LabelAutoFitMaxFontSize = 12
        ChartArea2.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea2.AxisX.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.MinorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.LabelAutoFitMaxFontSize = 12
        ChartArea2.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea2.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.MinorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea2.BackColor = System.Drawing.Color.Transparent
        ChartArea2.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea2.BorderColor = System.Drawing.Color.Transparent
        ChartArea2.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea2.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea2)
        Me.Chart1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Chart1.Location = New System.Drawing.Point(670, 600)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(110, 88)
        Me.Chart1.TabIndex = 397
        Me.Chart1.Text = "Chart1"
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.Name = "Title1"
        Me.Chart1.Titles.Add(Title2)
        Me.Chart1.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToReportToolStripMenuItem, Me.SaveAsPngToolStripMenuItem, Me.ExportToExcelToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 70)
        '
        'AddToReportToolStripMenuItem
        '
        Me.AddToReportToolStripMenuItem.Name = "AddToReportToolStripMenuItem"
        Me.AddToReportToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AddToReportToolStripMenuItem.Text = "Add to report"
        '
        'SaveAsPngToolStripMenuItem
        '
        Me.SaveAsPngToolStripMenuItem.Name = "SaveAsPngToolStripMenuItem"
        Me.SaveAsPngToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SaveAsPngToolStripMenuItem.Text = "Save as Png"
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExportToExcelToolStripMenuItem.Text = "Export to Excel"
        '
        'CB_minmax
        '
        Me.CB_minmax.AutoSize = True
        Me.CB_minmax.BackColor = System.Drawing.Color.Transparent
        Me.CB_minmax.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_minmax.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_minmax.Location = New System.Drawing.Point(227, 5)
        Me.CB_minmax.Name = "CB_minmax"
        Me.CB_minmax.Size = New System.Drawing.Size(83, 19)
        Me.CB_minmax.TabIndex = 405
        Me.CB_minmax.Text = "Min / Max:"
        Me.CB_minmax.UseVisualStyleBackColor = False
        '
        'CB_add_random
        '
        Me.CB_add_random.AutoSize = True
        Me.CB_add_random.BackColor = System.Drawing.Color.Transparent
        Me.CB_add_random.Checked = True
        Me.CB_add_random.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_add_random.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_add_random.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_add_random.Location = New System.Drawing.Point(227, 31)
        Me.CB_add_random.Name = "CB_add_random"
        Me.CB_add_random.Size = New System.Drawing.Size(214, 19)
        Me.CB_add_random.TabIndex = 406
        Me.CB_add_random.Text = "Add Random Distribution of phase"
        Me.CB_add_random.UseVisualStyleBackColor = False
        Me.CB_add_random.Visible = False
        '
        'NUD_classes
        '
        Me.NUD_classes.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_classes.Enabled = False
        Me.NUD_classes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_classes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_classes.Location = New System.Drawing.Point(138, 3)
        Me.NUD_classes.Maximum = New Decimal(New Integer() {-1530494976, 232830, 0, 0})
        Me.NUD_classes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_classes.Name = "NUD_classes"
        Me.NUD_classes.Size = New System.Drawing.Size(71, 20)
        Me.NUD_classes.TabIndex = 402
        Me.NUD_classes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_classes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RB_NBfrac
        '
        Me.RB_NBfrac.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_NBfrac.AutoSize = True
        Me.RB_NBfrac.BackColor = System.Drawing.Color.Transparent
        Me.RB_NBfrac.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_NBfrac.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_NBfrac.Location = New System.Drawing.Point(114, 612)
        Me.RB_NBfrac.Name = "RB_NBfrac"
        Me.RB_NBfrac.Size = New System.Drawing.Size(74, 19)
        Me.RB_NBfrac.TabIndex = 401
        Me.RB_NBfrac.Text = "Number "
        Me.RB_NBfrac.UseVisualStyleBackColor = False
        '
        'RB_volfrac
        '
        Me.RB_volfrac.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_volfrac.AutoSize = True
        Me.RB_volfrac.BackColor = System.Drawing.Color.Transparent
        Me.RB_volfrac.Checked = True
        Me.RB_volfrac.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_volfrac.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_volfrac.Location = New System.Drawing.Point(9, 612)
        Me.RB_volfrac.Name = "RB_volfrac"
        Me.RB_volfrac.Size = New System.Drawing.Size(99, 19)
        Me.RB_volfrac.TabIndex = 400
        Me.RB_volfrac.TabStop = True
        Me.RB_volfrac.Text = "Area Fraction"
        Me.RB_volfrac.UseVisualStyleBackColor = False
        '
        'lbl_snap
        '
        Me.lbl_snap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_snap.AutoSize = True
        Me.lbl_snap.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_snap.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_snap.Location = New System.Drawing.Point(346, 669)
        Me.lbl_snap.Name = "lbl_snap"
        Me.lbl_snap.Size = New System.Drawing.Size(58, 15)
        Me.lbl_snap.TabIndex = 409
        Me.lbl_snap.Text = "Snapshot"
        Me.lbl_snap.Visible = False
        '
        'lbl_moy_abs
        '
        Me.lbl_moy_abs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_moy_abs.AutoSize = True
        Me.lbl_moy_abs.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_moy_abs.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_moy_abs.Location = New System.Drawing.Point(756, 683)
        Me.lbl_moy_abs.Name = "lbl_moy_abs"
        Me.lbl_moy_abs.Size = New System.Drawing.Size(285, 18)
        Me.lbl_moy_abs.TabIndex = 411
        Me.lbl_moy_abs.Text = "Moyenne: 45.252 - Standart Deviation: 12.125"
        Me.lbl_moy_abs.Visible = False
        '
        'lbl_moy
        '
        Me.lbl_moy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_moy.AutoSize = True
        Me.lbl_moy.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_moy.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_moy.Location = New System.Drawing.Point(473, 643)
        Me.lbl_moy.Name = "lbl_moy"
        Me.lbl_moy.Size = New System.Drawing.Size(310, 19)
        Me.lbl_moy.TabIndex = 410
        Me.lbl_moy.Text = "Moyenne: 45.252 - Standart Deviation: 12.125"
        Me.lbl_moy.Visible = False
        '
        'Panel19
        '
        Me.Panel19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel19.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel19.Controls.Add(Me.Panel_cumulative)
        Me.Panel19.Controls.Add(Me.Panel_KDE)
        Me.Panel19.Controls.Add(Me.CB_All_phases)
        Me.Panel19.Controls.Add(Me.CB_probability)
        Me.Panel19.Controls.Add(Me.CB_distrib_per_grain)
        Me.Panel19.Controls.Add(Me.Label5)
        Me.Panel19.Controls.Add(Me.TreeView_distrib)
        Me.Panel19.Controls.Add(Me.Label99)
        Me.Panel19.Controls.Add(Me.Button1)
        Me.Panel19.Controls.Add(Me.RB_volfrac)
        Me.Panel19.Controls.Add(Me.RB_NBfrac)
        Me.Panel19.Location = New System.Drawing.Point(5, 7)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(331, 694)
        Me.Panel19.TabIndex = 412
        '
        'Panel_KDE
        '
        Me.Panel_KDE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_KDE.Controls.Add(Me.Label3)
        Me.Panel_KDE.Controls.Add(Me.NUD_Bandwidth_KDE)
        Me.Panel_KDE.Controls.Add(Me.CB_Kernel_Density_Estimation)
        Me.Panel_KDE.Location = New System.Drawing.Point(4, 558)
        Me.Panel_KDE.Name = "Panel_KDE"
        Me.Panel_KDE.Size = New System.Drawing.Size(319, 51)
        Me.Panel_KDE.TabIndex = 452
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(23, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(178, 15)
        Me.Label3.TabIndex = 451
        Me.Label3.Text = "KDE BandWith kxinterval value"
        '
        'NUD_Bandwidth_KDE
        '
        Me.NUD_Bandwidth_KDE.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Bandwidth_KDE.DecimalPlaces = 1
        Me.NUD_Bandwidth_KDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Bandwidth_KDE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Bandwidth_KDE.Location = New System.Drawing.Point(206, 24)
        Me.NUD_Bandwidth_KDE.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Bandwidth_KDE.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Bandwidth_KDE.Name = "NUD_Bandwidth_KDE"
        Me.NUD_Bandwidth_KDE.Size = New System.Drawing.Size(65, 20)
        Me.NUD_Bandwidth_KDE.TabIndex = 450
        Me.NUD_Bandwidth_KDE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Bandwidth_KDE.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_Kernel_Density_Estimation
        '
        Me.CB_Kernel_Density_Estimation.AutoSize = True
        Me.CB_Kernel_Density_Estimation.BackColor = System.Drawing.Color.Transparent
        Me.CB_Kernel_Density_Estimation.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Kernel_Density_Estimation.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Kernel_Density_Estimation.Location = New System.Drawing.Point(5, 2)
        Me.CB_Kernel_Density_Estimation.Name = "CB_Kernel_Density_Estimation"
        Me.CB_Kernel_Density_Estimation.Size = New System.Drawing.Size(230, 19)
        Me.CB_Kernel_Density_Estimation.TabIndex = 449
        Me.CB_Kernel_Density_Estimation.Text = "Add Kernel Density Estimation (KDE)"
        Me.CB_Kernel_Density_Estimation.UseVisualStyleBackColor = False
        '
        'CB_All_phases
        '
        Me.CB_All_phases.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB_All_phases.AutoSize = True
        Me.CB_All_phases.BackColor = System.Drawing.Color.Transparent
        Me.CB_All_phases.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_All_phases.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_All_phases.Location = New System.Drawing.Point(233, 612)
        Me.CB_All_phases.Name = "CB_All_phases"
        Me.CB_All_phases.Size = New System.Drawing.Size(80, 19)
        Me.CB_All_phases.TabIndex = 448
        Me.CB_All_phases.Text = "All Phases"
        Me.CB_All_phases.UseVisualStyleBackColor = False
        '
        'CB_probability
        '
        Me.CB_probability.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB_probability.AutoSize = True
        Me.CB_probability.BackColor = System.Drawing.Color.Transparent
        Me.CB_probability.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_probability.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_probability.Location = New System.Drawing.Point(203, 535)
        Me.CB_probability.Name = "CB_probability"
        Me.CB_probability.Size = New System.Drawing.Size(82, 19)
        Me.CB_probability.TabIndex = 405
        Me.CB_probability.Text = "Probabilty"
        Me.CB_probability.UseVisualStyleBackColor = False
        '
        'CB_distrib_per_grain
        '
        Me.CB_distrib_per_grain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB_distrib_per_grain.AutoSize = True
        Me.CB_distrib_per_grain.BackColor = System.Drawing.Color.Transparent
        Me.CB_distrib_per_grain.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_distrib_per_grain.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_distrib_per_grain.Location = New System.Drawing.Point(7, 535)
        Me.CB_distrib_per_grain.Name = "CB_distrib_per_grain"
        Me.CB_distrib_per_grain.Size = New System.Drawing.Size(192, 19)
        Me.CB_distrib_per_grain.TabIndex = 405
        Me.CB_distrib_per_grain.Text = "take the average < per grain >"
        Me.CB_distrib_per_grain.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label5.Location = New System.Drawing.Point(6, 636)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(318, 51)
        Me.Label5.TabIndex = 447
        Me.Label5.Text = "This is a histogram, the integral is equal to 1, to get the sum = 100% don't forge" & _
    "t to multiply each values by the width of the classes (and by 100 !)."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TreeView_distrib
        '
        Me.TreeView_distrib.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView_distrib.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_distrib.CheckBoxes = True
        Me.TreeView_distrib.Font = New System.Drawing.Font("Candara", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_distrib.ForeColor = System.Drawing.Color.GhostWhite
        Me.TreeView_distrib.LineColor = System.Drawing.Color.White
        Me.TreeView_distrib.Location = New System.Drawing.Point(6, 23)
        Me.TreeView_distrib.Name = "TreeView_distrib"
        Me.TreeView_distrib.Size = New System.Drawing.Size(318, 476)
        Me.TreeView_distrib.TabIndex = 406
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
        Me.Label99.Size = New System.Drawing.Size(331, 19)
        Me.Label99.TabIndex = 42
        Me.Label99.Text = "Selection"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Button1.BackgroundImage = My.Resources.Resources.help
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(192, 609)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 25)
        Me.Button1.TabIndex = 399
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Controls.Add(Me.btn_actu_res)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Location = New System.Drawing.Point(342, 8)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(621, 95)
        Me.Panel6.TabIndex = 413
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.TB_min)
        Me.Panel7.Controls.Add(Me.TB_max)
        Me.Panel7.Controls.Add(Me.NUD_classes)
        Me.Panel7.Controls.Add(Me.NUD_phase_distrib)
        Me.Panel7.Controls.Add(Me.NUD_interval)
        Me.Panel7.Controls.Add(Me.CB_interval)
        Me.Panel7.Controls.Add(Me.CB_Classes)
        Me.Panel7.Controls.Add(Me.CB_minmax)
        Me.Panel7.Controls.Add(Me.CB_add_random)
        Me.Panel7.Location = New System.Drawing.Point(3, 28)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(529, 59)
        Me.Panel7.TabIndex = 410
        '
        'TB_min
        '
        Me.TB_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_min.Enabled = False
        Me.TB_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_min.Location = New System.Drawing.Point(311, 4)
        Me.TB_min.Name = "TB_min"
        Me.TB_min.Size = New System.Drawing.Size(75, 20)
        Me.TB_min.TabIndex = 411
        Me.TB_min.Text = "2.55e16"
        Me.TB_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_max
        '
        Me.TB_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_max.Enabled = False
        Me.TB_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_max.Location = New System.Drawing.Point(392, 4)
        Me.TB_max.Name = "TB_max"
        Me.TB_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_max.TabIndex = 412
        Me.TB_max.Text = "2.55e16"
        Me.TB_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_phase_distrib
        '
        Me.NUD_phase_distrib.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phase_distrib.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_phase_distrib.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phase_distrib.Location = New System.Drawing.Point(443, 31)
        Me.NUD_phase_distrib.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_phase_distrib.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_distrib.Name = "NUD_phase_distrib"
        Me.NUD_phase_distrib.Size = New System.Drawing.Size(59, 20)
        Me.NUD_phase_distrib.TabIndex = 401
        Me.NUD_phase_distrib.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phase_distrib.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_distrib.Visible = False
        '
        'NUD_interval
        '
        Me.NUD_interval.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_interval.DecimalPlaces = 5
        Me.NUD_interval.Enabled = False
        Me.NUD_interval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_interval.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_interval.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_interval.Location = New System.Drawing.Point(117, 30)
        Me.NUD_interval.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_interval.Minimum = New Decimal(New Integer() {1661992960, 1808227885, 5, -2147483648})
        Me.NUD_interval.Name = "NUD_interval"
        Me.NUD_interval.Size = New System.Drawing.Size(92, 20)
        Me.NUD_interval.TabIndex = 404
        Me.NUD_interval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_interval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_interval
        '
        Me.CB_interval.AutoSize = True
        Me.CB_interval.BackColor = System.Drawing.Color.Transparent
        Me.CB_interval.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_interval.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_interval.Location = New System.Drawing.Point(9, 30)
        Me.CB_interval.Name = "CB_interval"
        Me.CB_interval.Size = New System.Drawing.Size(109, 19)
        Me.CB_interval.TabIndex = 405
        Me.CB_interval.Text = "Intervals value:"
        Me.CB_interval.UseVisualStyleBackColor = False
        '
        'CB_Classes
        '
        Me.CB_Classes.AutoSize = True
        Me.CB_Classes.BackColor = System.Drawing.Color.Transparent
        Me.CB_Classes.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Classes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Classes.Location = New System.Drawing.Point(9, 4)
        Me.CB_Classes.Name = "CB_Classes"
        Me.CB_Classes.Size = New System.Drawing.Size(129, 19)
        Me.CB_Classes.TabIndex = 405
        Me.CB_Classes.Text = "Number of classes:"
        Me.CB_Classes.UseVisualStyleBackColor = False
        '
        'btn_actu_res
        '
        Me.btn_actu_res.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_actu_res.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_actu_res.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_actu_res.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_actu_res.FlatAppearance.BorderSize = 0
        Me.btn_actu_res.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_actu_res.Location = New System.Drawing.Point(535, 19)
        Me.btn_actu_res.Name = "btn_actu_res"
        Me.btn_actu_res.Size = New System.Drawing.Size(86, 76)
        Me.btn_actu_res.TabIndex = 408
        Me.btn_actu_res.UseVisualStyleBackColor = False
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
        Me.Label1.Size = New System.Drawing.Size(621, 19)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Options"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label20.Location = New System.Drawing.Point(821, 683)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(117, 15)
        Me.Label20.TabIndex = 445
        Me.Label20.Text = "leave 0 for all phases"
        Me.Label20.Visible = False
        '
        'Label93
        '
        Me.Label93.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label93.Location = New System.Drawing.Point(854, 683)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(42, 15)
        Me.Label93.TabIndex = 402
        Me.Label93.Text = "Phase:"
        Me.Label93.Visible = False
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel8.Controls.Add(Me.RB_Histogram)
        Me.Panel8.Controls.Add(Me.RB_line)
        Me.Panel8.Location = New System.Drawing.Point(759, 654)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(203, 29)
        Me.Panel8.TabIndex = 446
        Me.Panel8.Visible = False
        '
        'RB_Histogram
        '
        Me.RB_Histogram.AutoSize = True
        Me.RB_Histogram.BackColor = System.Drawing.Color.Transparent
        Me.RB_Histogram.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Histogram.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Histogram.Location = New System.Drawing.Point(65, 7)
        Me.RB_Histogram.Name = "RB_Histogram"
        Me.RB_Histogram.Size = New System.Drawing.Size(82, 19)
        Me.RB_Histogram.TabIndex = 401
        Me.RB_Histogram.Text = "Histogram"
        Me.RB_Histogram.UseVisualStyleBackColor = False
        '
        'RB_line
        '
        Me.RB_line.AutoSize = True
        Me.RB_line.BackColor = System.Drawing.Color.Transparent
        Me.RB_line.Checked = True
        Me.RB_line.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_line.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_line.Location = New System.Drawing.Point(9, 7)
        Me.RB_line.Name = "RB_line"
        Me.RB_line.Size = New System.Drawing.Size(48, 19)
        Me.RB_line.TabIndex = 401
        Me.RB_line.TabStop = True
        Me.RB_line.Text = "Line"
        Me.RB_line.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(879, 633)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 15)
        Me.Label2.TabIndex = 409
        Me.Label2.Text = "Show"
        Me.Label2.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(927, 633)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 409
        Me.Label4.Text = "Subset"
        Me.Label4.Visible = False
        '
        'CartesianChart1
        '
        Me.CartesianChart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CartesianChart1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.CartesianChart1.Location = New System.Drawing.Point(342, 109)
        Me.CartesianChart1.Name = "CartesianChart1"
        Me.CartesianChart1.Size = New System.Drawing.Size(621, 514)
        Me.CartesianChart1.TabIndex = 414
        Me.CartesianChart1.Text = "CartesianChart1"
        Me.CartesianChart1.Visible = False
        '
        'Btn_subset
        '
        Me.Btn_subset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Btn_subset.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_subset.BackgroundImage = My.Resources.Resources.box_remove_bleu
        Me.Btn_subset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_subset.FlatAppearance.BorderSize = 0
        Me.Btn_subset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_subset.ForeColor = System.Drawing.Color.White
        Me.Btn_subset.Location = New System.Drawing.Point(937, 604)
        Me.Btn_subset.Name = "Btn_subset"
        Me.Btn_subset.Size = New System.Drawing.Size(25, 25)
        Me.Btn_subset.TabIndex = 408
        Me.Btn_subset.UseVisualStyleBackColor = False
        Me.Btn_subset.Visible = False
        '
        'btn_show_onmap
        '
        Me.btn_show_onmap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_show_onmap.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_show_onmap.BackgroundImage = My.Resources.Resources.binoculars
        Me.btn_show_onmap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_show_onmap.FlatAppearance.BorderSize = 0
        Me.btn_show_onmap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_show_onmap.ForeColor = System.Drawing.Color.White
        Me.btn_show_onmap.Location = New System.Drawing.Point(885, 604)
        Me.btn_show_onmap.Name = "btn_show_onmap"
        Me.btn_show_onmap.Size = New System.Drawing.Size(25, 25)
        Me.btn_show_onmap.TabIndex = 408
        Me.btn_show_onmap.UseVisualStyleBackColor = False
        Me.btn_show_onmap.Visible = False
        '
        'btn_snap_distrib
        '
        Me.btn_snap_distrib.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_snap_distrib.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_snap_distrib.BackgroundImage = My.Resources.Resources.camera2
        Me.btn_snap_distrib.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_snap_distrib.FlatAppearance.BorderSize = 0
        Me.btn_snap_distrib.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_snap_distrib.ForeColor = System.Drawing.Color.White
        Me.btn_snap_distrib.Location = New System.Drawing.Point(359, 639)
        Me.btn_snap_distrib.Name = "btn_snap_distrib"
        Me.btn_snap_distrib.Size = New System.Drawing.Size(28, 24)
        Me.btn_snap_distrib.TabIndex = 408
        Me.btn_snap_distrib.UseVisualStyleBackColor = False
        Me.btn_snap_distrib.Visible = False
        '
        'btn_save_excel
        '
        Me.btn_save_excel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_save_excel.BackColor = System.Drawing.Color.Transparent
        Me.btn_save_excel.BackgroundImage = My.Resources.Resources.excel
        Me.btn_save_excel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_save_excel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_save_excel.FlatAppearance.BorderSize = 0
        Me.btn_save_excel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_save_excel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_save_excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save_excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save_excel.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_save_excel.Location = New System.Drawing.Point(425, 639)
        Me.btn_save_excel.Name = "btn_save_excel"
        Me.btn_save_excel.Size = New System.Drawing.Size(25, 25)
        Me.btn_save_excel.TabIndex = 561
        Me.ToolTip1.SetToolTip(Me.btn_save_excel, "Export to Excel file")
        Me.btn_save_excel.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.SeaGreen
        Me.Label6.Location = New System.Drawing.Point(411, 669)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 15)
        Me.Label6.TabIndex = 409
        Me.Label6.Text = "to Excel"
        '
        'RB_Cumulative
        '
        Me.RB_Cumulative.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_Cumulative.AutoSize = True
        Me.RB_Cumulative.BackColor = System.Drawing.Color.Transparent
        Me.RB_Cumulative.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Cumulative.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Cumulative.Location = New System.Drawing.Point(99, 4)
        Me.RB_Cumulative.Name = "RB_Cumulative"
        Me.RB_Cumulative.Size = New System.Drawing.Size(87, 19)
        Me.RB_Cumulative.TabIndex = 562
        Me.RB_Cumulative.Text = "Cumulative"
        Me.RB_Cumulative.UseVisualStyleBackColor = False
        '
        'RB_Distribution
        '
        Me.RB_Distribution.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_Distribution.AutoSize = True
        Me.RB_Distribution.BackColor = System.Drawing.Color.Transparent
        Me.RB_Distribution.Checked = True
        Me.RB_Distribution.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Distribution.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Distribution.Location = New System.Drawing.Point(3, 4)
        Me.RB_Distribution.Name = "RB_Distribution"
        Me.RB_Distribution.Size = New System.Drawing.Size(90, 19)
        Me.RB_Distribution.TabIndex = 563
        Me.RB_Distribution.TabStop = True
        Me.RB_Distribution.Text = "Distribution"
        Me.RB_Distribution.UseVisualStyleBackColor = False
        '
        'Panel_cumulative
        '
        Me.Panel_cumulative.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_cumulative.Controls.Add(Me.RB_Distribution)
        Me.Panel_cumulative.Controls.Add(Me.RB_Cumulative)
        Me.Panel_cumulative.Location = New System.Drawing.Point(4, 501)
        Me.Panel_cumulative.Name = "Panel_cumulative"
        Me.Panel_cumulative.Size = New System.Drawing.Size(319, 29)
        Me.Panel_cumulative.TabIndex = 564
        '
        'Distrib
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1300, 708)
        Me.Controls.Add(Me.btn_save_excel)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label93)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Btn_subset)
        Me.Controls.Add(Me.btn_show_onmap)
        Me.Controls.Add(Me.CartesianChart1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.lbl_moy_abs)
        Me.Controls.Add(Me.lbl_moy)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lbl_snap)
        Me.Controls.Add(Me.btn_snap_distrib)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Distrib"
        Me.Text = "- Distributions"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.NUD_classes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel_KDE.ResumeLayout(False)
        Me.Panel_KDE.PerformLayout()
        CType(Me.NUD_Bandwidth_KDE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.NUD_phase_distrib, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_interval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel_cumulative.ResumeLayout(False)
        Me.Panel_cumulative.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
