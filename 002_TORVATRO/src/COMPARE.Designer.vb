Partial Class COMPARE
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(COMPARE))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.DataGridView_compare_1 = New System.Windows.Forms.DataGridView()
        Me.Chart3_compare = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel_Textures_Options = New System.Windows.Forms.Panel()
        Me.NUD_Phase_Compare = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.NUD_Isotropic_Part_Compare = New System.Windows.Forms.NumericUpDown()
        Me.CB_Sample_Sym_Compare = New System.Windows.Forms.ComboBox()
        Me.Label382 = New System.Windows.Forms.Label()
        Me.NUD_Gauss_Compare = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Box_Compare = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rang_pair_Compare = New System.Windows.Forms.NumericUpDown()
        Me.Label384 = New System.Windows.Forms.Label()
        Me.Label385 = New System.Windows.Forms.Label()
        Me.CB_method_compare = New System.Windows.Forms.ComboBox()
        Me.Label386 = New System.Windows.Forms.Label()
        Me.Label387 = New System.Windows.Forms.Label()
        Me.Label388 = New System.Windows.Forms.Label()
        Me.Label389 = New System.Windows.Forms.Label()
        Me.NUD_rang_impair_Compare = New System.Windows.Forms.NumericUpDown()
        Me.Label_Textures_Options = New System.Windows.Forms.Label()
        Me.CB_Convolution_Viet = New System.Windows.Forms.CheckBox()
        Me.Btn_Compare_Exe = New System.Windows.Forms.Button()
        Me.Panel_Results = New System.Windows.Forms.Panel()
        Me.Label319 = New System.Windows.Forms.Label()
        Me.Label_Results = New System.Windows.Forms.Label()
        Me.Label329 = New System.Windows.Forms.Label()
        Me.Label328 = New System.Windows.Forms.Label()
        Me.Label332 = New System.Windows.Forms.Label()
        Me.Label331 = New System.Windows.Forms.Label()
        Me.Label330 = New System.Windows.Forms.Label()
        Me.lbl_data2 = New System.Windows.Forms.Label()
        Me.lbl_data1 = New System.Windows.Forms.Label()
        Me.btn_data2 = New System.Windows.Forms.Button()
        Me.btn_data1 = New System.Windows.Forms.Button()
        Me.OpenFileDialog_discretization = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenuStrip_Compare = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStrip_Compare_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_Compare_Clipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_Compare_Add_Report = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_videohelp = New System.Windows.Forms.Button()
        Me.Panel_Options = New System.Windows.Forms.Panel()
        Me.Panel_best_rot = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUD_phi2_stp = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi2_max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi0_stp = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi2_min = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi0_max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi1_stp = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi0_min = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi1_max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi1_min = New System.Windows.Forms.NumericUpDown()
        Me.Label_Options = New System.Windows.Forms.Label()
        Me.CB_create_Corr_Coeff_file = New System.Windows.Forms.CheckBox()
        Me.Combo_dataset_type_1 = New System.Windows.Forms.ComboBox()
        Me.Combo_dataset_type_2 = New System.Windows.Forms.ComboBox()
        Me.Panel_Export_TXT = New System.Windows.Forms.Panel()
        Me.CB_Export_D_ODF_Abs = New System.Windows.Forms.CheckBox()
        Me.CB_Export_D_ODF_2 = New System.Windows.Forms.CheckBox()
        Me.CB_Export_D_ODF = New System.Windows.Forms.CheckBox()
        Me.Label_Export_TXT = New System.Windows.Forms.Label()
        Me.ToolTip_Compare = New System.Windows.Forms.ToolTip(Me.components)
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        CType(Me.DataGridView_compare_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart3_compare, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Textures_Options.SuspendLayout()
        CType(Me.NUD_Phase_Compare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Isotropic_Part_Compare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Gauss_Compare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Box_Compare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rang_pair_Compare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rang_impair_Compare, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Results.SuspendLayout()
        Me.ContextMenuStrip_Compare.SuspendLayout()
        Me.Panel_Options.SuspendLayout()
        Me.Panel_best_rot.SuspendLayout()
        CType(Me.NUD_phi2_stp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi2_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi0_stp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi2_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi0_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi1_stp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi0_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi1_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi1_min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Export_TXT.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1170, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 794)
        Me.Panel4.TabIndex = 461
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 794)
        Me.Panel5.TabIndex = 462
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 793)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1169, 1)
        Me.Panel6.TabIndex = 463
        '
        'DataGridView_compare_1
        '
        Me.DataGridView_compare_1.AllowUserToAddRows = False
        Me.DataGridView_compare_1.AllowUserToDeleteRows = False
        Me.DataGridView_compare_1.AllowUserToResizeColumns = False
        Me.DataGridView_compare_1.AllowUserToResizeRows = False
        Me.DataGridView_compare_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_compare_1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView_compare_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_compare_1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView_compare_1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        DataGridViewCellStyle30.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_compare_1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridView_compare_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_compare_1.DefaultCellStyle = DataGridViewCellStyle31
        Me.DataGridView_compare_1.EnableHeadersVisualStyles = False
        Me.DataGridView_compare_1.GridColor = System.Drawing.Color.White
        Me.DataGridView_compare_1.Location = New System.Drawing.Point(299, 546)
        Me.DataGridView_compare_1.Name = "DataGridView_compare_1"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        DataGridViewCellStyle32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_compare_1.RowHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me.DataGridView_compare_1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView_compare_1.RowsDefaultCellStyle = DataGridViewCellStyle33
        Me.DataGridView_compare_1.Size = New System.Drawing.Size(836, 120)
        Me.DataGridView_compare_1.TabIndex = 510
        '
        'Chart3_compare
        '
        Me.Chart3_compare.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart3_compare.BackColor = System.Drawing.Color.Transparent
        ChartArea5.AxisX.IsLabelAutoFit = False
        ChartArea5.AxisX.LabelAutoFitMinFontSize = 5
        ChartArea5.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Honeydew
        ChartArea5.AxisX.LineColor = System.Drawing.Color.Honeydew
        ChartArea5.AxisX.MajorGrid.LineColor = System.Drawing.Color.Honeydew
        ChartArea5.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea5.AxisX.MajorTickMark.LineColor = System.Drawing.Color.Honeydew
        ChartArea5.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisX.TitleForeColor = System.Drawing.Color.Honeydew
        ChartArea5.AxisX2.LineColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(202, Byte), Integer))
        ChartArea5.AxisY.IsLabelAutoFit = False
        ChartArea5.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisY.LineColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisY.MajorGrid.Enabled = False
        ChartArea5.AxisY.MajorGrid.LineColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea5.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        ChartArea5.AxisY.TitleForeColor = System.Drawing.Color.GreenYellow
        ChartArea5.AxisY2.IsLabelAutoFit = False
        ChartArea5.AxisY2.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea5.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea5.AxisY2.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea5.AxisY2.MajorGrid.Enabled = False
        ChartArea5.AxisY2.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea5.AxisY2.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea5.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea5.AxisY2.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated270
        ChartArea5.AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        ChartArea5.AxisY2.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea5.BackColor = System.Drawing.Color.Transparent
        ChartArea5.Name = "ChartArea1"
        Me.Chart3_compare.ChartAreas.Add(ChartArea5)
        Me.Chart3_compare.ContextMenuStrip = Me.ContextMenuStrip_Compare
        Me.Chart3_compare.Location = New System.Drawing.Point(284, 77)
        Me.Chart3_compare.Name = "Chart3_compare"
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series5.MarkerBorderWidth = 5
        Series5.Name = "Series1"
        Me.Chart3_compare.Series.Add(Series5)
        Me.Chart3_compare.Size = New System.Drawing.Size(875, 482)
        Me.Chart3_compare.TabIndex = 509
        Me.Chart3_compare.Text = "Chart3"
        '
        'Panel_Textures_Options
        '
        Me.Panel_Textures_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Textures_Options.Controls.Add(Me.NUD_Phase_Compare)
        Me.Panel_Textures_Options.Controls.Add(Me.Label44)
        Me.Panel_Textures_Options.Controls.Add(Me.NUD_Isotropic_Part_Compare)
        Me.Panel_Textures_Options.Controls.Add(Me.CB_Sample_Sym_Compare)
        Me.Panel_Textures_Options.Controls.Add(Me.Label382)
        Me.Panel_Textures_Options.Controls.Add(Me.NUD_Gauss_Compare)
        Me.Panel_Textures_Options.Controls.Add(Me.NUD_Box_Compare)
        Me.Panel_Textures_Options.Controls.Add(Me.NUD_rang_pair_Compare)
        Me.Panel_Textures_Options.Controls.Add(Me.Label384)
        Me.Panel_Textures_Options.Controls.Add(Me.Label385)
        Me.Panel_Textures_Options.Controls.Add(Me.CB_method_compare)
        Me.Panel_Textures_Options.Controls.Add(Me.Label386)
        Me.Panel_Textures_Options.Controls.Add(Me.Label387)
        Me.Panel_Textures_Options.Controls.Add(Me.Label388)
        Me.Panel_Textures_Options.Controls.Add(Me.Label389)
        Me.Panel_Textures_Options.Controls.Add(Me.NUD_rang_impair_Compare)
        Me.Panel_Textures_Options.Controls.Add(Me.Label_Textures_Options)
        Me.Panel_Textures_Options.Location = New System.Drawing.Point(3, 158)
        Me.Panel_Textures_Options.Name = "Panel_Textures_Options"
        Me.Panel_Textures_Options.Size = New System.Drawing.Size(270, 219)
        Me.Panel_Textures_Options.TabIndex = 508
        '
        'NUD_Phase_Compare
        '
        Me.NUD_Phase_Compare.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Phase_Compare.Enabled = False
        Me.NUD_Phase_Compare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Phase_Compare.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Phase_Compare.Location = New System.Drawing.Point(202, 180)
        Me.NUD_Phase_Compare.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Phase_Compare.Name = "NUD_Phase_Compare"
        Me.NUD_Phase_Compare.Size = New System.Drawing.Size(53, 20)
        Me.NUD_Phase_Compare.TabIndex = 143
        Me.NUD_Phase_Compare.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Phase_Compare.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Phase_Compare.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(199, 168)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(42, 15)
        Me.Label44.TabIndex = 144
        Me.Label44.Text = "Phase:"
        Me.Label44.Visible = False
        '
        'NUD_Isotropic_Part_Compare
        '
        Me.NUD_Isotropic_Part_Compare.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Isotropic_Part_Compare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Isotropic_Part_Compare.DecimalPlaces = 2
        Me.NUD_Isotropic_Part_Compare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Isotropic_Part_Compare.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Isotropic_Part_Compare.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Isotropic_Part_Compare.Location = New System.Drawing.Point(132, 185)
        Me.NUD_Isotropic_Part_Compare.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Isotropic_Part_Compare.Name = "NUD_Isotropic_Part_Compare"
        Me.NUD_Isotropic_Part_Compare.Size = New System.Drawing.Size(53, 20)
        Me.NUD_Isotropic_Part_Compare.TabIndex = 141
        Me.NUD_Isotropic_Part_Compare.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_Sample_Sym_Compare
        '
        Me.CB_Sample_Sym_Compare.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Sample_Sym_Compare.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Sample_Sym_Compare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Sample_Sym_Compare.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Sample_Sym_Compare.FormattingEnabled = True
        Me.CB_Sample_Sym_Compare.Items.AddRange(New Object() {"Triclinic", "Monoclinic / X", "Monoclinic / Y", "Monoclinic / Z", "Orthorhombic", "Axisymmetric / Z"})
        Me.CB_Sample_Sym_Compare.Location = New System.Drawing.Point(132, 30)
        Me.CB_Sample_Sym_Compare.Name = "CB_Sample_Sym_Compare"
        Me.CB_Sample_Sym_Compare.Size = New System.Drawing.Size(111, 21)
        Me.CB_Sample_Sym_Compare.TabIndex = 136
        '
        'Label382
        '
        Me.Label382.AutoSize = True
        Me.Label382.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label382.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label382.Location = New System.Drawing.Point(20, 32)
        Me.Label382.Name = "Label382"
        Me.Label382.Size = New System.Drawing.Size(108, 15)
        Me.Label382.TabIndex = 123
        Me.Label382.Text = "Sample symmetry:"
        '
        'NUD_Gauss_Compare
        '
        Me.NUD_Gauss_Compare.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Gauss_Compare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Gauss_Compare.DecimalPlaces = 1
        Me.NUD_Gauss_Compare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Gauss_Compare.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Gauss_Compare.Location = New System.Drawing.Point(132, 160)
        Me.NUD_Gauss_Compare.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Gauss_Compare.Name = "NUD_Gauss_Compare"
        Me.NUD_Gauss_Compare.Size = New System.Drawing.Size(53, 20)
        Me.NUD_Gauss_Compare.TabIndex = 133
        Me.NUD_Gauss_Compare.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Gauss_Compare.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NUD_Box_Compare
        '
        Me.NUD_Box_Compare.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Box_Compare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Box_Compare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Box_Compare.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Box_Compare.Location = New System.Drawing.Point(132, 84)
        Me.NUD_Box_Compare.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Box_Compare.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Box_Compare.Name = "NUD_Box_Compare"
        Me.NUD_Box_Compare.Size = New System.Drawing.Size(53, 20)
        Me.NUD_Box_Compare.TabIndex = 132
        Me.NUD_Box_Compare.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Box_Compare.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_rang_pair_Compare
        '
        Me.NUD_rang_pair_Compare.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rang_pair_Compare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rang_pair_Compare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rang_pair_Compare.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rang_pair_Compare.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_rang_pair_Compare.Location = New System.Drawing.Point(132, 110)
        Me.NUD_rang_pair_Compare.Maximum = New Decimal(New Integer() {46, 0, 0, 0})
        Me.NUD_rang_pair_Compare.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_rang_pair_Compare.Name = "NUD_rang_pair_Compare"
        Me.NUD_rang_pair_Compare.Size = New System.Drawing.Size(53, 20)
        Me.NUD_rang_pair_Compare.TabIndex = 135
        Me.NUD_rang_pair_Compare.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rang_pair_Compare.Value = New Decimal(New Integer() {22, 0, 0, 0})
        '
        'Label384
        '
        Me.Label384.AutoSize = True
        Me.Label384.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label384.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label384.Location = New System.Drawing.Point(10, 110)
        Me.Label384.Name = "Label384"
        Me.Label384.Size = New System.Drawing.Size(118, 15)
        Me.Label384.TabIndex = 126
        Me.Label384.Text = "Development EVEN:"
        '
        'Label385
        '
        Me.Label385.AutoSize = True
        Me.Label385.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label385.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label385.Location = New System.Drawing.Point(12, 58)
        Me.Label385.Name = "Label385"
        Me.Label385.Size = New System.Drawing.Size(116, 15)
        Me.Label385.TabIndex = 125
        Me.Label385.Text = "Calculation Method:"
        '
        'CB_method_compare
        '
        Me.CB_method_compare.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_method_compare.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_method_compare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_method_compare.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_method_compare.FormattingEnabled = True
        Me.CB_method_compare.Items.AddRange(New Object() {"Boxing + C-coefficients", "C-coefficients", "Direct Method"})
        Me.CB_method_compare.Location = New System.Drawing.Point(132, 57)
        Me.CB_method_compare.Name = "CB_method_compare"
        Me.CB_method_compare.Size = New System.Drawing.Size(111, 21)
        Me.CB_method_compare.TabIndex = 137
        '
        'Label386
        '
        Me.Label386.AutoSize = True
        Me.Label386.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label386.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label386.Location = New System.Drawing.Point(18, 160)
        Me.Label386.Name = "Label386"
        Me.Label386.Size = New System.Drawing.Size(110, 15)
        Me.Label386.TabIndex = 127
        Me.Label386.Text = "Gaussian width (°):"
        '
        'Label387
        '
        Me.Label387.AutoSize = True
        Me.Label387.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label387.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label387.Location = New System.Drawing.Point(12, 84)
        Me.Label387.Name = "Label387"
        Me.Label387.Size = New System.Drawing.Size(116, 15)
        Me.Label387.TabIndex = 124
        Me.Label387.Text = "Boxes size (1 - 15°):"
        '
        'Label388
        '
        Me.Label388.AutoSize = True
        Me.Label388.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label388.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label388.Location = New System.Drawing.Point(47, 185)
        Me.Label388.Name = "Label388"
        Me.Label388.Size = New System.Drawing.Size(81, 15)
        Me.Label388.TabIndex = 129
        Me.Label388.Text = "Isotropic Part:"
        '
        'Label389
        '
        Me.Label389.AutoSize = True
        Me.Label389.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label389.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label389.Location = New System.Drawing.Point(15, 135)
        Me.Label389.Name = "Label389"
        Me.Label389.Size = New System.Drawing.Size(113, 15)
        Me.Label389.TabIndex = 128
        Me.Label389.Text = "Development ODD:"
        '
        'NUD_rang_impair_Compare
        '
        Me.NUD_rang_impair_Compare.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rang_impair_Compare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rang_impair_Compare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rang_impair_Compare.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rang_impair_Compare.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_rang_impair_Compare.Location = New System.Drawing.Point(132, 135)
        Me.NUD_rang_impair_Compare.Maximum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.NUD_rang_impair_Compare.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_rang_impair_Compare.Name = "NUD_rang_impair_Compare"
        Me.NUD_rang_impair_Compare.Size = New System.Drawing.Size(53, 20)
        Me.NUD_rang_impair_Compare.TabIndex = 131
        Me.NUD_rang_impair_Compare.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rang_impair_Compare.Value = New Decimal(New Integer() {21, 0, 0, 0})
        '
        'Label_Textures_Options
        '
        Me.Label_Textures_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Textures_Options.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Textures_Options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Textures_Options.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Textures_Options.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Textures_Options.Location = New System.Drawing.Point(0, 0)
        Me.Label_Textures_Options.Name = "Label_Textures_Options"
        Me.Label_Textures_Options.Size = New System.Drawing.Size(270, 19)
        Me.Label_Textures_Options.TabIndex = 42
        Me.Label_Textures_Options.Text = "Textures Options"
        Me.Label_Textures_Options.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_Convolution_Viet
        '
        Me.CB_Convolution_Viet.AutoSize = True
        Me.CB_Convolution_Viet.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Convolution_Viet.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Convolution_Viet.Location = New System.Drawing.Point(28, 27)
        Me.CB_Convolution_Viet.Name = "CB_Convolution_Viet"
        Me.CB_Convolution_Viet.Size = New System.Drawing.Size(157, 18)
        Me.CB_Convolution_Viet.TabIndex = 145
        Me.CB_Convolution_Viet.Text = "Best Correlation Rotation"
        Me.CB_Convolution_Viet.UseVisualStyleBackColor = True
        '
        'Btn_Compare_Exe
        '
        Me.Btn_Compare_Exe.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Compare_Exe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Compare_Exe.Enabled = False
        Me.Btn_Compare_Exe.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Compare_Exe.FlatAppearance.BorderSize = 0
        Me.Btn_Compare_Exe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Compare_Exe.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Compare_Exe.Location = New System.Drawing.Point(9, 65)
        Me.Btn_Compare_Exe.Name = "Btn_Compare_Exe"
        Me.Btn_Compare_Exe.Size = New System.Drawing.Size(270, 24)
        Me.Btn_Compare_Exe.TabIndex = 142
        Me.Btn_Compare_Exe.Text = "Run Correlation"
        Me.Btn_Compare_Exe.UseVisualStyleBackColor = False
        '
        'Panel_Results
        '
        Me.Panel_Results.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Results.Controls.Add(Me.Label319)
        Me.Panel_Results.Controls.Add(Me.Label_Results)
        Me.Panel_Results.Controls.Add(Me.Label329)
        Me.Panel_Results.Controls.Add(Me.Label328)
        Me.Panel_Results.Controls.Add(Me.Label332)
        Me.Panel_Results.Controls.Add(Me.Label331)
        Me.Panel_Results.Controls.Add(Me.Label330)
        Me.Panel_Results.Location = New System.Drawing.Point(3, 383)
        Me.Panel_Results.Name = "Panel_Results"
        Me.Panel_Results.Size = New System.Drawing.Size(270, 171)
        Me.Panel_Results.TabIndex = 506
        '
        'Label319
        '
        Me.Label319.AutoSize = True
        Me.Label319.BackColor = System.Drawing.Color.Transparent
        Me.Label319.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label319.ForeColor = System.Drawing.Color.Honeydew
        Me.Label319.Location = New System.Drawing.Point(14, 145)
        Me.Label319.Name = "Label319"
        Me.Label319.Size = New System.Drawing.Size(125, 15)
        Me.Label319.TabIndex = 267
        Me.Label319.Text = "Texture Index data 2:"
        Me.Label319.Visible = False
        '
        'Label_Results
        '
        Me.Label_Results.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Results.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Results.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Results.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Results.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Results.Location = New System.Drawing.Point(0, 0)
        Me.Label_Results.Name = "Label_Results"
        Me.Label_Results.Size = New System.Drawing.Size(270, 19)
        Me.Label_Results.TabIndex = 42
        Me.Label_Results.Text = "Results"
        Me.Label_Results.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label329
        '
        Me.Label329.AutoSize = True
        Me.Label329.BackColor = System.Drawing.Color.Transparent
        Me.Label329.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label329.ForeColor = System.Drawing.Color.Honeydew
        Me.Label329.Location = New System.Drawing.Point(14, 97)
        Me.Label329.Name = "Label329"
        Me.Label329.Size = New System.Drawing.Size(125, 15)
        Me.Label329.TabIndex = 255
        Me.Label329.Text = "Texture Index data 2:"
        Me.Label329.Visible = False
        '
        'Label328
        '
        Me.Label328.AutoSize = True
        Me.Label328.BackColor = System.Drawing.Color.Transparent
        Me.Label328.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label328.ForeColor = System.Drawing.Color.Honeydew
        Me.Label328.Location = New System.Drawing.Point(14, 121)
        Me.Label328.Name = "Label328"
        Me.Label328.Size = New System.Drawing.Size(125, 15)
        Me.Label328.TabIndex = 255
        Me.Label328.Text = "Texture Index data 2:"
        Me.Label328.Visible = False
        '
        'Label332
        '
        Me.Label332.AutoSize = True
        Me.Label332.BackColor = System.Drawing.Color.Transparent
        Me.Label332.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label332.ForeColor = System.Drawing.Color.Honeydew
        Me.Label332.Location = New System.Drawing.Point(14, 25)
        Me.Label332.Name = "Label332"
        Me.Label332.Size = New System.Drawing.Size(124, 15)
        Me.Label332.TabIndex = 254
        Me.Label332.Text = "Texture Index data 1:"
        Me.Label332.Visible = False
        '
        'Label331
        '
        Me.Label331.AutoSize = True
        Me.Label331.BackColor = System.Drawing.Color.Transparent
        Me.Label331.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label331.ForeColor = System.Drawing.Color.Honeydew
        Me.Label331.Location = New System.Drawing.Point(14, 49)
        Me.Label331.Name = "Label331"
        Me.Label331.Size = New System.Drawing.Size(125, 15)
        Me.Label331.TabIndex = 255
        Me.Label331.Text = "Texture Index data 2:"
        Me.Label331.Visible = False
        '
        'Label330
        '
        Me.Label330.AutoSize = True
        Me.Label330.BackColor = System.Drawing.Color.Transparent
        Me.Label330.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label330.ForeColor = System.Drawing.Color.Honeydew
        Me.Label330.Location = New System.Drawing.Point(14, 73)
        Me.Label330.Name = "Label330"
        Me.Label330.Size = New System.Drawing.Size(125, 15)
        Me.Label330.TabIndex = 255
        Me.Label330.Text = "Texture Index data 2:"
        Me.Label330.Visible = False
        '
        'lbl_data2
        '
        Me.lbl_data2.AutoSize = True
        Me.lbl_data2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_data2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_data2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_data2.Location = New System.Drawing.Point(190, 42)
        Me.lbl_data2.Name = "lbl_data2"
        Me.lbl_data2.Size = New System.Drawing.Size(574, 15)
        Me.lbl_data2.TabIndex = 505
        Me.lbl_data2.Text = "Please load the data set 2, an ODF or an orientations list (*.h5.torvatro file, ""ORLI" &
    """ or ""CLMN dataset types)"
        '
        'lbl_data1
        '
        Me.lbl_data1.AutoSize = True
        Me.lbl_data1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_data1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_data1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_data1.Location = New System.Drawing.Point(190, 14)
        Me.lbl_data1.Name = "lbl_data1"
        Me.lbl_data1.Size = New System.Drawing.Size(573, 15)
        Me.lbl_data1.TabIndex = 504
        Me.lbl_data1.Text = "Please load the data set 1, an ODF or an orientations list (*.h5.torvatro file, ""ORLI" &
    """ or ""CLMN dataset types)"
        '
        'btn_data2
        '
        Me.btn_data2.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_data2.FlatAppearance.BorderSize = 0
        Me.btn_data2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_data2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_data2.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_data2.Location = New System.Drawing.Point(9, 36)
        Me.btn_data2.Name = "btn_data2"
        Me.btn_data2.Size = New System.Drawing.Size(92, 24)
        Me.btn_data2.TabIndex = 503
        Me.btn_data2.Text = "Load Data 2"
        Me.btn_data2.UseVisualStyleBackColor = False
        '
        'btn_data1
        '
        Me.btn_data1.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_data1.FlatAppearance.BorderSize = 0
        Me.btn_data1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_data1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_data1.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_data1.Location = New System.Drawing.Point(9, 8)
        Me.btn_data1.Name = "btn_data1"
        Me.btn_data1.Size = New System.Drawing.Size(92, 24)
        Me.btn_data1.TabIndex = 502
        Me.btn_data1.Text = "Load Data 1"
        Me.btn_data1.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip_Compare
        '
        Me.ContextMenuStrip_Compare.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip_Compare_Save, Me.ToolStrip_Compare_Clipboard, Me.ToolStrip_Compare_Add_Report})
        Me.ContextMenuStrip_Compare.Name = "ContextMenuStrip_Compare"
        Me.ContextMenuStrip_Compare.Size = New System.Drawing.Size(192, 70)
        '
        'ToolStrip_Compare_Save
        '
        Me.ToolStrip_Compare_Save.Name = "ToolStrip_Compare_Save"
        Me.ToolStrip_Compare_Save.Size = New System.Drawing.Size(191, 22)
        Me.ToolStrip_Compare_Save.Text = "Save graphic as image"
        '
        'ToolStrip_Compare_Clipboard
        '
        Me.ToolStrip_Compare_Clipboard.Name = "ToolStrip_Compare_Clipboard"
        Me.ToolStrip_Compare_Clipboard.Size = New System.Drawing.Size(191, 22)
        Me.ToolStrip_Compare_Clipboard.Text = "Copy to clipboard"
        '
        'ToolStrip_Compare_Add_Report
        '
        Me.ToolStrip_Compare_Add_Report.Name = "ToolStrip_Compare_Add_Report"
        Me.ToolStrip_Compare_Add_Report.Size = New System.Drawing.Size(191, 22)
        Me.ToolStrip_Compare_Add_Report.Text = "Add to report"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(1003, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 19)
        Me.Label1.TabIndex = 504
        Me.Label1.Text = "Video Help -->"
        Me.Label1.Visible = False
        '
        'btn_videohelp
        '
        Me.btn_videohelp.BackColor = System.Drawing.Color.Transparent
        Me.btn_videohelp.BackgroundImage = CType(resources.GetObject("btn_videohelp.BackgroundImage"), System.Drawing.Image)
        Me.btn_videohelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_videohelp.FlatAppearance.BorderSize = 0
        Me.btn_videohelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_videohelp.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_videohelp.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_videohelp.Location = New System.Drawing.Point(1109, 11)
        Me.btn_videohelp.Name = "btn_videohelp"
        Me.btn_videohelp.Size = New System.Drawing.Size(50, 54)
        Me.btn_videohelp.TabIndex = 503
        Me.btn_videohelp.UseVisualStyleBackColor = False
        Me.btn_videohelp.Visible = False
        '
        'Panel_Options
        '
        Me.Panel_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Options.Controls.Add(Me.Panel_best_rot)
        Me.Panel_Options.Controls.Add(Me.CB_Convolution_Viet)
        Me.Panel_Options.Controls.Add(Me.Label_Options)
        Me.Panel_Options.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Options.Name = "Panel_Options"
        Me.Panel_Options.Size = New System.Drawing.Size(270, 149)
        Me.Panel_Options.TabIndex = 511
        '
        'Panel_best_rot
        '
        Me.Panel_best_rot.Controls.Add(Me.Label5)
        Me.Panel_best_rot.Controls.Add(Me.Label8)
        Me.Panel_best_rot.Controls.Add(Me.Label4)
        Me.Panel_best_rot.Controls.Add(Me.Label7)
        Me.Panel_best_rot.Controls.Add(Me.Label6)
        Me.Panel_best_rot.Controls.Add(Me.Label2)
        Me.Panel_best_rot.Controls.Add(Me.NUD_phi2_stp)
        Me.Panel_best_rot.Controls.Add(Me.NUD_phi2_max)
        Me.Panel_best_rot.Controls.Add(Me.NUD_phi0_stp)
        Me.Panel_best_rot.Controls.Add(Me.NUD_phi2_min)
        Me.Panel_best_rot.Controls.Add(Me.NUD_phi0_max)
        Me.Panel_best_rot.Controls.Add(Me.NUD_phi1_stp)
        Me.Panel_best_rot.Controls.Add(Me.NUD_phi0_min)
        Me.Panel_best_rot.Controls.Add(Me.NUD_phi1_max)
        Me.Panel_best_rot.Controls.Add(Me.NUD_phi1_min)
        Me.Panel_best_rot.Enabled = False
        Me.Panel_best_rot.Location = New System.Drawing.Point(16, 45)
        Me.Panel_best_rot.Name = "Panel_best_rot"
        Me.Panel_best_rot.Size = New System.Drawing.Size(240, 96)
        Me.Panel_best_rot.TabIndex = 158
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(2, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 15)
        Me.Label5.TabIndex = 155
        Me.Label5.Text = "phi2:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(178, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 15)
        Me.Label8.TabIndex = 157
        Me.Label8.Text = "step ini"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(2, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 15)
        Me.Label4.TabIndex = 154
        Me.Label4.Text = "phi:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(120, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 15)
        Me.Label7.TabIndex = 156
        Me.Label7.Text = "max"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(54, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 15)
        Me.Label6.TabIndex = 153
        Me.Label6.Text = "min"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(2, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 15)
        Me.Label2.TabIndex = 153
        Me.Label2.Text = "phi1:"
        '
        'NUD_phi2_stp
        '
        Me.NUD_phi2_stp.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi2_stp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_phi2_stp.DecimalPlaces = 1
        Me.NUD_phi2_stp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi2_stp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi2_stp.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_phi2_stp.Location = New System.Drawing.Point(174, 73)
        Me.NUD_phi2_stp.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_phi2_stp.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_phi2_stp.Name = "NUD_phi2_stp"
        Me.NUD_phi2_stp.Size = New System.Drawing.Size(60, 20)
        Me.NUD_phi2_stp.TabIndex = 152
        Me.NUD_phi2_stp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phi2_stp.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_phi2_max
        '
        Me.NUD_phi2_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi2_max.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_phi2_max.DecimalPlaces = 1
        Me.NUD_phi2_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi2_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi2_max.Location = New System.Drawing.Point(108, 73)
        Me.NUD_phi2_max.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_phi2_max.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_phi2_max.Name = "NUD_phi2_max"
        Me.NUD_phi2_max.Size = New System.Drawing.Size(60, 20)
        Me.NUD_phi2_max.TabIndex = 152
        Me.NUD_phi2_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phi2_max.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_phi0_stp
        '
        Me.NUD_phi0_stp.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi0_stp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_phi0_stp.DecimalPlaces = 1
        Me.NUD_phi0_stp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi0_stp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi0_stp.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_phi0_stp.Location = New System.Drawing.Point(174, 47)
        Me.NUD_phi0_stp.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_phi0_stp.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_phi0_stp.Name = "NUD_phi0_stp"
        Me.NUD_phi0_stp.Size = New System.Drawing.Size(60, 20)
        Me.NUD_phi0_stp.TabIndex = 150
        Me.NUD_phi0_stp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phi0_stp.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_phi2_min
        '
        Me.NUD_phi2_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi2_min.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_phi2_min.DecimalPlaces = 1
        Me.NUD_phi2_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi2_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi2_min.Location = New System.Drawing.Point(41, 73)
        Me.NUD_phi2_min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_phi2_min.Name = "NUD_phi2_min"
        Me.NUD_phi2_min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_phi2_min.TabIndex = 151
        Me.NUD_phi2_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_phi0_max
        '
        Me.NUD_phi0_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi0_max.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_phi0_max.DecimalPlaces = 1
        Me.NUD_phi0_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi0_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi0_max.Location = New System.Drawing.Point(108, 47)
        Me.NUD_phi0_max.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_phi0_max.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_phi0_max.Name = "NUD_phi0_max"
        Me.NUD_phi0_max.Size = New System.Drawing.Size(60, 20)
        Me.NUD_phi0_max.TabIndex = 150
        Me.NUD_phi0_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phi0_max.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_phi1_stp
        '
        Me.NUD_phi1_stp.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi1_stp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_phi1_stp.DecimalPlaces = 1
        Me.NUD_phi1_stp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi1_stp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi1_stp.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_phi1_stp.Location = New System.Drawing.Point(174, 21)
        Me.NUD_phi1_stp.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_phi1_stp.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_phi1_stp.Name = "NUD_phi1_stp"
        Me.NUD_phi1_stp.Size = New System.Drawing.Size(60, 20)
        Me.NUD_phi1_stp.TabIndex = 148
        Me.NUD_phi1_stp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phi1_stp.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_phi0_min
        '
        Me.NUD_phi0_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi0_min.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_phi0_min.DecimalPlaces = 1
        Me.NUD_phi0_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi0_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi0_min.Location = New System.Drawing.Point(41, 47)
        Me.NUD_phi0_min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_phi0_min.Name = "NUD_phi0_min"
        Me.NUD_phi0_min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_phi0_min.TabIndex = 149
        Me.NUD_phi0_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_phi1_max
        '
        Me.NUD_phi1_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi1_max.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_phi1_max.DecimalPlaces = 1
        Me.NUD_phi1_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi1_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi1_max.Location = New System.Drawing.Point(108, 21)
        Me.NUD_phi1_max.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_phi1_max.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_phi1_max.Name = "NUD_phi1_max"
        Me.NUD_phi1_max.Size = New System.Drawing.Size(60, 20)
        Me.NUD_phi1_max.TabIndex = 148
        Me.NUD_phi1_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phi1_max.Value = New Decimal(New Integer() {360, 0, 0, 0})
        '
        'NUD_phi1_min
        '
        Me.NUD_phi1_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi1_min.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_phi1_min.DecimalPlaces = 1
        Me.NUD_phi1_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi1_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi1_min.Location = New System.Drawing.Point(41, 21)
        Me.NUD_phi1_min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_phi1_min.Name = "NUD_phi1_min"
        Me.NUD_phi1_min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_phi1_min.TabIndex = 147
        Me.NUD_phi1_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Options
        '
        Me.Label_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Options.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Options.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Options.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Options.Location = New System.Drawing.Point(0, 0)
        Me.Label_Options.Name = "Label_Options"
        Me.Label_Options.Size = New System.Drawing.Size(270, 19)
        Me.Label_Options.TabIndex = 42
        Me.Label_Options.Text = "Options"
        Me.Label_Options.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_create_Corr_Coeff_file
        '
        Me.CB_create_Corr_Coeff_file.AutoSize = True
        Me.CB_create_Corr_Coeff_file.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_create_Corr_Coeff_file.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_create_Corr_Coeff_file.Location = New System.Drawing.Point(9, 96)
        Me.CB_create_Corr_Coeff_file.Name = "CB_create_Corr_Coeff_file"
        Me.CB_create_Corr_Coeff_file.Size = New System.Drawing.Size(243, 18)
        Me.CB_create_Corr_Coeff_file.TabIndex = 146
        Me.CB_create_Corr_Coeff_file.Text = "Genere CLMN from Correlation Coefficient"
        Me.CB_create_Corr_Coeff_file.UseVisualStyleBackColor = True
        Me.CB_create_Corr_Coeff_file.Visible = False
        '
        'Combo_dataset_type_1
        '
        Me.Combo_dataset_type_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Combo_dataset_type_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Combo_dataset_type_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_dataset_type_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Combo_dataset_type_1.FormattingEnabled = True
        Me.Combo_dataset_type_1.Items.AddRange(New Object() {"CLMN", "ORLI"})
        Me.Combo_dataset_type_1.Location = New System.Drawing.Point(107, 9)
        Me.Combo_dataset_type_1.Name = "Combo_dataset_type_1"
        Me.Combo_dataset_type_1.Size = New System.Drawing.Size(77, 21)
        Me.Combo_dataset_type_1.TabIndex = 512
        '
        'Combo_dataset_type_2
        '
        Me.Combo_dataset_type_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Combo_dataset_type_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Combo_dataset_type_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_dataset_type_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Combo_dataset_type_2.FormattingEnabled = True
        Me.Combo_dataset_type_2.Items.AddRange(New Object() {"CLMN", "ORLI"})
        Me.Combo_dataset_type_2.Location = New System.Drawing.Point(107, 37)
        Me.Combo_dataset_type_2.Name = "Combo_dataset_type_2"
        Me.Combo_dataset_type_2.Size = New System.Drawing.Size(77, 21)
        Me.Combo_dataset_type_2.TabIndex = 513
        '
        'Panel_Export_TXT
        '
        Me.Panel_Export_TXT.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Export_TXT.Controls.Add(Me.CB_Export_D_ODF_Abs)
        Me.Panel_Export_TXT.Controls.Add(Me.CB_Export_D_ODF_2)
        Me.Panel_Export_TXT.Controls.Add(Me.CB_Export_D_ODF)
        Me.Panel_Export_TXT.Controls.Add(Me.Label_Export_TXT)
        Me.Panel_Export_TXT.Location = New System.Drawing.Point(3, 560)
        Me.Panel_Export_TXT.Name = "Panel_Export_TXT"
        Me.Panel_Export_TXT.Size = New System.Drawing.Size(270, 95)
        Me.Panel_Export_TXT.TabIndex = 514
        '
        'CB_Export_D_ODF_Abs
        '
        Me.CB_Export_D_ODF_Abs.AutoSize = True
        Me.CB_Export_D_ODF_Abs.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Export_D_ODF_Abs.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Export_D_ODF_Abs.Location = New System.Drawing.Point(28, 69)
        Me.CB_Export_D_ODF_Abs.Name = "CB_Export_D_ODF_Abs"
        Me.CB_Export_D_ODF_Abs.Size = New System.Drawing.Size(116, 18)
        Me.CB_Export_D_ODF_Abs.TabIndex = 147
        Me.CB_Export_D_ODF_Abs.Text = "Abs(ODF1 - ODF2)"
        Me.ToolTip_Compare.SetToolTip(Me.CB_Export_D_ODF_Abs, "Export a text file containing the absolute value of the difference of the ODF's o" &
        "n a 3x3x3° grid." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "All the values are positiv.")
        Me.CB_Export_D_ODF_Abs.UseVisualStyleBackColor = True
        '
        'CB_Export_D_ODF_2
        '
        Me.CB_Export_D_ODF_2.AutoSize = True
        Me.CB_Export_D_ODF_2.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Export_D_ODF_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Export_D_ODF_2.Location = New System.Drawing.Point(28, 47)
        Me.CB_Export_D_ODF_2.Name = "CB_Export_D_ODF_2"
        Me.CB_Export_D_ODF_2.Size = New System.Drawing.Size(109, 18)
        Me.CB_Export_D_ODF_2.TabIndex = 146
        Me.CB_Export_D_ODF_2.Text = "(ODF1 - ODF2)^2"
        Me.ToolTip_Compare.SetToolTip(Me.CB_Export_D_ODF_2, "Export a text file containing the square of the difference of the ODF's on a 3x3x" &
        "3° grid." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "All the values are positiv.")
        Me.CB_Export_D_ODF_2.UseVisualStyleBackColor = True
        '
        'CB_Export_D_ODF
        '
        Me.CB_Export_D_ODF.AutoSize = True
        Me.CB_Export_D_ODF.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Export_D_ODF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Export_D_ODF.Location = New System.Drawing.Point(28, 25)
        Me.CB_Export_D_ODF.Name = "CB_Export_D_ODF"
        Me.CB_Export_D_ODF.Size = New System.Drawing.Size(89, 18)
        Me.CB_Export_D_ODF.TabIndex = 145
        Me.CB_Export_D_ODF.Text = "ODF1 - ODF2"
        Me.ToolTip_Compare.SetToolTip(Me.CB_Export_D_ODF, "Export a text file containing the difference of the ODF's on a 3x3x3° grid." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The values c" &
        "an be negativ.")
        Me.CB_Export_D_ODF.UseVisualStyleBackColor = True
        '
        'Label_Export_TXT
        '
        Me.Label_Export_TXT.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Export_TXT.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Export_TXT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Export_TXT.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Export_TXT.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Export_TXT.Location = New System.Drawing.Point(0, 0)
        Me.Label_Export_TXT.Name = "Label_Export_TXT"
        Me.Label_Export_TXT.Size = New System.Drawing.Size(270, 19)
        Me.Label_Export_TXT.TabIndex = 42
        Me.Label_Export_TXT.Text = "Export as TXT files"
        Me.Label_Export_TXT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip_Compare.SetToolTip(Me.Label_Export_TXT, "Export as text file(s) into the data folder." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ")
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_Options)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_Textures_Options)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_Results)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_Export_TXT)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(7, 120)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(272, 673)
        Me.FlowLayoutPanel1.TabIndex = 515
        '
        'COMPARE
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1171, 794)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Combo_dataset_type_2)
        Me.Controls.Add(Me.Combo_dataset_type_1)
        Me.Controls.Add(Me.CB_create_Corr_Coeff_file)
        Me.Controls.Add(Me.Btn_Compare_Exe)
        Me.Controls.Add(Me.DataGridView_compare_1)
        Me.Controls.Add(Me.Chart3_compare)
        Me.Controls.Add(Me.lbl_data2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_data1)
        Me.Controls.Add(Me.btn_videohelp)
        Me.Controls.Add(Me.btn_data2)
        Me.Controls.Add(Me.btn_data1)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "COMPARE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "- Textures Correlation"
        CType(Me.DataGridView_compare_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart3_compare, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Textures_Options.ResumeLayout(False)
        Me.Panel_Textures_Options.PerformLayout()
        CType(Me.NUD_Phase_Compare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Isotropic_Part_Compare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Gauss_Compare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Box_Compare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rang_pair_Compare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rang_impair_Compare, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Results.ResumeLayout(False)
        Me.Panel_Results.PerformLayout()
        Me.ContextMenuStrip_Compare.ResumeLayout(False)
        Me.Panel_Options.ResumeLayout(False)
        Me.Panel_Options.PerformLayout()
        Me.Panel_best_rot.ResumeLayout(False)
        Me.Panel_best_rot.PerformLayout()
        CType(Me.NUD_phi2_stp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi2_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi0_stp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi2_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi0_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi1_stp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi0_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi1_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi1_min, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Export_TXT.ResumeLayout(False)
        Me.Panel_Export_TXT.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
